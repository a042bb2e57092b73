<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectTypeLinc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectTypeLinc))
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSite = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblConfig = New System.Windows.Forms.Label
        Me.lblNome = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.rdoSerial = New System.Windows.Forms.RadioButton
        Me.rdoAssinatura = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.Location = New System.Drawing.Point(491, 305)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(117, 24)
        Me.btnSave.TabIndex = 132
        Me.btnSave.Text = "&Salvar opção..."
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(51, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(279, 13)
        Me.Label1.TabIndex = 139
        Me.Label1.Text = "TIPO DE VALIDAÇÃO - INFORME A OPÇÃO ABAIXO..."
        '
        'lblSite
        '
        Me.lblSite.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblSite.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSite.ForeColor = System.Drawing.Color.White
        Me.lblSite.Location = New System.Drawing.Point(51, 312)
        Me.lblSite.Name = "lblSite"
        Me.lblSite.Size = New System.Drawing.Size(170, 17)
        Me.lblSite.TabIndex = 138
        Me.lblSite.Text = "www.softwarehouse.example"
        Me.lblSite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel2.Location = New System.Drawing.Point(3, -3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2, 371)
        Me.Panel2.TabIndex = 137
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(51, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(566, 43)
        Me.Label2.TabIndex = 135
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'lblConfig
        '
        Me.lblConfig.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblConfig.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblConfig.ForeColor = System.Drawing.Color.White
        Me.lblConfig.Location = New System.Drawing.Point(51, 294)
        Me.lblConfig.Name = "lblConfig"
        Me.lblConfig.Size = New System.Drawing.Size(170, 17)
        Me.lblConfig.TabIndex = 136
        Me.lblConfig.Text = "Configurando aplicação..."
        Me.lblConfig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNome
        '
        Me.lblNome.Location = New System.Drawing.Point(94, 105)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(523, 47)
        Me.lblNome.TabIndex = 134
        Me.lblNome.Text = resources.GetString("lblNome.Text")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources._1380583381_photos
        Me.PictureBox1.Location = New System.Drawing.Point(13, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(26, 26)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 143
        Me.PictureBox1.TabStop = False
        '
        'rdoSerial
        '
        Me.rdoSerial.AutoSize = True
        Me.rdoSerial.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoSerial.Location = New System.Drawing.Point(97, 83)
        Me.rdoSerial.Name = "rdoSerial"
        Me.rdoSerial.Size = New System.Drawing.Size(319, 17)
        Me.rdoSerial.TabIndex = 144
        Me.rdoSerial.Text = "Validação por número de série e código de autorização..."
        Me.rdoSerial.UseVisualStyleBackColor = True
        '
        'rdoAssinatura
        '
        Me.rdoAssinatura.AutoSize = True
        Me.rdoAssinatura.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoAssinatura.Location = New System.Drawing.Point(97, 166)
        Me.rdoAssinatura.Name = "rdoAssinatura"
        Me.rdoAssinatura.Size = New System.Drawing.Size(152, 17)
        Me.rdoAssinatura.TabIndex = 146
        Me.rdoAssinatura.Text = "Validação por assinatura"
        Me.rdoAssinatura.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(94, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(523, 55)
        Me.Label3.TabIndex = 145
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.LightSlateGray
        Me.Label4.Location = New System.Drawing.Point(51, 260)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(566, 28)
        Me.Label4.TabIndex = 147
        Me.Label4.Text = "(*) Verifique todas as nossas opções de planos para saber em qual a sua licença e" & _
            "stá cadastrada. Em caso de dúvidas, pode entrar em contato através do email come" & _
            "rcial@softwarehouse.example"
        '
        'frmSelectTypeLinc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(620, 334)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.rdoAssinatura)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.rdoSerial)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSite)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblConfig)
        Me.Controls.Add(Me.lblNome)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSelectTypeLinc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tipo de validação..."
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSite As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblConfig As System.Windows.Forms.Label
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents rdoSerial As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAssinatura As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
