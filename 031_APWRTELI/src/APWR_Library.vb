' Option Compare Text makes every string comparison in this module case-insensitive. Each project
' getter appends DrateVio.cfg to the installation directory and reads one AppData key through
' Galravan_GetCfg. The message functions share the lResourceMsg handle. APWR_LoadResourceMessage
' must run before APWR_sGetMsgRsc returns text, and APWR_FreeResourceMessage releases the handle
' at the end. Each routine reports errors through GALRAVAN_ShowError with its own code.
Option Compare Text
Option Explicit On

Imports System.Runtime.InteropServices

''' <summary>
''' Resolves directories, reads project values from DrateVio.cfg and fetches message strings from
''' the resource library.
''' </summary>
Module APWR_Library
    Public Declare Function aele_VbClasProp Lib "GALRAVAN32" (ByVal CodClas As String, ByVal Posicao As Integer, ByRef strSize As Integer, ByVal Prop As String, _
                                                            ByRef NumVal As Short, ByVal Valores As String) As Short

    ' retorna senha usada pelo APOWER
    Public Declare Function apwr_GetDbPwd Lib "GALRAVAN32" (ByVal Pwd As String) As Short


    Public Const gsAPwrCFG = "apower.cfg"
    Public Const gsArquivoBD = "APower.mdb"
    Public Const gsArquivoBD_P = "APOWER"


    ''' <summary>
    ''' lResourceMsg holds the handle from LoadLibraryEx, and 0 means nothing is loaded.
    ''' </summary>
    Dim lResourceMsg As Integer
    Public sProjeto As String


    Public Function APWR_sGetInstallationDirectory() As String
        On Error GoTo ErrBox

        APWR_sGetInstallationDirectory = GALRAVAN_sGetInstallationDirectory()

        Exit Function
ErrBox:
        GALRAVAN_ShowError(Err, "1302", True)
    End Function
    ''' <summary>
    ''' The database directory and the project application directory are both the GetAppInstall()
    ''' folder.
    ''' </summary>
    Public Function APWR_sGetDataBaseDirectory()

        Return GetAppInstall()

    End Function

    Public Function APWR_sGetProjectID() As String
        On Error GoTo ErrBox

        Dim dir As String
        Dim Projid As String

        dir = APWR_sGetInstallationDirectory()
        Projid = Galravan_GetCfg("AppData", "AENGEPROJID", dir & "DrateVio.cfg")

        Return (Projid)
ErrBox:
        GALRAVAN_ShowError(Err, "1309", True)
    End Function

    Public Function APWR_sGetProjectAppDirectory()
        Return GetAppInstall()
    End Function

    Public Function APWR_sGetCurrentApplication() As String
        On Error GoTo ErrBox

        Dim aux, dir As String
        Dim aux1 As String

        dir = APWR_sGetInstallationDirectory()
        aux1 = Galravan_GetCfg("AppData", "AENGECAPP", dir & "DrateVio.cfg")

        Return (aux1)
ErrBox:
        GALRAVAN_ShowError(Err, "1311", True)
    End Function

    Public Function APWR_sGetCurrentProject() As String
        On Error GoTo ErrBox

        Dim aux, dir As String
        Dim aux1 As String

        dir = APWR_sGetInstallationDirectory()
        aux1 = Galravan_GetCfg("AppData", "AENGEPROJ", dir & "DrateVio.cfg")

        Return (aux1)
ErrBox:
        GALRAVAN_ShowError(Err, "1312", True)
    End Function

    Public Function APWR_sGetCurrentDraw() As String
        On Error GoTo ErrBox

        Dim dir As String
        Dim aux_acess, aux As String

        dir = APWR_sGetInstallationDirectory()
        aux = Galravan_GetCfg("AppData", "AENGEDWG", dir & "DrateVio.cfg")

        Return (aux)
ErrBox:
        GALRAVAN_ShowError(Err, "1313", True)
    End Function

    Public Sub APWR_LoadResourceMessage()

        On Error GoTo ErrBox

        Dim dir, cbdir, ArqNome As String

        ArqNome = "ApowerRSMsg.dll"

        dir = APWR_sGetInstallationDirectory()
        cbdir = Galravan_GetCfg("AppData", "AENGECAPP", dir & "DrateVio.cfg")

        cbdir = (dir & ArqNome)

        ' Flag 2 is LOAD_LIBRARY_AS_DATAFILE, so the DLL is mapped only for reading its resources
        ' and none of its code runs.
        lResourceMsg = LoadLibraryEx(cbdir, 0, 2)

        If lResourceMsg = 0 Then
            Err.Raise(-10, , "Não foi possível ler o arquivo de mensagens!")
        End If

        Exit Sub
ErrBox:
        GALRAVAN_ShowError(Err, "1314", True)
    End Sub

    Public Sub APWR_FreeResourceMessage()
        On Error GoTo ErrBox

        ' The library is freed only for a nonzero handle, so calling this before a load does
        ' nothing.
        If lResourceMsg Then
            FreeLibrary(lResourceMsg)
        End If

        Exit Sub
ErrBox:
        GALRAVAN_ShowError(Err, "1315", True)
    End Sub


    Public Function APWR_sGetMsgRsc(ByRef iId As Integer) As String
        On Error GoTo ErrBox

        Dim strMessage As String
        Dim lLen As Short
        Dim lng As Short

        lLen = 256
        strMessage = Space(lLen)

        ' LoadString copies at most 256 characters and returns the count, which is 0 when the ID
        ' is not found.
        lng = LoadString(lResourceMsg, iId, strMessage, lLen)

        If lng Then
            APWR_sGetMsgRsc = (Trim(strMessage))
            ' Surrounding spaces are trimmed and the last remaining character is dropped, so a
            ' 10-character trimmed string keeps 9.
            APWR_sGetMsgRsc = Mid(APWR_sGetMsgRsc, 1, Len(APWR_sGetMsgRsc) - 1)
        Else
            APWR_sGetMsgRsc = ""
        End If

        Exit Function
ErrBox:
        GALRAVAN_ShowError(Err, "1316", True)
    End Function


End Module
