' Stand-in for shell32.dll functions that the code declares (SHGetSpecialFolderPathA): the special
' folder numbers (CSIDL) are those of Environment.SpecialFolder.

Public Module Shell32

    Public Function SHGetSpecialFolderPath(ByVal hWnd As Integer, ByRef lpszPath As String, ByVal nFolder As Short, ByVal fCreate As Boolean) As Boolean
        Const CSIDL_FLAG_CREATE As Integer = &H8000
        Const MAX_PATH As Integer = 260
        Dim iFolder As Integer = nFolder And Not CSIDL_FLAG_CREATE
        If Not [Enum].IsDefined(GetType(Environment.SpecialFolder), iFolder) Then Return False
        Dim sPath As String = Environment.GetFolderPath(CType(iFolder, Environment.SpecialFolder))
        If String.IsNullOrEmpty(sPath) Then Return False
        If fCreate AndAlso Not IO.Directory.Exists(sPath) Then IO.Directory.CreateDirectory(sPath)
        Kernel32.FillBuffer(lpszPath, MAX_PATH, sPath)
        Return True
    End Function

End Module
