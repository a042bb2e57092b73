''' <summary>
''' Reads and writes key/value settings in INI-style files through the Windows profile-string API,
''' and builds the application's folder path so those files can be located. Callers pass a section,
''' key and file name. A failed write or an exception comes back as False. A failed read comes back
''' as an empty string. Either kind of exception also shows a message box.
''' </summary>
Module ModConfigureCad

    Private Declare Function LoadString Lib "user32" Alias "LoadStringA" (ByVal hInstance As Long, ByVal wID As Long, ByVal lpBuffer As String, ByVal nBufferMax As Long) As Long

    Public Declare Function GetSystemMenu Lib "User" (ByVal hWnd As Integer, ByVal bRevert As Integer) As Integer
    Public Declare Function ModifyMenu Lib "User" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer, ByVal wIDNewItem As Integer, ByVal lpNewItem As VariantType) As Integer

    Public Reg_Sofware_HKEY_LOCAL_MACHINE As String = "HHH6787887-0909029323-HHHHA-JCPAKFTCGADH-77DHJKH5666"

    Public Function GetAppInstall() As String
        Dim Ok As String

        ' Always ends in the folder separator so a file name can be appended directly, e.g. "C:\App"
        ' becomes "C:\App\".
        If Right$(My.Application.Info.DirectoryPath, 1) <> IO.Path.DirectorySeparatorChar Then
            Ok = My.Application.Info.DirectoryPath & IO.Path.DirectorySeparatorChar
        Else
            Ok = My.Application.Info.DirectoryPath
        End If

        GetAppInstall = Ok

    End Function

    Public Function Galravan_SetCfg(sAppName As String, _
                             sKeyName As String, _
                             sSetting As String, _
                             sFileName As String) As Boolean
        Try
            Dim Ret As Integer
            ' WritePrivateProfileString returns zero when the write fails, so a zero result takes
            ' the Erro path and yields False.
            Ret = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)

            If Ret = 0 Then GoTo Erro

            Galravan_SetCfg = True
            Exit Function

Erro:       Galravan_SetCfg = False
        Catch ex As Exception
            ' An exception gives the same False result as a failed write, with a message box
            ' added.
            MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.Information, "Galravan Error")
            Galravan_SetCfg = False
        Finally

        End Try

    End Function
    Public Function Galravan_GetCfg(sAppName As String, _
                             sKeyName As String, _
                             sFileName As String)

        Try
            Dim lDefault As String = ""
            ' The 260-space buffer caps the value that can be read, and longer values come back
            ' cut short.
            Dim lReturnedString As String = Space(260)
            Dim nSize As Integer = Len(lReturnedString)
            Dim Ok As Integer
            Dim sRet As String

            Ok = GetPrivateProfileString(sAppName, sKeyName, lDefault, lReturnedString, nSize, sFileName)
            ' The API returns the count of characters copied, so only the read value is kept,
            ' without the trailing padding. For example, a value "ABC" gives 3 and "ABC". A
            ' missing key copies the empty default, which gives 0 and an empty string.
            sRet = Mid$(lReturnedString, 1, Ok)

            Galravan_GetCfg = sRet
        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")
            Galravan_GetCfg = ""
        Finally

        End Try

    End Function


End Module
