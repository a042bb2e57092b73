<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNovoDesenho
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNovoDesenho))
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.txtProjeto = New System.Windows.Forms.TextBox()
        Me.trvProjeto = New System.Windows.Forms.TreeView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMedida = New System.Windows.Forms.ComboBox()
        Me.cboEscala = New System.Windows.Forms.ComboBox()
        Me.txtEscala = New System.Windows.Forms.TextBox()
        Me.cboFormato = New System.Windows.Forms.ComboBox()
        Me.txtDesenho = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtProjetoSel = New System.Windows.Forms.Label()
        Me.txtQtdDesenho = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLocalizacao = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboCliente = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnCliente = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtInfoCliente = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblusuario = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtPedireito = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtRespTecnico = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCrea = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtLocal = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtBairro = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tabInfo = New System.Windows.Forms.TabControl()
        Me.TabInfoGeral = New System.Windows.Forms.TabPage()
        Me.tabSelo = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.txtAutor = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtCreaAutor = New System.Windows.Forms.TextBox()
        Me.txtConteudo = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabInfo.SuspendLayout()
        Me.TabInfoGeral.SuspendLayout()
        Me.tabSelo.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.btnHelp.Location = New System.Drawing.Point(612, 453)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 25)
        Me.btnHelp.TabIndex = 13
        Me.btnHelp.Text = "&Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.btnCancel.Location = New System.Drawing.Point(528, 453)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(77, 25)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "&Cancelar"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Location = New System.Drawing.Point(434, 453)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(87, 25)
        Me.btnOk.TabIndex = 11
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'txtProjeto
        '
        Me.txtProjeto.Location = New System.Drawing.Point(155, 7)
        Me.txtProjeto.MaxLength = 20
        Me.txtProjeto.Multiline = True
        Me.txtProjeto.Name = "txtProjeto"
        Me.txtProjeto.Size = New System.Drawing.Size(259, 20)
        Me.txtProjeto.TabIndex = 2
        '
        'trvProjeto
        '
        Me.trvProjeto.Location = New System.Drawing.Point(7, 81)
        Me.trvProjeto.Name = "trvProjeto"
        Me.trvProjeto.Size = New System.Drawing.Size(237, 382)
        Me.trvProjeto.TabIndex = 12
        Me.trvProjeto.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(6, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Novo projeto :"
        '
        'cboMedida
        '
        Me.cboMedida.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMedida.FormattingEnabled = True
        Me.cboMedida.Location = New System.Drawing.Point(155, 123)
        Me.cboMedida.Name = "cboMedida"
        Me.cboMedida.Size = New System.Drawing.Size(121, 21)
        Me.cboMedida.TabIndex = 8
        '
        'cboEscala
        '
        Me.cboEscala.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEscala.FormattingEnabled = True
        Me.cboEscala.Location = New System.Drawing.Point(206, 77)
        Me.cboEscala.Name = "cboEscala"
        Me.cboEscala.Size = New System.Drawing.Size(70, 21)
        Me.cboEscala.TabIndex = 6
        '
        'txtEscala
        '
        Me.txtEscala.Enabled = False
        Me.txtEscala.Location = New System.Drawing.Point(155, 77)
        Me.txtEscala.Multiline = True
        Me.txtEscala.Name = "txtEscala"
        Me.txtEscala.Size = New System.Drawing.Size(45, 20)
        Me.txtEscala.TabIndex = 5
        Me.txtEscala.Text = "1 :"
        Me.txtEscala.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboFormato
        '
        Me.cboFormato.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFormato.FormattingEnabled = True
        Me.cboFormato.Location = New System.Drawing.Point(155, 53)
        Me.cboFormato.Name = "cboFormato"
        Me.cboFormato.Size = New System.Drawing.Size(259, 21)
        Me.cboFormato.TabIndex = 4
        '
        'txtDesenho
        '
        Me.txtDesenho.Location = New System.Drawing.Point(155, 30)
        Me.txtDesenho.MaxLength = 50
        Me.txtDesenho.Multiline = True
        Me.txtDesenho.Name = "txtDesenho"
        Me.txtDesenho.Size = New System.Drawing.Size(259, 20)
        Me.txtDesenho.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(6, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Unidade de medida :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(6, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Escala do desenho :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(6, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Formato do papel :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(6, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Nome do desenho :"
        '
        'txtProjetoSel
        '
        Me.txtProjetoSel.AutoSize = True
        Me.txtProjetoSel.ForeColor = System.Drawing.Color.Navy
        Me.txtProjetoSel.Location = New System.Drawing.Point(375, 378)
        Me.txtProjetoSel.Name = "txtProjetoSel"
        Me.txtProjetoSel.Size = New System.Drawing.Size(11, 13)
        Me.txtProjetoSel.TabIndex = 17
        Me.txtProjetoSel.Text = "-"
        '
        'txtQtdDesenho
        '
        Me.txtQtdDesenho.AutoSize = True
        Me.txtQtdDesenho.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtQtdDesenho.Location = New System.Drawing.Point(462, 396)
        Me.txtQtdDesenho.Name = "txtQtdDesenho"
        Me.txtQtdDesenho.Size = New System.Drawing.Size(13, 13)
        Me.txtQtdDesenho.TabIndex = 21
        Me.txtQtdDesenho.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(255, 395)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(205, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Quantidade de desenhos do projeto : "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(255, 359)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(134, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Dados sobre o arquivo : "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(255, 378)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Projeto selecionado :"
        '
        'txtLocalizacao
        '
        Me.txtLocalizacao.BackColor = System.Drawing.SystemColors.Control
        Me.txtLocalizacao.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLocalizacao.Location = New System.Drawing.Point(333, 415)
        Me.txtLocalizacao.Multiline = True
        Me.txtLocalizacao.Name = "txtLocalizacao"
        Me.txtLocalizacao.Size = New System.Drawing.Size(354, 30)
        Me.txtLocalizacao.TabIndex = 18
        Me.txtLocalizacao.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(255, 413)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Localização :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(47, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(208, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Dratevio - Softwares para engenharia"
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(47, 18)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(640, 45)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = resources.GetString("Label13.Text")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(8, 64)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(118, 13)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Projetos cadastrados:"
        '
        'cboCliente
        '
        Me.cboCliente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCliente.FormattingEnabled = True
        Me.cboCliente.Location = New System.Drawing.Point(302, 78)
        Me.cboCliente.Name = "cboCliente"
        Me.cboCliente.Size = New System.Drawing.Size(349, 21)
        Me.cboCliente.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(254, 79)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "Cliente:"
        '
        'btnCliente
        '
        Me.btnCliente.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.btnCliente.Image = Global.DraviRa.My.Resources.Resources.users16x16
        Me.btnCliente.Location = New System.Drawing.Point(657, 76)
        Me.btnCliente.Name = "btnCliente"
        Me.btnCliente.Size = New System.Drawing.Size(30, 25)
        Me.btnCliente.TabIndex = 1
        Me.btnCliente.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(10, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 24
        Me.PictureBox1.TabStop = False
        '
        'txtInfoCliente
        '
        Me.txtInfoCliente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInfoCliente.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtInfoCliente.Location = New System.Drawing.Point(255, 104)
        Me.txtInfoCliente.MaxLength = 8
        Me.txtInfoCliente.Multiline = True
        Me.txtInfoCliente.Name = "txtInfoCliente"
        Me.txtInfoCliente.ReadOnly = True
        Me.txtInfoCliente.Size = New System.Drawing.Size(438, 34)
        Me.txtInfoCliente.TabIndex = 42
        Me.txtInfoCliente.Text = "Informações complementares                                  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dados do cliente selecionado: ---"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(11, 466)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 13)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "Usuário/Perfil:"
        '
        'lblusuario
        '
        Me.lblusuario.AutoSize = True
        Me.lblusuario.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblusuario.Location = New System.Drawing.Point(157, 466)
        Me.lblusuario.Name = "lblusuario"
        Me.lblusuario.Size = New System.Drawing.Size(11, 13)
        Me.lblusuario.TabIndex = 44
        Me.lblusuario.Text = "-"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(6, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 13)
        Me.Label15.TabIndex = 45
        Me.Label15.Text = "Pé direito:"
        '
        'txtPedireito
        '
        Me.txtPedireito.Location = New System.Drawing.Point(155, 100)
        Me.txtPedireito.Multiline = True
        Me.txtPedireito.Name = "txtPedireito"
        Me.txtPedireito.Size = New System.Drawing.Size(60, 20)
        Me.txtPedireito.TabIndex = 7
        Me.txtPedireito.Text = "3000"
        Me.txtPedireito.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(221, 103)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(25, 13)
        Me.Label16.TabIndex = 46
        Me.Label16.Text = "mm"
        '
        'txtRespTecnico
        '
        Me.txtRespTecnico.Location = New System.Drawing.Point(132, 135)
        Me.txtRespTecnico.MaxLength = 50
        Me.txtRespTecnico.Multiline = True
        Me.txtRespTecnico.Name = "txtRespTecnico"
        Me.txtRespTecnico.Size = New System.Drawing.Size(283, 20)
        Me.txtRespTecnico.TabIndex = 15
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(6, 138)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(115, 13)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "Responsável Técnico:"
        '
        'txtCrea
        '
        Me.txtCrea.Location = New System.Drawing.Point(132, 157)
        Me.txtCrea.MaxLength = 50
        Me.txtCrea.Multiline = True
        Me.txtCrea.Name = "txtCrea"
        Me.txtCrea.Size = New System.Drawing.Size(110, 20)
        Me.txtCrea.TabIndex = 16
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(6, 160)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 13)
        Me.Label18.TabIndex = 50
        Me.Label18.Text = "CREA Resp. Técnico.:"
        '
        'txtLocal
        '
        Me.txtLocal.Location = New System.Drawing.Point(132, 27)
        Me.txtLocal.MaxLength = 50
        Me.txtLocal.Multiline = True
        Me.txtLocal.Name = "txtLocal"
        Me.txtLocal.Size = New System.Drawing.Size(283, 20)
        Me.txtLocal.TabIndex = 10
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(6, 30)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(36, 13)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = "Local:"
        '
        'txtBairro
        '
        Me.txtBairro.Location = New System.Drawing.Point(132, 49)
        Me.txtBairro.MaxLength = 50
        Me.txtBairro.Multiline = True
        Me.txtBairro.Name = "txtBairro"
        Me.txtBairro.Size = New System.Drawing.Size(283, 20)
        Me.txtBairro.TabIndex = 11
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(6, 52)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 13)
        Me.Label20.TabIndex = 54
        Me.Label20.Text = "Bairro:"
        '
        'tabInfo
        '
        Me.tabInfo.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tabInfo.Controls.Add(Me.TabInfoGeral)
        Me.tabInfo.Controls.Add(Me.tabSelo)
        Me.tabInfo.Location = New System.Drawing.Point(250, 144)
        Me.tabInfo.Name = "tabInfo"
        Me.tabInfo.SelectedIndex = 0
        Me.tabInfo.Size = New System.Drawing.Size(434, 212)
        Me.tabInfo.TabIndex = 55
        '
        'TabInfoGeral
        '
        Me.TabInfoGeral.Controls.Add(Me.Label3)
        Me.TabInfoGeral.Controls.Add(Me.Label4)
        Me.TabInfoGeral.Controls.Add(Me.Label6)
        Me.TabInfoGeral.Controls.Add(Me.Label7)
        Me.TabInfoGeral.Controls.Add(Me.Label8)
        Me.TabInfoGeral.Controls.Add(Me.txtDesenho)
        Me.TabInfoGeral.Controls.Add(Me.cboFormato)
        Me.TabInfoGeral.Controls.Add(Me.txtEscala)
        Me.TabInfoGeral.Controls.Add(Me.cboEscala)
        Me.TabInfoGeral.Controls.Add(Me.Label16)
        Me.TabInfoGeral.Controls.Add(Me.txtProjeto)
        Me.TabInfoGeral.Controls.Add(Me.txtPedireito)
        Me.TabInfoGeral.Controls.Add(Me.cboMedida)
        Me.TabInfoGeral.Controls.Add(Me.Label15)
        Me.TabInfoGeral.Location = New System.Drawing.Point(4, 25)
        Me.TabInfoGeral.Name = "TabInfoGeral"
        Me.TabInfoGeral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabInfoGeral.Size = New System.Drawing.Size(426, 183)
        Me.TabInfoGeral.TabIndex = 0
        Me.TabInfoGeral.Text = "Informações Gerais"
        Me.TabInfoGeral.UseVisualStyleBackColor = True
        '
        'tabSelo
        '
        Me.tabSelo.Controls.Add(Me.Label24)
        Me.tabSelo.Controls.Add(Me.txtCreaAutor)
        Me.tabSelo.Controls.Add(Me.txtAutor)
        Me.tabSelo.Controls.Add(Me.Label23)
        Me.tabSelo.Controls.Add(Me.txtConteudo)
        Me.tabSelo.Controls.Add(Me.Label22)
        Me.tabSelo.Controls.Add(Me.Label21)
        Me.tabSelo.Controls.Add(Me.txtTitulo)
        Me.tabSelo.Controls.Add(Me.Label19)
        Me.tabSelo.Controls.Add(Me.txtBairro)
        Me.tabSelo.Controls.Add(Me.Label17)
        Me.tabSelo.Controls.Add(Me.Label20)
        Me.tabSelo.Controls.Add(Me.txtRespTecnico)
        Me.tabSelo.Controls.Add(Me.txtLocal)
        Me.tabSelo.Controls.Add(Me.Label18)
        Me.tabSelo.Controls.Add(Me.txtCrea)
        Me.tabSelo.Location = New System.Drawing.Point(4, 25)
        Me.tabSelo.Name = "tabSelo"
        Me.tabSelo.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSelo.Size = New System.Drawing.Size(426, 183)
        Me.tabSelo.TabIndex = 1
        Me.tabSelo.Text = "Informações Complementares"
        Me.tabSelo.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(6, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 13)
        Me.Label21.TabIndex = 56
        Me.Label21.Text = "Título:"
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New System.Drawing.Point(132, 5)
        Me.txtTitulo.MaxLength = 50
        Me.txtTitulo.Multiline = True
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(283, 20)
        Me.txtTitulo.TabIndex = 9
        Me.txtTitulo.Text = "PROJETO DE INSTALAÇÕES ELÉTRICAS"
        '
        'txtAutor
        '
        Me.txtAutor.Location = New System.Drawing.Point(132, 93)
        Me.txtAutor.MaxLength = 50
        Me.txtAutor.Multiline = True
        Me.txtAutor.Name = "txtAutor"
        Me.txtAutor.Size = New System.Drawing.Size(283, 20)
        Me.txtAutor.TabIndex = 13
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(6, 96)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(39, 13)
        Me.Label23.TabIndex = 60
        Me.Label23.Text = "Autor:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(6, 117)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(69, 13)
        Me.Label24.TabIndex = 62
        Me.Label24.Text = "CREA Autor:"
        '
        'txtCreaAutor
        '
        Me.txtCreaAutor.Location = New System.Drawing.Point(132, 114)
        Me.txtCreaAutor.MaxLength = 50
        Me.txtCreaAutor.Multiline = True
        Me.txtCreaAutor.Name = "txtCreaAutor"
        Me.txtCreaAutor.Size = New System.Drawing.Size(110, 20)
        Me.txtCreaAutor.TabIndex = 14
        '
        'txtConteudo
        '
        Me.txtConteudo.Location = New System.Drawing.Point(132, 71)
        Me.txtConteudo.MaxLength = 50
        Me.txtConteudo.Multiline = True
        Me.txtConteudo.Name = "txtConteudo"
        Me.txtConteudo.Size = New System.Drawing.Size(283, 20)
        Me.txtConteudo.TabIndex = 12
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(6, 74)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(62, 13)
        Me.Label22.TabIndex = 58
        Me.Label22.Text = "Conteúdo:"
        '
        'frmNovoDesenho
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(696, 487)
        Me.Controls.Add(Me.tabInfo)
        Me.Controls.Add(Me.trvProjeto)
        Me.Controls.Add(Me.txtInfoCliente)
        Me.Controls.Add(Me.btnCliente)
        Me.Controls.Add(Me.cboCliente)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblusuario)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtProjetoSel)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.txtQtdDesenho)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLocalizacao)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmNovoDesenho"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dratevio - Novo desenho"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabInfo.ResumeLayout(False)
        Me.TabInfoGeral.ResumeLayout(False)
        Me.TabInfoGeral.PerformLayout()
        Me.tabSelo.ResumeLayout(False)
        Me.tabSelo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtProjetoSel As System.Windows.Forms.Label
    Friend WithEvents txtQtdDesenho As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLocalizacao As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtEscala As System.Windows.Forms.TextBox
    Friend WithEvents cboFormato As System.Windows.Forms.ComboBox
    Friend WithEvents txtDesenho As System.Windows.Forms.TextBox
    Friend WithEvents cboMedida As System.Windows.Forms.ComboBox
    Friend WithEvents cboEscala As System.Windows.Forms.ComboBox
    Friend WithEvents txtProjeto As System.Windows.Forms.TextBox
    Friend WithEvents trvProjeto As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboCliente As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnCliente As System.Windows.Forms.Button
    Friend WithEvents txtInfoCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblusuario As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtPedireito As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtRespTecnico As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtCrea As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtLocal As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtBairro As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tabInfo As System.Windows.Forms.TabControl
    Friend WithEvents TabInfoGeral As System.Windows.Forms.TabPage
    Friend WithEvents tabSelo As System.Windows.Forms.TabPage
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents txtAutor As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtCreaAutor As System.Windows.Forms.TextBox
    Friend WithEvents txtConteudo As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
End Class
