<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPortas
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
    Public WithEvents labLarguraPorta As System.Windows.Forms.Label
    Public WithEvents txtLarguraPorta As System.Windows.Forms.TextBox
    Public WithEvents labLayerPorta As System.Windows.Forms.Label
    Public WithEvents txtLayerPorta As System.Windows.Forms.TextBox
    Public WithEvents cmdCorPorta As System.Windows.Forms.Button
    Public WithEvents labCorPorta As System.Windows.Forms.Label
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents cmdCancelar As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.labLarguraPorta = New System.Windows.Forms.Label()
        Me.txtLarguraPorta = New System.Windows.Forms.TextBox()
        Me.labLayerPorta = New System.Windows.Forms.Label()
        Me.txtLayerPorta = New System.Windows.Forms.TextBox()
        Me.cmdCorPorta = New System.Windows.Forms.Button()
        Me.labCorPorta = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'labLarguraPorta
        '
        Me.labLarguraPorta.AutoSize = True
        Me.labLarguraPorta.Location = New System.Drawing.Point(8, 23)
        Me.labLarguraPorta.Name = "labLarguraPorta"
        Me.labLarguraPorta.Text = "Largura :"
        '
        'txtLarguraPorta
        '
        Me.txtLarguraPorta.Location = New System.Drawing.Point(120, 20)
        Me.txtLarguraPorta.Name = "txtLarguraPorta"
        Me.txtLarguraPorta.Size = New System.Drawing.Size(137, 22)
        Me.txtLarguraPorta.TabIndex = 0
        '
        'labLayerPorta
        '
        Me.labLayerPorta.AutoSize = True
        Me.labLayerPorta.Location = New System.Drawing.Point(8, 51)
        Me.labLayerPorta.Name = "labLayerPorta"
        Me.labLayerPorta.Text = "Layer :"
        '
        'txtLayerPorta
        '
        Me.txtLayerPorta.Location = New System.Drawing.Point(120, 48)
        Me.txtLayerPorta.Name = "txtLayerPorta"
        Me.txtLayerPorta.Size = New System.Drawing.Size(137, 22)
        Me.txtLayerPorta.TabIndex = 2
        '
        'cmdCorPorta
        '
        Me.cmdCorPorta.Location = New System.Drawing.Point(8, 76)
        Me.cmdCorPorta.Name = "cmdCorPorta"
        Me.cmdCorPorta.Size = New System.Drawing.Size(47, 23)
        Me.cmdCorPorta.Text = "&Cor..."
        Me.cmdCorPorta.UseVisualStyleBackColor = True
        '
        'labCorPorta
        '
        Me.labCorPorta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labCorPorta.Location = New System.Drawing.Point(120, 78)
        Me.labCorPorta.Name = "labCorPorta"
        Me.labCorPorta.Size = New System.Drawing.Size(73, 17)
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(126, 110)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(64, 25)
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(198, 110)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(59, 25)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'frmPortas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(270, 144)
        Me.Controls.Add(Me.labLarguraPorta)
        Me.Controls.Add(Me.txtLarguraPorta)
        Me.Controls.Add(Me.labLayerPorta)
        Me.Controls.Add(Me.txtLayerPorta)
        Me.Controls.Add(Me.cmdCorPorta)
        Me.Controls.Add(Me.labCorPorta)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPortas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuração dos dados de Portas"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
