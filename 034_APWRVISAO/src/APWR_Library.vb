''' <summary>
''' Reads and writes Windows ini-style settings and locates the installation and data directories.
''' It resolves the current application, project and drawing from the AppData section of
''' DrateVio.cfg. It also manages a message DLL: APWR_LoadResourceMessage loads it and keeps its
''' handle in lResourceMsg, APWR_sGetMsgRsc reads strings from it, and APWR_FreeResourceMessage
''' releases it. Strings can only be read after loading, since the handle starts at zero. The
''' getters report failures through GALRAVAN_ShowError with a numeric code and then return no value.
''' </summary>
Module APWR_Library
Public Const gsAPwrCFG = "apower.cfg"
Public Const gsArquivoBD = "APower.mdb"
Public Const gsArquivoBD_P = "APOWER"
Public sProjeto As String
''' <summary>
''' Module handle of ApowerRSMsg.dll; zero means not loaded or already failed.
''' </summary>
Private lResourceMsg As Integer

Public Declare Function aele_VbClasProp Lib "GALRAVAN32" (ByVal CodClas As String, ByVal Posicao As Integer, ByRef strSize As Integer, ByVal Prop As String, ByRef NumVal As Short, ByVal Valores As String) As Short
Public Declare Function apwr_GetDbPwd Lib "GALRAVAN32" (ByVal Pwd As String) As Short
'Used to hook a DLL into application - get messages of errors
'Used to read a resource string from a DLL

Public Function Galravan_SetCfg(ByVal sAppName As String, _
                     ByVal sKeyName As String, _
                     ByVal sSetting As String, _
                     ByVal sFileName As String) As Boolean
  Try
    Dim RetCode As Integer

    ' WritePrivateProfileString returns zero on failure, which maps to False here.
    RetCode = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)
    If RetCode = 0 Then
      Galravan_SetCfg = False
      Exit Function
    End If

    Galravan_SetCfg = True
    Exit Function

  Catch ex As Exception
    MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.Information, "Galravan Error")
    Galravan_SetCfg = False
  End Try
End Function

Public Function Galravan_GetCfg(ByVal sAppName As String, _
                     ByVal sKeyName As String, _
                     ByVal sFileName As String)
  Try
    Dim lpDefault As String
    Dim lpReturnedString As String
    Dim nSize As Integer
    Dim ItemLen As Integer
    lpDefault = ""
    ' A 260-character buffer caps values at 259 characters; longer values come back truncated. A
    ' missing key returns the empty default.
    lpReturnedString = Space(260)
    nSize = Len(lpReturnedString)
    ItemLen = GetPrivateProfileString(sAppName, sKeyName, lpDefault, lpReturnedString, nSize, sFileName)
    ' ItemLen is the number of characters copied, so the padding spaces are cut off.
    Galravan_GetCfg = Mid$(lpReturnedString, 1, ItemLen)

    Exit Function

  Catch ex As Exception
    MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")
    Galravan_GetCfg = ""
  End Try
End Function
Public Function CallHelp()
  Dim Caminho As String
  Caminho = GALRAVAN_Library.GetAppInstall() & "apwr.chm"
  ' A missing help file is skipped silently.
  If My.Computer.FileSystem.FileExists(Caminho) Then Help.ShowHelp(Nothing, Caminho)
  Return Nothing
End Function

Public Function APWR_sGetInstallationDirectory() As String
  On Error GoTo ErrFunction
  ' Return leaves before the handler; the handler runs only when the library call throws.
  Return GALRAVAN_Library.GALRAVAN_sGetInstallationDirectory()
ErrFunction:
  GALRAVAN_ShowError(Err, "1302", True)
End Function
Public Function APWR_sGetDataBaseDirectory()
  Return GALRAVAN_Library.GetAppInstall()
End Function

Public Function APWR_sGetDwgFilesDirectory() As String
  On Error GoTo ErrFunction

  Dim DirInstallation As String
  Dim CurrentApplication As String
  Dim DwgDirectory As String
  DirInstallation = APWR_sGetInstallationDirectory()
  CurrentApplication = Galravan_GetCfg("AppData", "AENGECAPP", DirInstallation & "DrateVio.cfg")
  ' The cfg file and application folder are appended directly to the installation directory, so
  ' this relies on it already ending in a backslash.
  DwgDirectory = DirInstallation & CurrentApplication & "\DWG"
  Return DwgDirectory
ErrFunction:
  GALRAVAN_ShowError(Err, "1307", True)
End Function

Public Function APWR_sGetProjectID() As String
  On Error GoTo ErrFunction

  Dim DirInstallation As String
  Dim CurrentProjectID As String
  DirInstallation = APWR_sGetInstallationDirectory()
  ' Returns the raw string; Main_Renamed reads the same key itself and converts it to a number.
  CurrentProjectID = Galravan_GetCfg("AppData", "AENGEPROJID", DirInstallation & "DrateVio.cfg")
  Return CurrentProjectID
ErrFunction:
  GALRAVAN_ShowError(Err, "1309", True)
End Function

Public Function APWR_sGetProjectAppDirectory()
  Return GALRAVAN_Library.GetAppInstall()
End Function
Public Function APWR_sGetCurrentApplication() As String
  On Error GoTo ErrFunction

  Dim DirInstallation As String
  Dim CurrentApplication As String
  DirInstallation = APWR_sGetInstallationDirectory()
  CurrentApplication = Galravan_GetCfg("AppData", "AENGECAPP", DirInstallation & "DrateVio.cfg")
  Return CurrentApplication
ErrFunction:
  GALRAVAN_ShowError(Err, "1311", True)
End Function

Public Function APWR_sGetCurrentProject() As String
  On Error GoTo ErrFunction

  Dim DirInstallation As String
  Dim CurrentProject As String
  DirInstallation = APWR_sGetInstallationDirectory()
  CurrentProject = Galravan_GetCfg("AppData", "AENGEPROJ", DirInstallation & "DrateVio.cfg")
  Return CurrentProject
ErrFunction:
  GALRAVAN_ShowError(Err, "1312", True)
End Function
Public Function APWR_sGetCurrentDraw() As String
  On Error GoTo ErrFunction

  Dim DirInstallation As String
  Dim CurrentDraw As String
  DirInstallation = APWR_sGetInstallationDirectory()
  CurrentDraw = Galravan_GetCfg("AppData", "AENGEDWG", DirInstallation & "DrateVio.cfg")
  Return CurrentDraw
ErrFunction:
  GALRAVAN_ShowError(Err, "1313", True)
End Function

Public Sub APWR_LoadResourceMessage()
  On Error GoTo ErrFunction

  Dim DllMsg As String
  Dim sCurrentApplication As String

  Dim sLibFileName As String
  Dim sInstallationDir As String

  DllMsg = "ApowerRSMsg.dll"
  sInstallationDir = APWR_sGetInstallationDirectory()
  sCurrentApplication = Galravan_GetCfg("AppData", "AENGECAPP", sInstallationDir & "DrateVio.cfg")
  sLibFileName = sInstallationDir & DllMsg
  ' Flag 2 maps the DLL as a data file, so its resources can be read without running its code.
  lResourceMsg = LoadLibraryEx(sLibFileName, 0, 2)
  If lResourceMsg = 0 Then
    Err.Raise(-10, , "Não foi possível ler o arquivo de mensagens!")
  End If

  Exit Sub

ErrFunction:
  GALRAVAN_ShowError(Err, "1314", True)
End Sub

Public Sub APWR_FreeResourceMessage()
  On Error GoTo ErrFunction

  If lResourceMsg <> 0 Then '0 means FALSE
    ' The handle is not reset to zero after freeing.
    FreeLibrary(lResourceMsg)
  End If

  Exit Sub
ErrFunction:
  GALRAVAN_ShowError(Err, "1315", True)
End Sub

Public Function APWR_sGetMsgRsc(ByRef iId As Integer) As String
  On Error GoTo ErrFunction

  Dim lBuffLen As Short
  Dim lRetLen As Short
  Dim sBuffer As String
  Dim sRetString As String

  'max buffer len
  lBuffLen = 256
  sBuffer = Space(lBuffLen)
  ' LoadString returns the copied length, or zero if the id is absent or no library is loaded.
  lRetLen = LoadString(lResourceMsg, iId, sBuffer, lBuffLen)

  'if LoadString returns non-zero, return the string.
  If lRetLen <> 0 Then
    sRetString = Trim(sBuffer)
    ' LoadString writes a terminating null after the text. For "abc", Trim leaves "abc" plus the
    ' null, and dropping the last character yields "abc".
    APWR_sGetMsgRsc = Mid(sRetString, 1, Len(sRetString) - 1)
  Else
    APWR_sGetMsgRsc = ""
  End If
  Exit Function
ErrFunction:
  GALRAVAN_ShowError(Err, "1316", True)
End Function

End Module
