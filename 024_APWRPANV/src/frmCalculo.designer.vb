<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCalculo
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
	Public WithEvents lblResult As System.Windows.Forms.TextBox
	Public WithEvents txtDescarga As System.Windows.Forms.TextBox
	Public WithEvents txtEf As System.Windows.Forms.TextBox
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label38 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents txtRaio As System.Windows.Forms.TextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label69 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.Frame1 = New System.Windows.Forms.GroupBox
Me.TXTnIVEL = New System.Windows.Forms.ListBox
Me.lblResult = New System.Windows.Forms.TextBox
Me.txtDescarga = New System.Windows.Forms.TextBox
Me.txtEf = New System.Windows.Forms.TextBox
Me.Label11 = New System.Windows.Forms.Label
Me.Label9 = New System.Windows.Forms.Label
Me.Label38 = New System.Windows.Forms.Label
Me.Label2 = New System.Windows.Forms.Label
Me.Label7 = New System.Windows.Forms.Label
Me.Label6 = New System.Windows.Forms.Label
Me.Label8 = New System.Windows.Forms.Label
Me.txtRaio = New System.Windows.Forms.TextBox
Me.Label5 = New System.Windows.Forms.Label
Me.Label10 = New System.Windows.Forms.Label
Me.Label69 = New System.Windows.Forms.Label
Me.Label1 = New System.Windows.Forms.Label
Me.Label3 = New System.Windows.Forms.Label
Me.Label4 = New System.Windows.Forms.Label
Me.cboPlano = New System.Windows.Forms.ComboBox
Me.cmdHelp = New System.Windows.Forms.Button
Me.cmdCalcular = New System.Windows.Forms.Button
Me.cmdClose = New System.Windows.Forms.Button
Me.Frame1.SuspendLayout()
Me.SuspendLayout()
'
'Frame1
'
Me.Frame1.BackColor = System.Drawing.SystemColors.Control
Me.Frame1.Controls.Add(Me.TXTnIVEL)
Me.Frame1.Controls.Add(Me.lblResult)
Me.Frame1.Controls.Add(Me.txtDescarga)
Me.Frame1.Controls.Add(Me.txtEf)
Me.Frame1.Controls.Add(Me.Label11)
Me.Frame1.Controls.Add(Me.Label9)
Me.Frame1.Controls.Add(Me.Label38)
Me.Frame1.Controls.Add(Me.Label2)
Me.Frame1.Controls.Add(Me.Label7)
Me.Frame1.Controls.Add(Me.Label6)
Me.Frame1.Controls.Add(Me.Label8)
Me.Frame1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
Me.Frame1.Location = New System.Drawing.Point(25, 113)
Me.Frame1.Name = "Frame1"
Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame1.Size = New System.Drawing.Size(465, 100)
Me.Frame1.TabIndex = 9
Me.Frame1.TabStop = False
Me.Frame1.Text = "Resultados"
'
'TXTnIVEL
'
Me.TXTnIVEL.FormattingEnabled = True
Me.TXTnIVEL.Location = New System.Drawing.Point(136, 12)
Me.TXTnIVEL.Name = "TXTnIVEL"
Me.TXTnIVEL.Size = New System.Drawing.Size(65, 30)
Me.TXTnIVEL.TabIndex = 23
'
'lblResult
'
Me.lblResult.AcceptsReturn = True
Me.lblResult.BackColor = System.Drawing.SystemColors.Window
Me.lblResult.Cursor = System.Windows.Forms.Cursors.IBeam
Me.lblResult.ForeColor = System.Drawing.SystemColors.WindowText
Me.lblResult.Location = New System.Drawing.Point(136, 70)
Me.lblResult.MaxLength = 0
Me.lblResult.Name = "lblResult"
Me.lblResult.ReadOnly = True
Me.lblResult.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.lblResult.Size = New System.Drawing.Size(65, 22)
Me.lblResult.TabIndex = 18
'
'txtDescarga
'
Me.txtDescarga.AcceptsReturn = True
Me.txtDescarga.BackColor = System.Drawing.SystemColors.Window
Me.txtDescarga.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtDescarga.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtDescarga.Location = New System.Drawing.Point(136, 46)
Me.txtDescarga.MaxLength = 0
Me.txtDescarga.Name = "txtDescarga"
Me.txtDescarga.ReadOnly = True
Me.txtDescarga.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtDescarga.Size = New System.Drawing.Size(65, 22)
Me.txtDescarga.TabIndex = 13
'
'txtEf
'
Me.txtEf.AcceptsReturn = True
Me.txtEf.BackColor = System.Drawing.SystemColors.Window
Me.txtEf.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtEf.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtEf.Location = New System.Drawing.Point(372, 46)
Me.txtEf.MaxLength = 0
Me.txtEf.Name = "txtEf"
Me.txtEf.ReadOnly = True
Me.txtEf.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtEf.Size = New System.Drawing.Size(65, 22)
Me.txtEf.TabIndex = 12
Me.txtEf.Visible = False
'
'Label11
'
Me.Label11.BackColor = System.Drawing.Color.Transparent
Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label11.Location = New System.Drawing.Point(440, 46)
Me.Label11.Name = "Label11"
Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label11.Size = New System.Drawing.Size(20, 17)
Me.Label11.TabIndex = 22
Me.Label11.Text = "%"
Me.Label11.Visible = False
'
'Label9
'
Me.Label9.BackColor = System.Drawing.Color.Transparent
Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label9.Location = New System.Drawing.Point(208, 46)
Me.Label9.Name = "Label9"
Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label9.Size = New System.Drawing.Size(25, 17)
Me.Label9.TabIndex = 19
Me.Label9.Text = "KA"
'
'Label38
'
Me.Label38.BackColor = System.Drawing.SystemColors.Control
Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label38.Location = New System.Drawing.Point(8, 16)
Me.Label38.Name = "Label38"
Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label38.Size = New System.Drawing.Size(129, 17)
Me.Label38.TabIndex = 16
Me.Label38.Text = "Nível de proteção :"
'
'Label2
'
Me.Label2.BackColor = System.Drawing.SystemColors.Control
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label2.Location = New System.Drawing.Point(8, 46)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(142, 17)
Me.Label2.TabIndex = 15
Me.Label2.Text = "Corrente da descarga :"
'
'Label7
'
Me.Label7.BackColor = System.Drawing.SystemColors.Control
Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label7.Location = New System.Drawing.Point(237, 46)
Me.Label7.Name = "Label7"
Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label7.Size = New System.Drawing.Size(141, 17)
Me.Label7.TabIndex = 14
Me.Label7.Text = "Eficiência global teórica :"
Me.Label7.Visible = False
'
'Label6
'
Me.Label6.BackColor = System.Drawing.Color.Transparent
Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label6.Location = New System.Drawing.Point(8, 72)
Me.Label6.Name = "Label6"
Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label6.Size = New System.Drawing.Size(125, 17)
Me.Label6.TabIndex = 11
Me.Label6.Text = "Eficiência Global :"
'
'Label8
'
Me.Label8.BackColor = System.Drawing.Color.Transparent
Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label8.Location = New System.Drawing.Point(208, 72)
Me.Label8.Name = "Label8"
Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label8.Size = New System.Drawing.Size(97, 17)
Me.Label8.TabIndex = 10
Me.Label8.Text = "%"
'
'txtRaio
'
Me.txtRaio.AcceptsReturn = True
Me.txtRaio.BackColor = System.Drawing.SystemColors.Window
Me.txtRaio.Cursor = System.Windows.Forms.Cursors.IBeam
Me.txtRaio.ForeColor = System.Drawing.SystemColors.WindowText
Me.txtRaio.Location = New System.Drawing.Point(173, 81)
Me.txtRaio.MaxLength = 0
Me.txtRaio.Name = "txtRaio"
Me.txtRaio.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.txtRaio.Size = New System.Drawing.Size(53, 22)
Me.txtRaio.TabIndex = 4
Me.txtRaio.Text = "45"
'
'Label5
'
Me.Label5.BackColor = System.Drawing.Color.Transparent
Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label5.Location = New System.Drawing.Point(233, 81)
Me.Label5.Name = "Label5"
Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label5.Size = New System.Drawing.Size(17, 17)
Me.Label5.TabIndex = 21
Me.Label5.Text = "°"
'
'Label10
'
Me.Label10.BackColor = System.Drawing.SystemColors.Control
Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label10.Location = New System.Drawing.Point(276, 81)
Me.Label10.Name = "Label10"
Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label10.Size = New System.Drawing.Size(213, 17)
Me.Label10.TabIndex = 20
Me.Label10.Text = "Raios mais utilizados : (20,30,45,60)"
Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
'
'Label69
'
Me.Label69.BackColor = System.Drawing.SystemColors.Control
Me.Label69.Cursor = System.Windows.Forms.Cursors.Default
Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label69.Location = New System.Drawing.Point(25, 81)
Me.Label69.Name = "Label69"
Me.Label69.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label69.Size = New System.Drawing.Size(129, 17)
Me.Label69.TabIndex = 5
Me.Label69.Text = "Raio da esfera rolante :"
'
'Label1
'
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(25, 57)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(158, 17)
Me.Label1.TabIndex = 2
Me.Label1.Text = "Selecione um plano válido :"
'
'Label3
'
Me.Label3.BackColor = System.Drawing.Color.Transparent
Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label3.ForeColor = System.Drawing.Color.Black
Me.Label3.Location = New System.Drawing.Point(8, 2)
Me.Label3.Name = "Label3"
Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label3.Size = New System.Drawing.Size(390, 13)
Me.Label3.TabIndex = 1
Me.Label3.Text = "NÍVEL DE PROTEÇÃO - Modelo Eletrogeométrico"
'
'Label4
'
Me.Label4.BackColor = System.Drawing.Color.Transparent
Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label4.Location = New System.Drawing.Point(25, 19)
Me.Label4.Name = "Label4"
Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label4.Size = New System.Drawing.Size(465, 33)
Me.Label4.TabIndex = 0
Me.Label4.Text = "Informe os dados abaixo para o execução do cálculo. Selecione um plano válido cad" & _
"astrado e o raio da esfera rolante, após informar os campos clique em ""Calcular"""
'
'cboPlano
'
Me.cboPlano.FormattingEnabled = True
Me.cboPlano.Location = New System.Drawing.Point(173, 57)
Me.cboPlano.Name = "cboPlano"
Me.cboPlano.Size = New System.Drawing.Size(317, 21)
Me.cboPlano.TabIndex = 24
'
'cmdHelp
'
Me.cmdHelp.Location = New System.Drawing.Point(25, 219)
Me.cmdHelp.Name = "cmdHelp"
Me.cmdHelp.Size = New System.Drawing.Size(75, 23)
Me.cmdHelp.TabIndex = 25
Me.cmdHelp.Text = "&Ajuda"
Me.cmdHelp.UseVisualStyleBackColor = True
'
'cmdCalcular
'
Me.cmdCalcular.Location = New System.Drawing.Point(315, 220)
Me.cmdCalcular.Name = "cmdCalcular"
Me.cmdCalcular.Size = New System.Drawing.Size(94, 23)
Me.cmdCalcular.TabIndex = 26
Me.cmdCalcular.Text = "&Calcular"
Me.cmdCalcular.UseVisualStyleBackColor = True
'
'cmdClose
'
Me.cmdClose.Location = New System.Drawing.Point(415, 219)
Me.cmdClose.Name = "cmdClose"
Me.cmdClose.Size = New System.Drawing.Size(75, 23)
Me.cmdClose.TabIndex = 27
Me.cmdClose.Text = "&Fechar"
Me.cmdClose.UseVisualStyleBackColor = True
'
'frmCalculo
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(496, 247)
Me.Controls.Add(Me.cmdClose)
Me.Controls.Add(Me.cmdCalcular)
Me.Controls.Add(Me.cmdHelp)
Me.Controls.Add(Me.cboPlano)
Me.Controls.Add(Me.Frame1)
Me.Controls.Add(Me.txtRaio)
Me.Controls.Add(Me.Label5)
Me.Controls.Add(Me.Label10)
Me.Controls.Add(Me.Label69)
Me.Controls.Add(Me.Label1)
Me.Controls.Add(Me.Label3)
Me.Controls.Add(Me.Label4)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
Me.Location = New System.Drawing.Point(3, 22)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "frmCalculo"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.ShowInTaskbar = False
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "Cálculo do nível de proteção"
Me.Frame1.ResumeLayout(False)
Me.Frame1.PerformLayout()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
    Friend WithEvents cboPlano As System.Windows.Forms.ComboBox
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents cmdCalcular As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents TXTnIVEL As System.Windows.Forms.ListBox
#End Region
End Class
