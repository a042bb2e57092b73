<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmParedes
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
	Public WithEvents txtPeDireito As System.Windows.Forms.TextBox
	Public WithEvents txtEspParede As System.Windows.Forms.TextBox
	Public WithEvents labPeDireito As System.Windows.Forms.Label
	Public WithEvents labEspParede As System.Windows.Forms.Label
	Public WithEvents Frame10 As System.Windows.Forms.GroupBox
	Public WithEvents txtLayerParede As System.Windows.Forms.TextBox
	Public WithEvents labEixoParede As System.Windows.Forms.Label
	Public WithEvents labLayerParede As System.Windows.Forms.Label
	Public WithEvents labCorParede As System.Windows.Forms.Label
	Public WithEvents Frame9 As System.Windows.Forms.GroupBox
	Public WithEvents _labLayerParede2_1 As System.Windows.Forms.Label
	Public WithEvents _labLayerParede1_2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame10 = New System.Windows.Forms.GroupBox()
		Me.txtPeDireito = New System.Windows.Forms.TextBox()
		Me.txtEspParede = New System.Windows.Forms.TextBox()
		Me.labPeDireito = New System.Windows.Forms.Label()
		Me.labEspParede = New System.Windows.Forms.Label()
		Me.Frame9 = New System.Windows.Forms.GroupBox()
		Me.optEsquerda = New System.Windows.Forms.RadioButton()
		Me.OptCentro = New System.Windows.Forms.RadioButton()
		Me.optDireita = New System.Windows.Forms.RadioButton()
		Me.cmdCorParede = New System.Windows.Forms.Button()
		Me.txtLayerParede = New System.Windows.Forms.TextBox()
		Me.labEixoParede = New System.Windows.Forms.Label()
		Me.labLayerParede = New System.Windows.Forms.Label()
		Me.labCorParede = New System.Windows.Forms.Label()
		Me._labLayerParede2_1 = New System.Windows.Forms.Label()
		Me._labLayerParede1_2 = New System.Windows.Forms.Label()
		Me.cmdCancelar = New System.Windows.Forms.Button()
		Me.cmdOk = New System.Windows.Forms.Button()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Frame10.SuspendLayout()
		Me.Frame9.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame10
		'
		Me.Frame10.BackColor = System.Drawing.SystemColors.Control
		Me.Frame10.Controls.Add(Me.txtPeDireito)
		Me.Frame10.Controls.Add(Me.txtEspParede)
		Me.Frame10.Controls.Add(Me.labPeDireito)
		Me.Frame10.Controls.Add(Me.labEspParede)
		Me.Frame10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Frame10.Location = New System.Drawing.Point(8, 44)
		Me.Frame10.Name = "Frame10"
		Me.Frame10.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame10.Size = New System.Drawing.Size(207, 109)
		Me.Frame10.TabIndex = 8
		Me.Frame10.TabStop = False
		Me.Frame10.Text = "Medidas"
		'
		'txtPeDireito
		'
		Me.txtPeDireito.AcceptsReturn = True
		Me.txtPeDireito.BackColor = System.Drawing.SystemColors.Window
		Me.txtPeDireito.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPeDireito.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPeDireito.Location = New System.Drawing.Point(99, 50)
		Me.txtPeDireito.MaxLength = 0
		Me.txtPeDireito.Name = "txtPeDireito"
		Me.txtPeDireito.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPeDireito.Size = New System.Drawing.Size(95, 22)
		Me.txtPeDireito.TabIndex = 1
		'
		'txtEspParede
		'
		Me.txtEspParede.AcceptsReturn = True
		Me.txtEspParede.BackColor = System.Drawing.SystemColors.Window
		Me.txtEspParede.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtEspParede.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtEspParede.Location = New System.Drawing.Point(99, 24)
		Me.txtEspParede.MaxLength = 0
		Me.txtEspParede.Name = "txtEspParede"
		Me.txtEspParede.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtEspParede.Size = New System.Drawing.Size(95, 22)
		Me.txtEspParede.TabIndex = 0
		'
		'labPeDireito
		'
		Me.labPeDireito.AutoSize = True
		Me.labPeDireito.BackColor = System.Drawing.SystemColors.Control
		Me.labPeDireito.Cursor = System.Windows.Forms.Cursors.Default
		Me.labPeDireito.ForeColor = System.Drawing.Color.Black
		Me.labPeDireito.Location = New System.Drawing.Point(8, 53)
		Me.labPeDireito.Name = "labPeDireito"
		Me.labPeDireito.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labPeDireito.Size = New System.Drawing.Size(84, 13)
		Me.labPeDireito.TabIndex = 10
		Me.labPeDireito.Text = "Pé Direito(mm):"
		'
		'labEspParede
		'
		Me.labEspParede.AutoSize = True
		Me.labEspParede.BackColor = System.Drawing.SystemColors.Control
		Me.labEspParede.Cursor = System.Windows.Forms.Cursors.Default
		Me.labEspParede.ForeColor = System.Drawing.Color.Black
		Me.labEspParede.Location = New System.Drawing.Point(8, 27)
		Me.labEspParede.Name = "labEspParede"
		Me.labEspParede.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labEspParede.Size = New System.Drawing.Size(85, 13)
		Me.labEspParede.TabIndex = 9
		Me.labEspParede.Text = "Espessura(mm):"
		'
		'Frame9
		'
		Me.Frame9.BackColor = System.Drawing.SystemColors.Control
		Me.Frame9.Controls.Add(Me.optEsquerda)
		Me.Frame9.Controls.Add(Me.OptCentro)
		Me.Frame9.Controls.Add(Me.optDireita)
		Me.Frame9.Controls.Add(Me.cmdCorParede)
		Me.Frame9.Controls.Add(Me.txtLayerParede)
		Me.Frame9.Controls.Add(Me.labEixoParede)
		Me.Frame9.Controls.Add(Me.labLayerParede)
		Me.Frame9.Controls.Add(Me.labCorParede)
		Me.Frame9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Frame9.Location = New System.Drawing.Point(224, 44)
		Me.Frame9.Name = "Frame9"
		Me.Frame9.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame9.Size = New System.Drawing.Size(275, 109)
		Me.Frame9.TabIndex = 3
		Me.Frame9.TabStop = False
		Me.Frame9.Text = "Visualização"
		'
		'optEsquerda
		'
		Me.optEsquerda.AutoSize = True
		Me.optEsquerda.ForeColor = System.Drawing.Color.Black
		Me.optEsquerda.Location = New System.Drawing.Point(184, 25)
		Me.optEsquerda.Name = "optEsquerda"
		Me.optEsquerda.Size = New System.Drawing.Size(73, 17)
		Me.optEsquerda.TabIndex = 4
		Me.optEsquerda.TabStop = True
		Me.optEsquerda.Text = "Esquerda"
		Me.optEsquerda.UseVisualStyleBackColor = True
		'
		'OptCentro
		'
		Me.OptCentro.AutoSize = True
		Me.OptCentro.ForeColor = System.Drawing.Color.Black
		Me.OptCentro.Location = New System.Drawing.Point(116, 24)
		Me.OptCentro.Name = "OptCentro"
		Me.OptCentro.Size = New System.Drawing.Size(60, 17)
		Me.OptCentro.TabIndex = 3
		Me.OptCentro.TabStop = True
		Me.OptCentro.Text = "Centro"
		Me.OptCentro.UseVisualStyleBackColor = True
		'
		'optDireita
		'
		Me.optDireita.AutoSize = True
		Me.optDireita.ForeColor = System.Drawing.Color.Black
		Me.optDireita.Location = New System.Drawing.Point(48, 24)
		Me.optDireita.Name = "optDireita"
		Me.optDireita.Size = New System.Drawing.Size(59, 17)
		Me.optDireita.TabIndex = 2
		Me.optDireita.TabStop = True
		Me.optDireita.Text = "Direita"
		Me.optDireita.UseVisualStyleBackColor = True
		'
		'cmdCorParede
		'
		Me.cmdCorParede.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCorParede.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCorParede.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCorParede.Location = New System.Drawing.Point(189, 74)
		Me.cmdCorParede.Name = "cmdCorParede"
		Me.cmdCorParede.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCorParede.Size = New System.Drawing.Size(68, 25)
		Me.cmdCorParede.TabIndex = 6
		Me.cmdCorParede.Text = "&Cor..."
		Me.cmdCorParede.UseVisualStyleBackColor = False
		'
		'txtLayerParede
		'
		Me.txtLayerParede.AcceptsReturn = True
		Me.txtLayerParede.BackColor = System.Drawing.SystemColors.Window
		Me.txtLayerParede.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLayerParede.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me.txtLayerParede.Location = New System.Drawing.Point(48, 48)
		Me.txtLayerParede.MaxLength = 0
		Me.txtLayerParede.Name = "txtLayerParede"
		Me.txtLayerParede.ReadOnly = True
		Me.txtLayerParede.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLayerParede.Size = New System.Drawing.Size(209, 22)
		Me.txtLayerParede.TabIndex = 5
		'
		'labEixoParede
		'
		Me.labEixoParede.AutoSize = True
		Me.labEixoParede.BackColor = System.Drawing.SystemColors.Control
		Me.labEixoParede.Cursor = System.Windows.Forms.Cursors.Default
		Me.labEixoParede.ForeColor = System.Drawing.Color.Black
		Me.labEixoParede.Location = New System.Drawing.Point(8, 24)
		Me.labEixoParede.Name = "labEixoParede"
		Me.labEixoParede.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labEixoParede.Size = New System.Drawing.Size(31, 13)
		Me.labEixoParede.TabIndex = 7
		Me.labEixoParede.Text = "Eixo:"
		'
		'labLayerParede
		'
		Me.labLayerParede.AutoSize = True
		Me.labLayerParede.BackColor = System.Drawing.SystemColors.Control
		Me.labLayerParede.Cursor = System.Windows.Forms.Cursors.Default
		Me.labLayerParede.ForeColor = System.Drawing.Color.Black
		Me.labLayerParede.Location = New System.Drawing.Point(8, 51)
		Me.labLayerParede.Name = "labLayerParede"
		Me.labLayerParede.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labLayerParede.Size = New System.Drawing.Size(36, 13)
		Me.labLayerParede.TabIndex = 6
		Me.labLayerParede.Text = "Layer:"
		'
		'labCorParede
		'
		Me.labCorParede.BackColor = System.Drawing.SystemColors.Control
		Me.labCorParede.Cursor = System.Windows.Forms.Cursors.Default
		Me.labCorParede.ForeColor = System.Drawing.SystemColors.ControlText
		Me.labCorParede.Location = New System.Drawing.Point(123, 78)
		Me.labCorParede.Name = "labCorParede"
		Me.labCorParede.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labCorParede.Size = New System.Drawing.Size(57, 17)
		Me.labCorParede.TabIndex = 5
		Me.labCorParede.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'_labLayerParede2_1
		'
		Me._labLayerParede2_1.AutoSize = True
		Me._labLayerParede2_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._labLayerParede2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._labLayerParede2_1.ForeColor = System.Drawing.Color.White
		Me._labLayerParede2_1.Location = New System.Drawing.Point(8, 156)
		Me._labLayerParede2_1.Name = "_labLayerParede2_1"
		Me._labLayerParede2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._labLayerParede2_1.Size = New System.Drawing.Size(38, 13)
		Me._labLayerParede2_1.TabIndex = 12
		Me._labLayerParede2_1.Text = "OBS : "
		'
		'_labLayerParede1_2
		'
		Me._labLayerParede1_2.BackColor = System.Drawing.SystemColors.Control
		Me._labLayerParede1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._labLayerParede1_2.ForeColor = System.Drawing.Color.Black
		Me._labLayerParede1_2.Location = New System.Drawing.Point(51, 157)
		Me._labLayerParede1_2.Name = "_labLayerParede1_2"
		Me._labLayerParede1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._labLayerParede1_2.Size = New System.Drawing.Size(271, 30)
		Me._labLayerParede1_2.TabIndex = 11
		Me._labLayerParede1_2.Text = "Layer:"
		'
		'cmdCancelar
		'
		Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancelar.Location = New System.Drawing.Point(432, 160)
		Me.cmdCancelar.Name = "cmdCancelar"
		Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancelar.Size = New System.Drawing.Size(67, 25)
		Me.cmdCancelar.TabIndex = 8
		Me.cmdCancelar.Text = "&Sair"
		Me.cmdCancelar.UseVisualStyleBackColor = False
		'
		'cmdOk
		'
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(344, 160)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(81, 25)
		Me.cmdOk.TabIndex = 7
		Me.cmdOk.Text = "&Ok"
		Me.cmdOk.UseVisualStyleBackColor = False
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(8, 21)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(492, 16)
		Me.Label5.TabIndex = 14
		Me.Label5.Text = "Informe abaixo os padrões a serem utilizados como referência de paredes no seus p" & _
    "rojetos..."
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 3)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(380, 17)
		Me.Label4.TabIndex = 13
		Me.Label4.Text = "Paredes - Informações"
		'
		'frmParedes
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(504, 195)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.cmdCancelar)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.Frame10)
		Me.Controls.Add(Me.Frame9)
		Me.Controls.Add(Me._labLayerParede2_1)
		Me.Controls.Add(Me._labLayerParede1_2)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 26)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmParedes"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Configuração dos dados de paredes"
		Me.Frame10.ResumeLayout(False)
		Me.Frame10.PerformLayout()
		Me.Frame9.ResumeLayout(False)
		Me.Frame9.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents cmdCancelar As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents cmdCorParede As System.Windows.Forms.Button
	Friend WithEvents optEsquerda As System.Windows.Forms.RadioButton
	Friend WithEvents OptCentro As System.Windows.Forms.RadioButton
	Friend WithEvents optDireita As System.Windows.Forms.RadioButton
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
#End Region 
End Class
