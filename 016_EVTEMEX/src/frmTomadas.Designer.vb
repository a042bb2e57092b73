<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmTomadas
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
    Public WithEvents labLayerTomada As System.Windows.Forms.Label
    Public WithEvents txtLayerTomada As System.Windows.Forms.TextBox
    Public WithEvents cmdCorTomada As System.Windows.Forms.Button
    Public WithEvents labCorTomada As System.Windows.Forms.Label
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents cmdCancelar As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.labLayerTomada = New System.Windows.Forms.Label()
        Me.txtLayerTomada = New System.Windows.Forms.TextBox()
        Me.cmdCorTomada = New System.Windows.Forms.Button()
        Me.labCorTomada = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'labLayerTomada
        '
        Me.labLayerTomada.AutoSize = True
        Me.labLayerTomada.Location = New System.Drawing.Point(8, 23)
        Me.labLayerTomada.Name = "labLayerTomada"
        Me.labLayerTomada.Text = "Layer :"
        '
        'txtLayerTomada
        '
        Me.txtLayerTomada.Location = New System.Drawing.Point(120, 20)
        Me.txtLayerTomada.Name = "txtLayerTomada"
        Me.txtLayerTomada.Size = New System.Drawing.Size(137, 22)
        Me.txtLayerTomada.TabIndex = 0
        '
        'cmdCorTomada
        '
        Me.cmdCorTomada.Location = New System.Drawing.Point(8, 48)
        Me.cmdCorTomada.Name = "cmdCorTomada"
        Me.cmdCorTomada.Size = New System.Drawing.Size(47, 23)
        Me.cmdCorTomada.Text = "&Cor..."
        Me.cmdCorTomada.UseVisualStyleBackColor = True
        '
        'labCorTomada
        '
        Me.labCorTomada.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labCorTomada.Location = New System.Drawing.Point(120, 50)
        Me.labCorTomada.Name = "labCorTomada"
        Me.labCorTomada.Size = New System.Drawing.Size(73, 17)
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(126, 82)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 25)
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(198, 82)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(59, 25)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'frmTomadas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(270, 116)
        Me.Controls.Add(Me.labLayerTomada)
        Me.Controls.Add(Me.txtLayerTomada)
        Me.Controls.Add(Me.cmdCorTomada)
        Me.Controls.Add(Me.labCorTomada)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTomadas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuração das Tomadas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
