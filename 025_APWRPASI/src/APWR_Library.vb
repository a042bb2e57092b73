' Locates the application's install, database, common, drawing and project folders, and loads the
' resource DLL that holds the message strings. The path getters read keys from DrateVio.cfg
' through Galravan_GetCfg and join them onto the install directory by plain string concatenation,
' so the install directory must end with a backslash. APWR_LoadResourceMessage must run before any
' message lookup reads lResourceMsg, and APWR_FreeResourceMessage releases that handle at the end.
' On failure each getter shows its error and returns no value.
Option Strict Off
Option Explicit On

''' <summary>
''' Every current-project value here comes from section AppData of DrateVio.cfg in the install
''' directory. Each error handler passes its own code, from 1306 to 1315.
''' </summary>
Module APWR_Library
'*************************************************************************************************************************************
'OBJETIVO : Fazer declaraçõe  de procedures, funcoes e conjunto de variaveis de uso geral na Aplicação
'*************************************************************************************************************************************

Declare Function aele_VbClasProp Lib "GALRAVAN32" (ByVal CodClas As String, ByVal Posicao As Integer, ByRef strSize As Integer, ByVal Prop As String, ByRef NumVal As Short, ByVal Valores As String) As Short
'*************************************************************************************************************************************
'declaração das constantes relativas a BD do APWR
'*************************************************************************************************************************************

Public Const gsAPwrCFG    As String = "apower.cfg"
Public Const gsArquivoBD As String = "APower.mdb"
Public Const gsArquivoBD_P As String = "APOWER"

Public Const gsDBPassword1 As String = "DB_PASSWORD_PLACEHOLDER"
Public Const gsDBPassword As String = "DB_PASSWORD_PLACEHOLDER"
Public gsDBPassword20 As Object = New Object
Public gsAENGEDBPassword As Object = New Object

''' <summary>
''' Shared project name that APWR_sGetProjectAppDirectory overwrites on every call, so it holds the
''' AENGEPROJ value read most recently through that function.
''' </summary>
Public sProjeto As String

''' <summary>
''' Module handle of the resource DLL. Zero means it is not loaded. APWR_LoadResourceMessage sets
''' it, APWR_FreeResourceMessage releases it, and Application_Library.APWR_sGetMsgRsc reads it by
''' its qualified name.
''' </summary>
Friend lResourceMsg As Integer
''' <summary>
''' Win32 LoadStringA copies string resource wID of module hInstance into lpBuffer, up to nBufferMax
''' characters, and returns the count copied, or 0 when nothing was found.
''' </summary>
Private Declare Function LoadString Lib "user32" Alias "LoadStringA" (ByVal hInstance As Integer, ByVal wID As Integer, ByVal lpBuffer As String, ByVal nBufferMax As Integer) As Integer

Public Function APWR_sGetInstallationDirectory() As String
    APWR_sGetInstallationDirectory = GALRAVAN_sGetInstallationDirectory()
End Function
''' <summary>
''' Declared without a return type, so the result is an Object holding the GetAppInstall path.
''' Main_Renamed appends the database file name straight onto it.
''' </summary>
Public Function APWR_sGetDataBaseDirectory()
    APWR_sGetDataBaseDirectory = GetAppInstall()
End Function

Public Function APWR_sGetCommonDirectory() As String
'-----------------------------------------------------------------------------
'    OBJETIVO:
'        Retorna o parametro do diretorio Galravan\Com relacionado com
'       a aplicacao.
'-----------------------------------------------------------------------------
    On Error GoTo TrataErro_APWR_sGetCommonDirectory
    
    Dim uRet As Short
    
    Dim sDirectory As String
    Dim Password As String = gsDBPassword
    ' The database password check has to pass before any path is returned. A nonzero uRet raises
    ' -11, which the handler reports as 1306, and the function then returns Nothing.
    uRet = apwr_GetDbPwd(Password)
    If uRet = 0 Then
        Dim sAux As String
        sAux = APWR_sGetInstallationDirectory()
        ' No separator is added. An install directory of "C:\Galravan\" gives "C:\Galravan\COM".
        sDirectory = sAux & "COM"
        APWR_sGetCommonDirectory = sDirectory
    Else
        Err.Raise(-11, , "Senha do Banco de Dados inválida!")
    End If


    ' Retorno da Funcao "Ok"

    APWR_sGetCommonDirectory = sDirectory

    Exit Function

    ' Rotina de Erro

TrataErro_APWR_sGetCommonDirectory:
    GALRAVAN_ShowError(Err.Number, "1306", True)
        
End Function

Public Function APWR_sGetDwgFilesDirectory() As String
'-----------------------------------------------------------------------------
'    OBJETIVO:
'        Retorna o parametro do diretorio Galravan\Pid\...\Dwg relacionado com
'       a aplicacao.
'-----------------------------------------------------------------------------
    On Error GoTo TrataErro_APWR_sGetDwgFilesDirectory
    
    Dim sDwgFilesDirectory As String
    Dim sAppDirectory As String
    Dim sAuxDir As String
    Dim sInstallDirectory As String
    
    sInstallDirectory = APWR_sGetInstallationDirectory()
    
    ' AENGECAPP names the application subfolder. If the key is missing it comes back as "", and
    ' the result collapses to the install directory followed by "\DWG".
    sAppDirectory = Galravan_GetCfg("AppData", "AENGECAPP", sInstallDirectory & "DrateVio.cfg")
    
    sAuxDir = "\DWG"
    ' If the install directory is "C:\Galravan\" and AENGECAPP is "PID", the result is
    ' "C:\Galravan\PID\DWG".
    sDwgFilesDirectory = sInstallDirectory & sAppDirectory & sAuxDir
    
    APWR_sGetDwgFilesDirectory = sDwgFilesDirectory
    
    Exit Function
    
TrataErro_APWR_sGetDwgFilesDirectory:
    
    GALRAVAN_ShowError(Err.Number, "1307", True)
    
End Function

''' <summary>
''' Returns "" when AENGEPROJID is missing from DrateVio.cfg.
''' </summary>
Public Function APWR_sGetProjectID() As String
'-----------------------------------------------------------------------------
'    OBJETIVO:
'        Retorna o ID do Projeto Atual.
'-----------------------------------------------------------------------------
    On Error GoTo TrataErro_APWR_sGetProjectID
    
    Dim sProjectID As String
    Dim sBuffer As String
    Dim sInstallDirectory As String
    
    sInstallDirectory = APWR_sGetInstallationDirectory()
    sProjectID = Galravan_GetCfg("AppData", "AENGEPROJID", sInstallDirectory & "DrateVio.cfg")

    APWR_sGetProjectID = sProjectID

    Exit Function

TrataErro_APWR_sGetProjectID:
    
    GALRAVAN_ShowError(Err.Number, "1309", True)
    
End Function

''' <summary>
''' Untyped return, so the result is an Object. It also has the side effect of storing the project
''' name in sProjeto.
''' </summary>
Public Function APWR_sGetProjectAppDirectory()

  On Error GoTo TrataErro_APWR_sGetProjectAppDirectory
  
  Dim sProject_AppDirectory As String
  Dim sAppDirectory As String
  Dim sInstallDirectory As String
  
  sInstallDirectory = APWR_sGetInstallationDirectory()

  sAppDirectory = Galravan_GetCfg("AppData", "AENGECAPP", sInstallDirectory & "DrateVio.cfg")
  sProjeto = Galravan_GetCfg("AppData", "AENGEPROJ", sInstallDirectory & "DrateVio.cfg")
    
  ' With install directory "C:\Galravan\", AENGEPROJ "P1" and AENGECAPP "PID", the result is
  ' "C:\Galravan\P1\PID", with no trailing backslash.
  sProject_AppDirectory = sInstallDirectory & sProjeto & "\" & sAppDirectory
    
  APWR_sGetProjectAppDirectory = sProject_AppDirectory
  
  Exit Function
  
TrataErro_APWR_sGetProjectAppDirectory:

    GALRAVAN_ShowError(Err.Number, "1310", True)
    
End Function

Public Function APWR_sGetCurrentApplication() As String
    On Error GoTo TrataErro_APWR_sGetCurrentApplication
  
    Dim sSectionApp         As String
    Dim sInstallAppDirectory As String
      
    sInstallAppDirectory = APWR_sGetInstallationDirectory()
  
    ' Returns the raw AENGECAPP value, which is "" when the key is absent because Galravan_GetCfg
    ' passes "" as the default.
    sSectionApp = Galravan_GetCfg("AppData", "AENGECAPP", sInstallAppDirectory & "DrateVio.cfg")
  
    APWR_sGetCurrentApplication = sSectionApp
  
  Exit Function
  
TrataErro_APWR_sGetCurrentApplication:

  GALRAVAN_ShowError(Err.Number, "1311", True)
    
End Function

Public Function APWR_sGetCurrentProject() As String
    On Error GoTo TrataErro_APWR_sGetCurrentProject
  
    Dim sProject            As String
    Dim sInstallAppDirectory As String
      
    sInstallAppDirectory = APWR_sGetInstallationDirectory()
  
    ' The project name alone, without the install path. APWR_sGetProjectAppDirectory reads the
    ' same key.
    sProject = Galravan_GetCfg("AppData", "AENGEPROJ", sInstallAppDirectory & "DrateVio.cfg")
  
    ' Retorno da Funcao "Ok" Project Name

    APWR_sGetCurrentProject = sProject
  
  Exit Function
  
TrataErro_APWR_sGetCurrentProject:
  
    GALRAVAN_ShowError(Err.Number, "1312", True)
    
End Function

Public Function APWR_sGetCurrentDraw() As String
    On Error GoTo TrataErro_APWR_sGetCurrentDraw
  
    Dim sDraw            As String
    Dim sInstallAppDirectory As String
      
    sInstallAppDirectory = APWR_sGetInstallationDirectory()
  
    ' Name of the current drawing, read from the AENGEDWG key.
    sDraw = Galravan_GetCfg("AppData", "AENGEDWG", sInstallAppDirectory & "DrateVio.cfg")
  
    APWR_sGetCurrentDraw = sDraw
  
  Exit Function
  
TrataErro_APWR_sGetCurrentDraw:
  
    GALRAVAN_ShowError(Err.Number, "1313", True)
    
End Function

''' <summary>
''' Adds a trailing backslash only when one is missing. "C:\App" becomes "C:\App\", and "C:\App\" is
''' returned unchanged. On Error Resume Next means no error is ever reported here.
''' </summary>
Public Function GetAppInstallNew() As String
    On Error Resume Next
        If Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            GetAppInstallNew = My.Application.Info.DirectoryPath
        Else
            GetAppInstallNew = My.Application.Info.DirectoryPath & "\"
        End If
    
End Function

Sub APWR_LoadResourceMessage()
    On Error GoTo TrataErro_APWR_LoadResourceMessage
  
    Dim sDllPath As String
    Dim sAuxDir As String
    Dim sImportDir As String
    Dim sInstallDir As String
    Dim lAux As Integer

    sAuxDir = "ApowerRSMsg.dll"
    sInstallDir = GALRAVAN_Library.GetAppInstall()
    sDllPath = sInstallDir & sAuxDir

    ' LOAD_LIBRARY_AS_DATAFILE maps the DLL only to read its string
    ' resources. The handle is kept in this module's lResourceMsg.
    lResourceMsg = LoadLibraryEx(sDllPath, 0, LOAD_LIBRARY_AS_DATAFILE)

    If lResourceMsg = 0 Then
        ' Raising here sends control to the handler, so a missing ApowerRSMsg.dll is reported
        ' under code 1314 and lResourceMsg stays 0.
        Err.Raise(-10, , "Não foi possível ler o arquivo de mensagens!")
    End If

    Exit Sub
  
TrataErro_APWR_LoadResourceMessage:
    
    GALRAVAN_ShowError(Err.Number, "1314", True)

End Sub

Sub APWR_FreeResourceMessage()
    On Error GoTo TrataErro_APWR_FreeResourceMessage

    ' The zero check skips FreeLibrary when the load failed or never ran.
    If Not lResourceMsg = 0 Then
        FreeLibrary(lResourceMsg)
    End If

    Exit Sub
  
TrataErro_APWR_FreeResourceMessage:
    
    GALRAVAN_ShowError(Err.Number, "1315", True)
    
End Sub
End Module
