Module APWR_Library

    '   Inicio tabela localiza da
    Public sProjeto As String ' Carrega no atributo a string codigo do projeto
    '''''''''''''
    '   DECLARAÇÕES P/ USO DO ARQUIVO APOWER.CFG
    '''''''''''''''''''''''''''''''''''''''''''''''
    '   Busca de Caminho/ Propriedade AElecont ao lado do dir chinfo
    ' Constante que indica o diretório de instalação do APower do usuário.
    ' Diretório no qual ficam os arquivos "autoeng" do usuário.
    ' Declaração de API utilizadas nessa seção de funções agrupadas.
    Public Const gsAPwrCFG As String = "apower.cfg"
    Public Const gsArquivoBD As String = "APower.mdb"
    Public Const gsArquivoBD_P As String = "APOWER"



    Public Declare Function aele_VbClasProp Lib "GALRAVAN32" (ByVal CodClas As String, ByVal Posicao As Integer, ByRef strSize As Integer, ByVal Prop As String, ByRef NumVal As Short, ByVal Valores As String) As Short


    'Retorna senha do Banco de Dados Access
    Public Declare Function apwr_GetDbPwd Lib "GALRAVAN32" (ByVal Pwd As String) As Short

    '
    '###################################################
    '   RESOURCE MESSAGES
    '###################################################

    Private lResourceMsg As Integer

    Public Function Galravan_SetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sSetting As String, ByVal sFileName As String) As Boolean
        Dim iRes As Integer
        '
        Try

            '''''''-----------------   alteracao p/ inclusão e leitura da ultima dimensao
            iRes = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)
            If (iRes = 0) Then
                Galravan_SetCfg = False
            Else
                Galravan_SetCfg = True
            End If

        Catch ex As Exception
            MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Galravan Error")
            Galravan_SetCfg = False
        End Try
    End Function

    Public Function Galravan_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String)
        Dim iLen As Integer
        Dim dRc As Integer
        Dim sDefault As String
        Dim sValue As String
        Dim sBuf As String

        Try
            sDefault = ""

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '   SECAO
            '''''''''''''''''''''''''''''''''''''''''''''''''
            sBuf = Space(260)
            iLen = Len(sBuf)
            dRc = GetPrivateProfileString(sAppName, sKeyName, sDefault, sBuf, iLen, sFileName)
            sValue = Mid$(sBuf, 1, dRc)
            Galravan_GetCfg = sValue
            '---------------------------------------

        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Galravan Error")
            Galravan_GetCfg = ""
        End Try
    End Function

    Public Function APWR_sGetInstallationDirectory() As String

        APWR_sGetInstallationDirectory = GALRAVAN_library.GALRAVAN_sGetInstallationDirectory


    End Function

    Public Function APWR_sGetDataBaseDirectory()

        APWR_sGetDataBaseDirectory = GALRAVAN_library.GetAppInstall

    End Function

    Public Function APWR_sGetCommonDirectory() As String

        Dim ID As Short

        On Error GoTo ANALISA_ERRO

        If (ID = 0) Then
            Dim DiretorioAutoCad As String
            Dim DiretorioPresentacao As String

            DiretorioAutoCad = APWR_sGetInstallationDirectory()
            DiretorioPresentacao = DiretorioAutoCad & "COM"

            APWR_sGetCommonDirectory = DiretorioPresentacao
        Else
            Err.Raise(&HFFFFFFF5, , "Senha do Banco de Dados inválida!")
            APWR_sGetCommonDirectory = ""
        End If
        Exit Function

ANALISA_ERRO:
        Call GALRAVAN_library.GALRAVAN_ShowError(Err, "1306", True)


        APWR_sGetCommonDirectory = ""
    End Function

    Public Function APWR_sGetProjectID() As String

        On Error GoTo ANALISA_ERRO

        Dim sFileName As String
        Dim DiretorioAutoCad As String
        Dim DiretorioPresentacao As String

        DiretorioAutoCad = APWR_sGetInstallationDirectory()
        sFileName = Galravan_GetCfg("AppData", "AENGEPROJID", DiretorioAutoCad & "DrateVio.cfg")


        APWR_sGetProjectID = sFileName
        Exit Function
ANALISA_ERRO:
        Call GALRAVAN_library.GALRAVAN_ShowError(Err, "1309", True)

        APWR_sGetProjectID = ""

        Exit Function
    End Function

    Public Function APWR_sGetProjectAppDirectory()

        APWR_sGetProjectAppDirectory = GALRAVAN_library.GetAppInstall
        Exit Function

    End Function

    Public Function APWR_sGetCurrentApplication() As String

        On Error GoTo ANALISA_ERRO

        Dim sCAPP As String
        Dim sFileName As String
        Dim DiretorioAutoCad As String
        Dim DiretorioPresentacao As String

        DiretorioAutoCad = APWR_sGetInstallationDirectory()
        sFileName = Galravan_GetCfg("AppData", "AENGECAPP", DiretorioAutoCad & "DrateVio.cfg")


        APWR_sGetCurrentApplication = sFileName
        Exit Function
ANALISA_ERRO:
        Call GALRAVAN_library.GALRAVAN_ShowError(Err, "1311", True)

        APWR_sGetCurrentApplication = ""

        Exit Function

    End Function

    Public Function APWR_sGetCurrentProject() As String

        On Error GoTo ANALISA_ERRO

        Dim sProject As String
        Dim sFileName As String
        Dim DiretorioAutoCad As String
        Dim DiretorioPresentacao As String

        DiretorioAutoCad = APWR_sGetInstallationDirectory()
        sFileName = Galravan_GetCfg("AppData", "AENGEPROJ", DiretorioAutoCad & "DrateVio.cfg")

        APWR_sGetCurrentProject = sFileName
        Exit Function
ANALISA_ERRO:
        Call GALRAVAN_library.GALRAVAN_ShowError(Err, "1312", True)


        APWR_sGetCurrentProject = ""

        Exit Function
    End Function

    Public Function APWR_sGetCurrentDraw() As String

        On Error GoTo ANALISA_ERRO

        Dim sProject As String
        Dim sFileName As String
        Dim DiretorioAutoCad As String
        Dim DiretorioPresentacao As String

        DiretorioAutoCad = APWR_sGetInstallationDirectory()
        sFileName = Galravan_GetCfg("AppData", "AENGEDWG", DiretorioAutoCad & "DrateVio.cfg")

        APWR_sGetCurrentDraw = sFileName
        Exit Function
ANALISA_ERRO:
        Call GALRAVAN_library.GALRAVAN_ShowError(Err, "1313", True)


        APWR_sGetCurrentDraw = ""

        Exit Function
    End Function

    Public Sub APWR_LoadResourceMessage()

        Dim sFileName As String
        Dim sFullFileRsc As String
        Dim DiretorioAutoCad As String
        Dim DiretorioPresentacao As String

        On Error GoTo ANALISA_ERRO


        sFileName = "ApowerRSMsg.dll"
        DiretorioAutoCad = APWR_sGetInstallationDirectory()
        DiretorioPresentacao = Galravan_GetCfg("AppData", "AENGECAPP", DiretorioAutoCad & "DrateVio.cfg")
        sFullFileRsc = DiretorioAutoCad & sFileName
        lResourceMsg = LoadLibraryEx(sFullFileRsc, 0, 2)

        If (lResourceMsg = 0) Then
            Err.Raise(&HFFFFFFF6, , "Não foi possível ler o arquivo de mensagens!")
        End If

        Exit Sub

ANALISA_ERRO:
        Call GALRAVAN_library.GALRAVAN_ShowError(Err, "1314", True)
    End Sub

    Public Sub APWR_FreeResourceMessage()

        On Error GoTo ANALISA_ERRO

        If (lResourceMsg <> 0) Then

            Call FreeLibrary(lResourceMsg)
        End If

        Exit Sub

ANALISA_ERRO:
        Call GALRAVAN_library.GALRAVAN_ShowError(Err, "1315", True)
    End Sub

    Public Function APWR_sGetMsgRsc(ByRef iId As Integer) As String

        Dim AppInstallMsg32 As String
        Dim sMsg As String
        Dim iSize As Short
        Dim ret_val As Short

        On Error GoTo ANALISA_ERRO

        iSize = 256
        sMsg = Space(iSize)
        ret_val = LoadString(lResourceMsg, iId, sMsg, iSize)

        If (ret_val) Then
            AppInstallMsg32 = Trim$(sMsg)
            APWR_sGetMsgRsc = Mid(AppInstallMsg32, 1, (Len(AppInstallMsg32) - 1))
        Else
            APWR_sGetMsgRsc = ""
        End If

        Exit Function

ANALISA_ERRO:
        Call GALRAVAN_library.GALRAVAN_ShowError(Err, "1316", True)
    End Function
End Module
