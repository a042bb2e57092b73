<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfoError
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfoError))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblBody = New System.Windows.Forms.Label()
        Me.lblConfig = New System.Windows.Forms.Label()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Pic2012 = New System.Windows.Forms.PictureBox()
        CType(Me.Pic2012, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(322, 104)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(138, 23)
        Me.Button1.TabIndex = 26
        Me.Button1.Text = "Fechar informação"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblBody
        '
        Me.lblBody.Location = New System.Drawing.Point(52, 24)
        Me.lblBody.Name = "lblBody"
        Me.lblBody.Size = New System.Drawing.Size(407, 54)
        Me.lblBody.TabIndex = 23
        Me.lblBody.Text = "Ocorreu uma limitação nesta funcionalidade. Verifique a configuração de seu CAD..."
        '
        'lblConfig
        '
        Me.lblConfig.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblConfig.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblConfig.ForeColor = System.Drawing.Color.White
        Me.lblConfig.Location = New System.Drawing.Point(323, 85)
        Me.lblConfig.Name = "lblConfig"
        Me.lblConfig.Size = New System.Drawing.Size(136, 15)
        Me.lblConfig.TabIndex = 24
        Me.lblConfig.Text = "Autopower"
        Me.lblConfig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(11, 6)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(391, 16)
        Me.lblTitulo.TabIndex = 21
        Me.lblTitulo.Text = "Informações importantes"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Navy
        Me.Panel2.Location = New System.Drawing.Point(7, 79)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2, 117)
        Me.Panel2.TabIndex = 22
        '
        'Pic2012
        '
        Me.Pic2012.Image = CType(resources.GetObject("Pic2012.Image"), System.Drawing.Image)
        Me.Pic2012.Location = New System.Drawing.Point(14, 25)
        Me.Pic2012.Name = "Pic2012"
        Me.Pic2012.Size = New System.Drawing.Size(32, 32)
        Me.Pic2012.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic2012.TabIndex = 25
        Me.Pic2012.TabStop = False
        '
        'frmInfoError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(466, 133)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Pic2012)
        Me.Controls.Add(Me.lblBody)
        Me.Controls.Add(Me.lblConfig)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmInfoError"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Atenção - informação"
        CType(Me.Pic2012, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Pic2012 As System.Windows.Forms.PictureBox
    Friend WithEvents lblBody As System.Windows.Forms.Label
    Friend WithEvents lblConfig As System.Windows.Forms.Label
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
