' Collects path, configuration and message-resource helpers built on the GALRAVAN library.
' Directory getters derive from GetAppInstall, and the current application, project, drawing and
' project id are read from keys of the AppData section of DrateVio.cfg in the install directory.
' Message text depends on module state: APWR_LoadResourceMessage stores the handle that
' APWR_sGetMsgRsc reads, and APWR_FreeResourceMessage releases it. Most functions send errors to
' GALRAVAN_ShowError with a numeric code and then end without a return value. With Option Compare
' Text, string comparisons in this module ignore case.
Option Compare Text

Module APWR_Library

    '--------------------------------------------------------------------
    ' Constantes válidas para todo o aplicativo
    Public Const gsAPwrCFG As String = "apower.cfg"
    ''' <summary>
    ''' At start-up this name is appended to APWR_sGetDataBaseDirectory to build the database path.
    ''' That file's existence is checked before the message resources are loaded.
    ''' </summary>
    Public Const gsArquivoBD As String = "APower.mdb"
    Public Const gsArquivoBD_P As String = "APOWER"

    '--------------------------------------------------------------------

    ' Programa associado à macro APWR
    Public sProjeto As String

    ' Handle do arquivo de resources de mensagens
    Dim lResourceMsg As Integer

    Public Declare Function aele_VbClasProp Lib "GALRAVAN32" (ByVal CodClas As String, ByVal Posicao As Integer, ByRef strSize As Integer, ByVal Prop As String, ByRef NumVal As Short, ByVal Valores As String) As Short

    ' Abertura e fechamento de conexão na base de dados padrão
    Public Declare Function apwr_GetDbPwd Lib "GALRAVAN32" (ByVal Pwd As String) As Short


    Public Function APWR_sGetInstallationDirectory() As String
        ' If GetAppInstall raises, the handler reports code 1302 and the function falls off its
        ' end, returning Nothing to callers that concatenate the result into paths.
        On Error GoTo ErrorHandler
        Return GetAppInstall()
ErrorHandler:
        GALRAVAN_ShowError(Err, "1302", True)
    End Function

    ''' <summary>
    ''' Gives the same value as the install directory but has no handler, so any error reaches the
    ''' caller. With no As clause, the result is typed Object.
    ''' </summary>
    Public Function APWR_sGetDataBaseDirectory()
        Return GetAppInstall()
    End Function

    Public Function APWR_sGetDwgFilesDirectory() As String
        On Error GoTo ErrorHandler
        Dim sAplicacao As String
        Dim sDiretorio As String
        Dim sDirInstalacao As String
        sDirInstalacao = APWR_sGetInstallationDirectory()
        sAplicacao = Galravan_GetCfg("AppData", "AENGECAPP", sDirInstalacao & "DrateVio.cfg")
        ' The configured application name becomes a subfolder. With an install directory "C:\AP\"
        ' and an AENGECAPP value of "Proj1", the result is "C:\AP\Proj1\DWG".
        sDiretorio = sDirInstalacao & sAplicacao & "\DWG"
        Return sDiretorio
ErrorHandler:
        GALRAVAN_ShowError(Err, "1307", True)
    End Function

    Public Function APWR_sGetACADLineFile() As String
        On Error GoTo ErrorHandler
        Dim sArquivo As String = "GALRAVAN.LIN"
        Dim sCaminho As String
        sCaminho = GetAppInstall() & "\" & sArquivo
        Return sCaminho
ErrorHandler:
        GALRAVAN_ShowError(Err, "1308", False)
    End Function

    Public Function APWR_sGetHelpFile() As String
        ' Resume Next swallows any failure, leaving the result Nothing with no message shown.
        On Error Resume Next
        APWR_sGetHelpFile = GALRAVAN_sGetHelpFile()
        On Error GoTo 0
    End Function

    Public Function APWR_sGetProjectID() As String
        On Error GoTo ErrorHandler
        Dim sId As String
        sId = Galravan_GetCfg("AppData", "AENGEPROJID", GetAppInstall() & "DrateVio.cfg")
        Return sId
ErrorHandler:
        GALRAVAN_ShowError(Err, "1309", True)
    End Function

    Public Function APWR_sGetProjectAppDirectory()
        Return GetAppInstall()
    End Function

    Public Function APWR_sGetAcadVersion()
        On Error GoTo ErrorHandler
        Return GALRAVAN_sGetAcadVersion()
ErrorHandler:
        GALRAVAN_ShowError(Err, "1321", True)
    End Function

    ''' <summary>
    ''' This function, APWR_sGetCurrentProject and APWR_sGetCurrentDraw differ only in the key they
    ''' read (AENGECAPP, AENGEPROJ, AENGEDWG) and in their error code.
    ''' </summary>
    Public Function APWR_sGetCurrentApplication() As String
        On Error GoTo ErrorHandler
        Dim sAplicacao As String
        Dim sDirInstalacao As String
        sDirInstalacao = APWR_sGetInstallationDirectory()
        sAplicacao = Galravan_GetCfg("AppData", "AENGECAPP", sDirInstalacao & "DrateVio.cfg")
        Return sAplicacao
ErrorHandler:
        GALRAVAN_ShowError(Err, "1311", True)
    End Function

    Public Function APWR_sGetCurrentProject() As String
        On Error GoTo ErrorHandler
        Dim sProjetoAtual As String
        Dim sDirInstalacao As String
        sDirInstalacao = APWR_sGetInstallationDirectory()
        sProjetoAtual = Galravan_GetCfg("AppData", "AENGEPROJ", sDirInstalacao & "DrateVio.cfg")
        Return sProjetoAtual
ErrorHandler:
        GALRAVAN_ShowError(Err, "1312", True)
    End Function

    Public Function APWR_sGetCurrentDraw() As String
        On Error GoTo ErrorHandler
        Dim sDesenho As String
        Dim sDirInstalacao As String
        sDirInstalacao = APWR_sGetInstallationDirectory()
        sDesenho = Galravan_GetCfg("AppData", "AENGEDWG", sDirInstalacao & "DrateVio.cfg")
        Return sDesenho
ErrorHandler:
        GALRAVAN_ShowError(Err, "1313", True)
    End Function

    Public Function GetAppInstallNew() As String
        On Error Resume Next
        ' Guarantees exactly one trailing backslash: "C:\App" becomes "C:\App\", while "C:\App\"
        ' is returned unchanged.
        If Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            GetAppInstallNew = My.Application.Info.DirectoryPath
        Else
            GetAppInstallNew = My.Application.Info.DirectoryPath & "\"
        End If
    End Function

    Public Sub APWR_LoadResourceMessage()
        On Error GoTo ErrorHandler
        Dim sArquivo As String
        Dim sDll As String = "ApowerRSMsg.dll"
        sArquivo = GetAppInstall() & sDll
        ' LOAD_LIBRARY_AS_DATAFILE maps the DLL for its resources only and none
        ' of its code runs. A zero handle means the file could not be loaded.
        lResourceMsg = LoadLibraryEx(sArquivo, 0, LOAD_LIBRARY_AS_DATAFILE)
        If lResourceMsg = 0 Then
            Err.Raise(-10, , "Não foi possível ler o arquivo de mensagens!")
        End If
        Exit Sub
ErrorHandler:
        GALRAVAN_ShowError(Err, "1314", True)
    End Sub

    Public Sub APWR_FreeResourceMessage()
        On Error GoTo ErrorHandler
        ' A zero handle means the load never succeeded, so there is nothing to release.
        If lResourceMsg <> 0 Then
            FreeLibrary(lResourceMsg)
        End If
        Exit Sub
ErrorHandler:
        GALRAVAN_ShowError(Err, "1315", True)
    End Sub

    Public Function APWR_sGetMsgRsc(ByRef iId As Integer) As String
        On Error GoTo ErrorHandler
        Dim iTamanho As Short = 256
        Dim iRetorno As Short
        Dim sBuffer As String = Space(iTamanho)
        ' LoadString copies at most iTamanho characters of string resource iId into the
        ' space-filled buffer. It returns the number of characters copied, or 0 when the string is
        ' not found.
        iRetorno = LoadString(lResourceMsg, iId, sBuffer, iTamanho)
        If iRetorno <> 0 Then
            APWR_sGetMsgRsc = Trim(sBuffer)
            ' Trim removes the padding spaces, then Mid keeps all but the last character of the
            ' trimmed text, so a trimmed 5-character result comes back as 4 characters.
            Return Mid(APWR_sGetMsgRsc, 1, Len(APWR_sGetMsgRsc) - 1)
        End If
        ' An id with no string yields an empty string rather than raising an error.
        Return ""
ErrorHandler:
        GALRAVAN_ShowError(Err, "1316", True)
    End Function

    Public Function APWR_sGetCurrentConcessionaria() As String
        On Error GoTo ErrorHandler
        Dim sConcessionaria As String
        sConcessionaria = GALRAVAN_sGetCurrentConcessionaria()
        Return sConcessionaria
ErrorHandler:
        GALRAVAN_ShowError(Err, "1318", True)
    End Function

    ''' <summary>
    ''' Passes the code straight to GALRAVAN_bSetCurrentConcessionaria. On error, code 1319 is
    ''' reported and the function returns the default False.
    ''' </summary>
    Public Function APWR_bSetCurrentConcessionaria(ByRef sCodCons As String) As Boolean
        On Error GoTo ErrorHandler
        Dim bRetorno As Boolean
        bRetorno = GALRAVAN_bSetCurrentConcessionaria(sCodCons)
        Return bRetorno
ErrorHandler:
        GALRAVAN_ShowError(Err, "1319", True)
    End Function

End Module
