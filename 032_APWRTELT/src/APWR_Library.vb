' Resolves the installation directory, reads project settings from the configuration file stored
' there, and loads text messages from a resource DLL. The settings functions first get the
' installation directory and then read keys from the AppData section of ARQ_CFG in that directory.
' Message lookup relies on state shared through lResourceMsg: APWR_LoadResourceMessage must run
' first to set it, APWR_sGetMsgRsc reads from it, and APWR_FreeResourceMessage releases it. Each
' routine reports its own errors through GALRAVAN_ShowError with its own code rather than passing
' them to the caller. CDialogTub.DoModal runs Main_Renamed and returns the global result that
' Main_Renamed leaves.
Option Compare Text
Option Explicit On 
Module APWR_Library
    ' Interface com o Sistema

    Declare Function aele_VbClasProp Lib "GALRAVAN32" (ByVal CodClas As String, ByVal Posicao As Integer, ByRef strSize As Integer, ByVal Prop As String, ByRef NumVal As Short, ByVal Valores As String) As Short
    Declare Function apwr_GetDbPwd Lib "GALRAVAN32" (ByVal Pwd As String) As Short

    ' Acesso ao sistema de dados

    Public Const gsArquivoBD As String = "APower.mdb"
    Public Const gsArquivoBD_P As String = "APOWER"

    Public Const gsAPwrCFG As String = "apower.cfg"
    Public Const ARQ_CFG As String = "DrateVio.cfg"
    Public Const ERR_RSC_MSG As Integer = -10

    ' Sistema

    Public sProjeto As String
    ''' <summary>
    ''' Module handle returned by LoadLibraryEx. Zero means no message DLL is loaded, and
    ''' APWR_FreeResourceMessage skips the release in that case.
    ''' </summary>
    Private lResourceMsg As Integer



    Public Function APWR_sGetInstallationDirectory() As String
        On Error GoTo ERROR_APWR_sGetInstallationDirectory

        ' If this call fails, the error is shown with code 1302 and the function returns its
        ' default value instead of a path.
        APWR_sGetInstallationDirectory = GALRAVAN_sGetInstallationDirectory()

        Exit Function

ERROR_APWR_sGetInstallationDirectory:
        GALRAVAN_ShowError(Err(), "1302")
    End Function

    Public Function APWR_sGetDataBaseDirectory()

        APWR_sGetDataBaseDirectory = GetAppInstall()

    End Function


    Public Function APWR_sGetProjectID() As String
        On Error GoTo ERROR_APWR_sGetProjectID

        Dim sPath As String

        sPath = APWR_sGetInstallationDirectory()

        ' The file name is joined to the directory with no separator, so the directory value must
        ' already end with one.
        APWR_sGetProjectID = Galravan_GetCfg("AppData", "AENGEPROJID", sPath & ARQ_CFG)

        Exit Function

ERROR_APWR_sGetProjectID:
        GALRAVAN_ShowError(Err(), "1309")
    End Function

    Public Function APWR_sGetProjectAppDirectory()
        APWR_sGetProjectAppDirectory = GetAppInstall()
    End Function

    Public Function APWR_sGetCurrentProject() As String
        On Error GoTo ERROR_APWR_sGetCurrentProject

        Dim sPath As String, sCurrProj As String

        sPath = APWR_sGetInstallationDirectory()

        APWR_sGetCurrentProject = Galravan_GetCfg("AppData", "AENGEPROJ", sPath & ARQ_CFG)

        Exit Function

ERROR_APWR_sGetCurrentProject:
        GALRAVAN_ShowError(Err(), "1312")
    End Function

    Public Sub APWR_LoadResourceMessage()
        On Error GoTo ERROR_APWR_LoadResourceMessage

        Dim sRscFileName As String, sAppDirectory As String
        Dim sPath As String

        sRscFileName = "ApowerRSMsg.dll"
        sPath = APWR_sGetInstallationDirectory()

        sAppDirectory = Galravan_GetCfg("AppData", "AENGECAPP", sPath & ARQ_CFG)

        sRscFileName = sPath & sRscFileName
        ' The flags are LOAD_LIBRARY_AS_DATAFILE (&H2) and LOAD_LIBRARY_AS_IMAGE_RESOURCE (&H20).
        ' They map the DLL only so its string resources can be read, and none of its code runs.
        lResourceMsg = LoadLibraryEx(sRscFileName, 0, &H2 Or &H20)
        If lResourceMsg = 0 Then
            ' The error raised here is caught by this Sub's own handler and shown with code 1314,
            ' so the caller receives no exception.
            Err().Raise(ERR_RSC_MSG, , "Não foi possível ler o arquivo de mensagens!")
        End If

        Exit Sub

ERROR_APWR_LoadResourceMessage:
        GALRAVAN_ShowError(Err(), "1314")
    End Sub

    Public Sub APWR_FreeResourceMessage()
        On Error GoTo ERROR_APWR_FreeResourceMessage

        Dim ret As Integer

        If lResourceMsg <> 0 Then ret = FreeLibrary(lResourceMsg)

        Exit Sub

ERROR_APWR_FreeResourceMessage:
        GALRAVAN_ShowError(Err(), "1315")
    End Sub

    Public Function APWR_sGetMsgRsc(ByRef iId As Integer) As String

        On Error GoTo ERROR_APWR_sGetMsgRsc

        Const ciSzBuf As Short = 256

        Dim siSzMsgText As Short
        Dim sMsgText As String
        Dim sBuffer As String


        sBuffer = Space(ciSzBuf)
        ' LoadString returns the number of characters it copied. It returns 0 when the id has no
        ' string or no module is loaded, and that zero selects the empty result below.
        siSzMsgText = CType(LoadString(lResourceMsg, iId, sBuffer, ciSzBuf), Short)

        If siSzMsgText Then
            sMsgText = Trim(sBuffer)
            ' The text is trimmed and its last character is dropped. For example, a trimmed value
            ' of 7 characters keeps only its first 6.
            APWR_sGetMsgRsc = Mid(sMsgText, 1, Len(sMsgText) - 1)
        Else
            APWR_sGetMsgRsc = ""
        End If

        Exit Function

ERROR_APWR_sGetMsgRsc:
        GALRAVAN_ShowError(Err(), "1316")

    End Function

End Module
''<summary>
''Criado para alteração do icone na Store 09/12/2011
''</summary>
''<remarks></remarks>
<System.Runtime.InteropServices.ProgId("CDialogTub_NET.CDialogTub")>
Public Class CDialogTub

    Function DoModal() As Short

        ' Presetting -1 means DoModal returns -1 whenever Main_Renamed does not assign the global.
        giReturnDoModal_Class = -1

        Call Main_Renamed()

        DoModal = giReturnDoModal_Class
    End Function
End Class
