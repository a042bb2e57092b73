<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSerial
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSerial))
        Me.lblNome = New System.Windows.Forms.Label
        Me.lblSite = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblConfig = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCdKey = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtNroSerie = New System.Windows.Forms.MaskedTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.lbltrial = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.Location = New System.Drawing.Point(147, 99)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(100, 13)
        Me.lblNome.TabIndex = 55
        Me.lblNome.Text = "Número de série : "
        '
        'lblSite
        '
        Me.lblSite.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblSite.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSite.ForeColor = System.Drawing.Color.White
        Me.lblSite.Location = New System.Drawing.Point(22, 288)
        Me.lblSite.Name = "lblSite"
        Me.lblSite.Size = New System.Drawing.Size(170, 17)
        Me.lblSite.TabIndex = 61
        Me.lblSite.Text = "www.fornecedor.example"
        Me.lblSite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel2.Location = New System.Drawing.Point(4, -47)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2, 371)
        Me.Panel2.TabIndex = 58
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(52, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(566, 43)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'lblConfig
        '
        Me.lblConfig.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblConfig.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblConfig.ForeColor = System.Drawing.Color.White
        Me.lblConfig.Location = New System.Drawing.Point(22, 270)
        Me.lblConfig.Name = "lblConfig"
        Me.lblConfig.Size = New System.Drawing.Size(170, 17)
        Me.lblConfig.TabIndex = 57
        Me.lblConfig.Text = "Configurando aplicação..."
        Me.lblConfig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(52, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(272, 13)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "NÚMERO DE SÉRIE - INFORME OS DADOS ABAIXO :"
        '
        'txtCdKey
        '
        Me.txtCdKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCdKey.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCdKey.Location = New System.Drawing.Point(313, 130)
        Me.txtCdKey.MaxLength = 6
        Me.txtCdKey.Name = "txtCdKey"
        Me.txtCdKey.Size = New System.Drawing.Size(67, 27)
        Me.txtCdKey.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(147, 133)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 13)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "Chave de instalação (CD-Key) :"
        '
        'txtNroSerie
        '
        Me.txtNroSerie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNroSerie.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroSerie.Location = New System.Drawing.Point(313, 96)
        Me.txtNroSerie.Mask = "000-AAA-00000-00"
        Me.txtNroSerie.Name = "txtNroSerie"
        Me.txtNroSerie.Size = New System.Drawing.Size(161, 27)
        Me.txtNroSerie.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(25, 225)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(592, 43)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.Location = New System.Drawing.Point(362, 183)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(159, 24)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "&Salvar número de série"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelar.Location = New System.Drawing.Point(527, 183)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(84, 24)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "&Encerrar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'lbltrial
        '
        Me.lbltrial.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lbltrial.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbltrial.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbltrial.Location = New System.Drawing.Point(270, 287)
        Me.lbltrial.Name = "lbltrial"
        Me.lbltrial.Size = New System.Drawing.Size(348, 17)
        Me.lbltrial.TabIndex = 68
        Me.lbltrial.Text = "Não possui número de série? Faça um teste da versão..."
        Me.lbltrial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(14, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 129
        Me.PictureBox1.TabStop = False
        '
        'frmSerial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(625, 311)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lbltrial)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNroSerie)
        Me.Controls.Add(Me.txtCdKey)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSite)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblConfig)
        Me.Controls.Add(Me.lblNome)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSerial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Número de série - Cadastro"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents lblSite As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblConfig As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCdKey As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNroSerie As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents lbltrial As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
