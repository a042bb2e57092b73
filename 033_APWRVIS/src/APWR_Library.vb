' Builds the application's folder and file paths and reads the current application, project and
' drawing from the AppData section of DrateVio.cfg in the installation directory, passing the path
' and config lookups on to GALRAVAN_Library. Each routine traps its own errors and reports them
' through GALRAVAN_ShowError with a distinct code. Message text comes from a resource DLL whose
' handle is kept in lResourceMsg, so APWR_LoadResourceMessage must run before APWR_sGetMsgRsc, and
' APWR_FreeResourceMessage releases the handle afterwards. Option Compare Text makes string
' comparisons in this module case-insensitive.
Option Compare Text

Module APWR_Library

''' <summary>
''' Set only as a side effect of APWR_sGetProjectAppDirectory; it stays empty until that function
''' has run.
''' </summary>
Public sProjeto As String
''' <summary>
''' Handle of the loaded message DLL; zero means it is not loaded, which APWR_FreeResourceMessage
''' checks.
''' </summary>
Private lResourceMsg As Integer

''' <summary>
''' A Declare with no charset modifier marshals the strings as ANSI; strSize and NumVal are ByRef so
''' the native routine can write values back into them.
''' </summary>
Public Declare Function aele_VbClasProp Lib "GALRAVAN32" _
    (ByVal CodClas As String, _
     ByVal Posicao As Integer, _
     ByRef strSize As Integer, _
     ByVal Prop As String, _
     ByRef NumVal As Short, _
     ByVal Valores As String) As Short


Public Const gsAPwrCFG As String = "apower.cfg"
Public Const gsArquivoBD As String = "APower.mdb"
Public Const gsArquivoBD_P As String = "APOWER"

Public Const gsDBPassword1 As String = "<DB_PASSWORD>"
Public Const gsDBPassword As String = "<DB_PASSWORD>"

''' <summary>
''' A FixedLengthString always holds exactly 32 characters and is padded with spaces.
''' </summary>
Public gsDBPassword20 As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(32)
Public gsAENGEDBPassword As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(32)

''' <summary>
''' Callers append file names such as "DrateVio.cfg" straight onto this result, so it must end with
''' a backslash for their paths to form; if an error occurs, code 1302 is shown and the result stays
''' empty.
''' </summary>
Function APWR_sGetInstallationDirectory() As String

    On Error GoTo ERR_APWR_sGetInstallationDirectory

    APWR_sGetInstallationDirectory = _
        GALRAVAN_Library.GALRAVAN_sGetInstallationDirectory()

Exit Function
ERR_APWR_sGetInstallationDirectory:
    GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1302", True)

End Function

Public Function APWR_sGetDataBaseDirectory()

    On Error GoTo ERR_APWR_sGetDataBaseDirectory

        APWR_sGetDataBaseDirectory = _
        GALRAVAN_Library.GetAppInstall

Exit Function
ERR_APWR_sGetDataBaseDirectory:
    GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1305", True)

End Function

''' <summary>
''' The database password check runs first: a nonzero result from apwr_GetDbPwd raises -11, control
''' jumps to the handler (code 1306) and no path is returned; otherwise "C:\App\" becomes
''' "C:\App\COM".
''' </summary>
Function APWR_sGetCommonDirectory() As String

    Dim Ret As Short
    Dim sInstallationDirectory As String

    On Error GoTo ERR_APWR_sGetCommonDirectory

    Ret = apwr_GetDbPwd(gsDBPassword1)
    If Ret <> 0 Then
        Err.Raise(-11, , "Senha do Banco de Dados inválida!")
    End If

    sInstallationDirectory = APWR_sGetInstallationDirectory()

    APWR_sGetCommonDirectory = sInstallationDirectory & "COM"

Exit Function
ERR_APWR_sGetCommonDirectory:
    GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1306", True)

End Function

''' <summary>
''' Joins the AENGECAPP value between the installation path and "\DWG", e.g. "C:\App\" with
''' AENGECAPP "PRJ" gives "C:\App\PRJ\DWG".
''' </summary>
Public Function APWR_sGetDwgFilesDirectory() As String

    Dim sInstallationDirectory As String
    Dim sSection As String
    Dim sField As String
    Dim sExtra As String
    Dim sDir As String

    On Error GoTo ERR_APWR_sGetDwgFilesDirectory

    sInstallationDirectory = APWR_sGetInstallationDirectory

    sSection = "AppData"
    sField = "AENGECAPP"
    sExtra = sInstallationDirectory & "DrateVio.cfg"
    sDir = GALRAVAN_Library.GALRAVAN_sGetCfg(sSection, sField, sExtra)

    APWR_sGetDwgFilesDirectory = sInstallationDirectory & sDir & "\DWG"

Exit Function
ERR_APWR_sGetDwgFilesDirectory:
    GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1307", True)

End Function

Public Function APWR_sGetACADLineFile() As String

    Dim gsLineFile As String

    On Error GoTo ERR_APWR_sGetACADLineFile

    gsLineFile = "GALRAVAN.LIN"
    ' Adds a backslash between GetAppInstall and the file name, whereas APWR_LoadResourceMessage
    ' joins them directly.
    APWR_sGetACADLineFile = GALRAVAN_Library.GetAppInstall() & "\" & gsLineFile

Exit Function
ERR_APWR_sGetACADLineFile:
    GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1308", False)

End Function

Public Function APWR_sGetHelpFile() As String


    ' Any error is swallowed, so a failed lookup returns an empty result instead of showing a
    ' message.
    On Error Resume Next
    APWR_sGetHelpFile = Remove_Extra_Spaces(GALRAVAN_Library.GALRAVAN_sGetHelpFile())
    On Error GoTo 0

End Function


Public Function APWR_sGetProjectID() As String

    Dim sInstallationDirectory As String
    Dim sSection As String
    Dim sField As String
    Dim sExtra As String

    On Error GoTo ERR_APWR_sGetProjectID

    sInstallationDirectory = APWR_sGetInstallationDirectory()

    sSection = "AppData"
    sField = "AENGEPROJID"
    sExtra = sInstallationDirectory & "DrateVio.cfg"
    APWR_sGetProjectID = GALRAVAN_Library.GALRAVAN_sGetCfg(sSection, sField, sExtra)

Exit Function
ERR_APWR_sGetProjectID:
    GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1309", True)

End Function

''' <summary>
''' Makes two config reads and returns install &amp; project &amp; "\" &amp; application, e.g.
''' "C:\App\" with AENGEPROJ "P1" and AENGECAPP "A" gives "C:\App\P1\A"; it also stores the project
''' in the module-wide sProjeto.
''' </summary>
Public Function APWR_sGetProjectAppDirectory()
    Dim sInstallationPath As String
    Dim sProjApp As String
    Dim sSection As String
    Dim sField As String
    Dim sExtra As String

    On Error GoTo ERR_APWR_sGetProjectAppDirectory

    sInstallationPath = APWR_sGetInstallationDirectory()

    sSection = "AppData"
    sField = "AENGECAPP"
    sExtra = sInstallationPath & "DrateVio.cfg"
    sProjApp = GALRAVAN_Library.GALRAVAN_sGetCfg(sSection, sField, sExtra)

    sSection = "AppData"
    sField = "AENGEPROJ"
    sExtra = sInstallationPath & "DrateVio.cfg"
    sProjeto = GALRAVAN_Library.GALRAVAN_sGetCfg(sSection, sField, sExtra)

    APWR_sGetProjectAppDirectory = sInstallationPath & sProjeto & "\" & sProjApp
    Exit Function

ERR_APWR_sGetProjectAppDirectory:
    GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1310", True)

End Function
Public Function APWR_sGetAcadVersion()

    On Error GoTo ERR_APWR_sGetAcadVersion

    APWR_sGetAcadVersion = GALRAVAN_Library.GALRAVAN_sGetAcadVersion()

Exit Function
ERR_APWR_sGetAcadVersion:
    GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1321", True)


End Function

''' <summary>
''' Returns the raw AENGECAPP value, the same key that the DWG and project-application paths are
''' built from.
''' </summary>
Function APWR_sGetCurrentApplication() As String
    Dim sInstallationDirectory As String
    Dim sApp As String
    Dim sSection As String
    Dim sField As String
    Dim sExtra As String

    On Error GoTo ERR_APWR_sGetCurrentApplication

    sInstallationDirectory = APWR_sGetInstallationDirectory()

    sSection = "AppData"
    sField = "AENGECAPP"
    sExtra = sInstallationDirectory & "DrateVio.cfg"
    sApp = GALRAVAN_Library.GALRAVAN_sGetCfg(sSection, sField, sExtra)
    APWR_sGetCurrentApplication = sApp

Exit Function
ERR_APWR_sGetCurrentApplication:
    GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1311", True)

End Function
''' <summary>
''' Returns the raw AENGEPROJ value without updating sProjeto.
''' </summary>
Function APWR_sGetCurrentProject() As String
    Dim sInstallationDirectory As String
    Dim sProj As String
    Dim sSection As String
    Dim sField As String
    Dim sExtra As String

    On Error GoTo ERR_APWR_sGetCurrentProject

    sInstallationDirectory = APWR_sGetInstallationDirectory()

    sSection = "AppData"
    sField = "AENGEPROJ"
    sExtra = sInstallationDirectory & "DrateVio.cfg"
    sProj = GALRAVAN_Library.GALRAVAN_sGetCfg(sSection, sField, sExtra)

    APWR_sGetCurrentProject = sProj

Exit Function
ERR_APWR_sGetCurrentProject:
    GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1312", True)

End Function
Function APWR_sGetCurrentDraw() As String
    Dim sInstallationDirectory As String
    Dim sDraw As String
    Dim sSection As String
    Dim sField As String
    Dim sExtra As String

    On Error GoTo ERR_APWR_sGetCurrentDraw

    sInstallationDirectory = APWR_sGetInstallationDirectory()

    sSection = "AppData"
    sField = "AENGEDWG"
    sExtra = sInstallationDirectory & "DrateVio.cfg"
    sDraw = GALRAVAN_Library.GALRAVAN_sGetCfg(sSection, sField, sExtra)
    APWR_sGetCurrentDraw = sDraw

Exit Function
ERR_APWR_sGetCurrentDraw:
    GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1313", True)

End Function

''' <summary>
''' Uses the running assembly's folder instead of GALRAVAN_Library and adds a trailing backslash
''' only when one is missing; errors are ignored.
''' </summary>
Public Function GetAppInstallNew() As String
    On Error Resume Next

    If Right(My.Application.Info.DirectoryPath, 1) = "\" Then
        GetAppInstallNew = My.Application.Info.DirectoryPath
    Else
        GetAppInstallNew = My.Application.Info.DirectoryPath & "\"
    End If

End Function
Public Sub APWR_LoadResourceMessage()
    Dim sFile As String
    Dim sPath As String

    On Error GoTo ERR_APWR_LoadResourceMessage

    sFile = "ApowerRSMsg.dll"
    sPath = GALRAVAN_Library.GetAppInstall() & sFile

    ' LOAD_LIBRARY_AS_DATAFILE maps the DLL only to read its resources; no code in it
    ' runs. The handle must stay loaded until APWR_FreeResourceMessage, because APWR_sGetMsgRsc
    ' reads from it.
    lResourceMsg = LoadLibraryEx(sPath, 0, LOAD_LIBRARY_AS_DATAFILE)
    ' The raised error goes to the handler, which shows code 1314 and leaves lResourceMsg at zero.
    If lResourceMsg = 0 Then
        Err.Raise(-10, , "Não foi possível ler o arquivo de mensagens!")
    End If

Exit Sub
ERR_APWR_LoadResourceMessage:
    GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1314", True)

End Sub

Public Sub APWR_FreeResourceMessage()

    On Error GoTo ERR_APWR_FreeResourceMessage

    ' The guard lets this run safely when the DLL was never loaded.
    If lResourceMsg <> 0 Then
        FreeLibrary(lResourceMsg)
    End If

Exit Sub
ERR_APWR_FreeResourceMessage:
    GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1315", True)

End Sub
Public Function APWR_sGetMsgRsc(ByRef iId As Integer) As String
    Dim sRes As String
    Dim sId As String
    Dim Length As Short
    Dim Ret As Short

    On Error GoTo ERR_APWR_sGetMsgRsc

    ' LoadString copies at most Length characters, including its terminating null, into the
    ' space-filled buffer.
    Length = 256
    sId = Space(Length)
    Ret = LoadString(lResourceMsg, iId, sId, Length)
    ' A nonzero Ret means the id was found. Trim removes the space padding but not the null after
    ' the text, and Mid then drops that final null, so "Erro" + null + spaces becomes "Erro".
    If Ret Then
        sRes = Trim(sId)
        APWR_sGetMsgRsc = Mid(sRes, 1, Len(sRes) - 1)
        Exit Function
    End If

    ' An id that is not in the DLL gives an empty string instead of an error.
    APWR_sGetMsgRsc = ""

Exit Function
ERR_APWR_sGetMsgRsc:
    GALRAVAN_Library.GALRAVAN_ShowError(Err(), "1316", True)

End Function





End Module
