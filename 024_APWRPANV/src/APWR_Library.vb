' Builds the add-on's folder and file paths and wraps reading and writing of INI-style settings.
' The path getters join the installation directory from GALRAVAN_Library with values that
' Galravan_GetCfg returns from DrateVio.cfg. Paths are joined by plain concatenation, so callers
' depend on the directory already ending in a separator. Errors are trapped inside each routine
' and turned into a message or a numbered code, so callers get an empty or unset result rather
' than an exception. APWR_sGetDataBaseDirectory is the exception, with no handler. Option Compare
' Text makes string comparisons case-insensitive, and Option Strict Off lets the Object results of
' Galravan_GetCfg be assigned straight to String variables.
Option Compare Text
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices

''' <summary>
''' Settings helpers for the add-on. Most getters read the AppData section of DrateVio.cfg in the
''' installation directory, and on error they report a numbered code through GALRAVAN_ShowError.
''' </summary>
Module APWR_Library
	
	'*************************************************************************************
	' Declaracao das APIS de Manipulao de CFG (Configuracao)
	'*************************************************************************************
	
	' constantes
    Public Const gsAPwrCFG As String = "apower.cfg"
	
	' banco de dados
    Public Const gsArquivoBD As String = "APower.mdb"
    Public Const gsArquivoBD_P As String = "APOWER"

	' senha de acesso ao banco de dados
    Public Const gsDBPassword1 As String = "<DB_PASSWORD>"
    Public Const gsDBPassword As String = "<DB_PASSWORD>"

    ''' <summary>
    ''' Shared project name, overwritten as a side effect each time APWR_sGetProjectAppDirectory
    ''' runs, so it holds the last value read from the AENGEPROJ key.
    ''' </summary>
    Public sProjeto As String
    ''' <summary>
    ''' Library handle read by APWR_FreeResourceMessage and APWR_sGetMsgRsc; while it is zero,
    ''' APWR_FreeResourceMessage skips the release.
    ''' </summary>
    Private lResourceMsg As Integer

    ''' <summary>
    ''' CodClas, Posicao, Prop and Valores go to the external routine by value, while strSize and
    ''' NumVal are passed ByRef so it can write results back to the caller.
    ''' </summary>
    Public Declare Function aele_VbClasProp Lib "GALRAVAN32" (ByVal CodClas As String, ByVal Posicao As Integer, ByRef strSize As Integer, ByVal Prop As String, ByRef NumVal As Short, ByVal Valores As String) As Short

	'**************************************************************************************************************************
	' Obtida do projeto APWR_Libraries
	'**************************************************************************************************************************
	

    Private Declare Function LoadLibraryEx Lib "kernel32" Alias "LoadLibraryExA" (ByVal lpLibFileName As String, ByVal hFile As Integer, ByVal dwFlags As Integer) As Integer

	'*************************************************************************************
	' Declaração das APIS de SetCfg e GetCfg
	'*************************************************************************************


    Public gsDBPassword20 As New Object
    Public gsAENGEDBPassword As New Object

	Public Function Galravan_SetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sSetting As String, ByVal sFileName As String) As Boolean
		Try
            Dim lRet As Integer
            ' A nonzero return is taken as success and mapped to True, and zero maps to False, so
            ' callers only ever see a Boolean.
            lRet = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)
			If lRet = 0 Then
				Galravan_SetCfg = False
			Else
				Galravan_SetCfg = True
			End If
			
		Catch ex As Exception
			' Any exception is shown in a message box and then reported as False, the same result
			' as a failed write.
			MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Galravan Error")
			Galravan_SetCfg = False
		Finally
		End Try
		
	End Function
	Public Function Galravan_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String) As Object
		Try

            Dim sDefault As String
            Dim sRetorno As String
            Dim iSize, lRet As Integer
            Dim i As Integer
			
			sDefault = ""
            ' The result buffer is 260 characters of spaces, and its length is passed as the size,
            ' so longer stored values come back cut short.
            sRetorno = Space(260)
            iSize = Len(sRetorno)

            ' The empty default means a missing section or key yields a count of zero.
            lRet = GetPrivateProfileString(sAppName, sKeyName, sDefault, sRetorno, iSize, sFileName)
            ' Only the first lRet characters are kept, which drops the padding spaces. For
            ' example, a count of 6 on a 260-character buffer returns just those 6 characters, and
            ' a count of 0 returns "".
            Return Mid(sRetorno, 1, lRet)
		Catch ex As Exception
			MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Galravan Error")
			' On an exception the caller gets an empty string, the same as for a missing key.
			Galravan_GetCfg = ""
		Finally
			
		End Try
	End Function
	
	Function APWR_sGetInstallationDirectory() As String
		'-------------------------------------------------------------------------------------------------------
        ' Retorna diretorio de instalacao de APowerles
		'-------------------------------------------------------------------------------------------------------
        On Error GoTo L0
        ' If the library call fails, control jumps to L0, and the function result is never
        ' assigned on that path.
        APWR_sGetInstallationDirectory = GALRAVAN_Library.GALRAVAN_sGetInstallationDirectory()
        Exit Function
L0:
        ' The code 1302 identifies this getter, and every getter here passes its own code.
        GALRAVAN_Library.GALRAVAN_ShowError(Err.Number, "1302", True)
	End Function

	
	''' <summary>
	''' There is no error handler here, so any error from GetAppInstall goes straight to the caller.
	''' </summary>
	Function APWR_sGetDataBaseDirectory() As Object
		'-------------------------------------------------------------------------------------------------------
        ' Retorna diretorio de banco de dados  de ApowerLES
		'-------------------------------------------------------------------------------------------------------

        APWR_sGetDataBaseDirectory = GALRAVAN_Library.GetAppInstall
	End Function
	
	Function APWR_sGetCommonDirectory() As String
		'-------------------------------------------------------------------------------------------------------
        ' Retorna o subdiretorio do commun em relacao ao diretorio de instalacao do ApowerLES
		'-------------------------------------------------------------------------------------------------------
        On Error GoTo L0
		Dim iRet As Short
        Dim sPathIns, sPath As String

        ' Only a zero result from apwr_GetDbPwd leads to a path being built.
        iRet = apwr_GetDbPwd(gsDBPassword)
		
        If iRet = 0 Then
            sPathIns = APWR_sGetInstallationDirectory()
            ' "COM" is appended with no separator, so "C:\Inst\" becomes "C:\Inst\COM".
            sPath = sPathIns & "COM"
			APWR_sGetCommonDirectory = sPath
		Else
			' Because On Error GoTo L0 is active, this raise jumps to L0 and is reported as 1306,
			' and the function returns no path.
			Err.Raise(-11, Description:="Senha do Banco de Dados inválida!")
			Exit Function
		End If

		Exit Function

L0: 
        GALRAVAN_Library.GALRAVAN_ShowError(Err.Number, "1306", True)
	End Function
	
	Function APWR_sGetACADLineFile() As String
		'-------------------------------------------------------------------------------------------------------
        ' Retorna o arquivo de linho do AutoCad utilizado pelo ApowerLES
		'-------------------------------------------------------------------------------------------------------
        On Error GoTo L0

        Dim sPathIns, sPath, sFile As String

        sFile = "GALRAVAN.LIN"
        ' The separator is added here. If GetAppInstall returns C:\Inst, the result is
        ' C:\Inst\GALRAVAN.LIN.
        sPath = GALRAVAN_Library.GetAppInstall & _
                "\" & sFile

		APWR_sGetACADLineFile = sPath
			
		Exit Function
L0: 
		
		' This getter passes False as the third argument where the others pass True.
		GALRAVAN_Library.GALRAVAN_ShowError(Err.Number, "1308", False)
	End Function
	
	Function APWR_sGetProjectID() As String
		'-------------------------------------------------------------------------------------------------------
		' Retorna o identificador do projeto corrente
		'-------------------------------------------------------------------------------------------------------
        On Error GoTo L0

        Dim sPathIns, sETAP, sSection, sKey As String
        Dim iRet As String

        sPathIns = APWR_sGetInstallationDirectory()
		
        ' The file name is appended directly, so an installation directory of "C:\Inst\" gives
        ' "C:\Inst\DrateVio.cfg"; without the trailing separator the name would run into the
        ' folder.
        sETAP = sPathIns & "DrateVio.cfg"
        sSection = "AppData"
        sKey = "AENGEPROJID"

        ' Galravan_GetCfg returns an Object that Option Strict Off converts to String, and a
        ' missing AENGEPROJID key gives "".
        iRet = Galravan_GetCfg(sSection, sKey, sETAP)
        APWR_sGetProjectID = iRet

        Exit Function
L0: 
		
		GALRAVAN_Library.GALRAVAN_ShowError(Err.Number, "1309", True)
	End Function
	
	Function APWR_sGetProjectAppDirectory() As Object
		'-------------------------------------------------------------------------------------------------------
		' Retorna o diretorio do aplicativo corrente dentro do projeto
		'-------------------------------------------------------------------------------------------------------
        On Error GoTo L0
		Dim sPathIns, sETAP, sSection, sKey As String
		Dim sPath As String
		Dim iRet As String
		sPathIns = APWR_sGetInstallationDirectory()
		
        sETAP = sPathIns & "DrateVio.cfg"
        sSection = "AppData"
        sKey = "AENGECAPP"

        iRet = Galravan_GetCfg(sSection, sKey, sETAP)

		' Reading the project name also stores it in the shared sProjeto field.
		sProjeto = Galravan_GetCfg(sSection, "AENGEPROJ", sETAP)
		' With "C:\Inst\", project "P1" and application "A2", the result is "C:\Inst\P1\A2"; a
		' separator is inserted only between project and application.
		sPath = sPathIns & sProjeto & "\" & iRet
		APWR_sGetProjectAppDirectory = sPath
			
		Exit Function
L0: 
		
		GALRAVAN_Library.GALRAVAN_ShowError(Err.Number, "1310", True)
	End Function
	
	Function APWR_sGetCurrentApplication() As String
		'-------------------------------------------------------------------------------------------------------
		' Retorna o nome do aplicativo corrente
		'-------------------------------------------------------------------------------------------------------
        On Error GoTo L0
		Dim sPathIns, sETAP, sSection, sKey As String
		Dim iRet As String
		sPathIns = APWR_sGetInstallationDirectory()
		
        sETAP = sPathIns & "DrateVio.cfg"
        sSection = "AppData"
        sKey = "AENGECAPP"

		' Reads the same key as APWR_sGetProjectAppDirectory, but returns only the application
		' name without building a path.
		iRet = Galravan_GetCfg(sSection, sKey, sETAP)

		APWR_sGetCurrentApplication = iRet
			
		Exit Function
L0: 
		
		GALRAVAN_Library.GALRAVAN_ShowError(Err.Number, "1311", True)
	End Function
	
	Function APWR_sGetCurrentProject() As String
		'-------------------------------------------------------------------------------------------------------
		' Retorna o retorna o nome do projeto subjacente ao Apower
		'-------------------------------------------------------------------------------------------------------
        On Error GoTo L0
		Dim sPathIns, sETAP, sSection, sKey As String
		Dim iRet As String
		sPathIns = APWR_sGetInstallationDirectory()
		
        sETAP = sPathIns & "DrateVio.cfg"
        sSection = "AppData"
        sKey = "AENGEPROJ"

		' Returns the raw AENGEPROJ value, and unlike APWR_sGetProjectAppDirectory it leaves
		' sProjeto unchanged.
		iRet = Galravan_GetCfg(sSection, sKey, sETAP)

		APWR_sGetCurrentProject = iRet
			
		Exit Function
L0: 
		
		GALRAVAN_Library.GALRAVAN_ShowError(Err.Number, "1312", True)
	End Function
	
	Function APWR_sGetCurrentDraw() As String
		'-------------------------------------------------------------------------------------------------------
		' Retorna o caminho completo do desenho atual do aplicativo
		'-------------------------------------------------------------------------------------------------------
        On Error GoTo L0
		Dim sPathIns, sETAP, sSection, sKey As String
		Dim iRet As String
		sPathIns = APWR_sGetInstallationDirectory()
		
        sETAP = sPathIns & "DrateVio.cfg"
        sSection = "AppData"
        sKey = "AENGEDWG"

		' Returns the AENGEDWG value exactly as stored, with no path joined to it.
		iRet = Galravan_GetCfg(sSection, sKey, sETAP)

		APWR_sGetCurrentDraw = iRet
			
		Exit Function
L0: 
		
		GALRAVAN_Library.GALRAVAN_ShowError(Err.Number, "1313", True)
	End Function
	
	Function GetAppInstallNew() As String
		'-------------------------------------------------------------------------------------------------------
		' Retorna o path completo para o diretorio de instalacao
		'-------------------------------------------------------------------------------------------------------

        On Error Resume Next

		' Adds a trailing backslash only when one is missing: "C:\App" becomes "C:\App\", while
		' "C:\" stays as it is.
		If Microsoft.VisualBasic.Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            GetAppInstallNew = My.Application.Info.DirectoryPath
		Else
            GetAppInstallNew = My.Application.Info.DirectoryPath & "\"
		End If
		
	End Function
	
	Sub APWR_LoadResourceMessage()
		'-------------------------------------------------------------------------------------------------------
        'Carrega arquivo DLL que contem as mensagens de erro do Apower
		'-------------------------------------------------------------------------------------------------------
        On Error GoTo L0
        Dim sDll, sPath As String

        sDll = "ApowerRSMsg.dll"
		' GetAppInstall is joined to the DLL name with no separator added at this point.
		sPath = GALRAVAN_Library.GetAppInstall() & sDll
		
		Exit Sub
L0: GALRAVAN_Library.GALRAVAN_ShowError(Err.Number, "1314", True)
	End Sub
	
	Sub APWR_FreeResourceMessage()
		'-------------------------------------------------------------------------------------------------------
		' Limpa DLL da memoria
		'-------------------------------------------------------------------------------------------------------
        On Error GoTo L0
        Dim lStatus As Integer

		' FreeLibrary is called only when a handle is held, and its status in lStatus is not
		' checked.
		If lResourceMsg <> 0 Then
			lStatus = FreeLibrary(lResourceMsg)
		End If
		
		Exit Sub
L0: GALRAVAN_Library.GALRAVAN_ShowError(Err.Number, "1315", True)
	End Sub
	
	Function APWR_sGetMsgRsc(ByRef iId As Integer) As String
		'-------------------------------------------------------------------------------------------------------
		' Carrega uma determinada mensagem a partir do arquivo de resource (dll)
		'-------------------------------------------------------------------------------------------------------
        On Error GoTo L0
        Dim iSize, iRet As Short
        Dim Pwd, sMethod As String

        ' A 256-character space buffer receives the string, and its size is passed to LoadString.
        iSize = 256
        Pwd = Space(iSize)

		' The resource is looked up in the module handle lResourceMsg, so the result depends on
		' what that handle refers to.
		iRet = LoadString(lResourceMsg, iId, Pwd, CInt(iSize))
		
		' The nonzero count is treated as True, and a count of zero returns "".
		If iRet Then
			sMethod = Trim(Pwd)
			' After trimming, the last character is dropped, so a trimmed buffer of "Abc." comes
			' back as "Abc".
			APWR_sGetMsgRsc = Mid(sMethod, 1, Len(sMethod) - 1)
			Exit Function
		Else
			APWR_sGetMsgRsc = ""
			Exit Function
		End If
		
L0: GALRAVAN_Library.GALRAVAN_ShowError(Err.Number, "1316", True)
	End Function
End Module
