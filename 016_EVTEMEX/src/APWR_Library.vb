' Wraps Galravan library calls for directories, the AutoCAD version and settings, and reads
' project keys from DrateVio.cfg in the installation directory. Most functions share one pattern:
' on failure GALRAVAN_ShowError reports Err with a code string, then Resume leaves with whatever
' return value was already set. APWR_LoadResourceMessage must load ApowerRSMsg.dll into
' lResourceMsg before APWR_sGetMsgRsc can read message texts, and APWR_FreeResourceMessage
' releases it. Option Compare Text makes string comparisons in this module case-insensitive.
Option Compare Text

Imports Galravan.Library

Module APWR_Library

    Public Const gsAPwrCFG As String = "apower.cfg"
    Public Const gsArquivoBD As String = "APower.mdb"
    Public Const gsArquivoBD_P As String = "APOWER"
    Public sProjeto As String
    ''' <summary>
    ''' Handle of the loaded message library; it is 0 until APWR_LoadResourceMessage succeeds.
    ''' </summary>
    Dim lResourceMsg As Integer

    ''' <summary>
    ''' Declared Ansi, so the password string is marshalled as an ANSI buffer.
    ''' </summary>
    Public Declare Ansi Function apwr_GetDbPwd Lib "GALRAVAN32" (ByVal Pwd As String) As Short

    '=========================================================================================
    Function APWR_sGetInstallationDirectory() As String
        Return GALRAVAN_Library.GALRAVAN_sGetInstallationDirectory
    End Function

    ''' <summary>
    ''' Main_Renamed appends "APower.mdb" to this directory.
    ''' </summary>
    Function APWR_sGetDataBaseDirectory()
        Return GALRAVAN_Library.GetAppInstall()
    End Function

    Function APWR_sGetCommonDirectory() As String
        Return GALRAVAN_Library.GetAppInstall()
    End Function

    ''' <summary>
    ''' Returns installation directory &amp; AENGECAPP value &amp; "\DWG", e.g. "&lt;inst&gt;\" and
    ''' "App1" give "&lt;inst&gt;\App1\DWG". The local ProjetoAtual hides the module-level global of
    ''' the same name.
    ''' </summary>
    Function APWR_sGetDwgFilesDirectory() As String

        On Error GoTo error_handler
        Dim sDratevioPath As String
        Dim ProjetoAtual As String
        Dim DwgFilesDirectory As String

        sDratevioPath = APWR_sGetInstallationDirectory()
        ProjetoAtual = GALRAVAN_Library.Galravan_GetCfg("AppData", "AENGECAPP", sDratevioPath & "DrateVio.cfg")
        DwgFilesDirectory = sDratevioPath & ProjetoAtual & "\" & "DWG"

        APWR_sGetDwgFilesDirectory = DwgFilesDirectory

Exit_now:
        Exit Function
error_handler:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1307", True)
        Resume Exit_now

    End Function

    Function APWR_sGetACADLineFile() As String

        On Error GoTo Trata_Erro
        Dim sLinFileName As String
        Dim sPath As String

        sLinFileName = "GALRAVAN.LIN"
        sPath = GALRAVAN_Library.GetAppInstall & sLinFileName
        APWR_sGetACADLineFile = sPath

Sai_Funcao:
        Exit Function


Trata_Erro:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1308", False)
        Resume Sai_Funcao

    End Function

    ''' <summary>
    ''' Any error is ignored and the result is then Nothing.
    ''' </summary>
    Function APWR_sGetHelpFile() As String
        On Error Resume Next
        APWR_sGetHelpFile = GALRAVAN_Library.GALRAVAN_sGetHelpFile
        On Error GoTo 0
    End Function

    Function APWR_sGetProjectID() As String

        On Error GoTo Trata_Erro
        Dim sDratevioPath As String
        Dim strIdProjAtual As String

        sDratevioPath = APWR_sGetInstallationDirectory()
        strIdProjAtual = GALRAVAN_Library.Galravan_GetCfg("AppData", "AENGEPROJID", sDratevioPath & "DrateVio.cfg")

        Return strIdProjAtual

Sai_Funcao:
        Exit Function


Trata_Erro:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1309", True)
        Resume Sai_Funcao

    End Function
    '=========================================================================================
    Function APWR_sGetProjectAppDirectory()

        On Error GoTo Trata_Erro
        Dim sDratevioPath As String
        Dim ProjetoAtual As String
        Dim AppProjectDirectory As String

        ' The application directory is assigned first, so an error before the final assignment
        ' returns it.
        APWR_sGetProjectAppDirectory = GALRAVAN_Library.GetAppInstall

        sDratevioPath = APWR_sGetInstallationDirectory()
        ProjetoAtual = GALRAVAN_Library.Galravan_GetCfg("AppData", "AENGECAPP", sDratevioPath & "DrateVio.cfg")

        ' Also keeps the AENGEPROJ value in the module field sProjeto. The result is installation
        ' directory & project & "\" & application, e.g. "<inst>\P1\App1".
        sProjeto = GALRAVAN_Library.Galravan_GetCfg("AppData", "AENGEPROJ", sDratevioPath & "DrateVio.cfg")
        AppProjectDirectory = sDratevioPath & sProjeto & "\" & ProjetoAtual
        APWR_sGetProjectAppDirectory = AppProjectDirectory

Sai_Funcao:
        Exit Function


Trata_Erro:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1310", True)
        Resume Sai_Funcao

    End Function

    Function APWR_sGetAcadVersion()

        On Error GoTo Trata_Erro
        APWR_sGetAcadVersion = GALRAVAN_Library.GALRAVAN_sGetAcadVersion

Sai_Funcao:
        Exit Function

Trata_Erro:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1321", True)
        Resume Sai_Funcao

    End Function

    ''' <summary>
    ''' Reads AENGECAPP, the same key the directory builders above use as the application folder.
    ''' </summary>
    Function APWR_sGetCurrentApplication() As String

        On Error GoTo Trata_Erro
        Dim sDratevioPath As String
        Dim sApp As String

        sDratevioPath = APWR_sGetInstallationDirectory()
        sApp = GALRAVAN_Library.Galravan_GetCfg("AppData", "AENGECAPP", sDratevioPath & "DrateVio.cfg")
        APWR_sGetCurrentApplication = sApp

Sai_Funcao:
        Exit Function


Trata_Erro:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1311", True)
        Resume Sai_Funcao

    End Function

    ''' <summary>
    ''' Reads AENGEPROJ, the value Main_Renamed also stores in ProjetoAtual.
    ''' </summary>
    Function APWR_sGetCurrentProject() As String

        On Error GoTo Trata_Erro
        Dim sDratevioPath As String
        Dim sProj As String

        sDratevioPath = APWR_sGetInstallationDirectory()
        sProj = GALRAVAN_Library.Galravan_GetCfg("AppData", "AENGEPROJ", sDratevioPath & "DrateVio.cfg")
        APWR_sGetCurrentProject = sProj

Sai_Funcao:
        Exit Function


Trata_Erro:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1312", True)
        Resume Sai_Funcao

    End Function

    ''' <summary>
    ''' Reads AENGEDWG, the value Main_Renamed also stores in DesenhoAtual.
    ''' </summary>
    Function APWR_sGetCurrentDraw() As String

        On Error GoTo Trata_Erro
        Dim sDratevioPath As String
        Dim sDwgName As String

        sDratevioPath = APWR_sGetInstallationDirectory()
        sDwgName = GALRAVAN_Library.Galravan_GetCfg("AppData", "AENGEDWG", sDratevioPath & "DrateVio.cfg")
        APWR_sGetCurrentDraw = sDwgName

Sai_Funcao:
        Exit Function


Trata_Erro:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1313", True)
        Resume Sai_Funcao

    End Function

    Function GetAppInstallNew() As String
        On Error Resume Next
        ' Adds a trailing backslash only when the application directory lacks one.
        If Strings.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            GetAppInstallNew = My.Application.Info.DirectoryPath
        Else
            GetAppInstallNew = My.Application.Info.DirectoryPath & "\"
        End If
    End Function
    '=========================================================================================
    Sub APWR_LoadResourceMessage()

        On Error GoTo Trata_Erro
        ' LOAD_LIBRARY_AS_DATAFILE maps the DLL for resource reading only, without running its
        ' code.
        Const LOAD_LIBRARY_AS_DATAFILE As Integer = 2
        Dim sAPWRSourceName As String = "ApowerRSMsg.dll"
        Dim sPath As String

        sPath = GALRAVAN_Library.GetAppInstall() & sAPWRSourceName
        lResourceMsg = LoadLibraryEx(sPath, 0, LOAD_LIBRARY_AS_DATAFILE)
        ' A zero handle means the load failed. The raised error is shown through Trata_Erro and
        ' the sub returns with lResourceMsg still 0.
        If lResourceMsg = 0 Then
            Err.Raise(-10001, , "Não foi possível ler o arquivo de mensagens!")
        End If

Sai_Funcao:
        Exit Sub

Trata_Erro:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1314", True)
        Resume Sai_Funcao

    End Sub
    '=========================================================================================
    Sub APWR_FreeResourceMessage()

        On Error GoTo Trata_Erro
        Dim lRet As Integer

        ' Frees only a nonzero handle, so a call before a successful load does nothing.
        If lResourceMsg Then
            lRet = FreeLibrary(lResourceMsg)
        End If

Sai_Funcao:
        Exit Sub

Trata_Erro:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1315", True)
        Resume Sai_Funcao

    End Sub
    '=========================================================================================
    Function APWR_sGetMsgRsc(ByRef iId As Integer) As String

        On Error GoTo Trata_Erro
        Dim MAX_BUFFER_SIZE As Short
        Dim sBuffer As String
        Dim iSize As Short
        Dim sAux As String

        MAX_BUFFER_SIZE = 256
        sBuffer = Space(MAX_BUFFER_SIZE)

        ' LoadString copies at most 256 characters into the space-filled buffer and returns the
        ' count, 0 when the id is missing or no library is loaded.
        iSize = LoadString(lResourceMsg, iId, sBuffer, MAX_BUFFER_SIZE)

        If iSize Then
            ' Trim removes the space padding, and Mid drops the last character of what remains.
            sAux = Trim(sBuffer)
            APWR_sGetMsgRsc = Mid(sAux, 1, Len(sAux) - 1)
        Else
            APWR_sGetMsgRsc = ""
        End If

Sai_Funcao:
        Exit Function

Trata_Erro:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1316", True)
        Resume Sai_Funcao
    End Function

    '=========================================================================================
    Function APWR_sGetCurrentConcessionaria() As String

        On Error GoTo Trata_Erro

        APWR_sGetCurrentConcessionaria = GALRAVAN_Library.GALRAVAN_sGetCurrentConcessionaria

Sai_Funcao:
        Exit Function


Trata_Erro:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1318", True)
        Resume Sai_Funcao

    End Function

    Function APWR_bSetCurrentConcessionaria(ByRef sCodCons As String) As Boolean

        On Error GoTo Trata_Erro

        APWR_bSetCurrentConcessionaria = GALRAVAN_Library.GALRAVAN_bSetCurrentConcessionaria(sCodCons)

Sai_Funcao:
        Exit Function

Trata_Erro:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1319", True)
        Resume Sai_Funcao
    End Function

    '===========================================================================

    Function APWR_bExistePropriedade(ByRef CodClas As String) As Boolean

        On Error GoTo Trata_Erro
        Dim iPos As Integer
        Dim sProp As Object
        Dim sVal As Object
        Dim iRet As Short
        Dim iSize As Integer
        Dim iNumVal As Short

        Dim sProperty, sValue As String

        sProp = Nothing
        sVal = Nothing

        ' Tries property positions 0 through 11 and returns True at the first call that reports 0;
        ' the result is False only when all 12 fail.
        For iPos = 0 To 11
            iRet = aele_VbClasProp(CodClas, iPos, iSize, sProperty, iNumVal, sValue)

            If iRet = 0 Then '0 = Sucesso
                APWR_bExistePropriedade = True
                Exit Function
            Else
                APWR_bExistePropriedade = False
            End If

        Next iPos

Sai_Funcao:
        Exit Function

Trata_Erro:
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1321", True)
        Resume Sai_Funcao

    End Function
End Module
