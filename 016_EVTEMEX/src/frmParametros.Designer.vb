<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmParametros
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
    Public WithEvents labTensao As System.Windows.Forms.Label
    Public WithEvents txtTensao As System.Windows.Forms.TextBox
    Public WithEvents labSistema As System.Windows.Forms.Label
    Public WithEvents txtSistema As System.Windows.Forms.TextBox
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents cmdCancelar As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.labTensao = New System.Windows.Forms.Label()
        Me.txtTensao = New System.Windows.Forms.TextBox()
        Me.labSistema = New System.Windows.Forms.Label()
        Me.txtSistema = New System.Windows.Forms.TextBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'labTensao
        '
        Me.labTensao.AutoSize = True
        Me.labTensao.Location = New System.Drawing.Point(8, 23)
        Me.labTensao.Name = "labTensao"
        Me.labTensao.Text = "Tensão :"
        '
        'txtTensao
        '
        Me.txtTensao.Location = New System.Drawing.Point(120, 20)
        Me.txtTensao.Name = "txtTensao"
        Me.txtTensao.Size = New System.Drawing.Size(137, 22)
        Me.txtTensao.TabIndex = 0
        '
        'labSistema
        '
        Me.labSistema.AutoSize = True
        Me.labSistema.Location = New System.Drawing.Point(8, 51)
        Me.labSistema.Name = "labSistema"
        Me.labSistema.Text = "Sistema :"
        '
        'txtSistema
        '
        Me.txtSistema.Location = New System.Drawing.Point(120, 48)
        Me.txtSistema.Name = "txtSistema"
        Me.txtSistema.Size = New System.Drawing.Size(137, 22)
        Me.txtSistema.TabIndex = 2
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
        'frmParametros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(270, 116)
        Me.Controls.Add(Me.labTensao)
        Me.Controls.Add(Me.txtTensao)
        Me.Controls.Add(Me.labSistema)
        Me.Controls.Add(Me.txtSistema)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParametros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parâmetros de inicialização"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
