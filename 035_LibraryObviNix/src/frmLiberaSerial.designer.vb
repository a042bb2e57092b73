<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLiberaSerial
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLiberaSerial))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblNroSerieCad = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblReturn = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSite = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblConfig = New System.Windows.Forms.Label
        Me.lblNome = New System.Windows.Forms.Label
        Me.txtOS = New System.Windows.Forms.TextBox
        Me.txtHd = New System.Windows.Forms.TextBox
        Me.txtMachine = New System.Windows.Forms.TextBox
        Me.txtManufact = New System.Windows.Forms.TextBox
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.rdoCnpj = New System.Windows.Forms.RadioButton
        Me.rdoCpf = New System.Windows.Forms.RadioButton
        Me.txtCpfCnpj = New System.Windows.Forms.MaskedTextBox
        Me.lblDesMachineName = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(13, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 155
        Me.PictureBox1.TabStop = False
        '
        'lblNroSerieCad
        '
        Me.lblNroSerieCad.AutoSize = True
        Me.lblNroSerieCad.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNroSerieCad.ForeColor = System.Drawing.Color.Navy
        Me.lblNroSerieCad.Location = New System.Drawing.Point(138, 140)
        Me.lblNroSerieCad.Name = "lblNroSerieCad"
        Me.lblNroSerieCad.Size = New System.Drawing.Size(11, 13)
        Me.lblNroSerieCad.TabIndex = 154
        Me.lblNroSerieCad.Text = "-"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 140)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 13)
        Me.Label7.TabIndex = 153
        Me.Label7.Text = "Número de serie: "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(566, 13)
        Me.Label3.TabIndex = 152
        Me.Label3.Text = "É necessário que a máquina possua acesso à Internet e que nenhum Firewall barre a" & _
            " verificação dos dados..."
        '
        'lblReturn
        '
        Me.lblReturn.BackColor = System.Drawing.Color.White
        Me.lblReturn.ForeColor = System.Drawing.Color.Maroon
        Me.lblReturn.Location = New System.Drawing.Point(17, 225)
        Me.lblReturn.Name = "lblReturn"
        Me.lblReturn.Size = New System.Drawing.Size(686, 51)
        Me.lblReturn.TabIndex = 151
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.ForeColor = System.Drawing.Color.Navy
        Me.lblDate.Location = New System.Drawing.Point(138, 121)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(11, 13)
        Me.lblDate.TabIndex = 143
        Me.lblDate.Text = "-"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 13)
        Me.Label6.TabIndex = 142
        Me.Label6.Text = "Data da requisição: "
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelar.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(619, 329)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(84, 24)
        Me.btnCancelar.TabIndex = 134
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.SystemColors.Control
        Me.btnClear.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnClear.Location = New System.Drawing.Point(400, 329)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(211, 24)
        Me.btnClear.TabIndex = 133
        Me.btnClear.Text = "&Retirar licença da máquina..."
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(69, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(360, 13)
        Me.Label1.TabIndex = 140
        Me.Label1.Text = "RETIRADA DE REGISTRO DA MÁQUINA PARA LIBERAÇÃO DE SERIAL"
        '
        'lblSite
        '
        Me.lblSite.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblSite.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSite.ForeColor = System.Drawing.Color.White
        Me.lblSite.Location = New System.Drawing.Point(17, 336)
        Me.lblSite.Name = "lblSite"
        Me.lblSite.Size = New System.Drawing.Size(315, 17)
        Me.lblSite.TabIndex = 139
        Me.lblSite.Text = "www.vendorsoft.example"
        Me.lblSite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(69, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(639, 34)
        Me.Label2.TabIndex = 136
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'lblConfig
        '
        Me.lblConfig.BackColor = System.Drawing.Color.SteelBlue
        Me.lblConfig.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblConfig.ForeColor = System.Drawing.Color.White
        Me.lblConfig.Location = New System.Drawing.Point(17, 316)
        Me.lblConfig.Name = "lblConfig"
        Me.lblConfig.Size = New System.Drawing.Size(315, 19)
        Me.lblConfig.TabIndex = 137
        Me.lblConfig.Text = "Liberação de licença - Versões de produtos Vendorsoft"
        Me.lblConfig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNome.Location = New System.Drawing.Point(18, 81)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(131, 13)
        Me.lblNome.TabIndex = 135
        Me.lblNome.Text = "Dados para requisição : "
        '
        'txtOS
        '
        Me.txtOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOS.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOS.Location = New System.Drawing.Point(540, 141)
        Me.txtOS.Name = "txtOS"
        Me.txtOS.Size = New System.Drawing.Size(16, 23)
        Me.txtOS.TabIndex = 160
        Me.txtOS.TabStop = False
        Me.txtOS.Visible = False
        '
        'txtHd
        '
        Me.txtHd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHd.Location = New System.Drawing.Point(562, 114)
        Me.txtHd.Name = "txtHd"
        Me.txtHd.Size = New System.Drawing.Size(16, 23)
        Me.txtHd.TabIndex = 159
        Me.txtHd.TabStop = False
        Me.txtHd.Visible = False
        '
        'txtMachine
        '
        Me.txtMachine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMachine.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachine.Location = New System.Drawing.Point(562, 141)
        Me.txtMachine.Name = "txtMachine"
        Me.txtMachine.Size = New System.Drawing.Size(16, 23)
        Me.txtMachine.TabIndex = 158
        Me.txtMachine.TabStop = False
        Me.txtMachine.Visible = False
        '
        'txtManufact
        '
        Me.txtManufact.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtManufact.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtManufact.Location = New System.Drawing.Point(584, 141)
        Me.txtManufact.Name = "txtManufact"
        Me.txtManufact.Size = New System.Drawing.Size(16, 23)
        Me.txtManufact.TabIndex = 157
        Me.txtManufact.TabStop = False
        Me.txtManufact.Visible = False
        '
        'txtUser
        '
        Me.txtUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUser.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUser.Location = New System.Drawing.Point(584, 114)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(16, 23)
        Me.txtUser.TabIndex = 156
        Me.txtUser.TabStop = False
        Me.txtUser.Visible = False
        '
        'rdoCnpj
        '
        Me.rdoCnpj.AutoSize = True
        Me.rdoCnpj.Location = New System.Drawing.Point(72, 192)
        Me.rdoCnpj.Name = "rdoCnpj"
        Me.rdoCnpj.Size = New System.Drawing.Size(50, 17)
        Me.rdoCnpj.TabIndex = 162
        Me.rdoCnpj.Text = "CNPJ"
        Me.rdoCnpj.UseVisualStyleBackColor = True
        '
        'rdoCpf
        '
        Me.rdoCpf.AutoSize = True
        Me.rdoCpf.Checked = True
        Me.rdoCpf.Location = New System.Drawing.Point(21, 192)
        Me.rdoCpf.Name = "rdoCpf"
        Me.rdoCpf.Size = New System.Drawing.Size(44, 17)
        Me.rdoCpf.TabIndex = 161
        Me.rdoCpf.TabStop = True
        Me.rdoCpf.Text = "CPF"
        Me.rdoCpf.UseVisualStyleBackColor = True
        '
        'txtCpfCnpj
        '
        Me.txtCpfCnpj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCpfCnpj.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCpfCnpj.Location = New System.Drawing.Point(141, 189)
        Me.txtCpfCnpj.Mask = "000,000,000-00"
        Me.txtCpfCnpj.Name = "txtCpfCnpj"
        Me.txtCpfCnpj.Size = New System.Drawing.Size(168, 23)
        Me.txtCpfCnpj.TabIndex = 163
        '
        'lblDesMachineName
        '
        Me.lblDesMachineName.AutoSize = True
        Me.lblDesMachineName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesMachineName.ForeColor = System.Drawing.Color.Navy
        Me.lblDesMachineName.Location = New System.Drawing.Point(138, 102)
        Me.lblDesMachineName.Name = "lblDesMachineName"
        Me.lblDesMachineName.Size = New System.Drawing.Size(11, 13)
        Me.lblDesMachineName.TabIndex = 165
        Me.lblDesMachineName.Text = "-"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 164
        Me.Label5.Text = "Máquina registrada: "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 166)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(324, 13)
        Me.Label4.TabIndex = 166
        Me.Label4.Text = "Informe o número do CPF/CNPJ que esta registrado Online..."
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(18, 282)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(690, 29)
        Me.Label8.TabIndex = 167
        Me.Label8.Text = "Em caso de divergência de registro Online, entre em contato com nosso suporte téc" & _
            "nico através do email suporte@vendorsoft.example. Seriais de avaliação não podem se" & _
            "r retirados do registro da máquina..."
        '
        'frmLiberaSerial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(715, 365)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblDesMachineName)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.rdoCnpj)
        Me.Controls.Add(Me.rdoCpf)
        Me.Controls.Add(Me.txtCpfCnpj)
        Me.Controls.Add(Me.txtOS)
        Me.Controls.Add(Me.txtHd)
        Me.Controls.Add(Me.txtMachine)
        Me.Controls.Add(Me.txtManufact)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblNroSerieCad)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblReturn)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSite)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblConfig)
        Me.Controls.Add(Me.lblNome)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmLiberaSerial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Liberação de registro de software - Vendorsoft"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblNroSerieCad As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblReturn As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSite As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblConfig As System.Windows.Forms.Label
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents txtOS As System.Windows.Forms.TextBox
    Friend WithEvents txtHd As System.Windows.Forms.TextBox
    Friend WithEvents txtMachine As System.Windows.Forms.TextBox
    Friend WithEvents txtManufact As System.Windows.Forms.TextBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents rdoCnpj As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCpf As System.Windows.Forms.RadioButton
    Friend WithEvents txtCpfCnpj As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblDesMachineName As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
