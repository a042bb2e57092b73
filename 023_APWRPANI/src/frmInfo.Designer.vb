<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfo
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents lblAlt As System.Windows.Forms.TextBox
	Public WithEvents lblLarg As System.Windows.Forms.TextBox
	Public WithEvents lblcomp As System.Windows.Forms.TextBox
	Public WithEvents Label46 As System.Windows.Forms.Label
	Public WithEvents Label44 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblProt As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label35 As System.Windows.Forms.Label
	Public WithEvents PicAlerta As System.Windows.Forms.Panel
	Public WithEvents lblNg As System.Windows.Forms.TextBox
	Public WithEvents lblAe As System.Windows.Forms.TextBox
	Public WithEvents lblNd As System.Windows.Forms.TextBox
	Public WithEvents lblNc As System.Windows.Forms.TextBox
	Public WithEvents txtCodProj As System.Windows.Forms.TextBox
	Public WithEvents lblResult As System.Windows.Forms.Label
	Public WithEvents Label55 As System.Windows.Forms.Label
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents Label43 As System.Windows.Forms.Label
	Public WithEvents Label42 As System.Windows.Forms.Label
	Public WithEvents Label41 As System.Windows.Forms.Label
	Public WithEvents Label40 As System.Windows.Forms.Label
	Public WithEvents Label51 As System.Windows.Forms.Label
	Public WithEvents Label50 As System.Windows.Forms.Label
	Public WithEvents Label49 As System.Windows.Forms.Label
	Public WithEvents Label48 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents SSTab1 As System.Windows.Forms.TabControl
	Public WithEvents lblNivel As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents Label24 As System.Windows.Forms.Label
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents Label26 As System.Windows.Forms.Label
	Public WithEvents Label27 As System.Windows.Forms.Label
	Public WithEvents Label28 As System.Windows.Forms.Label
	Public WithEvents Label29 As System.Windows.Forms.Label
	Public WithEvents Label30 As System.Windows.Forms.Label
	Public WithEvents Label31 As System.Windows.Forms.Label
	Public WithEvents Label32 As System.Windows.Forms.Label
	Public WithEvents Label33 As System.Windows.Forms.Label
	Public WithEvents Label34 As System.Windows.Forms.Label
	Public WithEvents lblTipo As System.Windows.Forms.Label
	Public WithEvents lblConstr As System.Windows.Forms.Label
	Public WithEvents lblCont As System.Windows.Forms.Label
	Public WithEvents lblLoc As System.Windows.Forms.Label
	Public WithEvents lblTop As System.Windows.Forms.Label
	Public WithEvents lblIndice As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents btnClose As System.Windows.Forms.Button
	Friend WithEvents btnCalc As System.Windows.Forms.Button
	Friend WithEvents btnPrint As System.Windows.Forms.Button
	Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
	Friend WithEvents cboPlano As System.Windows.Forms.ComboBox
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SSTab1 = New System.Windows.Forms.TabControl
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.Label20 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.lblProt = New System.Windows.Forms.Label
        Me.cboPlano = New System.Windows.Forms.ComboBox
        Me.btnEdit = New System.Windows.Forms.Button
        Me.lblAlt = New System.Windows.Forms.TextBox
        Me.lblLarg = New System.Windows.Forms.TextBox
        Me.lblcomp = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.PicAlerta = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.lblNg = New System.Windows.Forms.TextBox
        Me.lblAe = New System.Windows.Forms.TextBox
        Me.lblNd = New System.Windows.Forms.TextBox
        Me.lblNc = New System.Windows.Forms.TextBox
        Me.txtCodProj = New System.Windows.Forms.TextBox
        Me.Picture1 = New System.Windows.Forms.Panel
        Me.lblResult = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.lblNivel = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblTipo = New System.Windows.Forms.Label
        Me.lblConstr = New System.Windows.Forms.Label
        Me.lblCont = New System.Windows.Forms.Label
        Me.lblLoc = New System.Windows.Forms.Label
        Me.lblTop = New System.Windows.Forms.Label
        Me.lblIndice = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnCalc = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.PicAlerta.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(8, 48)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.Size = New System.Drawing.Size(500, 457)
        Me.SSTab1.TabIndex = 15
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me._SSTab1_TabPage0.Controls.Add(Me.Label20)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame1)
        Me._SSTab1_TabPage0.Controls.Add(Me.Frame3)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(492, 431)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "Informações sobre o plano"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(48, 432)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(401, 17)
        Me.Label20.TabIndex = 112
        Me.Label20.Text = "Salvando dados do novo projeto a ser protegido"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.lblProt)
        Me.Frame1.Controls.Add(Me.cboPlano)
        Me.Frame1.Controls.Add(Me.btnEdit)
        Me.Frame1.Controls.Add(Me.lblAlt)
        Me.Frame1.Controls.Add(Me.lblLarg)
        Me.Frame1.Controls.Add(Me.lblcomp)
        Me.Frame1.Controls.Add(Me.Label46)
        Me.Frame1.Controls.Add(Me.Label44)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label19)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame1.Location = New System.Drawing.Point(8, 6)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(473, 141)
        Me.Frame1.TabIndex = 30
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Informações sobre o plano selecionado :"
        '
        'lblProt
        '
        Me.lblProt.BackColor = System.Drawing.SystemColors.Control
        Me.lblProt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblProt.Location = New System.Drawing.Point(163, 112)
        Me.lblProt.Name = "lblProt"
        Me.lblProt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProt.Size = New System.Drawing.Size(78, 19)
        Me.lblProt.TabIndex = 4
        '
        'cboPlano
        '
        Me.cboPlano.FormattingEnabled = True
        Me.cboPlano.Location = New System.Drawing.Point(163, 17)
        Me.cboPlano.Name = "cboPlano"
        Me.cboPlano.Size = New System.Drawing.Size(302, 21)
        Me.cboPlano.TabIndex = 0
        '
        'btnEdit
        '
        Me.btnEdit.ForeColor = System.Drawing.Color.Black
        Me.btnEdit.Location = New System.Drawing.Point(352, 43)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(113, 24)
        Me.btnEdit.TabIndex = 4
        Me.btnEdit.Text = "&Editar Planos"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'lblAlt
        '
        Me.lblAlt.AcceptsReturn = True
        Me.lblAlt.BackColor = System.Drawing.SystemColors.Window
        Me.lblAlt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblAlt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAlt.Location = New System.Drawing.Point(163, 88)
        Me.lblAlt.MaxLength = 0
        Me.lblAlt.Name = "lblAlt"
        Me.lblAlt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlt.Size = New System.Drawing.Size(78, 22)
        Me.lblAlt.TabIndex = 3
        '
        'lblLarg
        '
        Me.lblLarg.AcceptsReturn = True
        Me.lblLarg.BackColor = System.Drawing.SystemColors.Window
        Me.lblLarg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblLarg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblLarg.Location = New System.Drawing.Point(163, 64)
        Me.lblLarg.MaxLength = 0
        Me.lblLarg.Name = "lblLarg"
        Me.lblLarg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLarg.Size = New System.Drawing.Size(78, 22)
        Me.lblLarg.TabIndex = 2
        '
        'lblcomp
        '
        Me.lblcomp.AcceptsReturn = True
        Me.lblcomp.BackColor = System.Drawing.SystemColors.Window
        Me.lblcomp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblcomp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblcomp.Location = New System.Drawing.Point(163, 40)
        Me.lblcomp.MaxLength = 0
        Me.lblcomp.Name = "lblcomp"
        Me.lblcomp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblcomp.Size = New System.Drawing.Size(78, 22)
        Me.lblcomp.TabIndex = 1
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(248, 88)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(33, 17)
        Me.Label46.TabIndex = 75
        Me.Label46.Text = "(m)"
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.SystemColors.Control
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(248, 64)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(33, 17)
        Me.Label44.TabIndex = 74
        Me.Label44.Text = "(m)"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(248, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(33, 17)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "(m)"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 112)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(105, 17)
        Me.Label19.TabIndex = 35
        Me.Label19.Text = "Nível de proteção :"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(89, 17)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Altura do plano :"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(73, 17)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Largura :"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(97, 17)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Comprimento :"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(161, 17)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Selecione o plano desejado :"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.PicAlerta)
        Me.Frame3.Controls.Add(Me.lblNg)
        Me.Frame3.Controls.Add(Me.lblAe)
        Me.Frame3.Controls.Add(Me.lblNd)
        Me.Frame3.Controls.Add(Me.lblNc)
        Me.Frame3.Controls.Add(Me.txtCodProj)
        Me.Frame3.Controls.Add(Me.Picture1)
        Me.Frame3.Controls.Add(Me.Label43)
        Me.Frame3.Controls.Add(Me.Label42)
        Me.Frame3.Controls.Add(Me.Label41)
        Me.Frame3.Controls.Add(Me.Label40)
        Me.Frame3.Controls.Add(Me.Label51)
        Me.Frame3.Controls.Add(Me.Label50)
        Me.Frame3.Controls.Add(Me.Label49)
        Me.Frame3.Controls.Add(Me.Label48)
        Me.Frame3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame3.Location = New System.Drawing.Point(8, 151)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(473, 271)
        Me.Frame3.TabIndex = 99
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Cálculos :"
        '
        'PicAlerta
        '
        Me.PicAlerta.BackColor = System.Drawing.Color.Black
        Me.PicAlerta.Controls.Add(Me.Label10)
        Me.PicAlerta.Controls.Add(Me.Label9)
        Me.PicAlerta.Controls.Add(Me.Label35)
        Me.PicAlerta.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicAlerta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PicAlerta.Location = New System.Drawing.Point(108, 66)
        Me.PicAlerta.Name = "PicAlerta"
        Me.PicAlerta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicAlerta.Size = New System.Drawing.Size(264, 83)
        Me.PicAlerta.TabIndex = 113
        Me.PicAlerta.TabStop = True
        Me.PicAlerta.Visible = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(-9, 61)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(283, 1)
        Me.Label10.TabIndex = 116
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(-3, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(283, 1)
        Me.Label9.TabIndex = 115
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(9, 28)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(248, 29)
        Me.Label35.TabIndex = 114
        Me.Label35.Text = "Não é feito os cálculos para os tipos de planos de Perfil e Quadras"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblNg
        '
        Me.lblNg.AcceptsReturn = True
        Me.lblNg.BackColor = System.Drawing.SystemColors.Window
        Me.lblNg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblNg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNg.Location = New System.Drawing.Point(280, 16)
        Me.lblNg.MaxLength = 0
        Me.lblNg.Name = "lblNg"
        Me.lblNg.ReadOnly = True
        Me.lblNg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNg.Size = New System.Drawing.Size(185, 22)
        Me.lblNg.TabIndex = 6
        '
        'lblAe
        '
        Me.lblAe.AcceptsReturn = True
        Me.lblAe.BackColor = System.Drawing.SystemColors.Window
        Me.lblAe.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblAe.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAe.Location = New System.Drawing.Point(280, 40)
        Me.lblAe.MaxLength = 0
        Me.lblAe.Name = "lblAe"
        Me.lblAe.ReadOnly = True
        Me.lblAe.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAe.Size = New System.Drawing.Size(185, 22)
        Me.lblAe.TabIndex = 7
        '
        'lblNd
        '
        Me.lblNd.AcceptsReturn = True
        Me.lblNd.BackColor = System.Drawing.SystemColors.Window
        Me.lblNd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblNd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNd.Location = New System.Drawing.Point(280, 64)
        Me.lblNd.MaxLength = 0
        Me.lblNd.Name = "lblNd"
        Me.lblNd.ReadOnly = True
        Me.lblNd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNd.Size = New System.Drawing.Size(185, 22)
        Me.lblNd.TabIndex = 8
        '
        'lblNc
        '
        Me.lblNc.AcceptsReturn = True
        Me.lblNc.BackColor = System.Drawing.SystemColors.Window
        Me.lblNc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblNc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNc.Location = New System.Drawing.Point(280, 88)
        Me.lblNc.MaxLength = 0
        Me.lblNc.Name = "lblNc"
        Me.lblNc.ReadOnly = True
        Me.lblNc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNc.Size = New System.Drawing.Size(185, 22)
        Me.lblNc.TabIndex = 9
        '
        'txtCodProj
        '
        Me.txtCodProj.AcceptsReturn = True
        Me.txtCodProj.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodProj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodProj.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodProj.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodProj.Location = New System.Drawing.Point(376, 88)
        Me.txtCodProj.MaxLength = 0
        Me.txtCodProj.Name = "txtCodProj"
        Me.txtCodProj.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodProj.Size = New System.Drawing.Size(41, 22)
        Me.txtCodProj.TabIndex = 103
        Me.txtCodProj.Visible = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.Gray
        Me.Picture1.Controls.Add(Me.lblResult)
        Me.Picture1.Controls.Add(Me.Label55)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(8, 184)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(457, 80)
        Me.Picture1.TabIndex = 100
        Me.Picture1.TabStop = True
        '
        'lblResult
        '
        Me.lblResult.BackColor = System.Drawing.Color.Transparent
        Me.lblResult.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResult.ForeColor = System.Drawing.Color.White
        Me.lblResult.Location = New System.Drawing.Point(16, 21)
        Me.lblResult.Name = "lblResult"
        Me.lblResult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResult.Size = New System.Drawing.Size(433, 53)
        Me.lblResult.TabIndex = 102
        Me.lblResult.Text = "Informação sobre a opção selecionada"
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Location = New System.Drawing.Point(6, 4)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(265, 13)
        Me.Label55.TabIndex = 101
        Me.Label55.Text = "Conclusão :"
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.SystemColors.Control
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(8, 88)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(265, 17)
        Me.Label43.TabIndex = 111
        Me.Label43.Text = "Cálculo do Nc (Frequência admissivel de danos)          :"
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.SystemColors.Control
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(8, 64)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(265, 17)
        Me.Label42.TabIndex = 110
        Me.Label42.Text = "Cálculo da Nd (Frequência média anual perecível)       :"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.SystemColors.Control
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(8, 40)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(265, 17)
        Me.Label41.TabIndex = 109
        Me.Label41.Text = "Cálculo da Ae (Área equivalente)                                   :"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(8, 16)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(265, 17)
        Me.Label40.TabIndex = 108
        Me.Label40.Text = "Cálculo do Ng (Densidade de descargas atmosféricas) :"
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(24, 160)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(353, 17)
        Me.Label51.TabIndex = 107
        Me.Label51.Text = "c) se Nc < 10 ^ -5. Não há a necessidade de um SPDA"
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.SystemColors.Control
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(24, 144)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(337, 17)
        Me.Label50.TabIndex = 106
        Me.Label50.Text = "b) se 10 ^ -3 > Nc > 10 ^ -5, a conveniência de um SPDA"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.SystemColors.Control
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(24, 128)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(361, 17)
        Me.Label49.TabIndex = 105
        Me.Label49.Text = "a) se Nc >= 10 ^ -3, a restrutura requer um SPDA"
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.SystemColors.Control
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(8, 112)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(265, 17)
        Me.Label48.TabIndex = 104
        Me.Label48.Text = "Sendo que :"
        '
        'lblNivel
        '
        Me.lblNivel.BackColor = System.Drawing.Color.White
        Me.lblNivel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNivel.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblNivel.Location = New System.Drawing.Point(-96, 408)
        Me.lblNivel.Name = "lblNivel"
        Me.lblNivel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNivel.Size = New System.Drawing.Size(409, 17)
        Me.lblNivel.TabIndex = 98
        Me.lblNivel.Text = "Não informado"
        Me.lblNivel.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(161, 17)
        Me.Label2.TabIndex = 97
        Me.Label2.Text = "Tipo de ocupação da estrutura :"
        Me.Label2.Visible = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(16, 184)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(105, 17)
        Me.Label18.TabIndex = 96
        Me.Label18.Text = "Indice Cerâunico :"
        Me.Label18.Visible = False
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(16, 104)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(161, 17)
        Me.Label21.TabIndex = 95
        Me.Label21.Text = "Tipo de construção da estrutura :"
        Me.Label21.Visible = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(16, 120)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(353, 17)
        Me.Label22.TabIndex = 94
        Me.Label22.Text = "Conteúdo da estruturas :"
        Me.Label22.Visible = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(16, 136)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(337, 17)
        Me.Label23.TabIndex = 93
        Me.Label23.Text = "Localização da estrutura :"
        Me.Label23.Visible = False
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(16, 152)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(337, 17)
        Me.Label24.TabIndex = 92
        Me.Label24.Text = "Topografia da região :"
        Me.Label24.Visible = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(328, 88)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(49, 17)
        Me.Label25.TabIndex = 91
        Me.Label25.Text = "FATOR : "
        Me.Label25.Visible = False
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(376, 88)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(49, 17)
        Me.Label26.TabIndex = 90
        Me.Label26.Visible = False
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(328, 104)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(49, 17)
        Me.Label27.TabIndex = 89
        Me.Label27.Text = "FATOR : "
        Me.Label27.Visible = False
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(376, 104)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(49, 17)
        Me.Label28.TabIndex = 88
        Me.Label28.Visible = False
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(328, 120)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(49, 17)
        Me.Label29.TabIndex = 87
        Me.Label29.Text = "FATOR : "
        Me.Label29.Visible = False
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(376, 120)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(49, 17)
        Me.Label30.TabIndex = 86
        Me.Label30.Visible = False
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(328, 136)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(49, 17)
        Me.Label31.TabIndex = 85
        Me.Label31.Text = "FATOR : "
        Me.Label31.Visible = False
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(376, 136)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(49, 17)
        Me.Label32.TabIndex = 84
        Me.Label32.Visible = False
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(328, 152)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(49, 17)
        Me.Label33.TabIndex = 83
        Me.Label33.Text = "FATOR : "
        Me.Label33.Visible = False
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(376, 152)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(49, 17)
        Me.Label34.TabIndex = 82
        Me.Label34.Visible = False
        '
        'lblTipo
        '
        Me.lblTipo.BackColor = System.Drawing.Color.White
        Me.lblTipo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTipo.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblTipo.Location = New System.Drawing.Point(-88, 88)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTipo.Size = New System.Drawing.Size(409, 17)
        Me.lblTipo.TabIndex = 81
        Me.lblTipo.Text = "Não informado"
        Me.lblTipo.Visible = False
        '
        'lblConstr
        '
        Me.lblConstr.BackColor = System.Drawing.Color.White
        Me.lblConstr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblConstr.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblConstr.Location = New System.Drawing.Point(-88, 104)
        Me.lblConstr.Name = "lblConstr"
        Me.lblConstr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblConstr.Size = New System.Drawing.Size(409, 17)
        Me.lblConstr.TabIndex = 80
        Me.lblConstr.Text = "Não informado"
        Me.lblConstr.Visible = False
        '
        'lblCont
        '
        Me.lblCont.BackColor = System.Drawing.Color.White
        Me.lblCont.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCont.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCont.Location = New System.Drawing.Point(-88, 120)
        Me.lblCont.Name = "lblCont"
        Me.lblCont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCont.Size = New System.Drawing.Size(409, 17)
        Me.lblCont.TabIndex = 79
        Me.lblCont.Text = "Não informado"
        Me.lblCont.Visible = False
        '
        'lblLoc
        '
        Me.lblLoc.BackColor = System.Drawing.Color.White
        Me.lblLoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLoc.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblLoc.Location = New System.Drawing.Point(-88, 136)
        Me.lblLoc.Name = "lblLoc"
        Me.lblLoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLoc.Size = New System.Drawing.Size(409, 17)
        Me.lblLoc.TabIndex = 78
        Me.lblLoc.Text = "Não informado"
        Me.lblLoc.Visible = False
        '
        'lblTop
        '
        Me.lblTop.BackColor = System.Drawing.Color.White
        Me.lblTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTop.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblTop.Location = New System.Drawing.Point(-88, 152)
        Me.lblTop.Name = "lblTop"
        Me.lblTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTop.Size = New System.Drawing.Size(409, 17)
        Me.lblTop.TabIndex = 77
        Me.lblTop.Text = "Não informado"
        Me.lblTop.Visible = False
        '
        'lblIndice
        '
        Me.lblIndice.BackColor = System.Drawing.Color.White
        Me.lblIndice.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIndice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblIndice.Location = New System.Drawing.Point(-88, 184)
        Me.lblIndice.Name = "lblIndice"
        Me.lblIndice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIndice.Size = New System.Drawing.Size(409, 17)
        Me.lblIndice.TabIndex = 76
        Me.lblIndice.Text = "Não informado"
        Me.lblIndice.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(498, 32)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Informe o nome do plano desejado para o cálculo do SPDA. Após informar o plano, o" & _
            "s valores padrões serão carregados (Comprimento, largura...)"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(9, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(393, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Determinação do SPDA"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(431, 511)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(77, 24)
        Me.btnClose.TabIndex = 99
        Me.btnClose.Text = "&Sair"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.Location = New System.Drawing.Point(348, 511)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(77, 24)
        Me.btnCalc.TabIndex = 100
        Me.btnCalc.Text = "&Calcular"
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(265, 511)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(77, 24)
        Me.btnPrint.TabIndex = 101
        Me.btnPrint.Text = "&Imprimir"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(8, 511)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(77, 24)
        Me.btnHelp.TabIndex = 102
        Me.btnHelp.Text = "&Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'frmInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(513, 539)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.lblNivel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.lblTipo)
        Me.Controls.Add(Me.lblConstr)
        Me.Controls.Add(Me.lblCont)
        Me.Controls.Add(Me.lblLoc)
        Me.Controls.Add(Me.lblTop)
        Me.Controls.Add(Me.lblIndice)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfo"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Método de seleção de nível de proteção"
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.PicAlerta.ResumeLayout(False)
        Me.Picture1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
