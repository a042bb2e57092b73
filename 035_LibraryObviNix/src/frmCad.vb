' Collects trial-registration data and requests a trial serial number and CD key from the WsTrial
' web service. On load, it fills the machine fields from InfoSystemFull, GetHDSerialNo and the
' environment. On save, ValidateFields must pass first. Then version values are read from
' IniApp.ini under the install folder and sent with the form fields to WSTrial_Generator. The
' reply either fills frm_Serial and closes the form, or is shown as an error on lblReturn.
Imports System.Windows.Forms.Label
Imports Library_ObviNix.WsTrial

Public Class frmCad

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'Conclui cadastro Trial
        'Obj online

        If Me.ValidateFields = False Then exit Sub

        Dim objOnline = New WsTrial.Service
        'Obj Reponse
        Dim CodeTrial_Response As Object
        Dim CodeApplication_Response As String = ""
        'Get application Version
        Dim Application_Version As String = GALRAVAN_sGetCfg("Configuration", "GalravanApplication", GetAppInstall() & "IniApp.ini")
        'Get Framework Version
        Dim FrameworK_Version As String = ""
        'Get Framework TRIAL date
        Dim Framework_TrialDate As String = GALRAVAN_sGetCfg("Configuration", "CadVersion", GetAppInstall() & "IniApp.ini")
        'Get framework name
        Dim Framework_Name As String = GALRAVAN_sGetCfg("Configuration", "CodeApplication", GetAppInstall() & "IniApp.ini")
        ' The framework version is the second underscore-separated part of CodeApplication, so
        ' "App_2016" gives "2016". A value without an underscore falls back to "2014".
        If Framework_Name.Split("_").Length >= 2 Then
            FrameworK_Version = Framework_Name.Split("_")(1)
        Else
            FrameworK_Version = "2014" 'Define default framework for legacy application
        End If
        'Invoca no WebService o Cadstramento
        'Trás : Número de Série | CD_KEY
        Try
            ' Arguments are positional, so their order must match the service method, including
            ' the three fixed values and the lblQtdTrial text.
            CodeTrial_Response = objOnline.WSTrial_Generator(txtName.Text, txtCpfCnpj.Text, txtDDD.Text, txtPhone.Text, txtMail.Text, _
                                                             txtHd.Text, txtUser.Text, txtMachine.Text, txtManufact.Text, lblQtdTrial.Text, _
                                                             "", "", "T", txtOS.Text, Application_Version, FrameworK_Version, Framework_TrialDate)
        Catch ex As Exception
            ' A service exception leaves the form open with the message on lblReturn, so the user
            ' can retry without re-entering data.
            Me.lblReturn.Text = "Ocorrência de restrição na validação ONLINE - " & ex.Message & ". Caso persista esta mensagem, entre em contato com nosso departamento de suporte técnico..."
            Exit Sub
        End Try

        ' A reply containing "|" counts as success: the part before the first pipe is the serial
        ' number and the part after it is the CD key, so "ABC|XYZ" gives serial "ABC" and key
        ' "XYZ".
        If CodeTrial_Response.ToString.Contains("|") = True Then
            ' frm_Serial is filled only when it is set, but the message box is shown either way.
            If Not frm_Serial Is Nothing Then
                frm_Serial.txtNroSerie.Text = CodeTrial_Response.ToString.Split("|")(0).ToString
                frm_Serial.lblConfig.Text = "Código TRIAL obtido Online..."
                frm_Serial.txtCdKey.Text = CodeTrial_Response.ToString.Split("|")(1).ToString
            End If

            MsgBox("Código TRIAL obtido com sucesso. Lembre-se que este código funcionará por tempo limitado !" _
            & vbCr & vbCr & "Dados do código : " & vbCr & "Número de série : " & CodeTrial_Response.ToString.Split("|")(0).ToString _
            & vbCr & "Cd_Key : " & CodeTrial_Response.ToString.Split("|")(1).ToString, MsgBoxStyle.Information, "Código TRIAL")

            Close()
            Dispose(True)
        Else
            'Resposta do WsAengef
            CodeApplication_Response = CodeTrial_Response.ToString.Substring(0, 5)

            ' A reply without a pipe is read as a five-character code followed by text, so
            ' "E0001Invalid data" shows "Invalid data - Details (E0001)".
            Me.lblReturn.Text = CodeTrial_Response.ToString.Substring(5, CodeTrial_Response.ToString.Length - 5) _
                        & " - Details (" & CodeApplication_Response & ")"
        End If

        End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Close()
        Dispose(True)
    End Sub

    Private Sub rdoCpf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCpf.CheckedChanged
        ' The mask changes with the document type, and ValidateFields picks the CPF or CNPJ check
        ' from the same radio buttons.
        txtCpfCnpj.Mask = "000,000,000-00"
    End Sub

    Private Sub rdoCnpj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoCnpj.CheckedChanged
        txtCpfCnpj.Mask = "00,000,000/0000-00"
    End Sub

    Private Sub frmCad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Dados para cadastro
        Try
            ' Only elements 0, 4, 7 and 8 of the list are used, for OS, machine and manufacturer.
            ' Any failure while loading shows a message box, and the remaining fields are left
            ' empty.
            Dim arrLista As New Collections.ArrayList
            arrLista = InfoSystemFull()

            Dim HD As String = GetHDSerialNo("")

            Me.lblDate.Text = DateTime.Today.ToLongDateString

            Me.lblSite.Text = GALRAVAN_sGetCfg("Configuration", "website", GetAppInstall() & "Iniapp.ini")
            ' An empty or blank website setting falls back to a fixed address.
            If Me.lblSite.Text.Trim = "" Then Me.lblSite.Text = "www.exemplo-software.example"

            'Set values

            Me.txtHd.Text = HD.ToString() 'Número de série do HD

            Me.txtUser.Text = Environment.UserName.ToString  'Usuário logado no windows

            'Dados da máquina
            Me.txtMachine.Text = arrLista(4).ToString.Trim() 'Machine      

            'Dados do fabricante
            Me.txtManufact.Text = arrLista(7).ToString.Trim() & "_" & arrLista(8).ToString.Trim()    'Manufacturer     


            'Dados do OS
            Me.txtOS.Text = arrLista(0)        'Os  

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Restrição na geração dos dados de cadastro")
        End Try


    End Sub
    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message, focuses that field
    ''' and returns False. CPF rules apply whenever the CNPJ option is not checked, while DDD, phone
    ''' and email are only tested for being non-empty.
    ''' </summary>
    Function ValidateFields() As Boolean
        'Cadastro
        If (txtName.Text = "") Then
            MsgBox("Informe o nome do usuário primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtName.Focus()
            Return False
        End If

        If (Me.rdoCnpj.Checked = True) Then
            'Valida Cnpj
            If ValidaCNPJ(Me.txtCpfCnpj.Text) = False Then
                MsgBox("Informe um CNPJ válido primeiro !", MsgBoxStyle.Information, "Campo inválido")
                txtCpfCnpj.Focus()
                Return False
            End If
        Else
            'Valida CPF
            If ValidaCPF(Me.txtCpfCnpj.Text) = False Then
                MsgBox("Informe um CPF válido primeiro !", MsgBoxStyle.Information, "Campo inválido")
                txtCpfCnpj.Focus()
                Return False
            End If
        End If

        If txtDDD.Text = "" Then
            MsgBox("Informe um DDD válido primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtDDD.Focus()
            Return False
        End If


        If (txtPhone.Text = "") Then
            MsgBox("Informe um telefone válido primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtPhone.Focus()
            Return False
        End If


        If (txtMail.Text = "") Then
            MsgBox("Informe um email válido primeiro !", MsgBoxStyle.Information, "Campo inválido")
            txtMail.Focus()
            Return False
        End If

        Return True
    End Function
End Class
