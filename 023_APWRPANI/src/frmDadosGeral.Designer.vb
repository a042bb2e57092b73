<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmDadosGeral
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents txtNome As System.Windows.Forms.TextBox
	Public WithEvents txtCodProj As System.Windows.Forms.TextBox
	Public WithEvents txtAlt As System.Windows.Forms.TextBox
	Public WithEvents txtLarg As System.Windows.Forms.TextBox
	Public WithEvents txtComp As System.Windows.Forms.TextBox
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label70 As System.Windows.Forms.Label
	Public WithEvents Label69 As System.Windows.Forms.Label
	Public WithEvents Label68 As System.Windows.Forms.Label
	Public WithEvents Label67 As System.Windows.Forms.Label
	Public WithEvents Label66 As System.Windows.Forms.Label
	Public WithEvents Label65 As System.Windows.Forms.Label
	Public WithEvents Label64 As System.Windows.Forms.Label
	Public WithEvents Label63 As System.Windows.Forms.Label
	Public WithEvents Label62 As System.Windows.Forms.Label
	Public WithEvents Label61 As System.Windows.Forms.Label
	Public WithEvents Label60 As System.Windows.Forms.Label
	Public WithEvents Label59 As System.Windows.Forms.Label
	Public WithEvents lblTipo As System.Windows.Forms.Label
	Public WithEvents Label57 As System.Windows.Forms.Label
	Public WithEvents lblConstr As System.Windows.Forms.Label
	Public WithEvents Label53 As System.Windows.Forms.Label
	Public WithEvents lblCont As System.Windows.Forms.Label
	Public WithEvents Label47 As System.Windows.Forms.Label
	Public WithEvents lblLoc As System.Windows.Forms.Label
	Public WithEvents Label45 As System.Windows.Forms.Label
	Public WithEvents lblTop As System.Windows.Forms.Label
	Public WithEvents Label38 As System.Windows.Forms.Label
	Public WithEvents Label37 As System.Windows.Forms.Label
	Public WithEvents Label36 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents lblNivel As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.lblNivel = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lstPlano = New System.Windows.Forms.ListBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.cboIndice = New System.Windows.Forms.ComboBox
        Me.cboTop = New System.Windows.Forms.ComboBox
        Me.cboLoc = New System.Windows.Forms.ComboBox
        Me.cboCont = New System.Windows.Forms.ComboBox
        Me.cboConstr = New System.Windows.Forms.ComboBox
        Me.cboTipo = New System.Windows.Forms.ComboBox
        Me.cboNivel = New System.Windows.Forms.ComboBox
        Me.txtNome = New System.Windows.Forms.TextBox
        Me.txtCodProj = New System.Windows.Forms.TextBox
        Me.txtAlt = New System.Windows.Forms.TextBox
        Me.txtLarg = New System.Windows.Forms.TextBox
        Me.txtComp = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.lblTipo = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.lblConstr = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.lblCont = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.lblLoc = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.lblTop = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.lblNivel)
        Me.Frame2.Controls.Add(Me.Label13)
        Me.Frame2.Controls.Add(Me.Label15)
        Me.Frame2.Controls.Add(Me.Label16)
        Me.Frame2.Controls.Add(Me.lstPlano)
        Me.Frame2.Controls.Add(Me.Label12)
        Me.Frame2.Controls.Add(Me.Label14)
        Me.Frame2.Controls.Add(Me.Label17)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.cboIndice)
        Me.Frame2.Controls.Add(Me.cboTop)
        Me.Frame2.Controls.Add(Me.cboLoc)
        Me.Frame2.Controls.Add(Me.cboCont)
        Me.Frame2.Controls.Add(Me.cboConstr)
        Me.Frame2.Controls.Add(Me.cboTipo)
        Me.Frame2.Controls.Add(Me.cboNivel)
        Me.Frame2.Controls.Add(Me.txtNome)
        Me.Frame2.Controls.Add(Me.txtCodProj)
        Me.Frame2.Controls.Add(Me.txtAlt)
        Me.Frame2.Controls.Add(Me.txtLarg)
        Me.Frame2.Controls.Add(Me.txtComp)
        Me.Frame2.Controls.Add(Me.Label70)
        Me.Frame2.Controls.Add(Me.Label69)
        Me.Frame2.Controls.Add(Me.Label68)
        Me.Frame2.Controls.Add(Me.Label67)
        Me.Frame2.Controls.Add(Me.Label66)
        Me.Frame2.Controls.Add(Me.Label65)
        Me.Frame2.Controls.Add(Me.Label64)
        Me.Frame2.Controls.Add(Me.Label63)
        Me.Frame2.Controls.Add(Me.Label62)
        Me.Frame2.Controls.Add(Me.Label61)
        Me.Frame2.Controls.Add(Me.Label60)
        Me.Frame2.Controls.Add(Me.Label59)
        Me.Frame2.Controls.Add(Me.lblTipo)
        Me.Frame2.Controls.Add(Me.Label57)
        Me.Frame2.Controls.Add(Me.lblConstr)
        Me.Frame2.Controls.Add(Me.Label53)
        Me.Frame2.Controls.Add(Me.lblCont)
        Me.Frame2.Controls.Add(Me.Label47)
        Me.Frame2.Controls.Add(Me.lblLoc)
        Me.Frame2.Controls.Add(Me.Label45)
        Me.Frame2.Controls.Add(Me.lblTop)
        Me.Frame2.Controls.Add(Me.Label38)
        Me.Frame2.Controls.Add(Me.Label37)
        Me.Frame2.Controls.Add(Me.Label36)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame2.Location = New System.Drawing.Point(8, 40)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(634, 329)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Informações sobre o(s) plano(s) a serem cadastrados :"
        '
        'lblNivel
        '
        Me.lblNivel.BackColor = System.Drawing.SystemColors.Control
        Me.lblNivel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNivel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblNivel.Location = New System.Drawing.Point(508, 136)
        Me.lblNivel.Name = "lblNivel"
        Me.lblNivel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNivel.Size = New System.Drawing.Size(85, 17)
        Me.lblNivel.TabIndex = 21
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(389, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(237, 17)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Altura total até o topo do telhado"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(389, 96)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(236, 12)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "Incluir a altura da Caixa D'água"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(389, 112)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(236, 17)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "Altura de proteção mínima (Ex. Poste)"
        '
        'lstPlano
        '
        Me.lstPlano.FormattingEnabled = True
        Me.lstPlano.Location = New System.Drawing.Point(491, 16)
        Me.lstPlano.Name = "lstPlano"
        Me.lstPlano.Size = New System.Drawing.Size(137, 43)
        Me.lstPlano.TabIndex = 56
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(320, 80)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Casa   :"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(320, 96)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(55, 13)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Prédio :"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(320, 112)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(76, 14)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "Área livre :"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(320, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(265, 14)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Informações :"
        '
        'cboIndice
        '
        Me.cboIndice.FormattingEnabled = True
        Me.cboIndice.Location = New System.Drawing.Point(189, 280)
        Me.cboIndice.Name = "cboIndice"
        Me.cboIndice.Size = New System.Drawing.Size(67, 21)
        Me.cboIndice.TabIndex = 55
        '
        'cboTop
        '
        Me.cboTop.FormattingEnabled = True
        Me.cboTop.Location = New System.Drawing.Point(189, 256)
        Me.cboTop.Name = "cboTop"
        Me.cboTop.Size = New System.Drawing.Size(301, 21)
        Me.cboTop.TabIndex = 54
        '
        'cboLoc
        '
        Me.cboLoc.FormattingEnabled = True
        Me.cboLoc.Location = New System.Drawing.Point(189, 232)
        Me.cboLoc.Name = "cboLoc"
        Me.cboLoc.Size = New System.Drawing.Size(301, 21)
        Me.cboLoc.TabIndex = 53
        '
        'cboCont
        '
        Me.cboCont.FormattingEnabled = True
        Me.cboCont.Location = New System.Drawing.Point(189, 208)
        Me.cboCont.Name = "cboCont"
        Me.cboCont.Size = New System.Drawing.Size(301, 21)
        Me.cboCont.TabIndex = 52
        '
        'cboConstr
        '
        Me.cboConstr.FormattingEnabled = True
        Me.cboConstr.Location = New System.Drawing.Point(189, 184)
        Me.cboConstr.Name = "cboConstr"
        Me.cboConstr.Size = New System.Drawing.Size(301, 21)
        Me.cboConstr.TabIndex = 51
        '
        'cboTipo
        '
        Me.cboTipo.FormattingEnabled = True
        Me.cboTipo.Location = New System.Drawing.Point(189, 160)
        Me.cboTipo.Name = "cboTipo"
        Me.cboTipo.Size = New System.Drawing.Size(301, 21)
        Me.cboTipo.TabIndex = 50
        '
        'cboNivel
        '
        Me.cboNivel.FormattingEnabled = True
        Me.cboNivel.Location = New System.Drawing.Point(189, 136)
        Me.cboNivel.Name = "cboNivel"
        Me.cboNivel.Size = New System.Drawing.Size(201, 21)
        Me.cboNivel.TabIndex = 49
        '
        'txtNome
        '
        Me.txtNome.AcceptsReturn = True
        Me.txtNome.BackColor = System.Drawing.SystemColors.Window
        Me.txtNome.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNome.Location = New System.Drawing.Point(189, 16)
        Me.txtNome.MaxLength = 0
        Me.txtNome.Name = "txtNome"
        Me.txtNome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNome.Size = New System.Drawing.Size(124, 22)
        Me.txtNome.TabIndex = 1
        '
        'txtCodProj
        '
        Me.txtCodProj.AcceptsReturn = True
        Me.txtCodProj.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodProj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodProj.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodProj.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodProj.Location = New System.Drawing.Point(215, 16)
        Me.txtCodProj.MaxLength = 0
        Me.txtCodProj.Name = "txtCodProj"
        Me.txtCodProj.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodProj.Size = New System.Drawing.Size(41, 22)
        Me.txtCodProj.TabIndex = 6
        Me.txtCodProj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtAlt
        '
        Me.txtAlt.AcceptsReturn = True
        Me.txtAlt.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlt.Location = New System.Drawing.Point(189, 112)
        Me.txtAlt.MaxLength = 0
        Me.txtAlt.Name = "txtAlt"
        Me.txtAlt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlt.Size = New System.Drawing.Size(76, 22)
        Me.txtAlt.TabIndex = 5
        Me.txtAlt.Text = "0"
        '
        'txtLarg
        '
        Me.txtLarg.AcceptsReturn = True
        Me.txtLarg.BackColor = System.Drawing.SystemColors.Window
        Me.txtLarg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLarg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLarg.Location = New System.Drawing.Point(189, 88)
        Me.txtLarg.MaxLength = 0
        Me.txtLarg.Name = "txtLarg"
        Me.txtLarg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLarg.Size = New System.Drawing.Size(76, 22)
        Me.txtLarg.TabIndex = 4
        Me.txtLarg.Text = "0"
        '
        'txtComp
        '
        Me.txtComp.AcceptsReturn = True
        Me.txtComp.BackColor = System.Drawing.SystemColors.Window
        Me.txtComp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComp.Location = New System.Drawing.Point(189, 64)
        Me.txtComp.MaxLength = 0
        Me.txtComp.Name = "txtComp"
        Me.txtComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComp.Size = New System.Drawing.Size(76, 22)
        Me.txtComp.TabIndex = 3
        Me.txtComp.Text = "0"
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.SystemColors.Control
        Me.Label70.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(8, 16)
        Me.Label70.Name = "Label70"
        Me.Label70.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label70.Size = New System.Drawing.Size(161, 17)
        Me.Label70.TabIndex = 48
        Me.Label70.Text = "Nome do plano a cadastrar :"
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.SystemColors.Control
        Me.Label69.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(8, 64)
        Me.Label69.Name = "Label69"
        Me.Label69.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label69.Size = New System.Drawing.Size(97, 17)
        Me.Label69.TabIndex = 47
        Me.Label69.Text = "Comprimento :"
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.SystemColors.Control
        Me.Label68.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label68.Location = New System.Drawing.Point(8, 88)
        Me.Label68.Name = "Label68"
        Me.Label68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label68.Size = New System.Drawing.Size(73, 17)
        Me.Label68.TabIndex = 46
        Me.Label68.Text = "Largura :"
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.SystemColors.Control
        Me.Label67.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label67.Location = New System.Drawing.Point(8, 112)
        Me.Label67.Name = "Label67"
        Me.Label67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label67.Size = New System.Drawing.Size(140, 17)
        Me.Label67.TabIndex = 45
        Me.Label67.Text = "Altura do plano :"
        '
        'Label66
        '
        Me.Label66.BackColor = System.Drawing.SystemColors.Control
        Me.Label66.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label66.Location = New System.Drawing.Point(8, 160)
        Me.Label66.Name = "Label66"
        Me.Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label66.Size = New System.Drawing.Size(211, 17)
        Me.Label66.TabIndex = 44
        Me.Label66.Text = "Tipo de ocupação da estrutura :"
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.SystemColors.Control
        Me.Label65.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label65.Location = New System.Drawing.Point(8, 280)
        Me.Label65.Name = "Label65"
        Me.Label65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label65.Size = New System.Drawing.Size(154, 17)
        Me.Label65.TabIndex = 43
        Me.Label65.Text = "Indice Cerâunico :"
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.SystemColors.Control
        Me.Label64.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(8, 136)
        Me.Label64.Name = "Label64"
        Me.Label64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label64.Size = New System.Drawing.Size(149, 17)
        Me.Label64.TabIndex = 42
        Me.Label64.Text = "Tipo da edificação :"
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.SystemColors.Control
        Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(8, 184)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label63.Size = New System.Drawing.Size(206, 17)
        Me.Label63.TabIndex = 41
        Me.Label63.Text = "Tipo de construção da estrutura :"
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.SystemColors.Control
        Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(8, 208)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label62.Size = New System.Drawing.Size(202, 17)
        Me.Label62.TabIndex = 40
        Me.Label62.Text = "Conteúdo da estruturas :"
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.SystemColors.Control
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label61.Location = New System.Drawing.Point(8, 232)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label61.Size = New System.Drawing.Size(186, 17)
        Me.Label61.TabIndex = 39
        Me.Label61.Text = "Localização da estrutura :"
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.SystemColors.Control
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(8, 256)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(186, 17)
        Me.Label60.TabIndex = 38
        Me.Label60.Text = "Topografia da região :"
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.SystemColors.Control
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(496, 160)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(49, 17)
        Me.Label59.TabIndex = 37
        Me.Label59.Text = "FATOR : "
        Me.Label59.Visible = False
        '
        'lblTipo
        '
        Me.lblTipo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTipo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTipo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTipo.Location = New System.Drawing.Point(548, 161)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTipo.Size = New System.Drawing.Size(76, 17)
        Me.lblTipo.TabIndex = 36
        Me.lblTipo.Visible = False
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.SystemColors.Control
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label57.Location = New System.Drawing.Point(496, 184)
        Me.Label57.Name = "Label57"
        Me.Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label57.Size = New System.Drawing.Size(49, 17)
        Me.Label57.TabIndex = 35
        Me.Label57.Text = "FATOR : "
        Me.Label57.Visible = False
        '
        'lblConstr
        '
        Me.lblConstr.BackColor = System.Drawing.SystemColors.Control
        Me.lblConstr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConstr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblConstr.Location = New System.Drawing.Point(548, 185)
        Me.lblConstr.Name = "lblConstr"
        Me.lblConstr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConstr.Size = New System.Drawing.Size(76, 17)
        Me.lblConstr.TabIndex = 34
        Me.lblConstr.Visible = False
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.SystemColors.Control
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(496, 208)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(49, 17)
        Me.Label53.TabIndex = 33
        Me.Label53.Text = "FATOR : "
        Me.Label53.Visible = False
        '
        'lblCont
        '
        Me.lblCont.BackColor = System.Drawing.SystemColors.Control
        Me.lblCont.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCont.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCont.Location = New System.Drawing.Point(548, 209)
        Me.lblCont.Name = "lblCont"
        Me.lblCont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCont.Size = New System.Drawing.Size(76, 17)
        Me.lblCont.TabIndex = 32
        Me.lblCont.Visible = False
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(496, 232)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(49, 17)
        Me.Label47.TabIndex = 31
        Me.Label47.Text = "FATOR : "
        Me.Label47.Visible = False
        '
        'lblLoc
        '
        Me.lblLoc.BackColor = System.Drawing.SystemColors.Control
        Me.lblLoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLoc.Location = New System.Drawing.Point(548, 233)
        Me.lblLoc.Name = "lblLoc"
        Me.lblLoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoc.Size = New System.Drawing.Size(76, 17)
        Me.lblLoc.TabIndex = 30
        Me.lblLoc.Visible = False
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.SystemColors.Control
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(496, 256)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(49, 17)
        Me.Label45.TabIndex = 29
        Me.Label45.Text = "FATOR : "
        Me.Label45.Visible = False
        '
        'lblTop
        '
        Me.lblTop.BackColor = System.Drawing.SystemColors.Control
        Me.lblTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTop.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTop.Location = New System.Drawing.Point(548, 257)
        Me.lblTop.Name = "lblTop"
        Me.lblTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTop.Size = New System.Drawing.Size(76, 17)
        Me.lblTop.TabIndex = 28
        Me.lblTop.Visible = False
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(400, 136)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(121, 17)
        Me.Label38.TabIndex = 27
        Me.Label38.Text = "Nível de proteção :"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(0, 306)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(625, 14)
        Me.Label37.TabIndex = 26
        Me.Label37.Text = "Salvando dados do novo plano a ser protegido"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(280, 64)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(49, 17)
        Me.Label36.TabIndex = 25
        Me.Label36.Text = "(m)"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(280, 88)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(49, 17)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "(m)"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(280, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(49, 17)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "(m)"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(320, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(180, 14)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Consulta planos cadastrados :"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(673, 17)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "Informe os dados do(s) plano(s) a serem cadastrados para o projeto atual. Informe " & _
            "todos os campos abaixo"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(393, 12)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "Dados do plano da edificação - cadastro e edição de informações..."
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(272, 376)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(81, 23)
        Me.btnDelete.TabIndex = 61
        Me.btnDelete.Text = "&Excluir"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(183, 376)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(81, 23)
        Me.btnSave.TabIndex = 60
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(96, 376)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(81, 23)
        Me.btnNew.TabIndex = 59
        Me.btnNew.Text = "&Novo"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'cmdHelp
        '
        Me.cmdHelp.Location = New System.Drawing.Point(8, 376)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(81, 23)
        Me.cmdHelp.TabIndex = 58
        Me.cmdHelp.Text = "&Ajuda"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(561, 376)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(81, 23)
        Me.btnClose.TabIndex = 62
        Me.btnClose.Text = "&Sair"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmDadosGeral
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(651, 407)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDadosGeral"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dados da edificação para o cálculo do SPDA"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboIndice As System.Windows.Forms.ComboBox
    Friend WithEvents cboTop As System.Windows.Forms.ComboBox
    Friend WithEvents cboLoc As System.Windows.Forms.ComboBox
    Friend WithEvents cboCont As System.Windows.Forms.ComboBox
    Friend WithEvents cboConstr As System.Windows.Forms.ComboBox
    Friend WithEvents cboTipo As System.Windows.Forms.ComboBox
    Friend WithEvents cboNivel As System.Windows.Forms.ComboBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
#End Region
    Friend WithEvents lstPlano As System.Windows.Forms.ListBox
End Class
