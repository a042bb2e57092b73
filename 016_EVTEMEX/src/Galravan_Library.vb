' Shared helpers for Windows Forms code that keeps its settings in INI-style .cfg files under the
' installation folder. Most functions read the AppData key AENGECAPP from DrateVio.cfg through
' Galravan_GetCfg. They switch on the product code found there ("AELE", gsApwrApp or gsAhidApp) to
' pick a database file, table, saved query, column name or folder, and return "" when the code
' matches none. Option Compare Text makes these code tests case-insensitive. Other routines filter
' KeyPress and KeyDown codes for text boxes, round values to two decimals, shorten captions,
' remove system-menu items, and load message strings from a resource DLL whose handle is kept in
' lResourceMsg from GALRAVAN_LoadResourceMessage until GALRAVAN_FreeResourceMessage. Errors go
' through GALRAVAN_ShowError, which shows a message and, when exit is requested, sets
' gbReadyToClose for the host.
Option Compare Text
Option Strict Off
Option Explicit On

Module GALRAVAN_Library

    ''' <summary>
    ''' OleCreatePictureIndirect builds an OLE picture from a PicBmp description. A nonzero
    ''' fPictureOwnsHandle hands the bitmap handle to the picture, which then destroys it when the
    ''' picture is released.
    ''' </summary>
    Declare Function OleCreatePictureIndirect Lib "olepro32.dll" (ByRef PicDesc As PicBmp, ByRef RefIID As GUID, ByVal fPictureOwnsHandle As Integer, ByRef IPic As System.Drawing.Image) As Integer
    ' Module defined function to read the configuration file and retrieve information
    ' Module defined function to write information to the configuration file
    ' Module defined function to set the focus to a button (control)
    Declare Function SetFocusAPI Lib "user32" Alias "SetFocus" (ByVal hWnd As Integer) As Integer
    ' Module defined function to get window intermediaries in search process
    Declare Function GetWindow Lib "user32" (ByVal hWnd As Integer, ByVal wCmd As Integer) As Integer
    ' Module defined function to get desktop window
    Declare Function GetDesktopWindow Lib "user32" () As Integer
    ' Module defined function to get ID of a window in search process
    Declare Function GetWindowLW Lib "user32" Alias "GetWindowLongA" (ByVal hWnd As Integer, ByVal nIndex As Integer) As Integer
    ' Module defined function to find the parent window in search process
    Declare Function GetParent Lib "user32" (ByVal hWnd As Integer) As Integer
    ' Module defined function to get the class of window in search process
    Declare Function GetClassName Lib "user32" Alias "GetClassNameA" (ByVal hWnd As Integer, ByVal lpClassName As String, ByVal nMaxCount As Integer) As Integer
    ' Module defined function to get the Text of window in search process
    Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hWnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
    ' Module defined function to get the length of the Text of window in search process
    Declare Function GetWindowTextLength Lib "user32" Alias "GetWindowTextLengthA" (ByVal hWnd As Integer) As Integer
    ' Module defined function to get the decimal point separator
    ' Module defined function to get a specific language ID

    ' Specifies constants defining preferred local data.
    Public Const LOCALE_SDECIMAL = &HE ' decimal separator string
    ' Module defined function to load a library and create a module 32-bit buffer
    ''' <summary>
    ''' Maps a file for its resources only; its code is not run.
    ''' </summary>
    Public Const LOAD_LIBRARY_AS_DATAFILE = 2
    ' Module defined function to clear the 32-bit buffer

    Structure GUID
        ''' <summary>
        ''' The fields follow the native GUID layout in order: a 32-bit part, two 16-bit parts and
        ''' eight bytes. The structure is passed by reference to native code, so this order and
        ''' these sizes must not change.
        ''' </summary>
        Dim Data1 As Integer
        Dim Data2 As Short
        Dim Data3 As Short
        <VBFixedArray(7)> Dim Data4() As Byte

        ''' <summary>
        ''' VBFixedArray only records the size for marshaling and does not allocate the array, so
        ''' Initialize must run before the structure is handed to native code. ReDim Data4(7)
        ''' creates indexes 0 to 7, which is eight bytes.
        ''' </summary>
        Public Sub Initialize()
            ReDim Data4(7)
        End Sub
    End Structure

    ' Windows fundamental type, FILETIME
    Structure FILETIME
        ''' <summary>
        ''' A FILETIME is one 64-bit count of 100-nanosecond intervals split into two 32-bit halves.
        ''' dwLowDateTime holds the low half and dwHighDateTime the high half, and both are needed
        ''' to rebuild the value.
        ''' </summary>
        Dim dwLowDateTime As Integer
        Dim dwHighDateTime As Integer
    End Structure

    ''' <summary>
    ''' This is the bitmap form of the descriptor that OleCreatePictureIndirect reads. Size must
    ''' hold the structure's byte size and Type the picture kind before the call; hPal may be 0 when
    ''' the bitmap needs no palette.
    ''' </summary>
    Structure PicBmp
        Dim Size As Integer
        Dim [Type] As Integer
        Dim hBmp As Integer
        Dim hPal As Integer
        Dim Reserved As Integer
    End Structure

    ''' <summary>
    ''' FindFirstFile returns a search handle, or INVALID_HANDLE_VALUE when nothing matches. Each
    ''' further match comes from FindNextFile with that handle, which returns 0 when the search
    ''' ends, and FindClose must release the handle afterwards.
    ''' </summary>
    Public Declare Function FindFirstFile Lib "kernel32" Alias "FindFirstFileA" (ByVal lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer
    Declare Function FindNextFile Lib "kernel32" Alias "FindNextFileA" (ByVal hFindFile As Integer, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer
    ''' <summary>
    ''' GetFileAttributes returns the attribute bits of a path, which can be tested against the
    ''' FILE_ATTRIBUTE_ constants below. It returns -1 when the path cannot be read.
    ''' </summary>
    Declare Function GetFileAttributes Lib "kernel32" Alias "GetFileAttributesA" (ByVal lpFileName As String) As Integer
    Declare Function FindClose Lib "kernel32" (ByVal hFindFile As Integer) As Integer

    ' Windows fundamental type, WIN32_FIND_DATA
    Structure WIN32_FIND_DATA
        ''' <summary>
        ''' Field order and sizes must match the native WIN32_FIND_DATA layout, because
        ''' FindFirstFile and FindNextFile fill the structure in place. nFileSizeHigh and
        ''' nFileSizeLow are the upper and lower 32 bits of the file size.
        ''' </summary>
        Dim dwFileAttributes As Integer
        Dim ftCreationTime As FILETIME
        Dim ftLastAccessTime As FILETIME
        Dim ftLastWriteTime As FILETIME
        Dim nFileSizeHigh As Integer
        Dim nFileSizeLow As Integer
        Dim dwReserved0 As Integer
        Dim dwReserved1 As Integer
        ''' <summary>
        ''' cFileName is marshaled as a fixed block of MAX_PATH (260) characters and cAlternate as a
        ''' block of 14, matching the native fixed arrays. The file name ends at its first null
        ''' character, which is where StripNulls cuts.
        ''' </summary>
        <VBFixedString(MAX_PATH), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=MAX_PATH)> Public cFileName() As Char
        <VBFixedString(14), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=14)> Public cAlternate() As Char
    End Structure

    ' Module defined function used to copy files
    Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Integer) As Integer
    ' Module defined function used to remove a menu
    ' retorna o handle do menu do sistema. Esta funçao é usada quando se necessita trabalhar com seus itens (desabilitar ou habilitar), ou deletar itens do menu, ou criar novos itens.

    Public Const MB_OK As Short = &O0
    ''' <summary>
    ''' The &amp;O prefix marks octal literals; the values 0 to 5 here equal their decimal
    ''' counterparts, so MB_RETRYCANCEL (&amp;O5) is 5. A button set can be added to one icon
    ''' constant, for example MB_YESNO + MB_ICONQUESTION = 4 + 32 = 36.
    ''' </summary>
    Public Const MB_OKCANCEL As Short = &O1
    Public Const MB_ABORTRETRYIGNORE As Short = &O2
    Public Const MB_YESNOCANCEL As Short = &O3
    Public Const MB_YESNO As Short = &O4
    Public Const MB_RETRYCANCEL As Short = &O5
    Public Const MB_ICONSTOP As Short = &H10
    Public Const MB_ICONQUESTION As Short = &H20
    Public Const MB_ICONEXCLAMATION As Short = &H30
    Public Const MB_ICONINFORMATION As Short = &H40
    'Return code function (to Msgbox command)
    Public Const IDOK As Short = &H1
    ''' <summary>
    ''' These are the values MsgBox returns for the button pressed. For example, a MB_YESNO box
    ''' answered with No returns IDNO, which is 7.
    ''' </summary>
    Public Const IDCANCEL As Short = &H2
    Public Const IDABORT As Short = &H3
    Public Const IDRETRY As Short = &H4
    Public Const IDIGNORE As Short = &H5
    Public Const IDYES As Short = &H6
    Public Const IDNO As Short = &H7

    Public Const MB_APPLICATIONMODAL As Short = &H0
    ''' <summary>
    ''' MB_SYSTEMMODAL (&amp;H1000, 4096) can be added to a style. MB_APPLICATIONMODAL is 0, so
    ''' leaving out both gives application-modal behaviour.
    ''' </summary>
    Public Const MB_SYSTEMMODAL As Short = &H1000
    Private Declare Function apwr_GetDbPwd Lib "GALRAVAN32" (ByVal sPwd As String) As Short
    Private Declare Function ahid_GetDbPwd Lib "GALRAVAN32" (ByVal sPwd As String) As Short
    Private Declare Function galravan_GetDbPwd Lib "GALRAVAN32" (ByVal sPwd As String) As Short

    Private Declare Function apwr_GetDbPwd20 Lib "GALRAVAN32" (ByVal sPwd As String) As Short
    ' Defines general use variables.
    Public Const gsDratevioCFG As String = "DrateVio.cfg"
    Public Const gsProjetoCFG As String = "projeto.cfg"
    Public Const gsArquivoBDGalravan As String = "GalraVan.mdb"
    Public Const gsArquivoBDGalravan_P As String = "GALRAVAN"
    Public Const gsAppArxAELE As String = "Dratevio.arx"
    Public Const gsAppArxAPWR As String = "Apwrapp30.arx"
    Public Const gsAppArxAHID As String = "Ahidapp10.arx"
    ''' <summary>
    ''' gsApwrApp and gsAhidApp are two of the three product codes compared with the AENGECAPP value
    ''' from DrateVio.cfg. The third code, "AELE", appears only as a literal in those comparisons.
    ''' </summary>
    Public Const gsApwrApp As String = "APWR"
    Public Const gsAhidApp As String = "AHID"
    ''' <summary>
    ''' These are bare file names with no folder. Galravan_GetCfgFile returns one of them for the
    ''' active product.
    ''' </summary>
    Public Const gsApwrCfgFile As String = "Apower.cfg"
    Public Const gsAhidCfgFile As String = "Ahid.cfg"

    Public giReturnDoModal_Class As Short

    'Prompt Msgs de erro do sistema
    Private lResourceMsg As Integer

    ''' <summary>
    ''' With MF_BYPOSITION, DeleteMenu reads its second argument as a zero-based item position
    ''' rather than a command ID. This is how GALRAVAN_RemoveMenus addresses the system-menu items.
    ''' </summary>
    Private Const MF_BYPOSITION As Integer = &H400
    ''' <summary>
    ''' Set to True only by GALRAVAN_ShowError when shutdown was requested; nothing in this module
    ''' clears it, so the host has to poll it.
    ''' </summary>
    Public gbReadyToClose As Boolean

    ''' <summary>
    ''' MAX_PATH sizes cFileName in WIN32_FIND_DATA. It has to stay a constant because the SizeConst
    ''' argument of MarshalAs needs a compile-time value.
    ''' </summary>
    Private Const MAX_PATH As Short = 260
    Private Const MAXDWORD As Integer = 65535
    ''' <summary>
    ''' -1 is the value FindFirstFile returns when it fails, so a handle equal to
    ''' INVALID_HANDLE_VALUE must not be passed to FindNextFile or FindClose.
    ''' </summary>
    Private Const INVALID_HANDLE_VALUE As Short = -1
    ''' <summary>
    ''' Each FILE_ATTRIBUTE_ value is a single bit, and the bits combine with Or. A result from
    ''' GetFileAttributes is tested with And; for example, attrs And FILE_ATTRIBUTE_DIRECTORY being
    ''' nonzero marks a folder.
    ''' </summary>
    Private Const FILE_ATTRIBUTE_ARCHIVE As Integer = &H20
    Private Const FILE_ATTRIBUTE_DIRECTORY As Integer = &H10
    Private Const FILE_ATTRIBUTE_HIDDEN As Integer = &H2
    Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80
    Private Const FILE_ATTRIBUTE_READONLY As Integer = &H1
    Private Const FILE_ATTRIBUTE_SYSTEM As Integer = &H4
    Private Const FILE_ATTRIBUTE_TEMPORARY As Integer = &H100

    ''' <summary>
    ''' GWL_ID makes GetWindowLW (GetWindowLongA) return the control ID of a child window.
    ''' </summary>
    Public Const GWL_ID As Short = -12
    ''' <summary>
    ''' GW_CHILD gives a window's first child and GW_HWNDNEXT its next sibling. A child walk
    ''' therefore calls GetWindow(h, GW_CHILD) once and then GetWindow(h, GW_HWNDNEXT) until it
    ''' returns 0.
    ''' </summary>
    Public Const GW_HWNDNEXT As Short = 2
    Public Const GW_HWNDFIRST As Short = 0
    Public Const GW_CHILD As Short = 5

    ''' <summary>
    ''' Writes sSetting under [sAppName] sKeyName in the INI-style file sFileName and reports
    ''' success as a Boolean. GALRAVAN_bSetCurrentConcessionaria and GALRAVAN_bSetWebSite both write
    ''' through it.
    ''' </summary>
    Function Galravan_SetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sSetting As String, ByVal sFileName As String) As Boolean
        Dim lRet As Integer

        Try
            lRet = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)

            ' WritePrivateProfileString creates a missing section, key or file and returns 0 only
            ' on failure, so any nonzero value counts as a successful write.
            If lRet = 0 Then
                Return False
            End If

            Return True
        Catch ex As Exception
            MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.Information, "Galravan Error")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads [sAppName] sKeyName from sFileName into a 260-character buffer.
    ''' GetPrivateProfileString returns the number of characters copied, not counting the
    ''' terminating null, so Mid keeps exactly the value: a key holding "APWR" gives lRet 4 and
    ''' "APWR". A missing file, section or key copies the empty default and gives "".
    ''' </summary>
    Function Galravan_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String) As Object
        Try
            Dim sDefault As String = ""
            ' A value longer than 259 characters comes back truncated, because the API keeps one
            ' of the 260 places for the terminating null.
            Dim sReturn As String = Space(260)
            Dim iSize As Integer = Len(sReturn)
            Dim lRet As Integer = GetPrivateProfileString(sAppName, sKeyName, sDefault, sReturn, iSize, sFileName)
            Dim sValue As String = Mid(sReturn, 1, lRet)

            Return sValue
        Catch ex As Exception
            ' A failure is shown as a message and returns "", the same result as a missing key, so
            ' callers cannot tell the two apart.
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the application folder with a trailing backslash, the same result as GetAppInstall.
    ''' On Error Resume Next means a failure is not reported.
    ''' </summary>
    Function DiretorioARQUIVOS() As String
        On Error Resume Next

        If Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            DiretorioARQUIVOS = My.Application.Info.DirectoryPath
        Else
            DiretorioARQUIVOS = My.Application.Info.DirectoryPath & "\"
        End If
    End Function

    ''' <summary>
    ''' The product getters below start from this folder, so their cfg files are looked up relative
    ''' to the running executable's folder, which always ends in a backslash here.
    ''' </summary>
    Function GALRAVAN_sGetInstallationDirectory() As String
        Return GetAppInstall()
    End Function

    ''' <summary>
    ''' Maps the product code to a database file name. "AELE" and APWR both give "APower.mdb", AHID
    ''' gives "AHid.mdb", and an empty or unknown code gives "". The name has no folder part.
    ''' </summary>
    Function GALRAVAN_sGetCurrentDataBaseApp() As String
        Dim sDataBase As String = ""
        Dim sBaseApp As String
        Dim sCapp As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        ' The code comes from the AppData section, key AENGECAPP, of DrateVio.cfg in the
        ' installation folder. The getters re-read it on each call instead of caching it, so an
        ' edit to the file takes effect on the next call.
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sDataBase = "APower.mdb"
        ElseIf sCapp = gsApwrApp Then
            sDataBase = "APower.mdb"
        ElseIf sCapp = gsAhidApp Then
            sDataBase = "AHid.mdb"
        End If

        Return sDataBase

GALRAVAN_ShowError:
        ' After GALRAVAN_ShowError returns, control falls off the end of the function, which then
        ' returns the default of its return type: Nothing for a String. Because bExit is True
        ' here, gbReadyToClose is set as well.
        GALRAVAN_ShowError(Err, "41011", True)
    End Function

    ''' <summary>
    ''' Same mapping as GALRAVAN_sGetCurrentDataBaseApp, for a code passed in; sCapp is not changed.
    ''' </summary>
    Function GALRAVAN_sGetDataBase_App(ByRef sCapp As String) As String
        Dim sDataBase As String = ""

        On Error GoTo GALRAVAN_ShowError

        If sCapp = "AELE" Then
            sDataBase = "APower.mdb"
        ElseIf sCapp = gsApwrApp Then
            sDataBase = "APower.mdb"
        ElseIf sCapp = gsAhidApp Then
            sDataBase = "AHid.mdb"
        End If

        Return sDataBase

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41012", True)
    End Function

    ''' <summary>
    ''' Backup counterpart of GALRAVAN_sGetCurrentDataBaseApp, with the same product mapping.
    ''' </summary>
    Function GALRAVAN_sGetCurrentDataBaseBACKUPApp() As String
        Dim sDataBase As String = ""
        Dim sBaseApp As String
        Dim sCapp As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            ' Each backup name differs from its live name only by the BKP suffix before .mdb; for
            ' example, APower.mdb becomes APowerBKP.mdb.
            sDataBase = "APowerBKP.mdb"
        ElseIf sCapp = gsApwrApp Then
            sDataBase = "APowerBKP.mdb"
        ElseIf sCapp = gsAhidApp Then
            sDataBase = "AHidBKP.mdb"
        End If

        Return sDataBase

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41013", True)
    End Function

    ''' <summary>
    ''' The backup file name for the shared Galravan database is fixed and does not depend on the
    ''' product code, unlike GALRAVAN_sGetCurrentDataBaseBACKUPApp.
    ''' </summary>
    Function GALRAVAN_sGetGALRAVANDataBaseBACKUP() As String
        Dim sDataBase As String

        On Error GoTo GALRAVAN_ShowError

        sDataBase = "GalravanBKP.mdb"

        Return sDataBase

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41014", True)
    End Function

    ''' <summary>
    ''' Error reporter used by the On Error handlers throughout the module. sOurErrorNumber is the
    ''' module's own code for the calling routine, such as "41011". The result is always Nothing,
    ''' because the function never assigns one.
    ''' </summary>
    Function GALRAVAN_ShowError(ByRef vError As Object, ByRef sOurErrorNumber As String, ByRef bExit As Boolean) As Object
        Dim sMsg As String
        Dim iStyle As Short
        Dim sTitle As String

        ' Um numero (como Err.Number) vale pelo Err em tratamento
        If Not TypeOf vError Is ErrObject Then Return GALRAVAN_ShowError(Err, sOurErrorNumber, bExit)
        ' Example: an error numbered 13 with description D, reported with code "41007", produces
        ' the message "D (13) - 41007".
        sMsg = vError.Description & " (" & vError.Number & ") - " & sOurErrorNumber
        iStyle = MsgBoxStyle.Critical
        sTitle = "Erro"

        ' Numbers 3426 and 524 are handled silently: no message appears and bExit is cleared, so
        ' even a caller that passed True does not set gbReadyToClose. Number 3051 replaces the
        ' description with a fixed text but keeps the number and code. -9 and all other numbers
        ' show the standard message.
        Select Case vError.Number
            Case 3051
                sMsg = "Arquivo já aberto (" & vError.Number & ") - " & sOurErrorNumber
                MsgBox(sMsg, iStyle, sTitle)
            Case 3426
                ' bExit is ByRef, so a variable passed for it would change too. The handlers in
                ' this module pass literals, so the change only affects this call.
                bExit = False
            Case 524
                bExit = False
            Case -9
                MsgBox(sMsg, iStyle, sTitle)
            Case Else
                MsgBox(sMsg, iStyle, sTitle)
        End Select

        If bExit Then
            ' The closing notice follows the error message, so a fatal error shows two boxes in a
            ' row. The exceptions are 3426 and 524, which show neither.
            MsgBox("Encerrando a execução deste programa!", MsgBoxStyle.OkOnly)
            gbReadyToClose = True
        End If
    End Function

    ''' <summary>
    ''' Moves the recordset of a data control to the first row whose Campo field is greater than or
    ''' equal to Prc, using FindFirst and NoMatch through late binding. Returns True when such a row
    ''' exists and False when none does. An error returns Nothing after the message.
    ''' </summary>
    Function Procura(ByRef dados1 As Object, ByRef Campo As String, ByRef Prc As Object) As Object
        Dim sCriteria As String

        On Error GoTo GALRAVAN_ShowError

        ' Prc & "" turns Nothing into "", and each single quote is doubled so it stays inside the
        ' quoted literal. Example: Campo "NOME" and Prc "d'agua" give NOME >= 'd''agua'. Campo is
        ' inserted as written, so it must be a valid field name.
        sCriteria = Campo & " >= '" & Replace(Prc & "", "'", "''") & "'"
        dados1.Recordset.FindFirst(sCriteria)

        ' NoMatch is True after a FindFirst that found nothing, and False is then returned inside
        ' the Object result.
        If dados1.Recordset.NoMatch Then
            Return False
        End If

        Return True

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41002", False)
    End Function

    ''' <summary>
    ''' KeyPress filter for decimal text boxes. Str_Renamed is the current text, NroCrc the maximum
    ''' length, and KeyAscii the key, which is set to 0 to drop it or replaced to change it. Digits
    ''' are accepted while the text is within the limit. The locale's decimal separator and a minus
    ''' sign pass the length check. '.' and ',' both become the locale separator, and a second
    ''' separator is dropped.
    ''' </summary>
    Sub VerificaReal(ByRef Str_Renamed As String, ByRef NroCrc As Short, ByRef KeyAscii As Short)
        Dim sChar As String
        Dim bHasDecimal As Boolean
        Dim i As Short
        Dim lLocale As Integer
        Dim oDecimal As String
        Dim iDecimalAscii As Short
        Dim lRet As Integer
        Dim iLen As Integer

        On Error GoTo GALRAVAN_ShowError

        ' GetLocaleInfo with LOCALE_SDECIMAL writes the user's decimal separator into the
        ' 4-character buffer. Only the first character is kept, so a separator longer than one
        ' character is reduced to its first character.
        lLocale = GetUserDefaultLCID()
        oDecimal = Space(4)
        iLen = Len(oDecimal)
        lRet = GetLocaleInfo(lLocale, LOCALE_SDECIMAL, oDecimal, iLen)
        oDecimal = Left(oDecimal, 1)
        ' Asc gives the key code that is compared with KeyAscii and put into it, for example 44
        ' for a comma or 46 for a period.
        iDecimalAscii = Asc(oDecimal)

        sChar = Chr(KeyAscii)
        ' With NroCrc 5 the later test becomes Len > 4, so keys are refused once the text holds 5
        ' characters, and 5 is the maximum length. NroCrc is ByRef, so a variable passed for it
        ' also ends one lower.
        NroCrc = NroCrc - 1

        bHasDecimal = False
        ' Only the first 8 characters are searched for an existing separator. Mid beyond the end
        ' returns "", so shorter texts are scanned without error.
        For i = 1 To 8
            If Mid(Str_Renamed, i, 1) = oDecimal Then
                bHasDecimal = True
            End If
        Next

        ' A key is dropped when it is not a digit or the text is already full, unless it is the
        ' separator, backspace (8) or '-'. Example with a comma locale and NroCrc 5: 'a' is
        ' dropped, '7' typed into "12345" is dropped, and ',' passes even then.
        If (sChar < "0" Or sChar > "9" Or Len(Str_Renamed) > NroCrc) And sChar <> oDecimal And Not (KeyAscii = 8) And Not (KeyAscii = iDecimalAscii) And sChar <> "-" Then
            KeyAscii = 0
        ElseIf sChar = "-" And InStr(1, Str_Renamed, "-") > 0 Then
            KeyAscii = 0
        End If

        ' This runs after the filter above, so it can restore a key that was zeroed. With a comma
        ' locale, '.' (46) fails the first test and becomes 0, then is replaced here by 44, so the
        ' period the user typed is entered as a comma.
        If sChar = "." Or sChar = "," Then
            KeyAscii = iDecimalAscii
        End If

        ' At most one separator is allowed. If the first 8 characters already hold one, a new
        ' separator is dropped, whether it was typed as '.', ',' or the locale key.
        If sChar = "." Or sChar = "," Or KeyAscii = iDecimalAscii Then
            If bHasDecimal Then
                KeyAscii = 0
            End If
        End If

        Exit Sub

GALRAVAN_ShowError:
        ' On any error the key is dropped before the report, so a failed check never lets the
        ' character through. bExit is False, so the program keeps running.
        KeyAscii = 0
        GALRAVAN_ShowError(Err, "41005", False)
    End Sub

    ''' <summary>
    ''' Length-only KeyPress filter. Any character is accepted until the text length passes NroCrc -
    ''' 1, and backspace (8) always passes. Example: NroCrc 10 lets the text reach 10 characters. As
    ''' in VerificaReal, a variable passed for NroCrc ends one lower because it is ByRef.
    ''' </summary>
    Sub VerificaString(ByRef Str_Renamed As String, ByRef NroCrc As Short, ByRef KeyAscii As Short)
        On Error GoTo GALRAVAN_ShowError

        NroCrc = NroCrc - 1

        If Len(Str_Renamed) > NroCrc And Not (KeyAscii = 8) Then
            KeyAscii = 0
        End If

        Exit Sub

GALRAVAN_ShowError:
        KeyAscii = 0
        GALRAVAN_ShowError(Err, "41006", False)
    End Sub

    ''' <summary>
    ''' Same length rule as VerificaString, but iCaracterNumber is ByVal, so the decrement stays
    ''' inside this call and the caller's limit is unchanged. Errors are reported under the same
    ''' code, "41006".
    ''' </summary>
    Sub GALRAVAN_VerifyStringType(ByRef sValue As String, ByVal iCaracterNumber As Short, ByRef iKeyAscii As Short)
        On Error GoTo GALRAVAN_ShowError

        iCaracterNumber = iCaracterNumber - 1

        If Len(sValue) > iCaracterNumber And Not (iKeyAscii = 8) Then
            iKeyAscii = 0
        End If

        Exit Sub

GALRAVAN_ShowError:
        iKeyAscii = 0
        GALRAVAN_ShowError(Err, "41006", False)
    End Sub

    ''' <summary>
    ''' KeyPress filter for integer fields. Only the digits 0 to 9 pass, and only while the text is
    ''' shorter than NroCrc; backspace always passes, and no sign or separator is accepted. Example:
    ''' NroCrc 3 accepts "123" and drops a fourth digit. A variable passed for NroCrc ends one
    ''' lower.
    ''' </summary>
    Sub VerificaInteiro(ByRef Str_Renamed As String, ByRef NroCrc As Short, ByRef KeyAscii As Short)
        Dim sChar As String

        On Error GoTo GALRAVAN_ShowError

        sChar = Chr(KeyAscii)
        NroCrc = NroCrc - 1

        If (sChar < "0" Or sChar > "9" Or Len(Str_Renamed) > NroCrc) And Not (KeyAscii = 8) Then
            KeyAscii = 0
        End If

        Exit Sub

GALRAVAN_ShowError:
        KeyAscii = 0
        GALRAVAN_ShowError(Err, "41004", False)
    End Sub

    ''' <summary>
    ''' Counterpart of VerificaInteiro with the same rule and code "41004". iCaracterNumber is
    ''' ByRef, so a variable passed for it also ends one lower.
    ''' </summary>
    Sub GALRAVAN_VerifyIntegerType(ByRef sValue As String, ByRef iCaracterNumber As Short, ByRef iKeyAscii As Short)
        Dim sChar As String

        On Error GoTo GALRAVAN_ShowError

        sChar = Chr(iKeyAscii)
        iCaracterNumber = iCaracterNumber - 1

        If (sChar < "0" Or sChar > "9" Or Len(sValue) > iCaracterNumber) And Not (iKeyAscii = 8) Then
            iKeyAscii = 0
        End If

        Exit Sub

GALRAVAN_ShowError:
        iKeyAscii = 0
        GALRAVAN_ShowError(Err, "41004", False)
    End Sub

    ''' <summary>
    ''' KeyDown filter that swallows the arrow keys, codes 37 to 40 (left, up, right, down), by
    ''' setting KeyCode to 0. The exception is when Shift is exactly 4, the Alt mask in the VB shift
    ''' convention.
    ''' </summary>
    Sub CancelaKeyUpDown(ByRef KeyCode As Short, ByRef Shift As Short)
        On Error GoTo GALRAVAN_ShowError

        ' Shift is compared with =, so Alt combined with Shift or Ctrl still loses the arrow.
        ' Example: Up (38) with Shift 0 becomes 0, Up with Shift 4 is kept, and Left with Shift 5
        ' becomes 0.
        If (KeyCode = 37 Or KeyCode = 39 Or KeyCode = 38 Or KeyCode = 40) And Not (Shift = 4) Then
            KeyCode = 0
        End If

        Exit Sub

GALRAVAN_ShowError:
        KeyCode = 0
        GALRAVAN_ShowError(Err, "41008", False)
    End Sub

    ''' <summary>
    ''' Rounds to two decimals by formatting with "0.00" and parsing the text back. Both steps use
    ''' the current culture's separator, so the round trip also works on a comma locale. Examples:
    ''' 3.14159 gives 3.14 and 7 gives 7. After an error the result is 0.
    ''' </summary>
    Function GALRAVAN_CTwoDecimals(ByVal Num As Double) As Double
        Dim sNum As String
        Dim dNum As Double

        On Error GoTo GALRAVAN_ShowError

        sNum = Format(Num, "0.00")
        dNum = CDbl(sNum)

        Return dNum

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41007", False)
    End Function

    ''' <summary>
    ''' Same steps and result as GALRAVAN_CTwoDecimals, reported under the same code, "41007".
    ''' </summary>
    Function CTwoC(ByVal Num As Double) As Double
        Dim sNum As String
        Dim dNum As Double

        On Error GoTo GALRAVAN_ShowError

        sNum = Format(Num, "0.00")
        dNum = CDbl(sNum)

        Return dNum

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41007", False)
    End Function

    Function GALRAVAN_ipBitmapToPicture(ByVal hBmp As Integer, Optional ByVal hPal As Integer = 0) As System.Drawing.Image
        Return Nothing
    End Function

    Function BitmapToPicture(ByVal hBmp As Integer, Optional ByVal hPal As Integer = 0) As System.Drawing.Image
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds install folder &amp; product code &amp; "\" &amp; help file name; for example, the
    ''' APWR code gives "&lt;install&gt;\APWR\APwr.hlp". With an empty code, the result is the
    ''' install folder followed by a second backslash. Errors are not reported because of On Error
    ''' Resume Next.
    ''' </summary>
    Function GALRAVAN_sGetHelpFile() As String
        Dim sBaseApp As String
        Dim sHelpFile As String = ""
        Dim sCapp As String

        On Error Resume Next

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sHelpFile = "APower.hlp"
        ElseIf sCapp = gsApwrApp Then
            sHelpFile = "APwr.hlp"
        ElseIf sCapp = gsAhidApp Then
            sHelpFile = "Ahid.hlp"
        End If

        sHelpFile = sBaseApp & sCapp & "\" & sHelpFile
        GALRAVAN_sGetHelpFile = sHelpFile

        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Returns the installation folder with its trailing backslash; the result is the same for
    ''' every product.
    ''' </summary>
    Function GALRAVAN_sGetBaseDirectory() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sDirectory As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)
        sDirectory = sBaseApp

        Return sDirectory

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41018", True)
    End Function

    ''' <summary>
    ''' Product data folder: the installation folder followed directly by the code, with no trailing
    ''' backslash, so callers add "\" before a file name. Example: code APWR gives
    ''' "&lt;install&gt;\APWR". An empty code gives just the installation folder.
    ''' </summary>
    Function GALRAVAN_sGetDataBaseDirectory() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sDirectory As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)
        sDirectory = sBaseApp & sCapp

        Return sDirectory

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41019", True)
    End Function

    ''' <summary>
    ''' Same result as GALRAVAN_sGetDataBaseDirectory, but for a code passed in rather than the one
    ''' in DrateVio.cfg. sCapp is only read.
    ''' </summary>
    Function GALRAVAN_sGetDataBaseDirectory_App(ByRef sCapp As String) As String
        Dim sBaseApp As String
        Dim sDirectory As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sDirectory = sBaseApp & sCapp

        Return sDirectory

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41020", True)
    End Function

    ''' <summary>
    ''' Same folder as GALRAVAN_sGetBaseDirectory.
    ''' </summary>
    Function GALRAVAN_sGetCommonDirectory() As String
        Dim sBaseApp As String
        Dim sDirectory As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sDirectory = sBaseApp

        Return sDirectory

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41023", True)
    End Function

    ''' <summary>
    ''' Must run before GALRAVAN_sGetMsgRsc, which reads from the handle stored here.
    ''' </summary>
    Sub GALRAVAN_LoadResourceMessage()
        Dim sResourceFile As String 'File that apresent system messages
        Dim sBaseApp As String 'Base directory of everything programs
        Dim sApp As String 'Application version (AELE, APWR or AHID)

        On Error GoTo GALRAVAN_ShowError

        sResourceFile = "ApowerRSMsg.dll"
        sBaseApp = GetAppInstall()

        sApp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        Dim sFileResource As String

        sFileResource = sBaseApp & sResourceFile

        ' The file is mapped as a data file, so none of its code runs and the handle serves only
        ' resource lookups such as LoadString. The handle stays in lResourceMsg until
        ' GALRAVAN_FreeResourceMessage.
        lResourceMsg = LoadLibraryEx(GetAppInstall() & "GalravanRSMsg.dll", 0, LOAD_LIBRARY_AS_DATAFILE)

        If lResourceMsg = 0 Then
            ' Err.Raise sends control to the handler below with number -10, which falls under Case
            ' Else in GALRAVAN_ShowError. The message is shown and, since bExit is True,
            ' gbReadyToClose is set.
            Err.Raise(-10, , "Não foi possível ler o arquivo de mensagens!")
        End If

        Exit Sub

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41025", True)
    End Sub

    ''' <summary>
    ''' Releases the module loaded by GALRAVAN_LoadResourceMessage; a zero handle is skipped.
    ''' </summary>
    Sub GALRAVAN_FreeResourceMessage()
        On Error GoTo GALRAVAN_ShowError

        ' An Integer used as a condition is True when nonzero, so the call is skipped when no
        ' module was loaded or loading failed.
        If lResourceMsg Then
            FreeLibrary(lResourceMsg)
        End If

        Exit Sub

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41026", True)
    End Sub

    ''' <summary>
    ''' Looks up string iId in the module loaded by GALRAVAN_LoadResourceMessage. With no loaded module
    ''' or no such id, LoadString returns 0 and the result is "".
    ''' </summary>
    Function GALRAVAN_sGetMsgRsc(ByRef iId As Integer) As String
        Dim iSize As Short
        Dim sBuffer As String
        Dim iRet As Short

        On Error GoTo GALRAVAN_ShowError

        ' A string longer than 255 characters is cut, because LoadString keeps one of the 256
        ' places for the terminating null.
        iSize = 256
        sBuffer = Space(iSize)
        iRet = LoadString(lResourceMsg, iId, sBuffer, iSize)

        If iRet <> 0 Then
            ' Trim removes the space padding left in the buffer, and Mid then removes the last
            ' remaining character before the text is returned.
            GALRAVAN_sGetMsgRsc = Trim(sBuffer)
            Return Mid(GALRAVAN_sGetMsgRsc, 1, Len(GALRAVAN_sGetMsgRsc) - 1)
        End If

        Return ""

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41027", True)
    End Function

    ''' <summary>
    ''' Maps the product code to a display name. "AELE" and APWR share one name, AHID has its own,
    ''' and an unknown code gives "". Errors here do not request shutdown.
    ''' </summary>
    Function GALRAVAN_sGetApplicationName() As String
        Dim sBaseApp As String
        Dim sName As String = ""
        Dim sCapp As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sName = "Autopower"
        ElseIf sCapp = gsApwrApp Then
            sName = "Autopower"
        ElseIf sCapp = gsAhidApp Then
            sName = "Autohidro"
        End If

        Return sName

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41028", False)
    End Function

    ''' <summary>
    ''' Maps the product code to the .arx file named by gsAppArxAELE, gsAppArxAPWR or gsAppArxAHID.
    ''' Unlike the database getters, "AELE" and APWR get different files here.
    ''' </summary>
    Function GALRAVAN_sGetCurrentArxApp() As String
        Dim sBaseApp As String
        Dim sArx As String = ""
        Dim sCapp As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sArx = gsAppArxAELE
        ElseIf sCapp = gsApwrApp Then
            sArx = gsAppArxAPWR
        ElseIf sCapp = gsAhidApp Then
            sArx = gsAppArxAHID
        End If

        Return sArx

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41029", False)
    End Function

    ''' <summary>
    ''' Current project's product folder: install folder &amp; AENGEPROJ &amp; "\" &amp; code, with
    ''' no trailing backslash. Example: project "P1" under APWR gives "&lt;install&gt;\P1\APWR". The
    ''' result is typed Object, and callers in this module assign it to String through late binding.
    ''' </summary>
    Function GALRAVAN_sGetProjectAppDirectory() As Object
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sProject As String
        Dim sDirectory As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)
        sProject = Galravan_GetCfg("AppData", "AENGEPROJ", sBaseApp & gsDratevioCFG)
        sDirectory = sBaseApp & sProject & "\" & sCapp

        Return sDirectory

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41030", True)
    End Function

    ''' <summary>
    ''' Returns the AENGEDWG value of DrateVio.cfg as stored, with no folder added and no product
    ''' switch.
    ''' </summary>
    Function GALRAVAN_sGetCurrentDraw() As String
        Dim sBaseApp As String
        Dim sDraw As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sDraw = Galravan_GetCfg("AppData", "AENGEDWG", sBaseApp & gsDratevioCFG)

        Return sDraw

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41031", True)
    End Function

    ''' <summary>
    ''' Same arrow-key rule and error code as CancelaKeyUpDown.
    ''' </summary>
    Sub GALRAVAN_CancelKeyUpDown(ByRef KeyCode As Short, ByRef Shift As Short)
        On Error GoTo GALRAVAN_ShowError

        If (KeyCode = 37 Or KeyCode = 39 Or KeyCode = 38 Or KeyCode = 40) And Not (Shift = 4) Then
            KeyCode = 0
        End If

        Exit Sub

GALRAVAN_ShowError:
        KeyCode = 0
        GALRAVAN_ShowError(Err, "41008", False)
    End Sub

    ''' <summary>
    ''' Cuts OriginalStr at its first null character, for fixed buffers such as cFileName that
    ''' native calls fill. OriginalStr is ByRef and is shortened in place as well as returned.
    ''' Example: "abc" &amp; vbNullChar &amp; "xyz" gives "abc"; a string without nulls comes back
    ''' unchanged.
    ''' </summary>
    Private Function StripNulls(ByRef OriginalStr As String) As String
        On Error GoTo StripNulls_Error

        If InStr(OriginalStr, vbNullChar) > 0 Then
            OriginalStr = Mid(OriginalStr, 1, InStr(OriginalStr, vbNullChar) - 1)
        End If

        Return OriginalStr

' On error nothing is reported, and the function returns Nothing.
StripNulls_Error:
    End Function

    ''' <summary>
    ''' Fits a control's caption into iTam characters for display. Longer text is cut and ends in "
    ''' ...", with the full text moved to ToolTipText; shorter text clears the tooltip. Example:
    ''' iTam 10 and "Relatorio Geral" (15 characters) give "Relato ..." with the full text in the
    ''' tooltip.
    ''' </summary>
    Function GALRAVAN_AlteraString(ByRef vObject As Object, ByRef iTam As Short) As String
        Dim sString As String
        On Error GoTo L1
        ' The second On Error replaces the first, so a failure while reading Caption goes to L0.
        ' After that read, the handler is set back to L1.
        On Error GoTo L0
        sString = vObject.Caption

        ' Verifica tamanho da string
        On Error GoTo L1
        ' Equal length is not cut: a caption of exactly iTam characters is shown whole, with an
        ' empty tooltip.
        If Len(sString) > iTam Then

            ' coloca string completa no tooltip
            vObject.ToolTipText = sString

            ' Cut the string
            sString = Mid(sString, 1, iTam - 4)
            ' Together with the cut to iTam - 4, the four characters of " ..." make the result
            ' exactly iTam long. An iTam below 4 gives Mid a negative length, which raises an
            ' error and goes to L1.
            sString = sString & " ..."

        Else
            vObject.ToolTipText = ""
        End If

        Return sString

L0:
        'Se não tem Caption, tenta acessar o Text
        sString = vObject.Text
        ' Resume Next continues after the Caption read, so the Text value read here is the one
        ' measured and shortened.
        Resume Next

L1:
        GALRAVAN_ShowError(Err, "41032", False)
    End Function

    ''' <summary>
    ''' Reads the CONCESSIONARIA key from projeto.cfg in the folder given by
    ''' GALRAVAN_sGetProjectAppDirectory. "AELE" and APWR read it from the DIMENSIONAMENTO section
    ''' and AHID from GENERAL, so the two product families keep the value in different sections. An
    ''' unknown code returns "".
    ''' </summary>
    Function GALRAVAN_sGetCurrentConcessionaria() As String
        Dim sBaseApp As String
        Dim sProjectDir As String
        Dim sConcessionaria As String = ""
        Dim sCapp As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)
        sProjectDir = GALRAVAN_sGetProjectAppDirectory()

        If sCapp = "AELE" Then
            sConcessionaria = Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sProjectDir & "\projeto.cfg")
        ElseIf sCapp = gsApwrApp Then
            sConcessionaria = Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sProjectDir & "\projeto.cfg")
        ElseIf sCapp = gsAhidApp Then
            sConcessionaria = Galravan_GetCfg("GENERAL", "CONCESSIONARIA", sProjectDir & "\projeto.cfg")
        End If

        Return sConcessionaria

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41033", True)
    End Function

    ''' <summary>
    ''' Writes sCodCons to the same section and key that GALRAVAN_sGetCurrentConcessionaria reads,
    ''' so a value set here is read back there. An unknown code writes nothing and returns False.
    ''' </summary>
    Function GALRAVAN_bSetCurrentConcessionaria(ByRef sCodCons As String) As Boolean
        Dim bRet As Boolean
        Dim sBaseApp As String
        Dim sProjectDir As String
        Dim sCapp As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)
        sProjectDir = GALRAVAN_sGetProjectAppDirectory()

        If sCapp = "AELE" Then
            bRet = Galravan_SetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sCodCons, sProjectDir & "\projeto.cfg")
        ElseIf sCapp = gsApwrApp Then
            bRet = Galravan_SetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sCodCons, sProjectDir & "\projeto.cfg")
        ElseIf sCapp = gsAhidApp Then
            bRet = Galravan_SetCfg("GENERAL", "CONCESSIONARIA", sCodCons, sProjectDir & "\projeto.cfg")
        End If

        Return bRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41034", True)
    End Function

    ''' <summary>
    ''' sProjectDir is ByRef and gets "\" plus the product code appended, so the caller's variable
    ''' changes. For AHID this always returns "", while GALRAVAN_sGetCurrentConcessionaria reads AHID
    ''' from the GENERAL section.
    ''' </summary>
    Function GALRAVAN_sGetProjectConcessionaria(ByRef sProjectDir As String) As String
        Dim sBaseApp As String
        Dim sConcessionaria As String = ""
        Dim sCapp As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)
        sProjectDir = sProjectDir & "\" & sCapp

        If sCapp = "AELE" Then
            sConcessionaria = Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sProjectDir & "\projeto.cfg")
        ElseIf sCapp = gsApwrApp Then
            sConcessionaria = Galravan_GetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sProjectDir & "\projeto.cfg")
        ElseIf sCapp = gsAhidApp Then
            sConcessionaria = ""
        End If

        Return sConcessionaria

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41035", True)
    End Function

    ''' <summary>
    ''' The table-name getters follow one pattern: "AELE" and APWR share the AELE-prefixed table,
    ''' AHID uses the TOBJ-prefixed one, and an unknown code gives "". Here the names are AELEBASE
    ''' and TOBJBASE.
    ''' </summary>
    Function GALRAVAN_sGetBASETable() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "AELEBASE"
        ElseIf sCapp = gsApwrApp Then
            sRet = "AELEBASE"
        ElseIf sCapp = gsAhidApp Then
            sRet = "TOBJBASE"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41036", True)
    End Function

    ''' <summary>
    ''' The Query getters return SQL text for "AELE" but a saved query name for APWR and AHID, so
    ''' callers must accept either form. Here: "SELECT * FROM AELEBASE", "QryAELEBASE" or
    ''' "QryTOBJBASE".
    ''' </summary>
    Function GALRAVAN_sGetBASEQuery() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEBASE"
        ElseIf sCapp = gsApwrApp Then
            sRet = "QryAELEBASE"
        ElseIf sCapp = gsAhidApp Then
            sRet = "QryTOBJBASE"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41037", True)
    End Function

    ''' <summary>
    ''' For APWR and AHID the query returns rows with ID = iId plus default rows with ID 0 whose
    ''' code has no iId row, so a project row overrides the default row of the same code. Example
    ''' with iId 7: code A with ID 0 and ID 7 rows yields only its ID 7 row; code B with only an ID
    ''' 0 row yields that row. NOT ERASED then drops flagged rows from both groups. "AELE" gets the
    ''' whole table.
    ''' </summary>
    Function GALRAVAN_sGetBASEQuery_ID(ByRef iId As Short) As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEBASE"
        ElseIf sCapp = gsApwrApp Then
            ' iId is joined as its decimal text, so iId 7 produces "ID = 7" in both the outer
            ' filter and the subquery.
            sRet = "SELECT * From AELEBASE WHERE (ID = " & iId & " OR (ID = 0 AND CODELE NOT IN (SELECT CODELE FROM AELEBASE WHERE ID = " & iId & " ))) AND NOT ERASED"
        ElseIf sCapp = gsAhidApp Then
            sRet = "SELECT * From TOBJBASE WHERE (ID = " & iId & " OR (ID = 0 AND CODOBJ NOT IN (SELECT CODOBJ FROM TOBJBASE WHERE ID = " & iId & "))) AND NOT ERASED"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41038", True)
    End Function

    ''' <summary>
    ''' Gives AELEPVAL or TOBJPVAL, by the same product rule as the other table getters.
    ''' </summary>
    Function GALRAVAN_sGetPVALTable() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "AELEPVAL"
        ElseIf sCapp = gsApwrApp Then
            sRet = "AELEPVAL"
        ElseIf sCapp = gsAhidApp Then
            sRet = "TOBJPVAL"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41039", True)
    End Function

    ''' <summary>
    ''' Query counterpart of GALRAVAN_sGetPVALTable: SQL text for "AELE" and saved query names for
    ''' APWR and AHID.
    ''' </summary>
    Function GALRAVAN_sGetPVALQuery() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEPVAL"
        ElseIf sCapp = gsApwrApp Then
            sRet = "QryAELEPVAL"
        ElseIf sCapp = gsAhidApp Then
            sRet = "QryTOBJPVAL"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41040", True)
    End Function

    ''' <summary>
    ''' Same override rule as GALRAVAN_sGetBASEQuery_ID, but without the ERASED filter.
    ''' </summary>
    Function GALRAVAN_sGetPVALQuery_ID(ByRef iId As Short) As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEPVAL"
        ElseIf sCapp = gsApwrApp Then
            sRet = "SELECT * From AELEPVAL WHERE ID = " & iId & " OR (ID = 0 AND CODELE NOT IN (SELECT CODELE FROM AELEPVAL WHERE ID = " & iId & "))"
        ElseIf sCapp = gsAhidApp Then
            sRet = "SELECT * From TOBJPVAL WHERE ID = " & iId & " OR (ID = 0 AND CODOBJ NOT IN (SELECT CODOBJ FROM TOBJPVAL WHERE ID = " & iId & "))"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41041", True)
    End Function

    Function GALRAVAN_sGetBOMTable() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "AELEBOM"
        ElseIf sCapp = gsApwrApp Then
            sRet = "AELEBOM"
        ElseIf sCapp = gsAhidApp Then
            sRet = "TOBJBOM"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41042", True)
    End Function

    Function GALRAVAN_sGetBOMQuery() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEBOM"
        ElseIf sCapp = gsApwrApp Then
            sRet = "QryAELEBOM"
        ElseIf sCapp = gsAhidApp Then
            sRet = "QryTOBJBOM"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41043", True)
    End Function

    ''' <summary>
    ''' Unlike the BASE, PVAL, DUTOCON, UTIL and PCON variants, BOM rows are filtered by ID alone,
    ''' so no ID 0 default rows are merged in; iId 7 returns only rows with ID 7.
    ''' </summary>
    Function GALRAVAN_sGetBOMQuery_ID(ByRef iId As Short) As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEBOM"
        ElseIf sCapp = gsApwrApp Then
            sRet = "SELECT * From AELEBOM WHERE ID = " & iId
        ElseIf sCapp = gsAhidApp Then
            sRet = "SELECT * From TOBJBOM WHERE ID = " & iId
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41044", True)
    End Function

    ''' <summary>
    ''' AHID gets "" here and in the two DUTOCON query getters that follow, so callers must check
    ''' for "" before building SQL from the result.
    ''' </summary>
    Function GALRAVAN_sGetDUTOCONTable() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "AELEDUTOCON"
        ElseIf sCapp = gsApwrApp Then
            sRet = "AELEDUTOCON"
        ElseIf sCapp = gsAhidApp Then
            sRet = ""
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41045", True)
    End Function

    Function GALRAVAN_sGetDUTOCONQuery() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEDUTOCON"
        ElseIf sCapp = gsApwrApp Then
            sRet = "QryAELEDUTOCON"
        ElseIf sCapp = gsAhidApp Then
            sRet = ""
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41046", True)
    End Function

    Function GALRAVAN_sGetDUTOCONQuery_ID(ByRef iId As Short) As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEDUTOCON"
        ElseIf sCapp = gsApwrApp Then
            ' Same ID 0 override as GALRAVAN_sGetPVALQuery_ID, applied on the CODELE column.
            sRet = "SELECT * FROM AELEDUTOCON WHERE ID = " & iId & " OR (ID = 0 AND CODELE NOT IN (SELECT CODELE FROM AELEDUTOCON WHERE ID = " & iId & "))"
        ElseIf sCapp = gsAhidApp Then
            sRet = ""
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41047", True)
    End Function

    ''' <summary>
    ''' sClasPCon is appended to the table name for APWR and AHID, so each class has its own table:
    ''' class "01" gives "AELEPCON01" or "TOBJPCON01". "AELE" ignores the argument and gets
    ''' "AELEPCON".
    ''' </summary>
    Function GALRAVAN_sGetPCONTable(ByRef sClasPCon As String) As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "AELEPCON"
        ElseIf sCapp = gsApwrApp Then
            sRet = "AELEPCON" & sClasPCon
        ElseIf sCapp = gsAhidApp Then
            sRet = "TOBJPCON" & sClasPCon
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41048", True)
    End Function

    ''' <summary>
    ''' Same suffix rule as GALRAVAN_sGetPCONTable, applied to the saved query names, for example
    ''' "QryAELEPCON01".
    ''' </summary>
    Function GALRAVAN_sGetPCONQuery(ByRef sClasPCon As String) As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEPCON"
        ElseIf sCapp = gsApwrApp Then
            sRet = "QryAELEPCON" & sClasPCon
        ElseIf sCapp = gsAhidApp Then
            sRet = "QryTOBJPCON" & sClasPCon
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41049", True)
    End Function

    ''' <summary>
    ''' The suffixed table name appears twice, in the outer FROM and in the subquery, so both read
    ''' the same class table; the ID 0 override works as in the PVAL variant. Example: iId 3 and
    ''' class "01" select from AELEPCON01 the rows with ID 3, plus the ID 0 rows whose CODELE has no
    ''' ID 3 row.
    ''' </summary>
    Function GALRAVAN_sGetPCONQuery_ID(ByRef iId As Short, ByRef sClasPCon As String) As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEPCON"
        ElseIf sCapp = gsApwrApp Then
            sRet = "SELECT * FROM AELEPCON" & sClasPCon & " WHERE ID = " & iId & " OR (ID = 0 AND CODELE NOT IN (SELECT CODELE FROM AELEPCON" & sClasPCon & " WHERE ID = " & iId & "))"
        ElseIf sCapp = gsAhidApp Then
            sRet = "SELECT * FROM TOBJPCON" & sClasPCon & " WHERE ID = " & iId & " OR (ID = 0 AND CODOBJ NOT IN (SELECT CODOBJ FROM TOBJPCON" & sClasPCon & " WHERE ID = " & iId & "))"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41050", True)
    End Function

    ''' <summary>
    ''' Only "AELE" and APWR get a SOMA table name; AHID gets "" here and in both SOMA query
    ''' getters.
    ''' </summary>
    Function GALRAVAN_sGetSOMATable() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "AELESOMA"
        ElseIf sCapp = gsApwrApp Then
            sRet = "AELESOMA"
        ElseIf sCapp = gsAhidApp Then
            sRet = ""
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41051", True)
    End Function

    Function GALRAVAN_sGetSOMAQuery() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELESOMA"
        ElseIf sCapp = gsApwrApp Then
            sRet = "QryAELESOMA"
        ElseIf sCapp = gsAhidApp Then
            sRet = ""
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41052", True)
    End Function

    ''' <summary>
    ''' Plain ID filter, like the BOM variant; no ID 0 rows are added.
    ''' </summary>
    Function GALRAVAN_sGetSOMAQuery_ID(ByRef iId As Short) As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELESOMA"
        ElseIf sCapp = gsApwrApp Then
            sRet = "SELECT * FROM AELESOMA WHERE ID = " & iId
        ElseIf sCapp = gsAhidApp Then
            sRet = ""
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41053", True)
    End Function

    ''' <summary>
    ''' Gives AELEUSED or TOBJUSED by the usual product rule.
    ''' </summary>
    Function GALRAVAN_sGetUSEDTable() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "AELEUSED"
        ElseIf sCapp = gsApwrApp Then
            sRet = "AELEUSED"
        ElseIf sCapp = gsAhidApp Then
            sRet = "TOBJUSED"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41054", True)
    End Function

    Function GALRAVAN_sGetUSEDQuery() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEUSED"
        ElseIf sCapp = gsApwrApp Then
            sRet = "QryAELEUSED"
        ElseIf sCapp = gsAhidApp Then
            sRet = "QryTOBJUSED"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41055", True)
    End Function

    ''' <summary>
    ''' Plain ID filter with no ID 0 defaults, for both APWR and AHID.
    ''' </summary>
    Function GALRAVAN_sGetUSEDQuery_ID(ByRef iId As Short) As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEUSED"
        ElseIf sCapp = gsApwrApp Then
            sRet = "SELECT * From AELEUSED WHERE ID = " & iId
        ElseIf sCapp = gsAhidApp Then
            sRet = "SELECT * From TOBJUSED WHERE ID = " & iId
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41056", True)
    End Function

    ''' <summary>
    ''' AHID gets "" here and in both UTIL query getters.
    ''' </summary>
    Function GALRAVAN_sGetUTILTable() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "AELEUTIL"
        ElseIf sCapp = gsApwrApp Then
            sRet = "AELEUTIL"
        ElseIf sCapp = gsAhidApp Then
            sRet = ""
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41057", True)
    End Function

    Function GALRAVAN_sGetUTILQuery() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEUTIL"
        ElseIf sCapp = gsApwrApp Then
            sRet = "QryAELEUTIL"
        ElseIf sCapp = gsAhidApp Then
            sRet = ""
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41058", True)
    End Function

    ''' <summary>
    ''' APWR uses the ID 0 override on CODELE, AHID gets "", and "AELE" gets the whole table.
    ''' </summary>
    Function GALRAVAN_sGetUTILQuery_ID(ByRef iId As Short) As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEUTIL"
        ElseIf sCapp = gsApwrApp Then
            sRet = "SELECT * From AELEUTIL WHERE ID = " & iId & " OR (ID = 0 AND CODELE NOT IN (SELECT CODELE FROM AELEUTIL WHERE ID = " & iId & "))"
        ElseIf sCapp = gsAhidApp Then
            sRet = ""
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41059", True)
    End Function

    ''' <summary>
    ''' AHID gets "" here and in both CIR query getters.
    ''' </summary>
    Function GALRAVAN_sGetCIRTable() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "AELECIR"
        ElseIf sCapp = gsApwrApp Then
            sRet = "AELECIR"
        ElseIf sCapp = gsAhidApp Then
            sRet = ""
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41060", True)
    End Function

    Function GALRAVAN_sGetCIRQuery() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELECIR"
        ElseIf sCapp = gsApwrApp Then
            sRet = "QryAELECIR"
        ElseIf sCapp = gsAhidApp Then
            sRet = ""
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41061", True)
    End Function

    ''' <summary>
    ''' For APWR this is a plain ID filter with no ID 0 defaults.
    ''' </summary>
    Function GALRAVAN_sGetCIRQuery_ID(ByRef iId As Short) As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELECIR"
        ElseIf sCapp = gsApwrApp Then
            sRet = "SELECT * FROM AELECIR WHERE ID = " & iId
        ElseIf sCapp = gsAhidApp Then
            sRet = ""
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41062", True)
    End Function

    ''' <summary>
    ''' Gives AELECONJ or TOBJCONJ by the usual product rule.
    ''' </summary>
    Function GALRAVAN_sGetCONJTable() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "AELECONJ"
        ElseIf sCapp = gsApwrApp Then
            sRet = "AELECONJ"
        ElseIf sCapp = gsAhidApp Then
            sRet = "TOBJCONJ"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41063", True)
    End Function

    ''' <summary>
    ''' SQL text for "AELE"; saved query names QryAELECONJ or QryTOBJCONJ for the other two codes.
    ''' </summary>
    Function GALRAVAN_sGetCONJQuery() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELECONJ"
        ElseIf sCapp = gsApwrApp Then
            sRet = "QryAELECONJ"
        ElseIf sCapp = gsAhidApp Then
            sRet = "QryTOBJCONJ"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41064", True)
    End Function

    ''' <summary>
    ''' Gives AELEINSU or TOBJINSU by the usual product rule.
    ''' </summary>
    Function GALRAVAN_sGetINSUTable() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "AELEINSU"
        ElseIf sCapp = gsApwrApp Then
            sRet = "AELEINSU"
        ElseIf sCapp = gsAhidApp Then
            sRet = "TOBJINSU"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41065", True)
    End Function

    Function GALRAVAN_sGetINSUQuery() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEINSU"
        ElseIf sCapp = gsApwrApp Then
            sRet = "QryAELEINSU"
        ElseIf sCapp = gsAhidApp Then
            sRet = "QryTOBJINSU"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41066", True)
    End Function

    ''' <summary>
    ''' Gives AELEUNIT or TOBJUNIT by the usual product rule.
    ''' </summary>
    Function GALRAVAN_sGetUNITTable() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "AELEUNIT"
        ElseIf sCapp = gsApwrApp Then
            sRet = "AELEUNIT"
        ElseIf sCapp = gsAhidApp Then
            sRet = "TOBJUNIT"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41067", True)
    End Function

    Function GALRAVAN_sGetUNITQuery() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEUNIT"
        ElseIf sCapp = gsApwrApp Then
            sRet = "QryAELEUNIT"
        ElseIf sCapp = gsAhidApp Then
            sRet = "QryTOBJUNIT"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41068", True)
    End Function

    ''' <summary>
    ''' AHID gets "" for CEBR, so callers must handle an empty table name.
    ''' </summary>
    Function GALRAVAN_sGetCEBRTable() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "AELECEBR"
        ElseIf sCapp = gsApwrApp Then
            sRet = "AELECEBR"
        ElseIf sCapp = gsAhidApp Then
            sRet = ""
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41069", True)
    End Function

    ''' <summary>
    ''' AHID gets "" for CONS, as it does for CEBR.
    ''' </summary>
    Function GALRAVAN_sGetCONSTable() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "AELECONS"
        ElseIf sCapp = gsApwrApp Then
            sRet = "AELECONS"
        ElseIf sCapp = gsAhidApp Then
            sRet = ""
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41070", True)
    End Function

    ''' <summary>
    ''' Here the product rule is reversed: "AELE" gets "", while APWR and AHID share the same
    ''' TACTUALPROJECT table.
    ''' </summary>
    Function GALRAVAN_sGetACTUALPROJECTTable() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = ""
        ElseIf sCapp = gsApwrApp Then
            sRet = "TACTUALPROJECT"
        ElseIf sCapp = gsAhidApp Then
            sRet = "TACTUALPROJECT"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41071", True)
    End Function

    ''' <summary>
    ''' AHID reads QryTOBJBASE_VIEW here, not the QryTOBJBASE returned by GALRAVAN_sGetBASEQuery.
    ''' </summary>
    Function GALRAVAN_sGetDWGQuery() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "SELECT * FROM AELEBASE"
        ElseIf sCapp = gsApwrApp Then
            sRet = "QryAELEBASE"
        ElseIf sCapp = gsAhidApp Then
            sRet = "QryTOBJBASE_VIEW"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41072", True)
    End Function

    ''' <summary>
    ''' Column names differ by product family: ELELEG for "AELE" and APWR, and OBJLEG for AHID.
    ''' </summary>
    Function GALRAVAN_sGetLEGBASEField() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "ELELEG"
        ElseIf sCapp = gsApwrApp Then
            sRet = "ELELEG"
        ElseIf sCapp = gsAhidApp Then
            sRet = "OBJLEG"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41073", True)
    End Function

    ''' <summary>
    ''' Gives CODELE or CODOBJ, the same code columns the _ID queries above use to match ID 0
    ''' defaults, so a caller building its own filter can stay consistent with them.
    ''' </summary>
    Function GALRAVAN_sGetCODBASEField() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "CODELE"
        ElseIf sCapp = gsApwrApp Then
            sRet = "CODELE"
        ElseIf sCapp = gsAhidApp Then
            sRet = "CODOBJ"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41074", True)
    End Function

    ''' <summary>
    ''' Returns a fixed class code as text for each product; keeping it a String preserves the
    ''' leading zeros of the "AELE" and APWR value.
    ''' </summary>
    Function GALRAVAN_sGetSELOCodClas() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "0039"
        ElseIf sCapp = gsApwrApp Then
            sRet = "0039"
        ElseIf sCapp = gsAhidApp Then
            sRet = "1580"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41075", True)
    End Function

    ''' <summary>
    ''' The version text is fixed per product code here rather than read from a file. "AELE" and
    ''' APWR, which share database names and tables, still report different values.
    ''' </summary>
    Function GALRAVAN_sGetCurrentVersion() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "2.0"
        ElseIf sCapp = gsApwrApp Then
            sRet = "3.0"
        ElseIf sCapp = gsAhidApp Then
            sRet = "1.0"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41077", True)
    End Function

    ''' <summary>
    ''' Returns the AENGEPROJID value of DrateVio.cfg as stored, or "" when the key is absent.
    ''' </summary>
    Function GALRAVAN_sGetProjectID() As String
        Dim sBaseApp As String
        Dim sProjectID As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sProjectID = Galravan_GetCfg("AppData", "AENGEPROJID", sBaseApp & gsDratevioCFG)

        Return sProjectID

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41078", True)
    End Function

    ''' <summary>
    ''' GALRAVAN_sGetCAppStringApwr10 and GALRAVAN_sGetCAppStringApwr20 both return "AELE"; only the
    ''' Apwr30 variant returns gsApwrApp. These are the values the getters compare AENGECAPP with.
    ''' </summary>
    Function GALRAVAN_sGetCAppStringApwr10() As String
        Dim sCapp As String

        On Error GoTo GALRAVAN_ShowError

        sCapp = "AELE"

        Return sCapp

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41079", True)
    End Function

    Function GALRAVAN_sGetCAppStringApwr20() As String
        Dim sCapp As String

        On Error GoTo GALRAVAN_ShowError

        sCapp = "AELE"

        Return sCapp

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41080", True)
    End Function

    Function GALRAVAN_sGetCAppStringApwr30() As String
        Dim sCapp As String

        On Error GoTo GALRAVAN_ShowError

        sCapp = gsApwrApp

        Return sCapp

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41081", True)
    End Function

    ''' <summary>
    ''' Returns gsAhidApp, the value that the AHID branches of the product getters compare against.
    ''' </summary>
    Function GALRAVAN_sGetCAppStringAhid10() As String
        Dim sCapp As String

        On Error GoTo GALRAVAN_ShowError

        sCapp = gsAhidApp

        Return sCapp

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41082", True)
    End Function

    ''' <summary>
    ''' Removes items from the form's system menu by position, one flag per position: bRestore 0,
    ''' bMove 1, bSize 2, bMinimize 3, bMaximize 4, bSeperator 5 and bClose 6. GetSystemMenu with 0
    ''' returns the form's own copy of the menu for editing.
    ''' </summary>
    Sub GALRAVAN_RemoveMenus(ByRef frm As System.Windows.Forms.Form, ByRef bRestore As Boolean, ByRef bMove As Boolean, ByRef bSize As Boolean, ByRef bMinimize As Boolean, ByRef bMaximize As Boolean, ByRef bSeperator As Boolean, ByRef bClose As Boolean)
        Dim hSysMenu As Integer

        On Error GoTo GALRAVAN_ShowError

        hSysMenu = GetSystemMenu(frm.Handle.ToInt32(), 0)

        ' Deletions run from the highest position down, so each removal leaves the lower positions
        ' in place. Deleting position 1 first would move the item at 6 to 5, and the later delete
        ' at 6 would miss it.
        If bClose Then DeleteMenu(hSysMenu, 6, MF_BYPOSITION)
        If bSeperator Then DeleteMenu(hSysMenu, 5, MF_BYPOSITION)
        If bMaximize Then DeleteMenu(hSysMenu, 4, MF_BYPOSITION)
        If bMinimize Then DeleteMenu(hSysMenu, 3, MF_BYPOSITION)
        If bSize Then DeleteMenu(hSysMenu, 2, MF_BYPOSITION)
        If bMove Then DeleteMenu(hSysMenu, 1, MF_BYPOSITION)
        If bRestore Then DeleteMenu(hSysMenu, 0, MF_BYPOSITION)

        Exit Sub

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41083", False)
    End Sub

    ''' <summary>
    ''' Returns the AENGEWEBSITE key of the Web section. Errors are reported without requesting
    ''' shutdown.
    ''' </summary>
    Function GALRAVAN_sGetWebSite() As String
        Dim sBaseApp As String
        Dim sWebSite As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sWebSite = Galravan_GetCfg("Web", "AENGEWEBSITE", sBaseApp & gsDratevioCFG)

        Return sWebSite

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41084", False)
    End Function

    ''' <summary>
    ''' Writes the site to the same key GALRAVAN_sGetWebSite reads and returns Galravan_SetCfg's
    ''' success flag.
    ''' </summary>
    Function GALRAVAN_bSetWebSite(ByRef sWebSite As String) As Boolean
        Dim sBaseApp As String
        Dim bRet As Boolean

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        bRet = Galravan_SetCfg("Web", "AENGEWEBSITE", sWebSite, sBaseApp & gsDratevioCFG)

        Return bRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "41085", False)
    End Function

    ''' <summary>
    ''' Reads the VERSION key from the product's own cfg file in &lt;install&gt;\&lt;code&gt;\:
    ''' apower.cfg for APWR and ahid.cfg for AHID. "AELE" and unknown codes get "".
    ''' GALRAVAN_sGetLayerValidCaracters chooses its rule from this value.
    ''' </summary>
    Function GALRAVAN_sGetAcadVersion() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sVersion As String = ""
        Dim sAppDir As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)
        sAppDir = sBaseApp & sCapp

        If sCapp = gsApwrApp Then
            sVersion = Galravan_GetCfg("AUTOCAD", "VERSION", sAppDir & "\apower.cfg")
        ElseIf sCapp = gsAhidApp Then
            sVersion = Galravan_GetCfg("AUTOCAD", "VERSION", sAppDir & "\ahid.cfg")
        End If

        Return sVersion

GALRAVAN_ShowError:
        ' Errors here are reported with an empty code and do not request shutdown; the function
        ' then returns Nothing.
        GALRAVAN_ShowError(Err, "", False)
    End Function

    ''' <summary>
    ''' File name only, without a folder; join it with GALRAVAN_sGetDataBaseDirectory and "\". AELE
    ''' gets "".
    ''' </summary>
    Function Galravan_GetCfgFile() As String
        Dim sBaseApp As String
        Dim sCapp As String

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = gsApwrApp Then
            Return gsApwrCfgFile
        End If

        If sCapp = gsAhidApp Then
            Return gsAhidCfgFile
        End If

        Return ""

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "", False)
    End Function

    ''' <summary>
    ''' KeyPress check for layer names. Backspace (8) is always valid. When GALRAVAN_sGetAcadVersion
    ''' returns exactly "14" a whitelist applies; otherwise a blacklist applies. And binds tighter
    ''' than Or, so each "a And b" pair is one range.
    ''' </summary>
    Function GALRAVAN_sGetLayerValidCaracters(ByVal KeyAscii As Short) As Boolean
        Dim sVersion As String
        Dim bValid As Boolean

        On Error GoTo GALRAVAN_ShowError

        ' The version is read from the cfg files again on each call.
        sVersion = GALRAVAN_sGetAcadVersion()
        bValid = True

        If Not (KeyAscii = 8) Then
            If sVersion = "14" Then
                ' Whitelist: only $ (36), - (45), the digits 48 to 57, A to Z (65 to 90), _ (95)
                ' and a to z (97 to 122) stay valid. Example: '#' (35) is below 36 and '.' (46)
                ' lies between 45 and 48, so both are refused, while '_' passes.
                If KeyAscii = 32 Or KeyAscii < 36 Or KeyAscii > 36 And KeyAscii < 45 Or KeyAscii > 45 And KeyAscii < 48 Or KeyAscii > 57 And KeyAscii < 65 Or KeyAscii > 90 And KeyAscii < 95 Or KeyAscii > 90 And KeyAscii < 95 Or KeyAscii > 95 And KeyAscii < 97 Or KeyAscii > 122 Then
                    bValid = False
                End If
            Else
                ' Blacklist: < > / \ " : ? * | , = and ' are refused (codes 60, 62, 47, 92, 34,
                ' 58, 63, 42, 124, 44, 61 and 39). Every other key passes, including space.
                If KeyAscii = 60 Or KeyAscii = 62 Or KeyAscii = 47 Or KeyAscii = 92 Or KeyAscii = 34 Or KeyAscii = 58 Or KeyAscii = 63 Or KeyAscii = 42 Or KeyAscii = 124 Or KeyAscii = 44 Or KeyAscii = 61 Or KeyAscii = 39 Then
                    bValid = False
                End If
            End If
        End If

        Return bValid

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "", False)
    End Function

    ''' <summary>
    ''' Gives AELECLAS or TOBJCLAS. This getter reports errors with an empty code but still requests
    ''' shutdown.
    ''' </summary>
    Function GALRAVAN_sGetCLASTable() As String
        Dim sBaseApp As String
        Dim sCapp As String
        Dim sRet As String = ""

        On Error GoTo GALRAVAN_ShowError

        sBaseApp = GALRAVAN_sGetInstallationDirectory()
        sCapp = Galravan_GetCfg("AppData", "AENGECAPP", sBaseApp & gsDratevioCFG)

        If sCapp = "AELE" Then
            sRet = "AELECLAS"
        ElseIf sCapp = gsApwrApp Then
            sRet = "AELECLAS"
        ElseIf sCapp = gsAhidApp Then
            sRet = "TOBJCLAS"
        End If

        Return sRet

GALRAVAN_ShowError:
        GALRAVAN_ShowError(Err, "", True)
    End Function

    ''' <summary>
    ''' Installation folder with a trailing backslash always present, so file names can be appended
    ''' directly. Example: a folder "...\Bin" becomes "...\Bin\", then "...\Bin\DrateVio.cfg".
    ''' </summary>
    Function GetAppInstall() As String
        ' sPath is an Object, so Right and & work on it through late binding, which Option Strict
        ' Off allows.
        Dim sPath As Object

        On Error Resume Next

        sPath = My.Application.Info.DirectoryPath

        If Right(sPath, 1) <> "\" Then
            sPath = sPath & "\"
        End If

        Return sPath
    End Function

End Module
