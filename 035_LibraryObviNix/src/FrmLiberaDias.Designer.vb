<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLiberaDias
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLiberaDias))
        Me.lblReturn = New System.Windows.Forms.Label
        Me.txtOS = New System.Windows.Forms.TextBox
        Me.txtHd = New System.Windows.Forms.TextBox
        Me.txtMachine = New System.Windows.Forms.TextBox
        Me.txtManufact = New System.Windows.Forms.TextBox
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.lblQtdTrial = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.rdoCnpj = New System.Windows.Forms.RadioButton
        Me.rdoCpf = New System.Windows.Forms.RadioButton
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnCancelar = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.txtCpfCnpj = New System.Windows.Forms.MaskedTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSite = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblConfig = New System.Windows.Forms.Label
        Me.lblNome = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblNroSerieCad = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblReturn
        '
        Me.lblReturn.ForeColor = System.Drawing.Color.Maroon
        Me.lblReturn.Location = New System.Drawing.Point(18, 284)
        Me.lblReturn.Name = "lblReturn"
        Me.lblReturn.Size = New System.Drawing.Size(581, 42)
        Me.lblReturn.TabIndex = 124
        '
        'txtOS
        '
        Me.txtOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOS.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOS.Location = New System.Drawing.Point(372, 233)
        Me.txtOS.Name = "txtOS"
        Me.txtOS.Size = New System.Drawing.Size(70, 23)
        Me.txtOS.TabIndex = 123
        Me.txtOS.TabStop = False
        Me.txtOS.Visible = False
        '
        'txtHd
        '
        Me.txtHd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHd.Location = New System.Drawing.Point(448, 206)
        Me.txtHd.Name = "txtHd"
        Me.txtHd.Size = New System.Drawing.Size(70, 23)
        Me.txtHd.TabIndex = 122
        Me.txtHd.TabStop = False
        Me.txtHd.Visible = False
        '
        'txtMachine
        '
        Me.txtMachine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMachine.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachine.Location = New System.Drawing.Point(448, 233)
        Me.txtMachine.Name = "txtMachine"
        Me.txtMachine.Size = New System.Drawing.Size(70, 23)
        Me.txtMachine.TabIndex = 121
        Me.txtMachine.TabStop = False
        Me.txtMachine.Visible = False
        '
        'txtManufact
        '
        Me.txtManufact.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtManufact.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtManufact.Location = New System.Drawing.Point(524, 233)
        Me.txtManufact.Name = "txtManufact"
        Me.txtManufact.Size = New System.Drawing.Size(70, 23)
        Me.txtManufact.TabIndex = 120
        Me.txtManufact.TabStop = False
        Me.txtManufact.Visible = False
        '
        'txtUser
        '
        Me.txtUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUser.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUser.Location = New System.Drawing.Point(524, 206)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(70, 23)
        Me.txtUser.TabIndex = 119
        Me.txtUser.TabStop = False
        Me.txtUser.Visible = False
        '
        'lblQtdTrial
        '
        Me.lblQtdTrial.AutoSize = True
        Me.lblQtdTrial.ForeColor = System.Drawing.Color.Navy
        Me.lblQtdTrial.Location = New System.Drawing.Point(138, 238)
        Me.lblQtdTrial.Name = "lblQtdTrial"
        Me.lblQtdTrial.Size = New System.Drawing.Size(19, 13)
        Me.lblQtdTrial.TabIndex = 117
        Me.lblQtdTrial.Text = "15"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 238)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(116, 13)
        Me.Label8.TabIndex = 116
        Me.Label8.Text = "Qtd. de dias padrão :"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.ForeColor = System.Drawing.Color.Navy
        Me.lblDate.Location = New System.Drawing.Point(138, 219)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(11, 13)
        Me.lblDate.TabIndex = 115
        Me.lblDate.Text = "-"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 218)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 13)
        Me.Label6.TabIndex = 114
        Me.Label6.Text = "Data da requisição : "
        '
        'rdoCnpj
        '
        Me.rdoCnpj.AutoSize = True
        Me.rdoCnpj.Location = New System.Drawing.Point(74, 151)
        Me.rdoCnpj.Name = "rdoCnpj"
        Me.rdoCnpj.Size = New System.Drawing.Size(50, 17)
        Me.rdoCnpj.TabIndex = 98
        Me.rdoCnpj.Text = "CNPJ"
        Me.rdoCnpj.UseVisualStyleBackColor = True
        '
        'rdoCpf
        '
        Me.rdoCpf.AutoSize = True
        Me.rdoCpf.Checked = True
        Me.rdoCpf.Location = New System.Drawing.Point(21, 151)
        Me.rdoCpf.Name = "rdoCpf"
        Me.rdoCpf.Size = New System.Drawing.Size(44, 17)
        Me.rdoCpf.TabIndex = 97
        Me.rdoCpf.TabStop = True
        Me.rdoCpf.Text = "CPF"
        Me.rdoCpf.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(148, 124)
        Me.txtName.MaxLength = 255
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(445, 23)
        Me.txtName.TabIndex = 96
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 113
        Me.Label5.Text = "Nome : "
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelar.Location = New System.Drawing.Point(519, 338)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(84, 24)
        Me.btnCancelar.TabIndex = 104
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.SystemColors.Control
        Me.btnClear.Location = New System.Drawing.Point(353, 338)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(159, 24)
        Me.btnClear.TabIndex = 103
        Me.btnClear.Text = "&Liberar avaliação"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'txtCpfCnpj
        '
        Me.txtCpfCnpj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCpfCnpj.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCpfCnpj.Location = New System.Drawing.Point(148, 151)
        Me.txtCpfCnpj.Mask = "000,000,000-00"
        Me.txtCpfCnpj.Name = "txtCpfCnpj"
        Me.txtCpfCnpj.Size = New System.Drawing.Size(121, 23)
        Me.txtCpfCnpj.TabIndex = 99
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(53, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(379, 13)
        Me.Label1.TabIndex = 110
        Me.Label1.Text = "LIBERAÇÃO DE DIAS PARA AVALIAÇÃO - INFORME OS DADOS ABAIXO :"
        '
        'lblSite
        '
        Me.lblSite.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblSite.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSite.ForeColor = System.Drawing.Color.White
        Me.lblSite.Location = New System.Drawing.Point(18, 348)
        Me.lblSite.Name = "lblSite"
        Me.lblSite.Size = New System.Drawing.Size(305, 17)
        Me.lblSite.TabIndex = 109
        Me.lblSite.Text = "www.softwarehouse.example"
        Me.lblSite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel2.Location = New System.Drawing.Point(4, -6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2, 392)
        Me.Panel2.TabIndex = 108
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(53, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(550, 58)
        Me.Label2.TabIndex = 106
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'lblConfig
        '
        Me.lblConfig.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblConfig.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblConfig.ForeColor = System.Drawing.Color.White
        Me.lblConfig.Location = New System.Drawing.Point(18, 328)
        Me.lblConfig.Name = "lblConfig"
        Me.lblConfig.Size = New System.Drawing.Size(305, 17)
        Me.lblConfig.TabIndex = 107
        Me.lblConfig.Text = "Requisição de mais dias para avaliação - versão TRIAL..."
        Me.lblConfig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNome.Location = New System.Drawing.Point(18, 198)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(131, 13)
        Me.lblNome.TabIndex = 105
        Me.lblNome.Text = "Dados para requisição : "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(566, 13)
        Me.Label3.TabIndex = 125
        Me.Label3.Text = "É necessário que a máquina possua acesso à Internet e que nenhum Firewall barre a" & _
            " verificação dos dados..."
        '
        'lblNroSerieCad
        '
        Me.lblNroSerieCad.AutoSize = True
        Me.lblNroSerieCad.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lblNroSerieCad.ForeColor = System.Drawing.Color.Navy
        Me.lblNroSerieCad.Location = New System.Drawing.Point(137, 259)
        Me.lblNroSerieCad.Name = "lblNroSerieCad"
        Me.lblNroSerieCad.Size = New System.Drawing.Size(11, 13)
        Me.lblNroSerieCad.TabIndex = 127
        Me.lblNroSerieCad.Text = "-"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label7.Location = New System.Drawing.Point(17, 259)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = "Número de serie : "
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 128
        Me.PictureBox1.TabStop = False
        '
        'frmLiberaDias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(610, 368)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblNroSerieCad)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblReturn)
        Me.Controls.Add(Me.txtOS)
        Me.Controls.Add(Me.txtHd)
        Me.Controls.Add(Me.txtMachine)
        Me.Controls.Add(Me.txtManufact)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.lblQtdTrial)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.rdoCnpj)
        Me.Controls.Add(Me.rdoCpf)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.txtCpfCnpj)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSite)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblConfig)
        Me.Controls.Add(Me.lblNome)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmLiberaDias"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Liberação de dias para avaliação"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblReturn As System.Windows.Forms.Label
    Friend WithEvents txtOS As System.Windows.Forms.TextBox
    Friend WithEvents txtHd As System.Windows.Forms.TextBox
    Friend WithEvents txtMachine As System.Windows.Forms.TextBox
    Friend WithEvents txtManufact As System.Windows.Forms.TextBox
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents lblQtdTrial As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents rdoCnpj As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCpf As System.Windows.Forms.RadioButton
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents txtCpfCnpj As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSite As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblConfig As System.Windows.Forms.Label
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblNroSerieCad As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
