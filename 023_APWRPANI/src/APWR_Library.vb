' Works out folders and current-selection values for APower, and reads message strings from a
' resource DLL. The project, application and drawing getters each read one key from the AppData
' section of DrateVio.cfg in the installation directory through Galravan_GetCfg, and report
' failures through GALRAVAN_ShowError with their own code. Message lookup needs its calls in
' order: APWR_LoadResourceMessage stores a library handle in lResourceMsg, APWR_sGetMsgRsc reads
' strings through that handle, and APWR_FreeResourceMessage releases it. Option Compare Text makes
' string comparisons here ignore case.
Option Compare Text
Option Explicit On

Module APWR_Library

	Public Const gsAPwrCFG As String = "apower.cfg"
	Public Const gsArquivoBD As String = "APower.mdb"

	''' <summary>
	''' Set as a side effect of APWR_sGetProjectAppDirectory to the AENGEPROJ value it read.
	''' </summary>
	Public sProjeto As String

	''' <summary>
	''' Handle of the message DLL, zero until APWR_LoadResourceMessage succeeds.
	''' </summary>
	Private lResourceMsg As Integer
	Declare Function aele_VbClasProp Lib "GALRAVAN32" Alias "aele_VbClasProp" (ByVal CodClas As String, ByVal Posicao As Integer, ByRef strSize As Integer, ByVal Prop As String, ByRef NumVal As Short, ByVal Valores As String) As Short
    Declare Function apwr_GetDbPwd Lib "GALRAVAN32" (ByVal Pwd As String) As Short
    '/*---------- funções para acesso à Resource de Mensagens --------------------------*/
    '/*---------- funções para acesso à Resource de Mensagens --------------------------*/

    Public Function APWR_sGetInstallationDirectory() As String

        APWR_sGetInstallationDirectory = GALRAVAN_sGetInstallationDirectory()

    End Function

    Public Function APWR_sGetDataBaseDirectory()

        ' Same folder as APWR_sGetCommonDirectory, since both come from GetAppInstall.
        APWR_sGetDataBaseDirectory = GetAppInstall()

    End Function

    Public Function APWR_sGetCommonDirectory() As String
        APWR_sGetCommonDirectory = GetAppInstall()
    End Function


    Public Function APWR_sGetProjectID() As String

        Dim sID As String
        On Error GoTo Trata_Erro

        ' Preset so that the error path returns an empty string.
        APWR_sGetProjectID = ""

        sID = APWR_sGetInstallationDirectory()
        APWR_sGetProjectID = Galravan_GetCfg("AppData", "AENGEPROJID", sID & "DrateVio.cfg")

        Exit Function

Trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1309", True)

    End Function

    Public Function APWR_sGetProjectAppDirectory()

        On Error GoTo Trata_Erro

        Dim sProjPath, sID As String
        sID = APWR_sGetInstallationDirectory()
        sProjPath = Galravan_GetCfg("AppData", "AENGECAPP", sID & "DrateVio.cfg")
        sProjeto = Galravan_GetCfg("AppData", "AENGEPROJ", sID & "DrateVio.cfg")

        ' No separator is added between the install directory and the project, so the install
        ' directory must end in one; for example C:\Ap\, P1 and Calc give C:\Ap\P1\Calc.
        APWR_sGetProjectAppDirectory = sID & sProjeto & "\" & sProjPath

        Exit Function

Trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1310", True)

    End Function

    Public Function APWR_sGetCurrentApplication() As String

        On Error GoTo Trata_Erro

        Dim sID, sPath As String
        sID = APWR_sGetInstallationDirectory()
        ' Reads the same AENGECAPP key that APWR_sGetProjectAppDirectory uses as its last path
        ' part.
        sPath = Galravan_GetCfg("AppData", "AENGECAPP", sID & "DrateVio.cfg")

        APWR_sGetCurrentApplication = sPath

        Exit Function

Trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1311", True)

    End Function

    Public Function APWR_sGetCurrentProject() As String

        On Error GoTo Trata_Erro

        Dim sID, sPath As String
        sID = APWR_sGetInstallationDirectory()
        sPath = Galravan_GetCfg("AppData", "AENGEPROJ", sID & "DrateVio.cfg")

        APWR_sGetCurrentProject = sPath

        Exit Function

Trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1312", True)

    End Function

    Public Function APWR_sGetCurrentDraw() As String

        On Error GoTo Trata_Erro

        Dim sID, sPath As String
        sID = APWR_sGetInstallationDirectory()
        sPath = Galravan_GetCfg("AppData", "AENGEDWG", sID & "DrateVio.cfg")

        APWR_sGetCurrentDraw = sPath
        Exit Function

Trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1313", True)

    End Function

    Public Function GetAppInstallNew() As String

        On Error Resume Next

        ' Adds a trailing backslash only when it is missing, so a file name can be appended
        ' directly; a root such as C:\ is kept as it is.
        If Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            GetAppInstallNew = My.Application.Info.DirectoryPath
        Else
            GetAppInstallNew = My.Application.Info.DirectoryPath + "\"
        End If

    End Function

    Public Sub APWR_LoadResourceMessage()

        On Error GoTo Trata_Erro

        Dim sDLLName As String
        Dim sDLLPath As String

        sDLLName = "ApowerRSMsg.dll"
        sDLLPath = GALRAVAN_Library.GetAppInstall() & sDLLName

        ' The handle must stay loaded for APWR_sGetMsgRsc calls until APWR_FreeResourceMessage
        ' runs; a zero result becomes error -10, so the handler below reports code 1314.
        lResourceMsg = LoadLibraryEx(sDLLPath, 0, 2)
        If lResourceMsg = 0 Then
            Err.Raise(-10, , "Não foi possível ler o arquivo de mensagens!")
        End If

        Exit Sub

Trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1314", True)

    End Sub

    Public Sub APWR_FreeResourceMessage()

        On Error GoTo Trata_Erro

        If lResourceMsg <> 0 Then
            FreeLibrary(lResourceMsg)
        End If
        Exit Sub

Trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1315", True)

    End Sub

    Public Function APWR_sGetMsgRsc(ByRef iId As Integer) As String

        On Error GoTo Trata_Erro

        Dim iReturn, sResult As String
        Dim iMaxSize As Short
        ' LoadString is given this 256-character limit, so a longer message comes back cut short.
        iMaxSize = 256
        iReturn = Space(iMaxSize)

        APWR_sGetMsgRsc = ""

        sResult = LoadString(lResourceMsg, iId, iReturn, iMaxSize)

        ' A zero count means nothing was read for that id, and the result is then empty.
        If sResult <> 0 Then
            iReturn = Trim(iReturn)
            ' Drops the last character left after trimming; for example, a trimmed 5-character
            ' buffer gives its first 4.
            APWR_sGetMsgRsc = Mid(iReturn, 1, Len(iReturn) - 1)
        Else
            APWR_sGetMsgRsc = ""
        End If

        Exit Function

Trata_Erro:
        GALRAVAN_ShowError(Err.Number, "1316", True)

    End Function
End Module
