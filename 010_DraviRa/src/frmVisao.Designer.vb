<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmVisao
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Text5 As System.Windows.Forms.TextBox
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents lblAngAbertMed As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents lblAngAbert As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVisao))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Text5 = New System.Windows.Forms.TextBox
		Me.Text4 = New System.Windows.Forms.TextBox
		Me.Text3 = New System.Windows.Forms.TextBox
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.lblAngAbertMed = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.lblAngAbert = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Option5 = New System.Windows.Forms.RadioButton
		Me.Option4 = New System.Windows.Forms.RadioButton
		Me.Option1 = New System.Windows.Forms.RadioButton
		Me.Option2 = New System.Windows.Forms.RadioButton
		Me.Option3 = New System.Windows.Forms.RadioButton
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.btnHelp = New System.Windows.Forms.Button
		Me.btnCalc = New System.Windows.Forms.Button
		Me.btnOk = New System.Windows.Forms.Button
		Me.btnClose = New System.Windows.Forms.Button
		Me.Option7 = New System.Windows.Forms.RadioButton
		Me.Option6 = New System.Windows.Forms.RadioButton
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.lblDestaque = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.cboCamera = New System.Windows.Forms.ComboBox
		Me.btnVisualizar = New System.Windows.Forms.Button
		Me.btnSave = New System.Windows.Forms.Button
		Me.txtId_Lente = New System.Windows.Forms.TextBox
		Me.btnDelete = New System.Windows.Forms.Button
		Me.btnNew = New System.Windows.Forms.Button
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.rdoDwg = New System.Windows.Forms.RadioButton
		Me.rdoAll = New System.Windows.Forms.RadioButton
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.btnObst = New System.Windows.Forms.Button
		Me.btnDraw = New System.Windows.Forms.Button
		Me.btnConsult = New System.Windows.Forms.Button
		Me.pnlConsult = New System.Windows.Forms.Panel
		Me.btnCloseConsult = New System.Windows.Forms.Button
		Me.gridConsulta = New System.Windows.Forms.DataGridView
		Me.Label8 = New System.Windows.Forms.Label
		Me.txtDesHandle = New System.Windows.Forms.TextBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.chkLarg = New System.Windows.Forms.CheckBox
		Me.txtLargObj = New System.Windows.Forms.TextBox
		Me.lblLargObj = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.PicHelp = New System.Windows.Forms.PictureBox
		Me.Frame1.SuspendLayout()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.pnlConsult.SuspendLayout()
		CType(Me.gridConsulta, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PicHelp, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Text5
		'
		Me.Text5.AcceptsReturn = True
		Me.Text5.BackColor = System.Drawing.SystemColors.Window
		Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text5.Location = New System.Drawing.Point(283, 265)
		Me.Text5.MaxLength = 0
		Me.Text5.Name = "Text5"
		Me.Text5.ReadOnly = True
		Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text5.Size = New System.Drawing.Size(89, 22)
		Me.Text5.TabIndex = 13
		'
		'Text4
		'
		Me.Text4.AcceptsReturn = True
		Me.Text4.BackColor = System.Drawing.SystemColors.Window
		Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.Location = New System.Drawing.Point(283, 241)
		Me.Text4.MaxLength = 0
		Me.Text4.Name = "Text4"
		Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text4.Size = New System.Drawing.Size(57, 22)
		Me.Text4.TabIndex = 12
		'
		'Text3
		'
		Me.Text3.AcceptsReturn = True
		Me.Text3.BackColor = System.Drawing.SystemColors.Window
		Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.Location = New System.Drawing.Point(283, 217)
		Me.Text3.MaxLength = 0
		Me.Text3.Name = "Text3"
		Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text3.Size = New System.Drawing.Size(57, 22)
		Me.Text3.TabIndex = 11
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(379, 261)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(25, 17)
		Me.Label17.TabIndex = 26
		Me.Label17.Text = "mm"
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(102, 265)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(144, 19)
		Me.Label16.TabIndex = 25
		Me.Label16.Text = "Lente sugerida"
		'
		'lblAngAbertMed
		'
		Me.lblAngAbertMed.BackColor = System.Drawing.SystemColors.Control
		Me.lblAngAbertMed.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAngAbertMed.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAngAbertMed.Location = New System.Drawing.Point(347, 241)
		Me.lblAngAbertMed.Name = "lblAngAbertMed"
		Me.lblAngAbertMed.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAngAbertMed.Size = New System.Drawing.Size(33, 17)
		Me.lblAngAbertMed.TabIndex = 21
		Me.lblAngAbertMed.Text = "graus"
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(347, 217)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(33, 17)
		Me.Label12.TabIndex = 20
		Me.Label12.Text = "mm"
		'
		'lblAngAbert
		'
		Me.lblAngAbert.BackColor = System.Drawing.SystemColors.Control
		Me.lblAngAbert.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAngAbert.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAngAbert.Location = New System.Drawing.Point(102, 241)
		Me.lblAngAbert.Name = "lblAngAbert"
		Me.lblAngAbert.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAngAbert.Size = New System.Drawing.Size(183, 17)
		Me.lblAngAbert.TabIndex = 13
		Me.lblAngAbert.Text = "Ângulo de abertura da lente"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(102, 217)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(105, 25)
		Me.Label5.TabIndex = 12
		Me.Label5.Text = "Tamanho Focal"
		'
		'Text2
		'
		Me.Text2.AcceptsReturn = True
		Me.Text2.BackColor = System.Drawing.SystemColors.Window
		Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.Location = New System.Drawing.Point(231, 126)
		Me.Text2.MaxLength = 0
		Me.Text2.Name = "Text2"
		Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text2.Size = New System.Drawing.Size(57, 22)
		Me.Text2.TabIndex = 2
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.SystemColors.Window
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.Location = New System.Drawing.Point(231, 102)
		Me.Text1.MaxLength = 0
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(57, 22)
		Me.Text1.TabIndex = 1
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Option5)
		Me.Frame1.Controls.Add(Me.Option4)
		Me.Frame1.Controls.Add(Me.Option1)
		Me.Frame1.Controls.Add(Me.Option2)
		Me.Frame1.Controls.Add(Me.Option3)
		Me.Frame1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Frame1.Location = New System.Drawing.Point(360, 94)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(163, 115)
		Me.Frame1.TabIndex = 3
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Ccd (Formato)"
		'
		'Option5
		'
		Me.Option5.AutoSize = True
		Me.Option5.ForeColor = System.Drawing.Color.Black
		Me.Option5.Location = New System.Drawing.Point(96, 41)
		Me.Option5.Name = "Option5"
		Me.Option5.Size = New System.Drawing.Size(42, 17)
		Me.Option5.TabIndex = 8
		Me.Option5.TabStop = True
		Me.Option5.Text = "1 """""
		Me.Option5.UseVisualStyleBackColor = True
		'
		'Option4
		'
		Me.Option4.AutoSize = True
		Me.Option4.ForeColor = System.Drawing.Color.Black
		Me.Option4.Location = New System.Drawing.Point(96, 17)
		Me.Option4.Name = "Option4"
		Me.Option4.Size = New System.Drawing.Size(52, 17)
		Me.Option4.TabIndex = 7
		Me.Option4.TabStop = True
		Me.Option4.Text = "2/3 """""
		Me.Option4.UseVisualStyleBackColor = True
		'
		'Option1
		'
		Me.Option1.AutoSize = True
		Me.Option1.ForeColor = System.Drawing.Color.Black
		Me.Option1.Location = New System.Drawing.Point(14, 63)
		Me.Option1.Name = "Option1"
		Me.Option1.Size = New System.Drawing.Size(52, 17)
		Me.Option1.TabIndex = 6
		Me.Option1.TabStop = True
		Me.Option1.Text = "1/2 """""
		Me.Option1.UseVisualStyleBackColor = True
		'
		'Option2
		'
		Me.Option2.AutoSize = True
		Me.Option2.ForeColor = System.Drawing.Color.Black
		Me.Option2.Location = New System.Drawing.Point(14, 40)
		Me.Option2.Name = "Option2"
		Me.Option2.Size = New System.Drawing.Size(52, 17)
		Me.Option2.TabIndex = 5
		Me.Option2.TabStop = True
		Me.Option2.Text = "1/3 """""
		Me.Option2.UseVisualStyleBackColor = True
		'
		'Option3
		'
		Me.Option3.AutoSize = True
		Me.Option3.ForeColor = System.Drawing.Color.Black
		Me.Option3.Location = New System.Drawing.Point(14, 17)
		Me.Option3.Name = "Option3"
		Me.Option3.Size = New System.Drawing.Size(52, 17)
		Me.Option3.TabIndex = 4
		Me.Option3.TabStop = True
		Me.Option3.Text = "1/4 """""
		Me.Option3.UseVisualStyleBackColor = True
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(292, 126)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(25, 17)
		Me.Label15.TabIndex = 23
		Me.Label15.Text = "m"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(292, 102)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(25, 17)
		Me.Label14.TabIndex = 22
		Me.Label14.Text = "m"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Label4.Location = New System.Drawing.Point(98, 169)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(213, 14)
		Me.Label4.TabIndex = 10
		Me.Label4.Text = "Tamanho mais significativo do objeto :"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(98, 126)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(152, 17)
		Me.Label3.TabIndex = 9
		Me.Label3.Text = "Tamanho do objeto"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(98, 102)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(144, 17)
		Me.Label2.TabIndex = 8
		Me.Label2.Text = "Distância focal"
		'
		'btnHelp
		'
		Me.btnHelp.Location = New System.Drawing.Point(8, 6)
		Me.btnHelp.Name = "btnHelp"
		Me.btnHelp.Size = New System.Drawing.Size(85, 25)
		Me.btnHelp.TabIndex = 24
		Me.btnHelp.Text = "&Ajuda"
		Me.btnHelp.UseVisualStyleBackColor = True
		'
		'btnCalc
		'
		Me.btnCalc.Location = New System.Drawing.Point(429, 263)
		Me.btnCalc.Name = "btnCalc"
		Me.btnCalc.Size = New System.Drawing.Size(98, 25)
		Me.btnCalc.TabIndex = 14
		Me.btnCalc.Text = "&Calcular"
		Me.btnCalc.UseVisualStyleBackColor = True
		'
		'btnOk
		'
		Me.btnOk.Location = New System.Drawing.Point(574, 15)
		Me.btnOk.Name = "btnOk"
		Me.btnOk.Size = New System.Drawing.Size(84, 25)
		Me.btnOk.TabIndex = 40
		Me.btnOk.Text = "&Imprimir"
		Me.btnOk.UseVisualStyleBackColor = True
		'
		'btnClose
		'
		Me.btnClose.Location = New System.Drawing.Point(702, 6)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(67, 25)
		Me.btnClose.TabIndex = 27
		Me.btnClose.Text = "&Sair"
		Me.btnClose.UseVisualStyleBackColor = True
		'
		'Option7
		'
		Me.Option7.AutoSize = True
		Me.Option7.Location = New System.Drawing.Point(105, 186)
		Me.Option7.Name = "Option7"
		Me.Option7.Size = New System.Drawing.Size(79, 17)
		Me.Option7.TabIndex = 9
		Me.Option7.TabStop = True
		Me.Option7.Text = "Horizontal"
		Me.Option7.UseVisualStyleBackColor = True
		'
		'Option6
		'
		Me.Option6.AutoSize = True
		Me.Option6.Location = New System.Drawing.Point(231, 186)
		Me.Option6.Name = "Option6"
		Me.Option6.Size = New System.Drawing.Size(63, 17)
		Me.Option6.TabIndex = 10
		Me.Option6.TabStop = True
		Me.Option6.Text = "Vertical"
		Me.Option6.UseVisualStyleBackColor = True
		'
		'PictureBox1
		'
		Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(533, 91)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(241, 225)
		Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureBox1.TabIndex = 44
		Me.PictureBox1.TabStop = False
		'
		'lblDestaque
		'
		Me.lblDestaque.BackColor = System.Drawing.SystemColors.Control
		Me.lblDestaque.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.lblDestaque.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDestaque.ForeColor = System.Drawing.Color.Black
		Me.lblDestaque.Location = New System.Drawing.Point(5, 2)
		Me.lblDestaque.Name = "lblDestaque"
		Me.lblDestaque.Size = New System.Drawing.Size(686, 18)
		Me.lblDestaque.TabIndex = 45
		Me.lblDestaque.Text = "Informe os dados das câmeras do projeto."
		Me.lblDestaque.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(98, 57)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(676, 30)
		Me.Label1.TabIndex = 46
		Me.Label1.Text = "Informe os campos abaixo para que o cálculo do campo de visão possa ser efetuado " & _
			"com sucesso. Em caso de dúvidas entre em contato com nosso suporte técnico..."
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(98, 28)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(144, 17)
		Me.Label7.TabIndex = 47
		Me.Label7.Text = "Selecione a câmera : "
		'
		'cboCamera
		'
		Me.cboCamera.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboCamera.FormattingEnabled = True
		Me.cboCamera.Location = New System.Drawing.Point(219, 28)
		Me.cboCamera.Name = "cboCamera"
		Me.cboCamera.Size = New System.Drawing.Size(449, 21)
		Me.cboCamera.TabIndex = 0
		'
		'btnVisualizar
		'
		Me.btnVisualizar.Location = New System.Drawing.Point(678, 25)
		Me.btnVisualizar.Name = "btnVisualizar"
		Me.btnVisualizar.Size = New System.Drawing.Size(95, 24)
		Me.btnVisualizar.TabIndex = 49
		Me.btnVisualizar.Text = "&Visualizar"
		Me.btnVisualizar.UseVisualStyleBackColor = True
		'
		'btnSave
		'
		Me.btnSave.Location = New System.Drawing.Point(8, 61)
		Me.btnSave.Name = "btnSave"
		Me.btnSave.Size = New System.Drawing.Size(85, 25)
		Me.btnSave.TabIndex = 21
		Me.btnSave.Text = "&Salvar"
		Me.btnSave.UseVisualStyleBackColor = True
		'
		'txtId_Lente
		'
		Me.txtId_Lente.AcceptsReturn = True
		Me.txtId_Lente.BackColor = System.Drawing.SystemColors.Window
		Me.txtId_Lente.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtId_Lente.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtId_Lente.Location = New System.Drawing.Point(8, 294)
		Me.txtId_Lente.MaxLength = 0
		Me.txtId_Lente.Name = "txtId_Lente"
		Me.txtId_Lente.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtId_Lente.Size = New System.Drawing.Size(57, 22)
		Me.txtId_Lente.TabIndex = 51
		Me.txtId_Lente.Visible = False
		'
		'btnDelete
		'
		Me.btnDelete.Location = New System.Drawing.Point(8, 91)
		Me.btnDelete.Name = "btnDelete"
		Me.btnDelete.Size = New System.Drawing.Size(85, 25)
		Me.btnDelete.TabIndex = 22
		Me.btnDelete.Text = "&Excluir"
		Me.btnDelete.UseVisualStyleBackColor = True
		'
		'btnNew
		'
		Me.btnNew.Location = New System.Drawing.Point(8, 30)
		Me.btnNew.Name = "btnNew"
		Me.btnNew.Size = New System.Drawing.Size(85, 25)
		Me.btnNew.TabIndex = 20
		Me.btnNew.Text = "&Novo"
		Me.btnNew.UseVisualStyleBackColor = True
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.rdoDwg)
		Me.GroupBox1.Controls.Add(Me.rdoAll)
		Me.GroupBox1.Controls.Add(Me.btnOk)
		Me.GroupBox1.Location = New System.Drawing.Point(105, 370)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(669, 46)
		Me.GroupBox1.TabIndex = 17
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Imprimir cálculos no desenho :"
		'
		'rdoDwg
		'
		Me.rdoDwg.AutoSize = True
		Me.rdoDwg.Location = New System.Drawing.Point(202, 20)
		Me.rdoDwg.Name = "rdoDwg"
		Me.rdoDwg.Size = New System.Drawing.Size(225, 17)
		Me.rdoDwg.TabIndex = 19
		Me.rdoDwg.TabStop = True
		Me.rdoDwg.Text = "Imprimir somente do desenho corrente"
		Me.rdoDwg.UseVisualStyleBackColor = True
		'
		'rdoAll
		'
		Me.rdoAll.AutoSize = True
		Me.rdoAll.Checked = True
		Me.rdoAll.Location = New System.Drawing.Point(14, 20)
		Me.rdoAll.Name = "rdoAll"
		Me.rdoAll.Size = New System.Drawing.Size(152, 17)
		Me.rdoAll.TabIndex = 18
		Me.rdoAll.TabStop = True
		Me.rdoAll.Text = "Imprimir de todo projeto"
		Me.rdoAll.UseVisualStyleBackColor = True
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
		Me.Panel1.Controls.Add(Me.btnObst)
		Me.Panel1.Controls.Add(Me.btnDraw)
		Me.Panel1.Controls.Add(Me.btnHelp)
		Me.Panel1.Controls.Add(Me.btnClose)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.Panel1.Location = New System.Drawing.Point(0, 433)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(779, 38)
		Me.Panel1.TabIndex = 55
		'
		'btnObst
		'
		Me.btnObst.Location = New System.Drawing.Point(394, 6)
		Me.btnObst.Name = "btnObst"
		Me.btnObst.Size = New System.Drawing.Size(150, 25)
		Me.btnObst.TabIndex = 25
		Me.btnObst.Text = "&Informar obstáculos"
		Me.btnObst.UseVisualStyleBackColor = True
		'
		'btnDraw
		'
		Me.btnDraw.Location = New System.Drawing.Point(551, 6)
		Me.btnDraw.Name = "btnDraw"
		Me.btnDraw.Size = New System.Drawing.Size(145, 25)
		Me.btnDraw.TabIndex = 26
		Me.btnDraw.Text = "&Desenhar visão"
		Me.btnDraw.UseVisualStyleBackColor = True
		'
		'btnConsult
		'
		Me.btnConsult.Location = New System.Drawing.Point(8, 120)
		Me.btnConsult.Name = "btnConsult"
		Me.btnConsult.Size = New System.Drawing.Size(85, 25)
		Me.btnConsult.TabIndex = 23
		Me.btnConsult.Text = "Consul&tar"
		Me.btnConsult.UseVisualStyleBackColor = True
		'
		'pnlConsult
		'
		Me.pnlConsult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.pnlConsult.BackColor = System.Drawing.SystemColors.ControlDark
		Me.pnlConsult.Controls.Add(Me.btnCloseConsult)
		Me.pnlConsult.Controls.Add(Me.gridConsulta)
		Me.pnlConsult.Controls.Add(Me.Label8)
		Me.pnlConsult.Location = New System.Drawing.Point(8, 22)
		Me.pnlConsult.Name = "pnlConsult"
		Me.pnlConsult.Size = New System.Drawing.Size(767, 401)
		Me.pnlConsult.TabIndex = 56
		Me.pnlConsult.Visible = False
		'
		'btnCloseConsult
		'
		Me.btnCloseConsult.BackColor = System.Drawing.SystemColors.ButtonFace
		Me.btnCloseConsult.Location = New System.Drawing.Point(604, 369)
		Me.btnCloseConsult.Name = "btnCloseConsult"
		Me.btnCloseConsult.Size = New System.Drawing.Size(157, 25)
		Me.btnCloseConsult.TabIndex = 29
		Me.btnCloseConsult.Text = "&Fechar consulta"
		Me.btnCloseConsult.UseVisualStyleBackColor = False
		'
		'gridConsulta
		'
		Me.gridConsulta.AllowUserToAddRows = False
		Me.gridConsulta.AllowUserToDeleteRows = False
		Me.gridConsulta.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.gridConsulta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.gridConsulta.Location = New System.Drawing.Point(10, 55)
		Me.gridConsulta.Name = "gridConsulta"
		Me.gridConsulta.Size = New System.Drawing.Size(745, 304)
		Me.gridConsulta.TabIndex = 28
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.White
		Me.Label8.Location = New System.Drawing.Point(7, 3)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(753, 45)
		Me.Label8.TabIndex = 46
		Me.Label8.Text = resources.GetString("Label8.Text")
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtDesHandle
		'
		Me.txtDesHandle.AcceptsReturn = True
		Me.txtDesHandle.BackColor = System.Drawing.SystemColors.Window
		Me.txtDesHandle.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDesHandle.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDesHandle.Location = New System.Drawing.Point(466, 227)
		Me.txtDesHandle.MaxLength = 0
		Me.txtDesHandle.Name = "txtDesHandle"
		Me.txtDesHandle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDesHandle.Size = New System.Drawing.Size(57, 22)
		Me.txtDesHandle.TabIndex = 57
		Me.txtDesHandle.Visible = False
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(102, 316)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(254, 19)
		Me.Label9.TabIndex = 58
		Me.Label9.Text = "Opção para o desenho da visão :"
		'
		'chkLarg
		'
		Me.chkLarg.AutoSize = True
		Me.chkLarg.Location = New System.Drawing.Point(105, 339)
		Me.chkLarg.Name = "chkLarg"
		Me.chkLarg.Size = New System.Drawing.Size(165, 17)
		Me.chkLarg.TabIndex = 15
		Me.chkLarg.Text = "Utilizar a largura do objeto"
		Me.chkLarg.UseVisualStyleBackColor = True
		'
		'txtLargObj
		'
		Me.txtLargObj.AcceptsReturn = True
		Me.txtLargObj.BackColor = System.Drawing.SystemColors.Window
		Me.txtLargObj.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLargObj.Enabled = False
		Me.txtLargObj.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLargObj.Location = New System.Drawing.Point(8, 318)
		Me.txtLargObj.MaxLength = 0
		Me.txtLargObj.Name = "txtLargObj"
		Me.txtLargObj.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLargObj.Size = New System.Drawing.Size(57, 22)
		Me.txtLargObj.TabIndex = 16
		Me.txtLargObj.Visible = False
		'
		'lblLargObj
		'
		Me.lblLargObj.BackColor = System.Drawing.SystemColors.Control
		Me.lblLargObj.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLargObj.Enabled = False
		Me.lblLargObj.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLargObj.Location = New System.Drawing.Point(5, 344)
		Me.lblLargObj.Name = "lblLargObj"
		Me.lblLargObj.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLargObj.Size = New System.Drawing.Size(33, 17)
		Me.lblLargObj.TabIndex = 61
		Me.lblLargObj.Text = "m"
		Me.lblLargObj.Visible = False
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.Color.DarkGray
		Me.Label11.Location = New System.Drawing.Point(102, 294)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(425, 19)
		Me.Label11.TabIndex = 62
		Me.Label11.Text = "------------------------------------------------------------"
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'PicHelp
		'
		Me.PicHelp.Image = CType(resources.GetObject("PicHelp.Image"), System.Drawing.Image)
		Me.PicHelp.Location = New System.Drawing.Point(285, 341)
		Me.PicHelp.Name = "PicHelp"
		Me.PicHelp.Size = New System.Drawing.Size(16, 16)
		Me.PicHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PicHelp.TabIndex = 63
		Me.PicHelp.TabStop = False
		'
		'frmVisao
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(779, 471)
		Me.Controls.Add(Me.pnlConsult)
		Me.Controls.Add(Me.PicHelp)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.lblLargObj)
		Me.Controls.Add(Me.txtLargObj)
		Me.Controls.Add(Me.chkLarg)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.btnConsult)
		Me.Controls.Add(Me.txtDesHandle)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.btnDelete)
		Me.Controls.Add(Me.btnNew)
		Me.Controls.Add(Me.btnSave)
		Me.Controls.Add(Me.txtId_Lente)
		Me.Controls.Add(Me.btnCalc)
		Me.Controls.Add(Me.btnVisualizar)
		Me.Controls.Add(Me.cboCamera)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.lblDestaque)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.Option6)
		Me.Controls.Add(Me.Option7)
		Me.Controls.Add(Me.Text5)
		Me.Controls.Add(Me.Text2)
		Me.Controls.Add(Me.Text4)
		Me.Controls.Add(Me.Text3)
		Me.Controls.Add(Me.Text1)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.lblAngAbertMed)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.lblAngAbert)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 23)
		Me.MaximizeBox = False
		Me.Name = "frmVisao"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Cálculo do campo de visão (lente)"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.Panel1.ResumeLayout(False)
		Me.pnlConsult.ResumeLayout(False)
		CType(Me.gridConsulta, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PicHelp, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents btnHelp As System.Windows.Forms.Button
	Friend WithEvents btnCalc As System.Windows.Forms.Button
	Friend WithEvents btnOk As System.Windows.Forms.Button
	Friend WithEvents btnClose As System.Windows.Forms.Button
	Friend WithEvents Option1 As System.Windows.Forms.RadioButton
	Friend WithEvents Option2 As System.Windows.Forms.RadioButton
	Friend WithEvents Option3 As System.Windows.Forms.RadioButton
	Friend WithEvents Option7 As System.Windows.Forms.RadioButton
	Friend WithEvents Option6 As System.Windows.Forms.RadioButton
	Friend WithEvents Option5 As System.Windows.Forms.RadioButton
	Friend WithEvents Option4 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblDestaque As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents cboCamera As System.Windows.Forms.ComboBox
	Friend WithEvents btnVisualizar As System.Windows.Forms.Button
	Friend WithEvents btnSave As System.Windows.Forms.Button
	Public WithEvents txtId_Lente As System.Windows.Forms.TextBox
	Friend WithEvents btnDelete As System.Windows.Forms.Button
	Friend WithEvents btnNew As System.Windows.Forms.Button
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents rdoDwg As System.Windows.Forms.RadioButton
	Friend WithEvents rdoAll As System.Windows.Forms.RadioButton
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents btnConsult As System.Windows.Forms.Button
	Friend WithEvents pnlConsult As System.Windows.Forms.Panel
	Friend WithEvents btnCloseConsult As System.Windows.Forms.Button
	Friend WithEvents gridConsulta As System.Windows.Forms.DataGridView
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents btnDraw As System.Windows.Forms.Button
	Public WithEvents txtDesHandle As System.Windows.Forms.TextBox
	Friend WithEvents btnObst As System.Windows.Forms.Button
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkLarg As System.Windows.Forms.CheckBox
    Public WithEvents txtLargObj As System.Windows.Forms.TextBox
    Public WithEvents lblLargObj As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PicHelp As System.Windows.Forms.PictureBox
#End Region
End Class
