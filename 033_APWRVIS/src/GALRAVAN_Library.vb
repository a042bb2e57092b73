' Works out folders, file names, database table and query names, SQL text and field names for the
' product code stored under [AppData] AENGECAPP in DrateVio.cfg. It also provides INI reading and
' writing, error display, message resources, file search and small form helpers. Most functions
' take the folder from GALRAVAN_sGetInstallationDirectory, read the code through GALRAVAN_sGetCfg
' and choose a result by comparing it with "AELE", "APWR" or "AHID". Option Compare Text makes
' those comparisons ignore case, so "ahid" matches too. No config value is cached, so every call
' reads the file again. Errors go to GALRAVAN_ShowError with a five-digit code and an exit flag,
' and the message DLL must be loaded before GALRAVAN_sGetMsgRsc and freed afterwards.
Option Compare Text
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility

Module GALRAVAN_Library

    ''' <summary>
    ''' Five 32-bit Integer fields in declaration order, 20 bytes in all.
    ''' </summary>
    Public Structure PicBmp
        Dim Size As Integer
        Dim Type As Integer
        Dim hBmp As Integer
        Dim hPal As Integer
        Dim Reserved As Integer
    End Structure

    ''' <summary>
    ''' Data1, Data2, Data3 and the eight bytes of Data4 make up the 16-byte GUID layout.
    ''' </summary>
    Public Structure GUID
        Public Data1 As Integer
        Public Data2 As Short
        Public Data3 As Short
        ''' <summary>
        ''' VBFixedArray(7) gives bounds 0 to 7, which is eight bytes, but a structure does not
        ''' allocate the array. Data4 stays Nothing until Initialize runs.
        ''' </summary>
        <VBFixedArray(7)> Public Data4() As Byte

        ''' <summary>
        ''' Call this on each new GUID value before Data4 is written. ReDim Data4(7) creates the
        ''' eight-element array.
        ''' </summary>
        Public Sub Initialize()
            ReDim Data4(7)
        End Sub
    End Structure

    Public Structure FILETIME        ' 8 Bytes
        Dim dwLowDateTime As Integer    ' 4 Bytes
        Dim dwHighDateTime As Integer   ' 4 Bytes
    End Structure

    ''' <summary>
    ''' Matches the Win32 find-data record that FindFirstFile and FindNextFile fill. Field order and
    ''' the fixed array sizes set the marshaled layout, so none of them may be reordered or resized.
    ''' </summary>
    Public Structure WIN32_FIND_DATA
        Dim dwFileAttributes As Integer
        Dim ftCreationTime As FILETIME
        Dim ftLastAccessTime As FILETIME
        Dim ftLastWriteTime As FILETIME
        ''' <summary>
        ''' The file size arrives in high and low 32-bit halves. The search functions rebuild it as
        ''' high * 4294967296 + low.
        ''' </summary>
        Dim nFileSizeHigh As Integer
        Dim nFileSizeLow As Integer
        Dim dwReserved0 As Integer
        Dim dwReserved1 As Integer
        ''' <summary>
        ''' SizeConst MAX_PATH makes the marshaler copy exactly 260 characters. The name ends at the
        ''' first Chr(0), and StripNulls cuts there.
        ''' </summary>
        <VBFixedString(MAX_PATH), MarshalAs(UnmanagedType.ByValArray, SizeConst:=MAX_PATH)> Public cFileName() As Char
        <VBFixedString(14), MarshalAs(UnmanagedType.ByValArray, SizeConst:=14)> Public cAlternate() As Char
    End Structure

    ''' <summary>
    ''' Window handles are passed as 32-bit Integer. The aliases ending in A call the ANSI variants,
    ''' so strings cross as ANSI text.
    ''' </summary>
    Declare Function SetFocusAPI Lib "user32" Alias "SetFocus" (ByVal hWnd As Integer) As Integer
    Declare Function GetWindow Lib "user32" (ByVal hWnd As Integer, ByVal wCmd As Integer) As Integer
    Declare Function GetDesktopWindow Lib "user32" () As Integer
    Declare Function GetWindowLW Lib "user32" Alias "GetWindowLongA" (ByVal hWnd As Integer, ByVal nIndex As Integer) As Integer
    Declare Function GetParent Lib "user32" (ByVal hWnd As Integer) As Integer
    Declare Function GetClassName Lib "user32" Alias "GetClassNameA" (ByVal hWnd As Integer, ByVal lpClassName As String, ByVal nMaxCount As Integer) As Integer
    Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hWnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
    Declare Function GetWindowTextLength Lib "user32" Alias "GetWindowTextLengthA" (ByVal hWnd As Integer) As Integer
    Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String, ByVal cchData As Integer) As Integer
    Declare Function GetUserDefaultLCID Lib "kernel32" () As Integer
    ''' <summary>
    ''' LCType value for asking GetLocaleInfo for the decimal separator of a locale, such as the one
    ''' GetUserDefaultLCID returns.
    ''' </summary>
    Public Const LOCALE_SDECIMAL As Integer = &HE
    Public Const LOAD_LIBRARY_AS_DATAFILE As Integer = &H2

    ''' <summary>
    ''' File names that are appended to the installation or project folder. DrateVio.cfg holds the
    ''' AppData and Web keys read throughout the module.
    ''' </summary>
    Public Const gsDratevioCFG As String = "DrateVio.cfg"
    Public Const gsProjetoCFG As String = "projeto.cfg"
    Public Const gsArquivoBDGalravan As String = "GalraVan.mdb"
    Public Const gsArquivoBDGalravan_P As String = "GALRAVAN"
    Public Const gsAppArxAELE As String = "Dratevio.arx"
    Public Const gsAppArxAHID As String = "AHIDapp30.arx"
    ''' <summary>
    ''' Product codes compared with the AENGECAPP value. "AELE" is compared as a literal instead.
    ''' </summary>
    Public Const gsAHIDApp As String = "AHID"
    Public Const gsApwrApp As String = "APWR"
    Public Const gsAHIDCfgFile As String = "AHID.cfg"

    ''' <summary>
    ''' Makes DeleteMenu in GALRAVAN_RemoveMenus treat its second argument as a zero-based position
    ''' rather than a command ID.
    ''' </summary>
    Const MF_BYPOSITION As Integer = &H400
    ''' <summary>
    ''' MsgBox style flags and the button codes MsgBox returns. They carry the Win32 MessageBox
    ''' values.
    ''' </summary>
    Public Const MB_OK As Short = &H0
    Public Const MB_OKCANCEL As Short = &H1
    Public Const MB_ABORTRETRYIGNORE As Short = &H2
    Public Const MB_YESNOCANCEL As Short = &H3
    Public Const MB_YESNO As Short = &H4
    Public Const MB_RETRYCANCEL As Short = &H5
    Public Const MB_ICONSTOP As Short = &H10
    Public Const MB_ICONQUESTION As Short = &H20
    Public Const MB_ICONEXCLAMATION As Short = &H30
    Public Const MB_ICONINFORMATION As Short = &H40
    Public Const IDOK As Short = 1
    Public Const IDCANCEL As Short = 2
    Public Const IDABORT As Short = 3
    Public Const IDRETRY As Short = 4
    Public Const IDIGNORE As Short = 5
    Public Const IDYES As Short = 6
    Public Const IDNO As Short = 7
    Public Const MB_APPLICATIONMODAL As Short = &H0
    Public Const MB_SYSTEMMODAL As Short = &H1000

    ''' <summary>
    ''' Index for reading a control ID with GetWindowLong, plus the GetWindow commands for the first
    ''' window, the next sibling and the first child.
    ''' </summary>
    Public Const GWL_ID As Short = (-12)
    Public Const GW_HWNDNEXT As Short = 2
    Public Const GW_HWNDFIRST As Short = 0
    Public Const GW_CHILD As Short = 5

    ''' <summary>
    ''' Set to True by GALRAVAN_ShowError when an error is passed with bExit True. Nothing in this
    ''' module reads or resets it.
    ''' </summary>
    Public gbReadyToClose As Boolean

    ''' <summary>
    ''' MAX_PATH sizes cFileName. INVALID_HANDLE_VALUE is -1, which FindFirstFile returns when
    ''' nothing matches. Declared as Short, it widens to -1 when compared with the Integer handle.
    ''' </summary>
    Const MAX_PATH As Short = 260
    Const MAXDWORD As Integer = &HFFFF
    Const INVALID_HANDLE_VALUE As Short = ((-1))
    ''' <summary>
    ''' Attribute bit values. Only FILE_ATTRIBUTE_DIRECTORY (16) is tested, by masking the
    ''' GetFileAttributes result in FindAllFilesAPI.
    ''' </summary>
    Const FILE_ATTRIBUTE_ARCHIVE As Integer = 32
    Const FILE_ATTRIBUTE_DIRECTORY As Integer = 16
    Const FILE_ATTRIBUTE_HIDDEN As Integer = 2
    Const FILE_ATTRIBUTE_NORMAL As Integer = 128
    Const FILE_ATTRIBUTE_READONLY As Integer = 1
    Const FILE_ATTRIBUTE_SYSTEM As Integer = 4
    Const FILE_ATTRIBUTE_TEMPORARY As Integer = 256

    ''' <summary>
    ''' A nonzero bFailIfExists makes the copy fail when the target already exists. Zero lets the
    ''' copy overwrite it.
    ''' </summary>
    Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Integer) As Integer



    Public gsAppArxAPWR As String
    Public giReturnDoModal_Class As Short
    ''' <summary>
    ''' Module handle of the message DLL; it is 0 until GALRAVAN_LoadResourceMessage succeeds.
    ''' </summary>
    Private lResourceMsg As Integer

    ''' <summary>
    ''' Cuts the last four characters from the executable folder, or five when the path ends in a
    ''' backslash. "C:\Sis\bin" (8 characters) keeps 4 and gives "C:\Sis". "C:\Sis\bin\" (9
    ''' characters) also gives "C:\Sis". The result has no trailing backslash.
    ''' </summary>
    Public Function DiretorioARQUIVOS() As String

        ' A path shorter than the cut makes Mid fail. Resume Next then leaves the result
        ' unassigned.
        On Error Resume Next
        If Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            DiretorioARQUIVOS = Mid(My.Application.Info.DirectoryPath, 1, Len(My.Application.Info.DirectoryPath) - 5)
        Else
            DiretorioARQUIVOS = Mid(My.Application.Info.DirectoryPath, 1, Len(My.Application.Info.DirectoryPath) - 4)

        End If
    End Function

    Public Function GALRAVAN_sGetInstallationDirectory() As String

        Dim sPath As String
        Dim iPointer As Short
        Dim sBuffer As New VB6.FixedLengthString(1)
        Dim sString As String

        ' The installation folder is what GetAppInstall returns and ends in a backslash. Callers
        ' append gsDratevioCFG and folder names to it without a separator.
        GALRAVAN_sGetInstallationDirectory = GetAppInstall()
        Exit Function
        On Error GoTo L1

        sPath = LCase(My.Application.Info.DirectoryPath)
        iPointer = Len(sPath)
        sBuffer.Value = Mid(sPath, iPointer, 1)
        If sBuffer.Value = "\" Then
            iPointer = iPointer - 1
            sBuffer.Value = Mid(sPath, iPointer, 1)
            sPath = Mid(sPath, 1, iPointer)
        End If
        sString = ""
        Do While sString <> "AELE" And iPointer > 0
            sBuffer.Value = Mid(sPath, iPointer, 1)
            sString = sBuffer.Value & sString
            iPointer = iPointer - 1
        Loop
        If iPointer = 0 Then
            iPointer = Len(sPath)
            sString = ""
            Do While sString <> gsAHIDApp And iPointer > 0
                sBuffer.Value = Mid(sPath, iPointer, 1)
                sString = sBuffer.Value & sString
                iPointer = iPointer - 1
            Loop
            If iPointer = 0 Then
                iPointer = Len(sPath)
                sString = ""
                Do While sString <> gsAHIDApp And iPointer > 0
                    sBuffer.Value = Mid(sPath, iPointer, 1)
                    sString = sBuffer.Value & sString
                    iPointer = iPointer - 1
                Loop
                If iPointer = 0 Then
                    iPointer = Len(sPath)
                    sString = ""
                    Do While sString <> "COM"
                        sBuffer.Value = Mid(sPath, iPointer, 1)
                        sString = sBuffer.Value & sString
                        iPointer = iPointer - 1
                    Loop
                End If
            End If
        End If
        sString = Mid(sPath, 1, iPointer)
        GALRAVAN_sGetInstallationDirectory = sString
        Exit Function
L1:
        GALRAVAN_ShowError(Err, "41010", True)
        ' ERRO
        Resume Next
    End Function

    ''' <summary>
    ''' Maps the active product code to a database file: "AELE" and "APWR" both give "APower.mdb",
    ''' "AHID" gives "AHid.mdb". Because of Option Compare Text, "aele" matches as well.
    ''' </summary>
    Public Function GALRAVAN_sGetCurrentDataBaseApp() As String

        Dim sCurrApp As String
        Dim sDatabase As String

        On Error GoTo L0

        GALRAVAN_sGetCurrentDataBaseApp = ""
        sDatabase = ""
        ' The AENGECAPP key of DrateVio.cfg names the active product. It is read again on every
        ' call, so a change to the file takes effect at once. An empty or unknown value returns
        ' "". The table, query and field functions below follow the same rule.
        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then ' AUTOPOWER
            sDatabase = "APower.mdb"
        ElseIf sCurrApp = gsApwrApp Then ' AUTOPOWER 3.0
            sDatabase = "APower.mdb"
        ElseIf sCurrApp = gsAHIDApp Then ' AUTOHIDRO
            sDatabase = "AHid.mdb"
        End If

        GALRAVAN_sGetCurrentDataBaseApp = sDatabase

        Exit Function
L0:
        ' Shows code 41011 with exit requested. The function then returns the "" assigned at its
        ' start.
        GALRAVAN_ShowError(Err, "41011", True)
    End Function

    ''' <summary>
    ''' Maps a product code supplied by the caller instead of reading DrateVio.cfg. An unknown code
    ''' returns "".
    ''' </summary>
    Public Function GALRAVAN_sGetDataBase_App(ByRef sCapp As String) As String

        ' Both "AELE" and "AHID" map to "APower.mdb" here. sCapp is ByRef but is only read.
        Dim sDatabase As String

        On Error GoTo L0

        GALRAVAN_sGetDataBase_App = ""
        sDatabase = ""
        If sCapp = "AELE" Then ' AUTOPOWER
            sDatabase = "APower.mdb"
        ElseIf sCapp = gsAHIDApp Then ' AUTOPOWER 3.0
            sDatabase = "APower.mdb"
        ElseIf sCapp = gsAHIDApp Then ' AUTOHIDRO
            sDatabase = "AHid.mdb"
        End If

        GALRAVAN_sGetDataBase_App = sDatabase

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41012", True)
    End Function

    ''' <summary>
    ''' Uses the same code source as GALRAVAN_sGetCurrentDataBaseApp, with backup file names. "AELE"
    ''' and "AHID" both give "APowerBKP.mdb". Every other code, "APWR" included, gives "".
    ''' </summary>
    Public Function GALRAVAN_sGetCurrentDataBaseBACKUPApp() As String

        Dim sCurrApp As String
        Dim sDatabase As String

        On Error GoTo L0

        GALRAVAN_sGetCurrentDataBaseBACKUPApp = ""
        sDatabase = ""
        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then ' AUTOPOWER
            sDatabase = "APowerBKP.mdb"
        ElseIf sCurrApp = gsAHIDApp Then ' AUTOPOWER 3.0
            sDatabase = "APowerBKP.mdb"
        ElseIf sCurrApp = gsAHIDApp Then ' AUTOHIDRO
            sDatabase = "AHidBKP.mdb"
        End If

        GALRAVAN_sGetCurrentDataBaseBACKUPApp = sDatabase

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41013", True)
    End Function

    ''' <summary>
    ''' Returns a fixed name that does not depend on AENGECAPP.
    ''' </summary>
    Public Function GALRAVAN_sGetGALRAVANDataBaseBACKUP() As String

        On Error GoTo L0

        GALRAVAN_sGetGALRAVANDataBaseBACKUP = "GalravanBKP.mdb"

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41014", True)
    End Function

    ''' <summary>
    ''' Builds "description (number) - ourcode" from the object passed in, then acts on the error
    ''' number. 3051 shows a file-already-open text. 3426 and 524 show nothing and clear the exit
    ''' request. Every other number shows the built text. If bExit is still True it shows a closing
    ''' notice and sets gbReadyToClose, but nothing here ends the program. With no return type
    ''' declared, it returns True as Object.
    ''' </summary>
    Public Function GALRAVAN_ShowError(ByRef vError As Object, ByRef sOurErrorNumber As String, ByRef bExit As Boolean)

        Dim iStyle As Short, sHint As String, sTitle As String

        ' vError is late-bound, so any object with Description and Number works. The callers in
        ' this module pass Err.
        sHint = vError.Description & " (" & vError.Number & ") - " & sOurErrorNumber
        iStyle = MB_ICONSTOP
        sTitle = "Erro"

        Select Case vError.Number
            Case 3051
                sHint = "Arquivo já aberto (" & vError.Number & ") - " & sOurErrorNumber
                MsgBox(sHint, iStyle, sTitle)
            Case 3426
                ' bExit is ByRef, so clearing it also clears a variable the caller passed for it.
                bExit = False
            Case 524
                bExit = False
            Case -9
                MsgBox(sHint, iStyle, sTitle)
            Case Else
                MsgBox(sHint, iStyle, sTitle)
        End Select

        If bExit Then
            MsgBox("Encerrando a execução deste programa!")
            gbReadyToClose = True
        End If

        Return True
    End Function

    ''' <summary>
    ''' Does the same as GALRAVAN_sGetCfg and reports errors under the same code, 41000.
    ''' </summary>
    Public Function BuscaCFG(ByRef lpAppName As String, ByRef lpKeyName As String, ByRef lpFileName As String)

        Dim sNull As String, sBuffer As String, iLength As Short, iDone As Short

        On Error GoTo L0

        sNull = ""
        sBuffer = Space(260)
        iLength = Len(sBuffer)

        ' Same read as GALRAVAN_sGetCfg. It uses a 260-space buffer and "" as default, then keeps
        ' only the iDone characters the API reports.
        iDone = GetPrivateProfileString(lpAppName, lpKeyName, sNull, sBuffer, iLength, lpFileName)

        BuscaCFG = Mid(sBuffer, 1, iDone)
        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41000", True)
    End Function

    ''' <summary>
    ''' Reads one INI value through GetPrivateProfileString into a 260-space buffer, with "" as the
    ''' default. The API returns how many characters it copied, so Mid(sBuffer, 1, iDone) drops the
    ''' unused padding. A missing file, section or key gives a count of 0, so the result is "". A
    ''' value longer than the buffer comes back cut short. With no As clause, callers receive an
    ''' Object that holds the String.
    ''' </summary>
    Public Function GALRAVAN_sGetCfg(ByRef sAppName As String, ByRef sKeyName As String, ByRef sFileName As String)

        Dim sNull As String, sBuffer As String, iLength As Short, iDone As Short

        On Error GoTo L0

        sNull = ""
        sBuffer = Space(260)
        iLength = Len(sBuffer)

        iDone = GetPrivateProfileString(sAppName, sKeyName, sNull, sBuffer, iLength, sFileName)

        GALRAVAN_sGetCfg = Mid(sBuffer, 1, iDone)
        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41000", True)
    End Function

    ''' <summary>
    ''' WritePrivateProfileString returns nonzero on success. Assigning 0 to the Boolean result
    ''' gives False, and 1 gives True.
    ''' </summary>
    Public Function SetaCFG(ByRef lpAppName As String, ByRef lpKeyName As String, ByRef Setting As String, ByRef lpFileName As String) As Boolean

        On Error GoTo L0

        Dim Success As Short

        Success = WritePrivateProfileString(lpAppName, lpKeyName, Setting, lpFileName)

        If Success = 0 Then
            SetaCFG = 0
        Else
            SetaCFG = 1
        End If

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41003", True)
        ' ERRO

    End Function
    ''' <summary>
    ''' Same write as SetaCFG, reported under the same code 41003. The concessionaria and website
    ''' setters use this one.
    ''' </summary>
    Public Function GALRAVAN_bSetCfg(ByRef sAppName As String, ByRef sKeyName As String, ByRef sSetting As String, ByRef sFileName As String) As Boolean

        Dim sSuccess As Short

        On Error GoTo L0

        sSuccess = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)

        If sSuccess = 0 Then
            GALRAVAN_bSetCfg = 0
        Else
            GALRAVAN_bSetCfg = 1
        End If

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41003", True)
        ' ERRO
    End Function
    ''' <summary>
    ''' Rounds by formatting with "0.00" and parsing the text back. 3.14159 becomes "3.14" and then
    ''' 3.14. 7 becomes "7.00" and then 7.
    ''' </summary>
    Public Function GALRAVAN_CTwoDecimals(ByVal Num As Double) As Double

        Dim Temporary As String

        On Error GoTo L0

        Temporary = VB6.Format(Num, "0.00")
        GALRAVAN_CTwoDecimals = CDbl(Temporary)

        Exit Function
L0:
        ' An error is shown without an exit request, and the result stays 0.
        GALRAVAN_ShowError(Err, "41007", False)
        ' ERRO
    End Function

    ''' <summary>
    ''' Same as GALRAVAN_CTwoDecimals, with the same error code.
    ''' </summary>
    Public Function CTwoC(ByVal Num As Double) As Double

        Dim Temporary As String
        On Error GoTo L0

        Temporary = VB6.Format(Num, "0.00")
        CTwoC = CDbl(Temporary)

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41007", False)
        ' ERRO
    End Function

    ''' <summary>
    ''' Joins the installation folder, the product code, a backslash and the help file name. With
    ''' "C:\App\" and "AELE" the result is "C:\App\AELE\APower.hlp". With "AHID" it is
    ''' "C:\App\AHID\AHID.hlp". For any other code the file part is empty, so the result ends in the
    ''' backslash.
    ''' </summary>
    Public Function GALRAVAN_sGetHelpFile() As String

        Dim sHelpFile As String, sCurrApp As String
        Dim sAstring As String

        ' Errors are skipped rather than shown, so a failure gives a partial or empty path.
        On Error Resume Next
        sHelpFile = ""

        sAstring = GALRAVAN_sGetInstallationDirectory()
        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", sAstring & gsDratevioCFG)
        If sCurrApp = "AELE" Then
            sHelpFile = "APower.hlp"
        ElseIf sCurrApp = gsAHIDApp Then
            sHelpFile = "AHID.hlp"
        ElseIf sCurrApp = gsAHIDApp Then
            sHelpFile = "Ahid.hlp"
        End If

        sHelpFile = sAstring & sCurrApp & "\" & sHelpFile

        GALRAVAN_sGetHelpFile = sHelpFile

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Joins the installation folder and the AENGECAPP value with no trailing separator. "C:\App\"
    ''' and "AHID" give "C:\App\AHID". An empty code gives the installation folder itself.
    ''' </summary>
    Public Function GALRAVAN_sGetBaseDirectory() As String

        Dim sDir As String, sSubDir As String

        On Error GoTo L0

        sDir = GALRAVAN_sGetInstallationDirectory()
        sSubDir = GALRAVAN_sGetCfg("AppData", "AENGECAPP", sDir & gsDratevioCFG)

        GALRAVAN_sGetBaseDirectory = sDir & sSubDir

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41018", True)
        ' ERRO
    End Function

    ''' <summary>
    ''' Same folder as GALRAVAN_sGetBaseDirectory, but it always ends in a backslash so a database
    ''' file name can be appended directly.
    ''' </summary>
    Public Function GALRAVAN_sGetDataBaseDirectory() As String

        Dim sDir As String, sSubDir As String

        On Error GoTo L0

        sDir = GALRAVAN_sGetInstallationDirectory() ' dir instalacao
        sSubDir = GALRAVAN_sGetCfg("AppData", "AENGECAPP", sDir & gsDratevioCFG)
        GALRAVAN_sGetDataBaseDirectory = sDir & sSubDir

        ' The check avoids a doubled backslash. A config value of "AHID\" stays "C:\App\AHID\",
        ' and "AHID" becomes "C:\App\AHID\".
        If Right(GALRAVAN_sGetDataBaseDirectory, 1) <> "\" Then
            GALRAVAN_sGetDataBaseDirectory = GALRAVAN_sGetDataBaseDirectory & "\"
        End If

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41019", True)
        ' ERRO
    End Function

    ''' <summary>
    ''' Same join as GALRAVAN_sGetBaseDirectory, but the caller supplies the product code instead of
    ''' the cfg value. No trailing backslash is added.
    ''' </summary>
    Public Function GALRAVAN_sGetDataBaseDirectory_App(ByRef sCapp As String) As String

        Dim sDir As String
        On Error GoTo L0

        sDir = GALRAVAN_sGetInstallationDirectory() ' dir instalacao

        GALRAVAN_sGetDataBaseDirectory_App = sDir & sCapp

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41020", True)
        ' ERRO
    End Function

    ''' <summary>
    ''' Gets the password from the GALRAVAN32 library through a 32-character buffer. sCurrApp is
    ''' fixed to gsAHIDApp here, so AHID_GetDbPwd is always used, whatever DrateVio.cfg holds.
    ''' </summary>
    Public Function GALRAVAN_sGetDataBasePassword() As String

        On Error GoTo L0

        Dim sBuffer As New VB6.FixedLengthString(32)
        Dim sDir As String, sCurrApp As String
        Dim sReturn As Short

        sDir = GALRAVAN_sGetInstallationDirectory()
        sCurrApp = gsAHIDApp
        ' sReturn starts at -1, meaning failure, and changes only when a branch calls the library
        ' and gets 0 back.
        sReturn = -1
        If sCurrApp = "AELE" Then
            sReturn = AHID_GetDbPwd20(sBuffer.Value)
        ElseIf sCurrApp = gsAHIDApp Then
            sReturn = AHID_GetDbPwd(sBuffer.Value)
        ElseIf sCurrApp = gsAHIDApp Then
            sReturn = AHID_GetDbPwd(sBuffer.Value)
        End If
        If sReturn = 0 Then
            GALRAVAN_sGetDataBasePassword = sBuffer.Value
        Else
            ' Err.Raise jumps to L0. After the error is shown, Resume Next continues after the
            ' Raise, and the function returns with no value assigned.
            Err.Raise(-11, , "Senha do Banco de Dados inválida!")
        End If

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41021", True)
        ' ERRO
        Resume Next
    End Function

    ''' <summary>
    ''' Like GALRAVAN_sGetDataBasePassword, except the caller's product code picks the library call.
    ''' "AELE" uses AHID_GetDbPwd20, "AHID" uses AHID_GetDbPwd, and any other code leaves sReturn at
    ''' -1 and raises -11. Its handler has no Resume Next, so the function ends after showing 41022.
    ''' </summary>
    Public Function GALRAVAN_sGetDataBasePassword_App(ByRef sCapp As String) As String

        On Error GoTo L0

        Dim sBuffer As New VB6.FixedLengthString(32)
        Dim sDir As String
        Dim sReturn As Short

        sDir = GALRAVAN_sGetInstallationDirectory()
        sReturn = -1
        If sCapp = "AELE" Then
            sReturn = AHID_GetDbPwd20(sBuffer.Value)
        ElseIf sCapp = gsAHIDApp Then
            sReturn = AHID_GetDbPwd(sBuffer.Value)
        ElseIf sCapp = gsAHIDApp Then
            sReturn = AHID_GetDbPwd(sBuffer.Value)
        End If
        If sReturn = 0 Then
            GALRAVAN_sGetDataBasePassword_App = sBuffer.Value
        Else
            Err.Raise(-11, , "Senha do Banco de Dados inválida!")
        End If

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41022", True)
        ' ERRO
    End Function

    Public Function GALRAVAN_sGetCommonDirectory() As String

        Dim sDir As String
        On Error GoTo L0

        sDir = GALRAVAN_sGetInstallationDirectory() ' dir instalacao
        GALRAVAN_sGetCommonDirectory = sDir & "\COM"

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41023", True)
        ' ERRO
    End Function

    ''' <summary>
    ''' Password of the GALRAVAN database itself, with the same success rule.
    ''' </summary>
    Public Function GALRAVAN_sGetGALRAVANDataBasePassword() As String

        On Error GoTo L0

        Dim sBuffer As New VB6.FixedLengthString(32)

        Dim sReturn As Short

        sReturn = -1
        ' A return of 0 from galravan_GetDbPwd means success. Any other value raises -11, which is
        ' shown as 41024 with exit requested, and the function returns with no value.
        sReturn = galravan_GetDbPwd(sBuffer.Value)
        If sReturn = 0 Then
            GALRAVAN_sGetGALRAVANDataBasePassword = sBuffer.Value
        Else
            Err.Raise(-11, , "Senha do Banco de Dados GALRAVAN inválida!")
        End If

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41024", True)
        ' ERRO
    End Function

    ''' <summary>
    ''' Opens GalravanRSMsg.dll from the install folder as a data file, so only its resources are
    ''' mapped and none of its code runs. The handle stays in lResourceMsg for GALRAVAN_sGetMsgRsc
    ''' until GALRAVAN_FreeResourceMessage. A missing file raises -10, which is shown with code 41025
    ''' and exit requested.
    ''' </summary>
    Public Sub GALRAVAN_LoadResourceMessage()

        Dim sAppPath As String, sTemporary As String, sCurrApp As String
        Dim sMessage_DLL As String

        On Error GoTo L0

        sMessage_DLL = "AHIDRSMsg.dll"

        ' GetAppInstall ends in a backslash, so file names are appended to it without a separator.
        sAppPath = GetAppInstall()
        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", (sAppPath & gsDratevioCFG))
        sTemporary = sAppPath & sMessage_DLL
        lResourceMsg = LoadLibraryEx((GetAppInstall() & "GalravanRSMsg.dll"), 0, LOAD_LIBRARY_AS_DATAFILE)

        If lResourceMsg = 0 Then
            Err.Raise(-10, , "Não foi possível ler o arquivo de mensagens!")
        End If

        Exit Sub
L0:
        GALRAVAN_ShowError(Err, "41025", True)
        ' ERRO
    End Sub
    ''' <summary>
    ''' Releases the module loaded by GALRAVAN_LoadResourceMessage. The If treats any nonzero
    ''' Integer as True, so a handle of 0, meaning never loaded, is skipped. lResourceMsg keeps its
    ''' value after the free, so GALRAVAN_sGetMsgRsc must not run again until the DLL is loaded
    ''' anew.
    ''' </summary>
    Public Sub GALRAVAN_FreeResourceMessage()

        On Error GoTo L0

        If lResourceMsg Then
            FreeLibrary(lResourceMsg)
        End If

        Exit Sub
L0:
        GALRAVAN_ShowError(Err, "41026", True)
        ' ERRO
    End Sub

    ''' <summary>
    ''' Reads string resource iId from the message DLL opened by GALRAVAN_LoadResourceMessage, so
    ''' lResourceMsg must hold that handle before the first call. When LoadString finds no resource
    ''' it returns 0, and the result is an empty string.
    ''' </summary>
    Public Function GALRAVAN_sGetMsgRsc(ByRef iId As Integer) As String

        Dim sTemporary As String, iLen As Short, iCount As Short

        On Error GoTo L0

        ' The buffer length reuses FILE_ATTRIBUTE_TEMPORARY, which is 256, so LoadString gets a
        ' 256-character buffer.
        iLen = FILE_ATTRIBUTE_TEMPORARY
        sTemporary = Space(iLen)

        iCount = LoadString(lResourceMsg, iId, sTemporary, iLen)
        ' Trim drops the space padding, and Mid then removes one more character from the end. A
        ' trimmed text of n characters yields its first n - 1.
        If iCount Then
            GALRAVAN_sGetMsgRsc = Trim(sTemporary)
            GALRAVAN_sGetMsgRsc = Mid(GALRAVAN_sGetMsgRsc, 1, Len(GALRAVAN_sGetMsgRsc) - 1)
        Else
            GALRAVAN_sGetMsgRsc = ""
        End If
        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41027", True)
        ' ERRO
    End Function

    ''' <summary>
    ''' "AELE" and "AHID" both give "Autopower", and other codes give "". An error is shown without
    ''' an exit request.
    ''' </summary>
    Public Function GALRAVAN_sGetApplicationName() As String

        Dim sAppName As String, sCurrApp As String

        On Error GoTo L0

        sAppName = ""
        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then
            sAppName = "Autopower"
        ElseIf sCurrApp = gsAHIDApp Then
            sAppName = "Autopower"
        ElseIf sCurrApp = gsAHIDApp Then
            sAppName = "Autohidro"
        End If

        GALRAVAN_sGetApplicationName = sAppName
        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41028", False)
        ' ERRO
    End Function

    ''' <summary>
    ''' "AELE" gives gsAppArxAELE ("Dratevio.arx"), "AHID" gives gsAppArxAHID ("AHIDapp30.arx"), and
    ''' other codes give "".
    ''' </summary>
    Public Function GALRAVAN_sGetCurrentArxApp() As String

        Dim sAPP_ARX As String, sCurrApp As String

        On Error GoTo L0

        sAPP_ARX = ""
        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then
            sAPP_ARX = gsAppArxAELE
        ElseIf sCurrApp = gsAHIDApp Then
            sAPP_ARX = gsAppArxAHID
        ElseIf sCurrApp = gsAHIDApp Then
            sAPP_ARX = "Ahidapp10.arx"
        End If

        GALRAVAN_sGetCurrentArxApp = sAPP_ARX
        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41029", False)
        ' ERRO
    End Function

    ''' <summary>
    ''' Joins the installation folder, AENGEPROJ, a backslash and AENGECAPP. "C:\App\", "Projetos"
    ''' and "AHID" give "C:\App\Projetos\AHID", with no trailing backslash. With no declared type it
    ''' returns Object. The concessionaria functions append "\projeto.cfg" to this result.
    ''' </summary>
    Public Function GALRAVAN_sGetProjectAppDirectory()

        Dim sCurrApp As String, sDirApp As String, sProjectDir As String, sProjetosDir As String

        On Error GoTo L0

        sDirApp = GALRAVAN_sGetInstallationDirectory()
        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", sDirApp & gsDratevioCFG)
        sProjetosDir = GALRAVAN_sGetCfg("AppData", "AENGEPROJ", sDirApp & gsDratevioCFG)
        sProjectDir = sDirApp & sProjetosDir & "\" & sCurrApp

        GALRAVAN_sGetProjectAppDirectory = sProjectDir
        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41030", True)
        ' ERRO
    End Function

    ''' <summary>
    ''' Returns the raw AENGEDWG value, or "" when the key is missing.
    ''' </summary>
    Public Function GALRAVAN_sGetCurrentDraw() As String

        Dim sCurrDraw As String, sAppDir As String

        On Error GoTo L0

        sAppDir = GALRAVAN_sGetInstallationDirectory()
        sCurrDraw = GALRAVAN_sGetCfg("AppData", "AENGEDWG", sAppDir & gsDratevioCFG)
        GALRAVAN_sGetCurrentDraw = sCurrDraw
        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41031", True)
        ' ERRO
    End Function

    ''' <summary>
    ''' KeyCode is ByRef, so setting it to 0 cancels an arrow key for the KeyDown handler that
    ''' called this. Only a Shift value exactly equal to AltMask lets arrows through. Alt combined
    ''' with Ctrl or Shift still cancels them, because the test is equality, not a bit mask.
    ''' </summary>
    Public Sub GALRAVAN_CancelKeyUpDown(ByRef KeyCode As Short, ByRef Shift As Short)

        On Error GoTo L0

        If (KeyCode = Keys.Left _
    Or KeyCode = Keys.Right _
    Or KeyCode = Keys.Up _
    Or KeyCode = Keys.Down) _
    And Shift <> VB6.ShiftConstants.AltMask Then
            KeyCode = 0
        End If

        Exit Sub
L0:
        ' On error the key is cancelled as well, before the error is shown.
        KeyCode = 0
        ' ERRO
        GALRAVAN_ShowError(Err, "41008", False)
    End Sub

    ''' <summary>
    ''' Shows the wait cursor and searches only the given folder through FindFilesAPI, not its
    ''' subfolders. The vector index starts at 0, so sVectorFiles and sVectorPaths are refilled from
    ''' index 0. iNumberFiles is added to, not reset, so the caller zeroes it first; the iMaxDirRet
    ''' limit is also tested against it. The summed size of the matches goes into the Integer
    ''' lFileSize.
    ''' </summary>
    Public Sub GALRAVAN_FindFile(ByRef sSearchPath As String, ByRef sFile As String, ByRef iNumberFiles As Short, ByRef iNumberDirectories As Short, ByRef lFileSize As Integer, ByRef sVectorFiles() As String, ByRef sVectorPaths() As String, ByRef iMaxDirRet As Short)
        On Error GoTo L0
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        lFileSize = FindFilesAPI(sSearchPath, sFile, iNumberFiles, iNumberDirectories, sVectorFiles, sVectorPaths, 0, iMaxDirRet, False)
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
L0:
        ' The cursor is restored on failure too. The error is not shown, and lFileSize keeps
        ' whatever it held before.
        Cursor.Current = System.Windows.Forms.Cursors.Default
        ' ERRO
    End Sub

    ''' <summary>
    ''' Cuts at the first Chr(0), because the marshaled name array is padded after its terminator.
    ''' OriginalStr is ByRef and is shortened in place as well.
    ''' </summary>
    Private Function StripNulls(ByRef OriginalStr As String) As String
        On Error GoTo L0
        If (InStr(OriginalStr, Chr(0)) > 0) Then
            OriginalStr = Mid(OriginalStr, 1, InStr(OriginalStr, Chr(0)) - 1)
        End If
        StripNulls = OriginalStr
        Exit Function
L0:
        ' ERRO
    End Function

    ''' <summary>
    ''' Recursive search. The first pass lists path\* and keeps the names whose attributes carry the
    ''' directory bit. The second pass lists path\SearchStr and appends each match to sVectorFiles
    ''' and sVectorPaths at index iVector. It then recurses into each kept subfolder. FileCount,
    ''' DirCount and iVector are ByRef and shared by every level, so they keep growing through the
    ''' recursion. The result is the summed size of the matches in this folder and below it.
    ''' </summary>
    Public Function FindAllFilesAPI(ByRef path As String, ByRef SearchStr As String, ByRef FileCount As Short, ByRef DirCount As Short, ByRef sVectorFiles() As String, ByRef sVectorPaths() As String, ByRef iVector As Short, ByRef iMaxDirRet As Short, ByRef bMax As Boolean)
        ' Start with the current path, find all
        ' files that match the current "SearchStr".
        ' Then for all sub directories start recursion
        ' with the (sub*\filespec) search string

        On Error GoTo L0
        Dim FileName As String
        Dim DirName() As String
        Dim dirNames As Short 'Number of Directories
        Dim curdir As String
        Dim FileSize
        Dim winFind As WIN32_FIND_DATA
        Dim hFile As Integer, Res As Short, dirCount2 As Short


        ' The limit is checked only on entering a folder, so once entry passes, all of that
        ' folder's matches are added. With iMaxDirRet 10 and FileCount 8 on entry, a folder with 5
        ' matches leaves FileCount at 13, and the next folder entered sets bMax. A limit of zero
        ' or less disables the check.
        If (iMaxDirRet > 0) Then
            If (FileCount >= iMaxDirRet) Then
                bMax = True
                Exit Function
            End If
        End If

        ' Later concatenations rely on path ending in a backslash. path is ByRef, so the caller's
        ' string gets the backslash too.
        If Right(path, 1) <> "\" Then
            path = path & "\"
        End If


        ' ***************************************************
        '    First retrieve all the Sub-Directory names
        ' ***************************************************

        dirNames = 0
        ' DirName always keeps one spare slot past the last stored name. dirNames counts only the
        ' filled slots.
        ReDim DirName(dirNames)
        ' Res starts nonzero so the loop body also handles the entry FindFirstFile already
        ' returned. FindNextFile returns 0 when nothing is left.
        Res = -1
        'Search for subdirectories.
        hFile = FindFirstFile(path & "*", winFind)
        If hFile <> INVALID_HANDLE_VALUE Then
            Do While Res <> 0
                'Ignore the current and encompassing directories.
                FileName = StripNulls(winFind.cFileName)
                Select Case FileName
                    Case "."
                    Case ".."
                    Case Else
                        'Check for directory with bitwise comparison.
                        If GetFileAttributes(path & FileName) And FILE_ATTRIBUTE_DIRECTORY Then
                            DirName(dirNames) = FileName
                            DirCount = DirCount + 1
                            dirNames = dirNames + 1
                            ReDim Preserve DirName(dirNames)
                        End If
                End Select
                Res = FindNextFile(hFile, winFind)
            Loop
            ' The handle is closed and marked invalid, so the error handler will not close it a
            ' second time.
            Res = FindClose(hFile)
            hFile = INVALID_HANDLE_VALUE
        End If

        ' In the second pass the system matches SearchStr, so "*.dwg" lists only those names in
        ' this folder. A folder whose name matches the pattern is counted like a file.
        hFile = FindFirstFile(path & SearchStr, winFind)
        Res = -1
        If hFile <> INVALID_HANDLE_VALUE Then
            Do While Res <> 0
                'Ignore the current and encompassing directories.
                FileName = StripNulls(winFind.cFileName)
                Select Case FileName
                    Case "."
                    Case ".."
                    Case Else
                        ' Rebuilds the size from its halves: high 1 and low 100 give 4294967396.
                        ' FileSize is an untyped local, so the running sum is held as Object.
                        FileSize = FileSize + winFind.nFileSizeHigh * 4294967296.0 + winFind.nFileSizeLow
                        FileCount = FileCount + 1
                        ' ReDim Preserve grows both arrays to iVector + 1 elements so index
                        ' iVector exists, and earlier entries are kept. A file and its folder
                        ' share the same index.
                        ReDim Preserve sVectorFiles(iVector)
                        ReDim Preserve sVectorPaths(iVector)
                        ' The stored folder drops the trailing backslash. Because path was given
                        ' one above, the first branch is taken: "C:\Dados\" is stored as
                        ' "C:\Dados".
                        If Right(path, 1) = "\" Then
                            curdir = Mid(path, 1, Len(path) - 1)
                        Else
                            curdir = path
                        End If
                        sVectorFiles(iVector) = FileName
                        sVectorPaths(iVector) = curdir
                        iVector = iVector + 1
                End Select
                Res = FindNextFile(hFile, winFind)
            Loop
            Res = FindClose(hFile)
            hFile = INVALID_HANDLE_VALUE
        End If

        If dirNames > 0 Then
            For dirCount2 = 0 To dirNames - 1
                ' Once a deeper call sets bMax, setting dirCount2 to dirNames ends the For loop
                ' after this step, so the remaining subfolders are skipped.
                If Not bMax Then
                    FileSize = FileSize + FindAllFilesAPI(path & DirName(dirCount2) & "\", SearchStr, FileCount, DirCount, sVectorFiles, sVectorPaths, iVector, iMaxDirRet, bMax)
                Else
                    dirCount2 = dirNames
                End If
            Next
        End If

        FindAllFilesAPI = FileSize
        Exit Function
L0:
        ' ERRO
        If hFile <> INVALID_HANDLE_VALUE And hFile <> 0 Then
            FindClose(hFile)
        End If
        FindAllFilesAPI = FileSize
    End Function

    ''' <summary>
    ''' Same file pass as FindAllFilesAPI, but it does not list subfolders. Only path itself is
    ''' searched, and DirCount is left unchanged.
    ''' </summary>
    Private Function FindFilesAPI(ByRef path As String, ByRef SearchStr As String, ByRef FileCount As Short, ByRef DirCount As Short, ByRef sVectorFiles() As String, ByRef sVectorPaths() As String, ByRef iVector As Short, ByRef iMaxDirRet As Short, ByRef bMax As Boolean)
        ' Start with the current path, find all
        ' files that match the current "SearchStr".

        On Error GoTo L0
        Dim FileName As String
        Dim DirName() As String
        Dim dirNames As Short 'Number of Directories
        Dim curdir As String
        Dim FileSize
        Dim winFind As WIN32_FIND_DATA
        Dim hFile As Integer, Res As Short, dirCount2 As Short

        If (iMaxDirRet > 0) Then
            If (FileCount >= iMaxDirRet) Then
                bMax = True
                Exit Function
            End If
        End If

        If Right(path, 1) <> "\" Then
            path = path & "\"
        End If

        dirNames = 0
        Res = 0


        hFile = FindFirstFile(path & SearchStr, winFind)
        Res = -1
        If hFile <> INVALID_HANDLE_VALUE Then
            Do While Res <> 0
                'Ignore the current and encompassing directories.
                FileName = StripNulls(winFind.cFileName)
                Select Case FileName
                    Case "."
                    Case ".."
                    Case Else
                        FileSize = FileSize + winFind.nFileSizeHigh * 4294967296.0 + winFind.nFileSizeLow
                        FileCount = FileCount + 1
                        ReDim Preserve sVectorFiles(iVector)
                        ReDim Preserve sVectorPaths(iVector)
                        If Right(path, 1) = "\" Then
                            curdir = Mid(path, 1, Len(path) - 1)
                        Else
                            curdir = path
                        End If
                        sVectorFiles(iVector) = FileName
                        sVectorPaths(iVector) = curdir
                        iVector = iVector + 1
                End Select
                Res = FindNextFile(hFile, winFind)
            Loop
            Res = FindClose(hFile)
            hFile = INVALID_HANDLE_VALUE
        End If

        If dirNames > 0 Then
            For dirCount2 = 0 To dirNames - 1
                If Not bMax Then
                    FileSize = FileSize + FindFilesAPI(path & DirName(dirCount2) & "\", SearchStr, FileCount, DirCount, sVectorFiles, sVectorPaths, iVector, iMaxDirRet, bMax)
                Else
                    dirCount2 = dirNames
                End If
            Next
        End If

        FindFilesAPI = FileSize
        Exit Function
L0:
        ' ERRO
        If hFile <> INVALID_HANDLE_VALUE And hFile <> 0 Then
            FindClose(hFile)
        End If
        FindFilesAPI = FileSize
    End Function

    ''' <summary>
    ''' Fits a control's text into iTam characters for display. Longer text is cut to iTam - 4
    ''' characters plus " ..." and the full text goes into ToolTipText. Shorter text clears the
    ''' tooltip. With iTam 10, "Transformador" (13 characters) becomes "Transf ..." and the tooltip
    ''' holds the whole word. The caller assigns the returned text.
    ''' </summary>
    Public Function GALRAVAN_AlteraString(ByRef vObject As Object, ByRef iTam As Short) As String

        Dim sPreservText As String

        On Error GoTo L1
        ' The first handler is replaced at once. While Caption is read, errors go to L0, which
        ' falls back to the Text property for controls without a Caption and resumes on the next
        ' line.
        On Error GoTo L0
        sPreservText = vObject.Caption
        On Error GoTo L1
        If Len(sPreservText) > iTam Then
            vObject.ToolTipText = sPreservText
            ' An iTam below 4 makes the Mid length negative. That error goes to L1, which shows
            ' 41032 and returns "".
            sPreservText = Mid(sPreservText, 1, iTam - 4)
            sPreservText = sPreservText & " ..."
        Else
            vObject.ToolTipText = ""
        End If
        GALRAVAN_AlteraString = sPreservText
        Exit Function

L0:
        sPreservText = vObject.Text
        Resume Next
L1:
        GALRAVAN_ShowError(Err, "41032", False)
        ' ERRO
    End Function
    Public Function GALRAVAN_sGetCurrentConcessionaria() As String

        Dim sConcess As String, sCurrApp As String
        Dim sDirApp As String, sProjectDir As String

        On Error GoTo L0
        GALRAVAN_sGetCurrentConcessionaria = ""
        sDirApp = GALRAVAN_sGetInstallationDirectory()
        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", sDirApp & gsDratevioCFG)
        ' projeto.cfg is read from the folder built by GALRAVAN_sGetProjectAppDirectory. For "AELE"
        ' and "AHID" the value comes from the DIMENSIONAMENTO section.
        sProjectDir = GALRAVAN_sGetProjectAppDirectory()
        ' "AELE" and "AHID" both read [DIMENSIONAMENTO] CONCESSIONARIA. Other codes return "".
        If sCurrApp = "AELE" Then
            sConcess = GALRAVAN_sGetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sProjectDir & "\projeto.cfg")
        ElseIf sCurrApp = gsAHIDApp Then
            sConcess = GALRAVAN_sGetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sProjectDir & "\projeto.cfg")
        ElseIf sCurrApp = gsAHIDApp Then
            sConcess = GALRAVAN_sGetCfg("GENERAL", "CONCESSIONARIA", sProjectDir & "\projeto.cfg")
        End If

        GALRAVAN_sGetCurrentConcessionaria = sConcess

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41033", True)
        ' ERRO
    End Function

    ''' <summary>
    ''' Writes the code to the key GALRAVAN_sGetCurrentConcessionaria reads: [DIMENSIONAMENTO]
    ''' CONCESSIONARIA in projeto.cfg under the project folder. It returns the result of the write.
    ''' An unknown product code leaves the result False.
    ''' </summary>
    Public Function GALRAVAN_bSetCurrentConcessionaria(ByRef sCodCons As String) As Boolean

        Dim sConcess As String, sCurrApp As String
        Dim sDirApp As String, sProjectDir As String

        On Error GoTo L0

        GALRAVAN_bSetCurrentConcessionaria = False
        sDirApp = GALRAVAN_sGetInstallationDirectory()
        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", sDirApp & gsDratevioCFG)
        sProjectDir = GALRAVAN_sGetProjectAppDirectory()
        If sCurrApp = "AELE" Then
            GALRAVAN_bSetCurrentConcessionaria = GALRAVAN_bSetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sCodCons, sProjectDir & "\projeto.cfg")
        ElseIf sCurrApp = gsAHIDApp Then
            GALRAVAN_bSetCurrentConcessionaria = GALRAVAN_bSetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sCodCons, sProjectDir & "\projeto.cfg")
        ElseIf sCurrApp = gsAHIDApp Then
            GALRAVAN_bSetCurrentConcessionaria = GALRAVAN_bSetCfg("GENERAL", "CONCESSIONARIA", sCodCons, sProjectDir & "\projeto.cfg")
        End If

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41034", True)
        ' ERRO
    End Function
    ''' <summary>
    ''' Reads the concessionaria of a project folder the caller names. sProjectDir is ByRef and gets
    ''' "\" plus the product code appended, so the caller's variable changes. "D:\Obras\P1" becomes
    ''' "D:\Obras\P1\AHID", and the file read is "D:\Obras\P1\AHID\projeto.cfg". Unknown codes
    ''' return "".
    ''' </summary>
    Public Function GALRAVAN_sGetProjectConcessionaria(ByRef sProjectDir As String) As String

        Dim sConcess As String, sCurrApp As String
        Dim sDirApp As String

        On Error GoTo L0
        sDirApp = GALRAVAN_sGetInstallationDirectory()
        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", sDirApp & gsDratevioCFG)
        sProjectDir = sProjectDir & "\" & sCurrApp
        If sCurrApp = "AELE" Then
            sConcess = GALRAVAN_sGetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sProjectDir & "\projeto.cfg")
        ElseIf sCurrApp = gsAHIDApp Then
            sConcess = GALRAVAN_sGetCfg("DIMENSIONAMENTO", "CONCESSIONARIA", sProjectDir & "\projeto.cfg")
        ElseIf sCurrApp = gsAHIDApp Then
            sConcess = ""
        End If

        GALRAVAN_sGetProjectConcessionaria = sConcess
        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41035", True)
        ' ERRO
    End Function
    ''' <summary>
    ''' Every table getter from here on follows one pattern: read AENGECAPP, compare it with "AELE"
    ''' and "AHID", and return a name. Any other value returns "". For BASE both codes give
    ''' "AELEBASE".
    ''' </summary>
    Public Function GALRAVAN_sGetBASETable() As String

        Dim sTable As String, sCurrApp As String

        On Error GoTo L0

        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then
            sTable = "AELEBASE"
        ElseIf sCurrApp = gsAHIDApp Then
            sTable = "AELEBASE"
        ElseIf sCurrApp = gsAHIDApp Then
            sTable = "TOBJBASE"
        End If

        GALRAVAN_sGetBASETable = sTable
        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41036", True)
        ' ERRO
    End Function

    ''' <summary>
    ''' "AELE" gets literal SQL over the whole table. "AHID" gets the name of a stored query,
    ''' "QryAELEBASE".
    ''' </summary>
    Public Function GALRAVAN_sGetBASEQuery() As String

        Dim sQuery As String, sCurrApp As String

        On Error GoTo L0

        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then
            sQuery = "SELECT * FROM AELEBASE"
        ElseIf sCurrApp = gsAHIDApp Then
            sQuery = "QryAELEBASE"
        ElseIf sCurrApp = gsAHIDApp Then
            sQuery = "QryTOBJBASE"
        End If

        GALRAVAN_sGetBASEQuery = sQuery
        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41037", True)
        ' ERRO
    End Function
    ''' <summary>
    ''' "AELE" ignores iId and returns every row. For "AHID" the SQL selects the rows of the given
    ''' ID plus the ID 0 rows whose CODELE has no row under that ID, keeping only rows that are not
    ''' ERASED. With iId 5 and rows (CODELE A, ID 0), (A, 5) and (B, 0), the result is (A, 5) and
    ''' (B, 0), so an ID's own rows override the ID 0 defaults.
    ''' </summary>
    Public Function GALRAVAN_sGetBASEQuery_ID(ByRef iId As Short) As String

        Dim sQuery As String, sCurrApp As String

        On Error GoTo L0

        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then
            sQuery = "SELECT * FROM AELEBASE"
        ElseIf sCurrApp = gsAHIDApp Then
            ' CStr of a Short gives plain digits, with a minus sign for negative values, and they
            ' are inserted without quotes.
            sQuery = "SELECT * From AELEBASE WHERE (ID = " & CStr(iId) & " OR (ID = 0 AND CODELE NOT IN (SELECT CODELE FROM AELEBASE WHERE ID = " & CStr(iId) & " ))) AND NOT ERASED"
        ElseIf sCurrApp = gsAHIDApp Then
            sQuery = "SELECT * From TOBJBASE WHERE (ID = " & CStr(iId) & " OR (ID = 0 AND CODOBJ NOT IN (SELECT CODOBJ FROM TOBJBASE WHERE ID = " & CStr(iId) & "))) AND NOT ERASED"
        End If

        GALRAVAN_sGetBASEQuery_ID = sQuery
        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41038", True)
        ' ERRO
    End Function
    ''' <summary>
    ''' "AELE" and "AHID" both give "AELEPVAL".
    ''' </summary>
    Public Function GALRAVAN_sGetPVALTable() As String

        Dim sTable As String, sCurrApp As String

        On Error GoTo L0

        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then
            sTable = "AELEPVAL"
        ElseIf sCurrApp = gsAHIDApp Then
            sTable = "AELEPVAL"
        ElseIf sCurrApp = gsAHIDApp Then
            sTable = "TOBJPVAL"
        End If

        GALRAVAN_sGetPVALTable = sTable
        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41039", True)
        ' ERRO
    End Function
    ''' <summary>
    ''' "AELE" gets SQL over AELEPVAL, and "AHID" gets the stored query "QryAELEPVAL".
    ''' </summary>
    Public Function GALRAVAN_sGetPVALQuery() As String

        Dim sQuery As String, sCurrApp As String

        On Error GoTo L0

        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then
            sQuery = "SELECT * FROM AELEPVAL"
        ElseIf sCurrApp = gsAHIDApp Then
            sQuery = "QryAELEPVAL"
        ElseIf sCurrApp = gsAHIDApp Then
            sQuery = "QryTOBJPVAL"
        End If

        GALRAVAN_sGetPVALQuery = sQuery

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41040", True)
        ' ERRO
    End Function
    ''' <summary>
    ''' Same override rule as GALRAVAN_sGetBASEQuery_ID, but with no ERASED filter. It takes the
    ''' rows for iId plus the ID 0 rows whose CODELE has none for iId.
    ''' </summary>
    Public Function GALRAVAN_sGetPVALQuery_ID(ByRef iId As Short) As String

        Dim sQuery As String, sCurrApp As String

        On Error GoTo L0

        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then
            sQuery = "SELECT * FROM AELEPVAL"
        ElseIf sCurrApp = gsAHIDApp Then
            sQuery = "SELECT * From AELEPVAL WHERE ID = " & CStr(iId) & " OR (ID = 0 AND CODELE NOT IN (SELECT CODELE FROM AELEPVAL WHERE ID = " & CStr(iId) & "))"
        ElseIf sCurrApp = gsAHIDApp Then
            sQuery = "SELECT * From TOBJPVAL WHERE ID = " & CStr(iId) & " OR (ID = 0 AND CODOBJ NOT IN (SELECT CODOBJ FROM TOBJPVAL WHERE ID = " & CStr(iId) & "))"
        End If

        GALRAVAN_sGetPVALQuery_ID = sQuery

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41041", True)
        ' ERRO
    End Function

    ''' <summary>
    ''' "AELE" and "AHID" both give "AELEBOM".
    ''' </summary>
    Public Function GALRAVAN_sGetBOMTable() As String

        Dim sTable As String, sCurrApp As String

        On Error GoTo L0

        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then
            sTable = "AELEBOM"
        ElseIf sCurrApp = gsAHIDApp Then
            sTable = "AELEBOM"
        ElseIf sCurrApp = gsAHIDApp Then
            sTable = "TOBJBOM"
        End If

        GALRAVAN_sGetBOMTable = sTable
        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41042", True)
        ' ERRO
    End Function
    ''' <summary>
    ''' "AHID" gets the stored query "QryAELEBOM", and "AELE" gets the whole table.
    ''' </summary>
    Public Function GALRAVAN_sGetBOMQuery() As String

        Dim sQuery As String, sCurrApp As String

        On Error GoTo L0

        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then
            sQuery = "SELECT * FROM AELEBOM"
        ElseIf sCurrApp = gsAHIDApp Then
            sQuery = "QryAELEBOM"
        ElseIf sCurrApp = gsAHIDApp Then
            sQuery = "QryTOBJBOM"
        End If

        GALRAVAN_sGetBOMQuery = sQuery

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41043", True)
        ' ERRO
    End Function
    ''' <summary>
    ''' No ID 0 fallback here: "AHID" gets exactly the rows of iId, so an ID with no rows returns
    ''' nothing. iId 3 gives "SELECT * From AELEBOM WHERE ID = 3".
    ''' </summary>
    Public Function GALRAVAN_sGetBOMQuery_ID(ByRef iId As Short) As String

        Dim sQuery As String, sCurrApp As String

        On Error GoTo L0

        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then
            sQuery = "SELECT * FROM AELEBOM"
        ElseIf sCurrApp = gsAHIDApp Then
            sQuery = "SELECT * From AELEBOM WHERE ID = " & CStr(iId)
        ElseIf sCurrApp = gsAHIDApp Then
            sQuery = "SELECT * From TOBJBOM WHERE ID = " & CStr(iId)
        End If

        GALRAVAN_sGetBOMQuery_ID = sQuery

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41044", True)
        ' ERRO
    End Function
    ''' <summary>
    ''' "AELE" and "AHID" both give "AELEDUTOCON", and other codes give "".
    ''' </summary>
    Public Function GALRAVAN_sGetDUTOCONTable() As String

        Dim sTable As String, sCurrApp As String

        On Error GoTo L0

        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then
            sTable = "AELEDUTOCON"
        ElseIf sCurrApp = gsAHIDApp Then
            sTable = "AELEDUTOCON"
        ElseIf sCurrApp = gsAHIDApp Then
            sTable = ""
        End If

        GALRAVAN_sGetDUTOCONTable = sTable
        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41045", True)
        ' ERRO
    End Function
    ''' <summary>
    ''' "AHID" gets "QryAELEDUTOCON", and "AELE" gets the whole table.
    ''' </summary>
    Public Function GALRAVAN_sGetDUTOCONQuery() As String

        Dim sQuery As String, sCurrApp As String

        On Error GoTo L0

        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then
            sQuery = "SELECT * FROM AELEDUTOCON"
        ElseIf sCurrApp = gsAHIDApp Then
            sQuery = "QryAELEDUTOCON"
        ElseIf sCurrApp = gsAHIDApp Then
            sQuery = ""
        End If

        GALRAVAN_sGetDUTOCONQuery = sQuery

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41046", True)
        ' ERRO
    End Function
    ''' <summary>
    ''' Uses the ID 0 fallback: rows for iId, plus the ID 0 rows whose CODELE has no row for iId.
    ''' </summary>
    Public Function GALRAVAN_sGetDUTOCONQuery_ID(ByRef iId As Short) As String

        Dim sQuery As String, sCurrApp As String

        On Error GoTo L0

        sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
        If sCurrApp = "AELE" Then
            sQuery = "SELECT * FROM AELEDUTOCON"
        ElseIf sCurrApp = gsAHIDApp Then
            sQuery = "SELECT * FROM AELEDUTOCON WHERE ID = " & CStr(iId) & " OR (ID = 0 AND CODELE NOT IN (SELECT CODELE FROM AELEDUTOCON WHERE ID = " & CStr(iId) & "))"
        ElseIf sCurrApp = gsAHIDApp Then
            sQuery = ""
        End If

        GALRAVAN_sGetDUTOCONQuery_ID = sQuery

        Exit Function
L0:
        GALRAVAN_ShowError(Err, "41047", True)
        ' ERRO
    End Function
	''' <summary>
	''' The class suffix is appended to the table name only for "AHID": sClasPCon "01" gives
	''' "AELEPCON01". "AELE" gives plain "AELEPCON" whatever the suffix is. An empty suffix gives
	''' "AELEPCON" for both codes.
	''' </summary>
	Public Function GALRAVAN_sGetPCONTable(ByRef sClasPCon As String) As String

		Dim sTable As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sTable = "AELEPCON"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "AELEPCON" & sClasPCon
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "TOBJPCON" & sClasPCon
		End If

		GALRAVAN_sGetPCONTable = sTable
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41048", True)
		' ERRO
	End Function
	''' <summary>
	''' The suffix joins the query name, so "01" gives "QryAELEPCON01" for "AHID".
	''' </summary>
	Public Function GALRAVAN_sGetPCONQuery(ByRef sClasPCon As String) As String

		Dim sQuery As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sQuery = "SELECT * FROM AELEPCON"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "QryAELEPCON" & sClasPCon
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "QryTOBJPCON" & sClasPCon
		End If

		GALRAVAN_sGetPCONQuery = sQuery

		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41049", True)
		' ERRO
	End Function
	''' <summary>
	''' The suffix goes into both table names, the outer select and the subquery, so the override
	''' rule runs within one class table. iId 2 with "01" selects from "AELEPCON01" where ID = 2,
	''' plus the ID 0 rows whose CODELE has no ID 2 row in that table.
	''' </summary>
	Public Function GALRAVAN_sGetPCONQuery_ID(ByRef iId As Short, ByRef sClasPCon As String) As String

		Dim sQuery As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sQuery = "SELECT * FROM AELEPCON"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "SELECT * FROM AELEPCON" & sClasPCon & " WHERE ID = " & CStr(iId) & " OR (ID = 0 AND CODELE NOT IN (SELECT CODELE FROM AELEPCON" & sClasPCon & " WHERE ID = " & CStr(iId) & "))"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "SELECT * FROM TOBJPCON" & sClasPCon & " WHERE ID = " & CStr(iId) & " OR (ID = 0 AND CODOBJ NOT IN (SELECT CODOBJ FROM TOBJPCON" & sClasPCon & " WHERE ID = " & CStr(iId) & "))"
		End If

		GALRAVAN_sGetPCONQuery_ID = sQuery
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41050", True)
		' ERRO
	End Function
	''' <summary>
	''' "AELE" and "AHID" both give "AELESOMA", and other codes give "".
	''' </summary>
	Public Function GALRAVAN_sGetSOMATable() As String

		Dim sTable As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sTable = "AELESOMA"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "AELESOMA"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = ""
		End If

		GALRAVAN_sGetSOMATable = sTable

		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41051", True)
		' ERRO
	End Function
	''' <summary>
	''' "AHID" gets "QryAELESOMA", and "AELE" gets the whole table.
	''' </summary>
	Public Function GALRAVAN_sGetSOMAQuery() As String

		Dim sQuery As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sQuery = "SELECT * FROM AELESOMA"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "QryAELESOMA"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = ""
		End If

		GALRAVAN_sGetSOMAQuery = sQuery
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41052", True)
		' ERRO
	End Function
	''' <summary>
	''' Exact ID match with no ID 0 fallback, so an ID with no rows returns none.
	''' </summary>
	Public Function GALRAVAN_sGetSOMAQuery_ID(ByRef iId As Short) As String

		Dim sQuery As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sQuery = "SELECT * FROM AELESOMA"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "SELECT * FROM AELESOMA WHERE ID = " & CStr(iId)
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = ""
		End If

		GALRAVAN_sGetSOMAQuery_ID = sQuery
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41053", True)
		' ERRO
	End Function
	''' <summary>
	''' "AELE" and "AHID" both give "AELEUSED".
	''' </summary>
	Public Function GALRAVAN_sGetUSEDTable() As String

		Dim sTable As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sTable = "AELEUSED"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "AELEUSED"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "TOBJUSED"
		End If

		GALRAVAN_sGetUSEDTable = sTable

		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41054", True)
		' ERRO
	End Function
	''' <summary>
	''' "AHID" gets "QryAELEUSED", and "AELE" gets the whole table.
	''' </summary>
	Public Function GALRAVAN_sGetUSEDQuery() As String

		Dim sQuery As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sQuery = "SELECT * FROM AELEUSED"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "QryAELEUSED"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "QryTOBJUSED"
		End If

		GALRAVAN_sGetUSEDQuery = sQuery
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41055", True)
		' ERRO
	End Function
	''' <summary>
	''' Exact ID match with no ID 0 fallback.
	''' </summary>
	Public Function GALRAVAN_sGetUSEDQuery_ID(ByRef iId As Short) As String

		Dim sQuery As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sQuery = "SELECT * FROM AELEUSED"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "SELECT * From AELEUSED WHERE ID = " & CStr(iId)
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "SELECT * From TOBJUSED WHERE ID = " & CStr(iId)
		End If

		GALRAVAN_sGetUSEDQuery_ID = sQuery

		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41056", True)
		' ERRO
	End Function
	''' <summary>
	''' "AELE" and "AHID" both give "AELEUTIL", and other codes give "".
	''' </summary>
	Public Function GALRAVAN_sGetUTILTable() As String

		Dim sTable As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sTable = "AELEUTIL"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "AELEUTIL"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = ""
		End If

		GALRAVAN_sGetUTILTable = sTable

		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41057", True)
		' ERRO
	End Function
	''' <summary>
	''' "AHID" gets "QryAELEUTIL", and "AELE" gets the whole table.
	''' </summary>
	Public Function GALRAVAN_sGetUTILQuery() As String

		Dim sQuery As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sQuery = "SELECT * FROM AELEUTIL"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "QryAELEUTIL"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = ""
		End If

		GALRAVAN_sGetUTILQuery = sQuery
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41058", True)
		' ERRO
	End Function
	''' <summary>
	''' Uses the ID 0 fallback: rows for iId, plus the ID 0 rows whose CODELE has no row for iId.
	''' </summary>
	Public Function GALRAVAN_sGetUTILQuery_ID(ByRef iId As Short) As String

		Dim sQuery As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sQuery = "SELECT * FROM AELEUTIL"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "SELECT * From AELEUTIL WHERE ID = " & CStr(iId) & " OR (ID = 0 AND CODELE NOT IN (SELECT CODELE FROM AELEUTIL WHERE ID = " & CStr(iId) & "))"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = ""
		End If

		GALRAVAN_sGetUTILQuery_ID = sQuery

		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41059", True)
		' ERRO
	End Function
	''' <summary>
	''' "AELE" and "AHID" both give "AELECIR", and other codes give "".
	''' </summary>
	Public Function GALRAVAN_sGetCIRTable() As String

		Dim sTable As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sTable = "AELECIR"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "AELECIR"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = ""
		End If

		GALRAVAN_sGetCIRTable = sTable
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41060", True)
		' ERRO
	End Function
	''' <summary>
	''' "AHID" gets "QryAELECIR", and "AELE" gets the whole table.
	''' </summary>
	Public Function GALRAVAN_sGetCIRQuery() As String

		Dim sQuery As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sQuery = "SELECT * FROM AELECIR"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "QryAELECIR"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = ""
		End If

		GALRAVAN_sGetCIRQuery = sQuery
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41061", True)
		' ERRO
	End Function
	''' <summary>
	''' Exact ID match with no ID 0 fallback.
	''' </summary>
	Public Function GALRAVAN_sGetCIRQuery_ID(ByRef iId As Short) As String

		Dim sQuery As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sQuery = "SELECT * FROM AELECIR"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "SELECT * FROM AELECIR WHERE ID = " & CStr(iId)
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = ""
		End If

		GALRAVAN_sGetCIRQuery_ID = sQuery

		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41062", True)
		' ERRO
	End Function
	''' <summary>
	''' "AELE" and "AHID" both give "AELECONJ".
	''' </summary>
	Public Function GALRAVAN_sGetCONJTable() As String

		Dim sTable As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sTable = "AELECONJ"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "AELECONJ"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "TOBJCONJ"
		End If

		GALRAVAN_sGetCONJTable = sTable
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41063", True)
		' ERRO
	End Function
	''' <summary>
	''' "AHID" gets "QryAELECONJ", and "AELE" gets the whole table.
	''' </summary>
	Public Function GALRAVAN_sGetCONJQuery() As String

		Dim sQuery As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sQuery = "SELECT * FROM AELECONJ"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "QryAELECONJ"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "QryTOBJCONJ"
		End If

		GALRAVAN_sGetCONJQuery = sQuery
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41064", True)
		' ERRO
	End Function
	''' <summary>
	''' "AELE" and "AHID" both give "AELEINSU".
	''' </summary>
	Public Function GALRAVAN_sGetINSUTable() As String

		Dim sTable As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sTable = "AELEINSU"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "AELEINSU"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "TOBJINSU"
		End If

		GALRAVAN_sGetINSUTable = sTable
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41065", True)
		' ERRO
	End Function
	''' <summary>
	''' "AHID" gets "QryAELEINSU", and "AELE" gets the whole table.
	''' </summary>
	Public Function GALRAVAN_sGetINSUQuery() As String

		Dim sQuery As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sQuery = "SELECT * FROM AELEINSU"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "QryAELEINSU"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "QryTOBJINSU"
		End If

		GALRAVAN_sGetINSUQuery = sQuery
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41066", True)
		' ERRO
	End Function
	''' <summary>
	''' "AELE" and "AHID" both give "AELEUNIT".
	''' </summary>
	Public Function GALRAVAN_sGetUNITTable() As String

		Dim sTable As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sTable = "AELEUNIT"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "AELEUNIT"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "TOBJUNIT"
		End If

		GALRAVAN_sGetUNITTable = sTable
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41067", True)
		' ERRO
	End Function
	''' <summary>
	''' "AHID" gets "QryAELEUNIT", and "AELE" gets the whole table.
	''' </summary>
	Public Function GALRAVAN_sGetUNITQuery() As String

		Dim sQuery As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sQuery = "SELECT * FROM AELEUNIT"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "QryAELEUNIT"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "QryTOBJUNIT"
		End If

		GALRAVAN_sGetUNITQuery = sQuery
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41068", True)
		' ERRO
	End Function

	''' <summary>
	''' "AELE" and "AHID" both give "AELECEBR", and other codes give "".
	''' </summary>
	Public Function GALRAVAN_sGetCEBRTable() As String

		Dim sTable As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sTable = "AELECEBR"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "AELECEBR"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = ""
		End If

		GALRAVAN_sGetCEBRTable = sTable
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41069", True)
		' ERRO
	End Function
	''' <summary>
	''' "AELE" and "AHID" both give "AELECONS", and other codes give "".
	''' </summary>
	Public Function GALRAVAN_sGetCONSTable() As String

		Dim sTable As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sTable = "AELECONS"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "AELECONS"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = ""
		End If

		GALRAVAN_sGetCONSTable = sTable
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41070", True)
		' ERRO
	End Function
	''' <summary>
	''' Here the mapping is reversed: "AELE" gives "", and "AHID" gives "TACTUALPROJECT".
	''' </summary>
	Public Function GALRAVAN_sGetACTUALPROJECTTable() As String

		Dim sTable As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sTable = ""
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "TACTUALPROJECT"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "TACTUALPROJECT"
		End If

		GALRAVAN_sGetACTUALPROJECTTable = sTable
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41071", True)
		' ERRO
	End Function
	''' <summary>
	''' Gives the same results as GALRAVAN_sGetBASEQuery: the whole AELEBASE for "AELE" and
	''' "QryAELEBASE" for "AHID".
	''' </summary>
	Public Function GALRAVAN_sGetDWGQuery() As String

		Dim sQuery As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sQuery = "SELECT * FROM AELEBASE"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "QryAELEBASE"
		ElseIf sCurrApp = gsAHIDApp Then
			sQuery = "QryTOBJBASE_VIEW"
		End If

		GALRAVAN_sGetDWGQuery = sQuery
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41072", True)
		' ERRO
	End Function

	''' <summary>
	''' "AELE" and "AHID" both give the field name "ELELEG".
	''' </summary>
	Public Function GALRAVAN_sGetLEGBASEField() As String

		Dim sField As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sField = "ELELEG"
		ElseIf sCurrApp = gsAHIDApp Then
			sField = "ELELEG"
		ElseIf sCurrApp = gsAHIDApp Then
			sField = "OBJLEG"
		End If

		GALRAVAN_sGetLEGBASEField = sField
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41073", True)
		' ERRO
	End Function
	''' <summary>
	''' Both codes give "CODELE", the key column the _ID queries use for their override test.
	''' </summary>
	Public Function GALRAVAN_sGetCODBASEField() As String

		Dim sField As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sField = "CODELE"
		ElseIf sCurrApp = gsAHIDApp Then
			sField = "CODELE"
		ElseIf sCurrApp = gsAHIDApp Then
			sField = "CODOBJ"
		End If

		GALRAVAN_sGetCODBASEField = sField

		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41074", True)
		' ERRO
	End Function

	''' <summary>
	''' Both known codes return the same class code string, "0039". Other codes give "".
	''' </summary>
	Public Function GALRAVAN_sGetSELOCodClas() As String

		Dim sCodClas As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sCodClas = "0039"
		ElseIf sCurrApp = gsAHIDApp Then
			sCodClas = "0039"
		ElseIf sCurrApp = gsAHIDApp Then
			sCodClas = "1580"
		End If

		GALRAVAN_sGetSELOCodClas = sCodClas
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41075", True)
		' ERRO
	End Function
	''' <summary>
	''' Returns the raw AENGEPROJID value, or "" when it is absent.
	''' </summary>
	Public Function GALRAVAN_sGetProjectID() As String

		Dim sAppDir As String, sProjetoId As String

		On Error GoTo L0

		sAppDir = GALRAVAN_sGetInstallationDirectory()
		sProjetoId = GALRAVAN_sGetCfg("AppData", "AENGEPROJID", sAppDir & gsDratevioCFG)

        GALRAVAN_sGetProjectID = sProjetoId

		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41078", True)
		' ERRO
	End Function
	''' <summary>
	''' These return the values stored in AENGECAPP that the functions here compare against.
	''' GALRAVAN_sGetCAppStringAHID10 and GALRAVAN_sGetCAppStringAHID20 both return "AELE".
	''' </summary>
	Public Function GALRAVAN_sGetCAppStringAHID10() As String

		On Error GoTo L0

		GALRAVAN_sGetCAppStringAHID10 = "AELE"
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41079", True)
		' ERRO
	End Function
	Public Function GALRAVAN_sGetCAppStringAHID20() As String

		On Error GoTo L0

		GALRAVAN_sGetCAppStringAHID20 = "AELE"

		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41080", True)
		' ERRO
	End Function
	''' <summary>
	''' Returns gsAHIDApp, the code that most branches in this module test for.
	''' </summary>
	Public Function GALRAVAN_sGetCAppStringAHID30() As String

		On Error GoTo L0

		GALRAVAN_sGetCAppStringAHID30 = gsAHIDApp
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41081", True)
		' ERRO
	End Function

	''' <summary>
	''' Removes items from the form's system menu by position. GetSystemMenu with 0 returns the menu
	''' the window actually uses, so the changes show on that form. The positions assume the
	''' standard layout: Restore 0, Move 1, Size 2, Minimize 3, Maximize 4, separator 5, Close 6.
	''' </summary>
	Public Sub GALRAVAN_RemoveMenus(ByRef frm As System.Windows.Forms.Form, ByRef bRestore As Boolean, ByRef bMove As Boolean, ByRef bSize As Boolean, ByRef bMinimize As Boolean, ByRef bMaximize As Boolean, ByRef bSeperator As Boolean, ByRef bClose As Boolean)
        Dim lng As Integer
        On Error GoTo L0
        ' frm.Handle creates the window handle if it does not exist yet. ToInt32 narrows it to fit
        ' the Integer-typed declarations.
        Dim ptr As System.IntPtr = frm.Handle
        lng = GetSystemMenu(ptr.ToInt32(), 0)
		' Deleting from the highest position down keeps the lower positions valid. Deleting
		' Restore first would shift every later item up by one, and Close would no longer sit at
		' 6.
		If (bClose) Then
			DeleteMenu(lng, 6, MF_BYPOSITION)
		End If

		If (bSeperator) Then
			DeleteMenu(lng, 5, MF_BYPOSITION)
		End If

		If (bMaximize) Then
			DeleteMenu(lng, 4, MF_BYPOSITION)
		End If

		If (bMinimize) Then
			DeleteMenu(lng, 3, MF_BYPOSITION)
		End If

		If (bSize) Then
			DeleteMenu(lng, 2, MF_BYPOSITION)
		End If

		If (bMove) Then
			DeleteMenu(lng, 1, MF_BYPOSITION)
		End If

		If (bRestore) Then
			DeleteMenu(lng, 0, MF_BYPOSITION)
		End If
		Exit Sub
L0:
        GALRAVAN_ShowError(Err, "41083", False)
	End Sub

	''' <summary>
	''' Reads [Web] AENGEWEBSITE from DrateVio.cfg, and gives "" when it is missing.
	''' </summary>
	Public Function GALRAVAN_sGetWebSite() As String

		Dim sCurrSite As String, sAppDir As String

		On Error GoTo L0

		sAppDir = GALRAVAN_sGetInstallationDirectory()
		sCurrSite = GALRAVAN_sGetCfg("Web", "AENGEWEBSITE", sAppDir & gsDratevioCFG)

		GALRAVAN_sGetWebSite = sCurrSite
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41084", False)
		' ERRO
	End Function
	''' <summary>
	''' Writes the same key GALRAVAN_sGetWebSite reads, and returns the result of the write.
	''' </summary>
	Public Function GALRAVAN_bSetWebSite(ByRef sWebSite As String) As Boolean

		Dim sAppDir As String

		On Error GoTo L0

		sAppDir = GALRAVAN_sGetInstallationDirectory()
		GALRAVAN_bSetWebSite = GALRAVAN_bSetCfg("Web", "AENGEWEBSITE", sWebSite, (sAppDir & gsDratevioCFG))

		Exit Function
L0:
        GALRAVAN_ShowError(Err, "41085", False)
		' ERRO
	End Function

	''' <summary>
	''' Only product code "AHID" yields a version. It reads [AUTOCAD] VERSION from AHID.cfg in the
	''' installation folder's AHID subfolder, for example "C:\App\AHID\AHID.cfg". Any other code
	''' returns "". Errors are shown with an empty error code and no exit.
	''' </summary>
	Public Function GALRAVAN_sGetAcadVersion() As String

		Dim sRet As String, sConfig As String, sDir As String

		On Error GoTo L0

		sRet = ""

		sDir = GALRAVAN_sGetInstallationDirectory()
		sConfig = GALRAVAN_sGetCfg("AppData", "AENGECAPP", sDir & gsDratevioCFG)
		sDir = sDir & sConfig

		If sConfig = gsAHIDApp Then
			sRet = GALRAVAN_sGetCfg("AUTOCAD", "VERSION", sDir & "\AHID.cfg")
		ElseIf sConfig = gsAHIDApp Then
			sRet = GALRAVAN_sGetCfg("AUTOCAD", "VERSION", sDir & "\ahid.cfg")
		End If

		GALRAVAN_sGetAcadVersion = sRet
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "", False)
		' ERRO
	End Function

	''' <summary>
	''' "AHID" gives gsAHIDCfgFile ("AHID.cfg"), and every other value gives "". The result is a
	''' bare file name with no folder.
	''' </summary>
	Public Function GALRAVAN_sGetCfgFile() As String

		Dim sRet As String, sConfig As String, sDir As String

		GALRAVAN_sGetCfgFile = ""
		On Error GoTo L0

		sDir = GALRAVAN_sGetInstallationDirectory()
		sConfig = GALRAVAN_sGetCfg("AppData", "AENGECAPP", sDir & gsDratevioCFG)

		If sConfig = gsAHIDApp Then
			GALRAVAN_sGetCfgFile = gsAHIDCfgFile
		ElseIf sConfig = gsAHIDApp Then
			GALRAVAN_sGetCfgFile = gsAHIDCfgFile
		Else
			GALRAVAN_sGetCfgFile = ""
		End If

		Exit Function
L0:
        GALRAVAN_ShowError(Err, "", False)
		' ERRO
	End Function

	''' <summary>
	''' Returns False for a character that may not go into a layer name, and backspace is always
	''' accepted. It calls GALRAVAN_sGetAcadVersion on each key, so the cfg files are read on every
	''' keystroke.
	''' </summary>
	Public Function GALRAVAN_sGetLayerValidCaracters(ByVal keyAscii As Short) As Boolean

		Dim sVer As String

		On Error GoTo L0

		sVer = GALRAVAN_sGetAcadVersion()
		GALRAVAN_sGetLayerValidCaracters = True
		If keyAscii <> Asc(vbBack) Then
			' Version "14" allows only $, -, digits, A to Z, underscore and a to z (codes 36, 45,
			' 48 to 57, 65 to 90, 95 and 97 to 122). Space and every other code are rejected. For
			' example, 65 passes, while 64 falls in the 58 to 64 range and is rejected.
			If (sVer = "14") Then
				If (keyAscii = 32 _
				Or keyAscii < 36 _
				Or (keyAscii > 36 And keyAscii < 45) _
				Or (keyAscii > 45 And keyAscii < 48) _
				Or (keyAscii > 57 And keyAscii < 65) _
				Or (keyAscii > 90 And keyAscii < 95) _
				Or (keyAscii > 90 And keyAscii < 95) _
				Or (keyAscii > 95 And keyAscii < 97) _
				Or keyAscii > 122) Then
					GALRAVAN_sGetLayerValidCaracters = False
				End If
			Else
				' Any other version, "" included, rejects only < > / \ " : * | , = and the single
				' quote. Everything else is accepted, spaces and codes above 127 included.
				If (keyAscii = 60 _
				Or keyAscii = 62 _
				Or keyAscii = 47 _
				Or keyAscii = 92 _
				Or keyAscii = 34 _
				Or keyAscii = 58 _
				Or keyAscii = 62 _
				Or keyAscii = 42 _
				Or keyAscii = 124 _
				Or keyAscii = 44 _
				Or keyAscii = 61 _
				Or keyAscii = 39) Then
					GALRAVAN_sGetLayerValidCaracters = False
				End If
			End If
		End If

		Exit Function
L0:
        GALRAVAN_ShowError(Err, "", False)
		' ERRO
	End Function
	''' <summary>
	''' "AELE" and "AHID" both give "AELECLAS". Errors are shown with an empty error code and exit
	''' requested.
	''' </summary>
	Public Function GALRAVAN_sGetCLASTable() As String

		Dim sTable As String, sCurrApp As String

		On Error GoTo L0

		sCurrApp = GALRAVAN_sGetCfg("AppData", "AENGECAPP", GALRAVAN_sGetInstallationDirectory() & gsDratevioCFG)
		If sCurrApp = "AELE" Then
			sTable = "AELECLAS"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "AELECLAS"
		ElseIf sCurrApp = gsAHIDApp Then
			sTable = "TOBJCLAS"
		End If

		GALRAVAN_sGetCLASTable = sTable
		Exit Function
L0:
        GALRAVAN_ShowError(Err, "", True)
		' ERRO
	End Function
	''' <summary>
	''' Returns the executable folder with a trailing backslash, so "C:\App" becomes "C:\App\".
	''' Callers append names directly to this. dir is Object, so the string reaches the result by
	''' late-bound conversion.
	''' </summary>
	Public Function GetAppInstall() As String

		Dim dir As Object

		On Error Resume Next

		dir = My.Application.Info.DirectoryPath
		If Right(dir, 1) <> "\" Then
			dir = dir & "\"
		End If
		GetAppInstall = dir

	End Function

	Public Function GALRAVAN_sGetCAppStringApwr30()


    End Function

End Module
