<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmError
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tdgErros = New System.Windows.Forms.DataGridView()
        Me.cmdFechar = New System.Windows.Forms.Button()
        CType(Me.tdgErros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tdgErros
        '
        Me.tdgErros.AllowUserToAddRows = False
        Me.tdgErros.AllowUserToDeleteRows = False
        Me.tdgErros.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.tdgErros.Location = New System.Drawing.Point(8, 8)
        Me.tdgErros.Name = "tdgErros"
        Me.tdgErros.ReadOnly = True
        Me.tdgErros.Size = New System.Drawing.Size(560, 250)
        Me.tdgErros.TabIndex = 0
        '
        'cmdFechar
        '
        Me.cmdFechar.Location = New System.Drawing.Point(488, 266)
        Me.cmdFechar.Name = "cmdFechar"
        Me.cmdFechar.Size = New System.Drawing.Size(80, 25)
        Me.cmdFechar.TabIndex = 1
        Me.cmdFechar.Text = "&Fechar"
        Me.cmdFechar.UseVisualStyleBackColor = True
        '
        'frmError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(576, 299)
        Me.Controls.Add(Me.cmdFechar)
        Me.Controls.Add(Me.tdgErros)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmError"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Erros da lista de materiais"
        CType(Me.tdgErros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tdgErros As System.Windows.Forms.DataGridView
    Friend WithEvents cmdFechar As System.Windows.Forms.Button
End Class
