''' <summary>
''' Launches the application by showing the frmPot form modally and disposing it once closed, and
''' finds the running assembly's folder so CallHelp can open apwr.chm from there when that file
''' exists.
''' </summary>
Module APPLICATION_Library

    '##############################################################################################################
    'COSTANTI GLOBALI
    Public Const mVar_NameApplication As String = "Galravan - APWRIPOT"
    Public Const mVar_NameOwner As String = "Dratevio"

    Public giReturnDoModal_Class As Short
    Public frm_Pot As frmPot


    Public Sub Main()
        If frm_Pot Is Nothing Then
            frm_Pot = New frmPot
        End If
        frm_Pot.ShowDialog()
        ' The form's buttons dispose it, and its Disposed handler clears frm_Pot. Closed from its
        ' title bar, it is disposed here.
        If Not frm_Pot Is Nothing Then frm_Pot.Dispose()
        frm_Pot = Nothing
    End Sub
    Public Function ReturnPathApplication() As String
        Dim ret As String = ""
        Dim FilePath As String = System.Reflection.Assembly.GetExecutingAssembly().Location
        Try
            ' Keeps the folder with its trailing separator: for C:\App\pot.exe (14 characters) Dir
            ' gives pot.exe (7), so Mid takes the first 7 characters, C:\App\.
            ret = Mid(FilePath, 1, FilePath.Length - Dir(FilePath, FileAttribute.Normal).Length)
            Return (ret)
        Catch exc As Exception
            ' An empty result makes CallHelp look for apwr.chm relative to the current directory.
            Return (String.Empty)
        End Try
    End Function
  Public Function CallHelp() As Object
    Dim FilePath As String = ReturnPathApplication() & "apwr.chm"
    If My.Computer.FileSystem.FileExists(FilePath) Then
      Help.ShowHelp(Nothing, FilePath)
    End If
    Return Nothing
  End Function

End Module
