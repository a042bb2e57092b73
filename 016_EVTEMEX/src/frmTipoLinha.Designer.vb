<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTipoLinha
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
    Public WithEvents lstTipoLinha As System.Windows.Forms.ListBox
    Public WithEvents labDescricao As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.lstTipoLinha = New System.Windows.Forms.ListBox
		Me.labDescricao = New System.Windows.Forms.Label
		Me.cmdCancelar = New System.Windows.Forms.Button
		Me.cmdOk = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.lstTipoLinha.BackColor = System.Drawing.SystemColors.Window
		Me.lstTipoLinha.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lstTipoLinha.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstTipoLinha.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstTipoLinha.Location = New System.Drawing.Point(8, 24)
		Me.lstTipoLinha.Name = "lstTipoLinha"
		Me.lstTipoLinha.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstTipoLinha.Size = New System.Drawing.Size(441, 156)
		Me.lstTipoLinha.TabIndex = 0
		Me.labDescricao.AutoSize = True
		Me.labDescricao.BackColor = System.Drawing.SystemColors.Control
		Me.labDescricao.Cursor = System.Windows.Forms.Cursors.Default
		Me.labDescricao.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.labDescricao.Location = New System.Drawing.Point(7, 6)
		Me.labDescricao.Name = "labDescricao"
		Me.labDescricao.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.labDescricao.Size = New System.Drawing.Size(182, 13)
		Me.labDescricao.TabIndex = 1
		Me.labDescricao.Text = "Escolha o tipo de linha específico:"
		Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancelar.Location = New System.Drawing.Point(382, 188)
		Me.cmdCancelar.Name = "cmdCancelar"
		Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancelar.Size = New System.Drawing.Size(67, 25)
		Me.cmdCancelar.TabIndex = 2
		Me.cmdCancelar.Text = "Sair"
		Me.cmdCancelar.UseVisualStyleBackColor = False
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(294, 188)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(81, 25)
		Me.cmdOk.TabIndex = 1
		Me.cmdOk.Text = "Ok"
		Me.cmdOk.UseVisualStyleBackColor = False
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(456, 221)
		Me.ControlBox = False
		Me.Controls.Add(cmdCancelar)
		Me.Controls.Add(cmdOk)
		Me.Controls.Add(lstTipoLinha)
		Me.Controls.Add(labDescricao)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(92, 192)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmTipoLinha"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Tag = "0"
		Me.Text = "Tipo de Linha"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
	Public WithEvents cmdCancelar As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
#End Region 
End Class
