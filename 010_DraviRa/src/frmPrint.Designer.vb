<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrint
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
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.RDados = New System.Windows.Forms.TextBox()
        Me.RDados_Codigo = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(337, 475)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(65, 24)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "&Sair"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnInsert
        '
        Me.btnInsert.Location = New System.Drawing.Point(213, 475)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(118, 24)
        Me.btnInsert.TabIndex = 10
        Me.btnInsert.Text = "&Inserir Tabela"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'txtTitulo
        '
        Me.txtTitulo.AcceptsReturn = True
        Me.txtTitulo.BackColor = System.Drawing.SystemColors.Window
        Me.txtTitulo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTitulo.ForeColor = System.Drawing.SystemColors.Desktop
        Me.txtTitulo.Location = New System.Drawing.Point(5, 41)
        Me.txtTitulo.MaxLength = 0
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTitulo.Size = New System.Drawing.Size(397, 22)
        Me.txtTitulo.TabIndex = 9
        Me.txtTitulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(391, 16)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Visualização para imprensão em tela. Confirme os dados abaixo :"
        '
        'lblTitle
        '
        Me.lblTitle.ForeColor = System.Drawing.Color.Navy
        Me.lblTitle.Location = New System.Drawing.Point(6, 20)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(391, 16)
        Me.lblTitle.TabIndex = 15
        Me.lblTitle.Text = "-"
        '
        'RDados
        '
        Me.RDados.Location = New System.Drawing.Point(5, 66)
        Me.RDados.Multiline = True
        Me.RDados.Name = "RDados"
        Me.RDados.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.RDados.Size = New System.Drawing.Size(397, 403)
        Me.RDados.TabIndex = 16
        '
        'RDados_Codigo
        '
        Me.RDados_Codigo.Location = New System.Drawing.Point(72, 94)
        Me.RDados_Codigo.Name = "RDados_Codigo"
        Me.RDados_Codigo.Size = New System.Drawing.Size(100, 96)
        Me.RDados_Codigo.TabIndex = 12
        Me.RDados_Codigo.Text = ""
        '
        'frmPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(409, 503)
        Me.Controls.Add(Me.RDados)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RDados_Codigo)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnInsert)
        Me.Controls.Add(Me.txtTitulo)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visualização de dados - imprimir"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Public WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents RDados As System.Windows.Forms.TextBox
    Friend WithEvents RDados_Codigo As System.Windows.Forms.RichTextBox
End Class
