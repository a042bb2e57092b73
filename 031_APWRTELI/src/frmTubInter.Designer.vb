<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmTubInter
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
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTubInter))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Excluir = New System.Windows.Forms.Button
		Me.Incluir = New System.Windows.Forms.Button
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.cmdCalcular = New System.Windows.Forms.Button
		Me.DlgHelpOpen = New System.Windows.Forms.OpenFileDialog
		Me.DlgHelpSave = New System.Windows.Forms.SaveFileDialog
		Me.DlgHelpFont = New System.Windows.Forms.FontDialog
		Me.DlgHelpColor = New System.Windows.Forms.ColorDialog
		Me.DlgHelpPrint = New System.Windows.Forms.PrintDialog
		Me.cmdHelp = New System.Windows.Forms.Button
		Me.cmdOk = New System.Windows.Forms.Button
		Me.cmdCancelar = New System.Windows.Forms.Button
		Me.Option1 = New System.Windows.Forms.RadioButton
		Me.Option2 = New System.Windows.Forms.RadioButton
		Me.Label3 = New System.Windows.Forms.Label
		Me.GridTrechos = New System.Windows.Forms.DataGridView
		Me.Label4 = New System.Windows.Forms.Label
		Me.Frame1.SuspendLayout()
		CType(Me.GridTrechos, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.Excluir)
		Me.Frame1.Controls.Add(Me.Incluir)
		Me.Frame1.Controls.Add(Me.Text2)
		Me.Frame1.Controls.Add(Me.Text1)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ActiveCaption
		Me.Frame1.Location = New System.Drawing.Point(26, 103)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(538, 81)
		Me.Frame1.TabIndex = 2
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Caracteristicas dos trechos"
		'
		'Excluir
		'
		Me.Excluir.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Excluir.Location = New System.Drawing.Point(8, 47)
		Me.Excluir.Name = "Excluir"
		Me.Excluir.Size = New System.Drawing.Size(122, 23)
		Me.Excluir.TabIndex = 5
		Me.Excluir.Text = "&Apagar trechos"
		Me.Excluir.UseVisualStyleBackColor = True
		'
		'Incluir
		'
		Me.Incluir.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Incluir.Location = New System.Drawing.Point(8, 20)
		Me.Incluir.Name = "Incluir"
		Me.Incluir.Size = New System.Drawing.Size(122, 23)
		Me.Incluir.TabIndex = 3
		Me.Incluir.Text = "&Inserir trechos"
		Me.Incluir.UseVisualStyleBackColor = True
		'
		'Text2
		'
		Me.Text2.AcceptsReturn = True
		Me.Text2.BackColor = System.Drawing.SystemColors.Window
		Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text2.Location = New System.Drawing.Point(290, 20)
		Me.Text2.MaxLength = 15
		Me.Text2.Name = "Text2"
		Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text2.Size = New System.Drawing.Size(73, 21)
		Me.Text2.TabIndex = 4
		Me.Text2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Text1
		'
		Me.Text1.AcceptsReturn = True
		Me.Text1.BackColor = System.Drawing.SystemColors.Window
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.Location = New System.Drawing.Point(290, 52)
		Me.Text1.MaxLength = 15
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(73, 21)
		Me.Text1.TabIndex = 6
		Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(143, 21)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(181, 17)
		Me.Label2.TabIndex = 4
		Me.Label2.Text = "Nome do trecho a inserir :"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(143, 53)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(173, 17)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "Nome do trecho a excluir :"
		'
		'cmdCalcular
		'
		Me.cmdCalcular.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCalcular.Location = New System.Drawing.Point(263, 498)
		Me.cmdCalcular.Name = "cmdCalcular"
		Me.cmdCalcular.Size = New System.Drawing.Size(138, 23)
		Me.cmdCalcular.TabIndex = 9
		Me.cmdCalcular.Text = "&Calcular Trechos"
		Me.cmdCalcular.UseVisualStyleBackColor = True
		'
		'cmdHelp
		'
		Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdHelp.Location = New System.Drawing.Point(26, 498)
		Me.cmdHelp.Name = "cmdHelp"
		Me.cmdHelp.Size = New System.Drawing.Size(75, 23)
		Me.cmdHelp.TabIndex = 8
		Me.cmdHelp.Text = "&Ajuda"
		Me.cmdHelp.UseVisualStyleBackColor = True
		'
		'cmdOk
		'
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(408, 498)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.Size = New System.Drawing.Size(75, 23)
		Me.cmdOk.TabIndex = 10
		Me.cmdOk.Text = "&Ok"
		Me.cmdOk.UseVisualStyleBackColor = True
		'
		'cmdCancelar
		'
		Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancelar.Location = New System.Drawing.Point(489, 498)
		Me.cmdCancelar.Name = "cmdCancelar"
		Me.cmdCancelar.Size = New System.Drawing.Size(75, 23)
		Me.cmdCancelar.TabIndex = 11
		Me.cmdCancelar.Text = "&Sair"
		Me.cmdCancelar.UseVisualStyleBackColor = True
		'
		'Option1
		'
		Me.Option1.AutoSize = True
		Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option1.Location = New System.Drawing.Point(26, 75)
		Me.Option1.Name = "Option1"
		Me.Option1.Size = New System.Drawing.Size(78, 17)
		Me.Option1.TabIndex = 0
		Me.Option1.TabStop = True
		Me.Option1.Text = "Residencial"
		Me.Option1.UseVisualStyleBackColor = True
		'
		'Option2
		'
		Me.Option2.AutoSize = True
		Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Option2.Location = New System.Drawing.Point(132, 75)
		Me.Option2.Name = "Option2"
		Me.Option2.Size = New System.Drawing.Size(71, 17)
		Me.Option2.TabIndex = 1
		Me.Option2.TabStop = True
		Me.Option2.Text = "Comercial"
		Me.Option2.UseVisualStyleBackColor = True
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaption
		Me.Label3.Location = New System.Drawing.Point(5, 1)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(525, 17)
		Me.Label3.TabIndex = 14
		Me.Label3.Text = "Trechos de interligação para prédios"
		'
		'GridTrechos
		'
		Me.GridTrechos.AllowUserToAddRows = False
		Me.GridTrechos.AllowUserToDeleteRows = False
		Me.GridTrechos.BackgroundColor = System.Drawing.Color.White
		Me.GridTrechos.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.GridTrechos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.GridTrechos.Location = New System.Drawing.Point(26, 190)
		Me.GridTrechos.Name = "GridTrechos"
		Me.GridTrechos.Size = New System.Drawing.Size(538, 302)
		Me.GridTrechos.TabIndex = 7
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(5, 18)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(559, 42)
		Me.Label4.TabIndex = 15
		Me.Label4.Text = resources.GetString("Label4.Text")
		'
		'frmTubInter
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(575, 527)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.GridTrechos)
		Me.Controls.Add(Me.cmdCalcular)
		Me.Controls.Add(Me.Option2)
		Me.Controls.Add(Me.Option1)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.cmdCancelar)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.cmdHelp)
		Me.Controls.Add(Me.Frame1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.Name = "frmTubInter"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Dimensionamento da tubulação telefônica de interligação, caixas"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.GridTrechos, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Excluir As System.Windows.Forms.Button
	Friend WithEvents Incluir As System.Windows.Forms.Button
	Public DlgHelpOpen As System.Windows.Forms.OpenFileDialog
	Public DlgHelpSave As System.Windows.Forms.SaveFileDialog
    Public DlgHelpFont As System.Windows.Forms.FontDialog
	Public DlgHelpColor As System.Windows.Forms.ColorDialog
	Public DlgHelpPrint As System.Windows.Forms.PrintDialog
	Friend WithEvents cmdCalcular As System.Windows.Forms.Button
	Friend WithEvents cmdHelp As System.Windows.Forms.Button
	Friend WithEvents cmdOk As System.Windows.Forms.Button
	Friend WithEvents cmdCancelar As System.Windows.Forms.Button
	Friend WithEvents Option1 As System.Windows.Forms.RadioButton
	Friend WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents GridTrechos As System.Windows.Forms.DataGridView
	Public WithEvents Label4 As System.Windows.Forms.Label
#End Region
End Class
