<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCad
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCad))
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCpfCnpj = New System.Windows.Forms.MaskedTextBox
        Me.txtDDD = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSite = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblConfig = New System.Windows.Forms.Label
        Me.lblNome = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.rdoCpf = New System.Windows.Forms.RadioButton
        Me.rdoCnpj = New System.Windows.Forms.RadioButton
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblQtdTrial = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtMail = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.txtManufact = New System.Windows.Forms.TextBox
        Me.txtMachine = New System.Windows.Forms.TextBox
        Me.txtHd = New System.Windows.Forms.TextBox
        Me.txtOS = New System.Windows.Forms.TextBox
        Me.lblReturn = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelar.Location = New System.Drawing.Point(507, 332)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(84, 24)
        Me.btnCancelar.TabIndex = 8
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.Location = New System.Drawing.Point(342, 332)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(159, 24)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "&Requisitar versão TRIAL"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(19, 277)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(572, 43)
        Me.Label4.TabIndex = 78
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'txtCpfCnpj
        '
        Me.txtCpfCnpj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCpfCnpj.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCpfCnpj.Location = New System.Drawing.Point(146, 99)
        Me.txtCpfCnpj.Mask = "000,000,000-00"
        Me.txtCpfCnpj.Name = "txtCpfCnpj"
        Me.txtCpfCnpj.Size = New System.Drawing.Size(121, 23)
        Me.txtCpfCnpj.TabIndex = 3
        '
        'txtDDD
        '
        Me.txtDDD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDDD.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDDD.Location = New System.Drawing.Point(405, 99)
        Me.txtDDD.MaxLength = 3
        Me.txtDDD.Name = "txtDDD"
        Me.txtDDD.Size = New System.Drawing.Size(35, 23)
        Me.txtDDD.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(282, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(121, 13)
        Me.Label3.TabIndex = 77
        Me.Label3.Text = "Telefone de Contato : "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(287, 13)
        Me.Label1.TabIndex = 76
        Me.Label1.Text = "OBTER VERSÃO TRIAL - INFORME OS DADOS ABAIXO :"
        '
        'lblSite
        '
        Me.lblSite.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblSite.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSite.ForeColor = System.Drawing.Color.White
        Me.lblSite.Location = New System.Drawing.Point(19, 337)
        Me.lblSite.Name = "lblSite"
        Me.lblSite.Size = New System.Drawing.Size(248, 17)
        Me.lblSite.TabIndex = 75
        Me.lblSite.Text = "www.exemplo-software.example"
        Me.lblSite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel2.Location = New System.Drawing.Point(4, -6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2, 367)
        Me.Panel2.TabIndex = 74
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(50, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(543, 43)
        Me.Label2.TabIndex = 72
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'lblConfig
        '
        Me.lblConfig.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblConfig.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblConfig.ForeColor = System.Drawing.Color.White
        Me.lblConfig.Location = New System.Drawing.Point(19, 319)
        Me.lblConfig.Name = "lblConfig"
        Me.lblConfig.Size = New System.Drawing.Size(248, 17)
        Me.lblConfig.TabIndex = 73
        Me.lblConfig.Text = "Requisição de versão TRIAL..."
        Me.lblConfig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNome.Location = New System.Drawing.Point(16, 157)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(155, 13)
        Me.lblNome.TabIndex = 71
        Me.lblNome.Text = "Dados para cadastramento : "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 79
        Me.Label5.Text = "Nome : "
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(146, 72)
        Me.txtName.MaxLength = 255
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(445, 23)
        Me.txtName.TabIndex = 0
        '
        'rdoCpf
        '
        Me.rdoCpf.AutoSize = True
        Me.rdoCpf.Checked = True
        Me.rdoCpf.Location = New System.Drawing.Point(19, 99)
        Me.rdoCpf.Name = "rdoCpf"
        Me.rdoCpf.Size = New System.Drawing.Size(44, 17)
        Me.rdoCpf.TabIndex = 1
        Me.rdoCpf.TabStop = True
        Me.rdoCpf.Text = "CPF"
        Me.rdoCpf.UseVisualStyleBackColor = True
        '
        'rdoCnpj
        '
        Me.rdoCnpj.AutoSize = True
        Me.rdoCnpj.Location = New System.Drawing.Point(72, 99)
        Me.rdoCnpj.Name = "rdoCnpj"
        Me.rdoCnpj.Size = New System.Drawing.Size(50, 17)
        Me.rdoCnpj.TabIndex = 2
        Me.rdoCnpj.Text = "CNPJ"
        Me.rdoCnpj.UseVisualStyleBackColor = True
        '
        'txtPhone
        '
        Me.txtPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPhone.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.Location = New System.Drawing.Point(446, 99)
        Me.txtPhone.MaxLength = 15
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(145, 23)
        Me.txtPhone.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 181)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 13)
        Me.Label6.TabIndex = 84
        Me.Label6.Text = "Data da requisição : "
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.ForeColor = System.Drawing.Color.Navy
        Me.lblDate.Location = New System.Drawing.Point(136, 182)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(11, 13)
        Me.lblDate.TabIndex = 85
        Me.lblDate.Text = "-"
        '
        'lblQtdTrial
        '
        Me.lblQtdTrial.AutoSize = True
        Me.lblQtdTrial.ForeColor = System.Drawing.Color.Navy
        Me.lblQtdTrial.Location = New System.Drawing.Point(136, 201)
        Me.lblQtdTrial.Name = "lblQtdTrial"
        Me.lblQtdTrial.Size = New System.Drawing.Size(13, 13)
        Me.lblQtdTrial.TabIndex = 87
        Me.lblQtdTrial.Text = "1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 201)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 13)
        Me.Label8.TabIndex = 86
        Me.Label8.Text = "Qtd. de Nro de série :"
        '
        'txtMail
        '
        Me.txtMail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMail.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMail.Location = New System.Drawing.Point(146, 126)
        Me.txtMail.MaxLength = 255
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(445, 23)
        Me.txtMail.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 129)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 13)
        Me.Label9.TabIndex = 88
        Me.Label9.Text = "E-Mail de contato :"
        '
        'txtUser
        '
        Me.txtUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUser.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUser.Location = New System.Drawing.Point(522, 155)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(70, 23)
        Me.txtUser.TabIndex = 90
        Me.txtUser.TabStop = False
        Me.txtUser.Visible = False
        '
        'txtManufact
        '
        Me.txtManufact.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtManufact.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtManufact.Location = New System.Drawing.Point(522, 182)
        Me.txtManufact.Name = "txtManufact"
        Me.txtManufact.Size = New System.Drawing.Size(70, 23)
        Me.txtManufact.TabIndex = 91
        Me.txtManufact.TabStop = False
        Me.txtManufact.Visible = False
        '
        'txtMachine
        '
        Me.txtMachine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMachine.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachine.Location = New System.Drawing.Point(446, 182)
        Me.txtMachine.Name = "txtMachine"
        Me.txtMachine.Size = New System.Drawing.Size(70, 23)
        Me.txtMachine.TabIndex = 92
        Me.txtMachine.TabStop = False
        Me.txtMachine.Visible = False
        '
        'txtHd
        '
        Me.txtHd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHd.Location = New System.Drawing.Point(446, 155)
        Me.txtHd.Name = "txtHd"
        Me.txtHd.Size = New System.Drawing.Size(70, 23)
        Me.txtHd.TabIndex = 93
        Me.txtHd.TabStop = False
        Me.txtHd.Visible = False
        '
        'txtOS
        '
        Me.txtOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOS.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOS.Location = New System.Drawing.Point(446, 209)
        Me.txtOS.Name = "txtOS"
        Me.txtOS.Size = New System.Drawing.Size(70, 23)
        Me.txtOS.TabIndex = 94
        Me.txtOS.TabStop = False
        Me.txtOS.Visible = False
        '
        'lblReturn
        '
        Me.lblReturn.ForeColor = System.Drawing.Color.Maroon
        Me.lblReturn.Location = New System.Drawing.Point(16, 225)
        Me.lblReturn.Name = "lblReturn"
        Me.lblReturn.Size = New System.Drawing.Size(576, 47)
        Me.lblReturn.TabIndex = 95
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 129
        Me.PictureBox1.TabStop = False
        '
        'frmCad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(602, 361)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblReturn)
        Me.Controls.Add(Me.txtOS)
        Me.Controls.Add(Me.txtHd)
        Me.Controls.Add(Me.txtMachine)
        Me.Controls.Add(Me.txtManufact)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.txtMail)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblQtdTrial)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.rdoCnpj)
        Me.Controls.Add(Me.rdoCpf)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCpfCnpj)
        Me.Controls.Add(Me.txtDDD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSite)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblConfig)
        Me.Controls.Add(Me.lblNome)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmCad"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro para TRIAL"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCpfCnpj As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDDD As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSite As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblConfig As System.Windows.Forms.Label
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents rdoCpf As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCnpj As System.Windows.Forms.RadioButton
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblQtdTrial As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtMail As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents txtManufact As System.Windows.Forms.TextBox
    Friend WithEvents txtMachine As System.Windows.Forms.TextBox
    Friend WithEvents txtHd As System.Windows.Forms.TextBox
    Friend WithEvents txtOS As System.Windows.Forms.TextBox
    Friend WithEvents lblReturn As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
