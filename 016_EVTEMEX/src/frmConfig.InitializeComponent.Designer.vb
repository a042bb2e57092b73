Partial Class frmConfig
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.optTodos = New System.Windows.Forms.RadioButton
        Me.optDesenho = New System.Windows.Forms.RadioButton
        Me.optProjeto = New System.Windows.Forms.RadioButton
        Me.SSTab1 = New System.Windows.Forms.TabControl
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.Frame19 = New System.Windows.Forms.GroupBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.LinkDratevio = New System.Windows.Forms.LinkLabel
        Me.lblSerial = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.lblVersionSoft = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.labFormatoPapel = New System.Windows.Forms.Label
        Me.labNomeDes = New System.Windows.Forms.Label
        Me.labNomeProj = New System.Windows.Forms.Label
        Me.labFormatoPapelT = New System.Windows.Forms.Label
        Me.labNomeDesT = New System.Windows.Forms.Label
        Me.labNomeProjT = New System.Windows.Forms.Label
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Command1 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.Command3 = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.Command4 = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.Command5 = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.Frame8 = New System.Windows.Forms.GroupBox
        Me.cboPaletteQuadro = New System.Windows.Forms.ComboBox
        Me.cboPaletteProj = New System.Windows.Forms.ComboBox
        Me.cboEstiloMenu = New System.Windows.Forms.ComboBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me._SSTab1_TabPage5 = New System.Windows.Forms.TabPage
        Me.pnlDisjuntor = New System.Windows.Forms.GroupBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.txtFaixaDisjuntor = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Frame12 = New System.Windows.Forms.GroupBox
        Me.OptBordaQuadro = New System.Windows.Forms.RadioButton
        Me.cmdCorDimens = New System.Windows.Forms.Button
        Me.OptCabecalhoQuadro = New System.Windows.Forms.RadioButton
        Me.cmdTLinDimens = New System.Windows.Forms.Button
        Me.OptTextoQuadro = New System.Windows.Forms.RadioButton
        Me.txtLayerTitDimens = New System.Windows.Forms.TextBox
        Me.OptTituloQuadro = New System.Windows.Forms.RadioButton
        Me.txtLayerBorDimens = New System.Windows.Forms.TextBox
        Me.txtLayerTxtDimens = New System.Windows.Forms.TextBox
        Me.txtLayerCabDimens = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Image4 = New System.Windows.Forms.PictureBox
        Me.labLayerDimens = New System.Windows.Forms.Label
        Me.labCorTitDimens = New System.Windows.Forms.Label
        Me.labCorBorDimens = New System.Windows.Forms.Label
        Me.labCorTxtDimens = New System.Windows.Forms.Label
        Me.labCorCabDimens = New System.Windows.Forms.Label
        Me.labTLinTitDimens = New System.Windows.Forms.Label
        Me.labTLinBorDimens = New System.Windows.Forms.Label
        Me.labTLinTxtDimens = New System.Windows.Forms.Label
        Me.labTLinCabDimens = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cbdConcesUtil = New System.Windows.Forms.ComboBox
        Me.labConcessionaria = New System.Windows.Forms.Label
        Me.Frame24 = New System.Windows.Forms.GroupBox
        Me.txtDisjuntor = New System.Windows.Forms.TextBox
        Me.labDisjuntor = New System.Windows.Forms.Label
        Me.Frame25 = New System.Windows.Forms.GroupBox
        Me.cbdCondutorPadrao = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Frame11 = New System.Windows.Forms.GroupBox
        Me.txtFatorQ = New System.Windows.Forms.TextBox
        Me.txtTituloDimens = New System.Windows.Forms.TextBox
        Me.labFatorQ = New System.Windows.Forms.Label
        Me.labTituloDimens = New System.Windows.Forms.Label
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.Command7 = New System.Windows.Forms.Button
        Me.Image6 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me._SSTab1_TabPage6 = New System.Windows.Forms.TabPage
        Me.Frame26 = New System.Windows.Forms.GroupBox
        Me.cmdProcurarVolare = New System.Windows.Forms.Button
        Me.cmbVersaoVolare = New System.Windows.Forms.ComboBox
        Me.labVersaoVolare = New System.Windows.Forms.Label
        Me.labVolareLocalValor = New System.Windows.Forms.Label
        Me.labVolareLocal = New System.Windows.Forms.Label
        Me.Frame20 = New System.Windows.Forms.GroupBox
        Me.txtTaxaO = New System.Windows.Forms.TextBox
        Me.txtDiametroEletroduto = New System.Windows.Forms.TextBox
        Me.labTaxaO = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame13 = New System.Windows.Forms.GroupBox
        Me.OptBordaMateriais = New System.Windows.Forms.RadioButton
        Me.OptCabecalhoMateriais = New System.Windows.Forms.RadioButton
        Me.OptTextoMateriais = New System.Windows.Forms.RadioButton
        Me.OptTituloMateriais = New System.Windows.Forms.RadioButton
        Me.cmdCorMat = New System.Windows.Forms.Button
        Me.cmdTLinMat = New System.Windows.Forms.Button
        Me.txtLayerTitMat = New System.Windows.Forms.TextBox
        Me.txtLayerBorMat = New System.Windows.Forms.TextBox
        Me.txtLayerTxtMat = New System.Windows.Forms.TextBox
        Me.txtLayerCabMat = New System.Windows.Forms.TextBox
        Me.Image7 = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.labTLinTitMat = New System.Windows.Forms.Label
        Me.labLayerMat = New System.Windows.Forms.Label
        Me.labTLinBorMat = New System.Windows.Forms.Label
        Me.labTLinTxtMat = New System.Windows.Forms.Label
        Me.labTLinCabMat = New System.Windows.Forms.Label
        Me.labCorTitMat = New System.Windows.Forms.Label
        Me.labCorBorMat = New System.Windows.Forms.Label
        Me.labCorTxtMat = New System.Windows.Forms.Label
        Me.labCorCabMat = New System.Windows.Forms.Label
        Me.Frame14 = New System.Windows.Forms.GroupBox
        Me.txtFatorM = New System.Windows.Forms.TextBox
        Me.txtTituloMat = New System.Windows.Forms.TextBox
        Me.labFatorM = New System.Windows.Forms.Label
        Me.labTituloMat = New System.Windows.Forms.Label
        Me._SSTab1_TabPage7 = New System.Windows.Forms.TabPage
        Me.Frame15 = New System.Windows.Forms.GroupBox
        Me.cmdCorUnif = New System.Windows.Forms.Button
        Me.cmdTLinUnif = New System.Windows.Forms.Button
        Me.txtLayerUnif = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Image8 = New System.Windows.Forms.PictureBox
        Me.labCorUnif = New System.Windows.Forms.Label
        Me.labLayerUnif = New System.Windows.Forms.Label
        Me.labTLinUnif = New System.Windows.Forms.Label
        Me.Frame16 = New System.Windows.Forms.GroupBox
        Me.txtTituloUnif = New System.Windows.Forms.TextBox
        Me.labTituloUnif = New System.Windows.Forms.Label
        Me.Frame17 = New System.Windows.Forms.GroupBox
        Me.opt270 = New System.Windows.Forms.RadioButton
        Me.opt90 = New System.Windows.Forms.RadioButton
        Me.opt180 = New System.Windows.Forms.RadioButton
        Me.opt0 = New System.Windows.Forms.RadioButton
        Me._SSTab1_TabPage8 = New System.Windows.Forms.TabPage
        Me.Frame18 = New System.Windows.Forms.GroupBox
        Me.cmdCorLeg = New System.Windows.Forms.Button
        Me.cmdTLinLeg = New System.Windows.Forms.Button
        Me.txtLayerLeg = New System.Windows.Forms.TextBox
        Me.Image9 = New System.Windows.Forms.PictureBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.labTLinLeg = New System.Windows.Forms.Label
        Me.labLayerLeg = New System.Windows.Forms.Label
        Me.labCorLeg = New System.Windows.Forms.Label
        Me._SSTab1_TabPage9 = New System.Windows.Forms.TabPage
        Me.Frame22 = New System.Windows.Forms.GroupBox
        Me.optBordaCalcDemanda = New System.Windows.Forms.RadioButton
        Me.optTextoCalcDemanda = New System.Windows.Forms.RadioButton
        Me.optTituloCalcDemanda = New System.Windows.Forms.RadioButton
        Me.cmdCorCalcDemanda = New System.Windows.Forms.Button
        Me.cmdTLinCalcDemanda = New System.Windows.Forms.Button
        Me.txtLayerBorCalcDemanda = New System.Windows.Forms.TextBox
        Me.txtLayerTitCalcDemanda = New System.Windows.Forms.TextBox
        Me.txtLayerTxtCalcDemanda = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Image10 = New System.Windows.Forms.PictureBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.labCorTxtCalcDemanda = New System.Windows.Forms.Label
        Me.labTLinTxtCalcDemanda = New System.Windows.Forms.Label
        Me.labTLinBorCalcDemanda = New System.Windows.Forms.Label
        Me.labTLinTitCalcDemanda = New System.Windows.Forms.Label
        Me.labCorBorCalcDemanda = New System.Windows.Forms.Label
        Me.labCorTitCalcDemanda = New System.Windows.Forms.Label
        Me.Frame21 = New System.Windows.Forms.GroupBox
        Me.txtTituloCalcDemanda = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me._SSTab1_TabPage11 = New System.Windows.Forms.TabPage
        Me.ChkCurvaTub = New System.Windows.Forms.CheckBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.ChkFiled = New System.Windows.Forms.CheckBox
        Me.lblTitTub = New System.Windows.Forms.Label
        Me._SSTab1_TabPage12 = New System.Windows.Forms.TabPage
        Me.chkOnline = New System.Windows.Forms.CheckBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtProfPower = New System.Windows.Forms.TextBox
        Me.txtProfCad = New System.Windows.Forms.TextBox
        Me.chkProf = New System.Windows.Forms.CheckBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me._SSTab1_TabPage13 = New System.Windows.Forms.TabPage
        Me.chkformat = New System.Windows.Forms.CheckBox
        Me.cboTypeTable = New System.Windows.Forms.ComboBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.pnlValueTable = New System.Windows.Forms.Panel
        Me.txtValueFieldTable = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.pnlColorTable = New System.Windows.Forms.Panel
        Me.chkColorTransp = New System.Windows.Forms.CheckBox
        Me.btnSelCorTabela = New System.Windows.Forms.Button
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtCorTabela = New System.Windows.Forms.TextBox
        Me.rdoLayout4 = New System.Windows.Forms.RadioButton
        Me.rdoLayout1 = New System.Windows.Forms.RadioButton
        Me.Label41 = New System.Windows.Forms.Label
        Me.PicLayout4 = New System.Windows.Forms.PictureBox
        Me.PicLayout1 = New System.Windows.Forms.PictureBox
        Me.lstLayout = New System.Windows.Forms.ListBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblCampoTabela = New System.Windows.Forms.Label
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.Command6 = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.Image5 = New System.Windows.Forms.PictureBox
        Me.dlgProcuraVolareOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgHelpOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgHelpSave = New System.Windows.Forms.SaveFileDialog
        Me.dlgHelpFont = New System.Windows.Forms.FontDialog
        Me.dlgHelpColor = New System.Windows.Forms.ColorDialog
        Me.dlgHelpPrint = New System.Windows.Forms.PrintDialog
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pnlUpdate = New System.Windows.Forms.Panel
        Me.Label39 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Frame4.SuspendLayout()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.Frame19.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me._SSTab1_TabPage5.SuspendLayout()
        Me.pnlDisjuntor.SuspendLayout()
        Me.Frame12.SuspendLayout()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.Frame24.SuspendLayout()
        Me.Frame25.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me.Frame7.SuspendLayout()
        CType(Me.Image6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._SSTab1_TabPage6.SuspendLayout()
        Me.Frame26.SuspendLayout()
        Me.Frame20.SuspendLayout()
        Me.Frame13.SuspendLayout()
        CType(Me.Image7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame14.SuspendLayout()
        Me._SSTab1_TabPage7.SuspendLayout()
        Me.Frame15.SuspendLayout()
        CType(Me.Image8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame16.SuspendLayout()
        Me.Frame17.SuspendLayout()
        Me._SSTab1_TabPage8.SuspendLayout()
        Me.Frame18.SuspendLayout()
        CType(Me.Image9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._SSTab1_TabPage9.SuspendLayout()
        Me.Frame22.SuspendLayout()
        CType(Me.Image10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame21.SuspendLayout()
        Me._SSTab1_TabPage11.SuspendLayout()
        Me._SSTab1_TabPage12.SuspendLayout()
        Me._SSTab1_TabPage13.SuspendLayout()
        Me.pnlValueTable.SuspendLayout()
        Me.pnlColorTable.SuspendLayout()
        CType(Me.PicLayout4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLayout1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame6.SuspendLayout()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlUpdate.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.optTodos)
        Me.Frame4.Controls.Add(Me.optDesenho)
        Me.Frame4.Controls.Add(Me.optProjeto)
        Me.Frame4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame4.Location = New System.Drawing.Point(8, 51)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(824, 44)
        Me.Frame4.TabIndex = 1
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Onde serão gravadas estas configurações? (Informe antes de atualizar as informaçõ" & _
            "es do projeto...)"
        '
        'optTodos
        '
        Me.optTodos.AutoSize = True
        Me.optTodos.ForeColor = System.Drawing.Color.Black
        Me.optTodos.Location = New System.Drawing.Point(490, 18)
        Me.optTodos.Name = "optTodos"
        Me.optTodos.Size = New System.Drawing.Size(134, 17)
        Me.optTodos.TabIndex = 174
        Me.optTodos.Text = "em todos os projetos"
        Me.optTodos.UseVisualStyleBackColor = True
        '
        'optDesenho
        '
        Me.optDesenho.AutoSize = True
        Me.optDesenho.Checked = True
        Me.optDesenho.ForeColor = System.Drawing.Color.Black
        Me.optDesenho.Location = New System.Drawing.Point(16, 18)
        Me.optDesenho.Name = "optDesenho"
        Me.optDesenho.Size = New System.Drawing.Size(163, 17)
        Me.optDesenho.TabIndex = 172
        Me.optDesenho.TabStop = True
        Me.optDesenho.Text = "somente no desenho atual"
        Me.optDesenho.UseVisualStyleBackColor = True
        '
        'optProjeto
        '
        Me.optProjeto.AutoSize = True
        Me.optProjeto.ForeColor = System.Drawing.Color.Black
        Me.optProjeto.Location = New System.Drawing.Point(258, 18)
        Me.optProjeto.Name = "optProjeto"
        Me.optProjeto.Size = New System.Drawing.Size(156, 17)
        Me.optProjeto.TabIndex = 173
        Me.optProjeto.Text = "somente no projeto atual"
        Me.optProjeto.UseVisualStyleBackColor = True
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage5)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage6)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage7)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage8)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage9)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage11)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage12)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage13)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(8, 102)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(824, 485)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.TabIndex = 2
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame19)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(816, 459)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "Geral"
        '
        'Frame19
        '
        Me.Frame19.BackColor = System.Drawing.SystemColors.Control
        Me.Frame19.Controls.Add(Me.Label44)
        Me.Frame19.Controls.Add(Me.LinkDratevio)
        Me.Frame19.Controls.Add(Me.lblSerial)
        Me.Frame19.Controls.Add(Me.Label42)
        Me.Frame19.Controls.Add(Me.lblVersionSoft)
        Me.Frame19.Controls.Add(Me.Label32)
        Me.Frame19.Controls.Add(Me.Label26)
        Me.Frame19.Controls.Add(Me.labFormatoPapel)
        Me.Frame19.Controls.Add(Me.labNomeDes)
        Me.Frame19.Controls.Add(Me.labNomeProj)
        Me.Frame19.Controls.Add(Me.labFormatoPapelT)
        Me.Frame19.Controls.Add(Me.labNomeDesT)
        Me.Frame19.Controls.Add(Me.labNomeProjT)
        Me.Frame19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame19.Location = New System.Drawing.Point(8, 8)
        Me.Frame19.Name = "Frame19"
        Me.Frame19.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame19.Size = New System.Drawing.Size(800, 443)
        Me.Frame19.TabIndex = 53
        Me.Frame19.TabStop = False
        Me.Frame19.Text = "Características"
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(526, 417)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(265, 16)
        Me.Label44.TabIndex = 172
        Me.Label44.Text = "Configurações gerais da aplicação..."
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkDratevio
        '
        Me.LinkDratevio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LinkDratevio.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LinkDratevio.ForeColor = System.Drawing.Color.White
        Me.LinkDratevio.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkDratevio.LinkColor = System.Drawing.Color.White
        Me.LinkDratevio.Location = New System.Drawing.Point(526, 401)
        Me.LinkDratevio.Name = "LinkDratevio"
        Me.LinkDratevio.Size = New System.Drawing.Size(266, 15)
        Me.LinkDratevio.TabIndex = 173
        Me.LinkDratevio.TabStop = True
        Me.LinkDratevio.Text = "Dratevio - Soluções em softwares..."
        Me.LinkDratevio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSerial
        '
        Me.lblSerial.AutoSize = True
        Me.lblSerial.BackColor = System.Drawing.SystemColors.Control
        Me.lblSerial.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSerial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSerial.Location = New System.Drawing.Point(129, 144)
        Me.lblSerial.Name = "lblSerial"
        Me.lblSerial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSerial.Size = New System.Drawing.Size(0, 13)
        Me.lblSerial.TabIndex = 171
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.SystemColors.Control
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(9, 144)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(41, 13)
        Me.Label42.TabIndex = 170
        Me.Label42.Text = "Serial: "
        '
        'lblVersionSoft
        '
        Me.lblVersionSoft.AutoSize = True
        Me.lblVersionSoft.BackColor = System.Drawing.SystemColors.Control
        Me.lblVersionSoft.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersionSoft.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVersionSoft.Location = New System.Drawing.Point(129, 119)
        Me.lblVersionSoft.Name = "lblVersionSoft"
        Me.lblVersionSoft.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersionSoft.Size = New System.Drawing.Size(0, 13)
        Me.lblVersionSoft.TabIndex = 169
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(9, 119)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(114, 13)
        Me.Label32.TabIndex = 168
        Me.Label32.Text = "Versão do Software :"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(9, 21)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(788, 16)
        Me.Label26.TabIndex = 167
        Me.Label26.Text = "Características gerais do projeto. Faça a manutenção dos dados de seu projeto atr" & _
            "avés das opções disponibilizadas acima..."
        '
        'labFormatoPapel
        '
        Me.labFormatoPapel.AutoSize = True
        Me.labFormatoPapel.BackColor = System.Drawing.SystemColors.Control
        Me.labFormatoPapel.Cursor = System.Windows.Forms.Cursors.Default
        Me.labFormatoPapel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labFormatoPapel.Location = New System.Drawing.Point(129, 95)
        Me.labFormatoPapel.Name = "labFormatoPapel"
        Me.labFormatoPapel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labFormatoPapel.Size = New System.Drawing.Size(0, 13)
        Me.labFormatoPapel.TabIndex = 63
        '
        'labNomeDes
        '
        Me.labNomeDes.AutoSize = True
        Me.labNomeDes.BackColor = System.Drawing.SystemColors.Control
        Me.labNomeDes.Cursor = System.Windows.Forms.Cursors.Default
        Me.labNomeDes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labNomeDes.Location = New System.Drawing.Point(129, 71)
        Me.labNomeDes.Name = "labNomeDes"
        Me.labNomeDes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labNomeDes.Size = New System.Drawing.Size(0, 13)
        Me.labNomeDes.TabIndex = 62
        '
        'labNomeProj
        '
        Me.labNomeProj.AutoSize = True
        Me.labNomeProj.BackColor = System.Drawing.SystemColors.Control
        Me.labNomeProj.Cursor = System.Windows.Forms.Cursors.Default
        Me.labNomeProj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labNomeProj.Location = New System.Drawing.Point(129, 47)
        Me.labNomeProj.Name = "labNomeProj"
        Me.labNomeProj.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labNomeProj.Size = New System.Drawing.Size(0, 13)
        Me.labNomeProj.TabIndex = 61
        '
        'labFormatoPapelT
        '
        Me.labFormatoPapelT.AutoSize = True
        Me.labFormatoPapelT.BackColor = System.Drawing.SystemColors.Control
        Me.labFormatoPapelT.Cursor = System.Windows.Forms.Cursors.Default
        Me.labFormatoPapelT.ForeColor = System.Drawing.Color.Black
        Me.labFormatoPapelT.Location = New System.Drawing.Point(9, 95)
        Me.labFormatoPapelT.Name = "labFormatoPapelT"
        Me.labFormatoPapelT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labFormatoPapelT.Size = New System.Drawing.Size(100, 13)
        Me.labFormatoPapelT.TabIndex = 60
        Me.labFormatoPapelT.Text = "Formato de Papel:"
        '
        'labNomeDesT
        '
        Me.labNomeDesT.AutoSize = True
        Me.labNomeDesT.BackColor = System.Drawing.SystemColors.Control
        Me.labNomeDesT.Cursor = System.Windows.Forms.Cursors.Default
        Me.labNomeDesT.ForeColor = System.Drawing.Color.Black
        Me.labNomeDesT.Location = New System.Drawing.Point(9, 71)
        Me.labNomeDesT.Name = "labNomeDesT"
        Me.labNomeDesT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labNomeDesT.Size = New System.Drawing.Size(106, 13)
        Me.labNomeDesT.TabIndex = 59
        Me.labNomeDesT.Text = "Nome do Desenho:"
        '
        'labNomeProjT
        '
        Me.labNomeProjT.AutoSize = True
        Me.labNomeProjT.BackColor = System.Drawing.SystemColors.Control
        Me.labNomeProjT.Cursor = System.Windows.Forms.Cursors.Default
        Me.labNomeProjT.ForeColor = System.Drawing.Color.Black
        Me.labNomeProjT.Location = New System.Drawing.Point(9, 47)
        Me.labNomeProjT.Name = "labNomeProjT"
        Me.labNomeProjT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labNomeProjT.Size = New System.Drawing.Size(97, 13)
        Me.labNomeProjT.TabIndex = 58
        Me.labNomeProjT.Text = "Nome do Projeto:"
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame2)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame3)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame5)
        Me._SSTab1_TabPage1.Controls.Add(Me.Frame8)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(816, 459)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "Desenho"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Command1)
        Me.Frame2.Controls.Add(Me.Command2)
        Me.Frame2.Controls.Add(Me.Command3)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame2.Location = New System.Drawing.Point(8, 135)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(800, 113)
        Me.Frame2.TabIndex = 124
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Configuração de portas, janelas e paredes"
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(636, 16)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(152, 25)
        Me.Command1.TabIndex = 127
        Me.Command1.Text = "&Portas"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(636, 48)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(152, 25)
        Me.Command2.TabIndex = 126
        Me.Command2.Text = "&Janelas"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(636, 80)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(152, 25)
        Me.Command3.TabIndex = 125
        Me.Command3.Text = "&Paredes"
        Me.Command3.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(9, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(191, 23)
        Me.Label9.TabIndex = 128
        Me.Label9.Text = "Configurações dos parâmetros. "
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Command4)
        Me.Frame3.Controls.Add(Me.Label11)
        Me.Frame3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame3.Location = New System.Drawing.Point(8, 71)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(800, 57)
        Me.Frame3.TabIndex = 129
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Configuração dos layers"
        '
        'Command4
        '
        Me.Command4.BackColor = System.Drawing.SystemColors.Control
        Me.Command4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command4.Location = New System.Drawing.Point(636, 16)
        Me.Command4.Name = "Command4"
        Me.Command4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command4.Size = New System.Drawing.Size(152, 25)
        Me.Command4.TabIndex = 130
        Me.Command4.Text = "&Layers"
        Me.Command4.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(9, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(288, 29)
        Me.Label11.TabIndex = 131
        Me.Label11.Text = "Configurações dos parâmetros de layers gerais e personalizados. (Detalhes de obje" & _
            "tos e outros...)"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.Command5)
        Me.Frame5.Controls.Add(Me.Label12)
        Me.Frame5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame5.Location = New System.Drawing.Point(8, 7)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame5.Size = New System.Drawing.Size(800, 57)
        Me.Frame5.TabIndex = 132
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Configurações do desenho"
        '
        'Command5
        '
        Me.Command5.BackColor = System.Drawing.SystemColors.Control
        Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command5.Location = New System.Drawing.Point(636, 16)
        Me.Command5.Name = "Command5"
        Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command5.Size = New System.Drawing.Size(152, 25)
        Me.Command5.TabIndex = 133
        Me.Command5.Text = "&Desenho"
        Me.Command5.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(9, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(290, 30)
        Me.Label12.TabIndex = 134
        Me.Label12.Text = "Configurações das medidas e limites do desenho."
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.cboPaletteQuadro)
        Me.Frame8.Controls.Add(Me.cboPaletteProj)
        Me.Frame8.Controls.Add(Me.cboEstiloMenu)
        Me.Frame8.Controls.Add(Me.Label30)
        Me.Frame8.Controls.Add(Me.Label29)
        Me.Frame8.Controls.Add(Me.Label27)
        Me.Frame8.Controls.Add(Me.Label28)
        Me.Frame8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame8.Location = New System.Drawing.Point(8, 359)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(800, 33)
        Me.Frame8.TabIndex = 222
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Menu e Palettes"
        Me.Frame8.Visible = False
        '
        'cboPaletteQuadro
        '
        Me.cboPaletteQuadro.BackColor = System.Drawing.SystemColors.Window
        Me.cboPaletteQuadro.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPaletteQuadro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaletteQuadro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPaletteQuadro.Items.AddRange(New Object() {"Carregar somente na 1° execução", "Carregar quando houver alterações de potências", "Carregar manualmente"})
        Me.cboPaletteQuadro.Location = New System.Drawing.Point(8, 208)
        Me.cboPaletteQuadro.Name = "cboPaletteQuadro"
        Me.cboPaletteQuadro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaletteQuadro.Size = New System.Drawing.Size(287, 21)
        Me.cboPaletteQuadro.TabIndex = 228
        Me.cboPaletteQuadro.Visible = False
        '
        'cboPaletteProj
        '
        Me.cboPaletteProj.BackColor = System.Drawing.SystemColors.Window
        Me.cboPaletteProj.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboPaletteProj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaletteProj.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboPaletteProj.Items.AddRange(New Object() {"Carregar somente na 1° execução", "Carregar ao abrir desenho", "Carregar manualmente"})
        Me.cboPaletteProj.Location = New System.Drawing.Point(8, 160)
        Me.cboPaletteProj.Name = "cboPaletteProj"
        Me.cboPaletteProj.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboPaletteProj.Size = New System.Drawing.Size(287, 21)
        Me.cboPaletteProj.TabIndex = 227
        Me.cboPaletteProj.Visible = False
        '
        'cboEstiloMenu
        '
        Me.cboEstiloMenu.BackColor = System.Drawing.SystemColors.Window
        Me.cboEstiloMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboEstiloMenu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEstiloMenu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboEstiloMenu.Items.AddRange(New Object() {"Autopower 2009 ou anterior", "Autopower 2012"})
        Me.cboEstiloMenu.Location = New System.Drawing.Point(8, 32)
        Me.cboEstiloMenu.Name = "cboEstiloMenu"
        Me.cboEstiloMenu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboEstiloMenu.Size = New System.Drawing.Size(287, 21)
        Me.cboEstiloMenu.TabIndex = 226
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(8, 58)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(289, 73)
        Me.Label30.TabIndex = 229
        Me.Label30.Text = resources.GetString("Label30.Text")
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(8, 192)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(265, 17)
        Me.Label29.TabIndex = 225
        Me.Label29.Text = "Palette de quadros de cargas :"
        Me.Label29.Visible = False
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(8, 144)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(225, 17)
        Me.Label27.TabIndex = 224
        Me.Label27.Text = "Palette de projetos : "
        Me.Label27.Visible = False
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(8, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(265, 17)
        Me.Label28.TabIndex = 223
        Me.Label28.Text = "Estilo do menu :"
        '
        '_SSTab1_TabPage5
        '
        Me._SSTab1_TabPage5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._SSTab1_TabPage5.Controls.Add(Me.pnlDisjuntor)
        Me._SSTab1_TabPage5.Controls.Add(Me.Frame12)
        Me._SSTab1_TabPage5.Controls.Add(Me.Frame1)
        Me._SSTab1_TabPage5.Controls.Add(Me.Frame24)
        Me._SSTab1_TabPage5.Controls.Add(Me.Frame25)
        Me._SSTab1_TabPage5.Controls.Add(Me.Frame11)
        Me._SSTab1_TabPage5.Controls.Add(Me.Frame7)
        Me._SSTab1_TabPage5.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage5.Name = "_SSTab1_TabPage5"
        Me._SSTab1_TabPage5.Size = New System.Drawing.Size(816, 459)
        Me._SSTab1_TabPage5.TabIndex = 5
        Me._SSTab1_TabPage5.Text = "Quadro de Cargas"
        '
        'pnlDisjuntor
        '
        Me.pnlDisjuntor.BackColor = System.Drawing.SystemColors.Control
        Me.pnlDisjuntor.Controls.Add(Me.Label48)
        Me.pnlDisjuntor.Controls.Add(Me.txtFaixaDisjuntor)
        Me.pnlDisjuntor.Controls.Add(Me.Label47)
        Me.pnlDisjuntor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pnlDisjuntor.Location = New System.Drawing.Point(310, 7)
        Me.pnlDisjuntor.Name = "pnlDisjuntor"
        Me.pnlDisjuntor.Padding = New System.Windows.Forms.Padding(0)
        Me.pnlDisjuntor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlDisjuntor.Size = New System.Drawing.Size(500, 168)
        Me.pnlDisjuntor.TabIndex = 145
        Me.pnlDisjuntor.TabStop = False
        Me.pnlDisjuntor.Text = "Valores para disjuntores (Informações padrões):"
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.SystemColors.Control
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(8, 111)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(484, 49)
        Me.Label48.TabIndex = 54
        Me.Label48.Text = "Utilize o caracter Pipe (|) para separar os vaores de disjuntores padrão. Verifiq" & _
            "ue também os valores de dispositivos de proteção no menu Autopower --> Configura" & _
            "ções --> Dispositivos de proteção"
        '
        'txtFaixaDisjuntor
        '
        Me.txtFaixaDisjuntor.AcceptsReturn = True
        Me.txtFaixaDisjuntor.BackColor = System.Drawing.SystemColors.Window
        Me.txtFaixaDisjuntor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFaixaDisjuntor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFaixaDisjuntor.Location = New System.Drawing.Point(127, 18)
        Me.txtFaixaDisjuntor.MaxLength = 0
        Me.txtFaixaDisjuntor.Multiline = True
        Me.txtFaixaDisjuntor.Name = "txtFaixaDisjuntor"
        Me.txtFaixaDisjuntor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFaixaDisjuntor.Size = New System.Drawing.Size(365, 86)
        Me.txtFaixaDisjuntor.TabIndex = 53
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.SystemColors.Control
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(8, 20)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(91, 13)
        Me.Label47.TabIndex = 52
        Me.Label47.Text = "Faixa de valores:"
        '
        'Frame12
        '
        Me.Frame12.BackColor = System.Drawing.SystemColors.Control
        Me.Frame12.Controls.Add(Me.OptBordaQuadro)
        Me.Frame12.Controls.Add(Me.cmdCorDimens)
        Me.Frame12.Controls.Add(Me.OptCabecalhoQuadro)
        Me.Frame12.Controls.Add(Me.cmdTLinDimens)
        Me.Frame12.Controls.Add(Me.OptTextoQuadro)
        Me.Frame12.Controls.Add(Me.txtLayerTitDimens)
        Me.Frame12.Controls.Add(Me.OptTituloQuadro)
        Me.Frame12.Controls.Add(Me.txtLayerBorDimens)
        Me.Frame12.Controls.Add(Me.txtLayerTxtDimens)
        Me.Frame12.Controls.Add(Me.txtLayerCabDimens)
        Me.Frame12.Controls.Add(Me.Label15)
        Me.Frame12.Controls.Add(Me.Label14)
        Me.Frame12.Controls.Add(Me.Label13)
        Me.Frame12.Controls.Add(Me.Image4)
        Me.Frame12.Controls.Add(Me.labLayerDimens)
        Me.Frame12.Controls.Add(Me.labCorTitDimens)
        Me.Frame12.Controls.Add(Me.labCorBorDimens)
        Me.Frame12.Controls.Add(Me.labCorTxtDimens)
        Me.Frame12.Controls.Add(Me.labCorCabDimens)
        Me.Frame12.Controls.Add(Me.labTLinTitDimens)
        Me.Frame12.Controls.Add(Me.labTLinBorDimens)
        Me.Frame12.Controls.Add(Me.labTLinTxtDimens)
        Me.Frame12.Controls.Add(Me.labTLinCabDimens)
        Me.Frame12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame12.Location = New System.Drawing.Point(8, 287)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame12.Size = New System.Drawing.Size(802, 72)
        Me.Frame12.TabIndex = 36
        Me.Frame12.TabStop = False
        Me.Frame12.Text = "Visualização"
        Me.Frame12.Visible = False
        '
        'OptBordaQuadro
        '
        Me.OptBordaQuadro.AutoSize = True
        Me.OptBordaQuadro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptBordaQuadro.Location = New System.Drawing.Point(255, 18)
        Me.OptBordaQuadro.Name = "OptBordaQuadro"
        Me.OptBordaQuadro.Size = New System.Drawing.Size(56, 17)
        Me.OptBordaQuadro.TabIndex = 177
        Me.OptBordaQuadro.TabStop = True
        Me.OptBordaQuadro.Text = "&Borda"
        Me.OptBordaQuadro.UseVisualStyleBackColor = True
        '
        'cmdCorDimens
        '
        Me.cmdCorDimens.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCorDimens.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCorDimens.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorDimens.Location = New System.Drawing.Point(245, 122)
        Me.cmdCorDimens.Name = "cmdCorDimens"
        Me.cmdCorDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCorDimens.Size = New System.Drawing.Size(97, 25)
        Me.cmdCorDimens.TabIndex = 137
        Me.cmdCorDimens.Text = "&Cor..."
        Me.cmdCorDimens.UseVisualStyleBackColor = False
        '
        'OptCabecalhoQuadro
        '
        Me.OptCabecalhoQuadro.AutoSize = True
        Me.OptCabecalhoQuadro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.OptCabecalhoQuadro.Location = New System.Drawing.Point(111, 18)
        Me.OptCabecalhoQuadro.Name = "OptCabecalhoQuadro"
        Me.OptCabecalhoQuadro.Size = New System.Drawing.Size(79, 17)
        Me.OptCabecalhoQuadro.TabIndex = 175
        Me.OptCabecalhoQuadro.TabStop = True
        Me.OptCabecalhoQuadro.Text = "&Cabeçalho"
        Me.OptCabecalhoQuadro.UseVisualStyleBackColor = True
        '
        'cmdTLinDimens
        '
        Me.cmdTLinDimens.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTLinDimens.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTLinDimens.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTLinDimens.Location = New System.Drawing.Point(245, 90)
        Me.cmdTLinDimens.Name = "cmdTLinDimens"
        Me.cmdTLinDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTLinDimens.Size = New System.Drawing.Size(97, 25)
        Me.cmdTLinDimens.TabIndex = 136
        Me.cmdTLinDimens.Text = "&Tipo de Linha..."
        Me.cmdTLinDimens.UseVisualStyleBackColor = False
        '
        'OptTextoQuadro
        '
        Me.OptTextoQuadro.AutoSize = True
        Me.OptTextoQuadro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptTextoQuadro.Location = New System.Drawing.Point(196, 18)
        Me.OptTextoQuadro.Name = "OptTextoQuadro"
        Me.OptTextoQuadro.Size = New System.Drawing.Size(52, 17)
        Me.OptTextoQuadro.TabIndex = 176
        Me.OptTextoQuadro.TabStop = True
        Me.OptTextoQuadro.Text = "Te&xto"
        Me.OptTextoQuadro.UseVisualStyleBackColor = True
        '
        'txtLayerTitDimens
        '
        Me.txtLayerTitDimens.AcceptsReturn = True
        Me.txtLayerTitDimens.BackColor = System.Drawing.SystemColors.Window
        Me.txtLayerTitDimens.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayerTitDimens.Enabled = False
        Me.txtLayerTitDimens.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLayerTitDimens.Location = New System.Drawing.Point(48, 40)
        Me.txtLayerTitDimens.MaxLength = 0
        Me.txtLayerTitDimens.Name = "txtLayerTitDimens"
        Me.txtLayerTitDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayerTitDimens.Size = New System.Drawing.Size(377, 22)
        Me.txtLayerTitDimens.TabIndex = 40
        '
        'OptTituloQuadro
        '
        Me.OptTituloQuadro.AutoSize = True
        Me.OptTituloQuadro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptTituloQuadro.Location = New System.Drawing.Point(51, 18)
        Me.OptTituloQuadro.Name = "OptTituloQuadro"
        Me.OptTituloQuadro.Size = New System.Drawing.Size(54, 17)
        Me.OptTituloQuadro.TabIndex = 173
        Me.OptTituloQuadro.TabStop = True
        Me.OptTituloQuadro.Text = "&Título"
        Me.OptTituloQuadro.UseVisualStyleBackColor = True
        '
        'txtLayerBorDimens
        '
        Me.txtLayerBorDimens.AcceptsReturn = True
        Me.txtLayerBorDimens.BackColor = System.Drawing.SystemColors.Window
        Me.txtLayerBorDimens.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayerBorDimens.Enabled = False
        Me.txtLayerBorDimens.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLayerBorDimens.Location = New System.Drawing.Point(48, 40)
        Me.txtLayerBorDimens.MaxLength = 0
        Me.txtLayerBorDimens.Name = "txtLayerBorDimens"
        Me.txtLayerBorDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayerBorDimens.Size = New System.Drawing.Size(294, 22)
        Me.txtLayerBorDimens.TabIndex = 39
        '
        'txtLayerTxtDimens
        '
        Me.txtLayerTxtDimens.AcceptsReturn = True
        Me.txtLayerTxtDimens.BackColor = System.Drawing.SystemColors.Window
        Me.txtLayerTxtDimens.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayerTxtDimens.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLayerTxtDimens.Location = New System.Drawing.Point(48, 40)
        Me.txtLayerTxtDimens.MaxLength = 0
        Me.txtLayerTxtDimens.Name = "txtLayerTxtDimens"
        Me.txtLayerTxtDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayerTxtDimens.Size = New System.Drawing.Size(294, 22)
        Me.txtLayerTxtDimens.TabIndex = 38
        '
        'txtLayerCabDimens
        '
        Me.txtLayerCabDimens.AcceptsReturn = True
        Me.txtLayerCabDimens.BackColor = System.Drawing.SystemColors.Window
        Me.txtLayerCabDimens.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayerCabDimens.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLayerCabDimens.Location = New System.Drawing.Point(48, 40)
        Me.txtLayerCabDimens.MaxLength = 0
        Me.txtLayerCabDimens.Name = "txtLayerCabDimens"
        Me.txtLayerCabDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayerCabDimens.Size = New System.Drawing.Size(294, 22)
        Me.txtLayerCabDimens.TabIndex = 37
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(8, 128)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(31, 13)
        Me.Label15.TabIndex = 140
        Me.Label15.Text = "Cor :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(8, 112)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(41, 13)
        Me.Label14.TabIndex = 139
        Me.Label14.Text = "Linha :"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(9, 77)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(333, 31)
        Me.Label13.TabIndex = 138
        Me.Label13.Text = "Selecione o tipo de linha e a cor a ser utilizada na visualização do quadro de ca" & _
            "rgas"
        '
        'Image4
        '
        Me.Image4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image4.Image = CType(resources.GetObject("Image4.Image"), System.Drawing.Image)
        Me.Image4.Location = New System.Drawing.Point(222, 122)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(16, 16)
        Me.Image4.TabIndex = 176
        Me.Image4.TabStop = False
        '
        'labLayerDimens
        '
        Me.labLayerDimens.AutoSize = True
        Me.labLayerDimens.BackColor = System.Drawing.SystemColors.Control
        Me.labLayerDimens.Cursor = System.Windows.Forms.Cursors.Default
        Me.labLayerDimens.ForeColor = System.Drawing.Color.Black
        Me.labLayerDimens.Location = New System.Drawing.Point(6, 44)
        Me.labLayerDimens.Name = "labLayerDimens"
        Me.labLayerDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labLayerDimens.Size = New System.Drawing.Size(36, 13)
        Me.labLayerDimens.TabIndex = 48
        Me.labLayerDimens.Text = "Layer:"
        '
        'labCorTitDimens
        '
        Me.labCorTitDimens.BackColor = System.Drawing.SystemColors.Control
        Me.labCorTitDimens.Cursor = System.Windows.Forms.Cursors.Default
        Me.labCorTitDimens.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labCorTitDimens.Location = New System.Drawing.Point(53, 129)
        Me.labCorTitDimens.Name = "labCorTitDimens"
        Me.labCorTitDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCorTitDimens.Size = New System.Drawing.Size(168, 14)
        Me.labCorTitDimens.TabIndex = 49
        '
        'labCorBorDimens
        '
        Me.labCorBorDimens.BackColor = System.Drawing.SystemColors.Control
        Me.labCorBorDimens.Cursor = System.Windows.Forms.Cursors.Default
        Me.labCorBorDimens.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labCorBorDimens.Location = New System.Drawing.Point(53, 129)
        Me.labCorBorDimens.Name = "labCorBorDimens"
        Me.labCorBorDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCorBorDimens.Size = New System.Drawing.Size(168, 14)
        Me.labCorBorDimens.TabIndex = 46
        '
        'labCorTxtDimens
        '
        Me.labCorTxtDimens.BackColor = System.Drawing.SystemColors.Control
        Me.labCorTxtDimens.Cursor = System.Windows.Forms.Cursors.Default
        Me.labCorTxtDimens.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labCorTxtDimens.Location = New System.Drawing.Point(53, 130)
        Me.labCorTxtDimens.Name = "labCorTxtDimens"
        Me.labCorTxtDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCorTxtDimens.Size = New System.Drawing.Size(168, 14)
        Me.labCorTxtDimens.TabIndex = 44
        '
        'labCorCabDimens
        '
        Me.labCorCabDimens.BackColor = System.Drawing.SystemColors.Control
        Me.labCorCabDimens.Cursor = System.Windows.Forms.Cursors.Default
        Me.labCorCabDimens.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.labCorCabDimens.Location = New System.Drawing.Point(53, 130)
        Me.labCorCabDimens.Name = "labCorCabDimens"
        Me.labCorCabDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCorCabDimens.Size = New System.Drawing.Size(168, 14)
        Me.labCorCabDimens.TabIndex = 42
        '
        'labTLinTitDimens
        '
        Me.labTLinTitDimens.BackColor = System.Drawing.SystemColors.Control
        Me.labTLinTitDimens.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTLinTitDimens.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labTLinTitDimens.Location = New System.Drawing.Point(53, 116)
        Me.labTLinTitDimens.Name = "labTLinTitDimens"
        Me.labTLinTitDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTLinTitDimens.Size = New System.Drawing.Size(172, 13)
        Me.labTLinTitDimens.TabIndex = 47
        '
        'labTLinBorDimens
        '
        Me.labTLinBorDimens.BackColor = System.Drawing.SystemColors.Control
        Me.labTLinBorDimens.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTLinBorDimens.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labTLinBorDimens.Location = New System.Drawing.Point(53, 116)
        Me.labTLinBorDimens.Name = "labTLinBorDimens"
        Me.labTLinBorDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTLinBorDimens.Size = New System.Drawing.Size(172, 13)
        Me.labTLinBorDimens.TabIndex = 45
        '
        'labTLinTxtDimens
        '
        Me.labTLinTxtDimens.BackColor = System.Drawing.SystemColors.Control
        Me.labTLinTxtDimens.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTLinTxtDimens.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labTLinTxtDimens.Location = New System.Drawing.Point(53, 115)
        Me.labTLinTxtDimens.Name = "labTLinTxtDimens"
        Me.labTLinTxtDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTLinTxtDimens.Size = New System.Drawing.Size(172, 13)
        Me.labTLinTxtDimens.TabIndex = 43
        '
        'labTLinCabDimens
        '
        Me.labTLinCabDimens.BackColor = System.Drawing.SystemColors.Control
        Me.labTLinCabDimens.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTLinCabDimens.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.labTLinCabDimens.Location = New System.Drawing.Point(53, 115)
        Me.labTLinCabDimens.Name = "labTLinCabDimens"
        Me.labTLinCabDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTLinCabDimens.Size = New System.Drawing.Size(172, 13)
        Me.labTLinCabDimens.TabIndex = 41
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cbdConcesUtil)
        Me.Frame1.Controls.Add(Me.labConcessionaria)
        Me.Frame1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame1.Location = New System.Drawing.Point(8, 123)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(296, 52)
        Me.Frame1.TabIndex = 50
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Concessionária utilizada"
        '
        'cbdConcesUtil
        '
        Me.cbdConcesUtil.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbdConcesUtil.FormattingEnabled = True
        Me.cbdConcesUtil.Location = New System.Drawing.Point(113, 22)
        Me.cbdConcesUtil.Name = "cbdConcesUtil"
        Me.cbdConcesUtil.Size = New System.Drawing.Size(175, 21)
        Me.cbdConcesUtil.TabIndex = 114
        '
        'labConcessionaria
        '
        Me.labConcessionaria.AutoSize = True
        Me.labConcessionaria.BackColor = System.Drawing.SystemColors.Control
        Me.labConcessionaria.Cursor = System.Windows.Forms.Cursors.Default
        Me.labConcessionaria.ForeColor = System.Drawing.Color.Black
        Me.labConcessionaria.Location = New System.Drawing.Point(8, 25)
        Me.labConcessionaria.Name = "labConcessionaria"
        Me.labConcessionaria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labConcessionaria.Size = New System.Drawing.Size(88, 13)
        Me.labConcessionaria.TabIndex = 52
        Me.labConcessionaria.Text = "Concessionaria:"
        '
        'Frame24
        '
        Me.Frame24.BackColor = System.Drawing.SystemColors.Control
        Me.Frame24.Controls.Add(Me.txtDisjuntor)
        Me.Frame24.Controls.Add(Me.labDisjuntor)
        Me.Frame24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame24.Location = New System.Drawing.Point(8, 65)
        Me.Frame24.Name = "Frame24"
        Me.Frame24.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame24.Size = New System.Drawing.Size(296, 52)
        Me.Frame24.TabIndex = 107
        Me.Frame24.TabStop = False
        Me.Frame24.Text = "Valor mínimo do dispositivo de proteção"
        '
        'txtDisjuntor
        '
        Me.txtDisjuntor.AcceptsReturn = True
        Me.txtDisjuntor.BackColor = System.Drawing.SystemColors.Window
        Me.txtDisjuntor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDisjuntor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDisjuntor.Location = New System.Drawing.Point(88, 20)
        Me.txtDisjuntor.MaxLength = 0
        Me.txtDisjuntor.Name = "txtDisjuntor"
        Me.txtDisjuntor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDisjuntor.Size = New System.Drawing.Size(200, 22)
        Me.txtDisjuntor.TabIndex = 108
        '
        'labDisjuntor
        '
        Me.labDisjuntor.BackColor = System.Drawing.SystemColors.Control
        Me.labDisjuntor.Cursor = System.Windows.Forms.Cursors.Default
        Me.labDisjuntor.ForeColor = System.Drawing.Color.Black
        Me.labDisjuntor.Location = New System.Drawing.Point(8, 22)
        Me.labDisjuntor.Name = "labDisjuntor"
        Me.labDisjuntor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labDisjuntor.Size = New System.Drawing.Size(75, 15)
        Me.labDisjuntor.TabIndex = 109
        Me.labDisjuntor.Text = "Proteção(A):"
        '
        'Frame25
        '
        Me.Frame25.BackColor = System.Drawing.SystemColors.Control
        Me.Frame25.Controls.Add(Me.cbdCondutorPadrao)
        Me.Frame25.Controls.Add(Me.Label3)
        Me.Frame25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Frame25.Location = New System.Drawing.Point(8, 176)
        Me.Frame25.Name = "Frame25"
        Me.Frame25.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame25.Size = New System.Drawing.Size(802, 45)
        Me.Frame25.TabIndex = 110
        Me.Frame25.TabStop = False
        '
        'cbdCondutorPadrao
        '
        Me.cbdCondutorPadrao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbdCondutorPadrao.FormattingEnabled = True
        Me.cbdCondutorPadrao.Location = New System.Drawing.Point(113, 16)
        Me.cbdCondutorPadrao.Name = "cbdCondutorPadrao"
        Me.cbdCondutorPadrao.Size = New System.Drawing.Size(681, 21)
        Me.cbdCondutorPadrao.TabIndex = 113
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(109, 16)
        Me.Label3.TabIndex = 112
        Me.Label3.Text = "Condutor padrão:"
        '
        'Frame11
        '
        Me.Frame11.BackColor = System.Drawing.SystemColors.Control
        Me.Frame11.Controls.Add(Me.txtFatorQ)
        Me.Frame11.Controls.Add(Me.txtTituloDimens)
        Me.Frame11.Controls.Add(Me.labFatorQ)
        Me.Frame11.Controls.Add(Me.labTituloDimens)
        Me.Frame11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame11.Location = New System.Drawing.Point(8, 7)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame11.Size = New System.Drawing.Size(296, 52)
        Me.Frame11.TabIndex = 113
        Me.Frame11.TabStop = False
        Me.Frame11.Text = "Tabela"
        '
        'txtFatorQ
        '
        Me.txtFatorQ.AcceptsReturn = True
        Me.txtFatorQ.BackColor = System.Drawing.SystemColors.Window
        Me.txtFatorQ.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFatorQ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFatorQ.Location = New System.Drawing.Point(255, 55)
        Me.txtFatorQ.MaxLength = 0
        Me.txtFatorQ.Name = "txtFatorQ"
        Me.txtFatorQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFatorQ.Size = New System.Drawing.Size(33, 22)
        Me.txtFatorQ.TabIndex = 115
        Me.txtFatorQ.Visible = False
        '
        'txtTituloDimens
        '
        Me.txtTituloDimens.AcceptsReturn = True
        Me.txtTituloDimens.BackColor = System.Drawing.SystemColors.Window
        Me.txtTituloDimens.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTituloDimens.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTituloDimens.Location = New System.Drawing.Point(64, 18)
        Me.txtTituloDimens.MaxLength = 0
        Me.txtTituloDimens.Name = "txtTituloDimens"
        Me.txtTituloDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTituloDimens.Size = New System.Drawing.Size(224, 22)
        Me.txtTituloDimens.TabIndex = 114
        '
        'labFatorQ
        '
        Me.labFatorQ.AutoSize = True
        Me.labFatorQ.BackColor = System.Drawing.SystemColors.Control
        Me.labFatorQ.Cursor = System.Windows.Forms.Cursors.Default
        Me.labFatorQ.ForeColor = System.Drawing.Color.Black
        Me.labFatorQ.Location = New System.Drawing.Point(8, 56)
        Me.labFatorQ.Name = "labFatorQ"
        Me.labFatorQ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labFatorQ.Size = New System.Drawing.Size(226, 13)
        Me.labFatorQ.TabIndex = 117
        Me.labFatorQ.Text = "Aumento da tabela em relação ao texto(%):"
        Me.labFatorQ.Visible = False
        '
        'labTituloDimens
        '
        Me.labTituloDimens.AutoSize = True
        Me.labTituloDimens.BackColor = System.Drawing.SystemColors.Control
        Me.labTituloDimens.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTituloDimens.ForeColor = System.Drawing.Color.Black
        Me.labTituloDimens.Location = New System.Drawing.Point(8, 22)
        Me.labTituloDimens.Name = "labTituloDimens"
        Me.labTituloDimens.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTituloDimens.Size = New System.Drawing.Size(39, 13)
        Me.labTituloDimens.TabIndex = 116
        Me.labTituloDimens.Text = "Título:"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.Command7)
        Me.Frame7.Controls.Add(Me.Image6)
        Me.Frame7.Controls.Add(Me.Label7)
        Me.Frame7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame7.Location = New System.Drawing.Point(8, 226)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(802, 57)
        Me.Frame7.TabIndex = 144
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Parâmetros de inicialização"
        '
        'Command7
        '
        Me.Command7.BackColor = System.Drawing.SystemColors.Control
        Me.Command7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command7.Location = New System.Drawing.Point(697, 19)
        Me.Command7.Name = "Command7"
        Me.Command7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command7.Size = New System.Drawing.Size(97, 25)
        Me.Command7.TabIndex = 145
        Me.Command7.Text = "&Parâmetros"
        Me.Command7.UseVisualStyleBackColor = False
        '
        'Image6
        '
        Me.Image6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image6.Image = CType(resources.GetObject("Image6.Image"), System.Drawing.Image)
        Me.Image6.Location = New System.Drawing.Point(8, 16)
        Me.Image6.Name = "Image6"
        Me.Image6.Size = New System.Drawing.Size(16, 16)
        Me.Image6.TabIndex = 146
        Me.Image6.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(48, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(453, 33)
        Me.Label7.TabIndex = 146
        Me.Label7.Text = "Configuração dos parâmetros de inicialização"
        '
        '_SSTab1_TabPage6
        '
        Me._SSTab1_TabPage6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._SSTab1_TabPage6.Controls.Add(Me.Frame26)
        Me._SSTab1_TabPage6.Controls.Add(Me.Frame20)
        Me._SSTab1_TabPage6.Controls.Add(Me.Frame13)
        Me._SSTab1_TabPage6.Controls.Add(Me.Frame14)
        Me._SSTab1_TabPage6.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage6.Name = "_SSTab1_TabPage6"
        Me._SSTab1_TabPage6.Size = New System.Drawing.Size(816, 459)
        Me._SSTab1_TabPage6.TabIndex = 6
        Me._SSTab1_TabPage6.Text = "Materiais"
        '
        'Frame26
        '
        Me.Frame26.BackColor = System.Drawing.SystemColors.Control
        Me.Frame26.Controls.Add(Me.cmdProcurarVolare)
        Me.Frame26.Controls.Add(Me.cmbVersaoVolare)
        Me.Frame26.Controls.Add(Me.labVersaoVolare)
        Me.Frame26.Controls.Add(Me.labVolareLocalValor)
        Me.Frame26.Controls.Add(Me.labVolareLocal)
        Me.Frame26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame26.Location = New System.Drawing.Point(8, 142)
        Me.Frame26.Name = "Frame26"
        Me.Frame26.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame26.Size = New System.Drawing.Size(800, 49)
        Me.Frame26.TabIndex = 118
        Me.Frame26.TabStop = False
        Me.Frame26.Text = "Volare"
        Me.Frame26.Visible = False
        '
        'cmdProcurarVolare
        '
        Me.cmdProcurarVolare.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProcurarVolare.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdProcurarVolare.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProcurarVolare.Location = New System.Drawing.Point(688, 15)
        Me.cmdProcurarVolare.Name = "cmdProcurarVolare"
        Me.cmdProcurarVolare.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdProcurarVolare.Size = New System.Drawing.Size(97, 25)
        Me.cmdProcurarVolare.TabIndex = 149
        Me.cmdProcurarVolare.Text = "Procurar..."
        Me.cmdProcurarVolare.UseVisualStyleBackColor = False
        '
        'cmbVersaoVolare
        '
        Me.cmbVersaoVolare.BackColor = System.Drawing.SystemColors.Window
        Me.cmbVersaoVolare.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbVersaoVolare.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVersaoVolare.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbVersaoVolare.Items.AddRange(New Object() {"Completa", "Pequenas Obras", "Nenhuma"})
        Me.cmbVersaoVolare.Location = New System.Drawing.Point(68, 18)
        Me.cmbVersaoVolare.Name = "cmbVersaoVolare"
        Me.cmbVersaoVolare.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbVersaoVolare.Size = New System.Drawing.Size(161, 21)
        Me.cmbVersaoVolare.TabIndex = 119
        '
        'labVersaoVolare
        '
        Me.labVersaoVolare.AutoSize = True
        Me.labVersaoVolare.BackColor = System.Drawing.SystemColors.Control
        Me.labVersaoVolare.Cursor = System.Windows.Forms.Cursors.Default
        Me.labVersaoVolare.ForeColor = System.Drawing.Color.Black
        Me.labVersaoVolare.Location = New System.Drawing.Point(9, 24)
        Me.labVersaoVolare.Name = "labVersaoVolare"
        Me.labVersaoVolare.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labVersaoVolare.Size = New System.Drawing.Size(45, 13)
        Me.labVersaoVolare.TabIndex = 123
        Me.labVersaoVolare.Text = "Versão:"
        '
        'labVolareLocalValor
        '
        Me.labVolareLocalValor.AutoSize = True
        Me.labVolareLocalValor.BackColor = System.Drawing.SystemColors.Window
        Me.labVolareLocalValor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labVolareLocalValor.Cursor = System.Windows.Forms.Cursors.Default
        Me.labVolareLocalValor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.labVolareLocalValor.Location = New System.Drawing.Point(327, 20)
        Me.labVolareLocalValor.Name = "labVolareLocalValor"
        Me.labVolareLocalValor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labVolareLocalValor.Size = New System.Drawing.Size(187, 15)
        Me.labVolareLocalValor.TabIndex = 122
        Me.labVolareLocalValor.Text = "c:\arquivos de programas\volare\..."
        '
        'labVolareLocal
        '
        Me.labVolareLocal.AutoSize = True
        Me.labVolareLocal.BackColor = System.Drawing.SystemColors.Control
        Me.labVolareLocal.Cursor = System.Windows.Forms.Cursors.Default
        Me.labVolareLocal.ForeColor = System.Drawing.Color.Black
        Me.labVolareLocal.Location = New System.Drawing.Point(256, 22)
        Me.labVolareLocal.Name = "labVolareLocal"
        Me.labVolareLocal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labVolareLocal.Size = New System.Drawing.Size(68, 13)
        Me.labVolareLocal.TabIndex = 121
        Me.labVolareLocal.Text = "Localização:"
        '
        'Frame20
        '
        Me.Frame20.BackColor = System.Drawing.SystemColors.Control
        Me.Frame20.Controls.Add(Me.txtTaxaO)
        Me.Frame20.Controls.Add(Me.txtDiametroEletroduto)
        Me.Frame20.Controls.Add(Me.labTaxaO)
        Me.Frame20.Controls.Add(Me.Label1)
        Me.Frame20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame20.Location = New System.Drawing.Point(8, 52)
        Me.Frame20.Name = "Frame20"
        Me.Frame20.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame20.Size = New System.Drawing.Size(294, 84)
        Me.Frame20.TabIndex = 64
        Me.Frame20.TabStop = False
        Me.Frame20.Text = "Dimensionamento de eletrodutos"
        '
        'txtTaxaO
        '
        Me.txtTaxaO.AcceptsReturn = True
        Me.txtTaxaO.BackColor = System.Drawing.SystemColors.Window
        Me.txtTaxaO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTaxaO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTaxaO.Location = New System.Drawing.Point(156, 53)
        Me.txtTaxaO.MaxLength = 0
        Me.txtTaxaO.Name = "txtTaxaO"
        Me.txtTaxaO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTaxaO.Size = New System.Drawing.Size(73, 22)
        Me.txtTaxaO.TabIndex = 66
        '
        'txtDiametroEletroduto
        '
        Me.txtDiametroEletroduto.AcceptsReturn = True
        Me.txtDiametroEletroduto.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiametroEletroduto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiametroEletroduto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDiametroEletroduto.Location = New System.Drawing.Point(156, 26)
        Me.txtDiametroEletroduto.MaxLength = 0
        Me.txtDiametroEletroduto.Name = "txtDiametroEletroduto"
        Me.txtDiametroEletroduto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiametroEletroduto.Size = New System.Drawing.Size(73, 22)
        Me.txtDiametroEletroduto.TabIndex = 65
        '
        'labTaxaO
        '
        Me.labTaxaO.AutoSize = True
        Me.labTaxaO.BackColor = System.Drawing.SystemColors.Control
        Me.labTaxaO.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTaxaO.ForeColor = System.Drawing.Color.Black
        Me.labTaxaO.Location = New System.Drawing.Point(9, 56)
        Me.labTaxaO.Name = "labTaxaO"
        Me.labTaxaO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTaxaO.Size = New System.Drawing.Size(116, 13)
        Me.labTaxaO.TabIndex = 68
        Me.labTaxaO.Text = "Taxa de ocupação(%):"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(9, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(122, 13)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Diâmetro mínimo(mm):"
        '
        'Frame13
        '
        Me.Frame13.BackColor = System.Drawing.SystemColors.Control
        Me.Frame13.Controls.Add(Me.OptBordaMateriais)
        Me.Frame13.Controls.Add(Me.OptCabecalhoMateriais)
        Me.Frame13.Controls.Add(Me.OptTextoMateriais)
        Me.Frame13.Controls.Add(Me.OptTituloMateriais)
        Me.Frame13.Controls.Add(Me.cmdCorMat)
        Me.Frame13.Controls.Add(Me.cmdTLinMat)
        Me.Frame13.Controls.Add(Me.txtLayerTitMat)
        Me.Frame13.Controls.Add(Me.txtLayerBorMat)
        Me.Frame13.Controls.Add(Me.txtLayerTxtMat)
        Me.Frame13.Controls.Add(Me.txtLayerCabMat)
        Me.Frame13.Controls.Add(Me.Image7)
        Me.Frame13.Controls.Add(Me.Label8)
        Me.Frame13.Controls.Add(Me.Label6)
        Me.Frame13.Controls.Add(Me.Label5)
        Me.Frame13.Controls.Add(Me.labTLinTitMat)
        Me.Frame13.Controls.Add(Me.labLayerMat)
        Me.Frame13.Controls.Add(Me.labTLinBorMat)
        Me.Frame13.Controls.Add(Me.labTLinTxtMat)
        Me.Frame13.Controls.Add(Me.labTLinCabMat)
        Me.Frame13.Controls.Add(Me.labCorTitMat)
        Me.Frame13.Controls.Add(Me.labCorBorMat)
        Me.Frame13.Controls.Add(Me.labCorTxtMat)
        Me.Frame13.Controls.Add(Me.labCorCabMat)
        Me.Frame13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame13.Location = New System.Drawing.Point(308, 6)
        Me.Frame13.Name = "Frame13"
        Me.Frame13.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame13.Size = New System.Drawing.Size(500, 75)
        Me.Frame13.TabIndex = 22
        Me.Frame13.TabStop = False
        Me.Frame13.Text = "Visualização"
        Me.Frame13.Visible = False
        '
        'OptBordaMateriais
        '
        Me.OptBordaMateriais.AutoSize = True
        Me.OptBordaMateriais.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptBordaMateriais.Location = New System.Drawing.Point(247, 18)
        Me.OptBordaMateriais.Name = "OptBordaMateriais"
        Me.OptBordaMateriais.Size = New System.Drawing.Size(56, 17)
        Me.OptBordaMateriais.TabIndex = 184
        Me.OptBordaMateriais.TabStop = True
        Me.OptBordaMateriais.Text = "&Borda"
        Me.OptBordaMateriais.UseVisualStyleBackColor = True
        '
        'OptCabecalhoMateriais
        '
        Me.OptCabecalhoMateriais.AutoSize = True
        Me.OptCabecalhoMateriais.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.OptCabecalhoMateriais.Location = New System.Drawing.Point(103, 18)
        Me.OptCabecalhoMateriais.Name = "OptCabecalhoMateriais"
        Me.OptCabecalhoMateriais.Size = New System.Drawing.Size(79, 17)
        Me.OptCabecalhoMateriais.TabIndex = 182
        Me.OptCabecalhoMateriais.TabStop = True
        Me.OptCabecalhoMateriais.Text = "&Cabeçalho"
        Me.OptCabecalhoMateriais.UseVisualStyleBackColor = True
        '
        'OptTextoMateriais
        '
        Me.OptTextoMateriais.AutoSize = True
        Me.OptTextoMateriais.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptTextoMateriais.Location = New System.Drawing.Point(188, 18)
        Me.OptTextoMateriais.Name = "OptTextoMateriais"
        Me.OptTextoMateriais.Size = New System.Drawing.Size(52, 17)
        Me.OptTextoMateriais.TabIndex = 183
        Me.OptTextoMateriais.TabStop = True
        Me.OptTextoMateriais.Text = "Te&xto"
        Me.OptTextoMateriais.UseVisualStyleBackColor = True
        '
        'OptTituloMateriais
        '
        Me.OptTituloMateriais.AutoSize = True
        Me.OptTituloMateriais.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptTituloMateriais.Location = New System.Drawing.Point(43, 18)
        Me.OptTituloMateriais.Name = "OptTituloMateriais"
        Me.OptTituloMateriais.Size = New System.Drawing.Size(54, 17)
        Me.OptTituloMateriais.TabIndex = 181
        Me.OptTituloMateriais.TabStop = True
        Me.OptTituloMateriais.Text = "&Título"
        Me.OptTituloMateriais.UseVisualStyleBackColor = True
        '
        'cmdCorMat
        '
        Me.cmdCorMat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCorMat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCorMat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorMat.Location = New System.Drawing.Point(245, 129)
        Me.cmdCorMat.Name = "cmdCorMat"
        Me.cmdCorMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCorMat.Size = New System.Drawing.Size(97, 25)
        Me.cmdCorMat.TabIndex = 148
        Me.cmdCorMat.Text = "&Cor..."
        Me.cmdCorMat.UseVisualStyleBackColor = False
        '
        'cmdTLinMat
        '
        Me.cmdTLinMat.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTLinMat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTLinMat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTLinMat.Location = New System.Drawing.Point(245, 98)
        Me.cmdTLinMat.Name = "cmdTLinMat"
        Me.cmdTLinMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTLinMat.Size = New System.Drawing.Size(97, 25)
        Me.cmdTLinMat.TabIndex = 147
        Me.cmdTLinMat.Text = "&Tipo de Linha..."
        Me.cmdTLinMat.UseVisualStyleBackColor = False
        '
        'txtLayerTitMat
        '
        Me.txtLayerTitMat.AcceptsReturn = True
        Me.txtLayerTitMat.BackColor = System.Drawing.SystemColors.Window
        Me.txtLayerTitMat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayerTitMat.Enabled = False
        Me.txtLayerTitMat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLayerTitMat.Location = New System.Drawing.Point(51, 42)
        Me.txtLayerTitMat.MaxLength = 0
        Me.txtLayerTitMat.Name = "txtLayerTitMat"
        Me.txtLayerTitMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayerTitMat.Size = New System.Drawing.Size(434, 22)
        Me.txtLayerTitMat.TabIndex = 26
        '
        'txtLayerBorMat
        '
        Me.txtLayerBorMat.AcceptsReturn = True
        Me.txtLayerBorMat.BackColor = System.Drawing.SystemColors.Window
        Me.txtLayerBorMat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayerBorMat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLayerBorMat.Location = New System.Drawing.Point(51, 42)
        Me.txtLayerBorMat.MaxLength = 0
        Me.txtLayerBorMat.Name = "txtLayerBorMat"
        Me.txtLayerBorMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayerBorMat.Size = New System.Drawing.Size(291, 22)
        Me.txtLayerBorMat.TabIndex = 25
        '
        'txtLayerTxtMat
        '
        Me.txtLayerTxtMat.AcceptsReturn = True
        Me.txtLayerTxtMat.BackColor = System.Drawing.SystemColors.Window
        Me.txtLayerTxtMat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayerTxtMat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLayerTxtMat.Location = New System.Drawing.Point(51, 42)
        Me.txtLayerTxtMat.MaxLength = 0
        Me.txtLayerTxtMat.Name = "txtLayerTxtMat"
        Me.txtLayerTxtMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayerTxtMat.Size = New System.Drawing.Size(291, 22)
        Me.txtLayerTxtMat.TabIndex = 24
        '
        'txtLayerCabMat
        '
        Me.txtLayerCabMat.AcceptsReturn = True
        Me.txtLayerCabMat.BackColor = System.Drawing.SystemColors.Window
        Me.txtLayerCabMat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayerCabMat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLayerCabMat.Location = New System.Drawing.Point(51, 42)
        Me.txtLayerCabMat.MaxLength = 0
        Me.txtLayerCabMat.Name = "txtLayerCabMat"
        Me.txtLayerCabMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayerCabMat.Size = New System.Drawing.Size(291, 22)
        Me.txtLayerCabMat.TabIndex = 23
        '
        'Image7
        '
        Me.Image7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image7.Image = CType(resources.GetObject("Image7.Image"), System.Drawing.Image)
        Me.Image7.Location = New System.Drawing.Point(224, 129)
        Me.Image7.Name = "Image7"
        Me.Image7.Size = New System.Drawing.Size(16, 16)
        Me.Image7.TabIndex = 180
        Me.Image7.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(9, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(333, 29)
        Me.Label8.TabIndex = 151
        Me.Label8.Text = "Selecione o tipo de linha e a cor a ser utilizada na visualização da lista de mat" & _
            "eriais"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 150
        Me.Label6.Text = "Linha :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 149
        Me.Label5.Text = "Cor :"
        '
        'labTLinTitMat
        '
        Me.labTLinTitMat.BackColor = System.Drawing.SystemColors.Control
        Me.labTLinTitMat.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTLinTitMat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labTLinTitMat.Location = New System.Drawing.Point(53, 121)
        Me.labTLinTitMat.Name = "labTLinTitMat"
        Me.labTLinTitMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTLinTitMat.Size = New System.Drawing.Size(159, 17)
        Me.labTLinTitMat.TabIndex = 35
        '
        'labLayerMat
        '
        Me.labLayerMat.AutoSize = True
        Me.labLayerMat.BackColor = System.Drawing.SystemColors.Control
        Me.labLayerMat.Cursor = System.Windows.Forms.Cursors.Default
        Me.labLayerMat.ForeColor = System.Drawing.Color.Black
        Me.labLayerMat.Location = New System.Drawing.Point(6, 44)
        Me.labLayerMat.Name = "labLayerMat"
        Me.labLayerMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labLayerMat.Size = New System.Drawing.Size(36, 13)
        Me.labLayerMat.TabIndex = 34
        Me.labLayerMat.Text = "Layer:"
        '
        'labTLinBorMat
        '
        Me.labTLinBorMat.BackColor = System.Drawing.SystemColors.Control
        Me.labTLinBorMat.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTLinBorMat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labTLinBorMat.Location = New System.Drawing.Point(53, 121)
        Me.labTLinBorMat.Name = "labTLinBorMat"
        Me.labTLinBorMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTLinBorMat.Size = New System.Drawing.Size(159, 17)
        Me.labTLinBorMat.TabIndex = 31
        '
        'labTLinTxtMat
        '
        Me.labTLinTxtMat.BackColor = System.Drawing.SystemColors.Control
        Me.labTLinTxtMat.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTLinTxtMat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labTLinTxtMat.Location = New System.Drawing.Point(53, 121)
        Me.labTLinTxtMat.Name = "labTLinTxtMat"
        Me.labTLinTxtMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTLinTxtMat.Size = New System.Drawing.Size(159, 17)
        Me.labTLinTxtMat.TabIndex = 29
        '
        'labTLinCabMat
        '
        Me.labTLinCabMat.BackColor = System.Drawing.SystemColors.Control
        Me.labTLinCabMat.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTLinCabMat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.labTLinCabMat.Location = New System.Drawing.Point(53, 121)
        Me.labTLinCabMat.Name = "labTLinCabMat"
        Me.labTLinCabMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTLinCabMat.Size = New System.Drawing.Size(159, 17)
        Me.labTLinCabMat.TabIndex = 27
        '
        'labCorTitMat
        '
        Me.labCorTitMat.BackColor = System.Drawing.SystemColors.Control
        Me.labCorTitMat.Cursor = System.Windows.Forms.Cursors.Default
        Me.labCorTitMat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labCorTitMat.Location = New System.Drawing.Point(53, 139)
        Me.labCorTitMat.Name = "labCorTitMat"
        Me.labCorTitMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCorTitMat.Size = New System.Drawing.Size(73, 13)
        Me.labCorTitMat.TabIndex = 33
        '
        'labCorBorMat
        '
        Me.labCorBorMat.BackColor = System.Drawing.SystemColors.Control
        Me.labCorBorMat.Cursor = System.Windows.Forms.Cursors.Default
        Me.labCorBorMat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labCorBorMat.Location = New System.Drawing.Point(53, 139)
        Me.labCorBorMat.Name = "labCorBorMat"
        Me.labCorBorMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCorBorMat.Size = New System.Drawing.Size(73, 14)
        Me.labCorBorMat.TabIndex = 32
        '
        'labCorTxtMat
        '
        Me.labCorTxtMat.BackColor = System.Drawing.SystemColors.Control
        Me.labCorTxtMat.Cursor = System.Windows.Forms.Cursors.Default
        Me.labCorTxtMat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labCorTxtMat.Location = New System.Drawing.Point(53, 139)
        Me.labCorTxtMat.Name = "labCorTxtMat"
        Me.labCorTxtMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCorTxtMat.Size = New System.Drawing.Size(73, 14)
        Me.labCorTxtMat.TabIndex = 30
        '
        'labCorCabMat
        '
        Me.labCorCabMat.BackColor = System.Drawing.SystemColors.Control
        Me.labCorCabMat.Cursor = System.Windows.Forms.Cursors.Default
        Me.labCorCabMat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.labCorCabMat.Location = New System.Drawing.Point(53, 139)
        Me.labCorCabMat.Name = "labCorCabMat"
        Me.labCorCabMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCorCabMat.Size = New System.Drawing.Size(73, 14)
        Me.labCorCabMat.TabIndex = 28
        '
        'Frame14
        '
        Me.Frame14.BackColor = System.Drawing.SystemColors.Control
        Me.Frame14.Controls.Add(Me.txtFatorM)
        Me.Frame14.Controls.Add(Me.txtTituloMat)
        Me.Frame14.Controls.Add(Me.labFatorM)
        Me.Frame14.Controls.Add(Me.labTituloMat)
        Me.Frame14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame14.Location = New System.Drawing.Point(8, 7)
        Me.Frame14.Name = "Frame14"
        Me.Frame14.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame14.Size = New System.Drawing.Size(294, 42)
        Me.Frame14.TabIndex = 17
        Me.Frame14.TabStop = False
        Me.Frame14.Text = "Tabela"
        '
        'txtFatorM
        '
        Me.txtFatorM.AcceptsReturn = True
        Me.txtFatorM.BackColor = System.Drawing.SystemColors.Window
        Me.txtFatorM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFatorM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFatorM.Location = New System.Drawing.Point(248, 52)
        Me.txtFatorM.MaxLength = 0
        Me.txtFatorM.Name = "txtFatorM"
        Me.txtFatorM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFatorM.Size = New System.Drawing.Size(41, 22)
        Me.txtFatorM.TabIndex = 19
        Me.txtFatorM.Visible = False
        '
        'txtTituloMat
        '
        Me.txtTituloMat.AcceptsReturn = True
        Me.txtTituloMat.BackColor = System.Drawing.SystemColors.Window
        Me.txtTituloMat.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTituloMat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTituloMat.Location = New System.Drawing.Point(67, 13)
        Me.txtTituloMat.MaxLength = 0
        Me.txtTituloMat.Name = "txtTituloMat"
        Me.txtTituloMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTituloMat.Size = New System.Drawing.Size(222, 22)
        Me.txtTituloMat.TabIndex = 18
        '
        'labFatorM
        '
        Me.labFatorM.AutoSize = True
        Me.labFatorM.BackColor = System.Drawing.SystemColors.Control
        Me.labFatorM.Cursor = System.Windows.Forms.Cursors.Default
        Me.labFatorM.ForeColor = System.Drawing.Color.Black
        Me.labFatorM.Location = New System.Drawing.Point(9, 57)
        Me.labFatorM.Name = "labFatorM"
        Me.labFatorM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labFatorM.Size = New System.Drawing.Size(226, 13)
        Me.labFatorM.TabIndex = 21
        Me.labFatorM.Text = "Aumento da tabela em relação ao texto(%):"
        Me.labFatorM.Visible = False
        '
        'labTituloMat
        '
        Me.labTituloMat.AutoSize = True
        Me.labTituloMat.BackColor = System.Drawing.SystemColors.Control
        Me.labTituloMat.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTituloMat.ForeColor = System.Drawing.Color.Black
        Me.labTituloMat.Location = New System.Drawing.Point(9, 16)
        Me.labTituloMat.Name = "labTituloMat"
        Me.labTituloMat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTituloMat.Size = New System.Drawing.Size(39, 13)
        Me.labTituloMat.TabIndex = 20
        Me.labTituloMat.Text = "Título:"
        '
        '_SSTab1_TabPage7
        '
        Me._SSTab1_TabPage7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._SSTab1_TabPage7.Controls.Add(Me.Frame15)
        Me._SSTab1_TabPage7.Controls.Add(Me.Frame16)
        Me._SSTab1_TabPage7.Controls.Add(Me.Frame17)
        Me._SSTab1_TabPage7.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage7.Name = "_SSTab1_TabPage7"
        Me._SSTab1_TabPage7.Size = New System.Drawing.Size(816, 459)
        Me._SSTab1_TabPage7.TabIndex = 7
        Me._SSTab1_TabPage7.Text = "Unifilar"
        '
        'Frame15
        '
        Me.Frame15.BackColor = System.Drawing.SystemColors.Control
        Me.Frame15.Controls.Add(Me.cmdCorUnif)
        Me.Frame15.Controls.Add(Me.cmdTLinUnif)
        Me.Frame15.Controls.Add(Me.txtLayerUnif)
        Me.Frame15.Controls.Add(Me.Label19)
        Me.Frame15.Controls.Add(Me.Label18)
        Me.Frame15.Controls.Add(Me.Label17)
        Me.Frame15.Controls.Add(Me.Image8)
        Me.Frame15.Controls.Add(Me.labCorUnif)
        Me.Frame15.Controls.Add(Me.labLayerUnif)
        Me.Frame15.Controls.Add(Me.labTLinUnif)
        Me.Frame15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame15.Location = New System.Drawing.Point(304, 5)
        Me.Frame15.Name = "Frame15"
        Me.Frame15.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame15.Size = New System.Drawing.Size(505, 146)
        Me.Frame15.TabIndex = 12
        Me.Frame15.TabStop = False
        Me.Frame15.Text = "Visualização"
        '
        'cmdCorUnif
        '
        Me.cmdCorUnif.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCorUnif.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCorUnif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorUnif.Location = New System.Drawing.Point(242, 113)
        Me.cmdCorUnif.Name = "cmdCorUnif"
        Me.cmdCorUnif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCorUnif.Size = New System.Drawing.Size(97, 25)
        Me.cmdCorUnif.TabIndex = 153
        Me.cmdCorUnif.Text = "&Cor..."
        Me.cmdCorUnif.UseVisualStyleBackColor = False
        '
        'cmdTLinUnif
        '
        Me.cmdTLinUnif.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTLinUnif.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTLinUnif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTLinUnif.Location = New System.Drawing.Point(242, 81)
        Me.cmdTLinUnif.Name = "cmdTLinUnif"
        Me.cmdTLinUnif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTLinUnif.Size = New System.Drawing.Size(97, 25)
        Me.cmdTLinUnif.TabIndex = 152
        Me.cmdTLinUnif.Text = "&Tipo de Linha..."
        Me.cmdTLinUnif.UseVisualStyleBackColor = False
        '
        'txtLayerUnif
        '
        Me.txtLayerUnif.AcceptsReturn = True
        Me.txtLayerUnif.BackColor = System.Drawing.SystemColors.Window
        Me.txtLayerUnif.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayerUnif.Enabled = False
        Me.txtLayerUnif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLayerUnif.Location = New System.Drawing.Point(56, 24)
        Me.txtLayerUnif.MaxLength = 0
        Me.txtLayerUnif.Name = "txtLayerUnif"
        Me.txtLayerUnif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayerUnif.Size = New System.Drawing.Size(440, 22)
        Me.txtLayerUnif.TabIndex = 13
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(8, 120)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(31, 13)
        Me.Label19.TabIndex = 156
        Me.Label19.Text = "Cor :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(8, 93)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(41, 13)
        Me.Label18.TabIndex = 155
        Me.Label18.Text = "Linha :"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(11, 49)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(485, 24)
        Me.Label17.TabIndex = 154
        Me.Label17.Text = "Selecione o tipo de linha e a cor a ser utilizada na visualização do esquema unif" & _
            "ilar"
        '
        'Image8
        '
        Me.Image8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image8.Image = CType(resources.GetObject("Image8.Image"), System.Drawing.Image)
        Me.Image8.Location = New System.Drawing.Point(220, 113)
        Me.Image8.Name = "Image8"
        Me.Image8.Size = New System.Drawing.Size(16, 16)
        Me.Image8.TabIndex = 157
        Me.Image8.TabStop = False
        '
        'labCorUnif
        '
        Me.labCorUnif.BackColor = System.Drawing.SystemColors.Control
        Me.labCorUnif.Cursor = System.Windows.Forms.Cursors.Default
        Me.labCorUnif.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labCorUnif.Location = New System.Drawing.Point(53, 120)
        Me.labCorUnif.Name = "labCorUnif"
        Me.labCorUnif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCorUnif.Size = New System.Drawing.Size(129, 13)
        Me.labCorUnif.TabIndex = 16
        '
        'labLayerUnif
        '
        Me.labLayerUnif.AutoSize = True
        Me.labLayerUnif.BackColor = System.Drawing.Color.Transparent
        Me.labLayerUnif.Cursor = System.Windows.Forms.Cursors.Default
        Me.labLayerUnif.ForeColor = System.Drawing.Color.Black
        Me.labLayerUnif.Location = New System.Drawing.Point(8, 24)
        Me.labLayerUnif.Name = "labLayerUnif"
        Me.labLayerUnif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labLayerUnif.Size = New System.Drawing.Size(36, 13)
        Me.labLayerUnif.TabIndex = 15
        Me.labLayerUnif.Text = "Layer:"
        '
        'labTLinUnif
        '
        Me.labTLinUnif.BackColor = System.Drawing.SystemColors.Control
        Me.labTLinUnif.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTLinUnif.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labTLinUnif.Location = New System.Drawing.Point(53, 93)
        Me.labTLinUnif.Name = "labTLinUnif"
        Me.labTLinUnif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTLinUnif.Size = New System.Drawing.Size(137, 15)
        Me.labTLinUnif.TabIndex = 14
        '
        'Frame16
        '
        Me.Frame16.BackColor = System.Drawing.SystemColors.Control
        Me.Frame16.Controls.Add(Me.txtTituloUnif)
        Me.Frame16.Controls.Add(Me.labTituloUnif)
        Me.Frame16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame16.Location = New System.Drawing.Point(8, 7)
        Me.Frame16.Name = "Frame16"
        Me.Frame16.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame16.Size = New System.Drawing.Size(287, 57)
        Me.Frame16.TabIndex = 9
        Me.Frame16.TabStop = False
        Me.Frame16.Text = "Tabela"
        '
        'txtTituloUnif
        '
        Me.txtTituloUnif.AcceptsReturn = True
        Me.txtTituloUnif.BackColor = System.Drawing.SystemColors.Window
        Me.txtTituloUnif.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTituloUnif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTituloUnif.Location = New System.Drawing.Point(64, 20)
        Me.txtTituloUnif.MaxLength = 0
        Me.txtTituloUnif.Name = "txtTituloUnif"
        Me.txtTituloUnif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTituloUnif.Size = New System.Drawing.Size(217, 22)
        Me.txtTituloUnif.TabIndex = 10
        '
        'labTituloUnif
        '
        Me.labTituloUnif.AutoSize = True
        Me.labTituloUnif.BackColor = System.Drawing.SystemColors.Control
        Me.labTituloUnif.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTituloUnif.ForeColor = System.Drawing.Color.Black
        Me.labTituloUnif.Location = New System.Drawing.Point(16, 23)
        Me.labTituloUnif.Name = "labTituloUnif"
        Me.labTituloUnif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTituloUnif.Size = New System.Drawing.Size(39, 13)
        Me.labTituloUnif.TabIndex = 11
        Me.labTituloUnif.Text = "Título:"
        '
        'Frame17
        '
        Me.Frame17.BackColor = System.Drawing.SystemColors.Control
        Me.Frame17.Controls.Add(Me.opt270)
        Me.Frame17.Controls.Add(Me.opt90)
        Me.Frame17.Controls.Add(Me.opt180)
        Me.Frame17.Controls.Add(Me.opt0)
        Me.Frame17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame17.Location = New System.Drawing.Point(8, 69)
        Me.Frame17.Name = "Frame17"
        Me.Frame17.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame17.Size = New System.Drawing.Size(287, 82)
        Me.Frame17.TabIndex = 8
        Me.Frame17.TabStop = False
        Me.Frame17.Text = "Ângulo de inserção do Esquema Unifilar"
        '
        'opt270
        '
        Me.opt270.AutoSize = True
        Me.opt270.ForeColor = System.Drawing.Color.Black
        Me.opt270.Location = New System.Drawing.Point(168, 25)
        Me.opt270.Name = "opt270"
        Me.opt270.Size = New System.Drawing.Size(47, 17)
        Me.opt270.TabIndex = 188
        Me.opt270.TabStop = True
        Me.opt270.Text = "270°"
        Me.opt270.UseVisualStyleBackColor = True
        '
        'opt90
        '
        Me.opt90.AutoSize = True
        Me.opt90.ForeColor = System.Drawing.Color.Black
        Me.opt90.Location = New System.Drawing.Point(64, 24)
        Me.opt90.Name = "opt90"
        Me.opt90.Size = New System.Drawing.Size(41, 17)
        Me.opt90.TabIndex = 186
        Me.opt90.TabStop = True
        Me.opt90.Text = "90°"
        Me.opt90.UseVisualStyleBackColor = True
        '
        'opt180
        '
        Me.opt180.AutoSize = True
        Me.opt180.ForeColor = System.Drawing.Color.Black
        Me.opt180.Location = New System.Drawing.Point(114, 24)
        Me.opt180.Name = "opt180"
        Me.opt180.Size = New System.Drawing.Size(47, 17)
        Me.opt180.TabIndex = 187
        Me.opt180.TabStop = True
        Me.opt180.Text = "180°"
        Me.opt180.UseVisualStyleBackColor = True
        '
        'opt0
        '
        Me.opt0.AutoSize = True
        Me.opt0.ForeColor = System.Drawing.Color.Black
        Me.opt0.Location = New System.Drawing.Point(19, 24)
        Me.opt0.Name = "opt0"
        Me.opt0.Size = New System.Drawing.Size(35, 17)
        Me.opt0.TabIndex = 185
        Me.opt0.TabStop = True
        Me.opt0.Text = "0°"
        Me.opt0.UseVisualStyleBackColor = True
        '
        '_SSTab1_TabPage8
        '
        Me._SSTab1_TabPage8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._SSTab1_TabPage8.Controls.Add(Me.Frame18)
        Me._SSTab1_TabPage8.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage8.Name = "_SSTab1_TabPage8"
        Me._SSTab1_TabPage8.Size = New System.Drawing.Size(816, 459)
        Me._SSTab1_TabPage8.TabIndex = 8
        Me._SSTab1_TabPage8.Text = "Legenda"
        '
        'Frame18
        '
        Me.Frame18.BackColor = System.Drawing.SystemColors.Control
        Me.Frame18.Controls.Add(Me.cmdCorLeg)
        Me.Frame18.Controls.Add(Me.cmdTLinLeg)
        Me.Frame18.Controls.Add(Me.txtLayerLeg)
        Me.Frame18.Controls.Add(Me.Image9)
        Me.Frame18.Controls.Add(Me.Label22)
        Me.Frame18.Controls.Add(Me.Label21)
        Me.Frame18.Controls.Add(Me.Label20)
        Me.Frame18.Controls.Add(Me.labTLinLeg)
        Me.Frame18.Controls.Add(Me.labLayerLeg)
        Me.Frame18.Controls.Add(Me.labCorLeg)
        Me.Frame18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame18.Location = New System.Drawing.Point(8, 7)
        Me.Frame18.Name = "Frame18"
        Me.Frame18.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame18.Size = New System.Drawing.Size(800, 133)
        Me.Frame18.TabIndex = 3
        Me.Frame18.TabStop = False
        Me.Frame18.Text = "Visualização"
        '
        'cmdCorLeg
        '
        Me.cmdCorLeg.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCorLeg.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCorLeg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorLeg.Location = New System.Drawing.Point(265, 101)
        Me.cmdCorLeg.Name = "cmdCorLeg"
        Me.cmdCorLeg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCorLeg.Size = New System.Drawing.Size(106, 25)
        Me.cmdCorLeg.TabIndex = 158
        Me.cmdCorLeg.Text = "&Cor..."
        Me.cmdCorLeg.UseVisualStyleBackColor = False
        '
        'cmdTLinLeg
        '
        Me.cmdTLinLeg.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTLinLeg.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTLinLeg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTLinLeg.Location = New System.Drawing.Point(265, 69)
        Me.cmdTLinLeg.Name = "cmdTLinLeg"
        Me.cmdTLinLeg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTLinLeg.Size = New System.Drawing.Size(106, 25)
        Me.cmdTLinLeg.TabIndex = 157
        Me.cmdTLinLeg.Text = "&Tipo de Linha..."
        Me.cmdTLinLeg.UseVisualStyleBackColor = False
        '
        'txtLayerLeg
        '
        Me.txtLayerLeg.AcceptsReturn = True
        Me.txtLayerLeg.BackColor = System.Drawing.SystemColors.Window
        Me.txtLayerLeg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayerLeg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLayerLeg.Location = New System.Drawing.Point(51, 16)
        Me.txtLayerLeg.MaxLength = 0
        Me.txtLayerLeg.Name = "txtLayerLeg"
        Me.txtLayerLeg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayerLeg.Size = New System.Drawing.Size(739, 22)
        Me.txtLayerLeg.TabIndex = 4
        '
        'Image9
        '
        Me.Image9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image9.Image = CType(resources.GetObject("Image9.Image"), System.Drawing.Image)
        Me.Image9.Location = New System.Drawing.Point(243, 103)
        Me.Image9.Name = "Image9"
        Me.Image9.Size = New System.Drawing.Size(16, 16)
        Me.Image9.TabIndex = 159
        Me.Image9.TabStop = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(48, 39)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(592, 20)
        Me.Label22.TabIndex = 161
        Me.Label22.Text = "Selecione o tipo de linha e a cor a ser utilizada na visualização da legenda" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(48, 71)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(41, 13)
        Me.Label21.TabIndex = 160
        Me.Label21.Text = "Linha :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(48, 97)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(31, 13)
        Me.Label20.TabIndex = 159
        Me.Label20.Text = "Cor :"
        '
        'labTLinLeg
        '
        Me.labTLinLeg.BackColor = System.Drawing.SystemColors.Control
        Me.labTLinLeg.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTLinLeg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labTLinLeg.Location = New System.Drawing.Point(95, 71)
        Me.labTLinLeg.Name = "labTLinLeg"
        Me.labTLinLeg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTLinLeg.Size = New System.Drawing.Size(152, 14)
        Me.labTLinLeg.TabIndex = 7
        '
        'labLayerLeg
        '
        Me.labLayerLeg.AutoSize = True
        Me.labLayerLeg.BackColor = System.Drawing.SystemColors.Control
        Me.labLayerLeg.Cursor = System.Windows.Forms.Cursors.Default
        Me.labLayerLeg.ForeColor = System.Drawing.Color.Black
        Me.labLayerLeg.Location = New System.Drawing.Point(8, 16)
        Me.labLayerLeg.Name = "labLayerLeg"
        Me.labLayerLeg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labLayerLeg.Size = New System.Drawing.Size(36, 13)
        Me.labLayerLeg.TabIndex = 6
        Me.labLayerLeg.Text = "Layer:"
        '
        'labCorLeg
        '
        Me.labCorLeg.BackColor = System.Drawing.SystemColors.Control
        Me.labCorLeg.Cursor = System.Windows.Forms.Cursors.Default
        Me.labCorLeg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labCorLeg.Location = New System.Drawing.Point(95, 98)
        Me.labCorLeg.Name = "labCorLeg"
        Me.labCorLeg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCorLeg.Size = New System.Drawing.Size(139, 12)
        Me.labCorLeg.TabIndex = 5
        '
        '_SSTab1_TabPage9
        '
        Me._SSTab1_TabPage9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me._SSTab1_TabPage9.Controls.Add(Me.Frame22)
        Me._SSTab1_TabPage9.Controls.Add(Me.Frame21)
        Me._SSTab1_TabPage9.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage9.Name = "_SSTab1_TabPage9"
        Me._SSTab1_TabPage9.Size = New System.Drawing.Size(816, 459)
        Me._SSTab1_TabPage9.TabIndex = 9
        Me._SSTab1_TabPage9.Text = "Demanda"
        '
        'Frame22
        '
        Me.Frame22.BackColor = System.Drawing.SystemColors.Control
        Me.Frame22.Controls.Add(Me.optBordaCalcDemanda)
        Me.Frame22.Controls.Add(Me.optTextoCalcDemanda)
        Me.Frame22.Controls.Add(Me.optTituloCalcDemanda)
        Me.Frame22.Controls.Add(Me.cmdCorCalcDemanda)
        Me.Frame22.Controls.Add(Me.cmdTLinCalcDemanda)
        Me.Frame22.Controls.Add(Me.txtLayerBorCalcDemanda)
        Me.Frame22.Controls.Add(Me.txtLayerTitCalcDemanda)
        Me.Frame22.Controls.Add(Me.txtLayerTxtCalcDemanda)
        Me.Frame22.Controls.Add(Me.Label25)
        Me.Frame22.Controls.Add(Me.Label24)
        Me.Frame22.Controls.Add(Me.Label23)
        Me.Frame22.Controls.Add(Me.Image10)
        Me.Frame22.Controls.Add(Me.Label10)
        Me.Frame22.Controls.Add(Me.labCorTxtCalcDemanda)
        Me.Frame22.Controls.Add(Me.labTLinTxtCalcDemanda)
        Me.Frame22.Controls.Add(Me.labTLinBorCalcDemanda)
        Me.Frame22.Controls.Add(Me.labTLinTitCalcDemanda)
        Me.Frame22.Controls.Add(Me.labCorBorCalcDemanda)
        Me.Frame22.Controls.Add(Me.labCorTitCalcDemanda)
        Me.Frame22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame22.Location = New System.Drawing.Point(8, 7)
        Me.Frame22.Name = "Frame22"
        Me.Frame22.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame22.Size = New System.Drawing.Size(349, 161)
        Me.Frame22.TabIndex = 72
        Me.Frame22.TabStop = False
        Me.Frame22.Text = "Visualização"
        '
        'optBordaCalcDemanda
        '
        Me.optBordaCalcDemanda.AutoSize = True
        Me.optBordaCalcDemanda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optBordaCalcDemanda.Location = New System.Drawing.Point(185, 17)
        Me.optBordaCalcDemanda.Name = "optBordaCalcDemanda"
        Me.optBordaCalcDemanda.Size = New System.Drawing.Size(56, 17)
        Me.optBordaCalcDemanda.TabIndex = 190
        Me.optBordaCalcDemanda.TabStop = True
        Me.optBordaCalcDemanda.Text = "&Borda"
        Me.optBordaCalcDemanda.UseVisualStyleBackColor = True
        '
        'optTextoCalcDemanda
        '
        Me.optTextoCalcDemanda.AutoSize = True
        Me.optTextoCalcDemanda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optTextoCalcDemanda.Location = New System.Drawing.Point(127, 17)
        Me.optTextoCalcDemanda.Name = "optTextoCalcDemanda"
        Me.optTextoCalcDemanda.Size = New System.Drawing.Size(52, 17)
        Me.optTextoCalcDemanda.TabIndex = 189
        Me.optTextoCalcDemanda.TabStop = True
        Me.optTextoCalcDemanda.Text = "Te&xto"
        Me.optTextoCalcDemanda.UseVisualStyleBackColor = True
        '
        'optTituloCalcDemanda
        '
        Me.optTituloCalcDemanda.AutoSize = True
        Me.optTituloCalcDemanda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.optTituloCalcDemanda.Location = New System.Drawing.Point(67, 17)
        Me.optTituloCalcDemanda.Name = "optTituloCalcDemanda"
        Me.optTituloCalcDemanda.Size = New System.Drawing.Size(54, 17)
        Me.optTituloCalcDemanda.TabIndex = 188
        Me.optTituloCalcDemanda.TabStop = True
        Me.optTituloCalcDemanda.Text = "&Título"
        Me.optTituloCalcDemanda.UseVisualStyleBackColor = True
        '
        'cmdCorCalcDemanda
        '
        Me.cmdCorCalcDemanda.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCorCalcDemanda.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCorCalcDemanda.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorCalcDemanda.Location = New System.Drawing.Point(245, 127)
        Me.cmdCorCalcDemanda.Name = "cmdCorCalcDemanda"
        Me.cmdCorCalcDemanda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCorCalcDemanda.Size = New System.Drawing.Size(97, 25)
        Me.cmdCorCalcDemanda.TabIndex = 163
        Me.cmdCorCalcDemanda.Text = "&Cor..."
        Me.cmdCorCalcDemanda.UseVisualStyleBackColor = False
        '
        'cmdTLinCalcDemanda
        '
        Me.cmdTLinCalcDemanda.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTLinCalcDemanda.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTLinCalcDemanda.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTLinCalcDemanda.Location = New System.Drawing.Point(245, 95)
        Me.cmdTLinCalcDemanda.Name = "cmdTLinCalcDemanda"
        Me.cmdTLinCalcDemanda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTLinCalcDemanda.Size = New System.Drawing.Size(97, 25)
        Me.cmdTLinCalcDemanda.TabIndex = 162
        Me.cmdTLinCalcDemanda.Text = "&Tipo de Linha..."
        Me.cmdTLinCalcDemanda.UseVisualStyleBackColor = False
        '
        'txtLayerBorCalcDemanda
        '
        Me.txtLayerBorCalcDemanda.AcceptsReturn = True
        Me.txtLayerBorCalcDemanda.BackColor = System.Drawing.SystemColors.Window
        Me.txtLayerBorCalcDemanda.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayerBorCalcDemanda.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLayerBorCalcDemanda.Location = New System.Drawing.Point(67, 40)
        Me.txtLayerBorCalcDemanda.MaxLength = 0
        Me.txtLayerBorCalcDemanda.Name = "txtLayerBorCalcDemanda"
        Me.txtLayerBorCalcDemanda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayerBorCalcDemanda.Size = New System.Drawing.Size(275, 22)
        Me.txtLayerBorCalcDemanda.TabIndex = 75
        '
        'txtLayerTitCalcDemanda
        '
        Me.txtLayerTitCalcDemanda.AcceptsReturn = True
        Me.txtLayerTitCalcDemanda.BackColor = System.Drawing.SystemColors.Window
        Me.txtLayerTitCalcDemanda.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayerTitCalcDemanda.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLayerTitCalcDemanda.Location = New System.Drawing.Point(67, 40)
        Me.txtLayerTitCalcDemanda.MaxLength = 0
        Me.txtLayerTitCalcDemanda.Name = "txtLayerTitCalcDemanda"
        Me.txtLayerTitCalcDemanda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayerTitCalcDemanda.Size = New System.Drawing.Size(275, 22)
        Me.txtLayerTitCalcDemanda.TabIndex = 74
        '
        'txtLayerTxtCalcDemanda
        '
        Me.txtLayerTxtCalcDemanda.AcceptsReturn = True
        Me.txtLayerTxtCalcDemanda.BackColor = System.Drawing.SystemColors.Window
        Me.txtLayerTxtCalcDemanda.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayerTxtCalcDemanda.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLayerTxtCalcDemanda.Location = New System.Drawing.Point(67, 40)
        Me.txtLayerTxtCalcDemanda.MaxLength = 0
        Me.txtLayerTxtCalcDemanda.Name = "txtLayerTxtCalcDemanda"
        Me.txtLayerTxtCalcDemanda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayerTxtCalcDemanda.Size = New System.Drawing.Size(275, 22)
        Me.txtLayerTxtCalcDemanda.TabIndex = 73
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(8, 136)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(31, 13)
        Me.Label25.TabIndex = 166
        Me.Label25.Text = "Cor :"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(8, 113)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(41, 13)
        Me.Label24.TabIndex = 165
        Me.Label24.Text = "Linha :"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(9, 65)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(333, 30)
        Me.Label23.TabIndex = 164
        Me.Label23.Text = "Selecione o tipo de linha e a cor a ser utilizada na visualização do quadro de de" & _
            "mandas"
        '
        'Image10
        '
        Me.Image10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image10.Image = CType(resources.GetObject("Image10.Image"), System.Drawing.Image)
        Me.Image10.Location = New System.Drawing.Point(223, 127)
        Me.Image10.Name = "Image10"
        Me.Image10.Size = New System.Drawing.Size(16, 16)
        Me.Image10.TabIndex = 187
        Me.Image10.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(6, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(36, 13)
        Me.Label10.TabIndex = 82
        Me.Label10.Text = "Layer:"
        '
        'labCorTxtCalcDemanda
        '
        Me.labCorTxtCalcDemanda.BackColor = System.Drawing.SystemColors.Control
        Me.labCorTxtCalcDemanda.Cursor = System.Windows.Forms.Cursors.Default
        Me.labCorTxtCalcDemanda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labCorTxtCalcDemanda.Location = New System.Drawing.Point(54, 136)
        Me.labCorTxtCalcDemanda.Name = "labCorTxtCalcDemanda"
        Me.labCorTxtCalcDemanda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCorTxtCalcDemanda.Size = New System.Drawing.Size(129, 14)
        Me.labCorTxtCalcDemanda.TabIndex = 76
        '
        'labTLinTxtCalcDemanda
        '
        Me.labTLinTxtCalcDemanda.BackColor = System.Drawing.SystemColors.Control
        Me.labTLinTxtCalcDemanda.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTLinTxtCalcDemanda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labTLinTxtCalcDemanda.Location = New System.Drawing.Point(54, 113)
        Me.labTLinTxtCalcDemanda.Name = "labTLinTxtCalcDemanda"
        Me.labTLinTxtCalcDemanda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTLinTxtCalcDemanda.Size = New System.Drawing.Size(125, 17)
        Me.labTLinTxtCalcDemanda.TabIndex = 77
        '
        'labTLinBorCalcDemanda
        '
        Me.labTLinBorCalcDemanda.BackColor = System.Drawing.SystemColors.Control
        Me.labTLinBorCalcDemanda.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTLinBorCalcDemanda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labTLinBorCalcDemanda.Location = New System.Drawing.Point(54, 120)
        Me.labTLinBorCalcDemanda.Name = "labTLinBorCalcDemanda"
        Me.labTLinBorCalcDemanda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTLinBorCalcDemanda.Size = New System.Drawing.Size(125, 17)
        Me.labTLinBorCalcDemanda.TabIndex = 81
        '
        'labTLinTitCalcDemanda
        '
        Me.labTLinTitCalcDemanda.BackColor = System.Drawing.SystemColors.Control
        Me.labTLinTitCalcDemanda.Cursor = System.Windows.Forms.Cursors.Default
        Me.labTLinTitCalcDemanda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labTLinTitCalcDemanda.Location = New System.Drawing.Point(54, 120)
        Me.labTLinTitCalcDemanda.Name = "labTLinTitCalcDemanda"
        Me.labTLinTitCalcDemanda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labTLinTitCalcDemanda.Size = New System.Drawing.Size(125, 17)
        Me.labTLinTitCalcDemanda.TabIndex = 79
        '
        'labCorBorCalcDemanda
        '
        Me.labCorBorCalcDemanda.BackColor = System.Drawing.SystemColors.Control
        Me.labCorBorCalcDemanda.Cursor = System.Windows.Forms.Cursors.Default
        Me.labCorBorCalcDemanda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labCorBorCalcDemanda.Location = New System.Drawing.Point(54, 139)
        Me.labCorBorCalcDemanda.Name = "labCorBorCalcDemanda"
        Me.labCorBorCalcDemanda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCorBorCalcDemanda.Size = New System.Drawing.Size(129, 14)
        Me.labCorBorCalcDemanda.TabIndex = 80
        '
        'labCorTitCalcDemanda
        '
        Me.labCorTitCalcDemanda.BackColor = System.Drawing.SystemColors.Control
        Me.labCorTitCalcDemanda.Cursor = System.Windows.Forms.Cursors.Default
        Me.labCorTitCalcDemanda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labCorTitCalcDemanda.Location = New System.Drawing.Point(54, 139)
        Me.labCorTitCalcDemanda.Name = "labCorTitCalcDemanda"
        Me.labCorTitCalcDemanda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCorTitCalcDemanda.Size = New System.Drawing.Size(129, 14)
        Me.labCorTitCalcDemanda.TabIndex = 78
        '
        'Frame21
        '
        Me.Frame21.BackColor = System.Drawing.SystemColors.Control
        Me.Frame21.Controls.Add(Me.txtTituloCalcDemanda)
        Me.Frame21.Controls.Add(Me.Label2)
        Me.Frame21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame21.Location = New System.Drawing.Point(363, 7)
        Me.Frame21.Name = "Frame21"
        Me.Frame21.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame21.Size = New System.Drawing.Size(444, 49)
        Me.Frame21.TabIndex = 69
        Me.Frame21.TabStop = False
        Me.Frame21.Text = "Tabela"
        '
        'txtTituloCalcDemanda
        '
        Me.txtTituloCalcDemanda.AcceptsReturn = True
        Me.txtTituloCalcDemanda.BackColor = System.Drawing.SystemColors.Window
        Me.txtTituloCalcDemanda.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTituloCalcDemanda.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTituloCalcDemanda.Location = New System.Drawing.Point(48, 16)
        Me.txtTituloCalcDemanda.MaxLength = 0
        Me.txtTituloCalcDemanda.Name = "txtTituloCalcDemanda"
        Me.txtTituloCalcDemanda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTituloCalcDemanda.Size = New System.Drawing.Size(382, 22)
        Me.txtTituloCalcDemanda.TabIndex = 70
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 71
        Me.Label2.Text = "Título:"
        '
        '_SSTab1_TabPage11
        '
        Me._SSTab1_TabPage11.Controls.Add(Me.ChkCurvaTub)
        Me._SSTab1_TabPage11.Controls.Add(Me.Label31)
        Me._SSTab1_TabPage11.Controls.Add(Me.ChkFiled)
        Me._SSTab1_TabPage11.Controls.Add(Me.lblTitTub)
        Me._SSTab1_TabPage11.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage11.Name = "_SSTab1_TabPage11"
        Me._SSTab1_TabPage11.Size = New System.Drawing.Size(816, 459)
        Me._SSTab1_TabPage11.TabIndex = 11
        Me._SSTab1_TabPage11.Text = "Tubulações"
        Me._SSTab1_TabPage11.UseVisualStyleBackColor = True
        '
        'ChkCurvaTub
        '
        Me.ChkCurvaTub.Location = New System.Drawing.Point(11, 69)
        Me.ChkCurvaTub.Name = "ChkCurvaTub"
        Me.ChkCurvaTub.Size = New System.Drawing.Size(652, 16)
        Me.ChkCurvaTub.TabIndex = 3
        Me.ChkCurvaTub.Text = "Ajustar automaticamente as curvas das tubulações, arredondando os lados das mesmas" & _
            "..."
        Me.ChkCurvaTub.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(9, 436)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(801, 15)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "(*) Em casos de objetos fora do padrão de desenho ou distantes da parede, alguns " & _
            "ajustes poderão ser executados na hora da inserção da tubulação..."
        '
        'ChkFiled
        '
        Me.ChkFiled.Location = New System.Drawing.Point(11, 29)
        Me.ChkFiled.Name = "ChkFiled"
        Me.ChkFiled.Size = New System.Drawing.Size(802, 35)
        Me.ChkFiled.TabIndex = 1
        Me.ChkFiled.Text = resources.GetString("ChkFiled.Text")
        Me.ChkFiled.UseVisualStyleBackColor = True
        '
        'lblTitTub
        '
        Me.lblTitTub.AutoSize = True
        Me.lblTitTub.Location = New System.Drawing.Point(8, 8)
        Me.lblTitTub.Name = "lblTitTub"
        Me.lblTitTub.Size = New System.Drawing.Size(385, 13)
        Me.lblTitTub.TabIndex = 0
        Me.lblTitTub.Text = "Configurações relacionados ao desenho e configurações de tubulações..."
        '
        '_SSTab1_TabPage12
        '
        Me._SSTab1_TabPage12.Controls.Add(Me.chkOnline)
        Me._SSTab1_TabPage12.Controls.Add(Me.Label37)
        Me._SSTab1_TabPage12.Controls.Add(Me.txtProfPower)
        Me._SSTab1_TabPage12.Controls.Add(Me.txtProfCad)
        Me._SSTab1_TabPage12.Controls.Add(Me.chkProf)
        Me._SSTab1_TabPage12.Controls.Add(Me.Label36)
        Me._SSTab1_TabPage12.Controls.Add(Me.Label35)
        Me._SSTab1_TabPage12.Controls.Add(Me.Label34)
        Me._SSTab1_TabPage12.Controls.Add(Me.Label33)
        Me._SSTab1_TabPage12.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage12.Name = "_SSTab1_TabPage12"
        Me._SSTab1_TabPage12.Size = New System.Drawing.Size(816, 459)
        Me._SSTab1_TabPage12.TabIndex = 12
        Me._SSTab1_TabPage12.Text = "Inicialização e padrões"
        Me._SSTab1_TabPage12.UseVisualStyleBackColor = True
        '
        'chkOnline
        '
        Me.chkOnline.AutoSize = True
        Me.chkOnline.Location = New System.Drawing.Point(38, 197)
        Me.chkOnline.Name = "chkOnline"
        Me.chkOnline.Size = New System.Drawing.Size(302, 17)
        Me.chkOnline.TabIndex = 144
        Me.chkOnline.Text = "Ativar verificação automática para atualizações Online"
        Me.chkOnline.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(9, 174)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(190, 17)
        Me.Label37.TabIndex = 143
        Me.Label37.Text = "Atualizações Online : "
        '
        'txtProfPower
        '
        Me.txtProfPower.AcceptsReturn = True
        Me.txtProfPower.BackColor = System.Drawing.SystemColors.Window
        Me.txtProfPower.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProfPower.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProfPower.Location = New System.Drawing.Point(244, 94)
        Me.txtProfPower.MaxLength = 0
        Me.txtProfPower.Name = "txtProfPower"
        Me.txtProfPower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtProfPower.Size = New System.Drawing.Size(158, 22)
        Me.txtProfPower.TabIndex = 141
        '
        'txtProfCad
        '
        Me.txtProfCad.AcceptsReturn = True
        Me.txtProfCad.BackColor = System.Drawing.SystemColors.Window
        Me.txtProfCad.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtProfCad.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtProfCad.Location = New System.Drawing.Point(244, 66)
        Me.txtProfCad.MaxLength = 0
        Me.txtProfCad.Name = "txtProfCad"
        Me.txtProfCad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtProfCad.Size = New System.Drawing.Size(158, 22)
        Me.txtProfCad.TabIndex = 140
        '
        'chkProf
        '
        Me.chkProf.AutoSize = True
        Me.chkProf.Location = New System.Drawing.Point(38, 130)
        Me.chkProf.Name = "chkProf"
        Me.chkProf.Size = New System.Drawing.Size(193, 17)
        Me.chkProf.TabIndex = 139
        Me.chkProf.Text = "Ativar personalização de profiles"
        Me.chkProf.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(35, 96)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(190, 17)
        Me.Label36.TabIndex = 138
        Me.Label36.Text = "Profile personalizado Autopower : "
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(35, 69)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(190, 17)
        Me.Label35.TabIndex = 137
        Me.Label35.Text = "Profile padrão do CAD : "
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(9, 46)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(190, 17)
        Me.Label34.TabIndex = 136
        Me.Label34.Text = "Profiles : "
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(9, 7)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(792, 30)
        Me.Label33.TabIndex = 135
        Me.Label33.Text = "Inicialização de projetos, desenhos e da aplicação. Configure de acordo com as su" & _
            "as preferências. Em caso de dúvidas, entre em contato com nosso departamento de " & _
            "suporte técnico..."
        '
        '_SSTab1_TabPage13
        '
        Me._SSTab1_TabPage13.Controls.Add(Me.chkformat)
        Me._SSTab1_TabPage13.Controls.Add(Me.cboTypeTable)
        Me._SSTab1_TabPage13.Controls.Add(Me.Label46)
        Me._SSTab1_TabPage13.Controls.Add(Me.Label45)
        Me._SSTab1_TabPage13.Controls.Add(Me.pnlValueTable)
        Me._SSTab1_TabPage13.Controls.Add(Me.pnlColorTable)
        Me._SSTab1_TabPage13.Controls.Add(Me.rdoLayout4)
        Me._SSTab1_TabPage13.Controls.Add(Me.rdoLayout1)
        Me._SSTab1_TabPage13.Controls.Add(Me.Label41)
        Me._SSTab1_TabPage13.Controls.Add(Me.PicLayout4)
        Me._SSTab1_TabPage13.Controls.Add(Me.PicLayout1)
        Me._SSTab1_TabPage13.Controls.Add(Me.lstLayout)
        Me._SSTab1_TabPage13.Controls.Add(Me.Label38)
        Me._SSTab1_TabPage13.Controls.Add(Me.lblCampoTabela)
        Me._SSTab1_TabPage13.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage13.Name = "_SSTab1_TabPage13"
        Me._SSTab1_TabPage13.Size = New System.Drawing.Size(816, 459)
        Me._SSTab1_TabPage13.TabIndex = 13
        Me._SSTab1_TabPage13.Text = "Tabelas - Impressão"
        Me._SSTab1_TabPage13.UseVisualStyleBackColor = True
        '
        'chkformat
        '
        Me.chkformat.AutoSize = True
        Me.chkformat.Location = New System.Drawing.Point(12, 407)
        Me.chkformat.Name = "chkformat"
        Me.chkformat.Size = New System.Drawing.Size(293, 17)
        Me.chkformat.TabIndex = 190
        Me.chkformat.Text = "Utilizar padrão de escalas na impressão de tabelas..."
        Me.chkformat.UseVisualStyleBackColor = True
        '
        'cboTypeTable
        '
        Me.cboTypeTable.FormattingEnabled = True
        Me.cboTypeTable.Items.AddRange(New Object() {"Tabela simplificada (Exemplo de aplicação: Memorial luminotécnico)", "Tabela completa (exemplo de aplicação: Quadro de Cargas)"})
        Me.cboTypeTable.Location = New System.Drawing.Point(374, 75)
        Me.cboTypeTable.Name = "cboTypeTable"
        Me.cboTypeTable.Size = New System.Drawing.Size(428, 21)
        Me.cboTypeTable.TabIndex = 189
        Me.cboTypeTable.Text = "Tabela completa (exemplo de aplicação: Quadro de Cargas)"
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.SystemColors.Control
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(371, 57)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(190, 17)
        Me.Label46.TabIndex = 188
        Me.Label46.Text = "Tabelas utilizadas no Software:"
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.SystemColors.Control
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(368, 297)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(442, 120)
        Me.Label45.TabIndex = 185
        Me.Label45.Text = resources.GetString("Label45.Text")
        '
        'pnlValueTable
        '
        Me.pnlValueTable.Controls.Add(Me.txtValueFieldTable)
        Me.pnlValueTable.Controls.Add(Me.Label43)
        Me.pnlValueTable.Location = New System.Drawing.Point(12, 307)
        Me.pnlValueTable.Name = "pnlValueTable"
        Me.pnlValueTable.Size = New System.Drawing.Size(351, 31)
        Me.pnlValueTable.TabIndex = 180
        '
        'txtValueFieldTable
        '
        Me.txtValueFieldTable.Location = New System.Drawing.Point(141, 5)
        Me.txtValueFieldTable.Name = "txtValueFieldTable"
        Me.txtValueFieldTable.Size = New System.Drawing.Size(207, 22)
        Me.txtValueFieldTable.TabIndex = 178
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.SystemColors.Control
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(3, 8)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(132, 17)
        Me.Label43.TabIndex = 177
        Me.Label43.Text = "Valor da propriedade: "
        '
        'pnlColorTable
        '
        Me.pnlColorTable.Controls.Add(Me.chkColorTransp)
        Me.pnlColorTable.Controls.Add(Me.btnSelCorTabela)
        Me.pnlColorTable.Controls.Add(Me.Label40)
        Me.pnlColorTable.Controls.Add(Me.txtCorTabela)
        Me.pnlColorTable.Location = New System.Drawing.Point(12, 341)
        Me.pnlColorTable.Name = "pnlColorTable"
        Me.pnlColorTable.Size = New System.Drawing.Size(351, 51)
        Me.pnlColorTable.TabIndex = 179
        '
        'chkColorTransp
        '
        Me.chkColorTransp.AutoSize = True
        Me.chkColorTransp.Location = New System.Drawing.Point(5, 27)
        Me.chkColorTransp.Name = "chkColorTransp"
        Me.chkColorTransp.Size = New System.Drawing.Size(93, 17)
        Me.chkColorTransp.TabIndex = 174
        Me.chkColorTransp.Text = "Transparente"
        Me.chkColorTransp.UseVisualStyleBackColor = True
        '
        'btnSelCorTabela
        '
        Me.btnSelCorTabela.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelCorTabela.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSelCorTabela.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSelCorTabela.Location = New System.Drawing.Point(188, 5)
        Me.btnSelCorTabela.Name = "btnSelCorTabela"
        Me.btnSelCorTabela.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSelCorTabela.Size = New System.Drawing.Size(50, 22)
        Me.btnSelCorTabela.TabIndex = 170
        Me.btnSelCorTabela.Text = "Cores"
        Me.btnSelCorTabela.UseVisualStyleBackColor = False
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(3, 6)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(100, 17)
        Me.Label40.TabIndex = 172
        Me.Label40.Text = "Cor selecionada : "
        '
        'txtCorTabela
        '
        Me.txtCorTabela.AcceptsReturn = True
        Me.txtCorTabela.BackColor = System.Drawing.SystemColors.Window
        Me.txtCorTabela.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCorTabela.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCorTabela.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCorTabela.Location = New System.Drawing.Point(141, 6)
        Me.txtCorTabela.MaxLength = 0
        Me.txtCorTabela.Name = "txtCorTabela"
        Me.txtCorTabela.ReadOnly = True
        Me.txtCorTabela.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCorTabela.Size = New System.Drawing.Size(33, 15)
        Me.txtCorTabela.TabIndex = 173
        Me.txtCorTabela.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rdoLayout4
        '
        Me.rdoLayout4.AutoSize = True
        Me.rdoLayout4.Checked = True
        Me.rdoLayout4.Location = New System.Drawing.Point(373, 3)
        Me.rdoLayout4.Name = "rdoLayout4"
        Me.rdoLayout4.Size = New System.Drawing.Size(215, 17)
        Me.rdoLayout4.TabIndex = 176
        Me.rdoLayout4.TabStop = True
        Me.rdoLayout4.Text = "Formato de tabela completa (Células)"
        Me.rdoLayout4.UseVisualStyleBackColor = True
        Me.rdoLayout4.Visible = False
        '
        'rdoLayout1
        '
        Me.rdoLayout1.AutoSize = True
        Me.rdoLayout1.Location = New System.Drawing.Point(594, 3)
        Me.rdoLayout1.Name = "rdoLayout1"
        Me.rdoLayout1.Size = New System.Drawing.Size(160, 17)
        Me.rdoLayout1.TabIndex = 175
        Me.rdoLayout1.TabStop = True
        Me.rdoLayout1.Text = "Formato de tabela simples"
        Me.rdoLayout1.UseVisualStyleBackColor = True
        Me.rdoLayout1.Visible = False
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.SystemColors.Control
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(9, 19)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(800, 36)
        Me.Label41.TabIndex = 174
        Me.Label41.Text = resources.GetString("Label41.Text")
        '
        'PicLayout4
        '
        Me.PicLayout4.BackColor = System.Drawing.Color.Black
        Me.PicLayout4.Image = My.Resources.Resources.Layout4
        Me.PicLayout4.Location = New System.Drawing.Point(467, 113)
        Me.PicLayout4.Name = "PicLayout4"
        Me.PicLayout4.Size = New System.Drawing.Size(253, 166)
        Me.PicLayout4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLayout4.TabIndex = 182
        Me.PicLayout4.TabStop = False
        '
        'PicLayout1
        '
        Me.PicLayout1.BackColor = System.Drawing.Color.Black
        Me.PicLayout1.Enabled = False
        Me.PicLayout1.Image = My.Resources.Resources.Layout1
        Me.PicLayout1.Location = New System.Drawing.Point(467, 113)
        Me.PicLayout1.Name = "PicLayout1"
        Me.PicLayout1.Size = New System.Drawing.Size(253, 164)
        Me.PicLayout1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicLayout1.TabIndex = 181
        Me.PicLayout1.TabStop = False
        '
        'lstLayout
        '
        Me.lstLayout.FormattingEnabled = True
        Me.lstLayout.Location = New System.Drawing.Point(12, 58)
        Me.lstLayout.Name = "lstLayout"
        Me.lstLayout.Size = New System.Drawing.Size(351, 212)
        Me.lstLayout.TabIndex = 146
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(9, 3)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(190, 17)
        Me.Label38.TabIndex = 145
        Me.Label38.Text = "Tabelas (Impressão no DWG) :"
        '
        'lblCampoTabela
        '
        Me.lblCampoTabela.BackColor = System.Drawing.SystemColors.Control
        Me.lblCampoTabela.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCampoTabela.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCampoTabela.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCampoTabela.Location = New System.Drawing.Point(13, 290)
        Me.lblCampoTabela.Name = "lblCampoTabela"
        Me.lblCampoTabela.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCampoTabela.Size = New System.Drawing.Size(350, 14)
        Me.lblCampoTabela.TabIndex = 171
        Me.lblCampoTabela.Text = "-"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.Command6)
        Me.Frame6.Controls.Add(Me.Label16)
        Me.Frame6.Controls.Add(Me.Image5)
        Me.Frame6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame6.Location = New System.Drawing.Point(877, 499)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(354, 57)
        Me.Frame6.TabIndex = 141
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Configuração dos layers"
        Me.Frame6.Visible = False
        '
        'Command6
        '
        Me.Command6.BackColor = System.Drawing.SystemColors.Control
        Me.Command6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command6.Location = New System.Drawing.Point(239, 18)
        Me.Command6.Name = "Command6"
        Me.Command6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command6.Size = New System.Drawing.Size(97, 25)
        Me.Command6.TabIndex = 142
        Me.Command6.Text = "T&omadas"
        Me.Command6.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(48, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(185, 33)
        Me.Label16.TabIndex = 143
        Me.Label16.Text = "Configurações das tomadas do sistema"
        '
        'Image5
        '
        Me.Image5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image5.Image = CType(resources.GetObject("Image5.Image"), System.Drawing.Image)
        Me.Image5.Location = New System.Drawing.Point(8, 16)
        Me.Image5.Name = "Image5"
        Me.Image5.Size = New System.Drawing.Size(32, 32)
        Me.Image5.TabIndex = 144
        Me.Image5.TabStop = False
        '
        'dlgHelpFont
        '
        Me.dlgHelpFont.Color = System.Drawing.SystemColors.ControlText
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelar.Location = New System.Drawing.Point(751, 7)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelar.Size = New System.Drawing.Size(81, 25)
        Me.cmdCancelar.TabIndex = 170
        Me.cmdCancelar.Text = "Sair"
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(663, 7)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(81, 25)
        Me.cmdOk.TabIndex = 169
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(8, 7)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(81, 25)
        Me.cmdHelp.TabIndex = 171
        Me.cmdHelp.Text = "&Ajudar"
        Me.cmdHelp.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(47, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(785, 48)
        Me.Label4.TabIndex = 172
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.pnlUpdate)
        Me.Panel1.Controls.Add(Me.cmdOk)
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.cmdHelp)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 593)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(839, 40)
        Me.Panel1.TabIndex = 173
        '
        'pnlUpdate
        '
        Me.pnlUpdate.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlUpdate.Controls.Add(Me.Label39)
        Me.pnlUpdate.Location = New System.Drawing.Point(113, 10)
        Me.pnlUpdate.Name = "pnlUpdate"
        Me.pnlUpdate.Size = New System.Drawing.Size(532, 19)
        Me.pnlUpdate.TabIndex = 174
        Me.pnlUpdate.Visible = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.LightSlateGray
        Me.Label39.ForeColor = System.Drawing.Color.White
        Me.Label39.Location = New System.Drawing.Point(2, 1)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(528, 17)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "Aguarde enquanto a aplicação atualiza os dados informados..."
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(10, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 168
        Me.PictureBox1.TabStop = False
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(839, 633)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.SSTab1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfig"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parâmetros de Configuração"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.Frame19.ResumeLayout(False)
        Me.Frame19.PerformLayout()
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me._SSTab1_TabPage5.ResumeLayout(False)
        Me.pnlDisjuntor.ResumeLayout(False)
        Me.pnlDisjuntor.PerformLayout()
        Me.Frame12.ResumeLayout(False)
        Me.Frame12.PerformLayout()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame24.ResumeLayout(False)
        Me.Frame24.PerformLayout()
        Me.Frame25.ResumeLayout(False)
        Me.Frame11.ResumeLayout(False)
        Me.Frame11.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        CType(Me.Image6, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SSTab1_TabPage6.ResumeLayout(False)
        Me.Frame26.ResumeLayout(False)
        Me.Frame26.PerformLayout()
        Me.Frame20.ResumeLayout(False)
        Me.Frame20.PerformLayout()
        Me.Frame13.ResumeLayout(False)
        Me.Frame13.PerformLayout()
        CType(Me.Image7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame14.ResumeLayout(False)
        Me.Frame14.PerformLayout()
        Me._SSTab1_TabPage7.ResumeLayout(False)
        Me.Frame15.ResumeLayout(False)
        Me.Frame15.PerformLayout()
        CType(Me.Image8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame16.ResumeLayout(False)
        Me.Frame16.PerformLayout()
        Me.Frame17.ResumeLayout(False)
        Me.Frame17.PerformLayout()
        Me._SSTab1_TabPage8.ResumeLayout(False)
        Me.Frame18.ResumeLayout(False)
        Me.Frame18.PerformLayout()
        CType(Me.Image9, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SSTab1_TabPage9.ResumeLayout(False)
        Me.Frame22.ResumeLayout(False)
        Me.Frame22.PerformLayout()
        CType(Me.Image10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame21.ResumeLayout(False)
        Me.Frame21.PerformLayout()
        Me._SSTab1_TabPage11.ResumeLayout(False)
        Me._SSTab1_TabPage11.PerformLayout()
        Me._SSTab1_TabPage12.ResumeLayout(False)
        Me._SSTab1_TabPage12.PerformLayout()
        Me._SSTab1_TabPage13.ResumeLayout(False)
        Me._SSTab1_TabPage13.PerformLayout()
        Me.pnlValueTable.ResumeLayout(False)
        Me.pnlValueTable.PerformLayout()
        Me.pnlColorTable.ResumeLayout(False)
        Me.pnlColorTable.PerformLayout()
        CType(Me.PicLayout4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLayout1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame6.ResumeLayout(False)
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.pnlUpdate.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
