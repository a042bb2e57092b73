Option Compare Text
Option Strict Off
Option Explicit On
Module GALRAVAN_Library
    'DECLARACOES DE CONSTANTES
    Public Const MB_OK As Short = &H0s '  OK button only
    Public Const MB_OKCANCEL As Short = &H1s '  OK and Cancel buttons
    Public Const MB_ABORTRETRYIGNORE As Short = &H2s '  Abort, Retry, and Ignore buttons
    Public Const MB_YESNOCANCEL As Short = &H3s '  Yes, No, and Cancel buttons
    Public Const MB_YESNO As Short = &H4s '  Yes and No buttons
    Public Const MB_RETRYCANCEL As Short = &H5s '  Retry and Cancel buttons
    Public Const MB_ICONSTOP As Short = &H10s '  Critical message
    Public Const MB_ICONQUESTION As Short = &H20s '  Warning query
    Public Const MB_ICONEXCLAMATION As Short = &H30s '  Warning message
    Public Const MB_ICONINFORMATION As Short = &H40s '  Information message
    Public Const IDOK As Short = 1s '  OK button
    Public Const IDCANCEL As Short = 2s '  Cancel button
    Public Const IDABORT As Short = 3s '  Abort button
    Public Const IDRETRY As Short = 4s '  Retry button
    Public Const IDIGNORE As Short = 5s '  Ignore button
    Public Const IDYES As Short = 6s '  Yes button
    Public Const IDNO As Short = 7s '  No button
    ''' <summary>
    ''' This value is 0, the same as MB_OK, so adding it to a style changes nothing. Application
    ''' modal is already the default.
    ''' </summary>
    Public Const MB_APPLICATIONMODAL As Short = &H0s '  Application modal; the user must
    '  respond to the message box before continuing work in the current application.
    Public Const MB_SYSTEMMODAL As Short = &H1000s '  System modal; all applications are suspended until
    '  the user responds to the message box. Unless the application specifies
    '  MB_ICONHAND, the message box does not become modal until after it is
    '  displayed.


    Public Const LOCALE_SDECIMAL As Integer = 14 ' decimal separator

    ''' <summary>
    ''' The "A" aliases marshal strings as ANSI. lpLCData must be pre-filled to at least cchData
    ''' characters, because the API writes into that buffer.
    ''' </summary>
    Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String, ByVal cchData As Integer) As Integer
    Declare Function GetUserDefaultLCID Lib "kernel32" () As Integer
    Public Const LOAD_LIBRARY_AS_DATAFILE As Integer = 2

    Private Declare Function LoadLibraryEx Lib "kernel32" Alias "LoadLibraryExA" (ByVal lpLibFileName As String, ByVal hFile As Integer, ByVal dwFlags As Integer) As Integer
    Private Declare Function FreeLibrary Lib "kernel32" (ByVal hLibModule As Integer) As Integer
    ''' <summary>
    ''' lpBuffer must already hold nBufferMax characters. The return value is the count copied, so
    ''' the caller trims the buffer to it.
    ''' </summary>
    Private Declare Function LoadString Lib "user32" Alias "LoadStringA" (ByVal hInstance As Integer, ByVal wID As Integer, ByVal lpBuffer As String, ByVal nBufferMax As Integer) As Integer
    Private Const MF_BYPOSITION As Integer = &H400

    Public gbReadyToClose As Boolean
    Const MAX_PATH As Short = 260
    Const MAXDWORD As Integer = &HFFFF
    Const INVALID_HANDLE_VALUE As Short = -1
    Const FILE_ATTRIBUTE_ARCHIVE As Integer = &H20
    Const FILE_ATTRIBUTE_DIRECTORY As Integer = &H10
    Const FILE_ATTRIBUTE_HIDDEN As Integer = &H2
    Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
    Const FILE_ATTRIBUTE_READONLY As Integer = &H1
    Const FILE_ATTRIBUTE_SYSTEM As Integer = &H4
    Const FILE_ATTRIBUTE_TEMPORARY As Integer = &H100
    Public Const GWL_ID As Short = (-12)

    Public Const GW_HWNDNEXT As Short = 2
    Public Const GW_HWNDFIRST As Short = 0
    Public Const GW_CHILD As Short = 5
    Public giReturnDoModal_Class As Short
    Public Const gsDratevioCFG As String = "DrateVio.cfg"

    Public Const gsProjetoCFG As String = "projeto.cfg"
    Public Const gsArquivoBDGalravan As String = "GalraVan.mdb"
    Public Const gsArquivoBDGalravan_P As String = "GALRAVAN"
    Public Const gsAppArxAELE As String = "Dratevio.arx"
    Public Const gsAppArxAPWR As String = "Apwrapp30.arx"
    Public Const gsAppArxAHID As String = "Ahidapp10.arx"
    Public Const gsApwrApp As String = "APWR"
    Public Const gsAhidApp As String = "AHID"
    Public Const gsApwrCfgFile As String = "Apower.cfg"
    Public Const gsAhidCfgFile As String = "Ahid.cfg"
    Private lResourceMsg As Integer

    ' UDT USADAS PELA API (declaradas localmente)
    ' ===========================================

    Public Structure GUID
        Dim Data1 As Integer
        Dim Data2 As Short
        Dim Data3 As Short
        <VBFixedArray(7)> Dim Data4() As Byte

        ''' <summary>
        ''' VBFixedArray(7) does not allocate the array. Initialize must run before the structure is
        ''' passed to the API, to give Data4 its eight bytes, indices 0 to 7.
        ''' </summary>
        Sub Initialize()
            ReDim Data4(7)
        End Sub
    End Structure
    Public Structure FILETIME
        Dim dwLowDateTime As Integer
        Dim dwHighDateTime As Integer
    End Structure

    Public Structure PicBmp
        Dim Size As Integer
        Dim Type As Integer
        Dim hBmp As Integer
        Dim hPal As Integer
        Dim Reserved As Integer
    End Structure



    Private Declare Function ahid_GetDbPwd Lib "GALRAVAN32" (ByVal sPwd As String) As Short
    Private Declare Function apwr_GetDbPwd Lib "GALRAVAN32" (ByVal sPwd As String) As Short
    Private Declare Function galravan_GetDbPwd Lib "GALRAVAN32" (ByVal sPwd As String) As Short
    Private Declare Function apwr_GetDbPwd20 Lib "GALRAVAN32" (ByVal sPwd As String) As Short

    Function DiretorioARQUIVOS() As String
        ' Any failure reading the path leaves the result empty rather than raising an error.
        On Error Resume Next
        If Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            DiretorioARQUIVOS = My.Application.Info.DirectoryPath
        Else
            DiretorioARQUIVOS = My.Application.Info.DirectoryPath & "\"
        End If
    End Function
    '-----------------------------------------------------------------------
    ' FUNCAO GALRAVAN_sGetInstallationDirectory
    ' - Retorna o Diretorio de Instalacao do Dratevio
    '-----------------------------------------------------------------------
    Function GALRAVAN_sGetInstallationDirectory() As String
        '
        GALRAVAN_sGetInstallationDirectory = GetAppInstall()

    End Function

    '-----------------------------------------------------------------------
    ' FUNCAO GALRAVAN_sGetCurrentDataBaseApp() As String
    '   - Retorna o nome da base de dados da aplicacao corrente
    '-----------------------------------------------------------------------

    Function GALRAVAN_sGetCurrentDataBaseApp() As String

        On Error GoTo GALRAVAN_sGetCurrentDataBaseApp_Error

        Dim sReply As String
        Dim sCapp As String

        GALRAVAN_sGetCurrentDataBaseApp = ""
        ' The active product is read from key AENGECAPP in section AppData of DrateVio.cfg in the
        ' installation folder. The folder already ends in "\", so the plain concatenation gives a
        ' valid path.
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory & gsDratevioCFG)



        ' Option Compare Text makes these tests case-insensitive, so "apwr" also matches. AELE
        ' shares the APower database with APWR. Any other value leaves sReply unassigned, so the
        ' result is Nothing, which VB string comparison treats as equal to "".
        If sCapp = "AELE" Then
            sReply = "APower.mdb"
        ElseIf sCapp = gsApwrApp Then
            sReply = "APower.mdb"
        ElseIf sCapp = gsAhidApp Then
            sReply = "AHid.mdb"
        End If
        GALRAVAN_sGetCurrentDataBaseApp = sReply
        Exit Function

GALRAVAN_sGetCurrentDataBaseApp_Error:
        ' ShowError only shows the message and clears Err. The True passed for Encerrar does not
        ' end the program, and the caller gets the "" set at the start.
        GALRAVAN_ShowError(Err, "41011", True)
    End Function


    '-----------------------------------------------------------------------
    ' FUNCAO GALRAVAN_sGetDataBase_App() As String
    '   - Retorna o nome da base de dados da aplicacao indicada pelo usuario
    '   - Recebe como argumento a Capp
    '-----------------------------------------------------------------------

    Function GALRAVAN_sGetDataBase_App(ByRef sCapp As String) As String
        On Error GoTo GALRAVAN_sGetDataBase_App_Error

        Dim sDataBase_app As String

        GALRAVAN_sGetDataBase_App = ""
        sDataBase_app = ""

        ' The rules here must stay in step with the current-product version above. Unknown codes
        ' return "" because sDataBase_app starts empty.
        If sCapp = "AELE" Then
            sDataBase_app = "APower.mdb"
        ElseIf sCapp = gsApwrApp Then
            sDataBase_app = "APower.mdb"
        ElseIf sCapp = gsAhidApp Then
            sDataBase_app = "AHid.mdb"
        End If
        GALRAVAN_sGetDataBase_App = sDataBase_app


GALRAVAN_sGetDataBase_App_Exit:
        Exit Function

GALRAVAN_sGetDataBase_App_Error:
        GALRAVAN_ShowError(Err, "41012", True)
        ' Resuming to the exit label ends the error state before returning. The result stays
        ' whatever was assigned before the failure.
        Resume GALRAVAN_sGetDataBase_App_Exit
    End Function
    '-----------------------------------------------------------------------
    ' FUNCAO GALRAVAN_sGetCurrentDataBaseBACKUPApp() As String
    '   - Retorna o nome do Backup da base de dados da aplicacao corrente
    '-----------------------------------------------------------------------

    Function GALRAVAN_sGetCurrentDataBaseBACKUPApp() As String

        On Error GoTo GALRAVAN_sGetCurrentDataBaseBACKUPApp_Error

        Dim sReply As String
        Dim sCapp As String

        GALRAVAN_sGetCurrentDataBaseBACKUPApp = ""
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory & gsDratevioCFG)
        ' These backup names must pair with the database names returned for the same product code.
        If sCapp = "AELE" Then
            sReply = "APowerBKP.mdb"
        ElseIf sCapp = gsApwrApp Then
            sReply = "APowerBKP.mdb"
        ElseIf sCapp = gsAhidApp Then
            sReply = "AHidBKP.mdb"
        End If
        GALRAVAN_sGetCurrentDataBaseBACKUPApp = sReply
        Exit Function

GALRAVAN_sGetCurrentDataBaseBACKUPApp_Error:
        GALRAVAN_ShowError(Err, "41013", True)
    End Function


    ''' <summary>
    ''' This name is fixed and does not depend on the active product in the configuration file.
    ''' </summary>
    Function GALRAVAN_sGetGALRAVANDataBaseBACKUP() As String
        On Error GoTo GALRAVAN_sGetGALRAVANDataBaseBACKUP_Error

        Dim sReply As String

        sReply = "GalravanBKP.mdb"

        GALRAVAN_sGetGALRAVANDataBaseBACKUP = sReply
        Exit Function

GALRAVAN_sGetGALRAVANDataBaseBACKUP_Error:
        GALRAVAN_ShowError(Err, "41014", True)

    End Function

    Function GetAppInstall() As String
        '--------------------------------------------------------------------------
        'Retorna o diretorio de instalacao da aplicacao corrente
        '--------------------------------------------------------------------------

        Dim cDirectoryName As Object
        On Error Resume Next
        '
        cDirectoryName = My.Application.Info.DirectoryPath

        ' The trailing "\" lets callers append a file name directly. For example, "C:\App" becomes
        ' "C:\App\" and then "C:\App\DrateVio.cfg".
        If Right(cDirectoryName, 1) <> "\" Then
            cDirectoryName = cDirectoryName & "\"
        End If

        GetAppInstall = cDirectoryName


    End Function

    ''' <summary>
    ''' Option Strict Off lets erro be read late-bound, so any object with Description and Number
    ''' works; a number (Err.Number) stands for the Err being handled. iD is not shown in the
    ''' message. The function always returns True as an Object.
    ''' </summary>
    Function GALRAVAN_ShowError(ByRef erro As Object, Optional ByRef iD As String = "", Optional ByRef Encerrar As Boolean = False) As Object

        If Not TypeOf erro Is ErrObject Then Return GALRAVAN_ShowError(Err, iD, Encerrar)
        MsgBox("Ocorrência de erro : " & erro.Description & " - " & erro.Number, MsgBoxStyle.Information, "Erro")
        Err.Clear()
        GALRAVAN_ShowError = True

    End Function

End Module
