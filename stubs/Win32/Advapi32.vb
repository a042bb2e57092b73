' Stand-in for advapi32.dll registry functions that the code declares (RegOpenKeyExA,
' RegSetValueExA, RegDeleteKeyA, RegDeleteValueA, RegCloseKey), over Microsoft.Win32.Registry.
' Key handles are numbers that stand for the opened RegistryKey objects.

Public Module Advapi32

    Private Const ERROR_SUCCESS As Integer = 0
    Private Const ERROR_FILE_NOT_FOUND As Integer = 2
    Private Const ERROR_ACCESS_DENIED As Integer = 5
    Private Const ERROR_INVALID_HANDLE As Integer = 6
    Private Const REG_SZ As Integer = 1
    Private Const REG_EXPAND_SZ As Integer = 2
    Private Const REG_DWORD As Integer = 4

    Private ReadOnly Keys As New Dictionary(Of Integer, RegistryKey)
    Private NextKey As Integer = &H1000

    Private Function KeyOf(ByVal hKey As Integer) As RegistryKey
        Select Case hKey
            ' Only these five root handles are known here, so HKEY_PERFORMANCE_DATA gets
            ' ERROR_INVALID_HANDLE from this stub, whereas Windows accepts it.
            Case &H80000000 : Return Registry.ClassesRoot
            Case &H80000001 : Return Registry.CurrentUser
            Case &H80000002 : Return Registry.LocalMachine
            Case &H80000003 : Return Registry.Users
            Case &H80000005 : Return Registry.CurrentConfig
        End Select
        SyncLock Keys
            Dim oKey As RegistryKey = Nothing
            Keys.TryGetValue(hKey, oKey)
            Return oKey
        End SyncLock
    End Function

    Public Function RegOpenKeyEx(ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
        Const KEY_SET_VALUE As Integer = &H2
        Dim oParent As RegistryKey = KeyOf(hKey)
        If oParent Is Nothing Then Return ERROR_INVALID_HANDLE
        Dim oKey As RegistryKey
        Try
            ' Only the KEY_SET_VALUE bit of samDesired decides whether the key opens writable, and
            ' ulOptions is ignored, whereas Windows checks every access right asked for.
            oKey = oParent.OpenSubKey(If(lpSubKey, ""), (samDesired And KEY_SET_VALUE) <> 0)
        Catch ex As Security.SecurityException
            Return ERROR_ACCESS_DENIED
        Catch ex As UnauthorizedAccessException
            Return ERROR_ACCESS_DENIED
        End Try
        If oKey Is Nothing Then Return ERROR_FILE_NOT_FOUND
        SyncLock Keys
            NextKey += 1
            Keys(NextKey) = oKey
            phkResult = NextKey
        End SyncLock
        Return ERROR_SUCCESS
    End Function

    Public Function RegCloseKey(ByVal hKey As Integer) As Integer
        SyncLock Keys
            Dim oKey As RegistryKey = Nothing
            If Not Keys.TryGetValue(hKey, oKey) Then Return ERROR_INVALID_HANDLE
            Keys.Remove(hKey)
            oKey.Close()
        End SyncLock
        Return ERROR_SUCCESS
    End Function

    Public Function RegSetValueExString(ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByVal lpValue As String, ByVal cbData As Integer) As Integer
        ' Any type but REG_EXPAND_SZ is stored as REG_SZ here, whereas Windows stores the value
        ' under the type given.
        Dim oKind As RegistryValueKind = If(dwType = REG_EXPAND_SZ, RegistryValueKind.ExpandString, RegistryValueKind.String)
        ' cbData bytes of the ANSI text are stored.
        Dim sValue As String = If(lpValue, "")
        If cbData >= 0 AndAlso cbData < sValue.Length Then sValue = sValue.Substring(0, cbData)
        Return SetValue(hKey, lpValueName, sValue.TrimEnd(ChrW(0)), oKind)
    End Function

    Public Function RegSetValueExLong(ByVal hKey As Integer, ByVal lpValueName As String, ByVal Reserved As Integer, ByVal dwType As Integer, ByRef lpValue As Integer, ByVal cbData As Integer) As Integer
        ' A number given as REG_SZ or REG_EXPAND_SZ is stored as its decimal text, any other type
        ' as a DWORD, and cbData is ignored, whereas Windows stores the given bytes under the
        ' given type.
        If dwType = REG_SZ OrElse dwType = REG_EXPAND_SZ Then Return SetValue(hKey, lpValueName, CStr(lpValue), RegistryValueKind.String)
        Return SetValue(hKey, lpValueName, lpValue, RegistryValueKind.DWord)
    End Function

    Private Function SetValue(ByVal hKey As Integer, ByVal sName As String, ByVal oValue As Object, ByVal oKind As RegistryValueKind) As Integer
        Dim oKey As RegistryKey = KeyOf(hKey)
        If oKey Is Nothing Then Return ERROR_INVALID_HANDLE
        Try
            oKey.SetValue(If(sName, ""), oValue, oKind)
        Catch ex As UnauthorizedAccessException
            Return ERROR_ACCESS_DENIED
        End Try
        Return ERROR_SUCCESS
    End Function

    Public Function RegDeleteKey(ByVal hKey As Integer, ByVal lpSubKey As String) As Integer
        Dim oKey As RegistryKey = KeyOf(hKey)
        If oKey Is Nothing Then Return ERROR_INVALID_HANDLE
        Try
            ' As on Windows, a key that still has subkeys is not deleted.
            oKey.DeleteSubKey(If(lpSubKey, ""), True)
        Catch ex As ArgumentException
            Return ERROR_FILE_NOT_FOUND
        Catch ex As InvalidOperationException
            Return ERROR_ACCESS_DENIED
        Catch ex As UnauthorizedAccessException
            Return ERROR_ACCESS_DENIED
        End Try
        Return ERROR_SUCCESS
    End Function

    Public Function RegDeleteValue(ByVal hKey As Integer, ByVal lpValueName As String) As Integer
        Dim oKey As RegistryKey = KeyOf(hKey)
        If oKey Is Nothing Then Return ERROR_INVALID_HANDLE
        Try
            oKey.DeleteValue(If(lpValueName, ""), True)
        Catch ex As ArgumentException
            Return ERROR_FILE_NOT_FOUND
        Catch ex As UnauthorizedAccessException
            Return ERROR_ACCESS_DENIED
        End Try
        Return ERROR_SUCCESS
    End Function

End Module
