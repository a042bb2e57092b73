Imports System.Data.OleDb
Imports Microsoft.Win32


''' <summary>
''' Exposed to COM under the ProgId above. The class ties serial checks, installation and
''' authorization codes, and trial counters to one character substitution (EncriptCode/DecriptCode).
''' The counters live in four places: IniApp.ini, a per-application cfg file, the "prefix;value"
''' pairs of CadSetup.ini, and the ApwrPInfo table opened through LibraryConnection. Mirrored values
''' are kept under two HKEY_CURRENT_USER keys. Several methods depend on each other's layouts.
''' AddDtOL and AddDtPOL write the dates that ActOL reads, SK_SN writes the cfg values that EX_SN
''' and CreateOL read, and CreateOL builds the string that ReturnOL takes apart.
''' </summary>
<System.Runtime.InteropServices.ProgId("LibraryValidation_NET.LibraryValidation")> Public Class LibraryValidation

    Private LibraryApplication_Renamed As LibraryApplication
    ''' <summary>
    ''' Created on first use by ExistSoftware, SetInfo_Olesve32, CreateKeyValidation and
    ''' EditInfo_Olesve32, then reused, so all of them open connections through one helper instance;
    ''' Class_Terminate_Renamed sets it back to Nothing.
    ''' </summary>
    Private LibraryConnection_Renamed As LibraryConnection


#Region "Constants"

    'Application Constants
    Private Const mVar_NameClass As String = "LibraryValidation"
    'End Application Constants

#End Region

#Region "Public variables"

    ''' <summary>
    ''' Inputs that CreateCodInstalation reads, so they must be set before calling it. mVar_CdKey
    ''' becomes the fourth code segment, and mVar_NroSerie supplies the characters for the fifth and
    ''' sixth.
    ''' </summary>
    Public mVar_CdKey As String
    Public mVar_NroSerie As String
    ''' <summary>
    ''' When empty, CreateCodInstalation replaces it with "81". That replacement stays in the field,
    ''' so later calls and other users of the instance see it.
    ''' </summary>
    Public mVar_Versao As String
    ''' <summary>
    ''' When empty, CreateCodInstalation stores "5396" here, and the value remains on the instance
    ''' afterwards.
    ''' </summary>
    Public mVar_Cod_Produto As String
    ''' <summary>
    ''' Only its first two characters are used, as the start of the first installation-code segment;
    ''' an empty value makes that part "00".
    ''' </summary>
    Public mVar_DtInstalacao As String

    Private Const DiasExecut As Short = 30

#End Region

#Region "Initialize class"

    ''' <summary>
    ''' Initialize object class 
    ''' </summary>
    ''' <remarks>Not used parameter</remarks>
    Private Sub Class_Initialize_Renamed()
    End Sub
    '-------------------------------------------------------------------------------

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Terminate object class
    ''' </summary>
    ''' <remarks>Not used parameter</remarks>
    Private Sub Class_Terminate_Renamed()
        Dim mConectionDB As Object = Nothing
        Dim mValidation As Object = Nothing
        ' Clearing the connection helper means the next database method builds a new one through
        ' its own Is Nothing check.
        LibraryApplication_Renamed = Nothing
        LibraryConnection_Renamed = Nothing
    End Sub

#End Region

#Region "Methods Validation Class v1.2.9"

    Public Function Class_LibraryValidation() As Object
        Try

        Catch Ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Permite gerar e gravar a chave do windows de validação. 
    ''' RETORNA @Valid caso não aja restrições. Retorna @Invalid caso tenha alguma coisa errada !.
    ''' </summary>
    ''' <param name="WinFolder">Pasta windows</param>
    ''' <returns>@Valid ou mensagem @Invalid</returns>
    ''' <remarks></remarks>
    Public Function CLR_SR(ByVal WinFolder As String) As Object
        Try
            ' A separate instance is used, so this call touches neither this object's public
            ' fields nor its connection helper.
            Dim mCrtWw As LibraryValidation = New Library_ObviNix.LibraryValidation
            ' CK_SN catches its own exceptions and signals bad input through its return value.
            ' That value is not inspected here, so "@Valid" is returned whenever the instance can
            ' be built and the call comes back.
            Dim Rp As Object = mCrtWw.CK_SN(WinFolder)
            Return "@Valid"
        Catch errCr As Exception
            Return "@Invalid information CAD - Version windows not found - " & errCr.Message
        End Try
    End Function

    Function CR_SR() As String
        Dim mCrtWw As LibraryValidation = New Library_ObviNix.LibraryValidation
        ' Cancelling the box or leaving it blank yields an empty string. CK_SN rejects that on its
        ' length check and answers with its "@" message, which the box below then shows.
        Dim mKeyCad As String = InputBox("Insert Autocad Key for lock windows: ", "Register Autocad locker", "")
        Dim rp As Object = mCrtWw.CK_SN(mKeyCad)
        ' The text shown is whatever CK_SN returned: an encoded key, one of its "@" messages, or
        ' "FFFF" after a parse failure. The function itself always returns an empty string.
        MsgBox("Registration Autocad Failed - " & rp)
        Return ""
    End Function

    ''' <summary>
    ''' Return result form boxes dialog
    ''' </summary>
    ''' <returns>True Valid, False Noo valid or canceled</returns>
    ''' <remarks>With load form for serie numbers from the software</remarks>
    Public Function LS_OM() As Boolean
        ' The form reference is declared outside this class. It is created only when not already
        ' set and is reset to Nothing after the modal dialog closes, so the next call builds a
        ' fresh form unless something else assigns it.
        If frm_LiberaSerial Is Nothing Then
            frm_LiberaSerial = New Library_ObviNix.frmLiberaSerial
        End If
        With frm_LiberaSerial
            .ShowDialog()
        End With
        frm_LiberaSerial = Nothing
    End Function

    ''' <summary>
    ''' Return result from serial and key validation for the software
    ''' </summary>
    ''' <returns>True Valid, False Not valid</returns>
    ''' <remarks>With load form for serie numbers from the software</remarks>
    Public Function VA_SN() As Boolean
        ' Reset before the dialog opens, so a True left over from an earlier dialog cannot leak
        ' into this result; if nothing sets it during ShowDialog the call returns False.
        IsAssignValid = False
        If frm_ValidateAssign Is Nothing Then
            frm_ValidateAssign = New Library_ObviNix.frmValidateAssign
        End If
        With frm_ValidateAssign
            .ShowDialog()
        End With
        frm_ValidateAssign = Nothing
        Return IsAssignValid
    End Function

    Public Function LC_SN() As Boolean
        If frm_LiberaDias Is Nothing Then
            frm_LiberaDias = New Library_ObviNix.frmLiberaDias
        End If
        With frm_LiberaDias
            ' Show is non-modal, so True comes back at once without waiting for the user. The
            ' reference is not cleared, so later calls reuse the same form while it stays
            ' assigned.
            .Show()
        End With
        Return True
    End Function

    ''' <summary>
    ''' Return result form boxes dialog
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>True or False, raise exception if not found register's</remarks>
    Public Function EX_SN() As Boolean
        Dim nameApp As String
        Dim CodP As String
        Dim S As String = GetAppInstall()
        Dim UserS1 As String
        Dim UserS2 As String
        Dim UserS3 As String
        Dim UserS5 As String
        ' The application code in IniApp.ini decides which cfg file holds the user entries. A
        ' case-insensitive "ahid" selects Ahid.cfg, and any other value, including an unrecognized
        ' one, falls back to Apower.cfg.
        Dim XCodp As String = "Configuration"
        Dim XCodApp As String = "GalravanApplication"
        Dim xFile As String = GetAppInstall() & "IniApp.ini"
        nameApp = GetCfg(XCodp, XCodApp, xFile)
        Dim CodPCript As String = ""
        Select Case nameApp.ToString.ToLower
            Case "AHID".ToLower
                CodPCript = "Ahid.cfg"
            Case "APWR".ToLower
                CodPCript = "Apower.cfg"
            Case Else
                CodPCript = "Apower.cfg"
        End Select
        ' SoftwareApp is the second serial part that SK_SN stores. Us3 and Us5 are read under
        ' these names, while SK_SN writes them as US3 and US5. All three must be non-empty for a
        ' True result.
        CodP = GALRAVAN_sGetCfg("Configuration", "SoftwareApp", S & "Iniapp.ini")
        UserS1 = GALRAVAN_sGetCfg("GENERAL", "Us3", S & CodPCript)
        UserS5 = GALRAVAN_sGetCfg("GENERAL", "Us5", S & CodPCript)

        Dim Codapp As String = GALRAVAN_sGetCfg("Configuration", "CodeApplication", S & "Iniapp.ini")

        ' When the cfg copy of Us3 is blank, the value is recovered from the registry. It is HX001
        ' under the third path that ReturnRegistryWindows_Version gives for the CodeApplication
        ' entry, read from HKEY_CURRENT_USER (&H80000001).
        If UserS1.ToString.Trim = "" Then
            Dim regWin As New ArrayList
            regWin = ReturnRegistryWindows_Version(Codapp)
            Dim hWin As Integer = &H80000001
            Dim W As String = regWin.Item(2)
            Dim K As String = "HX001"
            Dim Svalue As Object = QueryValue(hWin, W, K)
            regWin.Item(2) = W
            Dim RegGAppv As String = Svalue.ToString
            ' A non-empty registry value is decoded and written back to the cfg as Us3, with Us5
            ' set to the literal "EDIT". The next call then finds the cfg filled and skips this
            ' registry lookup.
            If RegGAppv <> "" Then
                UserS1 = DecriptCode(RegGAppv)
                UserS5 = "EDIT"
                GALRAVAN_bSetCfg("GENERAL", "Us3", UserS1, S & CodPCript)
                GALRAVAN_bSetCfg("GENERAL", "Us5", "EDIT", S & CodPCript)
            End If
        End If
        ' Or does not short-circuit, so all three operands are evaluated; any single empty value
        ' is enough for False.
        If CodP = "" Or UserS1.ToString = "" Or UserS5.ToString = "" Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Return result form boxes dialog
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>True or False, don't raise exceptions if not found register's</remarks>
    Public Function CF_SN() As Boolean
        ' Unlike the other dialog methods, this always creates a new frmSerial. SNVal is reset
        ' first so the result reflects only this dialog, and any exception while creating or
        ' showing the form gives False.
        Try
            frm_Serial = New Library_ObviNix.frmSerial
            SNVal = False
            With frm_Serial
                .ShowDialog()
            End With
            frm_Serial = Nothing
            Return SNVal
        Catch Ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Allows to save information from the user cad. Returns true when programming all the information proposal
    ''' </summary>
    ''' <returns>True or False, don't raise exceptions if not found register's</returns>
    ''' <remarks>Requires the installation key and information clients  </remarks>
    Public Function SK_SN(ByVal MNameUser As String, ByVal MNameOwner As String, ByVal Sn As String, ByVal CdKey As String) As Object
        Try
            Dim TP As String = "Configuration"
            Dim AP As String = "GalravanApplication"
            Dim xFile As String = GetAppInstall() & "IniApp.ini"
            ' Same application-code choice as EX_SN, so the cfg file written here is the one EX_SN
            ' reads back.
            Dim xCodp As String = GetCfg(TP, AP, xFile)
            Dim CodPCript As String = ""
            Select Case xCodp.ToString.ToLower
                Case "AHID".ToLower
                    CodPCript = "Ahid.cfg"
                Case "APWR".ToLower
                    CodPCript = "Apower.cfg"
                Case Else
                    CodPCript = "Apower.cfg"
            End Select
            ' Sn needs at least two dash-separated parts to get past this line and four to finish.
            ' With two or three parts the later Split indexes throw into the Catch after
            ' SoftwareApp, US1 and US2 have already been written; with fewer than two nothing is
            ' written.
            Dim CrSN As String = Sn.ToString.Split("-")(1)
            Dim sFolder As String = GetAppInstall()
            Dim pathDb As String
            Dim UserS1 As String = ""
            Dim UserS3 As String = ""
            Dim UserS2 As String = ""
            Dim UserS4 As String = ""
            Dim UserS5 As String = ""
            Dim UserS6 As String = ""
            Const Executions As String = "00"
            ' Example: Sn "23-0150-45678-05" stores "0150" as SoftwareApp.
            GALRAVAN_bSetCfg("Configuration", "SoftwareApp", CrSN, sFolder & "IniApp.ini")
            UserS1 = MNameUser
            GALRAVAN_bSetCfg("GENERAL", "US1", UserS1, sFolder & CodPCript)
            UserS2 = MNameOwner
            GALRAVAN_bSetCfg("GENERAL", "US2", UserS2, sFolder & CodPCript)

            Dim Ser3(4) As String
            Ser3(0) = Sn.Split("-")(0)
            Ser3(1) = "-"
            Ser3(2) = Sn.Split("-")(2)
            Ser3(3) = "-"
            Ser3(4) = Sn.Split("-")(3)
            ' US3 is the serial with its second part removed. The example above gives
            ' "23-45678-05", the form CreateOL_IApplicationWindows later splits to read "45678"
            ' and "05".
            UserS3 = String.Concat(Ser3)

            GALRAVAN_bSetCfg("GENERAL", "US3", UserS3, sFolder & CodPCript)
            Dim StrFecha(4) As String
            ' Month, day and year are joined in that order with dashes. The Integer parts are
            ' converted straight to String, so single-digit months and days carry no leading zero.
            StrFecha(0) = System.DateTime.Today.Month
            StrFecha(1) = "-"
            StrFecha(2) = System.DateTime.Today.Day
            StrFecha(3) = "-"
            StrFecha(4) = System.DateTime.Today.Year
            UserS4 = String.Concat(StrFecha)
            GALRAVAN_bSetCfg("GENERAL", "US4", UserS4, sFolder & CodPCript)
            UserS5 = CdKey
            GALRAVAN_bSetCfg("GENERAL", "US5", UserS5, sFolder & CodPCript)
            ' The run field starts at the fixed "00" on every registration.
            UserS6 = Executions
            GALRAVAN_bSetCfg("GENERAL", "US6", UserS6, sFolder & CodPCript)
            GALRAVAN_bSetCfg("GENERAL", "LANGUAGE", "504F52", sFolder & CodPCript)
            ' The CadRegister path from IniApp.ini must have at least six backslash-separated
            ' segments. The first four are kept as the folder, the fifth is dropped, and the sixth
            ' is appended to a name derived from US3. Example: "C:\a\b\c\d\e.x" becomes
            ' "C:\a\b\c\", then DecriptCode of "234567805", then "e.x".
            pathDb = GALRAVAN_sGetCfg("Configuration", "CadRegister", sFolder & "IniApp.ini")
            Dim xRfolder As Object = pathDb.Split("\")
            Dim fileDb As String = xRfolder(0) & "\" & xRfolder(1) & "\" & xRfolder(2) & "\" & xRfolder(3) & "\"
            Dim NameFile As String = DecriptCode(UserS3.Replace("-", "")) & xRfolder(5)
            ' The rebuilt path goes to the cfg file, not back to IniApp.ini, so IniApp.ini keeps
            ' the template path for later registrations.
            GALRAVAN_bSetCfg("Configuration", "CadRegister", fileDb & NameFile, sFolder & CodPCript)
            Return True
        Catch ext As Exception
            MsgBox("Restrição ao salvar os dados do seu software - " & ext.Message, MsgBoxStyle.Information, "Dados inválidos")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Allows to obtain parameters of installation
    ''' </summary>
    ''' <param name="NSe">Serial number</param>
    ''' <returns>"Valores numéricos"</returns>
    ''' <remarks>Requires serial number, returns the numerical values for variables on validations </remarks>
    Public Function CK_SN(ByVal NSe As String) As Object
        Try
            Dim CodeKey As String
            Dim nPath As String
            Dim apCfg As String = GetAppInstall() & "IniApp.ini"
            ' Defaults of 13 characters and 4 parts apply unless the Caracteres section of
            ' IniApp.ini holds numeric LenInteger or LenIntegerTr overrides.
            Dim lSerial As Integer = 13
            Dim lSerialTr As Integer = 4

            Dim CodSe As String = NSe
            Dim s1 As String
            Dim s2 As String
            Dim s3 As String
            Dim s4 As String
            Dim zint As String
            If IsNumeric(GALRAVAN_sGetCfg("Caracteres", "LenInteger", apCfg)) Then
                lSerial = GALRAVAN_sGetCfg("Caracteres", "LenInteger", apCfg)
            End If
            If IsNumeric(GALRAVAN_sGetCfg("Caracteres", "LenIntegerTr", apCfg)) Then
                lSerialTr = GALRAVAN_sGetCfg("Caracteres", "LenIntegerTr", apCfg)
            End If
            ' The length check counts every non-dash character, not only digits. The part check is
            ' a minimum, so extra parts pass. Either failure returns a message starting with "@"
            ' instead of a key.
            If CodSe.Replace("-", "").Length <> lSerial Then
                Return "@O número de série informado não está correto. Verifique por favor !"
            End If
            If CodSe.Split("-").Length < lSerialTr Then
                Return "@O número de série informado não está com o formato correto. Verifique por favor !"
            End If
            CodeKey = ""
            s1 = CodSe.Split("-")(0)
            ' The second part is lowered and any "t" becomes "9", so a serial carrying that letter
            ' in its second part still parses as a number.
            s2 = CodSe.Split("-")(1).ToString.ToLower.Replace("T".ToLower, "9")
            s3 = CodSe.Split("-")(2)
            s4 = CodSe.Split("-")(3)
            ' Worked example for "23-0150-45678-05". Itg1 = 2*3 = 6 and Itg2 = |150 - 6| = 144.
            ' Itg3 = (4+5)*6 - (7+8) = 39, cut to its first digit "3" because it exceeds 10. Itg4
            ' = 5 - 1 = 4, so CodeKey = "6" & "4" & "144" & "3" = "641443" before encoding.
            Dim Itg1 As String = Integer.Parse(s1.Substring(0, 1)) * Integer.Parse(s1.Substring(1, 1))
            Dim Itg2 As String = Integer.Parse(s2) - Integer.Parse(Itg1)
            If Itg2 < 0 Then
                Itg2 = Itg2 * -1
            End If
            Dim Itg3 As String = (Integer.Parse(s3.Substring(0, 1)) + Integer.Parse(s3.Substring(1, 1))) * Integer.Parse(s3.Substring(2, 1)) - (Integer.Parse(s3.Substring(3, 1)) + Integer.Parse(s3.Substring(4, 1)))
            ' Only values above 10 are cut to their first character. Exactly 10 stays two digits,
            ' and a negative result keeps its minus sign, which EncriptCode passes through as a
            ' dash.
            If (Integer.Parse(Itg3) > 10) Then
                Itg3 = Itg3.Substring(0, 1)
            End If
            Dim Itg4 As String = Integer.Parse(s4) - 1
            CodeKey = Itg1 & Itg4 & Itg2 & Itg3
            ' The digits go through EncriptCode, so the example key "641443" is returned as
            ' "38488A".
            CodeKey = EncriptCode(CodeKey)
            Return CodeKey
        Catch ext As Exception
            ' Any parse failure ends here with the fixed "FFFF" result. Causes include a
            ' non-numeric part, a first part shorter than two characters, or a third part shorter
            ' than five.
            Return "FFFF"
        End Try
    End Function

    ''' <summary>
    ''' Validates if there are number series previously entered, valid for Single Y Networked
    ''' </summary>
    ''' <param name="DT">DataTable</param>
    ''' <param name="Serial_CdKey">Serial_CdKey</param>
    ''' <returns>True or False</returns>
    ''' <remarks>Requires DataTable</remarks>
    Public Function WriteFileSerial(ByVal Dt As DataTable, ByVal Serial_CdKey As String) As Boolean
        Dim inserted As Boolean = True
        Dim Iserie As Boolean = False
        Dim NumSerial As String
        Dim Itg4 As String
        Dim passOk As Boolean = True
        Dim xExistCdSerial As String = ""
        Dim Reg As Integer = 0
        Dim Err As New ArrayList
        Try

            ' Serial_CdKey must be "serial|key". Without a "|" the index throws, and the Catch
            ' below shows a message yet still returns True.
            NumSerial = Serial_CdKey.Split("|")(0)
            Itg4 = Serial_CdKey.Split("|")(1)
            With My.Computer.FileSystem
                ' An empty table means no earlier serial is recorded, so any serial is accepted.
                If Dt.Rows.Count <= 0 Then
                    Return True
                Else
                    Reg = Dt.Rows.Count
                    Select Case Reg
                        Case 1
                            ' With one stored row, an exact case-insensitive match of
                            ' "NumSerial|CdKey" is accepted at once.
                            xExistCdSerial = (Dt.Rows(0)("NumSerial")) & "|" & Dt.Rows(0)("CdKey")
                            If xExistCdSerial.ToLower = Serial_CdKey.ToLower Then
                                Return True
                            Else
                                ' And binds tighter than Or, so this reads: the stored pair
                                ' contains a "t" and the new serial is either the fixed literal
                                ' serial or also contains a "t". The test runs on the whole stored
                                ' pair, so a "t" in the stored CdKey counts too. Example: stored
                                ' "12T-..." with new "34T-..." is refused, while a stored pair
                                ' without any "t" lets every new serial through.
                                If xExistCdSerial.ToString.ToLower.Contains("T".ToLower) And NumSerial = "130-000-04777-09" Or xExistCdSerial.ToString.ToLower.Contains("T".ToLower) And NumSerial.ToLower.Contains("T".ToLower) Then
                                    MsgBox("Não é possível utilizar o número de série de avaliação na máquina. Entre em contato com nosso departamento de suporte técnico!", MsgBoxStyle.Information, "Número de série bloqueado")
                                    Return False
                                Else
                                    Return True
                                End If
                            End If
                        Case Else
                            ' With two or more rows, only a new serial containing a "t" or equal
                            ' to the fixed literal is checked; any other serial is accepted
                            ' without looking at the rows.
                            If NumSerial.ToLower.Contains("T".ToLower) Or NumSerial = "130-000-04777-09" Then
                                Dim view As New DataView(Dt)
                                ' RowFilter's LIKE follows DataTable.CaseSensitive, which is False
                                ' by default, so a lowercase "t" in a stored serial also matches.
                                ' Only the NumSerial column is examined here, unlike the one-row
                                ' case.
                                view.RowFilter = "NumSerial Like '%T%' or NumSerial = '130-000-04777-09'"
                                If view.ToTable().Rows.Count > 0 Then
                                    MsgBox("Não é possível utilizar o número de série de avaliação na máquina. Entre em contato com nosso departamento de suporte técnico!", MsgBoxStyle.Information, "Número de série bloqueado")
                                    Return False
                                Else
                                    Return True
                                End If
                            Else
                                Return True
                            End If
                    End Select
                End If
            End With
        Catch ext As Exception
            MsgBox("Restrição de validação de serial - Número serial com limitações - " & ext.Message, MsgBoxStyle.Information, "Restrição de serial")
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Return authorization code of windows of Autodesk Inventor ® and  AutoCAD ®
    ''' </summary>
    ''' <param name="IdKeyHD"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateVL_IApplicationWindows(ByVal IdKeyHD As String) As Object
        Try
            Dim pCode As String = ""
            Dim Ath1, Ath2, Ath3, Athd As String
            Dim athLast As String
            ' Takes the four-digit year and reverses it: for year digits abcd, athLast becomes
            ' dcba, so Ath1 starts with b and ends with d, and Ath3 ends with c. The "/" in the
            ' format is replaced by the current culture's date separator, so the split expects
            ' that separator to be "/".
            athLast = DateTime.Today.ToString("dd/MM/yyyy").Split("/")(2).ToString
            athLast = athLast.Substring(3, 1) & athLast.Substring(2, 1) & athLast.Substring(1, 1) & athLast.Substring(0, 1)
            Ath1 = athLast.Substring(2, 1)
            Ath1 = Ath1 + IdKeyHD.Substring(3, 2)
            Ath1 = Ath1 + athLast.Substring(0, 1)
            ' IdKeyHD must be at least 15 characters long, since the highest index read is 14.
            ' Shorter input throws, and the Catch shows a message and returns Nothing.
            Ath2 = IdKeyHD.Substring(8, 2)
            ' The last character comes from the first dash-separated segment, at an index equal to
            ' the number of dashes in IdKeyHD. A key with three dashes picks the fourth character
            ' of that segment; a first segment too short for that index throws.
            Ath2 = Ath2 & IdKeyHD.Substring(0, 1) & IdKeyHD.Split("-")(0).Substring(IdKeyHD.Split("-").Length - 1, 1)
            Ath3 = IdKeyHD.Substring(1, 1)
            Ath3 = Ath3 + IdKeyHD.Substring(10, 1) + IdKeyHD.Substring(12, 1)
            Ath3 = Ath3 + athLast.Substring(1, 1)
            Athd = IdKeyHD.Substring(2, 1) & IdKeyHD.Substring(6, 1) & IdKeyHD.Substring(5, 1) & IdKeyHD.Substring(14, 1)
            ' AthY is the two-digit year followed by the two-digit month.
            Dim AthY As String = DateTime.Today.ToString("dd/MM/yy").ToString.Split("/")(2) & DateTime.Today.ToString("dd/MM/yy").ToString.Split("/")(1)
            ' Only the second, fourth and fifth segments are encoded. The first and third keep the
            ' raw characters taken from IdKeyHD and the year.
            pCode = Ath1 & "-" & EncriptCode(Ath2) & "-" & Ath3 & "-" & EncriptCode(Athd) & "-" & EncriptCode(AthY)
            Return pCode
        Catch ext As Exception
            MsgBox("Restrição na geração do código de autorização da assinatura. Caso persista esta mensagem, entre em contato com nosso departamento de suporte técnico...", MsgBoxStyle.Information, "Restrição")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Allows to comparte initials and final dates to the register software Systems Autodesk® AutoCAD®
    ''' </summary>
    ''' <returns>True and False </returns>
    ''' <remarks>1/3</remarks>
    Public Function CreateOL_IApplicationWindows() As Object
        Try
            Dim Athd As String = System.DateTime.Now.ToString("dd/MM/yy")
            Dim pCode As String = ""
            Dim AthY, AthM, AthYy As String
            Dim Rsrv As String = ""
            Dim athLast As String
            ' Despite the names, AthM holds the encoded month (index 1), AthY the encoded day
            ' (index 0) and AthYy the encoded two-digit year (index 2).
            AthM = Me.EncriptCode(Athd.Split("/")(1))
            AthY = Me.EncriptCode(Athd.Split("/")(0))
            AthYy = Me.EncriptCode(Athd.Split("/")(2))
            Dim Codapp As String = "APWR"
            Dim Cle As String = "00000"
            Dim swt As String = ""
            pCode = AthM
            Dim xCodp As String = "Configuration"
            Dim xTPathapp As String = "GalravanApplication"
            Dim xpath As String = GetAppInstall() & "IniApp.ini"
            Codapp = GetCfg(xCodp, xTPathapp, xpath)
            ' Matching here is case-sensitive, unlike EX_SN. The AHID codes read Ahid.ini, and
            ' every other code reads Apower.cfg.
            Select Case Codapp
                Case "APWR", "APOWER"
                    swt = GetCfg("GENERAL", "Us3", GetAppInstall() & "Apower.cfg")
                Case "AHID", "AHIDRO"
                    swt = GetCfg("GENERAL", "Us3", GetAppInstall() & "Ahid.ini")
                Case Else
                    swt = GetCfg("GENERAL", "Us3", GetAppInstall() & "Apower.cfg")
            End Select

            ' Us3 is expected in SK_SN's "p0-p2-p3" form, so Cle gets the middle part and Rsrv the
            ' last; "23-45678-05" gives "45678" and "05". A non-empty Us3 with fewer than two
            ' dashes throws into the Catch, and an empty one falls back to the fixed values.
            If swt <> "" Then
                Cle = swt.Split("-")(1)
                Rsrv = swt.Split("-")(2)
            Else
                Cle = "54321"
                Rsrv = "99"
            End If
            ' EncriptCode keeps length, so with a 5-character Cle and a 2-character Rsrv the
            ' encoded layout is fixed. Positions 0-1 hold the month, 2-6 Cle, 7 the dash, 8-9 the
            ' year, 10-11 Rsrv, 12-13 the day, and 14 onward the disk serial.
            ' ReturnOL_IApplicationWindows reads exactly these positions back.
            pCode = pCode & EncriptCode(Cle) & "-" & AthYy & Me.EncriptCode(Rsrv) & AthY

            athLast = GetHDSerialNo("")
            ' The value from GetHDSerialNo is encoded and appended as the open-ended tail.
            athLast = EncriptCode(athLast)
            pCode = pCode & athLast
            Return pCode
        Catch ext As Exception
            Return "0000000-HHHHHHHH - " & ext.Message
        End Try
    End Function

    ''' <summary>
    ''' Allows to compare initials and final dates for the record software's systems I of revit 2011 to 2016
    ''' </summary>
    ''' <param name="IdOL">Start code</param>
    ''' <returns>1/3</returns>
    ''' <remarks></remarks>
    Public Function ReturnOL_IApplicationWindows(ByVal IdOL As String) As Object
        Try
            Dim Athd As String = System.DateTime.Now.ToString("dd/MM/YY")
            Dim pCode As String = ""
            Dim AthY, AthM, AthYy, AthDay As String
            AthY = ""
            AthM = ""
            AthYy = ""
            AthDay = ""
            Dim HDSerial As String = ""
            Dim rpx As String = ""
            Dim Codapp As String = "APWR"
            Dim Cle As String = "00000"
            Dim swt As String = ""
            ' Each field is decoded only when IdOL is long enough to hold it, so a short code
            ' leaves later fields at their empty or default values. The disk-serial slice below
            ' has no such guard, so anything shorter than 14 characters throws into the Catch.
            Dim zint As Integer = IdOL.Length
            If zint >= 2 Then AthM = Me.DecriptCode(IdOL.Substring(0, 2))
            If zint >= 7 Then Cle = Me.DecriptCode(IdOL.Substring(2, 5))
            If zint >= 10 Then AthYy = Me.DecriptCode(IdOL.Substring(8, 2))
            If zint >= 12 Then AthY = Me.DecriptCode(IdOL.Substring(10, 2))
            If zint >= 14 Then AthDay = Me.DecriptCode(IdOL.Substring(12, 2))
            ' Everything from position 14 on is taken as the disk serial, so a code of exactly 14
            ' characters yields an empty serial. Position 7, the dash, is never read.
            HDSerial = IdOL.Substring(14, zint - 14)
            HDSerial = Me.DecriptCode(HDSerial)
            ' The text shows day/month/two-digit year, then the middle serial part joined to the
            ' last serial part, then the disk serial.
            rpx = "Data máquina: " & AthDay & "/" & AthM & "/" & AthYy & vbNewLine & _
            "Serial: " & Cle & "-" & AthY & vbNewLine & "HD: " & HDSerial
            Return rpx
        Catch ext As Exception
            Return "Retorno da validação não pode ser visualizado - " & ext.Message
        End Try
    End Function

    ''' <summary>
    ''' Permite silecionar el tipo de licenciamiento para Autodesk ®
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SO_TL() As Boolean
        ' Same lifetime as LS_OM: the shared form reference is created on demand, shown modally,
        ' then cleared.
        If frm_SelectTypeLinc Is Nothing Then
            frm_SelectTypeLinc = New Library_ObviNix.frmSelectTypeLinc
        End If
        With frm_SelectTypeLinc
            .ShowDialog()
        End With
        frm_SelectTypeLinc = Nothing
    End Function

    ''' <summary>
    ''' Allows to compare initials and final dates for the register software's systems AutoCAD® from 2012 to 2016
    ''' </summary>
    ''' <returns>True o False</returns>
    ''' <remarks>1/3</remarks>
    Public Function ActOL_IApplicationWindows() As Object
        Try
            Dim S As String = GetAppInstall()
            ' CadSetup.ini values are "prefix;value" pairs, and only the text after the semicolon
            ' is used. This first pair holds the run limit: without a semicolon the limit becomes
            ' 80 and a default pair is written back. A stored 0 is also treated as 80.
            Dim pVSer As Object = GALRAVAN_sGetCfg("SNAP_PRE", "AVAILABLELANGUAGES", S & "CadSetup.ini")
            If pVSer.ToString.Contains(";") Then
                pVSer = pVSer.ToString.Split(";")(1)
            Else
                pVSer = 80
                GALRAVAN_bSetCfg("SNAP_PRE", "AVAILABLELANGUAGES", "en-US;80", S & "CadSetup.ini")
            End If
            ' pVSer is an Object holding a string, so this comparison is late-bound; a non-numeric
            ' limit throws and ends in the Catch with False.
            If pVSer = 0 Then
                pVSer = 80
            End If
            Dim CodeA As String = ""
            Dim CodeM As String = ""
            Dim CodeAa As String = ""
            ' Day, month and year of the start date, as AddDtOL_IApplicationWindows writes them
            ' after the semicolon.
            CodeA = GALRAVAN_sGetCfg("NLM", "PRODUCT_MESSAGE", S & "CadSetup.ini")
            If CodeA.Contains(";") Then
                CodeA = CodeA.Split(";")(1)
            End If
            CodeM = GALRAVAN_sGetCfg("NLM", "ACTION", S & "CadSetup.ini")
            If CodeM.Contains(";") Then
                CodeM = CodeM.Split(";")(1)
            End If
            CodeAa = GALRAVAN_sGetCfg("NLM", "IGNORE_FAILURE", S & "CadSetup.ini")
            If CodeAa.Contains(";") Then
                CodeAa = CodeAa.Split(";")(1)
            End If
            If Not IsNumeric(CodeA) Or Not IsNumeric(CodeM) Or Not IsNumeric(CodeAa) Then
                Return False
            End If

            Dim Athd As String = ""
            Dim AthM As String = ""
            Dim AthY As String = ""
            ' Day, month and year of the end date, as AddDtPOL_IApplicationWindows writes them.
            Athd = GALRAVAN_sGetCfg("ACAD", "PRODUCT_INSTALLED_INFO_MSG", S & "CadSetup.ini")
            If Athd.Contains(";") Then
                Athd = Athd.Split(";")(1)
            End If
            AthM = GALRAVAN_sGetCfg("ACAD_PSPACK", "LPMODE", S & "CadSetup.ini")
            If AthM.Contains(";") Then
                AthM = AthM.Split(";")(1)
            End If
            AthY = GALRAVAN_sGetCfg("AUTODESK_RECAP", "PRODUCT_MESSAGE", S & "CadSetup.ini")
            If AthY.Contains(";") Then
                AthY = AthY.Split(";")(1)
            End If
            If Not IsNumeric(Athd) Or Not IsNumeric(AthM) Or Not IsNumeric(AthY) Then
                Return False
            End If

            Dim Action As String = ""
            'Obtain executions
            Action = GALRAVAN_sGetCfg("AUTODESK_RECAP_LANGPACK", "EXE_PARAM", S & "CadSetup.ini")
            ' This run counter is maintained by AddQtOL_IApplicationWindows and
            ' ClrQtOL_IApplicationWindows. It is stored without a prefix, so no split is needed.
            If Not IsNumeric(Action) Then
                Return False
            End If
            Dim validatorX As Boolean = False
            ' The parts are parsed as "day-month-year" under the current culture, and a start date
            ' later than today fails.
            If Date.Compare(Date.Parse(CodeA & "-" & CodeM & "-" & CodeAa), Date.Today) > 0 Then
                Return False
            End If
            ' Example: with the default limit 80, a counter of 79 passes and 80 fails.
            If Integer.Parse(Action) >= pVSer Then
                Return False
            End If
            Dim dtLast As Date = Date.Parse(CodeA & "-" & CodeM & "-" & CodeAa)
            ' The end date is compared with the start date, not with today; this check fails only
            ' when the end falls before the start.
            If Date.Compare(Date.Parse(Athd & "-" & AthM & "-" & AthY), dtLast) < 0 Then
                Return False
            End If
            Return True
        Catch ext As Exception
            MsgBox("O registro da assinatura não pode ser lido corretamente. Caso persista esta mensagem, entre em contato com nosso departamento de suporte técnico...", MsgBoxStyle.Information, "Registro inválido")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Permite insertar las fechas de vencimiento y ocurrencias para Autodesk para ejecuciones de la libraría de idioma
    ''' </summary>
    ''' <returns>True o False</returns>
    ''' <remarks>1,2,3</remarks>
    Public Function AddDtOL_IApplicationWindows() As Object
        Try
            Dim S As String = GetAppInstall()
            Dim Athd As String
            Dim AthD3 As String
            Dim AthD2 As String
            Athd = GALRAVAN_sGetCfg("NLM", "PRODUCT_MESSAGE", S & "CadSetup.ini")
            ' Only the part after the semicolon changes. An existing prefix is kept, and a missing
            ' one is replaced by a fixed prefix so ActOL_IApplicationWindows can still split the
            ' value. Date.Now is read separately for each of the three parts.
            If Athd.Contains(";") Then
                Athd = Athd.Split(";")(0) & ";" & Date.Now.Day.ToString
                Call GALRAVAN_bSetCfg("NLM", "PRODUCT_MESSAGE", Athd, S & "CadSetup.ini")
            Else
                Call GALRAVAN_bSetCfg("NLM", "PRODUCT_MESSAGE", "AcSetupRes.dll;" & Date.Now.Day.ToString, S & "CadSetup.ini")
            End If
            AthD3 = GALRAVAN_sGetCfg("NLM", "ACTION", S & "CadSetup.ini")
            If AthD3.Contains(";") Then
                AthD3 = AthD3.Split(";")(0) & ";" & Date.Now.Month.ToString
                Call GALRAVAN_bSetCfg("NLM", "ACTION", AthD3, S & "CadSetup.ini")
            Else
                Call GALRAVAN_bSetCfg("NLM", "ACTION", "INSTALL;" & Date.Now.Month.ToString, S & "CadSetup.ini")
            End If
            AthD2 = GALRAVAN_sGetCfg("NLM", "IGNORE_FAILURE", S & "CadSetup.ini")
            If AthD2.Contains(";") Then
                AthD2 = AthD2.Split(";")(0) & ";" & Date.Now.Year.ToString
                Call GALRAVAN_bSetCfg("NLM", "IGNORE_FAILURE", AthD2, S & "CadSetup.ini")
            Else
                Call GALRAVAN_bSetCfg("NLM", "IGNORE_FAILURE", "YES;" & Date.Now.Year.ToString, S & "CadSetup.ini")
            End If
            Return True
        Catch ext As Exception
            MsgBox("Ocorreu uma restrição ao validar as datas cadastradas no sistema. Se esta mensagem persistir, entre em contato com nosso departamento de suporte técnico por favor...", MsgBoxStyle.Critical, "Datas inválidas")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Permite insertar las fechas de vencimiento y ocurrencias para Autodesk para ejecuciones de la libraría de idioma
    ''' </summary>
    ''' <returns>True o False</returns>
    ''' <remarks>1,2,3</remarks>
    Public Function AddDtPOL_IApplicationWindows(Optional ByVal Mth As Integer = 1) As Object
        Try
            ' AddMonths keeps the day where it can and clamps it to the end of a shorter target
            ' month; the 31st plus one month into a 30-day month gives the 30th. Mth defaults to
            ' 1, and a negative value moves the date back.
            Dim fNext As Date = Date.Today.AddMonths(Mth)
            Dim S As String = GetAppInstall()
            Dim Athd As String = GALRAVAN_sGetCfg("ACAD", "PRODUCT_INSTALLED_INFO_MSG", S & "CadSetup.ini")
            ' Same prefix-keeping rule as AddDtOL_IApplicationWindows. The three parts written
            ' here are what ActOL_IApplicationWindows reads as the end date.
            If Athd.Contains(";") Then
                Athd = Athd.Split(";")(0) & ";" & fNext.Day.ToString
                Call GALRAVAN_bSetCfg("ACAD", "PRODUCT_INSTALLED_INFO_MSG", Athd, S & "CadSetup.ini")
            Else
                Call GALRAVAN_bSetCfg("ACAD", "PRODUCT_INSTALLED_INFO_MSG", "AcSetupRes.dll;" & fNext.Day.ToString, S & "CadSetup.ini")
            End If
            Dim AthM As String = GALRAVAN_sGetCfg("ACAD_PSPACK", "LPMODE", S & "CadSetup.ini")
            If AthM.Contains(";") Then
                AthM = AthM.Split(";")(0) & ";" & fNext.Month.ToString
                Call GALRAVAN_bSetCfg("ACAD_PSPACK", "LPMODE", AthM, S & "CadSetup.ini")
            Else
                Call GALRAVAN_bSetCfg("ACAD_PSPACK", "LPMODE", "MLD_ADR;" & fNext.Month.ToString, S & "CadSetup.ini")
            End If
            Dim AthY As String = GALRAVAN_sGetCfg("AUTODESK_RECAP", "PRODUCT_MESSAGE", S & "CadSetup.ini")
            If AthY.Contains(";") Then
                AthY = AthY.Split(";")(0) & ";" & fNext.Year.ToString
                Call GALRAVAN_bSetCfg("AUTODESK_RECAP", "PRODUCT_MESSAGE", AthY, S & "CadSetup.ini")
            Else
                Call GALRAVAN_bSetCfg("AUTODESK_RECAP", "PRODUCT_MESSAGE", "AutodeskReCapSetupRes.dll;" & fNext.Year.ToString, S & "CadSetup.ini")
            End If
            Return True
        Catch ext As Exception
            MsgBox("Ocorreu uma restrição ao validar a data de renovação. Se esta mensagem persistir, entre em contato com nosso departamento de suporte técnico por favor...", MsgBoxStyle.Critical, "Datas inválidas")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Permite añadir unidades de ejecución per quantities of license allowed
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>Al validar una version</remarks>
    Public Function AddQtOL_IApplicationWindows() As Object
        Try
            Dim Action As String = ""
            Action = GetCfg("AUTODESK_RECAP_LANGPACK", "EXE_PARAM", GetAppInstall() & "CadSetup.ini")
            ' A missing or non-numeric counter restarts at 1; otherwise, for example, "4" becomes
            ' 5.
            If IsNumeric(Action) Then
                Action = Integer.Parse(Action) + 1
            Else
                Action = 1
            End If
            GALRAVAN_bSetCfg("AUTODESK_RECAP_LANGPACK", "EXE_PARAM", Action, GetAppInstall() & "CadSetup.ini")
            Return True
        Catch ext As Exception
            ' On any exception the counter is forced to 5 and False is returned.
            GALRAVAN_bSetCfg("AUTODESK_RECAP_LANGPACK", "EXE_PARAM", 5, GetAppInstall() & "CadSetup.ini")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Allows to reset the executions carried out at the start of the application.
    ''' </summary>
    ''' <returns>True o False</returns>
    ''' <remarks>On start of the application</remarks>
    Public Function ClrQtOL_IApplicationWindows() As Object
        Try
            ' Writing 0 means ActOL_IApplicationWindows sees no runs used against its limit.
            GALRAVAN_bSetCfg("AUTODESK_RECAP_LANGPACK", "EXE_PARAM", 0, GetAppInstall() & "CadSetup.ini")
            Return True
        Catch extcl As Exception
            MsgBox("Restrição de execução - Exc não pode ser atualizado - " & extcl.Message, MsgBoxStyle.Information, "Restrição...")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Return code software installed for the user.
    ''' Return format:  CODE-ANOMES-NISOFTWARE-DD-DS-DE-EXECUTIONs
    ''' </summary>
    ''' <param name="ApplicationSoft">AHID, APWR, APOWER</param>
    ''' <param name="TypeCript">E or D</param>
    ''' <returns>Apower.cfg or Ahid.ini</returns>
    ''' <remarks>For install C, Change by typeversion and ENCRIPT TYPE "E para encriptar y D para desencriptar", </remarks>
    Public Function CreateCodInstalation(ByVal ApplicationSoft As String, ByVal TypeCript As String) As String
        On Error GoTo EH
        Dim CodeKey As String = mVar_CdKey
        Dim IdCode As String
        Dim NCode As String
        Dim SP_Name As String
        Dim Tprt As String
        Dim Idx As String
        Dim Dx As String = mVar_Versao
        Dim SpSN As String = mVar_NroSerie
        Dim pExc As String
        Dim ISSN As Object
        Tprt = "C"
        SP_Name = ModRegistry.SystemDir(Tprt)
        If Microsoft.VisualBasic.Right(SP_Name, 1) <> "\" Then SP_Name = SP_Name & "\"
        Tprt = ""
        ' Idx starts as the volume serial. A blank value, or one of eight characters or fewer, is
        ' replaced by a fixed literal, which guarantees at least nine characters for the Mid calls
        ' below.
        Idx = ModRegistry.VolumeSerialNumber(Tprt)
        pExc = 0
        Dim idApPath As String = ApplicationSoft
        ' Every branch, including Case Else, calls CodeApplication(), so ApplicationSoft does not
        ' change the result.
        Select Case UCase(idApPath)
            Case "APWR"
                IdCode = CodeApplication()
            Case "APOWER"
                IdCode = CodeApplication()
            Case "AHID"
                IdCode = CodeApplication()
            Case "CODAPP3"
                IdCode = CodeApplication()
            Case "CODAPP4"
                IdCode = CodeApplication()
            Case "CODAPP5"
                IdCode = CodeApplication()
            Case Else
                IdCode = CodeApplication()
        End Select

        If Trim(Idx) = "" Or Len(Idx) <= 8 Then Idx = "A56892145F56698"
        ' These defaults are written into the public fields themselves, so they remain in place
        ' for later calls.
        If mVar_Cod_Produto = "" Then mVar_Cod_Produto = "5396"
        If mVar_Versao = "" Then mVar_Versao = "81"
        Dim mth As String = "00"
        If mVar_DtInstalacao <> "" Then mth = Mid(mVar_DtInstalacao, 1, 2)
        ' First segment: two characters of the installation date (or "00") plus the version, with
        ' dashes turned into "4" and padding with "E". Example: a date field starting "03" with
        ' version "81" gives "0381"; an empty date with version "1" gives "001E".
        NCode = Trim(mth & mVar_Versao)
        NCode = Replace(NCode, "-", "4")
        NCode = CompleteInstallCode(NCode, 4, 1)
        ' Second segment: characters 7, 2, 6 and 1 (1-based) of the volume serial, with dashes
        ' turned into "9" and padding with "1". This replaces the SystemDir value computed above.
        SP_Name = Trim(Mid(Idx, 7, 1) & Mid(Idx, 2, 1) & Mid(Idx, 6, 1) & Mid(Idx, 1, 1))
        SP_Name = Replace(SP_Name, "-", "9")
        SP_Name = CompleteInstallCode(SP_Name, 4, 2)
        Idx = mVar_Cod_Produto
        Idx = CompleteInstallCode(Idx, 4, 3)
        ' Fourth segment: the CD key field, padded with "A".
        Dx = mVar_CdKey
        Dx = CompleteInstallCode(Dx, 4, 4)
        ' Fifth segment: serial characters 2, 1, 3 and 9 in that order, padded with "F". Sixth:
        ' serial characters 5 to 8, padded with "P" through CompleteInstallCode's Case Else.
        Tprt = Mid(mVar_NroSerie, 2, 1) & Mid(mVar_NroSerie, 1, 1) & Mid(mVar_NroSerie, 3, 1) & Mid(mVar_NroSerie, 9, 1)
        Tprt = CompleteInstallCode(Tprt, 4, 5)
        pExc = Mid(mVar_NroSerie, 5, 4)
        pExc = CompleteInstallCode(pExc, 4, 6)
        ' The third segment is the DecriptCode substitution of CodeApplication's value, padded
        ' with "8". It takes the place of the padded product code held in Idx just before.
        Idx = Me.DecriptCode(IdCode)
        Idx = Me.CompleteInstallCode(Idx, 4, 0)
        ' With 4-character segments, the layout is characters 1-4, dash, 6-9, dash, 11-14, dash,
        ' 16-19, dash, 21-24, dash, 26-29; ArrayInfo_CodeInstalation slices exactly these
        ' positions. Segments are never truncated, so a longer one shifts every later position.
        pExc = NCode & "-" & SP_Name & "-" & Idx & "-" & Dx & "-" & Tprt & "-" & pExc
        ' A TypeCript other than "E" or "D" leaves the result unassigned, so the function returns
        ' Nothing; the error path does the same after reporting.
        Select Case TypeCript
            Case "E"
                CreateCodInstalation = EncriptCode(pExc)
            Case "D"
                CreateCodInstalation = DecriptCode(pExc)
        End Select
        Exit Function
EH:
        Err.Number = Err.Number
        Call CreateErrorGalravan(Err, "Erro ao validar as informaÃ§Ãµes de cÃ³digo de instalaÃ§Ã£o do sistema.", , "Galravan.Library.FrameworkInt", "", mVar_NameClass, "LIBVALIDAT002")
    End Function

    ''' <summary>
    ''' Complete spaces empty in code for make 4 characters
    ''' </summary>
    ''' <param name="Code">Key encript</param>
    ''' <param name="Tam">Tam key</param>
    ''' <returns>Key complete</returns>
    ''' <remarks>Filler empty s spaces</remarks>
    Public Function CompleteInstallCode(ByVal Code As String, Optional ByVal Tam As Short = 4, Optional ByVal Serie As Short = 0) As String
        Dim pCode As String
        pCode = Code
        ' Serie only selects the padding character: 0 "8", 1 "E", 2 "1", 3 "5", 4 "A", 5 "F",
        ' anything else "P". The target length is the literal 4 in every branch, so Tam is not
        ' read, and longer input comes back unchanged. Example: "12" with Serie 2 gives "1211".
        Select Case Serie
            Case 0
                Do While Len(pCode) < 4
                    pCode = pCode & "8"
                Loop
            Case 1
                Do While Len(pCode) < 4
                    pCode = pCode & "E"
                Loop
            Case 2
                Do While Len(pCode) < 4
                    pCode = pCode & "1"
                Loop
            Case 3
                Do While Len(pCode) < 4
                    pCode = pCode & "5"
                Loop
            Case 4
                Do While Len(pCode) < 4
                    pCode = pCode & "A"
                Loop
            Case 5
                Do While Len(pCode) < 4
                    pCode = pCode & "F"
                Loop
            Case Else
                Do While Len(pCode) < 4
                    pCode = pCode & "P"
                Loop
        End Select
        CompleteInstallCode = pCode
    End Function

    ''' <summary>
    ''' Allows you to get the info about of key dates, serial and number of executions, after of the validation
    ''' </summary>
    ''' <param name="CodeInstallation">Installation code</param>
    ''' <returns>True or false</returns>
    ''' <remarks></remarks>
    Public Function ArrayInfo_CodeInstalation(ByVal CodeInstalation As String) As Object
        Dim InfoSoftware(5) As String
        Dim Exc As String
        Dim Hd As String
        Dim Se As String
        ' DecriptCode runs before On Error is set, but it handles its own errors by returning an
        ' empty string. Mid on an empty string returns empty text, so every slice below is then
        ' empty.
        Dim CCTN1 As String = DecriptCode(CodeInstalation)
        On Error GoTo EH

        ' The slices assume CreateCodInstalation's layout with 4-character segments. Element 0
        ' holds the two date characters and Exc the next two (the start of the version). DtI is
        ' the second segment, Hd the third and Se the fourth.
        InfoSoftware(0) = Mid(CCTN1, 1, 2)
        Exc = Mid(CCTN1, 3, 2)
        Hd = Mid(CCTN1, 11, 4)
        Se = Mid(CCTN1, 16, 4)
        Dim DtI As String = Mid(CCTN1, 6, 4)
        ' DtD reorders the fifth segment back into serial order. It takes positions 22, 21 and 23
        ' (serial characters 1, 2, 3), a dash, the sixth segment (characters 5-8), position 24
        ' (character 9), a dash and Exc. Example: serial "123456789" gives "123-56789-" followed
        ' by Exc.
        Dim DtD As String = Mid(CCTN1, 22, 1) & Mid(CCTN1, 21, 1) & Mid(CCTN1, 23, 1) & "-" & Mid(CCTN1, 26, 4) & Mid(CCTN1, 24, 1) & "-" & Exc
        InfoSoftware(1) = Exc
        InfoSoftware(2) = Hd
        InfoSoftware(3) = Se
        InfoSoftware(4) = DtI
        InfoSoftware(5) = DtD
        ' Returned as an Object holding a six-element String array.
        Return InfoSoftware
        Exit Function
EH:
        Err.Number = Err.Number
        Call CreateErrorGalravan(Err, "Erro ao carregar as informaÃ§Ãµes relacionadas Ã" & ChrW(160) & " instalaÃ§Ã£o da aplicaÃ§Ã£o !", , "Galravan.Library.FrameworkInt", "", mVar_NameClass, "LIBVALIDAT006")
    End Function

    ''' <summary>
    ''' Allows you to issue a code authorization for compare with the to validate
    ''' </summary>
    ''' <returns>True or false</returns>
    Public Function ValidateCodeAutorization(ByVal CodeInstall As String, ByVal CodeAuto As String, ByVal CodP As String) As Boolean
        Dim I As Object
        Dim sKey As String
        Dim sValue As String
        ' The expected code is rebuilt from CodeInstall and compared after trimming both sides;
        ' any difference returns False before the registry is touched.
        Dim CodeAut As String = CreateCodeAutorization(CodeInstall)
        On Error GoTo EH
        If Trim(CodeAut) <> Trim(CodeAuto) Then
            Return False
        End If
        ' These path pairs repeat the second and third entries of ReturnRegistryWindows_Version
        ' and the tables in KeyWindows and BReg, so a new product code must be added to all four.
        Select Case CodP
            Case "1205", "AHID"
                sKey = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE11}"
                sValue = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE11}"
            Case "2563", "APWR", "APOWER"
                sKey = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE12}"
                sValue = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE12}"
            Case "1205_2014", "AHID_2014"
                sKey = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE13}"
                sValue = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE13}"
            Case "2563_2014", "APWR_2014", "APOWER_2014"
                sKey = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE14}"
                sValue = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE14}"
            Case "1205_2015", "AHID_2015"
                sKey = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE15}"
                sValue = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE15}"
            Case "2563_2015", "APWR_2015", "APOWER_2015"
                sKey = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE16}"
                sValue = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE16}"
            Case "1205_2016", "AHID_2016"
                sKey = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE17}"
                sValue = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE17}"
            Case "2563_2016", "APWR_2016", "APOWER_2016"
                sKey = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE18}"
                sValue = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE18}"
            Case "1205_2017", "AHID_2017"
                sKey = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE19}"
                sValue = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE19}"
            Case "2563_2017", "APWR_2017", "APOWER_2017"
                sKey = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE20}"
                sValue = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE20}"
            Case Else
                sKey = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE11}"
                sValue = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE11}"
        End Select
        ' Both keys receive HX007 under HKEY_CURRENT_USER as the plain text "HHH211", not encoded,
        ' so KeyWindows later finds the two sides equal.
        Call ModRegistry.SetKeyValue(&H80000001, sKey, "HX007", "HHH211", 1)
        Call ModRegistry.SetKeyValue(&H80000001, sValue, "HX007", "HHH211", 1)
        Return True
        Exit Function
EH:
        Err.Number = Err.Number
        Call CreateErrorGalravan(Err, "Erro ao validar as informaÃ§Ãµes de instalaÃ§Ã£o e configuraÃ§Ã£o do software !", , "Galravan.Library.FrameworkInt", "", mVar_NameClass, "LIBVALIDAT004")
        Return False
    End Function

    ''' <summary>
    ''' Allows you to create an authorization code
    ''' </summary>
    ''' <returns>Creation of authorization code for generation of mix lock</returns>
    Public Function CreateCodeAutorization(ByVal CodeInstall As String) As String
        Dim X As Short
        Dim pCode As String = ""
        Dim Caracter As String
        Dim I As Short = 1
        On Error GoTo EH
        For X = 1 To Len(CodeInstall)
            Caracter = UCase(Mid(CodeInstall, I, 1))
            Select Case Caracter
                Case "A", "V", "J"
                    pCode = pCode & "09"
                Case "W", "E", "K"
                    pCode = pCode & "11"
                Case "M", "Q", "Z"
                    pCode = pCode & "3"
                Case "G", "Y", "X"
                    pCode = pCode & "88"
                Case "B"
                    pCode = pCode & "A"
                Case "C", "I", "L"
                    pCode = pCode & "1"
                Case "F", "O", "S"
                    pCode = pCode & "12"
                Case "H", "N"
                    pCode = pCode & "4"
                Case "P"
                    pCode = pCode & "7"
                Case "R", "T", "U"
                    pCode = pCode & "6"
                Case "D"
                    pCode = pCode & "Y"
                Case "0"
                    pCode = pCode & "3"
                Case "1"
                    pCode = pCode & "U"
                Case "2"
                    pCode = pCode & "2"
                Case "3"
                    pCode = pCode & "1"
                Case "4"
                    pCode = pCode & "0"
                Case "5"
                    pCode = pCode & "8"
                Case "6"
                    pCode = pCode & "4"
                Case "7"
                    pCode = pCode & "5"
                Case "8"
                    pCode = pCode & "6"
                Case "9"
                    pCode = pCode & "7"
                ' Dashes are dropped, so codes that differ only in dash placement give the same
                ' result.
                Case "-"
                    pCode = pCode & ""
                Case Else
                    ' After upper-casing, only non-alphanumeric characters other than the dash
                    ' reach here, such as the "@" EncriptCode emits. Each appends today's day
                    ' times month, so such a code matches only on days with the same product.
                    pCode = pCode & Microsoft.VisualBasic.DateAndTime.Day(Date.Today) * DateAndTime.Month(Date.Today)
            End Select
            I = I + 1
        Next
        Return pCode
        Exit Function
EH:
        Err.Number = Err.Number
        Call CreateErrorGalravan(Err, "Erro ao validar classe de autorizaÃ§Ã£o de windows e permissÃµes da aplicaÃ§Ã£o !.", , "Galravan.Library.FrameworkInt", "", mVar_NameClass, "LIBVALIDAT005")
        Return ""
    End Function

    ''' <summary>
    ''' Allows to encrypt code given
    ''' </summary>
    ''' <param name="Code">Code Id hard disk</param>
    ''' <returns>High or ID encript</returns>
    ''' <remarks>Function pv and Visual Foxpro© translates in Vb.Net©, for that requires that SerialNumber is always the same in the computer</remarks>
    Public Function EncriptCode(ByVal Code As String) As String
        Dim Codx As String = ""
        Dim pCode As String = ""
        Dim Caracter As String
        Dim I As Short = 1
        On Error GoTo EH
        Dim X As Short
        ' Each character is upper-cased and replaced by exactly one character, so the output keeps
        ' the input's length. Dashes pass through, and anything outside A-Z, 0-9 and the dash
        ' becomes "@". DecriptCode is the exact inverse over those 37 symbols; "641443" becomes
        ' "38488A" and back.
        For X = 1 To Len(Code)
            Caracter = UCase(Mid(Code, I, 1))
            Select Case Caracter
                Case "0"
                    pCode = pCode + "7"
                Case "1"
                    pCode = pCode + "4"
                Case "2"
                    pCode = pCode + "9"
                Case "3"
                    pCode = pCode + "A"
                Case "4"
                    pCode = pCode + "8"
                Case "5"
                    pCode = pCode + "C"
                Case "6"
                    pCode = pCode + "3"
                Case "7"
                    pCode = pCode + "2"
                Case "8"
                    pCode = pCode + "T"
                Case "9"
                    pCode = pCode + "U"
                Case "A"
                    pCode = pCode + "W"
                Case "B"
                    pCode = pCode + "0"
                Case "C"
                    pCode = pCode + "1"
                Case "D"
                    pCode = pCode + "R"
                Case "E"
                    pCode = pCode + "M"
                Case "F"
                    pCode = pCode + "J"
                Case "G"
                    pCode = pCode + "5"
                Case "H"
                    pCode = pCode + "O"
                Case "I"
                    pCode = pCode + "P"
                Case "J"
                    pCode = pCode + "E"
                Case "K"
                    pCode = pCode + "D"
                Case "L"
                    pCode = pCode + "V"
                Case "M"
                    pCode = pCode + "Z"
                Case "N"
                    pCode = pCode + "6"
                Case "O"
                    pCode = pCode + "F"
                Case "P"
                    pCode = pCode + "Q"
                Case "Q"
                    pCode = pCode + "H"
                Case "R"
                    pCode = pCode + "X"
                Case "S"
                    pCode = pCode + "I"
                Case "T"
                    pCode = pCode + "N"
                Case "U"
                    pCode = pCode + "G"
                Case "V"
                    pCode = pCode + "B"
                Case "X"
                    pCode = pCode + "L"
                Case "Z"
                    pCode = pCode + "S"
                Case "W"
                    pCode = pCode + "Y"
                Case "Y"
                    pCode = pCode + "K"
                Case "-"
                    pCode = pCode + "-"
                Case Else
                    pCode = pCode + "@"
            End Select
            I = I + 1
        Next
        Return pCode
        Exit Function
EH:
        Err.Number = Err.Number
        Call CreateErrorGalravan(Err, "Erro ao configurar o cÃ³digo de instalaÃ§Ã£o da aplicaÃ§Ã£o. Favor entrar em contato com nosso suporte tÃ©cnico !", , "Galravan.Library.FrameworkInt", "", mVar_NameClass, "LIBVALIDAT003")
        ' On error the shared reporter is called and an empty string is returned.
        Return Codx
    End Function

    ''' <summary>
    ''' Allows to decrypt code given
    ''' </summary>
    ''' <param name="Code">Code Id hard disk</param>
    ''' <returns>High or ID decript</returns>
    ''' <remarks>Function pv and Visual Foxpro© translates in Vb.Net©, for that requires that SerialNumber is always the same in the computer</remarks>
    Public Function DecriptCode(ByVal Code As String) As String
        Dim Codx As String = ""
        Dim pCode As String = ""
        Dim Caracter As String
        Dim I As Short = 1
        On Error GoTo EH
        Dim X As Short
        For X = 1 To Len(Code)
            ' Input is upper-cased before mapping, so lowercase decodes the same as uppercase.
            ' Spaces are dropped, so the output can be shorter than the input.
            Caracter = UCase(Mid(Code, X, 1))
            Select Case Caracter
                Case "7"
                    pCode = pCode + "0"
                Case "4"
                    pCode = pCode + "1"
                Case "9"
                    pCode = pCode + "2"
                Case "A"
                    pCode = pCode + "3"
                Case "8"
                    pCode = pCode + "4"
                Case "C"
                    pCode = pCode + "5"
                Case "3"
                    pCode = pCode + "6"
                Case "2"
                    pCode = pCode + "7"
                Case "T"
                    pCode = pCode + "8"
                Case "U"
                    pCode = pCode + "9"
                Case "W"
                    pCode = pCode + "A"
                Case "0"
                    pCode = pCode + "B"
                Case "1"
                    pCode = pCode + "C"
                Case "R"
                    pCode = pCode + "D"
                Case "M"
                    pCode = pCode + "E"
                Case "J"
                    pCode = pCode + "F"
                Case "5"
                    pCode = pCode + "G"
                Case "O"
                    pCode = pCode + "H"
                Case "P"
                    pCode = pCode + "I"
                Case "E"
                    pCode = pCode + "J"
                Case "D"
                    pCode = pCode + "K"
                Case "V"
                    pCode = pCode + "L"
                Case "Z"
                    pCode = pCode + "M"
                Case "6"
                    pCode = pCode + "N"
                Case "F"
                    pCode = pCode + "O"
                Case "Q"
                    pCode = pCode + "P"
                Case "H"
                    pCode = pCode + "Q"
                Case "X"
                    pCode = pCode + "R"
                Case "I"
                    pCode = pCode + "S"
                Case "N"
                    pCode = pCode + "T"
                Case "G"
                    pCode = pCode + "U"
                Case "B"
                    pCode = pCode + "V"
                Case "L"
                    pCode = pCode + "X"
                Case "S"
                    pCode = pCode + "Z"
                Case "Y"
                    pCode = pCode + "W"
                Case "K"
                    pCode = pCode + "Y"
                Case "-"
                    pCode = pCode + "-"
                Case "", " "
                    pCode = pCode + ""
                Case Else
                    pCode = pCode + "@"
            End Select
            I = I + 1
        Next
        ' Only one trailing "@" is removed; an "@" elsewhere, like any unmapped character, remains
        ' as "@".
        If Microsoft.VisualBasic.Right(pCode, 1) = "@" Then
            pCode = Mid(pCode, 1, Len(pCode) - 1)
        End If
        Return pCode
        Exit Function
EH:
        Err.Number = Err.Number
        Call CreateErrorGalravan(Err, "Erro ao configurar o cÃ³digo de instalaÃ§Ã£o da aplicaÃ§Ã£o. Favor entrar em contato com nosso suporte tÃ©cnico !", , "Galravan.Library.FrameworkInt", "", mVar_NameClass, "LIBVALIDAT003")
        Return Codx
    End Function

    ''' <summary>
    ''' Returns the registered information of the software for a serial
    ''' </summary>
    ''' <param name="S">Serial</param>
    ''' <returns>Array of registered information</returns>
    ''' <remarks></remarks>
    Public Function ExistSoftware(ByVal S As String) As String()
        Dim bCheck(10) As String
        Try
            Dim strSQL As String
            Dim Conn As System.Data.OleDb.OleDbConnection
            Dim DAClientes As System.Data.OleDb.OleDbDataAdapter
            Dim DSClientes As DataSet
            Dim DBase As DataTable
            DBase = New DataTable
            Dim qDay As String
            Dim qMonth As String
            Dim qYear As String
            Dim CT_Exc As String
            Dim DT_Atv As String
            qDay = DateAndTime.Day(Today)
            qMonth = DateAndTime.Month(Today)
            qYear = DateAndTime.Year(Today)
            ' Day and month are zero-padded, giving "ddMMyyyy", the same layout EditInfo_Olesve32
            ' writes and later slices with Mid.
            If Microsoft.VisualBasic.Len(qDay) < 2 Then qDay = "0" & qDay
            If Microsoft.VisualBasic.Len(qMonth) < 2 Then qMonth = "0" & qMonth
            CT_Exc = qDay & qMonth & qYear
            bCheck(7) = "False"
            If LibraryConnection_Renamed Is Nothing Then
                LibraryConnection_Renamed = New LibraryConnection
            End If
            With LibraryConnection_Renamed
                Conn = .OpenConn("", SystemDir("C"), GalravanApplicationOle())
            End With
            ' OLE DB binds "?" parameters by position, so the name given to AddWithValue is only a
            ' label; a Nothing serial is sent as an empty string.
            DAClientes = New OleDb.OleDbDataAdapter("SELECT * FROM ApwrPInfo WHERE SERIAL = ?", Conn)
            DAClientes.SelectCommand.Parameters.AddWithValue("@SERIAL", If(S, ""))
            DAClientes.Fill(DBase)
            With DBase
                ' Only the first matching row is used. Array layout: 0 SERIAL, 1 DI, 2 DE, 3 EX, 4
                ' DS, 5 ATH, 6 empty, and 7 "True" when ATH is non-empty. Slots 8 to 10 stay
                ' Nothing.
                If .Rows.Count > 0 Then
                    With .Rows(0)
                        If .Item("ATH").ToString <> "" Then
                            bCheck(7) = "True"
                        Else
                            bCheck(7) = "False"
                        End If
                        If .Item("SERIAL").ToString = "" Then
                            bCheck(0) = ""
                        Else
                            bCheck(0) = .Item("SERIAL").ToString
                        End If
                        If .Item("EX").ToString = "" Then
                            bCheck(3) = ""
                        Else
                            bCheck(3) = .Item("EX").ToString
                        End If
                        ' A DBNull column's ToString is an empty string, so null columns come back
                        ' as empty entries.
                        If IsDBNull(.Item("DE").ToString) Then
                            bCheck(2) = ""
                        Else
                            bCheck(2) = .Item("DE").ToString
                        End If
                        If IsDBNull(.Item("DI").ToString) Then
                            bCheck(1) = ""
                        Else
                            bCheck(1) = .Item("DI").ToString
                        End If
                        If IsDBNull(.Item("DS").ToString) Then
                            bCheck(4) = ""
                        Else
                            bCheck(4) = .Item("DS").ToString
                        End If
                        If IsDBNull(.Item("ATH").ToString) Then
                            bCheck(5) = ""
                        Else
                            bCheck(5) = .Item("ATH").ToString
                        End If
                    End With
                    bCheck(6) = ""
                Else
                    ' With no stored row, the array describes a fresh trial: the given serial,
                    ' today for DI and DE, 0 runs and 15 for DS.
                    bCheck(0) = S
                    bCheck(1) = CT_Exc
                    bCheck(2) = CT_Exc
                    bCheck(3) = "0"
                    bCheck(4) = "15"
                    bCheck(5) = ""
                    bCheck(6) = ""
                End If
            End With
            Conn.Close()
            ExistSoftware = bCheck
        Catch ex As Exception
            MsgBox("Error ESoft - " & ex.Message, MsgBoxStyle.Information, "Error")
            ' On any failure a message is shown and Nothing is returned, so callers must check the
            ' result before indexing it.
            ExistSoftware = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Modify the code of authorization reset registers
    ''' </summary>
    ''' <param name="Ath">Code authorization</param>
    ''' <remarks>Function fact, apemas required galravan_%cod%.cfg</remarks>
    Public Function SetInfo_Olesve32(ByVal Ath As String, ByVal S As String) As Boolean
        Dim bCheck(10) As String
        On Error GoTo EH
        Dim Dcmd As System.Data.OleDb.OleDbCommand
        Dim Conn As System.Data.OleDb.OleDbConnection
        Dim rpGr As Object
        Dim i As Short
        Dim StrSQL As String = "UPDATE ApwrPInfo SET ATH = ? WHERE SERIAL = ?"
        If LibraryConnection_Renamed Is Nothing Then
            LibraryConnection_Renamed = New LibraryConnection
        End If
        With LibraryConnection_Renamed
            Conn = .OpenConn("", SystemDir("C"), GalravanApplicationOle())
        End With
        Dcmd = New System.Data.OleDb.OleDbCommand

        With Dcmd
            .CommandText = StrSQL
            .CommandType = Data.CommandType.Text
            .Connection = Conn
            ' Parameters are added in the order of the "?" placeholders, ATH then SERIAL. OLE DB
            ' matches by position, so swapping these two lines would swap the values.
            .Parameters.AddWithValue("@ATH", If(Ath, ""))
            .Parameters.AddWithValue("@SERIAL", If(S, ""))
            i = .ExecuteNonQuery()
        End With
        ' True is returned whatever the affected-row count, including when no row has that serial.
        Return True
        Exit Function
EH:
        Call CreateErrorGalravan(Err, "Inconsistências na realização de configuração de arquivos DWG. Entre em contato com nosso suporte Técnico !", True, "Galravan.Library.FrameworkInt", "", mVar_NameClass, "LIBVALIDAT010")
        Return False
    End Function

    ''' <summary>
    ''' Require software
    ''' </summary>
    ''' <param name="S">Symbol or serial</param>
    ''' <returns>True or False</returns>
    ''' <remarks></remarks>
    Public Function CreateKeyValidation(ByVal S As String) As Boolean
        Dim bCheck(9) As String
        Dim DBase As New DataTable
        Dim Conn As OleDb.OleDbConnection
        Dim rpGr As String
        On Error GoTo EH
        If LibraryConnection_Renamed Is Nothing Then
            LibraryConnection_Renamed = New LibraryConnection
        End If
        With LibraryConnection_Renamed
            rpGr = GalravanApplicationOle()
            Conn = .OpenConn("", SystemDir("C"), rpGr)
        End With
        ' Returns False without updating when OpenConn does not yield an open connection.
        If Conn.State <> ConnectionState.Open Then
            Return False
        End If
        ' Sets the run count to 30 and DS to 0. EditInfo_Olesve32 reports zero remaining days once
        ' the count reaches 30, and ValidateRegEdit calls this method when its checks find a
        ' mismatch.
        Dim StrSQL As String = "UPDATE ApwrPInfo SET EX = '30', DS = '0' WHERE SERIAL = ?"
        Dim Da As OleDb.OleDbCommand
        Da = New OleDb.OleDbCommand
        If StrSQL <> "" Then
            With Da
                .CommandType = CommandType.Text
                .CommandText = StrSQL
                .Connection = Conn
                .Parameters.AddWithValue("@SERIAL", If(S, ""))
                Dim Resp As Short = .ExecuteNonQuery()
            End With
        End If
        Conn.Close()
        Return True
        Exit Function
EH:
        Call CreateErrorGalravan(Err, "Erro de validaÃ§Ã£o de chaves do sistema para criaÃ§Ã£o de DWG !", , "Galravan.Library.FrameworkInt", "", mVar_NameClass, "LIBVALIDAT012")
        Return False
    End Function

    ''' <summary>
    ''' Actualiza la fecha del campo ultimo acceso
    ''' </summary>
    ''' <param name="NS">SERIAL</param>
    ''' <returns>boolean</returns>
    ''' <remarks>1-4; permite extribuir a users</remarks>
    Public Function EditInfo_Olesve32(ByVal NS As String) As Object
        Dim bCheck(9) As String
        Dim DB As Boolean = False
        Try
            Dim Conn As System.Data.OleDb.OleDbConnection
            Dim rpGr As Object
            Dim PDfolder As String
            If LibraryConnection_Renamed Is Nothing Then LibraryConnection_Renamed = New LibraryConnection
            PDfolder = SystemDir("C")
            If Microsoft.VisualBasic.Right(PDfolder, 1) <> "\" Then
                PDfolder = PDfolder & "\"
            End If
            Dim DBase As New DataTable
            With LibraryConnection_Renamed
                Conn = .OpenConn("", PDfolder, GalravanApplicationOle())
            End With
            If Conn.State <> ConnectionState.Open Then
                Return Nothing
            End If
            Dim DSClientes As DataSet
            Dim DAClientes As System.Data.OleDb.OleDbDataAdapter
            DAClientes = New OleDb.OleDbDataAdapter("SELECT * FROM ApwrPInfo WHERE SERIAL = ?", Conn)
            DAClientes.SelectCommand.Parameters.AddWithValue("@SERIAL", Trim(NS))
            DAClientes.Fill(DBase)
            Dim sName As String
            Dim sRegis As String
            Dim sTrial As String
            Dim sAth As String
            Dim qDay As String
            Dim tTrial As String
            Dim Qtos As String
            ' Today as ddMMyyyy without separators, the same layout ExistSoftware builds.
            qDay = Today.ToString("dd/MM/yyyy").Replace("/", "")
            sRegis = qDay
            bCheck(7) = ""
            ' Defaults used when no row exists: 1 run, 15 days, and today for DI and DE.
            Qtos = "1"
            tTrial = "15"
            sTrial = qDay
            ' A stored row replaces the defaults and also NS, so the later command uses the serial
            ' exactly as stored.
            If DBase.Rows.Count > 0 Then
                With DBase.Rows(0)
                    If IsDBNull(.Item("SERIAL").ToString) = False Then
                        bCheck(7) = .Item("SERIAL").ToString
                        NS = .Item("SERIAL").ToString
                    End If
                    If IsDBNull(.Item("DI").ToString) = False Then
                        sRegis = .Item("DI").ToString
                    End If
                    If IsDBNull(.Item("DE").ToString) = False Then
                        sTrial = .Item("DE").ToString
                    End If
                    If IsDBNull(.Item("EX").ToString) = False Then
                        Qtos = .Item("EX").ToString
                    End If
                    If IsDBNull(.Item("DS").ToString) = False Then
                        tTrial = .Item("DS").ToString
                    End If
                    If IsDBNull(.Item("ATH").ToString) = False Then
                        sAth = .Item("ATH").ToString
                    End If
                End With
            End If
            If Qtos = "" Then Qtos = "1"
            Dim StrSQL As String
            ' No row: a new record is inserted with 15 days and 1 run. Only SERIAL is a parameter;
            ' the other values are literal text built from today's date.
            If bCheck(7) = "" Then
                StrSQL = "INSERT INTO ApwrPInfo(SERIAL, DI, DS, EX, DE) VALUES (" & _
                      "?, '" & qDay & "', '" & "15" & "', '" & "1" & "', " & "'" & qDay & "')"
            Else
                Dim DI1 As Date
                ' The ddMMyyyy text is rebuilt as dd/MM/yyyy and converted implicitly under the
                ' current culture, so a culture that reads the month first would swap day and
                ' month.
                DI1 = Mid(sRegis, 1, 2) & "/" & Mid(sRegis, 3, 2) & "/" & Mid(sRegis, 5, 4)
                Dim DE1 As Date
                DE1 = Mid(sTrial, 1, 2) & "/" & Mid(sTrial, 3, 2) & "/" & Mid(sTrial, 5, 4)
                ' Only rows without an authorization value are updated. When ATH is set, StrSQL
                ' stays Nothing, which VB compares equal to "", so no command runs below.
                If Trim(sAth) = "" Then
                    ' While DE is still in the future, the remaining days drop by one per call and
                    ' DE is kept.
                    If Date.Compare(DE1, Date.Today) > 0 Then
                        tTrial = CShort(tTrial) - 1
                        qDay = sTrial
                    Else
                        If sRegis <> "" Then
                            Dim x1 As Date
                            x1 = Mid(sRegis, 1, 2) & "/" & Mid(sRegis, 3, 2) & "/" & Mid(sRegis, 5, 4)
                            ' Otherwise the remaining days are recomputed as 15 minus the days
                            ' elapsed since DI. Example: DI five days ago gives 10 and DE is kept;
                            ' DI 15 or more days ago gives 0. DI today gives 15, and DE becomes
                            ' today.
                            tTrial = 15 - DateDiff(DateInterval.Day, x1, Date.Today)
                            If tTrial <= 0 Then
                                tTrial = 0
                            ElseIf tTrial <= 14 Then
                                qDay = sTrial
                            End If
                        Else
                            tTrial = CShort(tTrial) - 1
                        End If
                    End If
                    If tTrial < 0 Then tTrial = 0
                    ' The run count goes up by one on every update.
                    Qtos = CShort(Qtos) + 1
                    StrSQL = "UPDATE ApwrPInfo SET EX = '" & Qtos & "', DS = '" & tTrial & "', DE = '" & qDay & "' WHERE SERIAL = ?"
                End If
            End If
            Dim Da As OleDb.OleDbCommand
            Da = New OleDb.OleDbCommand
            If StrSQL <> "" Then
                With Da
                    .CommandType = CommandType.Text
                    .CommandText = StrSQL
                    .Connection = Conn
                    .Parameters.AddWithValue("@SERIAL", If(NS, ""))
                    Dim Resp As Short = .ExecuteNonQuery()
                End With
            End If
            ' Once the run count reaches 30, the returned days become 0, even though the stored DS
            ' keeps the value written above.
            If Qtos >= 30 Then tTrial = 0
            ' Returned array: 0 serial, 1 DI, 2 DE as read before this update, 3 the new run
            ' count, 4 remaining days, 5 ATH, 6 empty, 7 the fixed literal "000944". Indices 0 to
            ' 5 follow the layout CreateRegEdit and ValidateRegEdit read.
            bCheck(0) = NS
            bCheck(1) = sRegis
            bCheck(2) = sTrial
            bCheck(3) = Qtos
            bCheck(4) = tTrial
            bCheck(5) = sAth
            bCheck(6) = ""
            bCheck(7) = "000944"
            Return bCheck
        Catch ex As Exception
            MsgBox(Err.Description)
            ' A failure shows a message and returns Nothing.
            Return Nothing
        End Try
    End Function
#End Region

#Region "Method Errors"


#End Region

#Region "Method Validate Registers"

    ''' <summary>
    ''' Returns the information of registry records
    ''' </summary>
    ''' <param name="CodP">AHID, APWR or APOWER</param>
    ''' <returns>Defaul Icon, Interface, press or installation</returns>
    ''' <remarks></remarks>
    Public Function ReturnRegistryWindows_Version(ByVal CodP As String) As Object
        Dim reF As New ArrayList
        ' The Replace finds no "HKEY_LOCAL_MACHINE\" in the literal, so the first entry is always
        ' "SOFTWARE\Classes\DefaultIcon".
        Dim swPath As String = Replace("SOFTWARE\Classes\DefaultIcon", "HKEY_LOCAL_MACHINE\", "")
        ' Returns three paths: that base, a per-product subkey under it, and a matching subkey
        ' under InterfaceWindows. Matching is case-sensitive, and any unlisted code falls back to
        ' the AHID pair.
        Select Case CodP
            Case "1205", "AHID"
                reF.Add(swPath)
                reF.Add("SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE11}")
                reF.Add("SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE11}")
            Case "2563", "APWR", "APOWER"
                reF.Add(swPath)
                reF.Add("SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE12}")
                reF.Add("SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE12}")
            Case "1205_2014", "AHID_2014"
                reF.Add(swPath)
                reF.Add("SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE13}")
                reF.Add("SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE13}")
            Case "2563_2014", "APWR_2014", "APOWER_2014"
                reF.Add(swPath)
                reF.Add("SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE14}")
                reF.Add("SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE14}")
            Case "1205_2015", "AHID_2015"
                reF.Add(swPath)
                reF.Add("SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE15}")
                reF.Add("SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE15}")
            Case "2563_2015", "APWR_2015", "APOWER_2015"
                reF.Add(swPath)
                reF.Add("SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE16}")
                reF.Add("SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE16}")
            Case "1205_2016", "AHID_2016"
                reF.Add(swPath)
                reF.Add("SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE17}")
                reF.Add("SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE17}")
            Case "2563_2016", "APWR_2016", "APOWER_2016"
                reF.Add(swPath)
                reF.Add("SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE18}")
                reF.Add("SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE18}")
            Case "1205_2017", "AHID_2017"
                reF.Add(swPath)
                reF.Add("SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE19}")
                reF.Add("SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE19}")
            Case "2563_2017", "APWR_2017", "APOWER_2017"
                reF.Add(swPath)
                reF.Add("SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE20}")
                reF.Add("SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE20}")
            Case Else
                reF.Add(swPath)
                reF.Add("SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE11}")
                reF.Add("SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE11}")
        End Select
        Return reF
    End Function

    ''' <summary>
    ''' Create registry windows for not is example get unis disk data no burn 
    ''' </summary>
    ''' <param name="CodP">AHID, APWR or APOWER</param>
    ''' <param name="ArrayInfoOle">Array software's</param>
    ''' <param name="ValidateEx">Validate declared session and terminated for comparation</param>
    ''' <returns>Descr reg security</returns>
    ''' <remarks></remarks>
    Public Function CreateRegEdit(ByVal CodP As String, ByRef ArrayInfoOle As String(), Optional ByRef ValidateEx As Boolean = True) As String()
        Dim swPath As String = Replace("SOFTWARE\Classes\DefaultIcon", "HKEY_LOCAL_MACHINE\", "")
        Dim reF As New ArrayList
        Dim GethWin As Boolean = False
        Dim Cs(3) As String
        On Error GoTo EH
        ' ArrayInfoOle must hold at least six entries. Indices 0-5 go to HX001-HX006 in
        ' ExistSoftware's order (serial, DI, DE, run count, DS, ATH), and HX007 takes the encoded
        ' literal in w.
        reF = ReturnRegistryWindows_Version(CodP)
        Dim Path1 As String = reF.Item(0)
        Dim Path2 As String = reF.Item(1)
        Dim Path3 As String = reF.Item(2)
        Dim hWin As Object = ""
        Dim key As String = Path2
        Dim K As String = "HX007"
        Dim w As String = "HHH211"
        'Validate exists key to create windows
        hWin = ModRegistry.QueryValue(&H80000001, Path2, K).ToString
        If Path2 = "" Then
            Path2 = key
        End If
        Dim RegSecurity2 As Object = &H80000001
        Dim hCU As Object = "HKEY_CURRENT_USER\"
        If hWin.ToString.Trim = "" Then
            Call ModRegistry.CreateNewKey(&H80000001, Path1)
            Call ModRegistry.CreateNewKey(&H80000001, Path2)
            If Path1.ToString.Trim <> "" Then Call ModRegistry.CreateNewKey(&H80000001, Path1)
            If Path2.ToString.Trim <> "" Then Call ModRegistry.CreateNewKey(&H80000001, Path2)
            If Path3.ToString.Trim <> "" Then Call ModRegistry.CreateNewKey(&H80000001, Path3)
            key = Path2
            ' Registry.SetValue creates a missing key and takes the full hive-prefixed name. That
            ' is why hCU is prepended here, while the ModRegistry calls take the hive handle
            ' separately.
            Microsoft.Win32.Registry.SetValue(hCU & Path2, "HX001", EncriptCode(ArrayInfoOle(0).ToString))
            Microsoft.Win32.Registry.SetValue(hCU & Path2, "HX002", EncriptCode(ArrayInfoOle(1).ToString))
            Microsoft.Win32.Registry.SetValue(hCU & Path2, "HX003", EncriptCode(ArrayInfoOle(2).ToString))
            'Numbre executions
            Microsoft.Win32.Registry.SetValue(hCU & Path2, "HX004", EncriptCode(ArrayInfoOle(3).ToString))
            'Synbol for control day
            Microsoft.Win32.Registry.SetValue(hCU & Path2, "HX005", EncriptCode(ArrayInfoOle(4).ToString))
            'Code authorization
            If ArrayInfoOle(5) IsNot Nothing Then
                ' HX006 is skipped here when there is no ATH value, whereas the branch below
                ' writes an empty string in that case.
                Microsoft.Win32.Registry.SetValue(hCU & Path2, "HX006", EncriptCode(ArrayInfoOle(5).ToString))
            End If
            'Autorization
            Microsoft.Win32.Registry.SetValue(hCU & Path2, "HX007", EncriptCode(w))
            '-----------------
            Microsoft.Win32.Registry.SetValue(hCU & Path3, "HX001", EncriptCode(ArrayInfoOle(0).ToString))
            Microsoft.Win32.Registry.SetValue(hCU & Path3, "HX002", EncriptCode(ArrayInfoOle(1).ToString))
            Microsoft.Win32.Registry.SetValue(hCU & Path3, "HX003", EncriptCode(ArrayInfoOle(2).ToString))
            'Numbre executions
            Microsoft.Win32.Registry.SetValue(hCU & Path3, "HX004", EncriptCode(ArrayInfoOle(3).ToString))
            'Synbol for control day
            Microsoft.Win32.Registry.SetValue(hCU & Path3, "HX005", EncriptCode(ArrayInfoOle(4).ToString))
            'Code authorization
            If ArrayInfoOle(5) IsNot Nothing Then
                Microsoft.Win32.Registry.SetValue(hCU & Path3, "HX006", EncriptCode(ArrayInfoOle(5).ToString))
            End If
            'Autorization
            Microsoft.Win32.Registry.SetValue(hCU & Path3, "HX007", EncriptCode(w))
            GethWin = True
        Else
            ' When the keys exist, each value is written only if it is currently empty, so stored
            ' values are kept.
            hWin = ModRegistry.QueryValue(RegSecurity2, key, "HX001")
            If hWin.ToString = "" Then
                Call ModRegistry.SetKeyValue(&H80000001, key, "HX001", EncriptCode(ArrayInfoOle(0).ToString), 1)
            End If
            hWin = ModRegistry.QueryValue(RegSecurity2, key, "HX002")
            If hWin.ToString = "" Then
                Call ModRegistry.SetKeyValue(&H80000001, key, "HX002", EncriptCode(ArrayInfoOle(1).ToString), 1)
            End If
            hWin = ModRegistry.QueryValue(RegSecurity2, key, "HX003")
            If hWin.ToString = "" Then
                Call ModRegistry.SetKeyValue(&H80000001, key, "HX003", EncriptCode(ArrayInfoOle(2).ToString), 1)
            End If
            hWin = ModRegistry.QueryValue(RegSecurity2, key, "HX004")
            If hWin.ToString = "" Then
                Call ModRegistry.SetKeyValue(&H80000001, key, "HX004", EncriptCode(ArrayInfoOle(3).ToString), 1)
            End If
            hWin = ModRegistry.QueryValue(RegSecurity2, key, "HX005")
            If hWin.ToString = "" Then
                Call ModRegistry.SetKeyValue(&H80000001, key, "HX005", EncriptCode(ArrayInfoOle(4).ToString), 1)
            End If
            hWin = ModRegistry.QueryValue(RegSecurity2, key, "HX006")
            If hWin.ToString = "" Then
                If ArrayInfoOle(5) Is Nothing Then
                    Call ModRegistry.SetKeyValue(&H80000001, key, "HX006", "", 1)
                Else
                    Call ModRegistry.SetKeyValue(&H80000001, key, "HX006", EncriptCode(ArrayInfoOle(5).ToString), 1)
                End If
            End If
            hWin = ModRegistry.QueryValue(RegSecurity2, key, "HX007")
            If hWin.ToString = "" Then
                Call ModRegistry.SetKeyValue(&H80000001, key, "HX007", EncriptCode(w), 1)
            End If
            '-----------------
            hWin = ModRegistry.QueryValue(RegSecurity2, Path3, "HX001")
            If hWin.ToString = "" Then
                Call ModRegistry.SetKeyValue(&H80000001, Path3, "HX001", EncriptCode(ArrayInfoOle(0).ToString), 1)
            End If
            hWin = ModRegistry.QueryValue(RegSecurity2, Path3, "HX002")
            If hWin.ToString = "" Then
                Call ModRegistry.SetKeyValue(&H80000001, Path3, "HX002", EncriptCode(ArrayInfoOle(1).ToString), 1)
            End If
            hWin = ModRegistry.QueryValue(RegSecurity2, Path3, "HX003")
            If hWin.ToString = "" Then
                Call ModRegistry.SetKeyValue(&H80000001, Path3, "HX003", EncriptCode(ArrayInfoOle(2).ToString), 1)
            End If
            hWin = ModRegistry.QueryValue(RegSecurity2, Path3, "HX004")
            If hWin.ToString = "" Then
                Call ModRegistry.SetKeyValue(&H80000001, Path3, "HX004", EncriptCode(ArrayInfoOle(3).ToString), 1)
            End If
            hWin = ModRegistry.QueryValue(RegSecurity2, Path3, "HX005")
            If hWin.ToString = "" Then
                Call ModRegistry.SetKeyValue(&H80000001, Path3, "HX005", EncriptCode(ArrayInfoOle(4).ToString), 1)
            End If
            hWin = ModRegistry.QueryValue(RegSecurity2, Path3, "HX006")
            If hWin.ToString = "" Then
                If ArrayInfoOle(5) Is Nothing Then
                    Call ModRegistry.SetKeyValue(&H80000001, Path3, "HX006", "", 1)
                Else
                    Call ModRegistry.SetKeyValue(&H80000001, Path3, "HX006", EncriptCode(ArrayInfoOle(5).ToString), 1)
                End If
            End If
            hWin = ModRegistry.QueryValue(RegSecurity2, Path3, "HX007")
            If hWin.ToString = "" Then
                Call ModRegistry.SetKeyValue(&H80000001, Path3, "HX007", EncriptCode(w), 1)
            End If
            ' HX003 (index 2) is refreshed on both keys every time, whatever was stored.
            If Path2.ToString.Trim <> "" Then
                Call ModRegistry.SetKeyValue(&H80000001, Path2, "HX003", EncriptCode(ArrayInfoOle(2).ToString), 1)
            End If
            Call ModRegistry.SetKeyValue(&H80000001, Path3, "HX003", EncriptCode(ArrayInfoOle(2).ToString), 1)

            ' With ValidateEx, the stored run counts on both keys go up by one. An empty count
            ' starts from 0, and a non-numeric first count resets both to 1; a stored 4 becomes 5.
            ' ValidateRegEdit passes False, so its call leaves the counts unchanged.
            If ValidateEx = True Then
                Dim tExc1 As String = DecriptCode(ModRegistry.QueryValue(&H80000001, Path2, "HX004"))
                Dim tExc2 As String = DecriptCode(ModRegistry.QueryValue(&H80000001, Path3, "HX004"))
                If tExc1 = "" Then tExc1 = "0"
                If tExc2 = "" Then tExc2 = "0"
                If Not IsNumeric(tExc1) Then
                    tExc1 = "1"
                    tExc2 = "1"
                Else
                    tExc1 = tExc1 + 1
                    tExc2 = tExc2 + 1
                End If
                Call ModRegistry.SetKeyValue(&H80000001, Path2, "HX004", EncriptCode(tExc1), 1)
                Call ModRegistry.SetKeyValue(&H80000001, Path3, "HX004", EncriptCode(tExc2), 1)
            End If
        End If
        ' Result: the base path, the second path, the third path, then the base literal again;
        ' ValidateRegEdit reads index 1.
        Cs(0) = reF.Item(0)
        Cs(1) = Path2
        Cs(2) = Path3
        Cs(3) = "SOFTWARE\Classes\DefaultIcon"
        CreateRegEdit = Cs
        Exit Function
EH:
        ' On error only a message is shown, and the function returns Nothing.
        MsgBox("Ocorrência de erro : Err in execute registration windows file - " & Err.Description, MsgBoxStyle.Information, "LIBVALIDAT008")
    End Function

    ''' <summary>
    ''' Validate comparate encrypt registry and key of authorization
    ''' </summary>
    ''' <param name="CodP">Authorization key</param>
    ''' <param name="ArrayInfoOle">Info reg</param>
    ''' <returns>True or false</returns>
    ''' <remarks></remarks>
    Public Function ValidateRegEdit(ByVal CodP As String, ByRef ArrayInfoOle As String()) As Boolean
        Dim H As Object
        On Error GoTo EH
        ' CreateRegEdit runs first without counting, so missing values are filled from
        ' ArrayInfoOle and HX003 is rewritten before the values are read back.
        Dim Cs As String() = Me.CreateRegEdit(CodP, ArrayInfoOle, False)
        'Read records windows
        Dim TExc As String
        Dim Itg As Object
        Dim I1 As Short
        Dim D1 As Short
        Dim Reg1 As String
        Dim Reg2 As String
        Dim Reg3 As String
        Dim Reg4 As String
        Dim Reg5 As String
        ' All seven values are read from the second path and decoded; only HX001, HX002, HX003,
        ' HX004 and HX006 take part in the checks below.
        Dim Reg6 As String = Me.DecriptCode(ModRegistry.QueryValue(&H80000001, Cs(1), "HX001"))
        Dim Reg7 As String = Me.DecriptCode(ModRegistry.QueryValue(&H80000001, Cs(1), "HX002"))
        Dim Reg8 As String = Me.DecriptCode(ModRegistry.QueryValue(&H80000001, Cs(1), "HX003"))
        Dim Reg9 As String = Me.DecriptCode(ModRegistry.QueryValue(&H80000001, Cs(1), "HX004"))
        Dim Reg10 As String = Me.DecriptCode(ModRegistry.QueryValue(&H80000001, Cs(1), "HX005"))
        Dim Reg11 As String = Me.DecriptCode(ModRegistry.QueryValue(&H80000001, Cs(1), "HX006"))
        Dim Reg12 As String = Me.DecriptCode(ModRegistry.QueryValue(&H80000001, Cs(1), "HX007"))

        If Reg10 = "C" Then Reg10 = "1"
        If ArrayInfoOle(3) <> "" Then
            TExc = CShort(ArrayInfoOle(3))
        End If
        Dim validate As Boolean = True
        TExc = 0
        I1 = 0
        D1 = 0
        If Reg9 = "" Then Reg9 = "0"
        If Reg10 = "" Then Reg10 = "0"
        Reg9 = Trim(Reg9)
        Reg10 = Trim(Reg10)
        If TExc < 0 Then TExc = TExc * -1
        If Reg9 < 0 Then Reg9 = Reg9 * -1
        If Reg10 < 0 Then Reg10 = Reg10 * -1
        ' Run-count check: the absolute difference between ArrayInfoOle(3) and the registry count
        ' may be at most 2, so 7 against 5 passes and 8 against 5 fails. Non-numeric values throw
        ' and end in the handler with False.
        I1 = ArrayInfoOle(3) - CShort(Reg9)
        D1 = ArrayInfoOle(4) - CShort(Reg10)
        Dim f As Integer
        Dim E As Integer
        'Validate cad and athorization
        If I1 < 0 Then I1 = I1 * -1
        If D1 < 0 Then D1 = D1 * -1

        If ArrayInfoOle(0) <> Reg6 Then
            validate = False
        End If
        ' DI is compared with every "0" removed from both sides, so a difference only in zero
        ' padding does not count.
        If Replace(ArrayInfoOle(1), "0", "") <> Replace(Reg7, "0", "") Then
            validate = False
        End If
        If ArrayInfoOle(2) <> Reg8 Then
            validate = False
        End If
        If I1 > 2 Then
            validate = False
        End If
        If ArrayInfoOle(5) <> Reg11 Then
            validate = False
        End If
        ' Any mismatch resets the database record for the serial through CreateKeyValidation. The
        ' function still returns True, so its result only says the checks ran without error.
        If validate = False Then
            Me.CreateKeyValidation(ArrayInfoOle(0))
        End If
        Return True
        Exit Function
EH:
        Err.Number = Err.Number
        Call CreateErrorGalravan(Err, "Erro de validaÃ§Ã£o de registros !", , "Galravan.Library.FrameworkInt", "", mVar_NameClass, "LIBVALIDAT011")
        Return False
    End Function

    ''' <summary>
    ''' Get Type LINC 
    ''' </summary>
    ''' <param name="CodP"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function KeyWindows(ByVal CodP As String) As String
        Dim p As String
        Dim hp As String
        Dim path As String
        Dim path3 As String
        ' Same path table as ReturnRegistryWindows_Version; unlisted codes use the AHID pair.
        Select Case CodP
            Case "1205", "AHID"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE11}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE11}"
            Case "2563", "APWR", "APOWER"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE12}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE12}"
            Case "1205_2014", "AHID_2014"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE13}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE13}"
            Case "2563_2014", "APWR_2014", "APOWER_2014"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE14}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE14}"
            Case "1205_2015", "AHID_2015"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE15}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE15}"
            Case "2563_2015", "APWR_2015", "APOWER_2015"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE16}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE16}"
            Case "1205_2016", "AHID_2016"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE17}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE17}"
            Case "2563_2016", "APWR_2016", "APOWER_2016"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE18}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE18}"
            Case "1205_2017", "AHID_2017"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE19}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE19}"
            Case "2563_2017", "APWR_2017", "APOWER_2017"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE20}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE20}"
            Case Else
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE11}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE11}"
        End Select
        ' Decodes HX007 from both keys and compares the first six characters: a difference gives
        ' "HHH212", and equal values, including two empty ones, give "HHH211".
        ' ValidateCodeAutorization writes the same plain value to both keys and CreateRegEdit the
        ' same encoded value, so either leaves them equal, while BReg writes them in different
        ' forms.
        p = Me.DecriptCode(ModRegistry.QueryValue(&H80000001, path, "HX007"))
        hp = Me.DecriptCode(ModRegistry.QueryValue(&H80000001, path3, "HX007"))
        If (Mid(p, 1, 6) <> Mid(hp, 1, 6)) And (hp Is Nothing = False) Then
            KeyWindows = "HHH212"
        Else
            KeyWindows = "HHH211"
        End If
    End Function

    ''' <summary>
    ''' Get Type LINC 
    ''' </summary>
    ''' <param name="CodP"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BReg(ByVal CodP As String) As Boolean
        ' On Error Resume Next lets a failing registry write be skipped without any report.
        On Error Resume Next
        Dim path, path3 As String
        Select Case CodP
            Case "1205", "AHID"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE11}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE11}"
            Case "2563", "APWR", "APOWER"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE12}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE12}"
            Case "1205_2014", "AHID_2014"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE13}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE13}"
            Case "2563_2014", "APWR_2014", "APOWER_2014"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE14}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE14}"
            Case "1205_2015", "AHID_2015"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE15}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE15}"
            Case "2563_2015", "APWR_2015", "APOWER_2015"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE16}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE16}"
            Case "1205_2016", "AHID_2016"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE17}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE17}"
            Case "2563_2016", "APWR_2016", "APOWER_2016"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE18}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE18}"
            Case "1205_2017", "AHID_2017"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE19}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE19}"
            Case "2563_2017", "APWR_2017", "APOWER_2017"
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE20}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE20}"
            Case Else
                path = "SOFTWARE\Classes\DefaultIcon\{00A21932AF-4002-0001-A006DD021HHAE11}"
                path3 = "SOFTWARE\Classes\InterfaceWindows\{00A21932AF-4002-0001-A006DD021HHAE11}"
        End Select
        ' The first key gets the encoded literal and the second the plain one, so their decoded
        ' prefixes differ and KeyWindows returns "HHH212".
        Call ModRegistry.SetKeyValue(&H80000001, path, "HX007", Me.EncriptCode("HHH212"), 1)
        Call ModRegistry.SetKeyValue(&H80000001, path3, "HX007", "HHH212", 1)
    End Function

#End Region


End Class
