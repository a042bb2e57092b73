<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDesenho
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtTitulo As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDesenho))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtTitulo = New System.Windows.Forms.TextBox
        Me.RDados_Codigo = New System.Windows.Forms.RichTextBox
        Me.rtxtRelatorio = New System.Windows.Forms.RichTextBox
        Me.cmdInserir = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTitulo
        '
        Me.txtTitulo.AcceptsReturn = True
        Me.txtTitulo.BackColor = System.Drawing.SystemColors.Window
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTitulo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTitulo.ForeColor = System.Drawing.SystemColors.Desktop
        Me.txtTitulo.Location = New System.Drawing.Point(8, 8)
        Me.txtTitulo.MaxLength = 0
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTitulo.Size = New System.Drawing.Size(381, 15)
        Me.txtTitulo.TabIndex = 0
        Me.txtTitulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RDados_Codigo
        '
        Me.RDados_Codigo.Location = New System.Drawing.Point(48, 49)
        Me.RDados_Codigo.Name = "RDados_Codigo"
        Me.RDados_Codigo.Size = New System.Drawing.Size(100, 96)
        Me.RDados_Codigo.TabIndex = 4
        Me.RDados_Codigo.Text = ""
        '
        'rtxtRelatorio
        '
        Me.rtxtRelatorio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxtRelatorio.Location = New System.Drawing.Point(8, 29)
        Me.rtxtRelatorio.Name = "rtxtRelatorio"
        Me.rtxtRelatorio.Size = New System.Drawing.Size(381, 364)
        Me.rtxtRelatorio.TabIndex = 5
        Me.rtxtRelatorio.Text = ""
        '
        'cmdInserir
        '
        Me.cmdInserir.Location = New System.Drawing.Point(202, 7)
        Me.cmdInserir.Name = "cmdInserir"
        Me.cmdInserir.Size = New System.Drawing.Size(102, 23)
        Me.cmdInserir.TabIndex = 6
        Me.cmdInserir.Text = "&Inserir tabela"
        Me.cmdInserir.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(314, 7)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(71, 23)
        Me.cmdCancelar.TabIndex = 7
        Me.cmdCancelar.Text = "&Sair"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.Controls.Add(Me.cmdInserir)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 404)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(394, 36)
        Me.Panel1.TabIndex = 8
        '
        'frmDesenho
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(394, 440)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.rtxtRelatorio)
        Me.Controls.Add(Me.RDados_Codigo)
        Me.Controls.Add(Me.txtTitulo)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDesenho"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edição da Tabela"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RDados_Codigo As System.Windows.Forms.RichTextBox
    Friend WithEvents rtxtRelatorio As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdInserir As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
