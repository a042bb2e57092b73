Partial Friend Class frmParaRaio
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParaRaio))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.txtDistC_PredioCom = New System.Windows.Forms.TextBox
		Me.txtDistC = New System.Windows.Forms.TextBox
		Me.txtAlt = New System.Windows.Forms.TextBox
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me.picPerfil = New System.Windows.Forms.Panel
		Me.txtDist_Obj = New System.Windows.Forms.TextBox
		Me.txtAltura1_Perfil = New System.Windows.Forms.TextBox
		Me.txtAltura2_Perfil = New System.Windows.Forms.TextBox
		Me.Label93 = New System.Windows.Forms.Label
		Me.Label92 = New System.Windows.Forms.Label
		Me.Label91 = New System.Windows.Forms.Label
		Me.Label89 = New System.Windows.Forms.Label
		Me.Label88 = New System.Windows.Forms.Label
		Me.Label87 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.lblObsTipo = New System.Windows.Forms.Label
		Me.txtTPlano = New System.Windows.Forms.ComboBox
		Me.cboNivel = New System.Windows.Forms.ComboBox
		Me.cboPlano = New System.Windows.Forms.ComboBox
		Me.txtLarg = New System.Windows.Forms.TextBox
		Me.txtComp = New System.Windows.Forms.TextBox
		Me.TXTnIVEL = New System.Windows.Forms.TextBox
		Me.txtCodPlano = New System.Windows.Forms.TextBox
		Me.Label64 = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.Label68 = New System.Windows.Forms.Label
		Me.Label70 = New System.Windows.Forms.Label
		Me.Label90 = New System.Windows.Forms.Label
		Me.Label69 = New System.Windows.Forms.Label
		Me.Label67 = New System.Windows.Forms.Label
		Me.Label38 = New System.Windows.Forms.Label
		Me.Label36 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.txtCodTPlano = New System.Windows.Forms.TextBox
		Me.picAreaIsolada = New System.Windows.Forms.Panel
		Me.txtY_Area = New System.Windows.Forms.TextBox
		Me.txtX_Area = New System.Windows.Forms.TextBox
		Me.Label86 = New System.Windows.Forms.Label
		Me.Label85 = New System.Windows.Forms.Label
		Me.Label84 = New System.Windows.Forms.Label
		Me.Label83 = New System.Windows.Forms.Label
		Me.Label82 = New System.Windows.Forms.Label
		Me.Picture1 = New System.Windows.Forms.Panel
		Me.txtY_CCaixa = New System.Windows.Forms.TextBox
		Me.txtX_CCaixa = New System.Windows.Forms.TextBox
		Me.txtAlt_CCaixa = New System.Windows.Forms.TextBox
		Me.Label99 = New System.Windows.Forms.Label
		Me.Label98 = New System.Windows.Forms.Label
		Me.Label97 = New System.Windows.Forms.Label
		Me.Label96 = New System.Windows.Forms.Label
		Me._Label11_11 = New System.Windows.Forms.Label
		Me.Label95 = New System.Windows.Forms.Label
		Me.Label94 = New System.Windows.Forms.Label
		Me.picTorre = New System.Windows.Forms.Panel
		Me.txtRaio_Torre = New System.Windows.Forms.TextBox
		Me.Label81 = New System.Windows.Forms.Label
		Me.Label80 = New System.Windows.Forms.Label
		Me.Label79 = New System.Windows.Forms.Label
		Me.picQuadra = New System.Windows.Forms.Panel
		Me.txtY_Isolada = New System.Windows.Forms.TextBox
		Me.Label100 = New System.Windows.Forms.Label
		Me.Label102 = New System.Windows.Forms.Label
		Me.Label101 = New System.Windows.Forms.Label
		Me.PicDetalhe = New System.Windows.Forms.Panel
		Me.Label118 = New System.Windows.Forms.Label
		Me.TextBox1 = New System.Windows.Forms.TextBox
		Me.Label114 = New System.Windows.Forms.Label
		Me.CommandButton9 = New System.Windows.Forms.Button
		Me.c2 = New System.Windows.Forms.Button
		Me.cboMat = New System.Windows.Forms.ComboBox
		Me.txtAneis = New System.Windows.Forms.TextBox
		Me.txtEletrodo = New System.Windows.Forms.TextBox
		Me.txtEletro = New System.Windows.Forms.TextBox
		Me.txtNT = New System.Windows.Forms.TextBox
		Me.txtNC = New System.Windows.Forms.TextBox
		Me.txtNL = New System.Windows.Forms.TextBox
		Me.txtEsp = New System.Windows.Forms.TextBox
		Me.Label119 = New System.Windows.Forms.Label
		Me.LBLInfo = New System.Windows.Forms.Label
		Me._Label11_24 = New System.Windows.Forms.Label
		Me._Label11_23 = New System.Windows.Forms.Label
		Me._Label11_22 = New System.Windows.Forms.Label
		Me._Label11_21 = New System.Windows.Forms.Label
		Me._Label11_20 = New System.Windows.Forms.Label
		Me._Label11_17 = New System.Windows.Forms.Label
		Me.Label117 = New System.Windows.Forms.Label
		Me.Label116 = New System.Windows.Forms.Label
		Me._Label11_16 = New System.Windows.Forms.Label
		Me._Label11_15 = New System.Windows.Forms.Label
		Me._Label11_14 = New System.Windows.Forms.Label
		Me._Label11_13 = New System.Windows.Forms.Label
		Me.Image11 = New System.Windows.Forms.PictureBox
		Me.Image10 = New System.Windows.Forms.PictureBox
		Me._Label11_12 = New System.Windows.Forms.Label
		Me.Label115 = New System.Windows.Forms.Label
		Me._Label11_3 = New System.Windows.Forms.Label
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.Frame5 = New System.Windows.Forms.GroupBox
		Me.btnDescidas = New System.Windows.Forms.Button
		Me.btnCaptor = New System.Windows.Forms.Button
		Me.PicPredioCom = New System.Windows.Forms.Panel
		Me.Frame7 = New System.Windows.Forms.GroupBox
		Me.Picture7 = New System.Windows.Forms.Panel
		Me.txtNroCaptor_Frank_PredioComFora = New System.Windows.Forms.TextBox
		Me.txtC2_PredioCom = New System.Windows.Forms.TextBox
		Me.txtC1_PredioCom = New System.Windows.Forms.TextBox
		Me.txtNroCaptor_Frank_PredioCom = New System.Windows.Forms.TextBox
		Me.Label112 = New System.Windows.Forms.Label
		Me.Label74 = New System.Windows.Forms.Label
		Me.Label73 = New System.Windows.Forms.Label
		Me.Label60 = New System.Windows.Forms.Label
		Me.Label59 = New System.Windows.Forms.Label
		Me.Label58 = New System.Windows.Forms.Label
		Me.Label57 = New System.Windows.Forms.Label
		Me.CommandButton10 = New System.Windows.Forms.Button
		Me.CommandButton14 = New System.Windows.Forms.Button
		Me.txtCap2_PredioCom = New System.Windows.Forms.TextBox
		Me.txtCap1_PredioCom = New System.Windows.Forms.TextBox
		Me.txtAng_PredioCom = New System.Windows.Forms.TextBox
		Me.Text9 = New System.Windows.Forms.TextBox
		Me.Text8 = New System.Windows.Forms.TextBox
		Me.Label72 = New System.Windows.Forms.Label
		Me.Label65 = New System.Windows.Forms.Label
		Me.Label71 = New System.Windows.Forms.Label
		Me.Label66 = New System.Windows.Forms.Label
		Me._Label11_6 = New System.Windows.Forms.Label
		Me.Label63 = New System.Windows.Forms.Label
		Me.Label62 = New System.Windows.Forms.Label
		Me.Label61 = New System.Windows.Forms.Label
		Me.Image7 = New System.Windows.Forms.PictureBox
		Me.Frame6 = New System.Windows.Forms.GroupBox
		Me.CommandButton11 = New System.Windows.Forms.Button
		Me.CommandButton12 = New System.Windows.Forms.Button
		Me.txtAlt2_Eletro_PredioCom = New System.Windows.Forms.TextBox
		Me.txtAlt_Eletro_PredioCom = New System.Windows.Forms.TextBox
		Me.Picture6 = New System.Windows.Forms.Panel
		Me.txtNroCaptor_Eletro_PredioComFora = New System.Windows.Forms.TextBox
		Me.txtR2_PredioCom = New System.Windows.Forms.TextBox
		Me.txtNroCaptor_Eletro_PredioCom = New System.Windows.Forms.TextBox
		Me.txtR1_PredioCom = New System.Windows.Forms.TextBox
		Me.Text4 = New System.Windows.Forms.TextBox
		Me.Text3 = New System.Windows.Forms.TextBox
		Me.Label113 = New System.Windows.Forms.Label
		Me.Label104 = New System.Windows.Forms.Label
		Me.Label103 = New System.Windows.Forms.Label
		Me.Label50 = New System.Windows.Forms.Label
		Me.Label49 = New System.Windows.Forms.Label
		Me.Label48 = New System.Windows.Forms.Label
		Me.Label47 = New System.Windows.Forms.Label
		Me.Label46 = New System.Windows.Forms.Label
		Me.Label45 = New System.Windows.Forms.Label
		Me.Label44 = New System.Windows.Forms.Label
		Me.Label43 = New System.Windows.Forms.Label
		Me.txtRaioE_PredioCom = New System.Windows.Forms.TextBox
		Me.Label51 = New System.Windows.Forms.Label
		Me.Image9 = New System.Windows.Forms.PictureBox
		Me.Label75 = New System.Windows.Forms.Label
		Me.Label53 = New System.Windows.Forms.Label
		Me.Label56 = New System.Windows.Forms.Label
		Me.Label54 = New System.Windows.Forms.Label
		Me._Label11_2 = New System.Windows.Forms.Label
		Me.Label52 = New System.Windows.Forms.Label
		Me._Label11_1 = New System.Windows.Forms.Label
		Me.PicGeral = New System.Windows.Forms.Panel
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.btnMalha = New System.Windows.Forms.Button
		Me.CommandButton16 = New System.Windows.Forms.Button
		Me.CommandButton7 = New System.Windows.Forms.Button
		Me.Picture3 = New System.Windows.Forms.Panel
		Me.txtLargMalha = New System.Windows.Forms.TextBox
		Me.txtCompMalha = New System.Windows.Forms.TextBox
		Me.Label30 = New System.Windows.Forms.Label
		Me.Label34 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.Label33 = New System.Windows.Forms.Label
		Me.Picture4 = New System.Windows.Forms.Panel
		Me.txtLargFaraday = New System.Windows.Forms.TextBox
		Me.txtCompFaraday = New System.Windows.Forms.TextBox
		Me.Label42 = New System.Windows.Forms.Label
		Me.Label29 = New System.Windows.Forms.Label
		Me.Label32 = New System.Windows.Forms.Label
		Me.Label27 = New System.Windows.Forms.Label
		Me.Label28 = New System.Windows.Forms.Label
		Me.Label31 = New System.Windows.Forms.Label
		Me.txtRaioF = New System.Windows.Forms.TextBox
		Me.txtLargura = New System.Windows.Forms.TextBox
		Me._Label11_9 = New System.Windows.Forms.Label
		Me._Label11_10 = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.Label24 = New System.Windows.Forms.Label
		Me.Image4 = New System.Windows.Forms.PictureBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.txtCap1 = New System.Windows.Forms.TextBox
		Me.lblFar2 = New System.Windows.Forms.Label
		Me.Picture2 = New System.Windows.Forms.Panel
		Me.txtNroCaptorLarg_Frank = New System.Windows.Forms.TextBox
		Me.txtNroCaptor_Frank = New System.Windows.Forms.TextBox
		Me.txtC1 = New System.Windows.Forms.TextBox
		Me.Label110 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.CommandButton15 = New System.Windows.Forms.Button
		Me.CommandButton4 = New System.Windows.Forms.Button
		Me.txtC3 = New System.Windows.Forms.TextBox
		Me.txtC2 = New System.Windows.Forms.TextBox
		Me.txtAng = New System.Windows.Forms.TextBox
		Me.lblObs = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me._Label11_0 = New System.Windows.Forms.Label
		Me._Label11_7 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Image3 = New System.Windows.Forms.PictureBox
		Me.PicRes_Frankling = New System.Windows.Forms.Panel
		Me.Label109 = New System.Windows.Forms.Label
		Me.Label106 = New System.Windows.Forms.Label
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.lblFar1 = New System.Windows.Forms.Label
		Me.Picture5 = New System.Windows.Forms.Panel
		Me.txtNroCaptorLarg_Eletro = New System.Windows.Forms.TextBox
		Me.txtR3 = New System.Windows.Forms.TextBox
		Me.txtR2 = New System.Windows.Forms.TextBox
		Me.txtR1 = New System.Windows.Forms.TextBox
		Me.txtNroCaptor_Eletro = New System.Windows.Forms.TextBox
		Me.Label111 = New System.Windows.Forms.Label
		Me.Label41 = New System.Windows.Forms.Label
		Me.Label40 = New System.Windows.Forms.Label
		Me.Label39 = New System.Windows.Forms.Label
		Me.Label37 = New System.Windows.Forms.Label
		Me.Label35 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.CommandButton13 = New System.Windows.Forms.Button
		Me.CommandButton5 = New System.Windows.Forms.Button
		Me.txtRaioE = New System.Windows.Forms.TextBox
		Me.txtAlt_Eletro = New System.Windows.Forms.TextBox
		Me.Label26 = New System.Windows.Forms.Label
		Me.Image2 = New System.Windows.Forms.PictureBox
		Me._Label11_5 = New System.Windows.Forms.Label
		Me._Label11_4 = New System.Windows.Forms.Label
		Me.Label25 = New System.Windows.Forms.Label
		Me._Label11_8 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.PicRes_Eletro = New System.Windows.Forms.Panel
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Label108 = New System.Windows.Forms.Label
		Me.Label107 = New System.Windows.Forms.Label
		Me.Label105 = New System.Windows.Forms.Label
		Me.Label78 = New System.Windows.Forms.Label
		Me.Label77 = New System.Windows.Forms.Label
		Me.Label76 = New System.Windows.Forms.Label
		Me.lblGaiola = New System.Windows.Forms.Label
		Me.lblFranklin = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.cmdHelp = New System.Windows.Forms.Button
		Me.CommandButton2 = New System.Windows.Forms.Button
		Me.CommandButton8 = New System.Windows.Forms.Button
		Me.btnCalculate = New System.Windows.Forms.Button
		Me.btnClose = New System.Windows.Forms.Button
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.Label120 = New System.Windows.Forms.Label
		Me.lblR4 = New System.Windows.Forms.Label
		Me.lblResR4 = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.lblR3 = New System.Windows.Forms.Label
		Me.lblR2 = New System.Windows.Forms.Label
		Me.lblR1 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.lblResR3 = New System.Windows.Forms.Label
		Me.lblResR2 = New System.Windows.Forms.Label
		Me.lblResR1 = New System.Windows.Forms.Label
		Me.btnDPS = New System.Windows.Forms.Button
		Me.pnlCaptor = New System.Windows.Forms.Panel
		Me.lstCaptor = New System.Windows.Forms.ListBox
		Me.Label55 = New System.Windows.Forms.Label
		Me.Image1 = New System.Windows.Forms.PictureBox
		Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
		Me.btnPrintDescidas = New System.Windows.Forms.Button
		Me.Frame4.SuspendLayout()
		Me.picPerfil.SuspendLayout()
		Me.picAreaIsolada.SuspendLayout()
		Me.Picture1.SuspendLayout()
		Me.picTorre.SuspendLayout()
		Me.picQuadra.SuspendLayout()
		Me.PicDetalhe.SuspendLayout()
		CType(Me.Image11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Image10, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame5.SuspendLayout()
		Me.PicPredioCom.SuspendLayout()
		Me.Frame7.SuspendLayout()
		Me.Picture7.SuspendLayout()
		CType(Me.Image7, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame6.SuspendLayout()
		Me.Picture6.SuspendLayout()
		CType(Me.Image9, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PicGeral.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Picture3.SuspendLayout()
		Me.Picture4.SuspendLayout()
		CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame1.SuspendLayout()
		Me.Picture2.SuspendLayout()
		CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PicRes_Frankling.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Picture5.SuspendLayout()
		CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PicRes_Eletro.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.pnlCaptor.SuspendLayout()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'txtDistC_PredioCom
		'
		Me.txtDistC_PredioCom.AcceptsReturn = True
		Me.txtDistC_PredioCom.BackColor = System.Drawing.SystemColors.Window
		Me.txtDistC_PredioCom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDistC_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDistC_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDistC_PredioCom.Location = New System.Drawing.Point(692, 115)
		Me.txtDistC_PredioCom.MaxLength = 0
		Me.txtDistC_PredioCom.Name = "txtDistC_PredioCom"
		Me.txtDistC_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDistC_PredioCom.Size = New System.Drawing.Size(41, 20)
		Me.txtDistC_PredioCom.TabIndex = 38
		Me.ToolTip1.SetToolTip(Me.txtDistC_PredioCom, "Distância em função da Corrente")
		Me.txtDistC_PredioCom.Visible = False
		'
		'txtDistC
		'
		Me.txtDistC.AcceptsReturn = True
		Me.txtDistC.BackColor = System.Drawing.SystemColors.Window
		Me.txtDistC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDistC.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDistC.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDistC.Location = New System.Drawing.Point(752, 103)
		Me.txtDistC.MaxLength = 0
		Me.txtDistC.Name = "txtDistC"
		Me.txtDistC.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDistC.Size = New System.Drawing.Size(41, 22)
		Me.txtDistC.TabIndex = 23
		Me.ToolTip1.SetToolTip(Me.txtDistC, "Distância em função da Corrente")
		Me.txtDistC.Visible = False
		'
		'txtAlt
		'
		Me.txtAlt.AcceptsReturn = True
		Me.txtAlt.BackColor = System.Drawing.SystemColors.Window
		Me.txtAlt.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAlt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAlt.Location = New System.Drawing.Point(131, 94)
		Me.txtAlt.MaxLength = 0
		Me.txtAlt.Name = "txtAlt"
		Me.txtAlt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAlt.Size = New System.Drawing.Size(50, 22)
		Me.txtAlt.TabIndex = 4
		Me.ToolTip1.SetToolTip(Me.txtAlt, resources.GetString("txtAlt.ToolTip"))
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.picPerfil)
		Me.Frame4.Controls.Add(Me.lblObsTipo)
		Me.Frame4.Controls.Add(Me.txtTPlano)
		Me.Frame4.Controls.Add(Me.cboNivel)
		Me.Frame4.Controls.Add(Me.cboPlano)
		Me.Frame4.Controls.Add(Me.txtLarg)
		Me.Frame4.Controls.Add(Me.txtAlt)
		Me.Frame4.Controls.Add(Me.txtComp)
		Me.Frame4.Controls.Add(Me.TXTnIVEL)
		Me.Frame4.Controls.Add(Me.txtCodPlano)
		Me.Frame4.Controls.Add(Me.Label64)
		Me.Frame4.Controls.Add(Me.Label20)
		Me.Frame4.Controls.Add(Me.Label68)
		Me.Frame4.Controls.Add(Me.Label70)
		Me.Frame4.Controls.Add(Me.Label90)
		Me.Frame4.Controls.Add(Me.Label69)
		Me.Frame4.Controls.Add(Me.Label67)
		Me.Frame4.Controls.Add(Me.Label38)
		Me.Frame4.Controls.Add(Me.Label36)
		Me.Frame4.Controls.Add(Me.Label10)
		Me.Frame4.Controls.Add(Me.txtCodTPlano)
		Me.Frame4.Controls.Add(Me.picAreaIsolada)
		Me.Frame4.Controls.Add(Me.Picture1)
		Me.Frame4.Controls.Add(Me.picTorre)
		Me.Frame4.Controls.Add(Me.picQuadra)
		Me.Frame4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Frame4.Location = New System.Drawing.Point(8, 37)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(836, 138)
		Me.Frame4.TabIndex = 52
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "DADOS DO PLANO SELECIONADO :"
		'
		'picPerfil
		'
		Me.picPerfil.BackColor = System.Drawing.SystemColors.Control
		Me.picPerfil.Controls.Add(Me.txtDist_Obj)
		Me.picPerfil.Controls.Add(Me.txtAltura1_Perfil)
		Me.picPerfil.Controls.Add(Me.txtAltura2_Perfil)
		Me.picPerfil.Controls.Add(Me.Label93)
		Me.picPerfil.Controls.Add(Me.Label92)
		Me.picPerfil.Controls.Add(Me.Label91)
		Me.picPerfil.Controls.Add(Me.Label89)
		Me.picPerfil.Controls.Add(Me.Label88)
		Me.picPerfil.Controls.Add(Me.Label87)
		Me.picPerfil.Controls.Add(Me.Label9)
		Me.picPerfil.Cursor = System.Windows.Forms.Cursors.Default
		Me.picPerfil.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picPerfil.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picPerfil.Location = New System.Drawing.Point(214, 62)
		Me.picPerfil.Name = "picPerfil"
		Me.picPerfil.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picPerfil.Size = New System.Drawing.Size(222, 70)
		Me.picPerfil.TabIndex = 154
		Me.picPerfil.TabStop = True
		Me.picPerfil.Visible = False
		'
		'txtDist_Obj
		'
		Me.txtDist_Obj.AcceptsReturn = True
		Me.txtDist_Obj.BackColor = System.Drawing.SystemColors.Window
		Me.txtDist_Obj.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDist_Obj.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDist_Obj.Location = New System.Drawing.Point(140, 32)
		Me.txtDist_Obj.MaxLength = 0
		Me.txtDist_Obj.Name = "txtDist_Obj"
		Me.txtDist_Obj.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDist_Obj.Size = New System.Drawing.Size(41, 22)
		Me.txtDist_Obj.TabIndex = 6
		Me.txtDist_Obj.Text = "0"
		'
		'txtAltura1_Perfil
		'
		Me.txtAltura1_Perfil.AcceptsReturn = True
		Me.txtAltura1_Perfil.BackColor = System.Drawing.SystemColors.Window
		Me.txtAltura1_Perfil.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAltura1_Perfil.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAltura1_Perfil.Location = New System.Drawing.Point(140, 8)
		Me.txtAltura1_Perfil.MaxLength = 0
		Me.txtAltura1_Perfil.Name = "txtAltura1_Perfil"
		Me.txtAltura1_Perfil.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAltura1_Perfil.Size = New System.Drawing.Size(41, 22)
		Me.txtAltura1_Perfil.TabIndex = 5
		Me.txtAltura1_Perfil.Text = "0"
		'
		'txtAltura2_Perfil
		'
		Me.txtAltura2_Perfil.AcceptsReturn = True
		Me.txtAltura2_Perfil.BackColor = System.Drawing.SystemColors.Window
		Me.txtAltura2_Perfil.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAltura2_Perfil.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAltura2_Perfil.Location = New System.Drawing.Point(316, 7)
		Me.txtAltura2_Perfil.MaxLength = 0
		Me.txtAltura2_Perfil.Name = "txtAltura2_Perfil"
		Me.txtAltura2_Perfil.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAltura2_Perfil.Size = New System.Drawing.Size(42, 22)
		Me.txtAltura2_Perfil.TabIndex = 7
		Me.txtAltura2_Perfil.Text = "0"
		'
		'Label93
		'
		Me.Label93.BackColor = System.Drawing.Color.Transparent
		Me.Label93.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label93.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label93.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label93.Location = New System.Drawing.Point(345, 36)
		Me.Label93.Name = "Label93"
		Me.Label93.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label93.Size = New System.Drawing.Size(45, 14)
		Me.Label93.TabIndex = 161
		Me.Label93.Text = "Perfil"
		Me.Label93.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label92
		'
		Me.Label92.BackColor = System.Drawing.Color.Transparent
		Me.Label92.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label92.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label92.Location = New System.Drawing.Point(187, 32)
		Me.Label92.Name = "Label92"
		Me.Label92.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label92.Size = New System.Drawing.Size(28, 17)
		Me.Label92.TabIndex = 160
		Me.Label92.Text = "(m)"
		'
		'Label91
		'
		Me.Label91.BackColor = System.Drawing.Color.Transparent
		Me.Label91.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label91.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label91.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label91.Location = New System.Drawing.Point(5, 32)
		Me.Label91.Name = "Label91"
		Me.Label91.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label91.Size = New System.Drawing.Size(141, 17)
		Me.Label91.TabIndex = 159
		Me.Label91.Text = "Distância entre objeto:"
		'
		'Label89
		'
		Me.Label89.BackColor = System.Drawing.Color.Transparent
		Me.Label89.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label89.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label89.Location = New System.Drawing.Point(225, 8)
		Me.Label89.Name = "Label89"
		Me.Label89.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label89.Size = New System.Drawing.Size(97, 17)
		Me.Label89.TabIndex = 157
		Me.Label89.Text = "Alt. Novo Obj. :"
		'
		'Label88
		'
		Me.Label88.BackColor = System.Drawing.Color.Transparent
		Me.Label88.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label88.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label88.Location = New System.Drawing.Point(187, 8)
		Me.Label88.Name = "Label88"
		Me.Label88.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label88.Size = New System.Drawing.Size(25, 17)
		Me.Label88.TabIndex = 156
		Me.Label88.Text = "(m)"
		'
		'Label87
		'
		Me.Label87.BackColor = System.Drawing.Color.Transparent
		Me.Label87.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label87.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label87.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label87.Location = New System.Drawing.Point(5, 8)
		Me.Label87.Name = "Label87"
		Me.Label87.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label87.Size = New System.Drawing.Size(124, 17)
		Me.Label87.TabIndex = 155
		Me.Label87.Text = "Altura objeto já existe:"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(366, 10)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(23, 17)
		Me.Label9.TabIndex = 55
		Me.Label9.Text = "(m)"
		'
		'lblObsTipo
		'
		Me.lblObsTipo.BackColor = System.Drawing.SystemColors.Control
		Me.lblObsTipo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblObsTipo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblObsTipo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblObsTipo.Location = New System.Drawing.Point(476, 75)
		Me.lblObsTipo.Name = "lblObsTipo"
		Me.lblObsTipo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblObsTipo.Size = New System.Drawing.Size(354, 59)
		Me.lblObsTipo.TabIndex = 175
		Me.lblObsTipo.Text = resources.GetString("lblObsTipo.Text")
		Me.lblObsTipo.Visible = False
		'
		'txtTPlano
		'
		Me.txtTPlano.FormattingEnabled = True
		Me.txtTPlano.Items.AddRange(New Object() {"Área Isolada", "Área Livre", "Casa", "Perfil", "Prédio com caixa d´agua no topo", "Prédio", "Estacionamento", "Galpão", "Caixa D´água isolada", "Quadras", "Torre / Chaminé"})
		Me.txtTPlano.Location = New System.Drawing.Point(131, 39)
		Me.txtTPlano.Name = "txtTPlano"
		Me.txtTPlano.Size = New System.Drawing.Size(196, 21)
		Me.txtTPlano.TabIndex = 1
		'
		'cboNivel
		'
		Me.cboNivel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cboNivel.FormattingEnabled = True
		Me.cboNivel.Location = New System.Drawing.Point(399, 39)
		Me.cboNivel.Name = "cboNivel"
		Me.cboNivel.Size = New System.Drawing.Size(71, 21)
		Me.cboNivel.TabIndex = 2
		'
		'cboPlano
		'
		Me.cboPlano.FormattingEnabled = True
		Me.cboPlano.Location = New System.Drawing.Point(131, 16)
		Me.cboPlano.Name = "cboPlano"
		Me.cboPlano.Size = New System.Drawing.Size(698, 21)
		Me.cboPlano.TabIndex = 0
		'
		'txtLarg
		'
		Me.txtLarg.AcceptsReturn = True
		Me.txtLarg.BackColor = System.Drawing.SystemColors.Window
		Me.txtLarg.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLarg.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLarg.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLarg.Location = New System.Drawing.Point(283, 70)
		Me.txtLarg.MaxLength = 0
		Me.txtLarg.Name = "txtLarg"
		Me.txtLarg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLarg.Size = New System.Drawing.Size(42, 22)
		Me.txtLarg.TabIndex = 2
		'
		'txtComp
		'
		Me.txtComp.AcceptsReturn = True
		Me.txtComp.BackColor = System.Drawing.SystemColors.Window
		Me.txtComp.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtComp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtComp.Location = New System.Drawing.Point(131, 70)
		Me.txtComp.MaxLength = 0
		Me.txtComp.Name = "txtComp"
		Me.txtComp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtComp.Size = New System.Drawing.Size(50, 22)
		Me.txtComp.TabIndex = 3
		'
		'TXTnIVEL
		'
		Me.TXTnIVEL.AcceptsReturn = True
		Me.TXTnIVEL.BackColor = System.Drawing.SystemColors.Window
		Me.TXTnIVEL.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TXTnIVEL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TXTnIVEL.Location = New System.Drawing.Point(740, 88)
		Me.TXTnIVEL.MaxLength = 0
		Me.TXTnIVEL.Name = "TXTnIVEL"
		Me.TXTnIVEL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TXTnIVEL.Size = New System.Drawing.Size(57, 22)
		Me.TXTnIVEL.TabIndex = 49
		Me.TXTnIVEL.TabStop = False
		Me.TXTnIVEL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.TXTnIVEL.Visible = False
		'
		'txtCodPlano
		'
		Me.txtCodPlano.AcceptsReturn = True
		Me.txtCodPlano.BackColor = System.Drawing.SystemColors.Window
		Me.txtCodPlano.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtCodPlano.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCodPlano.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCodPlano.Location = New System.Drawing.Point(632, 88)
		Me.txtCodPlano.MaxLength = 0
		Me.txtCodPlano.Name = "txtCodPlano"
		Me.txtCodPlano.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCodPlano.Size = New System.Drawing.Size(25, 15)
		Me.txtCodPlano.TabIndex = 53
		Me.txtCodPlano.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtCodPlano.Visible = False
		'
		'Label64
		'
		Me.Label64.BackColor = System.Drawing.SystemColors.Control
		Me.Label64.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label64.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label64.Location = New System.Drawing.Point(331, 41)
		Me.Label64.Name = "Label64"
		Me.Label64.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label64.Size = New System.Drawing.Size(105, 17)
		Me.Label64.TabIndex = 58
		Me.Label64.Text = "Nível Prot. :"
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(8, 40)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(97, 17)
		Me.Label20.TabIndex = 70
		Me.Label20.Text = "Tipo do plano :"
		'
		'Label68
		'
		Me.Label68.BackColor = System.Drawing.SystemColors.Control
		Me.Label68.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label68.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label68.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label68.Location = New System.Drawing.Point(223, 70)
		Me.Label68.Name = "Label68"
		Me.Label68.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label68.Size = New System.Drawing.Size(60, 17)
		Me.Label68.TabIndex = 60
		Me.Label68.Text = "Largura :"
		'
		'Label70
		'
		Me.Label70.BackColor = System.Drawing.SystemColors.Control
		Me.Label70.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label70.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label70.Location = New System.Drawing.Point(8, 16)
		Me.Label70.Name = "Label70"
		Me.Label70.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label70.Size = New System.Drawing.Size(161, 17)
		Me.Label70.TabIndex = 62
		Me.Label70.Text = "Planos cadastrados :"
		'
		'Label90
		'
		Me.Label90.BackColor = System.Drawing.Color.Transparent
		Me.Label90.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label90.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label90.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label90.Location = New System.Drawing.Point(329, 71)
		Me.Label90.Name = "Label90"
		Me.Label90.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label90.Size = New System.Drawing.Size(24, 17)
		Me.Label90.TabIndex = 158
		Me.Label90.Text = "(m)"
		'
		'Label69
		'
		Me.Label69.BackColor = System.Drawing.SystemColors.Control
		Me.Label69.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label69.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label69.Location = New System.Drawing.Point(8, 70)
		Me.Label69.Name = "Label69"
		Me.Label69.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label69.Size = New System.Drawing.Size(97, 17)
		Me.Label69.TabIndex = 61
		Me.Label69.Text = "Comprimento :"
		'
		'Label67
		'
		Me.Label67.BackColor = System.Drawing.SystemColors.Control
		Me.Label67.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label67.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label67.Location = New System.Drawing.Point(8, 95)
		Me.Label67.Name = "Label67"
		Me.Label67.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label67.Size = New System.Drawing.Size(119, 34)
		Me.Label67.TabIndex = 59
		Me.Label67.Text = "Altura do plano :"
		'
		'Label38
		'
		Me.Label38.BackColor = System.Drawing.SystemColors.Control
		Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label38.Location = New System.Drawing.Point(695, 88)
		Me.Label38.Name = "Label38"
		Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label38.Size = New System.Drawing.Size(49, 17)
		Me.Label38.TabIndex = 57
		Me.Label38.Text = "NÍVEL :"
		Me.Label38.Visible = False
		'
		'Label36
		'
		Me.Label36.BackColor = System.Drawing.SystemColors.Control
		Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label36.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label36.Location = New System.Drawing.Point(192, 70)
		Me.Label36.Name = "Label36"
		Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label36.Size = New System.Drawing.Size(27, 17)
		Me.Label36.TabIndex = 56
		Me.Label36.Text = "(m)"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(192, 94)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(28, 17)
		Me.Label10.TabIndex = 54
		Me.Label10.Text = "(m)"
		'
		'txtCodTPlano
		'
		Me.txtCodTPlano.AcceptsReturn = True
		Me.txtCodTPlano.BackColor = System.Drawing.SystemColors.Window
		Me.txtCodTPlano.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtCodTPlano.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCodTPlano.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCodTPlano.Location = New System.Drawing.Point(664, 86)
		Me.txtCodTPlano.MaxLength = 0
		Me.txtCodTPlano.Name = "txtCodTPlano"
		Me.txtCodTPlano.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCodTPlano.Size = New System.Drawing.Size(25, 22)
		Me.txtCodTPlano.TabIndex = 71
		Me.txtCodTPlano.TabStop = False
		Me.txtCodTPlano.Visible = False
		'
		'picAreaIsolada
		'
		Me.picAreaIsolada.BackColor = System.Drawing.Color.Silver
		Me.picAreaIsolada.Controls.Add(Me.txtY_Area)
		Me.picAreaIsolada.Controls.Add(Me.txtX_Area)
		Me.picAreaIsolada.Controls.Add(Me.Label86)
		Me.picAreaIsolada.Controls.Add(Me.Label85)
		Me.picAreaIsolada.Controls.Add(Me.Label84)
		Me.picAreaIsolada.Controls.Add(Me.Label83)
		Me.picAreaIsolada.Controls.Add(Me.Label82)
		Me.picAreaIsolada.Cursor = System.Windows.Forms.Cursors.Default
		Me.picAreaIsolada.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picAreaIsolada.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picAreaIsolada.Location = New System.Drawing.Point(477, 40)
		Me.picAreaIsolada.Name = "picAreaIsolada"
		Me.picAreaIsolada.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picAreaIsolada.Size = New System.Drawing.Size(352, 33)
		Me.picAreaIsolada.TabIndex = 148
		Me.picAreaIsolada.TabStop = True
		Me.picAreaIsolada.Visible = False
		'
		'txtY_Area
		'
		Me.txtY_Area.AcceptsReturn = True
		Me.txtY_Area.BackColor = System.Drawing.SystemColors.Window
		Me.txtY_Area.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtY_Area.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtY_Area.Location = New System.Drawing.Point(270, 6)
		Me.txtY_Area.MaxLength = 0
		Me.txtY_Area.Name = "txtY_Area"
		Me.txtY_Area.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtY_Area.Size = New System.Drawing.Size(41, 22)
		Me.txtY_Area.TabIndex = 8
		Me.txtY_Area.Text = "0"
		'
		'txtX_Area
		'
		Me.txtX_Area.AcceptsReturn = True
		Me.txtX_Area.BackColor = System.Drawing.SystemColors.Window
		Me.txtX_Area.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtX_Area.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtX_Area.Location = New System.Drawing.Point(96, 7)
		Me.txtX_Area.MaxLength = 0
		Me.txtX_Area.Name = "txtX_Area"
		Me.txtX_Area.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtX_Area.Size = New System.Drawing.Size(41, 22)
		Me.txtX_Area.TabIndex = 7
		Me.txtX_Area.Text = "0"
		'
		'Label86
		'
		Me.Label86.BackColor = System.Drawing.Color.Transparent
		Me.Label86.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label86.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label86.Location = New System.Drawing.Point(176, 48)
		Me.Label86.Name = "Label86"
		Me.Label86.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label86.Size = New System.Drawing.Size(153, 17)
		Me.Label86.TabIndex = 153
		Me.Label86.Text = "Área Isolada"
		Me.Label86.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label85
		'
		Me.Label85.BackColor = System.Drawing.Color.Transparent
		Me.Label85.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.Label85.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label85.Location = New System.Drawing.Point(312, 6)
		Me.Label85.Name = "Label85"
		Me.Label85.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label85.Size = New System.Drawing.Size(25, 17)
		Me.Label85.TabIndex = 152
		Me.Label85.Text = "(m)"
		'
		'Label84
		'
		Me.Label84.BackColor = System.Drawing.Color.Transparent
		Me.Label84.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label84.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label84.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label84.Location = New System.Drawing.Point(173, 8)
		Me.Label84.Name = "Label84"
		Me.Label84.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label84.Size = New System.Drawing.Size(97, 17)
		Me.Label84.TabIndex = 151
		Me.Label84.Text = "Deslocamento y :"
		'
		'Label83
		'
		Me.Label83.BackColor = System.Drawing.Color.Transparent
		Me.Label83.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label83.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label83.Location = New System.Drawing.Point(141, 9)
		Me.Label83.Name = "Label83"
		Me.Label83.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label83.Size = New System.Drawing.Size(49, 17)
		Me.Label83.TabIndex = 150
		Me.Label83.Text = "(m)"
		'
		'Label82
		'
		Me.Label82.BackColor = System.Drawing.Color.Transparent
		Me.Label82.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label82.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label82.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label82.Location = New System.Drawing.Point(0, 8)
		Me.Label82.Name = "Label82"
		Me.Label82.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label82.Size = New System.Drawing.Size(97, 17)
		Me.Label82.TabIndex = 149
		Me.Label82.Text = "Deslocamento x :"
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.Color.Silver
		Me.Picture1.Controls.Add(Me.txtY_CCaixa)
		Me.Picture1.Controls.Add(Me.txtX_CCaixa)
		Me.Picture1.Controls.Add(Me.txtAlt_CCaixa)
		Me.Picture1.Controls.Add(Me.Label99)
		Me.Picture1.Controls.Add(Me.Label98)
		Me.Picture1.Controls.Add(Me.Label97)
		Me.Picture1.Controls.Add(Me.Label96)
		Me.Picture1.Controls.Add(Me._Label11_11)
		Me.Picture1.Controls.Add(Me.Label95)
		Me.Picture1.Controls.Add(Me.Label94)
		Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture1.Location = New System.Drawing.Point(477, 40)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(352, 33)
		Me.Picture1.TabIndex = 162
		Me.Picture1.TabStop = True
		Me.Picture1.Visible = False
		'
		'txtY_CCaixa
		'
		Me.txtY_CCaixa.AcceptsReturn = True
		Me.txtY_CCaixa.BackColor = System.Drawing.SystemColors.Window
		Me.txtY_CCaixa.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtY_CCaixa.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtY_CCaixa.Location = New System.Drawing.Point(160, 8)
		Me.txtY_CCaixa.MaxLength = 0
		Me.txtY_CCaixa.Name = "txtY_CCaixa"
		Me.txtY_CCaixa.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtY_CCaixa.Size = New System.Drawing.Size(33, 22)
		Me.txtY_CCaixa.TabIndex = 9
		Me.txtY_CCaixa.Text = "0"
		'
		'txtX_CCaixa
		'
		Me.txtX_CCaixa.AcceptsReturn = True
		Me.txtX_CCaixa.BackColor = System.Drawing.SystemColors.Window
		Me.txtX_CCaixa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtX_CCaixa.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtX_CCaixa.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtX_CCaixa.Location = New System.Drawing.Point(54, 8)
		Me.txtX_CCaixa.MaxLength = 0
		Me.txtX_CCaixa.Name = "txtX_CCaixa"
		Me.txtX_CCaixa.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtX_CCaixa.Size = New System.Drawing.Size(33, 22)
		Me.txtX_CCaixa.TabIndex = 8
		Me.txtX_CCaixa.Text = "0"
		'
		'txtAlt_CCaixa
		'
		Me.txtAlt_CCaixa.AcceptsReturn = True
		Me.txtAlt_CCaixa.BackColor = System.Drawing.SystemColors.Window
		Me.txtAlt_CCaixa.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAlt_CCaixa.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAlt_CCaixa.Location = New System.Drawing.Point(257, 8)
		Me.txtAlt_CCaixa.MaxLength = 0
		Me.txtAlt_CCaixa.Name = "txtAlt_CCaixa"
		Me.txtAlt_CCaixa.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAlt_CCaixa.Size = New System.Drawing.Size(33, 22)
		Me.txtAlt_CCaixa.TabIndex = 10
		Me.txtAlt_CCaixa.Text = "0"
		'
		'Label99
		'
		Me.Label99.BackColor = System.Drawing.Color.Transparent
		Me.Label99.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label99.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label99.Location = New System.Drawing.Point(0, 8)
		Me.Label99.Name = "Label99"
		Me.Label99.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label99.Size = New System.Drawing.Size(97, 17)
		Me.Label99.TabIndex = 169
		Me.Label99.Text = "Desloc. x :"
		'
		'Label98
		'
		Me.Label98.BackColor = System.Drawing.Color.Transparent
		Me.Label98.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label98.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label98.Location = New System.Drawing.Point(87, 8)
		Me.Label98.Name = "Label98"
		Me.Label98.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label98.Size = New System.Drawing.Size(17, 17)
		Me.Label98.TabIndex = 168
		Me.Label98.Text = "(m)"
		'
		'Label97
		'
		Me.Label97.BackColor = System.Drawing.Color.Transparent
		Me.Label97.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label97.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label97.Location = New System.Drawing.Point(112, 8)
		Me.Label97.Name = "Label97"
		Me.Label97.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label97.Size = New System.Drawing.Size(57, 17)
		Me.Label97.TabIndex = 167
		Me.Label97.Text = "Desloc.y :"
		'
		'Label96
		'
		Me.Label96.BackColor = System.Drawing.Color.Transparent
		Me.Label96.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label96.Location = New System.Drawing.Point(196, 8)
		Me.Label96.Name = "Label96"
		Me.Label96.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label96.Size = New System.Drawing.Size(49, 17)
		Me.Label96.TabIndex = 166
		Me.Label96.Text = "(m)"
		'
		'_Label11_11
		'
		Me._Label11_11.BackColor = System.Drawing.Color.Transparent
		Me._Label11_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label11_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label11_11.Location = New System.Drawing.Point(221, 8)
		Me._Label11_11.Name = "_Label11_11"
		Me._Label11_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label11_11.Size = New System.Drawing.Size(41, 17)
		Me._Label11_11.TabIndex = 165
		Me._Label11_11.Text = "Altura :"
		'
		'Label95
		'
		Me.Label95.BackColor = System.Drawing.Color.Transparent
		Me.Label95.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label95.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label95.Location = New System.Drawing.Point(293, 8)
		Me.Label95.Name = "Label95"
		Me.Label95.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label95.Size = New System.Drawing.Size(24, 17)
		Me.Label95.TabIndex = 164
		Me.Label95.Text = "(m)"
		'
		'Label94
		'
		Me.Label94.BackColor = System.Drawing.Color.Transparent
		Me.Label94.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label94.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label94.Location = New System.Drawing.Point(176, 48)
		Me.Label94.Name = "Label94"
		Me.Label94.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label94.Size = New System.Drawing.Size(153, 17)
		Me.Label94.TabIndex = 163
		Me.Label94.Text = "Caixa D'Água"
		Me.Label94.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'picTorre
		'
		Me.picTorre.BackColor = System.Drawing.Color.Silver
		Me.picTorre.Controls.Add(Me.txtRaio_Torre)
		Me.picTorre.Controls.Add(Me.Label81)
		Me.picTorre.Controls.Add(Me.Label80)
		Me.picTorre.Controls.Add(Me.Label79)
		Me.picTorre.Cursor = System.Windows.Forms.Cursors.Default
		Me.picTorre.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.picTorre.ForeColor = System.Drawing.SystemColors.WindowText
		Me.picTorre.Location = New System.Drawing.Point(476, 40)
		Me.picTorre.Name = "picTorre"
		Me.picTorre.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picTorre.Size = New System.Drawing.Size(353, 33)
		Me.picTorre.TabIndex = 144
		Me.picTorre.TabStop = True
		Me.picTorre.Visible = False
		InitializeComponentPart2()
		InitializeComponentPart3()
		InitializeComponentPart4()
	End Sub
#End Region
End Class
