' Runs the serial-number registration dialog. The constructor resolves the install directory, and
' Load reads the product name and website from the INI file there. The save handler checks the
' typed serial against three setup-config values, against the year code expected for the
' configured application key, and against the WinVersion table. It then calls ValidateCDKey, which
' checks the Cd-Key through LibraryValidation. On success it sets the shared SNVal flag, stores
' the serial/key pair if it is new, and disposes the form, while cancelling clears SNVal.
Imports System.Data.OleDb
Imports System.Web
Imports System.Drawing.Printing
Imports System.Web.Services
Imports System.Web.Services.Protocols


Public Class frmSerial
    ''' <summary>
    ''' Diretorio is filled in the constructor, so it is already set when Load builds
    ''' DiretorioIniApp from it.
    ''' </summary>
    Dim NameProduct As String = "", Diretorio As String = "", DiretorioIniApp As String = ""

    Sub New()
        MyBase.New()
        InitializeComponent()

        Diretorio = GetAppInstall()
    End Sub

    Private Sub lbltrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbltrial.Click
        Dim frm As New frmCad
        With frm
            .ShowDialog()
        End With
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim DatTab As DataTable
        Dim DataAdp As OleDbDataAdapter

        Dim Ano As String, KeyApplication As String, NameProductINI As String, VerificaVersion As Boolean, CodigoAtv As Boolean, ODB As Object
        Dim ArqSetupWin As String

        Dim FLWn As String = ""
        Dim CdControlInst_cmilb As String = ""
        Dim CdControlInst_Snap As String = "", CdVCRedstro As String = ""
        Dim n As String = "", n1 As String, n1Ctl As String

        ' The three config values each give one character to a check code. For example, "xy7…",
        ' "ab3…" and "…{5…" give "735", and the serial must then carry "735" at characters 5–7.
        CdControlInst_Snap = ModRegistry.GALRAVAN_sGetCfg("SNAP_PRE", "DISKCOST", Diretorio & My.Settings.SetupConfig)
        CdControlInst_cmilb = ModRegistry.GALRAVAN_sGetCfg("CMILB", "DISKCOST", Diretorio & My.Settings.SetupConfig)
        CdVCRedstro = ModRegistry.GALRAVAN_sGetCfg("VCREDIST2005SP1ATLX64", "VC_PARAM", Diretorio & My.Settings.SetupConfig)
        n1Ctl = Mid(CdControlInst_Snap, 3, 1)
        n1 = Mid(CdControlInst_cmilb, 3, 1)
        ' The VC_PARAM value must contain "{"; the first character after the first "{" is used.
        n = Mid(CdVCRedstro.Split("{")(1), 1, 1)

        FLWn = n1Ctl & n1 & n

        If FLWn <> Mid(txtNroSerie.Text, 5, 3).ToString Then
            MsgBox("O número de série informado não corresponde à sua instalação. Verifique por favor se o número de série foi digitado corretamente...", MsgBoxStyle.Information, "Número de série inválido")
            Exit Sub
        Else
            ArqSetupWin = GetAppInstall() & My.Settings.SetupWin
            ' If OpenConnSerial does not return an OleDbConnection, a message is shown and DatTab
            ' stays Nothing. The table checks and the insert below are then skipped, but
            ' validation still runs.
            ODB = New LibraryConnection().OpenConnSerial
            If (TypeOf ODB Is OleDb.OleDbConnection) = False Then
                MsgBox("Não foi possível verificar os dados da aplicação. Caso persista esta mensagem entre em contato com nosso departamento de suporte técnico para ativar todas as funcionalidades...", MsgBoxStyle.Information, "Software inativo")
            Else
                DatTab = New DataTable
                CodigoAtv = True

                DataAdp = New OleDb.OleDbDataAdapter("Select * From WinVersion", CType(ODB, OleDb.OleDbConnection))
                DataAdp.Fill(DatTab)
            End If

            ' Ano is the fourth dash-separated group of the serial, so the serial needs at least
            ' three dashes.
            Ano = txtNroSerie.Text.Split("-")(3).ToString
            ' Only the part after the first underscore of CodeApplication is used as the
            ' application key.
            KeyApplication = ModRegistry.GALRAVAN_sGetCfg("Configuration", "CodeApplication", GetAppInstall() & "Iniapp.ini").ToString.Split("_")(1)
            NameProductINI = ModRegistry.GALRAVAN_sGetCfg("Configuration", "GalravanProduct", GetAppInstall() & "Iniapp.ini").ToString

            VerificaVersion = False
            Dim CdProduto As Boolean = False

            ' Each known key requires one year code. For example, key "2016" accepts only Ano
            ' "09", and any other value rejects the serial. A key not listed here leaves CdProduto
            ' False, so any year is accepted.
            Select Case KeyApplication
                Case "2014"
                    If Ano <> "08" Then CdProduto = True
                Case "2016", "2015"
                    If Ano <> "09" Then CdProduto = True
                Case "2018", "2017"
                    If Ano <> "10" Then CdProduto = True
                Case "2020"
                    If Ano <> "11" Then CdProduto = True
                Case "2022"
                    If Ano <> "12" Then CdProduto = True
            End Select

            If CdProduto = True Then
                MsgBox("O serial informado não é um serial válida para a sua versão do software " & NameProductINI.ToString & ". Verifique por favor se o serial digitado equivale a sua versão do software...", MsgBoxStyle.Information, "Serial não correspondente")
                Exit Sub
            End If

            If DatTab IsNot Nothing Then
                ' If the stored serials include one with the fixed prefix plus this year, or any
                ' containing "T", then a typed serial matching the same pattern is refused.
                If DatTab.Select("NumSerial Like '%" & "04777-" & Ano & "%' Or NumSerial Like '%" & "T" & "%'").Length > 0 Then
                    If txtNroSerie.Text.Contains("04777-" & Ano & "") = True Or txtNroSerie.Text.Contains("T") = True Then
                        VerificaVersion = False
                        MsgBox("O número de série de avaliação não está mais disponível para utilização. Entre em contato com nosso departamento de suporte técnico...", MsgBoxStyle.Critical, "Número de série inválido")
                        Exit Sub
                    End If
                End If

                ' A serial not yet stored in WinVersion triggers ClearDataOperation before
                ' validation.
                If DatTab.Select("NumSerial = '" & txtNroSerie.Text & "'").Length <= 0 Then
                    ModRegistry.ClearDataOperation(False, txtNroSerie.Text)
                End If
            End If

            ' Only a serial that passes ValidateCDKey sets SNVal, stores the pair and closes the
            ' form. On failure the form stays open for correction.
            If ValidateCDKey() = True Then
                SNVal = True
                If DatTab IsNot Nothing Then
                    ' Single quotes in the Cd-Key are doubled so the filter expression stays well
                    ' formed, and the insert runs only when this exact serial/key pair is absent.
                    If DatTab.Select("NumSerial = '" & txtNroSerie.Text & "' And CdKey = '" & txtCdKey.Text.Replace("'", "''") & "'").Length <= 0 Then
                        Dim COMCMD As OleDb.OleDbCommand = New OleDb.OleDbCommand()
                        With COMCMD
                            .Connection = ODB
                            .CommandType = CommandType.Text
                            ' OleDb binds "?" placeholders by position, so the parameters must be
                            ' added in the table's column order.
                            .CommandText = "Insert Into WinVersion Values (?, ?)"
                            .Parameters.AddWithValue("@NumSerial", txtNroSerie.Text)
                            .Parameters.AddWithValue("@CdKey", txtCdKey.Text)
                            .ExecuteNonQuery()
                        End With
                    End If
                End If
                If TypeOf ODB Is OleDb.OleDbConnection Then
                    CType(ODB, OleDb.OleDbConnection).Close()
                End If
                ODB = Nothing
                ' Disposing the form ends the dialog once the connection has been closed.
                Me.Dispose(True)
            End If
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' SNVal is cleared before the confirmation prompt, so it stays False even when the user
        ' answers No and keeps the form open.
        SNVal = False
        Dim txt As String = ""
        txt = "Deseja realmente cancelar o cadastro do número de série ?" & vbCr & vbCr
        txt += "ATENÇÃO : O cancelamento do registro impedirá a utilização do software até que se tenha informado um número de série válido." & _
         " Caso não possua um número de série, entre em contato com nossa empresa ou representantes para obter seu número serial de testes !"

        If MsgBox(txt, MsgBoxStyle.YesNo, "Cancelar configuração") = MsgBoxResult.Yes Then
            Me.Dispose(True)
        End If
    End Sub

    Private Sub frmSerial_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure reading the INI file is swallowed, leaving the designer title and site label
        ' unchanged.
        Try
            DiretorioIniApp = Diretorio & "IniApp.Ini"
            NameProduct = ModRegistry.GALRAVAN_sGetCfg("Configuration", "GalravanProduct", DiretorioIniApp)
            Me.lblSite.Text = ModRegistry.GALRAVAN_sGetCfg("Configuration", "website", DiretorioIniApp)

            Me.Text = "Cadastro de número de série - " & NameProduct
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns a boxed Boolean. It rejects empty fields (dashes ignored), asks CK_SN for the key
    ''' expected for the serial, and compares it case-insensitively with the typed key.
    ''' </summary>
    Public Function ValidateCDKey()
        Try
            If txtNroSerie.Text.Replace("-", "").Trim = "" Then
                MsgBox("Informe um número de série válido !", MsgBoxStyle.Information, "Número inválido")
                txtNroSerie.Focus()
                Return False
            ElseIf txtCdKey.Text.Replace("-", "").Trim = "" Then
                MsgBox("Informe um Cd-Key válido !", MsgBoxStyle.Information, "CdKey inválido")
                txtCdKey.Focus()
                Return False
            End If
            Dim vl As New LibraryValidation
            Dim CDKey As Object = vl.CK_SN(txtNroSerie.Text)
            ' "FFFF" and a leading "@" are special replies from CK_SN. For the "@" case, the rest
            ' of the text is shown as the message.
            If CDKey.ToString = "FFFF" Then
                MsgBox("O número de série informado não é valido para este Cd-Key. Verifique por favor !", MsgBoxStyle.Information, "Dados inválidos")
                Return False
            ElseIf CDKey.ToString.Substring(0, 1) = "@" Then
                MsgBox(CDKey.ToString.Replace("@", ""), MsgBoxStyle.Information, "Dados inválidos")
                Return False
            End If
            If txtCdKey.Text.Trim.ToLower <> CDKey.ToString.ToLower Then
                MsgBox("O Cd-Key informado não é válido. Verifique por favor !", MsgBoxStyle.Information, "Cd-Key invállido")
                Return False
            End If

            ' SK_SN is called only after the typed key has matched, and its result is not checked.
            vl.SK_SN("", "", txtNroSerie.Text, txtCdKey.Text)
            Return True
        Catch ex As Exception
            MsgBox("Restrição para registrar número de série. Verifique se o número de série foi informado corretamente e se o mesmo não se encontra com alguma restrição de acesso !", MsgBoxStyle.Information, "Restrição de cadastro")
            Return False
        End Try
    End Function

    Private Sub txtNroSerie_MaskInputRejected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtNroSerie.MaskInputRejected
    End Sub
End Class
