''' <summary>
''' Resolves paths relative to the application's base directory, reads and writes key/value settings
''' in an INI file through the profile-string calls, and builds a volume serial string.
''' Return_PathExe is the root: the config-file path and SystemDir build on it, and
''' VolumeSerialNumber queries volume information for the directory SystemDir returns. The settings
''' helpers report failures with a message box and a False or empty return rather than by throwing.
''' Main only creates a Library_ObviNix validation object and calls its LS_OM method.
''' </summary>
Module ModFSerial

    Private Declare Function LoadString Lib "user32" Alias "LoadStringA" (ByVal hInstance As Long, ByVal wID As Long, ByVal lpBuffer As String, ByVal nBufferMax As Long) As Long
    Declare Function GetSystemMenu% Lib "User" (ByVal hWnd%, ByVal bRevert%)
    Declare Function ModifyMenu% Lib "User" Alias "ModifyMenu" (ByVal hMenu%, ByVal nPosition%, ByVal wFlags%, ByVal wIDNewItem%, ByVal lpNewItem As VariantType)

    Private Declare Function GetSystemDirectory Lib "kernel32" Alias _
       "GetSystemDirectoryA" (ByVal lpBuffer As String, _
       ByVal nSize As Integer) As Integer

    Public Reg_Sofware_HKEY_LOCAL_MACHINE As String = "HHH6787887-0909029323-HHHHA-JCPAKFTCGADH-77DHJKH5666"


    'Funcao que retorna o Caminho de todos q estao nesta dll 
    Function Return_PathExe() As String
        ' Guarantees a trailing backslash so callers can append file names directly, e.g. "C:\App"
        ' becomes "C:\App\" while "C:\App\" is returned unchanged.
        If Strings.Right(System.AppDomain.CurrentDomain.BaseDirectory, 1) <> "\" Then
            Return System.AppDomain.CurrentDomain.BaseDirectory & "\"
        Else
            Return System.AppDomain.CurrentDomain.BaseDirectory
        End If
    End Function

    'Funcao que retorna o caminho do arquivo de configuracao da aplicacao
    Function Return_PathCFGApplication() As String
        Dim strPathExe As String = ""
        Dim strCFG As String = ""
        strPathExe = Return_PathExe()
        ' The settings file sits beside the executable, e.g. "C:\App\" gives "C:\App\IniApp.ini".
        strCFG = strPathExe & "IniApp.ini"
        Return strCFG
    End Function

    Function ReturnPathInstall() As String
        Dim Path_CofgApplication As String = Return_PathCFGApplication()
        Dim path_Install As Object = Nothing
        ReturnPathInstall = CStr(path_Install)
    End Function


    Function WindowsVersion()
        End
    End Function


    Function Galravan_SetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sSetting As String, ByVal sFileName As String) As Boolean
        Try
            Dim GCSet As Int32
            GCSet = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)
            ' A zero result from the write call counts as failure and any nonzero value as
            ' success.
            If GCSet = 0 Then Return False Else Return True
        Catch ex As Exception
            MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.Information, "Galravan Error")
            Return False
        Finally
        End Try
    End Function

    Function Galravan_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String)
        Try
            Dim sDef As String = ""
            Dim sBuffer As String
            ' A 260-space buffer receives the value, and the call returns how many characters it
            ' copied, so Mid keeps only that part and a missing key yields the empty default.
            sBuffer = Space(260)
            Dim lSize As Int32
            lSize = Len(sBuffer)
            Dim lLen As Int32
            lLen = GetPrivateProfileString(sAppName, sKeyName, sDef, sBuffer, lSize, sFileName)
            Dim sTemp As String
            sTemp = (Mid(sBuffer, 1, lLen))
            Return sTemp
        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")
            Return ""
        Finally
        End Try
    End Function

    Sub Main()
        Dim LS As New Library_ObviNix.LibraryValidation
        LS.LS_OM()
    End Sub

    Function SystemDir(ByRef Tipo As String) As String
        On Error GoTo Err_It
        ' The Tipo argument plays no part in the result; on error the message box is shown and the
        ' function returns Nothing.
        SystemDir = Return_PathExe()
        Exit Function
Err_It:
        MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, MsgBoxStyle.Information, "Erro")
    End Function

    Public Function VolumeSerialNumber(Optional ByRef RootPath As String = "") As String
        On Error Resume Next
        Dim MaxComponentLen As Integer
        Dim FileSysFlags As Integer
        Dim FileSysName As String
        Dim FileSysNameSize As Integer
        Dim strFormattedSerialNo As String
        Dim lngVolSerialNo As Integer
        Dim VolumeName As String = ""
        Dim VolNameSize As Integer = 0
        FileSysName = ""
        ' Retrieve the volume information of the specified root path.
        RootPath = SystemDir("I")
        If Not (GetVolumeSerialNumber(RootPath, VolumeName, VolNameSize, lngVolSerialNo, MaxComponentLen, FileSysFlags, FileSysName, FileSysNameSize) = 0) Then
            strFormattedSerialNo = String.Format("00000000", Hex(lngVolSerialNo))
            ' The formatted string is split into two four-character halves joined by a dash, e.g.
            ' "ABCD1234" becomes "ABCD-1234"; a zero result from the query falls back to a fixed
            ' string instead.
            VolumeSerialNumber = Left(strFormattedSerialNo, 4) & "-" & Right(strFormattedSerialNo, 4)
        Else
            VolumeSerialNumber = "0011-2004"
        End If
    End Function
End Module
