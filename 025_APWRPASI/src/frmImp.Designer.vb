<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtTitulo As System.Windows.Forms.TextBox
    Public WithEvents RDados As System.Windows.Forms.RichTextBox
    Public WithEvents RDados_Codigo As System.Windows.Forms.RichTextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.txtTitulo = New System.Windows.Forms.TextBox()
		Me.RDados = New System.Windows.Forms.RichTextBox()
		Me.RDados_Codigo = New System.Windows.Forms.RichTextBox()
		Me.btnInsert = New System.Windows.Forms.Button()
		Me.btnClose = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'txtTitulo
		'
		Me.txtTitulo.AcceptsReturn = True
		Me.txtTitulo.BackColor = System.Drawing.SystemColors.Window
		Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.txtTitulo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTitulo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTitulo.ForeColor = System.Drawing.SystemColors.Desktop
		Me.txtTitulo.Location = New System.Drawing.Point(8, 8)
		Me.txtTitulo.MaxLength = 0
		Me.txtTitulo.Name = "txtTitulo"
		Me.txtTitulo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTitulo.Size = New System.Drawing.Size(397, 18)
		Me.txtTitulo.TabIndex = 0
		Me.txtTitulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'RDados
		'
		Me.RDados.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.RDados.BulletIndent = 1
		Me.RDados.Location = New System.Drawing.Point(8, 30)
		Me.RDados.Name = "RDados"
		Me.RDados.RightMargin = 1
		Me.RDados.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
		Me.RDados.Size = New System.Drawing.Size(397, 427)
		Me.RDados.TabIndex = 1
		Me.RDados.Text = ""
		'
		'RDados_Codigo
		'
		Me.RDados_Codigo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.RDados_Codigo.BulletIndent = 1
		Me.RDados_Codigo.Location = New System.Drawing.Point(16, 88)
		Me.RDados_Codigo.Name = "RDados_Codigo"
		Me.RDados_Codigo.RightMargin = 1
		Me.RDados_Codigo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
		Me.RDados_Codigo.Size = New System.Drawing.Size(389, 171)
		Me.RDados_Codigo.TabIndex = 4
		Me.RDados_Codigo.Text = ""
		Me.RDados_Codigo.Visible = False
		'
		'btnInsert
		'
		Me.btnInsert.Location = New System.Drawing.Point(201, 462)
		Me.btnInsert.Name = "btnInsert"
		Me.btnInsert.Size = New System.Drawing.Size(112, 26)
		Me.btnInsert.TabIndex = 5
		Me.btnInsert.Text = "&Inserir tabela"
		Me.btnInsert.UseVisualStyleBackColor = True
		'
		'btnClose
		'
		Me.btnClose.Location = New System.Drawing.Point(319, 462)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(86, 26)
		Me.btnClose.TabIndex = 6
		Me.btnClose.Text = "&Fechar"
		Me.btnClose.UseVisualStyleBackColor = True
		'
		'frmImp
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(412, 494)
		Me.Controls.Add(Me.btnClose)
		Me.Controls.Add(Me.btnInsert)
		Me.Controls.Add(Me.txtTitulo)
		Me.Controls.Add(Me.RDados)
		Me.Controls.Add(Me.RDados_Codigo)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmImp"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.Text = "Impressão de resultados"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents btnInsert As System.Windows.Forms.Button
	Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
