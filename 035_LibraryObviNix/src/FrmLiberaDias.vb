''' <summary>
''' A Windows Forms dialog that gathers a requester name and a CPF or CNPJ, shows machine details
''' read when it loads, and sends everything to a revalidation web service. Load fills the machine
''' fields and the registered serial, and the submit button runs ValidateFields before calling the
''' service. If the reply has no restriction prefix, the form calls ClearDataOperation and disposes
''' itself. Disposal, including through the cancel button, sets the shared frm_LiberaDias variable
''' to Nothing.
''' </summary>
Public Class frmLiberaDias

    Private Sub rdoCpf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCpf.CheckedChanged
        ' The CPF mask holds 11 digits and the CNPJ mask 14; btnClear_Click strips the separators
        ' again before sending.
        txtCpfCnpj.Mask = "000,000,000-00"
    End Sub

    Private Sub rdoCnpj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCnpj.CheckedChanged
        txtCpfCnpj.Mask = "00,000,000/0000-00"
    End Sub

    Private Sub frmLiberaDias_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frm_LiberaDias = Nothing
    End Sub

    Private Sub frmLiberaDias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim _strVersion As String
        Dim _AbrOS As ArrayList
        Try

            _AbrOS = New ArrayList
            ' The empty list from the line above is replaced; only indexes 0, 4, 7 and 8 of the
            ' returned list are read below.
            _AbrOS = InfoSystemFull()

            Dim _RegSerial As String = GetHDSerialNo("")
            lblDate.Text = Date.Today.ToLongDateString

            lblSite.Text = GALRAVAN_sGetCfg("Configuration", "website", GetAppInstall() & "Iniapp.ini")
            If lblSite.Text.Trim = "" Then
                lblSite.Text = "www.softwarehouse.example"
            End If

            _strVersion = GetCfg("Configuration", "GalravanApplication", GetAppInstall() & "IniApp.ini")
            Dim _File As String = ""

            ' The match ignores case, and any unknown or empty application code falls back to
            ' Apower.cfg.
            Select Case _strVersion.ToString.ToLower
                Case "AHID".ToLower
                    _File = "Ahid.cfg"
                Case "APWR".ToLower
                    _File = "Apower.cfg"
                Case Else
                    _File = "Apower.cfg"
            End Select

            ' If this stays empty, ValidateFields refuses every submission.
            lblNroSerieCad.Text = GALRAVAN_sGetCfg("GENERAL", "US3", GetAppInstall() & _File)


            txtHd.Text = _RegSerial.ToString
            txtUser.Text = Environment.UserName.ToString
            txtMachine.Text = _AbrOS(4).ToString.Trim 'Nome da máquina
            txtManufact.Text = _AbrOS(7).ToString.Trim & "_" & _AbrOS(8).ToString.Trim
            txtOS.Text = _AbrOS(0)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Restrição na geração dos dados de cadastro")
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Disposing raises the Disposed handler, which sets the shared form reference to Nothing.
        Dispose(True)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If ValidateFields() = False Then Exit Sub
        Dim wsReval As New Library_ObviNix.WsRevalCode.Service
        Dim _appName As String = GetAppInstall()
        Dim _App As String = GetCfg("Configuration", "GalravanApplication", _appName & "IniApp.ini")
        Dim _Cliente As String = GetCfg("Configuration", "CodeApplication", _appName & "IniApp.ini")
        ' Keeps only the second underscore-separated part, so "A_123_X" becomes "123". A value
        ' without an underscore is kept whole, and an empty value becomes "2015".
        If _Cliente.Split("_"c).Length >= 2 Then _Cliente = _Cliente.Split("_"c)(1)
        If _Cliente = "" Then _Cliente = "2015"
        Dim _winVers As String = GetCfg("Configuration", "WinVersion", _appName & "IniApp.ini")

        'Como máquinas de um mesmo cliente podem estar no mesmo dominio, a mesma máquina pode ter dois SOs no Registro de ativação. Assim
        'Para evitar alguma validação indevida, deve-se autorizar um segundo sistema operacional na mesma máquina desde que a chave de hd seja diferente

        Dim _ClientHDLocation As String = Mid(txtMachine.Text & "|" & txtHd.Text, 1, 255)
        ' Sent as the userName argument: a date and time stamp followed by manufacturer and user,
        ' such as "date (time) - Maker_Model; user".
        Dim _userName As String = DateTime.Today.ToShortDateString.ToString & " (" & DateTime.Now.ToShortTimeString & ") - " & txtManufact.Text & "; " & txtUser.Text


        Dim _CpfCnpj As String = txtCpfCnpj.Text.Replace(",", "").Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Trim


        Dim _retStr As Object = wsReval.WSCodeAutorization_REvalCode(_App, _Cliente, _winVers, lblNroSerieCad.Text, _
                                                            txtName.Text, txtMachine.Text, _CpfCnpj, _userName)

        ' @F - restrição nativa pelo próprio serviço
        If _retStr.ToString.StartsWith("@F") Or _retStr.ToString.StartsWith("@@F") Then
            ' Replies starting with "@F" or "@@F" mark a restriction. The first five characters
            ' are shown as a code and the rest as the message, so "@F001Blocked" displays "Blocked
            ' - Details (@F001)".
            lblReturn.Text = _retStr.ToString.Substring(5, _retStr.ToString.Length - 5) & _
                            " - Details (" & _retStr.ToString.Substring(0, 5) & ")"
            MsgBox("Houve uma restrição na requisição de sua revalidação. Entre em contato com nosso serviço de atendimento ao cliente...", 64, "Restrição")
        Else
            ' The success path drops the first five characters of the reply in the same way.
            lblReturn.Text = _retStr.ToString.Substring(5, _retStr.ToString.Length - 5) & _
                            " - Aguarde enquanto o software é configurado..."
            ' The form closes only when ClearDataOperation reports success; otherwise it stays
            ' open with the reply shown.
            If ClearDataOperation(True, "") = True Then Dispose(True)
        End If

    End Sub

    ''' <summary>
    ''' Checks run in order (name, document, registered serial) and stop at the first failure, which
    ''' shows a message and usually focuses the field to fix.
    ''' </summary>
    Public Function ValidateFields() As Boolean

        'Verifica se foi informado um nome para a empresa ou requisitante
        If txtName.Text = "" Then
            MsgBox("Informe o nome do requisitante primeiro !", 64, "Campo inválido")
            txtName.Focus()
            Return False
        End If


        ' CPF validation is used whenever the CNPJ option is not checked, including when neither
        ' option is selected.
        If rdoCnpj.Checked = True Then
            'Verifica se o cnpj é válido
            If ValidaCNPJ(txtCpfCnpj.Text) = False Then
                MsgBox("Informe um CNPJ válido primeiro !", 64, "Campo inválido")
                txtCpfCnpj.Focus()
                Return False
            End If
        Else
            If ValidaCPF(txtCpfCnpj.Text) = False Then
                MsgBox("Informe um CPF válido primeiro !", 64, "Campo inválido")
                txtCpfCnpj.Focus()
                Return False
            End If
        End If

        ' No field gets focus here, because the serial comes from the configuration file and the
        ' user cannot type it.
        If lblNroSerieCad.Text = "" Then
            MsgBox("Houve um problema na obtenção dos dados para o envio da requisição. Tente reinstalar o software. Caso persista a mensagem, por favor entre em contato com nosso departamento de suporte técnico...", 64, "Restrição de requisição")
            Return False
        End If
        Return True

    End Function


End Class
