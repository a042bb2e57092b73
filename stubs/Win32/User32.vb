' Stand-in for user32.dll functions that the code declares (Declare ... Lib "user32").
' Window and menu calls change nothing here. LoadStringA finds no string: the message resource DLLs
' (ApowerRSMsg.dll, GalravanRSMsg.dll ...) can't be had, so every id answers as a missing resource.

Public Module User32

    ' LoadStringA as declared with Integer parameters.
    Public Function LoadString(ByVal hInstance As Integer, ByVal wID As Integer, ByRef lpBuffer As String, ByVal nBufferMax As Integer) As Integer
        ' No string table is read: 0 characters copied, the caller's buffer stays as it was.
        Return 0
    End Function

    ' LoadStringA as declared with Long parameters.
    Public Function LoadString(ByVal hInstance As Long, ByVal wID As Long, ByRef lpBuffer As String, ByVal nBufferMax As Long) As Long
        Return 0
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
