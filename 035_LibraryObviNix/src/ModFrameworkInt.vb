''' <summary>
''' Main shows the serial dialog modally, and the program's run lasts as long as that dialog is
''' open. The public helpers read values from the Configuration section of IniApp.Ini in the install
''' folder through GALRAVAN_sGetCfg, and each rebuilds the path from GetAppInstall. The module also
''' holds registry key paths, interop declarations for the key-generation libraries and Win32, the
''' shared flags IsAssignValid and SNVal, and CPF and CNPJ check-digit validators. Errors are passed
''' on to LibraryError.
''' </summary>
Module ModFrameworkInt
    Public Const mVar_NameApplication = "Galravan.Library.FrameworkInt"                'Feito Por..\Ref_..\Programa
    Public Const mVar_NameOwner = "Dratevio Brasil Ltda"                            'Feito Por..\Ref_..\Programa
    Public PathDBase As String
    '-- Controle Serial----
    Private Const MF_BYPOSITION = &H400
    ''' <summary>
    ''' This is the process access right that lets a handle from OpenProcess be waited on with
    ''' WaitForSingleObject.
    ''' </summary>
    Public Const SYNCHRONIZE = &H100000
    ''' <summary>
    ''' These are module-wide form references shared by the forms; Main sets and clears only
    ''' frm_Serial.
    ''' </summary>
    Public frm_Serial As frmSerial
    Public frm_Cad As frmCad
    Public frm_LiberaDias As frmLiberaDias
    Public frm_LiberaSerial As frmLiberaSerial
    Public frm_ValidateAssign As frmValidateAssign
    Public frm_SelectTypeLinc As frmSelectTypeLinc
#Region "Dados Registry"
    ''' <summary>
    ''' Eleven subkeys share this base and differ only in the final two digits of the braced name,
    ''' 11 through 21.
    ''' </summary>
    Public Const mVar_Reg1 = "SOFTWARE\Classes\DefaultIcon"
    Public Const mVar_RegSub1 = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE11}"
    Public Const mVar_RegSub2 = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE12}"
    Public Const mVar_RegSub3 = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE13}"
    Public Const mVar_RegSub4 = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE14}"
    Public Const mVar_RegSub5 = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE15}"
    Public Const mVar_RegSub6 = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE16}"
    Public Const mVar_RegSub7 = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE17}"
    Public Const mVar_RegSub8 = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE18}"
    Public Const mVar_RegSub9 = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE19}"
    Public Const mVar_RegSub10 = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE20}"
    Public Const mVar_RegSub11 = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE21}"
#End Region
#Region "Controles Back-User"
    ''' <summary>
    ''' These use the same braced names as the DefaultIcon set but under InterfaceWindows, so
    ''' mVar_RegSubN and mVar_RegBackN pair up by N.
    ''' </summary>
    Public Const mVar_RegBack1 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE11}"
    Public Const mVar_RegBack2 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE12}"
    Public Const mVar_RegBack3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE13}"
    Public Const mVar_RegBack4 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE14}"
    Public Const mVar_RegBack5 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE15}"
    Public Const mVar_RegBack6 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE16}"
    Public Const mVar_RegBack7 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE17}"
    Public Const mVar_RegBack8 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE18}"
    Public Const mVar_RegBack9 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE19}"
    Public Const mVar_RegBack10 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE20}"
    Public Const mVar_RegBack11 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE21}"
#End Region
    '-- Get Return Serial
    Public DratevioCfg As String = "Dratevio.cfg"
    Public IniappIni As String = "IniApp.ini"
    ''' <summary>
    ''' The five libraries export the same pair of signatures and differ only in the name suffix. In
    ''' a Declare, a ByVal String goes out as an ANSI buffer whose contents are copied back, so
    ''' sCdKey and sCode must be pre-sized strings, and iSize is passed by reference.
    ''' </summary>
    Declare Function galravan_CreateCdKey Lib "aengeath" (ByVal sSerial As String, ByVal sCdKey As String, ByRef iSize As Short) As Short
    Declare Function galravan_CreateAppCode Lib "aengeath" (ByVal sSerial As String, ByVal sAppKey As String, ByVal sCode As String, ByRef iSize As Short) As Short
    Declare Function galravan_CreateCdKeyPr Lib "aengeathPR" (ByVal sSerial As String, ByVal sCdKey As String, ByRef iSize As Short) As Short
    Declare Function galravan_CreateAppCodePr Lib "aengeathPR" (ByVal sSerial As String, ByVal sAppKey As String, ByVal sCode As String, ByRef iSize As Short) As Short
    Declare Function galravan_CreateCdKey40 Lib "aengeath40" (ByVal sSerial As String, ByVal sCdKey As String, ByRef iSize As Short) As Short
    Declare Function galravan_CreateAppCode40 Lib "aengeath40" (ByVal sSerial As String, ByVal sAppKey As String, ByVal sCode As String, ByRef iSize As Short) As Short
    Declare Function galravan_CreateCdKeyCa Lib "aengeathCA" (ByVal sSerial As String, ByVal sCdKey As String, ByRef iSize As Short) As Short
    Declare Function galravan_CreateAppCodeCa Lib "aengeathCA" (ByVal sSerial As String, ByVal sAppKey As String, ByVal sCode As String, ByRef iSize As Short) As Short
    Declare Function galravan_CreateCdKeySe Lib "aengeathSE" (ByVal sSerial As String, ByVal sCdKey As String, ByRef iSize As Short) As Short
    Declare Function galravan_CreateAppCodeSe Lib "aengeathSE" (ByVal sSerial As String, ByVal sAppKey As String, ByVal sCode As String, ByRef iSize As Short) As Short
    Public IsAssignValid As Boolean = False
    Public SNVal As Boolean = False
    ''' <summary>
    ''' Window and menu handles are declared as 32-bit Integer here.
    ''' </summary>
    Declare Function DeleteMenu Lib "user32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Declare Function GetSystemMenu Lib "user32" (ByVal hWnd As Integer, ByVal bRevert As Integer) As Integer
    Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer
    Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As Integer
    ''' <summary>
    ''' lpBuffer is a ByVal String, so the caller must pass a string already padded to nSize
    ''' characters.
    ''' </summary>
    Private Declare Function GetUserName Lib "advapi32.dll" Alias "GetUserNameA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer

    ''' <summary>
    ''' ShowDialog blocks until the form closes, so the reference is cleared only after the user has
    ''' finished with it.
    ''' </summary>
    Public Sub Main()
        frm_Serial = New frmSerial
        With frm_Serial
            .ShowDialog()
        End With
        frm_Serial = Nothing
    End Sub

    ''' <summary>
    ''' This guarantees exactly one trailing backslash so callers can append a file name. For
    ''' example, "C:\App" becomes "C:\App\", while "C:\" is returned as it is.
    ''' </summary>
    Public Function GetAppInstall() As String
        Dim sTemp As String
        If Right(My.Application.Info.DirectoryPath, 1) = "\" Then
            sTemp = My.Application.Info.DirectoryPath
        Else
            sTemp = My.Application.Info.DirectoryPath & "\"
        End If
        Return sTemp
    End Function

    ''' <summary>
    ''' Each reader below builds the path with its own literal "IniApp.Ini" rather than the
    ''' IniappIni field, and returns whatever GALRAVAN_sGetCfg gives for the key.
    ''' </summary>
    Public Function GalravanApplication() As String
        Dim AppGet As String
        Dim sTemp As String

        sTemp = GetAppInstall()
        AppGet = GALRAVAN_sGetCfg("Configuration", "GalravanApplication", sTemp & "IniApp.Ini")
        Return AppGet
    End Function

    Public Function GalravanApplicationOle() As String
        Dim AppGet As String
        Dim sTemp As String

        sTemp = GetAppInstall()
        AppGet = GALRAVAN_sGetCfg("Configuration", "GalravanApplicationOle", sTemp & "IniApp.Ini")
        Return AppGet
    End Function

    Public Function CodeApplication() As String
        Dim CodeGet As String
        Dim sTemp As String

        sTemp = GetAppInstall()
        CodeGet = GALRAVAN_sGetCfg("Configuration", "CodeApplication", sTemp & "IniApp.Ini")
        Return CodeGet
    End Function

    Public Function SoftwareVersion() As String
        Dim SoftVers As String
        Dim sTemp As String

        sTemp = GetAppInstall()
        SoftVers = GALRAVAN_sGetCfg("Configuration", "SoftwareVersion", sTemp & "IniApp.Ini")
        Return SoftVers
    End Function

    Public Function RefApplication() As String
        Dim RefApp As String
        Dim sTemp As String

        sTemp = GetAppInstall()
        RefApp = GALRAVAN_sGetCfg("Configuration", "RefApplication", sTemp & "IniApp.Ini")
        Return RefApp
    End Function

    ''' <summary>
    ''' This returns the INI value, which is independent of the mVar_NameApplication constant.
    ''' </summary>
    Public Function NameApplication() As String
        Dim NameApp As String
        Dim sTemp As String

        sTemp = GetAppInstall()
        NameApp = GALRAVAN_sGetCfg("Configuration", "NameApplication", sTemp & "IniApp.Ini")
        Return NameApp
    End Function

    Public Function NameOwner() As String
        Dim NameOw As String
        Dim sTemp As String

        sTemp = GetAppInstall()
        NameOw = GALRAVAN_sGetCfg("Configuration", "NameOwner", sTemp & "IniApp.Ini")
        Return NameOw
    End Function

#Region "Validade CPF"
    ''' <summary>
    ''' Each entry has ten or more repeated digits. Such numbers pass the check-digit arithmetic, so
    ''' they are rejected by direct comparison.
    ''' </summary>
    Dim dadosArray As String() = {"000.000.000-00", "111.111.111-11", "222.222.222-22", "333.333.333-33", "444.444.444-44", "555.555.555-55", "666.666.666-66", "777.777.777-77", "888.888.888-88", "999.999.999-99"}

    Public Function ValidaCPF(ByVal CPF As String) As Boolean
        Dim iCont As Integer
        Dim iCont1 As Integer
        Dim iSoma As Integer
        Dim iDig As Integer

        ' The length test sits inside the loop, so it runs on the first pass. Anything other than
        ' the 14-character form "ddd.ddd.ddd-dd" fails at once.
        CPF = CPF.Trim()
        For iCont = 0 To dadosArray.Length - 1
            If CPF.Length <> 14 Or dadosArray(iCont).Equals(CPF) Then Return False
        Next
        ' This removes the separators by fixed position and assumes the dots and dash are where
        ' the format puts them. For example, "111.444.777-35" becomes "11144477735".
        CPF = CPF.Substring(0, 3) + CPF.Substring(4, 3) + CPF.Substring(8, 3) + CPF.Substring(12)
        ' The first pass weights digits 1 to 9 by 10 down to 2. The second pass weights digits 1
        ' to 10 by 11 down to 2, so it includes the first check digit.
        For iCont1 = 0 To 1
            iSoma = 0
            For iCont = 0 To 8 + iCont1
                ' Val returns 0 for a non-digit character, so stray letters count as zero rather
                ' than raising an error.
                iSoma = iSoma + Val(CPF.Substring(iCont, 1)) * (10 + iCont1 - iCont)
            Next
            ' The expression iSoma - Int(iSoma/11)*11 is iSoma mod 11. For "11144477735" the first
            ' sum is 162, and 162 mod 11 = 8, giving 11-8 = 3. The second sum is 204, and 204 mod
            ' 11 = 6, giving 11-6 = 5. That matches "35".
            iDig = 11 - (iSoma - Int(iSoma / 11) * 11)
            ' A remainder of 0 or 1 would give 11 or 10, which are not single digits, so the check
            ' digit becomes 0.
            If iDig = 10 Or iDig = 11 Then iDig = 0
            If iDig <> Val(CPF.Substring(9 + iCont1, 1)) Then Return False
        Next
        Return True
    End Function
#End Region
#Region "Validade CNPJ"
    Private bValida As Boolean
    Private sCPF As String
    Private sCNPJ As String
    Private Const msgErro = "Dados Inválidos"

    ''' <summary>
    ''' The input must be the 18-character form "dd.ddd.ddd/dddd-dd", or the function returns False.
    ''' </summary>
    Public Function ValidaCNPJ(ByVal CNPJ As String) As Boolean
        Dim iCont As Integer
        Dim CNPJ_Aux() As String
        Dim b As Boolean

        CNPJ = CNPJ.Trim()
        For iCont = 0 To dadosArray.Length - 1
            If CNPJ.Length <> 18 Or dadosArray(iCont).Equals(CNPJ) Then Return False
        Next
        ' This cuts out the five digit groups by fixed position. For example, "11.222.333/0001-81"
        ' becomes "11222333000181".
        ReDim CNPJ_Aux(4)
        CNPJ_Aux(0) = CNPJ.Substring(0, 2)
        CNPJ_Aux(1) = CNPJ.Substring(3, 3)
        CNPJ_Aux(2) = CNPJ.Substring(7, 3)
        CNPJ_Aux(3) = CNPJ.Substring(11, 4)
        CNPJ_Aux(4) = CNPJ.Substring(16)
        CNPJ = CNPJ_Aux(0) + CNPJ_Aux(1) + CNPJ_Aux(2) + CNPJ_Aux(3) + CNPJ_Aux(4)
        ' All zeros would pass the arithmetic, because every sum is 0 and gives check digit 0, so
        ' it is refused here.
        If CNPJ = "00000000000000" Then Return False
        ' efetivaValidacao has no declared return type, so b receives its Boolean result through
        ' conversion.
        b = efetivaValidacao(CNPJ)
        If b = True Then Return True Else Return False
    End Function

    Private Function efetivaValidacao(ByVal cnpj As String)
        Dim CNPJA(13) As Integer
        Dim iCont As Integer
        Dim iNumreroVerificador1 As Integer
        Dim iNumreroVerificador2 As Integer
        Dim iSoma As Integer

        For iCont = 0 To CNPJA.Length - 1
            ' A non-digit character makes the number invalid before the implicit string-to-Integer
            ' conversion.
            If cnpj(iCont) < "0"c Or cnpj(iCont) > "9"c Then Return False
            ' The one-character string is converted implicitly to Integer, which is why the
            ' non-digit test has to come first.
            CNPJA(iCont) = cnpj.Substring(iCont, 1)
        Next
        ' The first check digit uses weights 5,4,3,2,9,8,7,6,5,4,3,2 over the first 12 digits. For
        ' "11222333000181" the sum is 102, and 102 mod 11 = 3, giving 11-3 = 8, which matches
        ' CNPJA(12).
        iSoma = CNPJA(0) * 5 + CNPJA(1) * 4 + CNPJA(2) * 3 + CNPJA(3) * 2 + CNPJA(4) * 9 + CNPJA(5) * 8 + CNPJA(6) * 7 + CNPJA(7) * 6 + CNPJA(8) * 5 + CNPJA(9) * 4 + CNPJA(10) * 3 + CNPJA(11) * 2
        iSoma = iSoma - (11 * (Int(iSoma / 11)))
        If iSoma = 0 Or iSoma = 1 Then
            iNumreroVerificador1 = 0
        Else
            iNumreroVerificador1 = 11 - iSoma
        End If
        If iNumreroVerificador1 = CNPJA(12) Then
            ' The second check digit uses weights 6 down to 2, then 9 down to 2, over 13 digits
            ' including the first check digit. The example gives 120, and 120 mod 11 = 10, giving
            ' 11-10 = 1, which matches CNPJA(13).
            iSoma = CNPJA(0) * 6 + CNPJA(1) * 5 + CNPJA(2) * 4 + CNPJA(3) * 3 + CNPJA(4) * 2 + CNPJA(5) * 9 + CNPJA(6) * 8 + CNPJA(7) * 7 + CNPJA(8) * 6 + CNPJA(9) * 5 + CNPJA(10) * 4 + CNPJA(11) * 3 + CNPJA(12) * 2
            iSoma = iSoma - (11 * (Int(iSoma / 11)))

            ' As with the first digit, a remainder of 0 or 1 maps to check digit 0.
            If iSoma = 0 Or iSoma = 1 Then
                iNumreroVerificador2 = 0
            Else
                iNumreroVerificador2 = 11 - iSoma
            End If

            If iNumreroVerificador2 = CNPJA(13) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

#End Region


    ''' <summary>
    ''' Registra o erro no log da aplicação (Galravan.Library.Log.LibraryError); mostra a mensagem quando ShowMessage.
    ''' </summary>
    Public Sub CreateErrorGalravan(ByVal ErrorObject As Object, ByVal Message As String, Optional ByVal ShowMessage As Boolean = False,
                                   Optional ByVal NameApplication As String = "", Optional ByVal NameOwner As String = "",
                                   Optional ByVal NameClass As String = "", Optional ByVal CodeError As String = "")
        ' A new LibraryError is created on each call and not kept. Every argument is forwarded
        ' unchanged, including the empty-string defaults.
        Dim LibraryError As New Galravan.Library.Log.LibraryError
        LibraryError.CreateErrorGalravan(ErrorObject, Message, ShowMessage, NameApplication, NameOwner, NameClass, CodeError)
    End Sub

End Module
