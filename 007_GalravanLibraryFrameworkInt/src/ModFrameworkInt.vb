''' <summary>
''' Holds module-wide values and native entry points used across the library. These are two parallel
''' sets of eleven registry key paths, the application and company names read from assembly info,
''' and Win32 declarations for editing a window's system menu and waiting on another process. It
''' also declares five pairs of key-generation functions from separate native libraries. Because
''' Module members are visible throughout the project, LibrarySystem reads mVar_NameApplication and
''' mVar_NameOwner directly when it logs errors.
''' </summary>
Module ModFrameworkInt

    ''' <summary>
    ''' The eleven CLSID paths differ only in their last two digits, 11 through 21. mVar_RegBackN
    ''' and mVar_RegSubN end in the same braced segment, one under CLSID and the other under
    ''' DefaultIcon.
    ''' </summary>
    Public Const mVar_RegBack1 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE11}"
    Public Const mVar_RegBack2 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE12}"
    Public Const mVar_RegBack3 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE13}"
    Public Const mVar_RegBack4 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE14}"
    Public Const mVar_RegBack5 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE15}"
    Public Const mVar_RegBack6 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE16}"
    Public Const mVar_RegBack7 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE17}"
    Public Const mVar_RegBack8 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE18}"
    Public Const mVar_RegBack9 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE19}"
    Public Const mVar_RegBack10 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE20}"
    Public Const mVar_RegBack11 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\CLSID\{00A21932AF-4002-0001-A006DD021AE21}"
    ''' <summary>
    ''' Parent key of every mVar_RegSub path.
    ''' </summary>
    Public Const mVar_Reg1 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon"
    Public Const mVar_RegSub1 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE11}"
    Public Const mVar_RegSub2 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE12}"
    Public Const mVar_RegSub3 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE13}"
    Public Const mVar_RegSub4 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE14}"
    Public Const mVar_RegSub5 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE15}"
    Public Const mVar_RegSub6 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE16}"
    Public Const mVar_RegSub7 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE17}"
    Public Const mVar_RegSub8 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE18}"
    Public Const mVar_RegSub9 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE19}"
    Public Const mVar_RegSub10 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE20}"
    Public Const mVar_RegSub11 As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021AE21}"


    ''' <summary>
    ''' Read from the assembly's product and company attributes when the module initializes; as
    ''' fields rather than constants, they can be reassigned at run time.
    ''' </summary>
    Public mVar_NameApplication As String = My.Application.Info.ProductName
    Public mVar_NameOwner As String = My.Application.Info.CompanyName

    ''' <summary>
    ''' Passed as wFlags to DeleteMenu so that nPosition is read as a zero-based menu position
    ''' instead of a command identifier.
    ''' </summary>
    Private Const MF_BYPOSITION As Long = &H400
    Public Declare Function DeleteMenu Lib "user32" (ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' With bRevert 0 this returns a handle to the window's own copy of the system menu, which
    ''' DeleteMenu can then change.
    ''' </summary>
    Public Declare Function GetSystemMenu Lib "user32" (ByVal hWnd As IntPtr, ByVal bRevert As Integer) As IntPtr
    ''' <summary>
    ''' Waits on a process handle from OpenProcess, which must be opened with SYNCHRONIZE access;
    ''' dwMilliseconds bounds the wait, and the handle must afterwards be released with CloseHandle.
    ''' </summary>
    Public Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As IntPtr, ByVal dwMilliseconds As Integer) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As IntPtr) As Integer
    Public Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As IntPtr
    Public Const SYNCHRONIZE As Integer = &H100000

    Private Declare Function GetUserName Lib "advapi32.dll" Alias "GetUserNameA" (ByVal lpBuffer As String, ByVal nSize As Long) As Long

    ''' <summary>
    ''' Every library exposes the same pair: CreateCdKey takes a serial, and CreateAppCode also
    ''' takes an application key. iSize is passed by reference, so the native side can change it. A
    ''' library that is absent at run time fails only when one of its functions is first called.
    ''' </summary>
    Public Declare Function galravan_CreateCdKey Lib "aengeath" (ByVal sSerial As String, ByVal sCdKey As String, ByRef iSize As Integer) As Integer
    Public Declare Function galravan_CreateAppCode Lib "aengeath" (ByVal sSerial As String, ByVal sAppKey As String, ByVal sCode As String, ByRef iSize As Integer) As Integer

    ''' <summary>
    ''' Same signatures as the pair above, each bound to its own library, so the caller chooses the
    ''' variant by which name it calls.
    ''' </summary>
    Public Declare Function galravan_CreateCdKeyPr Lib "aengeathPR" (ByVal sSerial As String, ByVal sCdKey As String, ByRef iSize As Integer) As Integer
    Public Declare Function galravan_CreateAppCodePr Lib "aengeathPR" (ByVal sSerial As String, ByVal sAppKey As String, ByVal sCode As String, ByRef iSize As Integer) As Integer

    Public Declare Function galravan_CreateCdKey40 Lib "aengeath40" (ByVal sSerial As String, ByVal sCdKey As String, ByRef iSize As Integer) As Integer
    Public Declare Function galravan_CreateAppCode40 Lib "aengeath40" (ByVal sSerial As String, ByVal sAppKey As String, ByVal sCode As String, ByRef iSize As Integer) As Integer

    Public Declare Function galravan_CreateCdKeyCa Lib "aengeathCA" (ByVal sSerial As String, ByVal sCdKey As String, ByRef iSize As Integer) As Integer
    Public Declare Function galravan_CreateAppCodeCa Lib "aengeathCA" (ByVal sSerial As String, ByVal sAppKey As String, ByVal sCode As String, ByRef iSize As Integer) As Integer
    Public Declare Function galravan_CreateCdKeySe Lib "aengeathSE" (ByVal sSerial As String, ByVal sCdKey As String, ByRef iSize As Integer) As Integer
    Public Declare Function galravan_CreateAppCodeSe Lib "aengeathSE" (ByVal sSerial As String, ByVal sAppKey As String, ByVal sCode As String, ByRef iSize As Integer) As Integer

End Module
