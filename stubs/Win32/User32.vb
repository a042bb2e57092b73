' Stand-in for user32.dll functions that the code declares (Declare ... Lib "user32").
' Window and menu calls change nothing here. The message resource DLLs (ApowerRSMsg.dll,
' GalravanRSMsg.dll ...) can't be had: LoadStringA reads the message table shipped in their place
' (ApowerRSMsg.txt beside ApowerRSMsg.dll, one "id=text" a line), which holds only the ids whose
' text a job compares or stores; every other id answers as a missing resource.

Public Module User32

    ' LoadStringA as declared with Integer parameters.
    Public Function LoadString(ByVal hInstance As Integer, ByVal wID As Integer, ByRef lpBuffer As String, ByVal nBufferMax As Integer) As Integer
        Dim sText As String = MessageText(hInstance, wID)
        ' A missing string: 0 characters copied, the caller's buffer stays as it was.
        If sText Is Nothing OrElse nBufferMax <= 0 Then Return 0
        ' As LoadStringA: the text (cut to the buffer, the null counted) and a null, over the start of the buffer.
        sText = sText.Substring(0, Math.Min(sText.Length, nBufferMax - 1))
        Dim sRest As String = If(lpBuffer, "")
        lpBuffer = sText & vbNullChar & If(sRest.Length > sText.Length + 1, sRest.Substring(sText.Length + 1), "")
        Return sText.Length
    End Function

    ' LoadStringA as declared with Long parameters.
    Public Function LoadString(ByVal hInstance As Long, ByVal wID As Long, ByRef lpBuffer As String, ByVal nBufferMax As Long) As Long
        Return LoadString(CInt(hInstance), CInt(wID), lpBuffer, CInt(nBufferMax))
    End Function

    ''' <summary>The text of the id in the message table of the library the handle stands for, or Nothing.</summary>
    Private Function MessageText(ByVal hInstance As Integer, ByVal wID As Integer) As String
        Dim sLibrary As String = Nothing
        SyncLock Kernel32.Libraries
            If Not Kernel32.Libraries.TryGetValue(hInstance, sLibrary) Then Return Nothing
        End SyncLock
        Dim sTable As String = WinPath.Resolve(Path.ChangeExtension(WinPath.ToLocal(sLibrary), ".txt"))
        If Not File.Exists(sTable) Then Return Nothing
        For Each sLine As String In File.ReadAllLines(sTable, Encoding.UTF8)
            Dim iEq As Integer = sLine.IndexOf("="c)
            If iEq > 0 AndAlso sLine.Substring(0, iEq).Trim() = wID.ToString() Then Return sLine.Substring(iEq + 1)
        Next
        Return Nothing
    End Function

    Public Function GetSystemMenu(ByVal hWnd As Integer, ByVal bRevert As Integer) As Integer
        ' No window menu to hand out.
        Return 0
    End Function

    Public Function DeleteMenu(ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
        ' No menu item is removed.
        Return 0
    End Function

End Module
