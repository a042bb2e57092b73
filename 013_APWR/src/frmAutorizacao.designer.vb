<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutorizacao
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutorizacao))
        Me.lblDias = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtNroSerie = New System.Windows.Forms.TextBox()
        Me.txtCodInstalacao = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCodAutorizacao = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtCdKey = New System.Windows.Forms.TextBox()
        Me.txtEmpresa = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtProp = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnAutorizar = New System.Windows.Forms.Button()
        Me.btnAdiar = New System.Windows.Forms.Button()
        Me.btnFinalizar = New System.Windows.Forms.Button()
        Me.tbOption = New System.Windows.Forms.TabControl()
        Me.tbTrad = New System.Windows.Forms.TabPage()
        Me.txtCodHD = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblCad = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.tabDownload = New System.Windows.Forms.TabPage()
        Me.btnCodigo = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblInfoNet = New System.Windows.Forms.Label()
        Me.lblDifNumero = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.lblNome = New System.Windows.Forms.Label()
        Me.lblReturnError = New System.Windows.Forms.Label()
        Me.btnRequisicao = New System.Windows.Forms.Button()
        Me.lblRequisicao = New System.Windows.Forms.Label()
        Me.txtAutorizacao = New System.Windows.Forms.MaskedTextBox()
        Me.lblCodAutorizacao = New System.Windows.Forms.Label()
        Me.txtInstalacao = New System.Windows.Forms.MaskedTextBox()
        Me.txtDdd = New System.Windows.Forms.MaskedTextBox()
        Me.txtTelefone = New System.Windows.Forms.MaskedTextBox()
        Me.txtCnpj = New System.Windows.Forms.MaskedTextBox()
        Me.rdoCNPJ = New System.Windows.Forms.RadioButton()
        Me.rdoCPF = New System.Windows.Forms.RadioButton()
        Me.txtNumeroSerie = New System.Windows.Forms.MaskedTextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblCodInstalacao = New System.Windows.Forms.Label()
        Me.lblNroSerie = New System.Windows.Forms.Label()
        Me.lblTelefone = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tbOption.SuspendLayout()
        Me.tbTrad.SuspendLayout()
        Me.tabDownload.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDias
        '
        Me.lblDias.AutoSize = True
        Me.lblDias.BackColor = System.Drawing.Color.Transparent
        Me.lblDias.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDias.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblDias.Location = New System.Drawing.Point(168, 25)
        Me.lblDias.Name = "lblDias"
        Me.lblDias.Size = New System.Drawing.Size(11, 13)
        Me.lblDias.TabIndex = 3
        Me.lblDias.Text = "-"
        Me.lblDias.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(44, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(402, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Para obter o seu código de autorização, por favor, siga as instruções abaixo :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(184, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(176, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "dias para autorizar este produto."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(44, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Atenção : Você possui "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 82)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(348, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "1) Recebe automaticamente no seu email o código de autorização"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(29, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(522, 29)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Vá no iniciar do Windows > Programas > Dratevio > Código de Autorização , ou no m" & _
    "enu ajuda do software --> Código de Autorização."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(29, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Ou pelo email : "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label4.Location = New System.Drawing.Point(117, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(146, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "suporte@empresa.example"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(283, 133)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(178, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "mais informações : (00) 0000-0000"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 155)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(201, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "2) Forneça as seguintes informações :"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(30, 171)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(434, 18)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Dados do usuário que adquiriu : Nome, Cnpj ou Cpf, email e telefone" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(30, 220)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "- Número de série :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(30, 236)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(129, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "- Código de Instalação :"
        '
        'txtNroSerie
        '
        Me.txtNroSerie.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtNroSerie.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNroSerie.Location = New System.Drawing.Point(204, 221)
        Me.txtNroSerie.Name = "txtNroSerie"
        Me.txtNroSerie.ReadOnly = True
        Me.txtNroSerie.Size = New System.Drawing.Size(345, 15)
        Me.txtNroSerie.TabIndex = 9
        Me.txtNroSerie.TabStop = False
        '
        'txtCodInstalacao
        '
        Me.txtCodInstalacao.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCodInstalacao.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodInstalacao.Location = New System.Drawing.Point(204, 237)
        Me.txtCodInstalacao.Name = "txtCodInstalacao"
        Me.txtCodInstalacao.ReadOnly = True
        Me.txtCodInstalacao.Size = New System.Drawing.Size(345, 15)
        Me.txtCodInstalacao.TabIndex = 10
        Me.txtCodInstalacao.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(13, 288)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(206, 13)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "3) Entre com o código de autorização :"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(31, 308)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(377, 18)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "O código de autorização é : "
        '
        'txtCodAutorizacao
        '
        Me.txtCodAutorizacao.BackColor = System.Drawing.Color.White
        Me.txtCodAutorizacao.Location = New System.Drawing.Point(186, 308)
        Me.txtCodAutorizacao.Name = "txtCodAutorizacao"
        Me.txtCodAutorizacao.Size = New System.Drawing.Size(365, 22)
        Me.txtCodAutorizacao.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(3, 360)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(16, 19)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'txtCdKey
        '
        Me.txtCdKey.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCdKey.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCdKey.Location = New System.Drawing.Point(362, 310)
        Me.txtCdKey.Name = "txtCdKey"
        Me.txtCdKey.Size = New System.Drawing.Size(37, 15)
        Me.txtCdKey.TabIndex = 11
        Me.txtCdKey.Visible = False
        '
        'txtEmpresa
        '
        Me.txtEmpresa.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtEmpresa.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEmpresa.Location = New System.Drawing.Point(204, 205)
        Me.txtEmpresa.Name = "txtEmpresa"
        Me.txtEmpresa.ReadOnly = True
        Me.txtEmpresa.Size = New System.Drawing.Size(345, 15)
        Me.txtEmpresa.TabIndex = 17
        Me.txtEmpresa.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(30, 204)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(63, 13)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "- Empresa :"
        '
        'txtProp
        '
        Me.txtProp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtProp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtProp.Location = New System.Drawing.Point(204, 189)
        Me.txtProp.Name = "txtProp"
        Me.txtProp.ReadOnly = True
        Me.txtProp.Size = New System.Drawing.Size(345, 15)
        Me.txtProp.TabIndex = 15
        Me.txtProp.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(31, 189)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(81, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "- Proprietário :"
        '
        'btnAutorizar
        '
        Me.btnAutorizar.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAutorizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAutorizar.Location = New System.Drawing.Point(10, 464)
        Me.btnAutorizar.Name = "btnAutorizar"
        Me.btnAutorizar.Size = New System.Drawing.Size(105, 23)
        Me.btnAutorizar.TabIndex = 1
        Me.btnAutorizar.Text = "Autorizar"
        Me.btnAutorizar.UseVisualStyleBackColor = True
        '
        'btnAdiar
        '
        Me.btnAdiar.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.btnAdiar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAdiar.Location = New System.Drawing.Point(384, 464)
        Me.btnAdiar.Name = "btnAdiar"
        Me.btnAdiar.Size = New System.Drawing.Size(90, 23)
        Me.btnAdiar.TabIndex = 2
        Me.btnAdiar.Text = "Adiar"
        Me.btnAdiar.UseVisualStyleBackColor = True
        '
        'btnFinalizar
        '
        Me.btnFinalizar.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.btnFinalizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFinalizar.Location = New System.Drawing.Point(482, 464)
        Me.btnFinalizar.Name = "btnFinalizar"
        Me.btnFinalizar.Size = New System.Drawing.Size(82, 23)
        Me.btnFinalizar.TabIndex = 3
        Me.btnFinalizar.Text = "Finalizar"
        Me.btnFinalizar.UseVisualStyleBackColor = True
        '
        'tbOption
        '
        Me.tbOption.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tbOption.Controls.Add(Me.tbTrad)
        Me.tbOption.Controls.Add(Me.tabDownload)
        Me.tbOption.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.tbOption.HotTrack = True
        Me.tbOption.Location = New System.Drawing.Point(6, 65)
        Me.tbOption.Name = "tbOption"
        Me.tbOption.SelectedIndex = 0
        Me.tbOption.Size = New System.Drawing.Size(571, 395)
        Me.tbOption.TabIndex = 4
        '
        'tbTrad
        '
        Me.tbTrad.Controls.Add(Me.txtCodHD)
        Me.tbTrad.Controls.Add(Me.Label19)
        Me.tbTrad.Controls.Add(Me.lblCad)
        Me.tbTrad.Controls.Add(Me.Label24)
        Me.tbTrad.Controls.Add(Me.txtCodAutorizacao)
        Me.tbTrad.Controls.Add(Me.GroupBox2)
        Me.tbTrad.Controls.Add(Me.txtCdKey)
        Me.tbTrad.Controls.Add(Me.Label6)
        Me.tbTrad.Controls.Add(Me.txtEmpresa)
        Me.tbTrad.Controls.Add(Me.Label7)
        Me.tbTrad.Controls.Add(Me.Label16)
        Me.tbTrad.Controls.Add(Me.Label5)
        Me.tbTrad.Controls.Add(Me.txtProp)
        Me.tbTrad.Controls.Add(Me.Label4)
        Me.tbTrad.Controls.Add(Me.Label15)
        Me.tbTrad.Controls.Add(Me.Label8)
        Me.tbTrad.Controls.Add(Me.Label13)
        Me.tbTrad.Controls.Add(Me.Label10)
        Me.tbTrad.Controls.Add(Me.Label14)
        Me.tbTrad.Controls.Add(Me.Label9)
        Me.tbTrad.Controls.Add(Me.txtCodInstalacao)
        Me.tbTrad.Controls.Add(Me.Label11)
        Me.tbTrad.Controls.Add(Me.txtNroSerie)
        Me.tbTrad.Controls.Add(Me.Label12)
        Me.tbTrad.Location = New System.Drawing.Point(4, 25)
        Me.tbTrad.Name = "tbTrad"
        Me.tbTrad.Padding = New System.Windows.Forms.Padding(3)
        Me.tbTrad.Size = New System.Drawing.Size(563, 366)
        Me.tbTrad.TabIndex = 0
        Me.tbTrad.Text = "Metódo Tradicional"
        Me.tbTrad.UseVisualStyleBackColor = True
        '
        'txtCodHD
        '
        Me.txtCodHD.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCodHD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodHD.Location = New System.Drawing.Point(204, 255)
        Me.txtCodHD.Name = "txtCodHD"
        Me.txtCodHD.ReadOnly = True
        Me.txtCodHD.Size = New System.Drawing.Size(345, 15)
        Me.txtCodHD.TabIndex = 58
        Me.txtCodHD.TabStop = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(30, 254)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(140, 13)
        Me.Label19.TabIndex = 57
        Me.Label19.Text = "- Código de identificação:"
        '
        'lblCad
        '
        Me.lblCad.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblCad.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCad.ForeColor = System.Drawing.Color.White
        Me.lblCad.Location = New System.Drawing.Point(394, 337)
        Me.lblCad.Name = "lblCad"
        Me.lblCad.Size = New System.Drawing.Size(157, 15)
        Me.lblCad.TabIndex = 56
        Me.lblCad.Text = "www.empresa.example"
        Me.lblCad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(11, 7)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(540, 69)
        Me.Label24.TabIndex = 55
        Me.Label24.Text = resources.GetString("Label24.Text")
        '
        'tabDownload
        '
        Me.tabDownload.Controls.Add(Me.btnCodigo)
        Me.tabDownload.Controls.Add(Me.Label18)
        Me.tabDownload.Controls.Add(Me.lblInfoNet)
        Me.tabDownload.Controls.Add(Me.lblDifNumero)
        Me.tabDownload.Controls.Add(Me.Label23)
        Me.tabDownload.Controls.Add(Me.txtNome)
        Me.tabDownload.Controls.Add(Me.lblNome)
        Me.tabDownload.Controls.Add(Me.lblReturnError)
        Me.tabDownload.Controls.Add(Me.btnRequisicao)
        Me.tabDownload.Controls.Add(Me.lblRequisicao)
        Me.tabDownload.Controls.Add(Me.txtAutorizacao)
        Me.tabDownload.Controls.Add(Me.lblCodAutorizacao)
        Me.tabDownload.Controls.Add(Me.txtInstalacao)
        Me.tabDownload.Controls.Add(Me.txtDdd)
        Me.tabDownload.Controls.Add(Me.txtTelefone)
        Me.tabDownload.Controls.Add(Me.txtCnpj)
        Me.tabDownload.Controls.Add(Me.rdoCNPJ)
        Me.tabDownload.Controls.Add(Me.rdoCPF)
        Me.tabDownload.Controls.Add(Me.txtNumeroSerie)
        Me.tabDownload.Controls.Add(Me.txtEmail)
        Me.tabDownload.Controls.Add(Me.lblCodInstalacao)
        Me.tabDownload.Controls.Add(Me.lblNroSerie)
        Me.tabDownload.Controls.Add(Me.lblTelefone)
        Me.tabDownload.Controls.Add(Me.lblEmail)
        Me.tabDownload.Location = New System.Drawing.Point(4, 25)
        Me.tabDownload.Name = "tabDownload"
        Me.tabDownload.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDownload.Size = New System.Drawing.Size(563, 366)
        Me.tabDownload.TabIndex = 1
        Me.tabDownload.Text = "Autorização Online"
        Me.tabDownload.UseVisualStyleBackColor = True
        '
        'btnCodigo
        '
        Me.btnCodigo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnCodigo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnCodigo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCodigo.Image = My.Resources.Resources._1380583269_preferences
        Me.btnCodigo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCodigo.Location = New System.Drawing.Point(415, 328)
        Me.btnCodigo.Name = "btnCodigo"
        Me.btnCodigo.Size = New System.Drawing.Size(139, 31)
        Me.btnCodigo.TabIndex = 45
        Me.btnCodigo.Text = "Adquirir &Código"
        Me.btnCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCodigo.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(360, 132)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(194, 13)
        Me.Label18.TabIndex = 56
        Me.Label18.Text = "Requisitar mais dias para avaliação..."
        '
        'lblInfoNet
        '
        Me.lblInfoNet.BackColor = System.Drawing.Color.IndianRed
        Me.lblInfoNet.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoNet.ForeColor = System.Drawing.Color.White
        Me.lblInfoNet.Location = New System.Drawing.Point(6, 339)
        Me.lblInfoNet.Name = "lblInfoNet"
        Me.lblInfoNet.Size = New System.Drawing.Size(307, 19)
        Me.lblInfoNet.TabIndex = 48
        Me.lblInfoNet.Text = "Enviando dados. Aguarde por favor..."
        Me.lblInfoNet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInfoNet.Visible = False
        '
        'lblDifNumero
        '
        Me.lblDifNumero.AutoSize = True
        Me.lblDifNumero.ForeColor = System.Drawing.Color.Maroon
        Me.lblDifNumero.Location = New System.Drawing.Point(280, 130)
        Me.lblDifNumero.Name = "lblDifNumero"
        Me.lblDifNumero.Size = New System.Drawing.Size(0, 13)
        Me.lblDifNumero.TabIndex = 55
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(10, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(544, 41)
        Me.Label23.TabIndex = 54
        Me.Label23.Text = resources.GetString("Label23.Text")
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(155, 51)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(399, 22)
        Me.txtNome.TabIndex = 31
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.Location = New System.Drawing.Point(10, 54)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(125, 13)
        Me.lblNome.TabIndex = 53
        Me.lblNome.Text = "Nome do requisitante :"
        '
        'lblReturnError
        '
        Me.lblReturnError.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReturnError.ForeColor = System.Drawing.Color.Maroon
        Me.lblReturnError.Location = New System.Drawing.Point(14, 205)
        Me.lblReturnError.Name = "lblReturnError"
        Me.lblReturnError.Size = New System.Drawing.Size(540, 120)
        Me.lblReturnError.TabIndex = 52
        Me.lblReturnError.Visible = False
        '
        'btnRequisicao
        '
        Me.btnRequisicao.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btnRequisicao.FlatAppearance.BorderSize = 0
        Me.btnRequisicao.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnRequisicao.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRequisicao.Location = New System.Drawing.Point(167, 272)
        Me.btnRequisicao.Name = "btnRequisicao"
        Me.btnRequisicao.Size = New System.Drawing.Size(276, 23)
        Me.btnRequisicao.TabIndex = 51
        Me.btnRequisicao.Text = "&Enviar requisição de código de autorização"
        Me.btnRequisicao.UseVisualStyleBackColor = True
        Me.btnRequisicao.Visible = False
        '
        'lblRequisicao
        '
        Me.lblRequisicao.AutoSize = True
        Me.lblRequisicao.Location = New System.Drawing.Point(55, 278)
        Me.lblRequisicao.Name = "lblRequisicao"
        Me.lblRequisicao.Size = New System.Drawing.Size(233, 13)
        Me.lblRequisicao.TabIndex = 50
        Me.lblRequisicao.Text = "Para o caso de não recebimento do código :"
        Me.lblRequisicao.Visible = False
        '
        'txtAutorizacao
        '
        Me.txtAutorizacao.BackColor = System.Drawing.Color.White
        Me.txtAutorizacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAutorizacao.ForeColor = System.Drawing.Color.Navy
        Me.txtAutorizacao.Location = New System.Drawing.Point(155, 179)
        Me.txtAutorizacao.Name = "txtAutorizacao"
        Me.txtAutorizacao.ReadOnly = True
        Me.txtAutorizacao.Size = New System.Drawing.Size(399, 20)
        Me.txtAutorizacao.TabIndex = 44
        '
        'lblCodAutorizacao
        '
        Me.lblCodAutorizacao.AutoSize = True
        Me.lblCodAutorizacao.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodAutorizacao.Location = New System.Drawing.Point(10, 182)
        Me.lblCodAutorizacao.Name = "lblCodAutorizacao"
        Me.lblCodAutorizacao.Size = New System.Drawing.Size(132, 13)
        Me.lblCodAutorizacao.TabIndex = 49
        Me.lblCodAutorizacao.Text = "Código de Autorização :"
        '
        'txtInstalacao
        '
        Me.txtInstalacao.BackColor = System.Drawing.Color.White
        Me.txtInstalacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        Me.txtInstalacao.Location = New System.Drawing.Point(155, 153)
        Me.txtInstalacao.Name = "txtInstalacao"
        Me.txtInstalacao.Size = New System.Drawing.Size(399, 22)
        Me.txtInstalacao.SkipLiterals = False
        Me.txtInstalacao.TabIndex = 43
        Me.txtInstalacao.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'txtDdd
        '
        Me.txtDdd.BackColor = System.Drawing.Color.White
        Me.txtDdd.Location = New System.Drawing.Point(334, 77)
        Me.txtDdd.Name = "txtDdd"
        Me.txtDdd.Size = New System.Drawing.Size(24, 22)
        Me.txtDdd.TabIndex = 36
        '
        'txtTelefone
        '
        Me.txtTelefone.BackColor = System.Drawing.Color.White
        Me.txtTelefone.Location = New System.Drawing.Point(364, 77)
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(111, 22)
        Me.txtTelefone.TabIndex = 39
        '
        'txtCnpj
        '
        Me.txtCnpj.BackColor = System.Drawing.Color.White
        Me.txtCnpj.Location = New System.Drawing.Point(155, 77)
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.Size = New System.Drawing.Size(119, 22)
        Me.txtCnpj.TabIndex = 34
        '
        'rdoCNPJ
        '
        Me.rdoCNPJ.AutoSize = True
        Me.rdoCNPJ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoCNPJ.Location = New System.Drawing.Point(66, 77)
        Me.rdoCNPJ.Name = "rdoCNPJ"
        Me.rdoCNPJ.Size = New System.Drawing.Size(49, 17)
        Me.rdoCNPJ.TabIndex = 33
        Me.rdoCNPJ.Text = "CNPJ"
        Me.rdoCNPJ.UseVisualStyleBackColor = True
        '
        'rdoCPF
        '
        Me.rdoCPF.AutoSize = True
        Me.rdoCPF.Checked = True
        Me.rdoCPF.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoCPF.Location = New System.Drawing.Point(13, 77)
        Me.rdoCPF.Name = "rdoCPF"
        Me.rdoCPF.Size = New System.Drawing.Size(43, 17)
        Me.rdoCPF.TabIndex = 32
        Me.rdoCPF.TabStop = True
        Me.rdoCPF.Text = "CPF"
        Me.rdoCPF.UseVisualStyleBackColor = True
        '
        'txtNumeroSerie
        '
        Me.txtNumeroSerie.BackColor = System.Drawing.Color.White
        Me.txtNumeroSerie.Location = New System.Drawing.Point(155, 128)
        Me.txtNumeroSerie.Name = "txtNumeroSerie"
        Me.txtNumeroSerie.Size = New System.Drawing.Size(84, 22)
        Me.txtNumeroSerie.TabIndex = 42
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.Color.White
        Me.txtEmail.Location = New System.Drawing.Point(155, 102)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(399, 22)
        Me.txtEmail.TabIndex = 41
        '
        'lblCodInstalacao
        '
        Me.lblCodInstalacao.AutoSize = True
        Me.lblCodInstalacao.Location = New System.Drawing.Point(10, 156)
        Me.lblCodInstalacao.Name = "lblCodInstalacao"
        Me.lblCodInstalacao.Size = New System.Drawing.Size(122, 13)
        Me.lblCodInstalacao.TabIndex = 40
        Me.lblCodInstalacao.Text = "Código de Instalação :"
        '
        'lblNroSerie
        '
        Me.lblNroSerie.AutoSize = True
        Me.lblNroSerie.Location = New System.Drawing.Point(10, 132)
        Me.lblNroSerie.Name = "lblNroSerie"
        Me.lblNroSerie.Size = New System.Drawing.Size(98, 13)
        Me.lblNroSerie.TabIndex = 38
        Me.lblNroSerie.Text = "Número de Série :"
        '
        'lblTelefone
        '
        Me.lblTelefone.AutoSize = True
        Me.lblTelefone.Location = New System.Drawing.Point(278, 77)
        Me.lblTelefone.Name = "lblTelefone"
        Me.lblTelefone.Size = New System.Drawing.Size(57, 13)
        Me.lblTelefone.TabIndex = 37
        Me.lblTelefone.Text = "Telefone :"
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(10, 105)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(40, 13)
        Me.lblEmail.TabIndex = 35
        Me.lblEmail.Text = "Email :"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(10, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(44, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(237, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Validação de versão - Código de autorização"
        '
        'frmAutorizacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(580, 491)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.tbOption)
        Me.Controls.Add(Me.lblDias)
        Me.Controls.Add(Me.btnAutorizar)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnAdiar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnFinalizar)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAutorizacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Código de Autorização"
        Me.tbOption.ResumeLayout(False)
        Me.tbTrad.ResumeLayout(False)
        Me.tbTrad.PerformLayout()
        Me.tabDownload.ResumeLayout(False)
        Me.tabDownload.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDias As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtNroSerie As System.Windows.Forms.TextBox
    Friend WithEvents txtCodInstalacao As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCodAutorizacao As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnFinalizar As System.Windows.Forms.Button
    Friend WithEvents btnAdiar As System.Windows.Forms.Button
    Friend WithEvents btnAutorizar As System.Windows.Forms.Button
    Friend WithEvents txtEmpresa As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtProp As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtCdKey As System.Windows.Forms.TextBox
    Friend WithEvents tbOption As System.Windows.Forms.TabControl
    Friend WithEvents tbTrad As System.Windows.Forms.TabPage
    Friend WithEvents tabDownload As System.Windows.Forms.TabPage
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents lblReturnError As System.Windows.Forms.Label
    Friend WithEvents btnRequisicao As System.Windows.Forms.Button
    Friend WithEvents lblRequisicao As System.Windows.Forms.Label
    Friend WithEvents txtAutorizacao As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblCodAutorizacao As System.Windows.Forms.Label
    Friend WithEvents txtInstalacao As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDdd As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtTelefone As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtCnpj As System.Windows.Forms.MaskedTextBox
    Friend WithEvents rdoCNPJ As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCPF As System.Windows.Forms.RadioButton
    Friend WithEvents txtNumeroSerie As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblInfoNet As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents btnCodigo As System.Windows.Forms.Button
    Friend WithEvents lblCodInstalacao As System.Windows.Forms.Label
    Friend WithEvents lblNroSerie As System.Windows.Forms.Label
    Friend WithEvents lblTelefone As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblDifNumero As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblCad As System.Windows.Forms.Label
    Friend WithEvents txtCodHD As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
End Class
