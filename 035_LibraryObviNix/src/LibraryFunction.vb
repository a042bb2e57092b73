' Appends a header marker, a title, a body marker and the full text of RDados to RDados_Codigo,
' then writes that combined text to FilePrint, overwriting the file. Success returns 2, and a
' handled error returns 0 after a message box.
#Const Status = "Production"

<Global.System.Runtime.InteropServices.ProgId("LibraryFunction_NET.LibraryFunction")> _
Public Class LibraryFunction
    Private LibraryApplication As LibraryApplication
    Public Function FormatText_Print(ByRef RDados As Object, ByRef RDados_Codigo As Object, ByRef Titulo As String, ByRef FilePrint As String) As Short

        Dim iCount As Short
        Dim Len_Maximo As Short
        Dim Colun_Departamento As Integer
        Dim StrSet As String
        Dim LenTextControl As Integer
        Dim LenSplit As Short
        Dim IntLoop As Short
        Dim Str_Linhas As String
        Const mVar_NameClass As String = "LibraryFunction"
        Dim Pathexe As String
        Dim intFile As Integer
        Dim ContLine As Short
        Dim iCountLine As Short

        LenTextControl = Len(RDados.Text)
        ' CShort rounds, so 600 characters give 2 passes (2.35) and 640 give 3 (2.51). This line
        ' runs before On Error, so a failure here reaches the caller.
        Len_Maximo = CShort(LenTextControl / 255)

        Colun_Departamento = 1
        On Error GoTo Error_Renamed

        ' Text is appended, so anything already in RDados_Codigo stays ahead of the new header.
        RDados_Codigo.Text = RDados_Codigo.Text & "*HEAD*" & vbCrLf
        RDados_Codigo.Text = RDados_Codigo.Text & Titulo & vbCrLf
        RDados_Codigo.Text = RDados_Codigo.Text & "*BODY*" & vbCrLf

        '*HEAD*
        For iCount = 1 To Len_Maximo
            ' Each pass takes the next 255-character slice, starting at 1, 256, 511 and so on.
            Str_Linhas = Mid(RDados.Text, Colun_Departamento, 255)
            Colun_Departamento = Colun_Departamento + 255
        Next

        '*BODY*
        RDados_Codigo.Text = RDados_Codigo.Text & RDados.Text & vbCrLf
        LibraryApplication = New LibraryApplication
        Pathexe = LibraryApplication.Return_PathExe()

        intFile = FreeFile()
        FileOpen(intFile, FilePrint, OpenMode.Output)
        PrintLine(intFile, RDados_Codigo.TEXT)
        FileClose(intFile)

        FormatText_Print = 2

        LibraryApplication = Nothing
        Exit Function
Error_Renamed:
        ' intFile stays 0 until FreeFile runs, so an error before the file is opened skips the
        ' close.
        If intFile <> 0 Then FileClose(intFile)
        MsgBox("Ocorrência de erro : " & Err.Description & " - " & Err.Number, MsgBoxStyle.Information, "Erro de formatação para arquivos de relatórios")
        Exit Function

    End Function
End Class
