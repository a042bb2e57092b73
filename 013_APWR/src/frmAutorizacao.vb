' Drives software authorization: on load it reads the installation record, derives an installation
' code and the remaining-days count, and then either sends the user's details to a web service to
' fetch an authorization code or accepts one typed in by hand. Configure_GalravanCfg must run
' before the rest of the load steps, because it fills the serial and installation-code boxes that
' Load copies into the request tab and that both authorization paths send or check. The outcome
' leaves the form through shared variables (Ret, EndApplication, RdEx, frm_Autorizacao), which the
' buttons set before the form disposes itself.
Imports Library_ObviNix
Imports Library_ObviNix.LibraryValidation
Imports Microsoft.Win32
Imports System.Security.AccessControl
Imports System.Management

Public Class frmAutorizacao

    ''' <summary>
    ''' Created lazily by Configure_GalravanCfg and ValidateSoftware and set back to Nothing in
    ''' their Finally blocks, so each call works with a fresh instance.
    ''' </summary>
    Dim LibraryApplication As LibraryApplication
    ''' <summary>
    ''' Kept after Configure_GalravanCfg so ValidateSoftware can reuse it; ValidateSoftware's
    ''' Finally then clears it. The Load handler declares a local of the same name, which hides this
    ''' field inside that handler.
    ''' </summary>
    Dim LibraryValidation As LibraryValidation
    Private Shared mVar_NameClass As String = "frmautorizacao"

    Private Sub btnCodigo_Click(sender As Object, e As EventArgs) Handles btnCodigo.Click
        ' The return value is ignored; all feedback goes to labels and message boxes inside
        ' ValidaSoftware_Online.
        ValidaSoftware_Online()
    End Sub

    Private Sub btnAutorizar_Click(sender As Object, e As EventArgs) Handles btnAutorizar.Click
        ' A successful check also hides the form, but does not dispose it.
        Ret = ValidateSoftware()
    End Sub

    Private Sub btnAdiar_Click(sender As Object, e As EventArgs) Handles btnAdiar.Click
        ' Postponing reports success through the shared Ret before the form goes away, so the
        ' caller proceeds as if authorized.
        Ret = True
        Me.Dispose(True)
    End Sub

    Private Sub btnFinalizar_Click(sender As Object, e As EventArgs) Handles btnFinalizar.Click
        ' The shared flag carries the user's choice to quit out to the code that showed the form.
        EndApplication = True
        Me.Dispose(True)
    End Sub

    Private Sub frmAutorizacao_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Clears the shared reference once the form is gone, whichever button closed it.
        frm_Autorizacao = Nothing
    End Sub

    Private Sub frmAutorizacao_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The default keeps the Integer.Parse(RdEx) further down from failing on an empty value if
        ' Configure_GalravanCfg exits before reassigning RdEx.
        If RdEx = "" Then RdEx = "0"
        Me.tabDownload.Focus()

        Try
            Configure_GalravanCfg()

            ' Or evaluates both sides, so Integer.Parse runs even when the days label is "0".
            ' Configure_GalravanCfg has just reassigned RdEx, so a non-numeric value throws here
            ' and the Catch skips the rest of the setup.
            If lblDias.Text.Trim = "0" Or Integer.Parse(RdEx) > 50 Then btnAdiar.Enabled = False

            Me.Visible = True
            Me.Refresh()
            ' Without a connection, every control of the online request is disabled and focus
            ' moves to the manual tab, leaving typing a code by hand as the only way to authorize.
            If ReturnPing = False Then
                Me.lblInfoNet.Text = "Internet não disponível. Verifique a conexão por favor..."
                Me.lblInfoNet.Visible = True
                Me.lblInfoNet.Refresh()
                Me.txtDdd.Enabled = False
                Me.txtTelefone.Enabled = False
                Me.lblTelefone.Enabled = False
                Me.txtNome.Enabled = False
                Me.txtCnpj.Enabled = False
                Me.lblNome.Enabled = False
                Me.rdoCNPJ.Enabled = False
                Me.rdoCPF.Enabled = False
                Me.txtEmail.Enabled = False
                Me.txtNroSerie.Enabled = False
                Me.lblEmail.Enabled = False
                Me.lblNroSerie.Enabled = False
                Me.btnCodigo.Enabled = False
                Me.txtAutorizacao.Enabled = False
                Me.lblCodAutorizacao.Enabled = False
                Me.lblCodInstalacao.Enabled = False
                Me.tbTrad.Focus()
                Me.lblReturnError.Text = "Não foi encontrado uma conexão de internet válida em sua máquina ou o software não teve permissão para acessar os dados online de autorização. Por favor tente a autorização pelo método tradicional !"
                Me.btnCodigo.Enabled = False
                Me.lblReturnError.Visible = True
                Me.lblReturnError.Refresh()
            Else
                Me.tabDownload.Focus()
                Me.tbOption.TabPages("tabDownload").Focus()
                Me.tbOption.TabPages("tabDownload").Select()
            End If
            ' The masks are applied before the copies below, so the copied serial text is laid
            ' into the mask.
            Me.txtNumeroSerie.Mask = "999-99999-99"
            Me.txtCnpj.Mask = "999,999,999-99"
            Me.txtTelefone.Mask = "9999-9999"
            Me.txtDdd.Mask = "999"

            mVar_NameApplication = My.Settings.NameApplication
            mVar_NameOwner = My.Settings.NameOwner

            ' Both sources were filled by Configure_GalravanCfg above; if it failed, these copies
            ' stay empty and ValidateFields will reject the request.
            Me.txtNumeroSerie.Text = Me.txtNroSerie.Text
            Me.txtInstalacao.Text = Me.txtCodInstalacao.Text

            Dim LibraryValidation As New LibraryValidation
            Me.txtCodHD.Text = LibraryValidation.CreateOL_IApplicationWindows
            LibraryValidation = Nothing

        Catch ex As Exception
            MsgBox("Ocorrência de erro : " & ex.Message, MsgBoxStyle.Information, "Erro de configuração")
        End Try
    End Sub

    Private Sub txtNumeroSerie_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumeroSerie.KeyPress
        Me.lblDifNumero.Text = ""
    End Sub

    ''' <summary>
    ''' Only a warning: a mismatching serial can still be sent, because ValidateFields checks only
    ''' that it is not empty.
    ''' </summary>
    Private Sub txtNumeroSerie_Leave(sender As Object, e As EventArgs) Handles txtNumeroSerie.Leave
        Me.lblDifNumero.Text = ""

        If Me.txtNumeroSerie.Text.Trim <> Me.txtNroSerie.Text.Trim Then
            Me.lblDifNumero.Text = "Número de série diferente do instalado"
        End If
    End Sub

    Private Sub txtNumeroSerie_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles txtNumeroSerie.MaskInputRejected
    End Sub

    ''' <summary>
    ''' Empties the online request inputs and returns focus to the CNPJ/CPF box; the name box is
    ''' kept.
    ''' </summary>
    Private Sub ClearFields()
        Me.txtEmail.Text = ""
        Me.txtCnpj.Text = ""
        Me.txtDdd.Text = ""
        Me.txtTelefone.Text = ""
        Me.txtNumeroSerie.Text = ""
        Me.txtInstalacao.Text = ""
        Me.txtCnpj.Focus()
    End Sub

    ''' <summary>
    ''' Checks run in screen order and stop at the first failure, focusing the offending box. strCar
    ''' is the CNPJ/CPF text with mask punctuation and spaces removed, so a mask left with only
    ''' placeholders counts as empty.
    ''' </summary>
    Function ValidateFields() As Boolean
        Dim strCar As String = Me.txtCnpj.Text.ToString.Replace(".", "")
        strCar = strCar.Replace("-", "")
        strCar = strCar.Replace("/", "")
        strCar = strCar.Replace("_", "").Trim
        strCar = strCar.Replace(" ", "")
        Try
            If Me.txtNome.Text = "" Then
                MsgBox("Informe um nome de requisitante válido primeiro !", MsgBoxStyle.Information, "Campo inválido")
                Me.txtNome.Focus()
                Return False
            End If
            If Me.txtCnpj.Text = "   .   .   -" Or Me.txtCnpj.Text = "  .   .   /    -" Or strCar = "" Then
                MsgBox("Informe um CNPJ-CPF válido primeiro !", MsgBoxStyle.Information, "Campo inválido")
                Me.txtCnpj.Focus()
                Return False
            End If
            If Me.txtCnpj.Text.Replace("_", "").Replace("-", "").Replace("\", "").Replace("/", "").Replace(".", "").Replace(",", "").Trim = "" Then
                MsgBox("O Cnpj/Cpf informado pelo usuário não é válido. Verifique por favor !", MsgBoxStyle.Information, "Cnpj/Cpf inválido")
                Me.txtCnpj.Focus()
                Return False
            End If
            If Me.txtEmail.Text = "" Or Not Me.txtEmail.Text.Contains("@") Or Me.txtEmail.Text.Split("@"c).Count >= 3 Then
                MsgBox("Informe um email válido primeiro !", MsgBoxStyle.Information, "Campo inválido")
                Me.txtEmail.Focus()
                Return False
            End If
            If Me.txtDdd.Text.Trim = "" Then
                MsgBox("Informe um DDD válido !", MsgBoxStyle.Information, "DDD inválido")
                Me.txtDdd.Focus()
                Return False
            End If
            If Me.txtTelefone.Text.Trim = "" Then
                MsgBox("Informe um telefone válido primeiro !", MsgBoxStyle.Information, "Telefone inválido")
                Me.txtTelefone.Focus()
                Return False
            End If
            If Me.txtNumeroSerie.Text.Trim = "" Then
                MsgBox("Informe um número de série válido primeiro !", MsgBoxStyle.Information, "Campo inválido")
                Me.txtNumeroSerie.Focus()
                Return False
            End If
            If Me.txtInstalacao.Text = "" Then
                MsgBox("Informe o código de instalação válido primeiro !", MsgBoxStyle.Information, "Campo inválido")
                Me.txtInstalacao.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox("Erro na validação das informações de entrada !", MsgBoxStyle.Information, "Erro")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the installation fields from the record returned for the configured application, loads
    ''' the validation object with them, derives the installation code, and reads the days left and
    ''' RdEx. Returns True on success; on any exception it shows a message and returns False.
    ''' </summary>
    Function Configure_GalravanCfg()
        Try
            Dim DtInstalacao As String

            If LibraryApplication Is Nothing Then LibraryApplication = New Library_ObviNix.LibraryApplication
            With LibraryApplication
                ' Expected order of entries: owner, company, serial, installation date, CD key.
                Dim key() As String = .Return_GalravanCfg(My.Settings.GalravanApplication)
                ' Return_GalravanCfg must return at least five entries; fewer throws and ends in
                ' the Catch below with the message box.
                Me.txtProp.Text = key(0)
                Me.txtEmpresa.Text = key(1)
                Me.txtNroSerie.Text = key(2)
                DtInstalacao = key(3)
                Me.txtCdKey.Text = key(4)
            End With

            Dim CodAutorizacao As String
            CodAutorizacao = ""

            If LibraryValidation Is Nothing Then LibraryValidation = New LibraryValidation
            With LibraryValidation
                .mVar_NroSerie = Me.txtNroSerie.Text
                .mVar_CdKey = Me.txtCdKey.Text
                ' Takes up to 12 characters from position 11 of the serial; for "123-45678-90"
                ' that is "90".
                .mVar_Versao = Mid(Me.txtNroSerie.Text, 11, 12)
                .mVar_DtInstalacao = DtInstalacao
                .mVar_Cod_Produto = My.Settings.CodeApplication

                ' Runs only after the five mVar_ fields above have been set, so the code is built
                ' from the values just read.
                CodAutorizacao = .CreateCodInstalation(My.Settings.GalravanApplication, "E")

                Me.txtCodInstalacao.Text = CodAutorizacao

                Dim strInfo() As String = .EditInfo_Olesve32(Me.txtNroSerie.Text)
                ' strInfo needs at least five entries: index 4 holds the days left shown on the
                ' form and index 3 the value stored in the shared RdEx that Load tests.
                Me.lblDias.Text = strInfo(4).ToString
                RdEx = strInfo(3).ToString

                .ValidateRegEdit(My.Settings.CodeApplication, strInfo)

                'Cria chave no registro na inicialização
                If IsNumeric(Me.lblDias.Text) Then
                    If Not Integer.Parse(Me.lblDias.Text) > 0 Then
                        .BReg(My.Settings.CodeApplication)
                    End If
                End If
            End With
            Return True
        Catch ex As Exception
            MsgBox("Ocorrência de erro : " & ex.Message, MsgBoxStyle.Information, "Erro de configuração")
            Return False
        Finally
            LibraryApplication = Nothing
        End Try
    End Function

    'Function para validade o software atual com o código digitado
    Function ValidateSoftware()
        ' A local that hides the shared Ret; the button handler stores this function's result in
        ' the shared one.
        Dim Ret As Boolean = False
        If Me.txtNroSerie.Text = "" Then
            MsgBox("O número de série não foi configurado corretamente. Favor, verifique com nosso suporte técnico !", MsgBoxStyle.Information, "Instalação inválida !")
            Return False
        End If
        If Me.txtCodInstalacao.Text = "" Then
            MsgBox("O código de instalação não foi informado ou se encontra invalidado. Favor, verifique com nosso suporte técnico !", MsgBoxStyle.Information, "Instalação inválida !")
            Return False
        End If
        If Me.txtCodAutorizacao.Text = "" Then
            MsgBox("O código de autorização não foi informado. Favor, informar o código primeiro !", MsgBoxStyle.Information, "Código de Autorização inválido !")
            Return False
        End If
        'valida se o número de série informado condiz com o código de instalação - versão do software
        'serve para validar se não houve digitação errada do número de série
        Try
            If LibraryApplication Is Nothing Then LibraryApplication = New LibraryApplication
            If LibraryValidation Is Nothing Then LibraryValidation = New LibraryValidation

            With LibraryApplication
                Ret = .ValidateVersion_Application(Me.txtNroSerie.Text, Me.txtCodInstalacao.Text, Me.txtCodAutorizacao.Text, My.Settings.CodeApplication)
            End With
            If Not Ret Then
                MsgBox("O Código de autorização informado não é correto. Favor verificar se foi informado corretamente !", MsgBoxStyle.Information, "Código inválido")
                Return False
            End If

            'Cria informações no Olesve32.ext
            LibraryValidation.SetInfo_Olesve32(Me.txtCodAutorizacao.Text, Me.txtNroSerie.Text)

            ' Hidden before the success box so the confirmation is not shown over the form.
            Me.Visible = False
            Me.Refresh()
            MsgBox("Código de autorização inserido com sucesso. No caso de dúvidas, favor entrar em contato com nosso suporte técnico !", MsgBoxStyle.Information, "Software autorizado")
            Return True
        Catch ex As Exception
            MsgBox("Ocorrência de erro : " & ex.Message & " - Erro ao validar informações da aplicação. O Software será finalizado !", MsgBoxStyle.Critical, "Erro")
            Return False
        Finally
            LibraryApplication = Nothing
            LibraryValidation = Nothing
        End Try
    End Function

    'WebService habilitado para validação do código de autorização
    Function ValidaSoftware_Online()

        If My.Computer.Network.IsAvailable = False Then
            MsgBox("Não foi encontrada uma conexão de internet válida nesta máquina. Verifique se algum firewall está bloqueando o envio da requisição de códigos de autorização. Em caso de dúvidas, entrar em contato com nosso suporte técnico !", MsgBoxStyle.Critical, "Acesso a internet inválida !")
            Me.txtCnpj.Focus()
            Return False
        End If
        ' Any text not starting with a digit is taken as a leftover message rather than a code and
        ' is cleared. The refusal text written below starts with a letter, so a refused request
        ' can be sent again, while a received numeric code blocks a repeat request.
        If Me.txtAutorizacao.Text <> "" Then
            If Not IsNumeric(Mid(Me.txtAutorizacao.Text, 1, 1)) Then
                Me.txtAutorizacao.Text = ""
            End If
        End If
        If Me.txtAutorizacao.Text.Trim <> "" Then
            MsgBox("O código de autorização já foi gerado, visualize por favor o campo 'Código de autorização' e copie o código para sua aplicação. A geração de códigos já autorizados podem exceder a quantidade permitida pela aplicação, tenha cuidado...", MsgBoxStyle.Information, "Código já gerado")
            Me.txtAutorizacao.Focus()
            Return False
        End If
        If Not ValidateFields() Then Return False
        Dim CdAutorizacao As String = ""
        Me.lblInfoNet.Visible = True
        Me.lblInfoNet.Text = "Enviando dados. Aguarde por favor..."
        Me.lblInfoNet.BackColor = Color.DarkRed
        Me.lblInfoNet.Refresh()
        Me.btnCodigo.Enabled = False
        Me.btnCodigo.Refresh()
        Try
            ' Mask punctuation is stripped so the service gets digits only; for example
            ' "123-45678-90" is sent as "1234567890".
            Dim CNPJ As String = Me.txtCnpj.Text.Replace(".", "").Replace("-", "").Replace("\", "").Replace("/", "").Replace("_", "").Replace(",", "").Trim
            Dim NroSerie As String = Me.txtNumeroSerie.Text.Replace(".", "").Replace("-", "").Replace("\", "").Replace("/", "").Replace("_", "").Replace(",", "").Trim
            Dim NameMachine As String = My.Computer.Name.ToString.Trim
            Dim CodInstalacao As String = Me.txtInstalacao.Text
            ' This serial comes from the configuration file next to the executable, not from the
            ' screen, so the service receives both the typed serial and the installed one.
            Dim NroSerieCfg As String = Galravan_GetCfg("AppData", "AENGECAPP", Return_PathExe() & My.Settings.DratevioCfg)
            ' CStr is needed because GetHdInformation has no declared type and returns Object.
            Dim HardDisk As String = CStr(GetHdInformation())
            Dim objCodeAuto As New WSCodeAuto2018.Service
            Dim CodAuto As Object
            CodAuto = objCodeAuto.WSCodeAutorization_Validation(CNPJ, NroSerieCfg, HardDisk, NroSerie, CodInstalacao, NameMachine, Me.txtEmail.Text, Me.txtDdd.Text, Me.txtTelefone.Text, Me.txtNome.Text)

            ' Mid(…, 1, 2) reads the first two characters, so a reply such as "@@limit reached"
            ' shows "limit reached" as the reason.
            If Mid(CodAuto.ToString, 1, 2) = "@@" Then
                Me.txtAutorizacao.Text = "Código não validado pelo processo Online"
                Me.lblReturnError.ForeColor = Color.Maroon
                Me.lblReturnError.Text = "Requisição enviada, mas houve restições para a geração do código."
                Me.lblReturnError.Text &= Chr(13) & "Informações sobre a restrição - " & CodAuto.ToString.Replace("@@", "")
                Me.lblReturnError.Visible = True
                Me.lblReturnError.Refresh()
            Else
                Me.lblInfoNet.Text = "Código recebido com sucesso !"
                Me.lblInfoNet.BackColor = Color.Blue
                Me.lblInfoNet.Refresh()
                Me.lblReturnError.ForeColor = Color.Blue
                Me.lblReturnError.Text = "Parabéns, seu código foi recebido com sucesso. Copie e cole o código na tela de autorização do software e registre sua versão. A Dratevio agradece sua atenção e lhe deseja um bom trabalho..."
                ' The code goes into both boxes, so pressing Autorizar next checks this same code
                ' without retyping it.
                Me.txtAutorizacao.Text = CodAuto
                Me.lblReturnError.Visible = True
                Me.lblReturnError.Refresh()
                Me.txtCodAutorizacao.Text = CodAuto
            End If
        Catch ex As Exception
            MsgBox("Ocorrência de erro : " & ex.Message & " - Entre em contato com o suporte técnico !", MsgBoxStyle.Information, "Ocorrência de erro")
        Finally
            ' Runs on success, refusal and error alike: the status label is hidden and the request
            ' button is enabled again.
            Me.lblInfoNet.Visible = False
            Me.lblInfoNet.Refresh()
            Me.btnCodigo.Enabled = True
            Me.btnCodigo.Refresh()
        End Try
        Return True
    End Function

    'rotina utilizada para coletar informações sobre o disco rígido da máquina
    Function GetHdInformation()
        Dim hdCollection As ManagementObjectCollection = Nothing
        Dim searcher As ManagementObjectSearcher = New ManagementObjectSearcher("select * from Win32_DiskDrive")
        Dim strHdInfo As String = ""
        Dim strInfo01 As String = ""
        Dim strInfo02 As String = ""
        Try
            hdCollection = searcher.Get()
            For Each info As ManagementObject In hdCollection
                For Each data As PropertyData In info.Properties
                    ' Name matching is by substring, ignoring case, so any property whose name
                    ' contains "caption" or "model" is taken.
                    If data.Name.ToLower.Contains("Caption".ToLower) And strInfo01 = "" Then
                        ' A property with no value makes ToString throw, and the Catch then
                        ' returns "NOIDEINFO" instead of a disk description.
                        strInfo01 = data.Value.ToString
                    End If
                    If data.Name.ToLower.Contains("Model".ToLower) And strInfo02 = "" Then
                        strInfo02 = data.Value.ToString
                    End If
                Next
            Next
            If strInfo01 <> "" Then
                Return strInfo01
            Else
                Return strInfo02
            End If
        Catch ex As Exception
            Return "NOIDEINFO"
        Finally
            ' The collection may still be Nothing if searcher.Get threw, hence the check before
            ' Dispose; the searcher is always created and always disposed.
            If hdCollection IsNot Nothing Then hdCollection.Dispose()
            searcher.Dispose()
        End Try
    End Function

    Private Sub txtNome_TextChanged(sender As Object, e As EventArgs) Handles txtNome.TextChanged

    End Sub

    Private Sub Label18_Click(sender As Object, e As EventArgs) Handles Label18.Click
        Dim LibraryValidation As New LibraryValidation
        With LibraryValidation
            ' Uses a throwaway instance; nothing from the call is kept on this form, which is only
            ' repainted afterwards.
            .LC_SN()
        End With
        LibraryValidation = Nothing
        Me.Refresh()
    End Sub

    Private Sub rdoCNPJ_CheckedChanged(sender As Object, e As EventArgs) Handles rdoCNPJ.CheckedChanged
        ' The mask pattern comes from settings, so the two document types can be laid out
        ' differently without code changes.
        Me.txtCnpj.Mask = My.Settings.MaskCnpj
    End Sub

    Private Sub rdoCPF_CheckedChanged(sender As Object, e As EventArgs) Handles rdoCPF.CheckedChanged
        Me.txtCnpj.Mask = My.Settings.MaskCPF
    End Sub

End Class
