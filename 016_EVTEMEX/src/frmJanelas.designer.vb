<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmJanelas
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
	Public WithEvents txtLarguraJanela As System.Windows.Forms.TextBox
	Public WithEvents labLarguraJanela As System.Windows.Forms.Label
	Public WithEvents Frame8 As System.Windows.Forms.GroupBox
	Public WithEvents txtLayerJanela As System.Windows.Forms.TextBox
	Public WithEvents labCorJanela As System.Windows.Forms.Label
	Public WithEvents labLayerJanela As System.Windows.Forms.Label
	Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents _labLayerJanela2_1 As System.Windows.Forms.Label
    Public WithEvents _labLayerJanela1_2 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.txtLarguraJanela = New System.Windows.Forms.TextBox()
        Me.labLarguraJanela = New System.Windows.Forms.Label()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.cmdCorJanela = New System.Windows.Forms.Button()
        Me.txtLayerJanela = New System.Windows.Forms.TextBox()
        Me.labCorJanela = New System.Windows.Forms.Label()
        Me.labLayerJanela = New System.Windows.Forms.Label()
        Me._labLayerJanela2_1 = New System.Windows.Forms.Label()
        Me._labLayerJanela1_2 = New System.Windows.Forms.Label()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.Frame8.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.txtLarguraJanela)
        Me.Frame8.Controls.Add(Me.labLarguraJanela)
        Me.Frame8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame8.Location = New System.Drawing.Point(8, 0)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(236, 85)
        Me.Frame8.TabIndex = 6
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Medidas"
        '
        'txtLarguraJanela
        '
        Me.txtLarguraJanela.AcceptsReturn = True
        Me.txtLarguraJanela.BackColor = System.Drawing.SystemColors.Window
        Me.txtLarguraJanela.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLarguraJanela.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLarguraJanela.Location = New System.Drawing.Point(84, 20)
        Me.txtLarguraJanela.MaxLength = 0
        Me.txtLarguraJanela.Name = "txtLarguraJanela"
        Me.txtLarguraJanela.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLarguraJanela.Size = New System.Drawing.Size(143, 22)
        Me.txtLarguraJanela.TabIndex = 0
        '
        'labLarguraJanela
        '
        Me.labLarguraJanela.AutoSize = True
        Me.labLarguraJanela.BackColor = System.Drawing.SystemColors.Control
        Me.labLarguraJanela.Cursor = System.Windows.Forms.Cursors.Default
        Me.labLarguraJanela.ForeColor = System.Drawing.Color.Black
        Me.labLarguraJanela.Location = New System.Drawing.Point(6, 23)
        Me.labLarguraJanela.Name = "labLarguraJanela"
        Me.labLarguraJanela.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labLarguraJanela.Size = New System.Drawing.Size(73, 13)
        Me.labLarguraJanela.TabIndex = 7
        Me.labLarguraJanela.Text = "Largura(mm):"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.cmdCorJanela)
        Me.Frame7.Controls.Add(Me.txtLayerJanela)
        Me.Frame7.Controls.Add(Me.labCorJanela)
        Me.Frame7.Controls.Add(Me.labLayerJanela)
        Me.Frame7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame7.Location = New System.Drawing.Point(250, 0)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(206, 85)
        Me.Frame7.TabIndex = 2
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Visualização"
        '
        'cmdCorJanela
        '
        Me.cmdCorJanela.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCorJanela.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCorJanela.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCorJanela.Location = New System.Drawing.Point(9, 54)
        Me.cmdCorJanela.Name = "cmdCorJanela"
        Me.cmdCorJanela.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCorJanela.Size = New System.Drawing.Size(47, 23)
        Me.cmdCorJanela.TabIndex = 2
        Me.cmdCorJanela.Text = "&Cor"
        Me.cmdCorJanela.UseVisualStyleBackColor = False
        '
        'txtLayerJanela
        '
        Me.txtLayerJanela.AcceptsReturn = True
        Me.txtLayerJanela.BackColor = System.Drawing.SystemColors.Window
        Me.txtLayerJanela.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLayerJanela.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtLayerJanela.Location = New System.Drawing.Point(52, 20)
        Me.txtLayerJanela.MaxLength = 0
        Me.txtLayerJanela.Name = "txtLayerJanela"
        Me.txtLayerJanela.ReadOnly = True
        Me.txtLayerJanela.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLayerJanela.Size = New System.Drawing.Size(137, 22)
        Me.txtLayerJanela.TabIndex = 1
        '
        'labCorJanela
        '
        Me.labCorJanela.BackColor = System.Drawing.SystemColors.Control
        Me.labCorJanela.Cursor = System.Windows.Forms.Cursors.Default
        Me.labCorJanela.ForeColor = System.Drawing.SystemColors.ControlText
        Me.labCorJanela.Location = New System.Drawing.Point(64, 56)
        Me.labCorJanela.Name = "labCorJanela"
        Me.labCorJanela.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCorJanela.Size = New System.Drawing.Size(73, 17)
        Me.labCorJanela.TabIndex = 5
        '
        'labLayerJanela
        '
        Me.labLayerJanela.AutoSize = True
        Me.labLayerJanela.BackColor = System.Drawing.SystemColors.Control
        Me.labLayerJanela.Cursor = System.Windows.Forms.Cursors.Default
        Me.labLayerJanela.ForeColor = System.Drawing.Color.Black
        Me.labLayerJanela.Location = New System.Drawing.Point(8, 23)
        Me.labLayerJanela.Name = "labLayerJanela"
        Me.labLayerJanela.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labLayerJanela.Size = New System.Drawing.Size(36, 13)
        Me.labLayerJanela.TabIndex = 4
        Me.labLayerJanela.Text = "Layer:"
        '
        '_labLayerJanela2_1
        '
        Me._labLayerJanela2_1.AutoSize = True
        Me._labLayerJanela2_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._labLayerJanela2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._labLayerJanela2_1.ForeColor = System.Drawing.Color.White
        Me._labLayerJanela2_1.Location = New System.Drawing.Point(8, 90)
        Me._labLayerJanela2_1.Name = "_labLayerJanela2_1"
        Me._labLayerJanela2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._labLayerJanela2_1.Size = New System.Drawing.Size(38, 13)
        Me._labLayerJanela2_1.TabIndex = 9
        Me._labLayerJanela2_1.Text = "OBS : "
        '
        '_labLayerJanela1_2
        '
        Me._labLayerJanela1_2.BackColor = System.Drawing.SystemColors.Control
        Me._labLayerJanela1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._labLayerJanela1_2.ForeColor = System.Drawing.Color.Black
        Me._labLayerJanela1_2.Location = New System.Drawing.Point(51, 89)
        Me._labLayerJanela1_2.Name = "_labLayerJanela1_2"
        Me._labLayerJanela1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._labLayerJanela1_2.Size = New System.Drawing.Size(255, 34)
        Me._labLayerJanela1_2.TabIndex = 8
        Me._labLayerJanela1_2.Text = "Layer:"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelar.Location = New System.Drawing.Point(393, 91)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelar.Size = New System.Drawing.Size(59, 25)
        Me.cmdCancelar.TabIndex = 4
        Me.cmdCancelar.Text = "Sair"
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(321, 91)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(64, 25)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'frmJanelas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(462, 127)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.Frame8)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me._labLayerJanela2_1)
        Me.Controls.Add(Me._labLayerJanela1_2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 26)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmJanelas"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuração dos dados de Janelas"
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdCorJanela As System.Windows.Forms.Button
    Public WithEvents cmdCancelar As System.Windows.Forms.Button
    Public WithEvents cmdOk As System.Windows.Forms.Button
#End Region 
End Class
