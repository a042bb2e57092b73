' Finds the install, common and project-application directories, plus the current project, drawing
' and project ID, by reading AppData keys from DrateVio.cfg in the install directory. It also
' loads and frees the message-resource DLL whose handle lResourceMsg keeps. Every path is built by
' plain concatenation onto APWR_sGetInstallationDirectory, so that value needs a trailing
' separator. Each routine sends its errors to GALRAVAN_ShowError with its own code. Option Compare
' Text makes string comparisons in this module case-insensitive.
Option Compare Text

''' <summary>
''' Helpers that read install and project locations from DrateVio.cfg in the install directory.
''' </summary>
Module APWR_Library

    ''' <summary>
    ''' APWR_sGetProjectAppDirectory sets this as a side effect, so it holds the AENGEPROJ value
    ''' from the last call.
    ''' </summary>
    Public sProjeto As String

    Public Const gsAPwrCFG As String = "apower.cfg"
    Public Const gsArquivoBD As String = "APower.mdb"
    Public Const gsArquivoBD_P As String = "APOWER"
    Public Const gsDBPassword1 As String = "DB_PASSWORD_PLACEHOLDER" ' gsDBPassword1 string deve ser igual a gsDBPassword
    Public Const gsDBPassword As String = "DB_PASSWORD_PLACEHOLDER" ' gsDBPassword1 string deve ser igual a gsDBPassword
    Public gsDBPassword20 As Object
    Public gsAENGEDBPassword As Object
    ''' <summary>
    ''' This is the handle from LoadLibraryEx. A value of 0 means no DLL is loaded.
    ''' </summary>
    Friend lResourceMsg As Integer

    Private Declare Function LoadString Lib "user32" Alias "LoadStringA" (ByVal hInstance As Integer, ByVal wID As Integer, ByVal lpBuffer As String, ByVal nBufferMax As Integer) As Integer


    Public Declare Function aele_VbClasProp Lib "GALRAVAN32" (ByVal CodClas As String, ByVal Posicao As Integer, ByRef strSize As Integer, ByVal Prop As String, ByRef NumVal As Short, ByVal Valores As String) As Short


    Public Function APWR_sGetInstallationDirectory() As String
        On Error GoTo trata_Erro

        ' If this call raises, the handler reports code 1302 and the function returns Nothing,
        ' which callers then concatenate as an empty string.
        APWR_sGetInstallationDirectory = GALRAVAN_sGetInstallationDirectory()

        Exit Function

trata_Erro:

        GALRAVAN_ShowError(Err.Number, "1302", True)

    End Function
    Public Function APWR_sGetCommonDirectory() As String
        On Error GoTo trata_Erro
        Dim iRet As Short
        Dim sComDir As String
        Dim sInstDir As String
        Dim sPwd As String

        ' Obtém senha do banco de dados
        sPwd = gsDBPassword
        ' A zero result counts as valid. Any nonzero result raises -11 below, which jumps to the
        ' handler.
        iRet = apwr_GetDbPwd(sPwd)

        ' No alterar a senha abaixo sem alterar a senha da InitDbPwd
        ' no Abrir do aPower do ProjectResource
        If Not CBool(iRet) Then
            sInstDir = APWR_sGetInstallationDirectory()
            
            ' For example, an install directory of "C:\App\" gives "C:\App\COM", with no trailing
            ' separator.
            sComDir = sInstDir & "COM"
            APWR_sGetCommonDirectory = sComDir
        Else
            Err.Raise(-11, , "Senha do Banco de Dados " & "inválida!")
        End If

        Exit Function
trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1306", True)
    End Function
    Public Function APWR_sGetProjectID() As String
        On Error GoTo trata_Erro
        Dim sProjID As String
        Dim sInstallDir As String

        sInstallDir = APWR_sGetInstallationDirectory()

        sProjID = Galravan_GetCfg("AppData", "AENGEPROJID", sInstallDir & "DrateVio.cfg")

        APWR_sGetProjectID = sProjID

        Exit Function
trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1309", True)
    End Function
    Public Function APWR_sGetProjectAppDirectory()
        On Error GoTo trata_Erro
        Dim sInstallDir As String, sProjAppDirectory As String, sProjAppDir As String

        sInstallDir = APWR_sGetInstallationDirectory()

        sProjAppDirectory = Galravan_GetCfg("AppData", "AENGECAPP", sInstallDir & "DrateVio.cfg")
        ' This overwrites the module-level sProjeto.
        sProjeto = Galravan_GetCfg("AppData", "AENGEPROJ", sInstallDir & "DrateVio.cfg")


        ' For example, "C:\App\" with AENGEPROJ "P1" and AENGECAPP "APWR" gives "C:\App\P1\APWR".
        sProjAppDir = sInstallDir & sProjeto & "\" & sProjAppDirectory
        APWR_sGetProjectAppDirectory = sProjAppDir


        Exit Function
trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1310", True)
    End Function
    Public Function APWR_sGetCurrentProject() As String
        On Error GoTo trata_Erro
        Dim sProj As String, sProjAppDir As String

        ' Despite its name, sProjAppDir holds the install directory, which locates DrateVio.cfg.
        sProjAppDir = APWR_sGetInstallationDirectory()

        sProj = Galravan_GetCfg("AppData", "AENGEPROJ", sProjAppDir & "DrateVio.cfg")

        APWR_sGetCurrentProject = sProj

        Exit Function
trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1312", True)
    End Function
    Public Function APWR_sGetCurrentDraw() As String

        On Error GoTo trata_Erro
        Dim sDraw As String, sProjAppDir As String

        sProjAppDir = APWR_sGetInstallationDirectory()

        sDraw = Galravan_GetCfg("AppData", "AENGEDWG", sProjAppDir & "DrateVio.cfg")

        APWR_sGetCurrentDraw = sDraw

        Exit Function
trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1313", True)

    End Function
    Public Function GetAppInstallNew() As String
        On Error Resume Next

        ' A separator is added only when it is missing, so "C:\App" becomes "C:\App\" and
        ' "C:\App\" is returned unchanged.
        If Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            GetAppInstallNew = My.Application.Info.DirectoryPath
        Else
            GetAppInstallNew = My.Application.Info.DirectoryPath & "\"
        End If
    End Function
    Public Sub APWR_LoadResourceMessage()
        On Error GoTo trata_Erro
        Dim sDllFilename As String
        Dim s As String

        ' Le DLL de Resources
        s = "ApowerRSMsg.dll"

        sDllFilename = GetAppInstall() & s
        ' In Win32, flag 2 (LOAD_LIBRARY_AS_DATAFILE) maps the DLL only for resource reads such as
        ' LoadString.
        lResourceMsg = LoadLibraryEx(sDllFilename, 0, 2)
        ' Check If the Dll was opened
        If lResourceMsg = 0 Then
            Err.Raise(-10, , "Não foi possível ler o arquivo " & "de mensagens!")
        End If
        Exit Sub
trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1314", True)
    End Sub
    Public Sub APWR_FreeResourceMessage()
        On Error GoTo trata_Erro
        ' This skips FreeLibrary when APWR_LoadResourceMessage never loaded anything.
        If lResourceMsg = 0 Then Exit Sub

        FreeLibrary(lResourceMsg)
        Exit Sub
trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1315", True)
    End Sub

End Module
