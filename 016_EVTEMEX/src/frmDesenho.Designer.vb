<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDesenho
	Inherits System.Windows.Forms.Form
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
    Public WithEvents txtYI As System.Windows.Forms.TextBox
    Public WithEvents txtXI As System.Windows.Forms.TextBox
    Public WithEvents txtYS As System.Windows.Forms.TextBox
    Public WithEvents txtXS As System.Windows.Forms.TextBox
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents labYI As System.Windows.Forms.Label
    Public WithEvents labXI As System.Windows.Forms.Label
    Public WithEvents labLimitCIE As System.Windows.Forms.Label
    Public WithEvents labYS As System.Windows.Forms.Label
    Public WithEvents labXS As System.Windows.Forms.Label
    Public WithEvents labLimitCSD As System.Windows.Forms.Label
    Public WithEvents labCompX As System.Windows.Forms.Label
    Public WithEvents labCompY As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents txtSnap As System.Windows.Forms.TextBox
    Public WithEvents txtGrid As System.Windows.Forms.TextBox
    Public WithEvents txtLTScale As System.Windows.Forms.TextBox
    Public WithEvents txtCotas As System.Windows.Forms.TextBox
    Public WithEvents cmbEscala As System.Windows.Forms.ComboBox
    Public WithEvents cmbUnidade As System.Windows.Forms.ComboBox
    Public WithEvents labSnap As System.Windows.Forms.Label
    Public WithEvents labGrid As System.Windows.Forms.Label
    Public WithEvents labLTScale As System.Windows.Forms.Label
    Public WithEvents labEscala As System.Windows.Forms.Label
    Public WithEvents lab1para As System.Windows.Forms.Label
    Public WithEvents labCotas As System.Windows.Forms.Label
    Public WithEvents labUnidade As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDesenho))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.txtYI = New System.Windows.Forms.TextBox()
		Me.txtXI = New System.Windows.Forms.TextBox()
		Me.txtYS = New System.Windows.Forms.TextBox()
		Me.txtXS = New System.Windows.Forms.TextBox()
		Me.Image1 = New System.Windows.Forms.PictureBox()
		Me.labYI = New System.Windows.Forms.Label()
		Me.labXI = New System.Windows.Forms.Label()
		Me.labLimitCIE = New System.Windows.Forms.Label()
		Me.labYS = New System.Windows.Forms.Label()
		Me.labXS = New System.Windows.Forms.Label()
		Me.labLimitCSD = New System.Windows.Forms.Label()
		Me.labCompX = New System.Windows.Forms.Label()
		Me.labCompY = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.txtSnap = New System.Windows.Forms.TextBox()
		Me.txtGrid = New System.Windows.Forms.TextBox()
		Me.txtLTScale = New System.Windows.Forms.TextBox()
		Me.txtCotas = New System.Windows.Forms.TextBox()
		Me.cmbEscala = New System.Windows.Forms.ComboBox()
		Me.cmbUnidade = New System.Windows.Forms.ComboBox()
		Me.labSnap = New System.Windows.Forms.Label()
		Me.labGrid = New System.Windows.Forms.Label()
		Me.labLTScale = New System.Windows.Forms.Label()
		Me.labEscala = New System.Windows.Forms.Label()
		Me.lab1para = New System.Windows.Forms.Label()
		Me.labCotas = New System.Windows.Forms.Label()
		Me.labUnidade = New System.Windows.Forms.Label()
		Me.cmdCancelar = New System.Windows.Forms.Button()
		Me.cmdOk = New System.Windows.Forms.Button()
		Me.Frame3.SuspendLayout()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame2.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.txtYI)
		Me.Frame3.Controls.Add(Me.txtXI)
		Me.Frame3.Controls.Add(Me.txtYS)
		Me.Frame3.Controls.Add(Me.txtXS)
		Me.Frame3.Controls.Add(Me.Image1)
		Me.Frame3.Controls.Add(Me.labYI)
		Me.Frame3.Controls.Add(Me.labXI)
		Me.Frame3.Controls.Add(Me.labLimitCIE)
		Me.Frame3.Controls.Add(Me.labYS)
		Me.Frame3.Controls.Add(Me.labXS)
		Me.Frame3.Controls.Add(Me.labLimitCSD)
		Me.Frame3.Controls.Add(Me.labCompX)
		Me.Frame3.Controls.Add(Me.labCompY)
		Me.Frame3.ForeColor = System.Drawing.Color.Navy
		Me.Frame3.Location = New System.Drawing.Point(240, 0)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame3.Size = New System.Drawing.Size(333, 185)
		Me.Frame3.TabIndex = 14
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Limites"
		'
		'txtYI
		'
		Me.txtYI.AcceptsReturn = True
		Me.txtYI.BackColor = System.Drawing.SystemColors.Window
		Me.txtYI.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYI.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYI.Location = New System.Drawing.Point(258, 157)
		Me.txtYI.MaxLength = 0
		Me.txtYI.Name = "txtYI"
		Me.txtYI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYI.Size = New System.Drawing.Size(65, 22)
		Me.txtYI.TabIndex = 18
		'
		'txtXI
		'
		Me.txtXI.AcceptsReturn = True
		Me.txtXI.BackColor = System.Drawing.SystemColors.Window
		Me.txtXI.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtXI.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtXI.Location = New System.Drawing.Point(170, 157)
		Me.txtXI.MaxLength = 0
		Me.txtXI.Name = "txtXI"
		Me.txtXI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtXI.Size = New System.Drawing.Size(65, 22)
		Me.txtXI.TabIndex = 17
		'
		'txtYS
		'
		Me.txtYS.AcceptsReturn = True
		Me.txtYS.BackColor = System.Drawing.SystemColors.Window
		Me.txtYS.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtYS.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtYS.Location = New System.Drawing.Point(258, 24)
		Me.txtYS.MaxLength = 0
		Me.txtYS.Name = "txtYS"
		Me.txtYS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtYS.Size = New System.Drawing.Size(65, 22)
		Me.txtYS.TabIndex = 16
		'
		'txtXS
		'
		Me.txtXS.AcceptsReturn = True
		Me.txtXS.BackColor = System.Drawing.SystemColors.Window
		Me.txtXS.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtXS.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtXS.Location = New System.Drawing.Point(170, 24)
		Me.txtXS.MaxLength = 0
		Me.txtXS.Name = "txtXS"
		Me.txtXS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtXS.Size = New System.Drawing.Size(65, 22)
		Me.txtXS.TabIndex = 15
		'
		'Image1
		'
		Me.Image1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
		Me.Image1.Location = New System.Drawing.Point(16, 64)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(151, 85)
		Me.Image1.TabIndex = 19
		Me.Image1.TabStop = False
		'
		'labYI
		'
		Me.labYI.BackColor = System.Drawing.SystemColors.Control
		Me.labYI.Cursor = System.Windows.Forms.Cursors.Default
		Me.labYI.ForeColor = System.Drawing.SystemColors.ControlText
		Me.labYI.Location = New System.Drawing.Point(242, 157)
		Me.labYI.Name = "labYI"
		Me.labYI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labYI.Size = New System.Drawing.Size(9, 17)
		Me.labYI.TabIndex = 26
		Me.labYI.Text = "Y"
		'
		'labXI
		'
		Me.labXI.BackColor = System.Drawing.SystemColors.Control
		Me.labXI.Cursor = System.Windows.Forms.Cursors.Default
		Me.labXI.ForeColor = System.Drawing.SystemColors.ControlText
		Me.labXI.Location = New System.Drawing.Point(154, 157)
		Me.labXI.Name = "labXI"
		Me.labXI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labXI.Size = New System.Drawing.Size(9, 17)
		Me.labXI.TabIndex = 25
		Me.labXI.Text = "X"
		'
		'labLimitCIE
		'
		Me.labLimitCIE.AutoSize = True
		Me.labLimitCIE.BackColor = System.Drawing.SystemColors.Control
		Me.labLimitCIE.Cursor = System.Windows.Forms.Cursors.Default
		Me.labLimitCIE.ForeColor = System.Drawing.Color.Black
		Me.labLimitCIE.Location = New System.Drawing.Point(8, 157)
		Me.labLimitCIE.Name = "labLimitCIE"
		Me.labLimitCIE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labLimitCIE.Size = New System.Drawing.Size(134, 13)
		Me.labLimitCIE.TabIndex = 24
		Me.labLimitCIE.Text = "Canto inferior esquerdo:"
		'
		'labYS
		'
		Me.labYS.BackColor = System.Drawing.SystemColors.Control
		Me.labYS.Cursor = System.Windows.Forms.Cursors.Default
		Me.labYS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.labYS.Location = New System.Drawing.Point(242, 24)
		Me.labYS.Name = "labYS"
		Me.labYS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labYS.Size = New System.Drawing.Size(9, 17)
		Me.labYS.TabIndex = 23
		Me.labYS.Text = "Y"
		'
		'labXS
		'
		Me.labXS.BackColor = System.Drawing.SystemColors.Control
		Me.labXS.Cursor = System.Windows.Forms.Cursors.Default
		Me.labXS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.labXS.Location = New System.Drawing.Point(154, 24)
		Me.labXS.Name = "labXS"
		Me.labXS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labXS.Size = New System.Drawing.Size(9, 17)
		Me.labXS.TabIndex = 22
		Me.labXS.Text = "X"
		'
		'labLimitCSD
		'
		Me.labLimitCSD.AutoSize = True
		Me.labLimitCSD.BackColor = System.Drawing.SystemColors.Control
		Me.labLimitCSD.Cursor = System.Windows.Forms.Cursors.Default
		Me.labLimitCSD.ForeColor = System.Drawing.Color.Black
		Me.labLimitCSD.Location = New System.Drawing.Point(8, 24)
		Me.labLimitCSD.Name = "labLimitCSD"
		Me.labLimitCSD.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labLimitCSD.Size = New System.Drawing.Size(124, 13)
		Me.labLimitCSD.TabIndex = 21
		Me.labLimitCSD.Text = "Canto superior direito:"
		'
		'labCompX
		'
		Me.labCompX.BackColor = System.Drawing.SystemColors.Control
		Me.labCompX.Cursor = System.Windows.Forms.Cursors.Default
		Me.labCompX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.labCompX.Location = New System.Drawing.Point(64, 47)
		Me.labCompX.Name = "labCompX"
		Me.labCompX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labCompX.Size = New System.Drawing.Size(41, 17)
		Me.labCompX.TabIndex = 20
		Me.labCompX.Text = "1"
		Me.labCompX.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'labCompY
		'
		Me.labCompY.BackColor = System.Drawing.SystemColors.Control
		Me.labCompY.Cursor = System.Windows.Forms.Cursors.Default
		Me.labCompY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.labCompY.Location = New System.Drawing.Point(176, 96)
		Me.labCompY.Name = "labCompY"
		Me.labCompY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labCompY.Size = New System.Drawing.Size(25, 17)
		Me.labCompY.TabIndex = 19
		Me.labCompY.Text = "2"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.txtSnap)
		Me.Frame2.Controls.Add(Me.txtGrid)
		Me.Frame2.Controls.Add(Me.txtLTScale)
		Me.Frame2.Controls.Add(Me.txtCotas)
		Me.Frame2.Controls.Add(Me.cmbEscala)
		Me.Frame2.Controls.Add(Me.cmbUnidade)
		Me.Frame2.Controls.Add(Me.labSnap)
		Me.Frame2.Controls.Add(Me.labGrid)
		Me.Frame2.Controls.Add(Me.labLTScale)
		Me.Frame2.Controls.Add(Me.labEscala)
		Me.Frame2.Controls.Add(Me.lab1para)
		Me.Frame2.Controls.Add(Me.labCotas)
		Me.Frame2.Controls.Add(Me.labUnidade)
		Me.Frame2.ForeColor = System.Drawing.Color.Navy
		Me.Frame2.Location = New System.Drawing.Point(8, 0)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(217, 185)
		Me.Frame2.TabIndex = 0
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Medidas"
		'
		'txtSnap
		'
		Me.txtSnap.AcceptsReturn = True
		Me.txtSnap.BackColor = System.Drawing.SystemColors.Window
		Me.txtSnap.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSnap.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSnap.Location = New System.Drawing.Point(127, 144)
		Me.txtSnap.MaxLength = 0
		Me.txtSnap.Name = "txtSnap"
		Me.txtSnap.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSnap.Size = New System.Drawing.Size(81, 22)
		Me.txtSnap.TabIndex = 6
		'
		'txtGrid
		'
		Me.txtGrid.AcceptsReturn = True
		Me.txtGrid.BackColor = System.Drawing.SystemColors.Window
		Me.txtGrid.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGrid.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGrid.Location = New System.Drawing.Point(127, 120)
		Me.txtGrid.MaxLength = 0
		Me.txtGrid.Name = "txtGrid"
		Me.txtGrid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGrid.Size = New System.Drawing.Size(81, 22)
		Me.txtGrid.TabIndex = 5
		'
		'txtLTScale
		'
		Me.txtLTScale.AcceptsReturn = True
		Me.txtLTScale.BackColor = System.Drawing.SystemColors.Window
		Me.txtLTScale.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLTScale.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLTScale.Location = New System.Drawing.Point(127, 72)
		Me.txtLTScale.MaxLength = 0
		Me.txtLTScale.Name = "txtLTScale"
		Me.txtLTScale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLTScale.Size = New System.Drawing.Size(81, 22)
		Me.txtLTScale.TabIndex = 3
		'
		'txtCotas
		'
		Me.txtCotas.AcceptsReturn = True
		Me.txtCotas.BackColor = System.Drawing.SystemColors.Window
		Me.txtCotas.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCotas.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCotas.Location = New System.Drawing.Point(127, 96)
		Me.txtCotas.MaxLength = 0
		Me.txtCotas.Name = "txtCotas"
		Me.txtCotas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCotas.Size = New System.Drawing.Size(81, 22)
		Me.txtCotas.TabIndex = 4
		'
		'cmbEscala
		'
		Me.cmbEscala.BackColor = System.Drawing.SystemColors.Window
		Me.cmbEscala.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbEscala.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbEscala.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbEscala.Items.AddRange(New Object() {"1", "10", "20", "25", "50", "75", "100", "125", "200", "250", "500", "1000", "2000", "5000"})
		Me.cmbEscala.Location = New System.Drawing.Point(127, 24)
		Me.cmbEscala.Name = "cmbEscala"
		Me.cmbEscala.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbEscala.Size = New System.Drawing.Size(81, 21)
		Me.cmbEscala.TabIndex = 1
		'
		'cmbUnidade
		'
		Me.cmbUnidade.BackColor = System.Drawing.SystemColors.Window
		Me.cmbUnidade.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbUnidade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbUnidade.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbUnidade.Items.AddRange(New Object() {"Metro", "Centímetro", "Milímetro"})
		Me.cmbUnidade.Location = New System.Drawing.Point(127, 48)
		Me.cmbUnidade.Name = "cmbUnidade"
		Me.cmbUnidade.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbUnidade.Size = New System.Drawing.Size(81, 21)
		Me.cmbUnidade.TabIndex = 2
		'
		'labSnap
		'
		Me.labSnap.AutoSize = True
		Me.labSnap.BackColor = System.Drawing.SystemColors.Control
		Me.labSnap.Cursor = System.Windows.Forms.Cursors.Default
		Me.labSnap.ForeColor = System.Drawing.Color.Black
		Me.labSnap.Location = New System.Drawing.Point(16, 147)
		Me.labSnap.Name = "labSnap"
		Me.labSnap.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labSnap.Size = New System.Drawing.Size(36, 13)
		Me.labSnap.TabIndex = 13
		Me.labSnap.Text = "Snap:"
		'
		'labGrid
		'
		Me.labGrid.AutoSize = True
		Me.labGrid.BackColor = System.Drawing.SystemColors.Control
		Me.labGrid.Cursor = System.Windows.Forms.Cursors.Default
		Me.labGrid.ForeColor = System.Drawing.Color.Black
		Me.labGrid.Location = New System.Drawing.Point(16, 123)
		Me.labGrid.Name = "labGrid"
		Me.labGrid.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labGrid.Size = New System.Drawing.Size(32, 13)
		Me.labGrid.TabIndex = 12
		Me.labGrid.Text = "Grid:"
		'
		'labLTScale
		'
		Me.labLTScale.AutoSize = True
		Me.labLTScale.BackColor = System.Drawing.SystemColors.Control
		Me.labLTScale.Cursor = System.Windows.Forms.Cursors.Default
		Me.labLTScale.ForeColor = System.Drawing.Color.Black
		Me.labLTScale.Location = New System.Drawing.Point(16, 75)
		Me.labLTScale.Name = "labLTScale"
		Me.labLTScale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labLTScale.Size = New System.Drawing.Size(86, 13)
		Me.labLTScale.TabIndex = 11
		Me.labLTScale.Text = "Escala da linha:"
		'
		'labEscala
		'
		Me.labEscala.AutoSize = True
		Me.labEscala.BackColor = System.Drawing.SystemColors.Control
		Me.labEscala.Cursor = System.Windows.Forms.Cursors.Default
		Me.labEscala.ForeColor = System.Drawing.Color.Black
		Me.labEscala.Location = New System.Drawing.Point(16, 27)
		Me.labEscala.Name = "labEscala"
		Me.labEscala.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labEscala.Size = New System.Drawing.Size(41, 13)
		Me.labEscala.TabIndex = 10
		Me.labEscala.Text = "Escala:"
		'
		'lab1para
		'
		Me.lab1para.AutoSize = True
		Me.lab1para.BackColor = System.Drawing.SystemColors.Control
		Me.lab1para.Cursor = System.Windows.Forms.Cursors.Default
		Me.lab1para.ForeColor = System.Drawing.Color.Black
		Me.lab1para.Location = New System.Drawing.Point(80, 27)
		Me.lab1para.Name = "lab1para"
		Me.lab1para.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lab1para.Size = New System.Drawing.Size(24, 13)
		Me.lab1para.TabIndex = 9
		Me.lab1para.Text = "1 ="
		'
		'labCotas
		'
		Me.labCotas.AutoSize = True
		Me.labCotas.BackColor = System.Drawing.SystemColors.Control
		Me.labCotas.Cursor = System.Windows.Forms.Cursors.Default
		Me.labCotas.ForeColor = System.Drawing.Color.Black
		Me.labCotas.Location = New System.Drawing.Point(16, 99)
		Me.labCotas.Name = "labCotas"
		Me.labCotas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labCotas.Size = New System.Drawing.Size(89, 13)
		Me.labCotas.TabIndex = 8
		Me.labCotas.Text = "Escala de Cotas:"
		'
		'labUnidade
		'
		Me.labUnidade.AutoSize = True
		Me.labUnidade.BackColor = System.Drawing.SystemColors.Control
		Me.labUnidade.Cursor = System.Windows.Forms.Cursors.Default
		Me.labUnidade.ForeColor = System.Drawing.Color.Black
		Me.labUnidade.Location = New System.Drawing.Point(16, 51)
		Me.labUnidade.Name = "labUnidade"
		Me.labUnidade.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labUnidade.Size = New System.Drawing.Size(54, 13)
		Me.labUnidade.TabIndex = 7
		Me.labUnidade.Text = "Unidade:"
		'
		'cmdCancelar
		'
		Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancelar.Location = New System.Drawing.Point(494, 191)
		Me.cmdCancelar.Name = "cmdCancelar"
		Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancelar.Size = New System.Drawing.Size(81, 25)
		Me.cmdCancelar.TabIndex = 16
		Me.cmdCancelar.Text = "Sair"
		Me.cmdCancelar.UseVisualStyleBackColor = False
		'
		'cmdOk
		'
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(406, 191)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(81, 25)
		Me.cmdOk.TabIndex = 15
		Me.cmdOk.Text = "Ok"
		Me.cmdOk.UseVisualStyleBackColor = False
		'
		'frmDesenho
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(582, 220)
		Me.Controls.Add(Me.cmdCancelar)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDesenho"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Medidas e Limites"
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
    Public WithEvents cmdCancelar As System.Windows.Forms.Button
    Public WithEvents cmdOk As System.Windows.Forms.Button
#End Region 
End Class
