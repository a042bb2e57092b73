' Shared application state and helpers. Public fields load the application name, owner and version
' from My.Settings and hold references to forms. Return_PathExe supplies the folder that
' Return_PathCFGApplication joins with IniApp.ini, while Galravan_GetCfg and Galravan_SetCfg read
' and write any INI path through the Win32 private profile functions. ReturnInternetAvaliable
' tests connectivity with a DNS lookup and stores the result in ReturnPing. The INI wrappers show
' a message box on an exception and return False or an empty string instead of throwing.
Imports System.Net

Module ModIni
    Public Reg_Sofware_HKEY_LOCAL_MACHINE As String = "HHH6787887-0909029323-HHHHA-JCPAKFTCGADH-77DHJKH5666"
    Public mVar_NameApplication As String = My.Settings.NameApplication
    Public mVar_NameOwner As String = My.Settings.NameOwner
    Public EndApplication As Boolean = True
    Public SoftwareVersion As String = My.Settings.SoftwareVersion 'Habiltar quando for POWER 

    Public Ret As Object = False
    Public RdEx As String = ""
    Private Declare Function LoadString Lib "user32" Alias "LoadStringA" (ByVal hInstance As Long, ByVal wID As Long, ByVal lpBuffer As String, ByVal nBufferMax As Long) As Long
    Public Declare Function GetSystemMenu Lib "User" (ByVal hWnd As Integer, ByVal bRevert As Integer) As Integer
    Public Declare Function ModifyMenu Lib "User" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer, ByVal wIDNewItem As Integer, ByVal lpNewItem As VariantType) As Integer
    Public frm_Info As frmInfo
    Public frm_Autorizacao As frmAutorizacao
    Public frm_Config As frmConfig

    ' --------------------------------------------------------------
    Public Function Is64Bit() As Boolean
        ' Only the exact setting "32" gives False, so any other value, including an empty one, is
        ' reported as 64-bit.
        If My.Settings.Version = "32" Then
            Return False
        Else
            Return True
        End If

    End Function
    Public ReturnPing As Boolean = False
    ''' <summary>
    ''' Connectivity is judged only by whether the host name resolves, and any exception, such as no
    ''' network or an unknown host, gives False. The same result is also stored in ReturnPing for
    ''' code that reads the field.
    ''' </summary>
    Public Function ReturnInternetAvaliable() As Boolean

        Try

            Dim hst As IPHostEntry = Dns.GetHostEntry("www.dratevio.example")
            ReturnPing = True
            Return True
        Catch ex As Exception

            ReturnPing = False
            Return False

        End Try

    End Function

    Function GetObject_AcadApplication()
        Return Nothing
    End Function

    Sub SubMain()


    End Sub
    Function Return_PathExe() As String
        ' This guarantees a trailing backslash so a file name can be appended directly: "C:\App"
        ' becomes "C:\App\", and "C:\App\" is returned unchanged.
        If Right(AppDomain.CurrentDomain.BaseDirectory, 1) <> "\" Then
            Return AppDomain.CurrentDomain.BaseDirectory + "\"
        Else
            Return AppDomain.CurrentDomain.BaseDirectory
        End If
    End Function

    Function Return_PathCFGApplication() As String
        Dim FileLocalCAD As String
        Dim Folder_Exe As String
        FileLocalCAD = ""
        Folder_Exe = ""
        Folder_Exe = Return_PathExe()
        FileLocalCAD = Folder_Exe + "IniApp.ini"
        Return FileLocalCAD

    End Function

    Function ReturnPathInstall() As String
        Dim FileLocalCAD As String = Return_PathCFGApplication()
        Dim ValueFolderConfig As Object = Nothing
        Return ValueFolderConfig
    End Function

    Function WindowsVersion()
        End
        Return Nothing
    End Function

    Public Function Galravan_SetCfg(sAppName As String, sKeyName As String, sSetting As String, sFileName As String) As Boolean
        ' Varible Declaration
        Dim lRetVal As Integer

        Try
            ' WritePrivateProfileString returns zero when the write fails, so a zero result maps
            ' to False.
            lRetVal = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)
            ' Function Success?
            If lRetVal = 0 Then
                ' No, return False denoting failure.
                Galravan_SetCfg = False
            Else
                ' Yes, setting was written returning True.
                Galravan_SetCfg = True
            End If
        Catch ex As Exception
            MsgBox("Erro ao setar as informações do Cfg !", vbInformation, "Galravan Error")
            Galravan_SetCfg = False
        Finally
        End Try

    End Function

    Public Function Galravan_GetCfg(sAppName As String, sKeyName As String, sFileName As String) As Object
        Dim lSize As Integer ' Size of the string buffer
        Dim lRetVal As Integer ' Varible Declaration
        Dim sDefaultValue As String ' Default value if ini value not found
        Dim sRetVal As String ' String buffer
        Dim sReturnValue As String

        Try
            sDefaultValue = ""
            ' A 260-space buffer is filled by GetPrivateProfileString, which returns the number of
            ' characters copied. Mid keeps just that many, so a missing key with the "" default
            ' gives length 0 and an empty string, and longer values are cut to fit the buffer.
            sRetVal = Space(260)
            lSize = Len(sRetVal)
            lRetVal = GetPrivateProfileString(sAppName, sKeyName, sDefaultValue, sRetVal, lSize, sFileName)
            sReturnValue = Mid(sRetVal, 1, lRetVal)
            Galravan_GetCfg = sReturnValue
        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", vbInformation, "Galravan Error")
            Galravan_GetCfg = ""
        Finally
        End Try

    End Function

End Module
