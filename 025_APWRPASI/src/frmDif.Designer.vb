<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDif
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
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents lblDDP As System.Windows.Forms.Label
	Public WithEvents Image5 As System.Windows.Forms.PictureBox
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents Image4 As System.Windows.Forms.PictureBox
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents txtPtoD As System.Windows.Forms.TextBox
	Public WithEvents txtPtoB As System.Windows.Forms.TextBox
	Public WithEvents txtPtoA As System.Windows.Forms.TextBox
	Public WithEvents txtPtoC As System.Windows.Forms.TextBox
	Public WithEvents txtIndut As System.Windows.Forms.TextBox
	Public WithEvents txtTensao As System.Windows.Forms.TextBox
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents Label24 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Image3 As System.Windows.Forms.PictureBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
	Public WithEvents txtEletro As System.Windows.Forms.TextBox
	Public WithEvents Frame6 As System.Windows.Forms.GroupBox
	Public WithEvents txtEsp As System.Windows.Forms.TextBox
	Public WithEvents txtLarg As System.Windows.Forms.TextBox
	Public WithEvents FrameRet As System.Windows.Forms.GroupBox
	Public WithEvents txtDiam As System.Windows.Forms.TextBox
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents frameCirc As System.Windows.Forms.GroupBox
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents txtRaio As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents txtCotaD As System.Windows.Forms.TextBox
	Public WithEvents txtCotaC As System.Windows.Forms.TextBox
	Public WithEvents txtCotaB As System.Windows.Forms.TextBox
	Public WithEvents txtCotaA As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Image2 As System.Windows.Forms.PictureBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDif))
		Me.Frame8 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblDDP = New System.Windows.Forms.Label
        Me.Image5 = New System.Windows.Forms.PictureBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Picture1 = New System.Windows.Forms.Panel
        Me.Image4 = New System.Windows.Forms.PictureBox
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.txtPtoD = New System.Windows.Forms.TextBox
        Me.txtPtoB = New System.Windows.Forms.TextBox
        Me.txtPtoA = New System.Windows.Forms.TextBox
        Me.txtPtoC = New System.Windows.Forms.TextBox
        Me.txtIndut = New System.Windows.Forms.TextBox
        Me.txtTensao = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Image3 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtEletro = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.OptRetangular = New System.Windows.Forms.RadioButton
        Me.optCircular = New System.Windows.Forms.RadioButton
        Me.FrameRet = New System.Windows.Forms.GroupBox
        Me.txtEsp = New System.Windows.Forms.TextBox
        Me.txtLarg = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.frameCirc = New System.Windows.Forms.GroupBox
        Me.txtDiam = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.List2 = New System.Windows.Forms.ListBox
        Me.OptInformar = New System.Windows.Forms.RadioButton
        Me.optPadrao = New System.Windows.Forms.RadioButton
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.List1 = New System.Windows.Forms.ListBox
        Me.OptRaio = New System.Windows.Forms.RadioButton
        Me.OptNivel = New System.Windows.Forms.RadioButton
        Me.txtRaio = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Option3 = New System.Windows.Forms.RadioButton
        Me.Option2 = New System.Windows.Forms.RadioButton
        Me.txtCotaD = New System.Windows.Forms.TextBox
        Me.txtCotaC = New System.Windows.Forms.TextBox
        Me.txtCotaB = New System.Windows.Forms.TextBox
        Me.txtCotaA = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Image2 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnCalc = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Frame8.SuspendLayout()
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame7.SuspendLayout()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame6.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.FrameRet.SuspendLayout()
        Me.frameCirc.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Frame8.Controls.Add(Me.Image5)
        Me.Frame8.Controls.Add(Me.Label18)
        Me.Frame8.Controls.Add(Me.Label17)
        Me.Frame8.Controls.Add(Me.lblDDP)
        Me.Frame8.Controls.Add(Me.Label20)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(8, 502)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(633, 89)
        Me.Frame8.TabIndex = 53
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "       RESULTADOS :"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(56, 67)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(539, 17)
        Me.Label18.TabIndex = 57
        Me.Label18.Text = "(Será necessário um afastamento maior ou mudar o condudor de descida)"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(587, 17)
        Me.Label17.TabIndex = 56
        Me.Label17.Text = "Ponto C >= ddp há perigo de centelha"
        '
        'lblDDP
        '
        Me.lblDDP.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lblDDP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDDP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDDP.Location = New System.Drawing.Point(8, 19)
        Me.lblDDP.Name = "lblDDP"
        Me.lblDDP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDDP.Size = New System.Drawing.Size(587, 17)
        Me.lblDDP.TabIndex = 55
        Me.lblDDP.Text = "Diferença de potencial admissivel = "
        '
        'Image5
        '
        Me.Image5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image5.Image = CType(resources.GetObject("Image5.Image"), System.Drawing.Image)
        Me.Image5.Location = New System.Drawing.Point(8, -1)
        Me.Image5.Name = "Image5"
        Me.Image5.Size = New System.Drawing.Size(18, 19)
        Me.Image5.TabIndex = 58
        Me.Image5.TabStop = False
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(8, 35)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(587, 17)
        Me.Label20.TabIndex = 54
        Me.Label20.Text = "Ponto C < ddp  não há perigo de centelha"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Picture1.Controls.Add(Me.Image4)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(373, 48)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(232, 273)
        Me.Picture1.TabIndex = 46
        Me.Picture1.TabStop = True
        '
        'Image4
        '
        Me.Image4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image4.Image = CType(resources.GetObject("Image4.Image"), System.Drawing.Image)
        Me.Image4.Location = New System.Drawing.Point(25, 8)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(189, 250)
        Me.Image4.TabIndex = 0
        Me.Image4.TabStop = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Frame7.Controls.Add(Me.txtPtoD)
        Me.Frame7.Controls.Add(Me.txtPtoB)
        Me.Frame7.Controls.Add(Me.txtPtoA)
        Me.Frame7.Controls.Add(Me.txtPtoC)
        Me.Frame7.Controls.Add(Me.txtIndut)
        Me.Frame7.Controls.Add(Me.txtTensao)
        Me.Frame7.Controls.Add(Me.Label25)
        Me.Frame7.Controls.Add(Me.Label24)
        Me.Frame7.Controls.Add(Me.Label23)
        Me.Frame7.Controls.Add(Me.Label22)
        Me.Frame7.Controls.Add(Me.Label21)
        Me.Frame7.Controls.Add(Me.Label19)
        Me.Frame7.Controls.Add(Me.Label16)
        Me.Frame7.Controls.Add(Me.Label15)
        Me.Frame7.Controls.Add(Me.Label14)
        Me.Frame7.Controls.Add(Me.Label1)
        Me.Frame7.Controls.Add(Me.Image3)
        Me.Frame7.Controls.Add(Me.Label2)
        Me.Frame7.Controls.Add(Me.Label10)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(344, 328)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(297, 169)
        Me.Frame7.TabIndex = 42
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "       CÁLCULOS"
        '
        'txtPtoD
        '
        Me.txtPtoD.AcceptsReturn = True
        Me.txtPtoD.BackColor = System.Drawing.SystemColors.Window
        Me.txtPtoD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPtoD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPtoD.Location = New System.Drawing.Point(168, 144)
        Me.txtPtoD.MaxLength = 0
        Me.txtPtoD.Name = "txtPtoD"
        Me.txtPtoD.ReadOnly = True
        Me.txtPtoD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPtoD.Size = New System.Drawing.Size(81, 22)
        Me.txtPtoD.TabIndex = 58
        Me.txtPtoD.Visible = False
        '
        'txtPtoB
        '
        Me.txtPtoB.AcceptsReturn = True
        Me.txtPtoB.BackColor = System.Drawing.SystemColors.Window
        Me.txtPtoB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPtoB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPtoB.Location = New System.Drawing.Point(168, 120)
        Me.txtPtoB.MaxLength = 0
        Me.txtPtoB.Name = "txtPtoB"
        Me.txtPtoB.ReadOnly = True
        Me.txtPtoB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPtoB.Size = New System.Drawing.Size(81, 22)
        Me.txtPtoB.TabIndex = 51
        Me.txtPtoB.Visible = False
        '
        'txtPtoA
        '
        Me.txtPtoA.AcceptsReturn = True
        Me.txtPtoA.BackColor = System.Drawing.SystemColors.Window
        Me.txtPtoA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPtoA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPtoA.Location = New System.Drawing.Point(168, 96)
        Me.txtPtoA.MaxLength = 0
        Me.txtPtoA.Name = "txtPtoA"
        Me.txtPtoA.ReadOnly = True
        Me.txtPtoA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPtoA.Size = New System.Drawing.Size(81, 22)
        Me.txtPtoA.TabIndex = 49
        '
        'txtPtoC
        '
        Me.txtPtoC.AcceptsReturn = True
        Me.txtPtoC.BackColor = System.Drawing.SystemColors.Window
        Me.txtPtoC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPtoC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPtoC.Location = New System.Drawing.Point(168, 72)
        Me.txtPtoC.MaxLength = 0
        Me.txtPtoC.Name = "txtPtoC"
        Me.txtPtoC.ReadOnly = True
        Me.txtPtoC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPtoC.Size = New System.Drawing.Size(81, 22)
        Me.txtPtoC.TabIndex = 47
        '
        'txtIndut
        '
        Me.txtIndut.AcceptsReturn = True
        Me.txtIndut.BackColor = System.Drawing.SystemColors.Window
        Me.txtIndut.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIndut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIndut.Location = New System.Drawing.Point(168, 24)
        Me.txtIndut.MaxLength = 0
        Me.txtIndut.Name = "txtIndut"
        Me.txtIndut.ReadOnly = True
        Me.txtIndut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIndut.Size = New System.Drawing.Size(81, 22)
        Me.txtIndut.TabIndex = 11
        '
        'txtTensao
        '
        Me.txtTensao.AcceptsReturn = True
        Me.txtTensao.BackColor = System.Drawing.SystemColors.Window
        Me.txtTensao.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTensao.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTensao.Location = New System.Drawing.Point(168, 48)
        Me.txtTensao.MaxLength = 0
        Me.txtTensao.Name = "txtTensao"
        Me.txtTensao.ReadOnly = True
        Me.txtTensao.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTensao.Size = New System.Drawing.Size(81, 22)
        Me.txtTensao.TabIndex = 12
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(253, 144)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(33, 17)
        Me.Label25.TabIndex = 64
        Me.Label25.Text = "Kv"
        Me.Label25.Visible = False
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(253, 120)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(33, 17)
        Me.Label24.TabIndex = 63
        Me.Label24.Text = "Kv"
        Me.Label24.Visible = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(253, 96)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(33, 17)
        Me.Label23.TabIndex = 62
        Me.Label23.Text = "Kv"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(253, 72)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(33, 17)
        Me.Label22.TabIndex = 61
        Me.Label22.Text = "Kv"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(253, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(33, 17)
        Me.Label21.TabIndex = 60
        Me.Label21.Text = "Kv"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 144)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(69, 17)
        Me.Label19.TabIndex = 59
        Me.Label19.Text = "Ponto D :"
        Me.Label19.Visible = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 120)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(69, 17)
        Me.Label16.TabIndex = 52
        Me.Label16.Text = "Ponto B :"
        Me.Label16.Visible = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 96)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(69, 17)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "Ponto A :"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(165, 17)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "Ponto C (Local do Objeto) :"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(182, 17)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Tensão por metro de descida :"
        '
        'Image3
        '
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
        Me.Image3.Location = New System.Drawing.Point(8, 0)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(18, 19)
        Me.Image3.TabIndex = 65
        Me.Image3.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(163, 17)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Indutância no condutor :"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(253, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(42, 17)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "µH/m"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.Label34)
        Me.Frame6.Controls.Add(Me.txtEletro)
        Me.Frame6.Controls.Add(Me.Label33)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(8, 453)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(329, 41)
        Me.Frame6.TabIndex = 39
        Me.Frame6.TabStop = False
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Enabled = False
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(271, 15)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(25, 17)
        Me.Label34.TabIndex = 33
        Me.Label34.Text = "%"
        '
        'txtEletro
        '
        Me.txtEletro.AcceptsReturn = True
        Me.txtEletro.BackColor = System.Drawing.SystemColors.Window
        Me.txtEletro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEletro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEletro.Location = New System.Drawing.Point(216, 12)
        Me.txtEletro.MaxLength = 0
        Me.txtEletro.Name = "txtEletro"
        Me.txtEletro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEletro.Size = New System.Drawing.Size(49, 22)
        Me.txtEletro.TabIndex = 10
        Me.txtEletro.Text = "50"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Enabled = False
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(16, 15)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(224, 17)
        Me.Label33.TabIndex = 32
        Me.Label33.Text = "Percentual da corrente no condutor :"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.OptRetangular)
        Me.Frame1.Controls.Add(Me.optCircular)
        Me.Frame1.Controls.Add(Me.FrameRet)
        Me.Frame1.Controls.Add(Me.frameCirc)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 184)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(329, 185)
        Me.Frame1.TabIndex = 30
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Seção :"
        '
        'OptRetangular
        '
        Me.OptRetangular.AutoSize = True
        Me.OptRetangular.Location = New System.Drawing.Point(168, 16)
        Me.OptRetangular.Name = "OptRetangular"
        Me.OptRetangular.Size = New System.Drawing.Size(82, 17)
        Me.OptRetangular.TabIndex = 70
        Me.OptRetangular.Text = "Retangular"
        Me.OptRetangular.UseVisualStyleBackColor = True
        '
        'optCircular
        '
        Me.optCircular.AutoSize = True
        Me.optCircular.Checked = True
        Me.optCircular.Location = New System.Drawing.Point(16, 16)
        Me.optCircular.Name = "optCircular"
        Me.optCircular.Size = New System.Drawing.Size(64, 17)
        Me.optCircular.TabIndex = 69
        Me.optCircular.TabStop = True
        Me.optCircular.Text = "Circular"
        Me.optCircular.UseVisualStyleBackColor = True
        '
        'FrameRet
        '
        Me.FrameRet.BackColor = System.Drawing.SystemColors.Control
        Me.FrameRet.Controls.Add(Me.txtEsp)
        Me.FrameRet.Controls.Add(Me.txtLarg)
        Me.FrameRet.Controls.Add(Me.Label31)
        Me.FrameRet.Controls.Add(Me.Label30)
        Me.FrameRet.Enabled = False
        Me.FrameRet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameRet.Location = New System.Drawing.Point(168, 40)
        Me.FrameRet.Name = "FrameRet"
        Me.FrameRet.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameRet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameRet.Size = New System.Drawing.Size(153, 81)
        Me.FrameRet.TabIndex = 36
        Me.FrameRet.TabStop = False
        Me.FrameRet.Text = "Dados :"
        '
        'txtEsp
        '
        Me.txtEsp.AcceptsReturn = True
        Me.txtEsp.BackColor = System.Drawing.SystemColors.Window
        Me.txtEsp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEsp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEsp.Location = New System.Drawing.Point(72, 48)
        Me.txtEsp.MaxLength = 0
        Me.txtEsp.Name = "txtEsp"
        Me.txtEsp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEsp.Size = New System.Drawing.Size(41, 22)
        Me.txtEsp.TabIndex = 7
        Me.txtEsp.Text = "1,6"
        '
        'txtLarg
        '
        Me.txtLarg.AcceptsReturn = True
        Me.txtLarg.BackColor = System.Drawing.SystemColors.Window
        Me.txtLarg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLarg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLarg.Location = New System.Drawing.Point(72, 16)
        Me.txtLarg.MaxLength = 0
        Me.txtLarg.Name = "txtLarg"
        Me.txtLarg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLarg.Size = New System.Drawing.Size(41, 22)
        Me.txtLarg.TabIndex = 6
        Me.txtLarg.Text = "10"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(7, 48)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(69, 17)
        Me.Label31.TabIndex = 29
        Me.Label31.Text = "Espessura :"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(7, 19)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(69, 17)
        Me.Label30.TabIndex = 28
        Me.Label30.Text = "Largura :"
        '
        'frameCirc
        '
        Me.frameCirc.BackColor = System.Drawing.SystemColors.Control
        Me.frameCirc.Controls.Add(Me.txtDiam)
        Me.frameCirc.Controls.Add(Me.Label32)
        Me.frameCirc.Controls.Add(Me.List2)
        Me.frameCirc.Controls.Add(Me.OptInformar)
        Me.frameCirc.Controls.Add(Me.optPadrao)
        Me.frameCirc.Controls.Add(Me.Label12)
        Me.frameCirc.Controls.Add(Me.Label13)
        Me.frameCirc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameCirc.Location = New System.Drawing.Point(8, 40)
        Me.frameCirc.Name = "frameCirc"
        Me.frameCirc.Padding = New System.Windows.Forms.Padding(0)
        Me.frameCirc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameCirc.Size = New System.Drawing.Size(145, 129)
        Me.frameCirc.TabIndex = 32
        Me.frameCirc.TabStop = False
        Me.frameCirc.Text = "Utilizando :"
        '
        'txtDiam
        '
        Me.txtDiam.AcceptsReturn = True
        Me.txtDiam.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiam.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiam.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDiam.Location = New System.Drawing.Point(72, 93)
        Me.txtDiam.MaxLength = 0
        Me.txtDiam.Name = "txtDiam"
        Me.txtDiam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiam.Size = New System.Drawing.Size(41, 22)
        Me.txtDiam.TabIndex = 5
        Me.txtDiam.Text = "4,5"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(8, 93)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(78, 17)
        Me.Label32.TabIndex = 74
        Me.Label32.Text = "Diâmetro :"
        '
        'List2
        '
        Me.List2.FormattingEnabled = True
        Me.List2.Location = New System.Drawing.Point(32, 34)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(76, 30)
        Me.List2.TabIndex = 73
        '
        'OptInformar
        '
        Me.OptInformar.AutoSize = True
        Me.OptInformar.Location = New System.Drawing.Point(8, 68)
        Me.OptInformar.Name = "OptInformar"
        Me.OptInformar.Size = New System.Drawing.Size(119, 17)
        Me.OptInformar.TabIndex = 72
        Me.OptInformar.Text = "Informar Diâmetro"
        Me.OptInformar.UseVisualStyleBackColor = True
        '
        'optPadrao
        '
        Me.optPadrao.AutoSize = True
        Me.optPadrao.Checked = True
        Me.optPadrao.Location = New System.Drawing.Point(8, 17)
        Me.optPadrao.Name = "optPadrao"
        Me.optPadrao.Size = New System.Drawing.Size(111, 17)
        Me.optPadrao.TabIndex = 71
        Me.optPadrao.TabStop = True
        Me.optPadrao.Text = "Diâmetro Padrão"
        Me.optPadrao.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(112, 35)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(35, 17)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "mm²"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(120, 93)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(17, 17)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "mm"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.List1)
        Me.Frame3.Controls.Add(Me.OptRaio)
        Me.Frame3.Controls.Add(Me.OptNivel)
        Me.Frame3.Controls.Add(Me.txtRaio)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 376)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(329, 73)
        Me.Frame3.TabIndex = 29
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Utilizando :"
        '
        'List1
        '
        Me.List1.FormattingEnabled = True
        Me.List1.Location = New System.Drawing.Point(40, 36)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(76, 30)
        Me.List1.TabIndex = 75
        '
        'OptRaio
        '
        Me.OptRaio.AutoSize = True
        Me.OptRaio.Location = New System.Drawing.Point(168, 16)
        Me.OptRaio.Name = "OptRaio"
        Me.OptRaio.Size = New System.Drawing.Size(113, 17)
        Me.OptRaio.TabIndex = 74
        Me.OptRaio.Text = "Corrente do Raio"
        Me.OptRaio.UseVisualStyleBackColor = True
        '
        'OptNivel
        '
        Me.OptNivel.AutoSize = True
        Me.OptNivel.Checked = True
        Me.OptNivel.Location = New System.Drawing.Point(16, 16)
        Me.OptNivel.Name = "OptNivel"
        Me.OptNivel.Size = New System.Drawing.Size(114, 17)
        Me.OptNivel.TabIndex = 73
        Me.OptNivel.TabStop = True
        Me.OptNivel.Text = "Nível de Proteção"
        Me.OptNivel.UseVisualStyleBackColor = True
        '
        'txtRaio
        '
        Me.txtRaio.AcceptsReturn = True
        Me.txtRaio.BackColor = System.Drawing.SystemColors.Window
        Me.txtRaio.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRaio.Enabled = False
        Me.txtRaio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRaio.Location = New System.Drawing.Point(216, 37)
        Me.txtRaio.MaxLength = 0
        Me.txtRaio.Name = "txtRaio"
        Me.txtRaio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRaio.Size = New System.Drawing.Size(49, 22)
        Me.txtRaio.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Enabled = False
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(272, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(25, 17)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "kA"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Option3)
        Me.Frame2.Controls.Add(Me.Option2)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 136)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(329, 41)
        Me.Frame2.TabIndex = 28
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Meio :"
        '
        'Option3
        '
        Me.Option3.AutoSize = True
        Me.Option3.Location = New System.Drawing.Point(168, 15)
        Me.Option3.Name = "Option3"
        Me.Option3.Size = New System.Drawing.Size(72, 17)
        Me.Option3.TabIndex = 68
        Me.Option3.Text = "Concreto"
        Me.Option3.UseVisualStyleBackColor = True
        '
        'Option2
        '
        Me.Option2.AutoSize = True
        Me.Option2.Checked = True
        Me.Option2.Location = New System.Drawing.Point(16, 15)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(36, 17)
        Me.Option2.TabIndex = 67
        Me.Option2.TabStop = True
        Me.Option2.Text = "Ar"
        Me.Option2.UseVisualStyleBackColor = True
        '
        'txtCotaD
        '
        Me.txtCotaD.AcceptsReturn = True
        Me.txtCotaD.BackColor = System.Drawing.SystemColors.Window
        Me.txtCotaD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCotaD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCotaD.Location = New System.Drawing.Point(200, 100)
        Me.txtCotaD.MaxLength = 0
        Me.txtCotaD.Name = "txtCotaD"
        Me.txtCotaD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCotaD.Size = New System.Drawing.Size(41, 22)
        Me.txtCotaD.TabIndex = 3
        Me.txtCotaD.Text = "20"
        '
        'txtCotaC
        '
        Me.txtCotaC.AcceptsReturn = True
        Me.txtCotaC.BackColor = System.Drawing.SystemColors.Window
        Me.txtCotaC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCotaC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCotaC.Location = New System.Drawing.Point(200, 76)
        Me.txtCotaC.MaxLength = 0
        Me.txtCotaC.Name = "txtCotaC"
        Me.txtCotaC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCotaC.Size = New System.Drawing.Size(41, 22)
        Me.txtCotaC.TabIndex = 2
        Me.txtCotaC.Text = "3"
        '
        'txtCotaB
        '
        Me.txtCotaB.AcceptsReturn = True
        Me.txtCotaB.BackColor = System.Drawing.SystemColors.Window
        Me.txtCotaB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCotaB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCotaB.Location = New System.Drawing.Point(60, 100)
        Me.txtCotaB.MaxLength = 0
        Me.txtCotaB.Name = "txtCotaB"
        Me.txtCotaB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCotaB.Size = New System.Drawing.Size(41, 22)
        Me.txtCotaB.TabIndex = 1
        Me.txtCotaB.Text = "1"
        '
        'txtCotaA
        '
        Me.txtCotaA.AcceptsReturn = True
        Me.txtCotaA.BackColor = System.Drawing.SystemColors.Window
        Me.txtCotaA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCotaA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCotaA.Location = New System.Drawing.Point(60, 76)
        Me.txtCotaA.MaxLength = 0
        Me.txtCotaA.Name = "txtCotaA"
        Me.txtCotaA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCotaA.Size = New System.Drawing.Size(41, 22)
        Me.txtCotaA.TabIndex = 0
        Me.txtCotaA.Text = "40"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(248, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(25, 17)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "(m)"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(248, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(25, 17)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "(m)"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(108, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(25, 17)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "(m)"
        '
        'Image2
        '
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Location = New System.Drawing.Point(8, 40)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(18, 19)
        Me.Image2.TabIndex = 54
        Me.Image2.TabStop = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(108, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(49, 17)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "(m)"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(565, 14)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Informe os campos abaixo para que seja possível efetuar os cálculos do sistema in" & _
            "terno..."
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(393, 17)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Cálculo do sistema interno de proteção - Diferenças de potenciais"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(554, 597)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(87, 23)
        Me.btnClose.TabIndex = 57
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(8, 597)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(87, 23)
        Me.btnHelp.TabIndex = 58
        Me.btnHelp.Text = "&Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(343, 597)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(109, 23)
        Me.btnPrint.TabIndex = 59
        Me.btnPrint.Text = "&Imprimir"
        Me.btnPrint.UseVisualStyleBackColor = True
        Me.btnPrint.Visible = False
        '
        'btnCalc
        '
        Me.btnCalc.Location = New System.Drawing.Point(460, 597)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(87, 23)
        Me.btnCalc.TabIndex = 60
        Me.btnCalc.Text = "&Calcular"
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(32, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(305, 17)
        Me.Label11.TabIndex = 61
        Me.Label11.Text = "INFORME OS DADOS ABAIXO :"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(8, 76)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(49, 17)
        Me.Label26.TabIndex = 62
        Me.Label26.Text = "Cota A :"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(8, 101)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(49, 17)
        Me.Label27.TabIndex = 63
        Me.Label27.Text = "Cota B :"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(145, 76)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(49, 17)
        Me.Label28.TabIndex = 64
        Me.Label28.Text = "Cota C :"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(145, 101)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(49, 17)
        Me.Label29.TabIndex = 65
        Me.Label29.Text = "Cota D : "
        '
        'frmDif
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(647, 627)
        Me.Controls.Add(Me.txtCotaB)
        Me.Controls.Add(Me.txtCotaA)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.txtCotaD)
        Me.Controls.Add(Me.txtCotaC)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Image2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDif"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sistema interno de proteção"
        Me.Frame8.ResumeLayout(False)
        CType(Me.Image5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.FrameRet.ResumeLayout(False)
        Me.FrameRet.PerformLayout()
        Me.frameCirc.ResumeLayout(False)
        Me.frameCirc.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
    Friend WithEvents Option3 As System.Windows.Forms.RadioButton
    Friend WithEvents Option2 As System.Windows.Forms.RadioButton
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents OptRetangular As System.Windows.Forms.RadioButton
    Friend WithEvents optCircular As System.Windows.Forms.RadioButton
    Friend WithEvents OptInformar As System.Windows.Forms.RadioButton
    Friend WithEvents optPadrao As System.Windows.Forms.RadioButton
    Friend WithEvents OptNivel As System.Windows.Forms.RadioButton
    Friend WithEvents List2 As System.Windows.Forms.ListBox
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents OptRaio As System.Windows.Forms.RadioButton
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
#End Region
End Class
