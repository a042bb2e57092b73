Imports System.ComponentModel
Imports System.Resources
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalculo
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
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Text5 As System.Windows.Forms.TextBox
	Public WithEvents Text6 As System.Windows.Forms.TextBox
	Public WithEvents Text7 As System.Windows.Forms.TextBox
	Public WithEvents Text8 As System.Windows.Forms.TextBox
	Public WithEvents Text9 As System.Windows.Forms.TextBox
	Public WithEvents Text10 As System.Windows.Forms.TextBox
	Public WithEvents Text11 As System.Windows.Forms.TextBox
	Public WithEvents Text12 As System.Windows.Forms.TextBox
	Public WithEvents Text13 As System.Windows.Forms.TextBox
	Public WithEvents Text21 As System.Windows.Forms.TextBox
	Public WithEvents Text22 As System.Windows.Forms.TextBox
	Public WithEvents Text23 As System.Windows.Forms.TextBox
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents Label46 As System.Windows.Forms.Label
	Public WithEvents Label47 As System.Windows.Forms.Label
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Text14 As System.Windows.Forms.TextBox
	Public WithEvents Text15 As System.Windows.Forms.TextBox
	Public WithEvents Text16 As System.Windows.Forms.TextBox
	Public WithEvents Text17 As System.Windows.Forms.TextBox
	Public WithEvents Text18 As System.Windows.Forms.TextBox
	Public WithEvents Text19 As System.Windows.Forms.TextBox
	Public WithEvents Text20 As System.Windows.Forms.TextBox
	Public WithEvents Label35 As System.Windows.Forms.Label
	Public WithEvents Label34 As System.Windows.Forms.Label
	Public WithEvents Label33 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label31 As System.Windows.Forms.Label
	Public WithEvents Label32 As System.Windows.Forms.Label
	Public WithEvents Label36 As System.Windows.Forms.Label
	Public WithEvents Label37 As System.Windows.Forms.Label
	Public WithEvents Label38 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label39 As System.Windows.Forms.Label
	Public WithEvents Label40 As System.Windows.Forms.Label
	Public WithEvents Label41 As System.Windows.Forms.Label
	Public WithEvents Label42 As System.Windows.Forms.Label
	Public WithEvents Label43 As System.Windows.Forms.Label
	Public WithEvents Label44 As System.Windows.Forms.Label
	Public WithEvents Label45 As System.Windows.Forms.Label
	Public WithEvents info1 As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Label27 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label30 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents quartos As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents andar As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents ptoex As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents quant As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents area As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents pav As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents Label29 As System.Windows.Forms.Label
	Public WithEvents QuantSala As System.Windows.Forms.Label
	Public WithEvents Label25 As System.Windows.Forms.Label
	Public WithEvents PtoSala As System.Windows.Forms.Label
	Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents sala As System.Windows.Forms.Label
	Public WithEvents Label28 As System.Windows.Forms.Label
	Public WithEvents PtoLoja As System.Windows.Forms.Label
	Public WithEvents Label26 As System.Windows.Forms.Label
	Public WithEvents ALoja As System.Windows.Forms.Label
	Public WithEvents Label24 As System.Windows.Forms.Label
	Public WithEvents PCom As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents QuantLoja As System.Windows.Forms.Label
	Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Public WithEvents Label48 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCalculo))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Text4 = New System.Windows.Forms.TextBox
		Me.Text5 = New System.Windows.Forms.TextBox
		Me.Text6 = New System.Windows.Forms.TextBox
		Me.Text7 = New System.Windows.Forms.TextBox
		Me.Text8 = New System.Windows.Forms.TextBox
		Me.Text9 = New System.Windows.Forms.TextBox
		Me.Text10 = New System.Windows.Forms.TextBox
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me.Text11 = New System.Windows.Forms.TextBox
		Me.Text12 = New System.Windows.Forms.TextBox
		Me.Text13 = New System.Windows.Forms.TextBox
		Me.Text21 = New System.Windows.Forms.TextBox
		Me.Text22 = New System.Windows.Forms.TextBox
		Me.Text23 = New System.Windows.Forms.TextBox
		Me.Label19 = New System.Windows.Forms.Label
		Me.Label20 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label46 = New System.Windows.Forms.Label
		Me.Label47 = New System.Windows.Forms.Label
		Me.Text14 = New System.Windows.Forms.TextBox
		Me.Text15 = New System.Windows.Forms.TextBox
		Me.Text16 = New System.Windows.Forms.TextBox
		Me.Text17 = New System.Windows.Forms.TextBox
		Me.Text18 = New System.Windows.Forms.TextBox
		Me.Text19 = New System.Windows.Forms.TextBox
		Me.Text20 = New System.Windows.Forms.TextBox
		Me.Label35 = New System.Windows.Forms.Label
		Me.Label34 = New System.Windows.Forms.Label
		Me.Label33 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label31 = New System.Windows.Forms.Label
		Me.Label32 = New System.Windows.Forms.Label
		Me.Label36 = New System.Windows.Forms.Label
		Me.Label37 = New System.Windows.Forms.Label
		Me.Label38 = New System.Windows.Forms.Label
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label39 = New System.Windows.Forms.Label
		Me.Label40 = New System.Windows.Forms.Label
		Me.Label41 = New System.Windows.Forms.Label
		Me.Label42 = New System.Windows.Forms.Label
		Me.Label43 = New System.Windows.Forms.Label
		Me.Label44 = New System.Windows.Forms.Label
		Me.Label45 = New System.Windows.Forms.Label
		Me.info1 = New System.Windows.Forms.Label
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Text3 = New System.Windows.Forms.TextBox
		Me.Label27 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label30 = New System.Windows.Forms.Label
		Me.SSTab1 = New System.Windows.Forms.TabControl
		Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
		Me.Label9 = New System.Windows.Forms.Label
		Me.andar = New System.Windows.Forms.Label
		Me.ptoex = New System.Windows.Forms.Label
		Me.quant = New System.Windows.Forms.Label
		Me.area = New System.Windows.Forms.Label
		Me.pav = New System.Windows.Forms.Label
		Me.quartos = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage
		Me.PtoSala = New System.Windows.Forms.Label
		Me.PtoLoja = New System.Windows.Forms.Label
		Me.QuantLoja = New System.Windows.Forms.Label
		Me.sala = New System.Windows.Forms.Label
		Me.ALoja = New System.Windows.Forms.Label
		Me.PCom = New System.Windows.Forms.Label
		Me.QuantSala = New System.Windows.Forms.Label
		Me.Label25 = New System.Windows.Forms.Label
		Me.Label29 = New System.Windows.Forms.Label
		Me.Label23 = New System.Windows.Forms.Label
		Me.Label28 = New System.Windows.Forms.Label
		Me.Label26 = New System.Windows.Forms.Label
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.btnHelp = New System.Windows.Forms.Button
		Me.btnCalc = New System.Windows.Forms.Button
		Me.Button2 = New System.Windows.Forms.Button
		Me.btnClose = New System.Windows.Forms.Button
		Me.Label48 = New System.Windows.Forms.Label
		Me.Frame2.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SSTab1.SuspendLayout()
		Me._SSTab1_TabPage0.SuspendLayout()
		Me._SSTab1_TabPage1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Text4)
		Me.Frame2.Controls.Add(Me.Text5)
		Me.Frame2.Controls.Add(Me.Text6)
		Me.Frame2.Controls.Add(Me.Text7)
		Me.Frame2.Controls.Add(Me.Text8)
		Me.Frame2.Controls.Add(Me.Text9)
		Me.Frame2.Controls.Add(Me.Text10)
		Me.Frame2.Controls.Add(Me.Frame4)
		Me.Frame2.Controls.Add(Me.Text14)
		Me.Frame2.Controls.Add(Me.Text15)
		Me.Frame2.Controls.Add(Me.Text16)
		Me.Frame2.Controls.Add(Me.Text17)
		Me.Frame2.Controls.Add(Me.Text18)
		Me.Frame2.Controls.Add(Me.Text19)
		Me.Frame2.Controls.Add(Me.Text20)
		Me.Frame2.Controls.Add(Me.Label35)
		Me.Frame2.Controls.Add(Me.Label34)
		Me.Frame2.Controls.Add(Me.Label33)
		Me.Frame2.Controls.Add(Me.Label12)
		Me.Frame2.Controls.Add(Me.Label13)
		Me.Frame2.Controls.Add(Me.Label14)
		Me.Frame2.Controls.Add(Me.Label15)
		Me.Frame2.Controls.Add(Me.Label16)
		Me.Frame2.Controls.Add(Me.Label17)
		Me.Frame2.Controls.Add(Me.Label31)
		Me.Frame2.Controls.Add(Me.Label32)
		Me.Frame2.Controls.Add(Me.Label36)
		Me.Frame2.Controls.Add(Me.Label37)
		Me.Frame2.Controls.Add(Me.Label38)
		Me.Frame2.Controls.Add(Me.Label18)
		Me.Frame2.Controls.Add(Me.Label39)
		Me.Frame2.Controls.Add(Me.Label40)
		Me.Frame2.Controls.Add(Me.Label41)
		Me.Frame2.Controls.Add(Me.Label42)
		Me.Frame2.Controls.Add(Me.Label43)
		Me.Frame2.Controls.Add(Me.Label44)
		Me.Frame2.Controls.Add(Me.Label45)
		Me.Frame2.Controls.Add(Me.info1)
		Me.Frame2.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.Frame2.Location = New System.Drawing.Point(12, 264)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(696, 249)
		Me.Frame2.TabIndex = 38
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Dados das tubulações, caixas e cabos"
		'
		'Text4
		'
		Me.Text4.AcceptsReturn = True
		Me.Text4.BackColor = System.Drawing.SystemColors.Window
		Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text4.Location = New System.Drawing.Point(143, 76)
		Me.Text4.MaxLength = 0
		Me.Text4.Name = "Text4"
		Me.Text4.ReadOnly = True
		Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text4.Size = New System.Drawing.Size(41, 21)
		Me.Text4.TabIndex = 7
		Me.Text4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text5
		'
		Me.Text5.AcceptsReturn = True
		Me.Text5.BackColor = System.Drawing.SystemColors.Window
		Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text5.Location = New System.Drawing.Point(143, 54)
		Me.Text5.MaxLength = 0
		Me.Text5.Name = "Text5"
		Me.Text5.ReadOnly = True
		Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text5.Size = New System.Drawing.Size(41, 21)
		Me.Text5.TabIndex = 5
		Me.Text5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text6
		'
		Me.Text6.AcceptsReturn = True
		Me.Text6.BackColor = System.Drawing.SystemColors.Window
		Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text6.Location = New System.Drawing.Point(143, 32)
		Me.Text6.MaxLength = 0
		Me.Text6.Name = "Text6"
		Me.Text6.ReadOnly = True
		Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text6.Size = New System.Drawing.Size(41, 21)
		Me.Text6.TabIndex = 3
		Me.Text6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text7
		'
		Me.Text7.AcceptsReturn = True
		Me.Text7.BackColor = System.Drawing.SystemColors.Window
		Me.Text7.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text7.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text7.Location = New System.Drawing.Point(143, 98)
		Me.Text7.MaxLength = 0
		Me.Text7.Name = "Text7"
		Me.Text7.ReadOnly = True
		Me.Text7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text7.Size = New System.Drawing.Size(41, 21)
		Me.Text7.TabIndex = 9
		Me.Text7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text8
		'
		Me.Text8.AcceptsReturn = True
		Me.Text8.BackColor = System.Drawing.SystemColors.Window
		Me.Text8.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text8.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text8.Location = New System.Drawing.Point(435, 32)
		Me.Text8.MaxLength = 0
		Me.Text8.Name = "Text8"
		Me.Text8.ReadOnly = True
		Me.Text8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text8.Size = New System.Drawing.Size(49, 21)
		Me.Text8.TabIndex = 11
		Me.Text8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text9
		'
		Me.Text9.AcceptsReturn = True
		Me.Text9.BackColor = System.Drawing.SystemColors.Window
		Me.Text9.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text9.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text9.Location = New System.Drawing.Point(435, 72)
		Me.Text9.MaxLength = 0
		Me.Text9.Name = "Text9"
		Me.Text9.ReadOnly = True
		Me.Text9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text9.Size = New System.Drawing.Size(49, 21)
		Me.Text9.TabIndex = 13
		Me.Text9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text10
		'
		Me.Text10.AcceptsReturn = True
		Me.Text10.BackColor = System.Drawing.SystemColors.Window
		Me.Text10.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text10.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text10.Location = New System.Drawing.Point(499, 72)
		Me.Text10.MaxLength = 0
		Me.Text10.Name = "Text10"
		Me.Text10.ReadOnly = True
		Me.Text10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text10.Size = New System.Drawing.Size(49, 21)
		Me.Text10.TabIndex = 14
		Me.Text10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.Text11)
		Me.Frame4.Controls.Add(Me.Text12)
		Me.Frame4.Controls.Add(Me.Text13)
		Me.Frame4.Controls.Add(Me.Text21)
		Me.Frame4.Controls.Add(Me.Text22)
		Me.Frame4.Controls.Add(Me.Text23)
		Me.Frame4.Controls.Add(Me.Label19)
		Me.Frame4.Controls.Add(Me.Label20)
		Me.Frame4.Controls.Add(Me.Label21)
		Me.Frame4.Controls.Add(Me.Label46)
		Me.Frame4.Controls.Add(Me.Label47)
		Me.Frame4.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.Frame4.Location = New System.Drawing.Point(8, 139)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame4.Size = New System.Drawing.Size(682, 96)
		Me.Frame4.TabIndex = 46
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Posição das caixas de distribuição :"
		'
		'Text11
		'
		Me.Text11.AcceptsReturn = True
		Me.Text11.BackColor = System.Drawing.SystemColors.Window
		Me.Text11.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text11.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text11.Location = New System.Drawing.Point(251, 24)
		Me.Text11.MaxLength = 0
		Me.Text11.Name = "Text11"
		Me.Text11.ReadOnly = True
		Me.Text11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text11.Size = New System.Drawing.Size(81, 21)
		Me.Text11.TabIndex = 17
		Me.Text11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text12
		'
		Me.Text12.AcceptsReturn = True
		Me.Text12.BackColor = System.Drawing.SystemColors.Window
		Me.Text12.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text12.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text12.Location = New System.Drawing.Point(251, 46)
		Me.Text12.MaxLength = 0
		Me.Text12.Name = "Text12"
		Me.Text12.ReadOnly = True
		Me.Text12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text12.Size = New System.Drawing.Size(81, 21)
		Me.Text12.TabIndex = 19
		Me.Text12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text13
		'
		Me.Text13.AcceptsReturn = True
		Me.Text13.BackColor = System.Drawing.SystemColors.Window
		Me.Text13.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text13.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text13.Location = New System.Drawing.Point(251, 68)
		Me.Text13.MaxLength = 0
		Me.Text13.Name = "Text13"
		Me.Text13.ReadOnly = True
		Me.Text13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text13.Size = New System.Drawing.Size(81, 21)
		Me.Text13.TabIndex = 21
		Me.Text13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text21
		'
		Me.Text21.AcceptsReturn = True
		Me.Text21.BackColor = System.Drawing.SystemColors.Window
		Me.Text21.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text21.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text21.Location = New System.Drawing.Point(355, 24)
		Me.Text21.MaxLength = 0
		Me.Text21.Name = "Text21"
		Me.Text21.ReadOnly = True
		Me.Text21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text21.Size = New System.Drawing.Size(113, 21)
		Me.Text21.TabIndex = 18
		Me.Text21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text22
		'
		Me.Text22.AcceptsReturn = True
		Me.Text22.BackColor = System.Drawing.SystemColors.Window
		Me.Text22.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text22.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text22.Location = New System.Drawing.Point(355, 46)
		Me.Text22.MaxLength = 0
		Me.Text22.Name = "Text22"
		Me.Text22.ReadOnly = True
		Me.Text22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text22.Size = New System.Drawing.Size(113, 21)
		Me.Text22.TabIndex = 20
		Me.Text22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text23
		'
		Me.Text23.AcceptsReturn = True
		Me.Text23.BackColor = System.Drawing.SystemColors.Window
		Me.Text23.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text23.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text23.Location = New System.Drawing.Point(355, 68)
		Me.Text23.MaxLength = 0
		Me.Text23.Name = "Text23"
		Me.Text23.ReadOnly = True
		Me.Text23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text23.Size = New System.Drawing.Size(113, 21)
		Me.Text23.TabIndex = 22
		Me.Text23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(8, 24)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(218, 17)
		Me.Label19.TabIndex = 57
		Me.Label19.Text = "Cabo que alimenta a entrada geral :"
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(8, 46)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(250, 17)
		Me.Label20.TabIndex = 56
		Me.Label20.Text = "Cabo que alimenta a caixa de distribuição :"
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.SystemColors.Control
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label21.Location = New System.Drawing.Point(8, 68)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(250, 17)
		Me.Label21.TabIndex = 55
		Me.Label21.Text = "Cabo que alimenta a caixa de passagem :"
		'
		'Label46
		'
		Me.Label46.BackColor = System.Drawing.SystemColors.Control
		Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label46.Location = New System.Drawing.Point(238, 8)
		Me.Label46.Name = "Label46"
		Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label46.Size = New System.Drawing.Size(110, 17)
		Me.Label46.TabIndex = 54
		Me.Label46.Text = "Número de pares"
		Me.Label46.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label47
		'
		Me.Label47.BackColor = System.Drawing.SystemColors.Control
		Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label47.Location = New System.Drawing.Point(355, 8)
		Me.Label47.Name = "Label47"
		Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label47.Size = New System.Drawing.Size(113, 17)
		Me.Label47.TabIndex = 53
		Me.Label47.Text = "Designação"
		Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Text14
		'
		Me.Text14.AcceptsReturn = True
		Me.Text14.BackColor = System.Drawing.SystemColors.Window
		Me.Text14.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text14.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text14.Location = New System.Drawing.Point(207, 98)
		Me.Text14.MaxLength = 0
		Me.Text14.Name = "Text14"
		Me.Text14.ReadOnly = True
		Me.Text14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text14.Size = New System.Drawing.Size(97, 21)
		Me.Text14.TabIndex = 10
		Me.Text14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text15
		'
		Me.Text15.AcceptsReturn = True
		Me.Text15.BackColor = System.Drawing.SystemColors.Window
		Me.Text15.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text15.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text15.Location = New System.Drawing.Point(207, 32)
		Me.Text15.MaxLength = 0
		Me.Text15.Name = "Text15"
		Me.Text15.ReadOnly = True
		Me.Text15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text15.Size = New System.Drawing.Size(97, 21)
		Me.Text15.TabIndex = 4
		Me.Text15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text16
		'
		Me.Text16.AcceptsReturn = True
		Me.Text16.BackColor = System.Drawing.SystemColors.Window
		Me.Text16.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text16.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text16.Location = New System.Drawing.Point(207, 54)
		Me.Text16.MaxLength = 0
		Me.Text16.Name = "Text16"
		Me.Text16.ReadOnly = True
		Me.Text16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text16.Size = New System.Drawing.Size(97, 21)
		Me.Text16.TabIndex = 6
		Me.Text16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text17
		'
		Me.Text17.AcceptsReturn = True
		Me.Text17.BackColor = System.Drawing.SystemColors.Window
		Me.Text17.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text17.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text17.Location = New System.Drawing.Point(207, 76)
		Me.Text17.MaxLength = 0
		Me.Text17.Name = "Text17"
		Me.Text17.ReadOnly = True
		Me.Text17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text17.Size = New System.Drawing.Size(97, 21)
		Me.Text17.TabIndex = 8
		Me.Text17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text18
		'
		Me.Text18.AcceptsReturn = True
		Me.Text18.BackColor = System.Drawing.SystemColors.Window
		Me.Text18.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text18.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text18.Location = New System.Drawing.Point(563, 72)
		Me.Text18.MaxLength = 0
		Me.Text18.Name = "Text18"
		Me.Text18.ReadOnly = True
		Me.Text18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text18.Size = New System.Drawing.Size(49, 21)
		Me.Text18.TabIndex = 15
		Me.Text18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text19
		'
		Me.Text19.AcceptsReturn = True
		Me.Text19.BackColor = System.Drawing.SystemColors.Window
		Me.Text19.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text19.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text19.Location = New System.Drawing.Point(627, 72)
		Me.Text19.MaxLength = 0
		Me.Text19.Name = "Text19"
		Me.Text19.ReadOnly = True
		Me.Text19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text19.Size = New System.Drawing.Size(49, 21)
		Me.Text19.TabIndex = 16
		Me.Text19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text20
		'
		Me.Text20.AcceptsReturn = True
		Me.Text20.BackColor = System.Drawing.SystemColors.Window
		Me.Text20.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text20.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text20.Location = New System.Drawing.Point(491, 32)
		Me.Text20.MaxLength = 0
		Me.Text20.Name = "Text20"
		Me.Text20.ReadOnly = True
		Me.Text20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text20.Size = New System.Drawing.Size(57, 21)
		Me.Text20.TabIndex = 12
		Me.Text20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label35
		'
		Me.Label35.BackColor = System.Drawing.SystemColors.Control
		Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label35.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label35.ForeColor = System.Drawing.Color.Black
		Me.Label35.Location = New System.Drawing.Point(127, 54)
		Me.Label35.Name = "Label35"
		Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label35.Size = New System.Drawing.Size(17, 17)
		Me.Label35.TabIndex = 87
		Me.Label35.Text = "N"
		'
		'Label34
		'
		Me.Label34.BackColor = System.Drawing.SystemColors.Control
		Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label34.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label34.ForeColor = System.Drawing.Color.Black
		Me.Label34.Location = New System.Drawing.Point(127, 76)
		Me.Label34.Name = "Label34"
		Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label34.Size = New System.Drawing.Size(17, 17)
		Me.Label34.TabIndex = 86
		Me.Label34.Text = "N"
		'
		'Label33
		'
		Me.Label33.BackColor = System.Drawing.SystemColors.Control
		Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label33.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label33.ForeColor = System.Drawing.Color.Black
		Me.Label33.Location = New System.Drawing.Point(127, 98)
		Me.Label33.Name = "Label33"
		Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label33.Size = New System.Drawing.Size(17, 17)
		Me.Label33.TabIndex = 85
		Me.Label33.Text = "N"
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(8, 76)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(140, 17)
		Me.Label12.TabIndex = 84
		Me.Label12.Text = "Caixa de distribuição :"
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(310, 34)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(159, 14)
		Me.Label13.TabIndex = 83
		Me.Label13.Text = "Tubulação de entrada :"
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(8, 32)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(113, 17)
		Me.Label14.TabIndex = 82
		Me.Label14.Text = "Tubulação interna :"
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(8, 98)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(140, 17)
		Me.Label15.TabIndex = 81
		Me.Label15.Text = "Caixa de passagem :"
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(8, 54)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(116, 17)
		Me.Label16.TabIndex = 80
		Me.Label16.Text = "Caixa de DG :"
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(310, 72)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(145, 17)
		Me.Label17.TabIndex = 79
		Me.Label17.Text = "Caixa subterrânea :"
		'
		'Label31
		'
		Me.Label31.BackColor = System.Drawing.SystemColors.Control
		Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label31.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label31.ForeColor = System.Drawing.Color.Black
		Me.Label31.Location = New System.Drawing.Point(191, 76)
		Me.Label31.Name = "Label31"
		Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label31.Size = New System.Drawing.Size(17, 17)
		Me.Label31.TabIndex = 78
		Me.Label31.Text = "D"
		'
		'Label32
		'
		Me.Label32.BackColor = System.Drawing.SystemColors.Control
		Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label32.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label32.ForeColor = System.Drawing.Color.Black
		Me.Label32.Location = New System.Drawing.Point(191, 54)
		Me.Label32.Name = "Label32"
		Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label32.Size = New System.Drawing.Size(17, 17)
		Me.Label32.TabIndex = 77
		Me.Label32.Text = "D"
		'
		'Label36
		'
		Me.Label36.BackColor = System.Drawing.SystemColors.Control
		Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label36.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label36.ForeColor = System.Drawing.Color.Black
		Me.Label36.Location = New System.Drawing.Point(191, 98)
		Me.Label36.Name = "Label36"
		Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label36.Size = New System.Drawing.Size(17, 17)
		Me.Label36.TabIndex = 76
		Me.Label36.Text = "D"
		'
		'Label37
		'
		Me.Label37.BackColor = System.Drawing.SystemColors.Control
		Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label37.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label37.Location = New System.Drawing.Point(310, 92)
		Me.Label37.Name = "Label37"
		Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label37.Size = New System.Drawing.Size(153, 17)
		Me.Label37.TabIndex = 75
		Me.Label37.Text = "N --> n° de caixas"
		'
		'Label38
		'
		Me.Label38.BackColor = System.Drawing.SystemColors.Control
		Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label38.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label38.Location = New System.Drawing.Point(310, 109)
		Me.Label38.Name = "Label38"
		Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label38.Size = New System.Drawing.Size(153, 17)
		Me.Label38.TabIndex = 74
		Me.Label38.Text = "D --> Dimensão (mm)"
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(431, 56)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(61, 17)
		Me.Label18.TabIndex = 73
		Me.Label18.Text = "Tipo Cx"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label39
		'
		Me.Label39.BackColor = System.Drawing.SystemColors.Control
		Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label39.Location = New System.Drawing.Point(494, 56)
		Me.Label39.Name = "Label39"
		Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label39.Size = New System.Drawing.Size(61, 17)
		Me.Label39.TabIndex = 72
		Me.Label39.Text = "Compr."
		Me.Label39.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label40
		'
		Me.Label40.BackColor = System.Drawing.SystemColors.Control
		Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label40.Location = New System.Drawing.Point(558, 56)
		Me.Label40.Name = "Label40"
		Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label40.Size = New System.Drawing.Size(61, 17)
		Me.Label40.TabIndex = 71
		Me.Label40.Text = "Largura"
		Me.Label40.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label41
		'
		Me.Label41.BackColor = System.Drawing.SystemColors.Control
		Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label41.Location = New System.Drawing.Point(623, 56)
		Me.Label41.Name = "Label41"
		Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label41.Size = New System.Drawing.Size(61, 17)
		Me.Label41.TabIndex = 70
		Me.Label41.Text = "Profund."
		Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label42
		'
		Me.Label42.BackColor = System.Drawing.SystemColors.Control
		Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label42.Location = New System.Drawing.Point(491, 16)
		Me.Label42.Name = "Label42"
		Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label42.Size = New System.Drawing.Size(69, 17)
		Me.Label42.TabIndex = 69
		Me.Label42.Text = "N°. Dutos"
		'
		'Label43
		'
		Me.Label43.BackColor = System.Drawing.SystemColors.Control
		Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label43.Location = New System.Drawing.Point(434, 16)
		Me.Label43.Name = "Label43"
		Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label43.Size = New System.Drawing.Size(51, 17)
		Me.Label43.TabIndex = 68
		Me.Label43.Text = "d (mm) "
		'
		'Label44
		'
		Me.Label44.BackColor = System.Drawing.SystemColors.Control
		Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label44.Location = New System.Drawing.Point(143, 16)
		Me.Label44.Name = "Label44"
		Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label44.Size = New System.Drawing.Size(49, 17)
		Me.Label44.TabIndex = 67
		Me.Label44.Text = "d (mm) "
		'
		'Label45
		'
		Me.Label45.BackColor = System.Drawing.SystemColors.Control
		Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label45.Location = New System.Drawing.Point(207, 16)
		Me.Label45.Name = "Label45"
		Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label45.Size = New System.Drawing.Size(110, 17)
		Me.Label45.TabIndex = 66
		Me.Label45.Text = "N°. de eletrodutos"
		'
		'info1
		'
		Me.info1.BackColor = System.Drawing.SystemColors.Control
		Me.info1.Cursor = System.Windows.Forms.Cursors.Default
		Me.info1.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.info1.Location = New System.Drawing.Point(555, 32)
		Me.info1.Name = "info1"
		Me.info1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.info1.Size = New System.Drawing.Size(129, 17)
		Me.info1.TabIndex = 65
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Text2)
		Me.Frame1.Controls.Add(Me.Text1)
		Me.Frame1.Controls.Add(Me.Text3)
		Me.Frame1.Controls.Add(Me.Label27)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label7)
		Me.Frame1.Controls.Add(Me.Label11)
		Me.Frame1.Controls.Add(Me.Label30)
		Me.Frame1.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.Frame1.Location = New System.Drawing.Point(12, 179)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(696, 73)
		Me.Frame1.TabIndex = 29
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Informações sobre os pontos"
		'
		'Text2
		'
		Me.Text2.AcceptsReturn = True
		Me.Text2.BackColor = System.Drawing.SystemColors.Window
		Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.Location = New System.Drawing.Point(177, 16)
		Me.Text2.MaxLength = 0
		Me.Text2.Name = "Text2"
		Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text2.Size = New System.Drawing.Size(65, 21)
		Me.Text2.TabIndex = 0
		Me.Text2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.SystemColors.Window
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.Location = New System.Drawing.Point(549, 16)
		Me.Text1.MaxLength = 0
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(65, 21)
		Me.Text1.TabIndex = 1
		Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text3
		'
		Me.Text3.AcceptsReturn = True
		Me.Text3.BackColor = System.Drawing.SystemColors.Window
		Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text3.Location = New System.Drawing.Point(549, 40)
		Me.Text3.MaxLength = 0
		Me.Text3.Name = "Text3"
		Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text3.Size = New System.Drawing.Size(65, 21)
		Me.Text3.TabIndex = 2
		Me.Text3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label27
		'
		Me.Label27.BackColor = System.Drawing.SystemColors.Control
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label27.Location = New System.Drawing.Point(621, 16)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(69, 17)
		Me.Label27.TabIndex = 37
		Me.Label27.Text = "(Se houver)"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 16)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(161, 33)
		Me.Label2.TabIndex = 36
		Me.Label2.Text = "Número de ptos. acumulados no prédio :"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(259, 16)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(289, 17)
		Me.Label7.TabIndex = 35
		Me.Label7.Text = "Número de ptos acumulados na caixa de distribuição :"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(259, 40)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(289, 17)
		Me.Label11.TabIndex = 34
		Me.Label11.Text = "Número de ptos acumulados na caixa de passagem :"
		'
		'Label30
		'
		Me.Label30.BackColor = System.Drawing.SystemColors.Control
		Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label30.Location = New System.Drawing.Point(621, 40)
		Me.Label30.Name = "Label30"
		Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label30.Size = New System.Drawing.Size(69, 17)
		Me.Label30.TabIndex = 33
		Me.Label30.Text = "(Se houver)"
		'
		'SSTab1
		'
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
		Me.SSTab1.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
		Me.SSTab1.Location = New System.Drawing.Point(12, 67)
		Me.SSTab1.Name = "SSTab1"
		Me.SSTab1.SelectedIndex = 1
		Me.SSTab1.Size = New System.Drawing.Size(696, 97)
		Me.SSTab1.TabIndex = 0
		'
		'_SSTab1_TabPage0
		'
		Me._SSTab1_TabPage0.Controls.Add(Me.Label9)
		Me._SSTab1_TabPage0.Controls.Add(Me.andar)
		Me._SSTab1_TabPage0.Controls.Add(Me.ptoex)
		Me._SSTab1_TabPage0.Controls.Add(Me.quant)
		Me._SSTab1_TabPage0.Controls.Add(Me.area)
		Me._SSTab1_TabPage0.Controls.Add(Me.pav)
		Me._SSTab1_TabPage0.Controls.Add(Me.quartos)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label10)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label8)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label5)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label3)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label6)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label4)
		Me._SSTab1_TabPage0.Controls.Add(Me.Label1)
		Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
		Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
		Me._SSTab1_TabPage0.Size = New System.Drawing.Size(688, 71)
		Me._SSTab1_TabPage0.TabIndex = 0
		Me._SSTab1_TabPage0.Text = "Dados da ed. (Residencial)"
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.Label9.Location = New System.Drawing.Point(458, 38)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(145, 17)
		Me.Label9.TabIndex = 26
		Me.Label9.Text = "nro"
		'
		'andar
		'
		Me.andar.BackColor = System.Drawing.SystemColors.Control
		Me.andar.Cursor = System.Windows.Forms.Cursors.Default
		Me.andar.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.andar.Location = New System.Drawing.Point(458, 22)
		Me.andar.Name = "andar"
		Me.andar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.andar.Size = New System.Drawing.Size(193, 17)
		Me.andar.TabIndex = 24
		Me.andar.Text = "andar"
		'
		'ptoex
		'
		Me.ptoex.BackColor = System.Drawing.SystemColors.Control
		Me.ptoex.Cursor = System.Windows.Forms.Cursors.Default
		Me.ptoex.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.ptoex.Location = New System.Drawing.Point(458, 6)
		Me.ptoex.Name = "ptoex"
		Me.ptoex.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ptoex.Size = New System.Drawing.Size(153, 17)
		Me.ptoex.TabIndex = 22
		Me.ptoex.Text = "ptos"
		'
		'quant
		'
		Me.quant.BackColor = System.Drawing.SystemColors.Control
		Me.quant.Cursor = System.Windows.Forms.Cursors.Default
		Me.quant.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.quant.Location = New System.Drawing.Point(153, 38)
		Me.quant.Name = "quant"
		Me.quant.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.quant.Size = New System.Drawing.Size(80, 17)
		Me.quant.TabIndex = 20
		Me.quant.Text = "quant"
		'
		'area
		'
		Me.area.BackColor = System.Drawing.SystemColors.Control
		Me.area.Cursor = System.Windows.Forms.Cursors.Default
		Me.area.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.area.Location = New System.Drawing.Point(153, 22)
		Me.area.Name = "area"
		Me.area.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.area.Size = New System.Drawing.Size(83, 17)
		Me.area.TabIndex = 18
		Me.area.Text = "area"
		'
		'pav
		'
		Me.pav.BackColor = System.Drawing.SystemColors.Control
		Me.pav.Cursor = System.Windows.Forms.Cursors.Default
		Me.pav.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.pav.Location = New System.Drawing.Point(153, 6)
		Me.pav.Name = "pav"
		Me.pav.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pav.Size = New System.Drawing.Size(80, 17)
		Me.pav.TabIndex = 16
		Me.pav.Text = "nro"
		'
		'quartos
		'
		Me.quartos.BackColor = System.Drawing.SystemColors.Control
		Me.quartos.Cursor = System.Windows.Forms.Cursors.Default
		Me.quartos.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.quartos.Location = New System.Drawing.Point(160, 72)
		Me.quartos.Name = "quartos"
		Me.quartos.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.quartos.Size = New System.Drawing.Size(129, 17)
		Me.quartos.TabIndex = 28
		Me.quartos.Text = "quant"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.ForeColor = System.Drawing.Color.Black
		Me.Label10.Location = New System.Drawing.Point(8, 72)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(153, 17)
		Me.Label10.TabIndex = 27
		Me.Label10.Text = "Apto. possui mais de 4 quartos :"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(240, 38)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(172, 17)
		Me.Label8.TabIndex = 25
		Me.Label8.Text = "Quantidade aptos. no terreo :"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(240, 22)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(172, 17)
		Me.Label5.TabIndex = 23
		Me.Label5.Text = "Quantidade aptos. por andar :"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(240, 6)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(220, 17)
		Me.Label3.TabIndex = 21
		Me.Label3.Text = "Quantidade mínima de pontos exigida :"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 38)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(148, 17)
		Me.Label6.TabIndex = 19
		Me.Label6.Text = "Quant. pontos no apto. :"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 22)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(140, 17)
		Me.Label4.TabIndex = 17
		Me.Label4.Text = "Área do apartamento :"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 6)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(148, 17)
		Me.Label1.TabIndex = 15
		Me.Label1.Text = "Número de pavimentos :"
		'
		'_SSTab1_TabPage1
		'
		Me._SSTab1_TabPage1.Controls.Add(Me.PtoSala)
		Me._SSTab1_TabPage1.Controls.Add(Me.PtoLoja)
		Me._SSTab1_TabPage1.Controls.Add(Me.QuantLoja)
		Me._SSTab1_TabPage1.Controls.Add(Me.sala)
		Me._SSTab1_TabPage1.Controls.Add(Me.ALoja)
		Me._SSTab1_TabPage1.Controls.Add(Me.PCom)
		Me._SSTab1_TabPage1.Controls.Add(Me.QuantSala)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label25)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label29)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label23)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label28)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label26)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label24)
		Me._SSTab1_TabPage1.Controls.Add(Me.Label22)
		Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
		Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
		Me._SSTab1_TabPage1.Size = New System.Drawing.Size(688, 71)
		Me._SSTab1_TabPage1.TabIndex = 1
		Me._SSTab1_TabPage1.Text = "Dados da ed. (Comercial)"
		'
		'PtoSala
		'
		Me.PtoSala.BackColor = System.Drawing.SystemColors.Control
		Me.PtoSala.Cursor = System.Windows.Forms.Cursors.Default
		Me.PtoSala.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.PtoSala.Location = New System.Drawing.Point(452, 37)
		Me.PtoSala.Name = "PtoSala"
		Me.PtoSala.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PtoSala.Size = New System.Drawing.Size(153, 17)
		Me.PtoSala.TabIndex = 5
		Me.PtoSala.Text = "ptosala"
		'
		'PtoLoja
		'
		Me.PtoLoja.BackColor = System.Drawing.SystemColors.Control
		Me.PtoLoja.Cursor = System.Windows.Forms.Cursors.Default
		Me.PtoLoja.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.PtoLoja.Location = New System.Drawing.Point(452, 21)
		Me.PtoLoja.Name = "PtoLoja"
		Me.PtoLoja.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PtoLoja.Size = New System.Drawing.Size(137, 17)
		Me.PtoLoja.TabIndex = 9
		Me.PtoLoja.Text = "ptos"
		'
		'QuantLoja
		'
		Me.QuantLoja.BackColor = System.Drawing.SystemColors.Control
		Me.QuantLoja.Cursor = System.Windows.Forms.Cursors.Default
		Me.QuantLoja.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.QuantLoja.Location = New System.Drawing.Point(452, 5)
		Me.QuantLoja.Name = "QuantLoja"
		Me.QuantLoja.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.QuantLoja.Size = New System.Drawing.Size(137, 17)
		Me.QuantLoja.TabIndex = 1
		Me.QuantLoja.Text = "sala"
		'
		'sala
		'
		Me.sala.BackColor = System.Drawing.SystemColors.Control
		Me.sala.Cursor = System.Windows.Forms.Cursors.Default
		Me.sala.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.sala.Location = New System.Drawing.Point(154, 37)
		Me.sala.Name = "sala"
		Me.sala.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.sala.Size = New System.Drawing.Size(71, 17)
		Me.sala.TabIndex = 7
		Me.sala.Text = "sala"
		'
		'ALoja
		'
		Me.ALoja.BackColor = System.Drawing.SystemColors.Control
		Me.ALoja.Cursor = System.Windows.Forms.Cursors.Default
		Me.ALoja.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.ALoja.Location = New System.Drawing.Point(154, 21)
		Me.ALoja.Name = "ALoja"
		Me.ALoja.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ALoja.Size = New System.Drawing.Size(71, 17)
		Me.ALoja.TabIndex = 11
		Me.ALoja.Text = "area"
		'
		'PCom
		'
		Me.PCom.BackColor = System.Drawing.SystemColors.Control
		Me.PCom.Cursor = System.Windows.Forms.Cursors.Default
		Me.PCom.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.PCom.Location = New System.Drawing.Point(154, 5)
		Me.PCom.Name = "PCom"
		Me.PCom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PCom.Size = New System.Drawing.Size(69, 17)
		Me.PCom.TabIndex = 13
		Me.PCom.Text = "nro"
		'
		'QuantSala
		'
		Me.QuantSala.BackColor = System.Drawing.SystemColors.Control
		Me.QuantSala.Cursor = System.Windows.Forms.Cursors.Default
		Me.QuantSala.ForeColor = System.Drawing.Color.FromARGB(CType(0, Byte), CType(0, Byte), CType(128, Byte))
		Me.QuantSala.Location = New System.Drawing.Point(424, 72)
		Me.QuantSala.Name = "QuantSala"
		Me.QuantSala.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.QuantSala.Size = New System.Drawing.Size(129, 17)
		Me.QuantSala.TabIndex = 3
		Me.QuantSala.Text = "ptos"
		'
		'Label25
		'
		Me.Label25.BackColor = System.Drawing.SystemColors.Control
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.ForeColor = System.Drawing.Color.Black
		Me.Label25.Location = New System.Drawing.Point(232, 72)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(193, 17)
		Me.Label25.TabIndex = 4
		Me.Label25.Text = "Quantidade mínima de pontos exigida :"
		'
		'Label29
		'
		Me.Label29.BackColor = System.Drawing.SystemColors.Control
		Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label29.ForeColor = System.Drawing.Color.Black
		Me.Label29.Location = New System.Drawing.Point(232, 5)
		Me.Label29.Name = "Label29"
		Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label29.Size = New System.Drawing.Size(179, 17)
		Me.Label29.TabIndex = 2
		Me.Label29.Text = "Quantidade de pontos na loja :"
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.SystemColors.Control
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.ForeColor = System.Drawing.Color.Black
		Me.Label23.Location = New System.Drawing.Point(232, 37)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(211, 17)
		Me.Label23.TabIndex = 6
		Me.Label23.Text = "Quantidade de pontos na sala/escrit :"
		'
		'Label28
		'
		Me.Label28.BackColor = System.Drawing.SystemColors.Control
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.ForeColor = System.Drawing.Color.Black
		Me.Label28.Location = New System.Drawing.Point(8, 37)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(147, 17)
		Me.Label28.TabIndex = 8
		Me.Label28.Text = "Área da sala/escritório :"
		'
		'Label26
		'
		Me.Label26.BackColor = System.Drawing.SystemColors.Control
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.ForeColor = System.Drawing.Color.Black
		Me.Label26.Location = New System.Drawing.Point(232, 21)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(219, 17)
		Me.Label26.TabIndex = 10
		Me.Label26.Text = "Quantidade mínima de pontos exigida :"
		'
		'Label24
		'
		Me.Label24.BackColor = System.Drawing.SystemColors.Control
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.ForeColor = System.Drawing.Color.Black
		Me.Label24.Location = New System.Drawing.Point(8, 21)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(91, 17)
		Me.Label24.TabIndex = 12
		Me.Label24.Text = "Área da loja :"
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.SystemColors.Control
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.ForeColor = System.Drawing.Color.Black
		Me.Label22.Location = New System.Drawing.Point(8, 5)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(147, 17)
		Me.Label22.TabIndex = 14
		Me.Label22.Text = "Número de pavimentos :"
		'
		'btnHelp
		'
		Me.btnHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnHelp.Location = New System.Drawing.Point(12, 519)
		Me.btnHelp.Name = "btnHelp"
		Me.btnHelp.Size = New System.Drawing.Size(75, 23)
		Me.btnHelp.TabIndex = 23
		Me.btnHelp.Text = "&Ajuda"
		Me.btnHelp.UseVisualStyleBackColor = True
		'
		'btnCalc
		'
		Me.btnCalc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnCalc.Location = New System.Drawing.Point(446, 519)
		Me.btnCalc.Name = "btnCalc"
		Me.btnCalc.Size = New System.Drawing.Size(90, 23)
		Me.btnCalc.TabIndex = 24
		Me.btnCalc.Text = "&Calcular"
		Me.btnCalc.UseVisualStyleBackColor = True
		'
		'Button2
		'
		Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button2.Location = New System.Drawing.Point(545, 519)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(75, 23)
		Me.Button2.TabIndex = 25
		Me.Button2.Text = "&Ok"
		Me.Button2.UseVisualStyleBackColor = True
		'
		'btnClose
		'
		Me.btnClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnClose.Location = New System.Drawing.Point(627, 519)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(75, 23)
		Me.btnClose.TabIndex = 26
		Me.btnClose.Text = "&Sair"
		Me.btnClose.UseVisualStyleBackColor = True
		'
		'Label48
		'
		Me.Label48.BackColor = System.Drawing.SystemColors.Control
		Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label48.Location = New System.Drawing.Point(13, 4)
		Me.Label48.Name = "Label48"
		Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label48.Size = New System.Drawing.Size(689, 43)
		Me.Label48.TabIndex = 96
		Me.Label48.Text = resources.GetString("Label48.Text")
		'
		'frmCalculo
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(718, 550)
		Me.Controls.Add(Me.Label48)
		Me.Controls.Add(Me.btnClose)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.btnCalc)
		Me.Controls.Add(Me.btnHelp)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.SSTab1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "frmCalculo"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Cálculo das tubulações, caixas e cabos"
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.SSTab1.ResumeLayout(False)
		Me._SSTab1_TabPage0.ResumeLayout(False)
		Me._SSTab1_TabPage1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
