<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmValidateAssign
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmValidateAssign))
        Me.rdoCnpj = New System.Windows.Forms.RadioButton
        Me.rdoCpf = New System.Windows.Forms.RadioButton
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCpfCnpj = New System.Windows.Forms.MaskedTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNroSerie = New System.Windows.Forms.MaskedTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkSave = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtInfo1 = New System.Windows.Forms.TextBox
        Me.txtinfo2 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtDtAtual = New System.Windows.Forms.MaskedTextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnValidate = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblSite = New System.Windows.Forms.Label
        Me.lblConfig = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblInfoOffline = New System.Windows.Forms.Label
        Me.txtCodHD = New System.Windows.Forms.TextBox
        Me.txtMachineName = New System.Windows.Forms.TextBox
        Me.txtInfo4 = New System.Windows.Forms.TextBox
        Me.txtInfo3 = New System.Windows.Forms.TextBox
        Me.lblweb = New System.Windows.Forms.Label
        Me.pnlOffline = New System.Windows.Forms.Panel
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnCloseOff = New System.Windows.Forms.Button
        Me.btnAssignOff = New System.Windows.Forms.Button
        Me.txtCodValidate = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtCodAssign = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOffline.SuspendLayout()
        Me.SuspendLayout()
        '
        'rdoCnpj
        '
        Me.rdoCnpj.AutoSize = True
        Me.rdoCnpj.Location = New System.Drawing.Point(108, 105)
        Me.rdoCnpj.Name = "rdoCnpj"
        Me.rdoCnpj.Size = New System.Drawing.Size(50, 17)
        Me.rdoCnpj.TabIndex = 132
        Me.rdoCnpj.Text = "CNPJ"
        Me.rdoCnpj.UseVisualStyleBackColor = True
        '
        'rdoCpf
        '
        Me.rdoCpf.AutoSize = True
        Me.rdoCpf.Checked = True
        Me.rdoCpf.Location = New System.Drawing.Point(55, 105)
        Me.rdoCpf.Name = "rdoCpf"
        Me.rdoCpf.Size = New System.Drawing.Size(44, 17)
        Me.rdoCpf.TabIndex = 131
        Me.rdoCpf.TabStop = True
        Me.rdoCpf.Text = "CPF"
        Me.rdoCpf.UseVisualStyleBackColor = True
        '
        'txtName
        '
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(182, 78)
        Me.txtName.MaxLength = 255
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(559, 23)
        Me.txtName.TabIndex = 130
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(52, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 136
        Me.Label5.Text = "Nome assinante: "
        '
        'txtCpfCnpj
        '
        Me.txtCpfCnpj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCpfCnpj.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCpfCnpj.Location = New System.Drawing.Point(182, 105)
        Me.txtCpfCnpj.Mask = "000,000,000-00"
        Me.txtCpfCnpj.Name = "txtCpfCnpj"
        Me.txtCpfCnpj.Size = New System.Drawing.Size(121, 23)
        Me.txtCpfCnpj.TabIndex = 133
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(53, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(318, 13)
        Me.Label1.TabIndex = 135
        Me.Label1.Text = "VALIDAÇÃO DE ASSINATURA - INFORME OS DADO ABAIXO:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(53, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(698, 43)
        Me.Label2.TabIndex = 134
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'txtNroSerie
        '
        Me.txtNroSerie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNroSerie.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNroSerie.Location = New System.Drawing.Point(405, 105)
        Me.txtNroSerie.Mask = "000-000-00000-00"
        Me.txtNroSerie.Name = "txtNroSerie"
        Me.txtNroSerie.Size = New System.Drawing.Size(110, 23)
        Me.txtNroSerie.TabIndex = 140
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(307, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 13)
        Me.Label3.TabIndex = 141
        Me.Label3.Text = "Número de série:"
        '
        'chkSave
        '
        Me.chkSave.AutoSize = True
        Me.chkSave.Checked = True
        Me.chkSave.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSave.Location = New System.Drawing.Point(492, 356)
        Me.chkSave.Name = "chkSave"
        Me.chkSave.Size = New System.Drawing.Size(252, 17)
        Me.chkSave.TabIndex = 142
        Me.chkSave.Text = "Salvar meus dados para validações futuras..."
        Me.chkSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSave.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(53, 156)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 13)
        Me.Label4.TabIndex = 143
        Me.Label4.Text = "Informações gerais:"
        '
        'txtInfo1
        '
        Me.txtInfo1.BackColor = System.Drawing.Color.White
        Me.txtInfo1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInfo1.Location = New System.Drawing.Point(52, 177)
        Me.txtInfo1.Multiline = True
        Me.txtInfo1.Name = "txtInfo1"
        Me.txtInfo1.Size = New System.Drawing.Size(125, 69)
        Me.txtInfo1.TabIndex = 144
        Me.txtInfo1.Text = "Máquina registrada:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Software:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vers" & _
            "ão:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Chave de validação:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Usuário:"
        '
        'txtinfo2
        '
        Me.txtinfo2.BackColor = System.Drawing.Color.White
        Me.txtinfo2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtinfo2.ForeColor = System.Drawing.Color.Navy
        Me.txtinfo2.Location = New System.Drawing.Point(180, 177)
        Me.txtinfo2.Multiline = True
        Me.txtinfo2.Name = "txtinfo2"
        Me.txtinfo2.Size = New System.Drawing.Size(564, 69)
        Me.txtinfo2.TabIndex = 145
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(517, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 147
        Me.Label6.Text = "Data:"
        '
        'txtDtAtual
        '
        Me.txtDtAtual.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDtAtual.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDtAtual.Location = New System.Drawing.Point(558, 105)
        Me.txtDtAtual.Mask = "00/00/00"
        Me.txtDtAtual.Name = "txtDtAtual"
        Me.txtDtAtual.Size = New System.Drawing.Size(64, 23)
        Me.txtDtAtual.TabIndex = 146
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.Location = New System.Drawing.Point(660, 382)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(86, 23)
        Me.btnClose.TabIndex = 148
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnValidate
        '
        Me.btnValidate.BackColor = System.Drawing.SystemColors.Control
        Me.btnValidate.Location = New System.Drawing.Point(492, 383)
        Me.btnValidate.Name = "btnValidate"
        Me.btnValidate.Size = New System.Drawing.Size(161, 23)
        Me.btnValidate.TabIndex = 149
        Me.btnValidate.Text = "&Validar assinatura"
        Me.btnValidate.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(52, 310)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(690, 40)
        Me.Label7.TabIndex = 150
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.ForeColor = System.Drawing.Color.DimGray
        Me.lblDate.Location = New System.Drawing.Point(628, 109)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(52, 13)
        Me.lblDate.TabIndex = 151
        Me.lblDate.Text = "Dt.Atual:"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel2.Location = New System.Drawing.Point(3, -7)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2, 478)
        Me.Panel2.TabIndex = 152
        '
        'lblSite
        '
        Me.lblSite.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblSite.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSite.ForeColor = System.Drawing.Color.White
        Me.lblSite.Location = New System.Drawing.Point(52, 390)
        Me.lblSite.Name = "lblSite"
        Me.lblSite.Size = New System.Drawing.Size(263, 17)
        Me.lblSite.TabIndex = 154
        Me.lblSite.Text = "www.vendor.example"
        Me.lblSite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblConfig
        '
        Me.lblConfig.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblConfig.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblConfig.ForeColor = System.Drawing.Color.White
        Me.lblConfig.Location = New System.Drawing.Point(52, 372)
        Me.lblConfig.Name = "lblConfig"
        Me.lblConfig.Size = New System.Drawing.Size(263, 17)
        Me.lblConfig.TabIndex = 153
        Me.lblConfig.Text = "Validação de assinatura. Planos Dratevio..."
        Me.lblConfig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources._date
        Me.PictureBox1.Location = New System.Drawing.Point(15, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 137
        Me.PictureBox1.TabStop = False
        '
        'lblInfoOffline
        '
        Me.lblInfoOffline.AutoSize = True
        Me.lblInfoOffline.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoOffline.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblInfoOffline.Location = New System.Drawing.Point(528, 140)
        Me.lblInfoOffline.Name = "lblInfoOffline"
        Me.lblInfoOffline.Size = New System.Drawing.Size(217, 13)
        Me.lblInfoOffline.TabIndex = 155
        Me.lblInfoOffline.Text = "Informar código OffLine para validação..."
        Me.lblInfoOffline.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCodHD
        '
        Me.txtCodHD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodHD.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodHD.Location = New System.Drawing.Point(182, 130)
        Me.txtCodHD.MaxLength = 255
        Me.txtCodHD.Name = "txtCodHD"
        Me.txtCodHD.Size = New System.Drawing.Size(57, 23)
        Me.txtCodHD.TabIndex = 156
        Me.txtCodHD.Visible = False
        '
        'txtMachineName
        '
        Me.txtMachineName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMachineName.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMachineName.Location = New System.Drawing.Point(242, 130)
        Me.txtMachineName.MaxLength = 255
        Me.txtMachineName.Name = "txtMachineName"
        Me.txtMachineName.Size = New System.Drawing.Size(61, 23)
        Me.txtMachineName.TabIndex = 157
        Me.txtMachineName.Visible = False
        '
        'txtInfo4
        '
        Me.txtInfo4.BackColor = System.Drawing.Color.White
        Me.txtInfo4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInfo4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfo4.Location = New System.Drawing.Point(52, 249)
        Me.txtInfo4.Multiline = True
        Me.txtInfo4.Name = "txtInfo4"
        Me.txtInfo4.Size = New System.Drawing.Size(125, 44)
        Me.txtInfo4.TabIndex = 158
        Me.txtInfo4.Text = "Data da renovação:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Assinatura:"
        '
        'txtInfo3
        '
        Me.txtInfo3.BackColor = System.Drawing.Color.White
        Me.txtInfo3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInfo3.ForeColor = System.Drawing.Color.SeaGreen
        Me.txtInfo3.Location = New System.Drawing.Point(182, 249)
        Me.txtInfo3.Multiline = True
        Me.txtInfo3.Name = "txtInfo3"
        Me.txtInfo3.Size = New System.Drawing.Size(564, 58)
        Me.txtInfo3.TabIndex = 159
        '
        'lblweb
        '
        Me.lblweb.BackColor = System.Drawing.Color.IndianRed
        Me.lblweb.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblweb.ForeColor = System.Drawing.Color.White
        Me.lblweb.Location = New System.Drawing.Point(52, 354)
        Me.lblweb.Name = "lblweb"
        Me.lblweb.Size = New System.Drawing.Size(263, 17)
        Me.lblweb.TabIndex = 160
        Me.lblweb.Text = "Buscando assinatura. Aguarde..."
        Me.lblweb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblweb.Visible = False
        '
        'pnlOffline
        '
        Me.pnlOffline.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlOffline.Controls.Add(Me.Label12)
        Me.pnlOffline.Controls.Add(Me.btnCloseOff)
        Me.pnlOffline.Controls.Add(Me.btnAssignOff)
        Me.pnlOffline.Controls.Add(Me.txtCodValidate)
        Me.pnlOffline.Controls.Add(Me.Label11)
        Me.pnlOffline.Controls.Add(Me.txtCodAssign)
        Me.pnlOffline.Controls.Add(Me.Label10)
        Me.pnlOffline.Controls.Add(Me.Label9)
        Me.pnlOffline.Controls.Add(Me.Label8)
        Me.pnlOffline.Location = New System.Drawing.Point(182, 159)
        Me.pnlOffline.Name = "pnlOffline"
        Me.pnlOffline.Size = New System.Drawing.Size(564, 144)
        Me.pnlOffline.TabIndex = 161
        Me.pnlOffline.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(6, 123)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(243, 13)
        Me.Label12.TabIndex = 162
        Me.Label12.Text = "Esta validação será feita de forma recorrente..."
        '
        'btnCloseOff
        '
        Me.btnCloseOff.BackColor = System.Drawing.SystemColors.Control
        Me.btnCloseOff.Location = New System.Drawing.Point(478, 113)
        Me.btnCloseOff.Name = "btnCloseOff"
        Me.btnCloseOff.Size = New System.Drawing.Size(81, 23)
        Me.btnCloseOff.TabIndex = 161
        Me.btnCloseOff.Text = "&Fechar"
        Me.btnCloseOff.UseVisualStyleBackColor = False
        '
        'btnAssignOff
        '
        Me.btnAssignOff.BackColor = System.Drawing.SystemColors.Control
        Me.btnAssignOff.Location = New System.Drawing.Point(310, 113)
        Me.btnAssignOff.Name = "btnAssignOff"
        Me.btnAssignOff.Size = New System.Drawing.Size(161, 23)
        Me.btnAssignOff.TabIndex = 160
        Me.btnAssignOff.Text = "&Validar assinatura OFFLine"
        Me.btnAssignOff.UseVisualStyleBackColor = False
        '
        'txtCodValidate
        '
        Me.txtCodValidate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodValidate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodValidate.Location = New System.Drawing.Point(117, 84)
        Me.txtCodValidate.MaxLength = 255
        Me.txtCodValidate.Name = "txtCodValidate"
        Me.txtCodValidate.Size = New System.Drawing.Size(442, 23)
        Me.txtCodValidate.TabIndex = 159
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 87)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 13)
        Me.Label11.TabIndex = 158
        Me.Label11.Text = "Código validação:"
        '
        'txtCodAssign
        '
        Me.txtCodAssign.BackColor = System.Drawing.Color.White
        Me.txtCodAssign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodAssign.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodAssign.Location = New System.Drawing.Point(117, 58)
        Me.txtCodAssign.MaxLength = 255
        Me.txtCodAssign.Name = "txtCodAssign"
        Me.txtCodAssign.ReadOnly = True
        Me.txtCodAssign.Size = New System.Drawing.Size(442, 23)
        Me.txtCodAssign.TabIndex = 157
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 13)
        Me.Label10.TabIndex = 146
        Me.Label10.Text = "Código assinatura:"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(553, 28)
        Me.Label9.TabIndex = 145
        Me.Label9.Text = "Informe os dados abaixo por telefone ou email para a sua validação Offline de ass" & _
            "inatura. Caso exista alguma restrição no número de série, a assinatura não poder" & _
            "á ser validada..."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 13)
        Me.Label8.TabIndex = 144
        Me.Label8.Text = "Validação Offline de assinatura:"
        '
        'frmValidateAssign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(753, 411)
        Me.Controls.Add(Me.pnlOffline)
        Me.Controls.Add(Me.lblweb)
        Me.Controls.Add(Me.txtInfo3)
        Me.Controls.Add(Me.txtInfo4)
        Me.Controls.Add(Me.txtMachineName)
        Me.Controls.Add(Me.txtCodHD)
        Me.Controls.Add(Me.lblInfoOffline)
        Me.Controls.Add(Me.lblSite)
        Me.Controls.Add(Me.lblConfig)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnValidate)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtDtAtual)
        Me.Controls.Add(Me.txtinfo2)
        Me.Controls.Add(Me.txtInfo1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkSave)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNroSerie)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.rdoCnpj)
        Me.Controls.Add(Me.rdoCpf)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCpfCnpj)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmValidateAssign"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Validação de assinatura..."
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOffline.ResumeLayout(False)
        Me.pnlOffline.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents rdoCnpj As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCpf As System.Windows.Forms.RadioButton
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCpfCnpj As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNroSerie As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkSave As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtInfo1 As System.Windows.Forms.TextBox
    Friend WithEvents txtinfo2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDtAtual As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnValidate As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblSite As System.Windows.Forms.Label
    Friend WithEvents lblConfig As System.Windows.Forms.Label
    Friend WithEvents lblInfoOffline As System.Windows.Forms.Label
    Friend WithEvents txtCodHD As System.Windows.Forms.TextBox
    Friend WithEvents txtMachineName As System.Windows.Forms.TextBox
    Friend WithEvents txtInfo4 As System.Windows.Forms.TextBox
    Friend WithEvents txtInfo3 As System.Windows.Forms.TextBox
    Friend WithEvents lblweb As System.Windows.Forms.Label
    Friend WithEvents pnlOffline As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnCloseOff As System.Windows.Forms.Button
    Friend WithEvents btnAssignOff As System.Windows.Forms.Button
    Friend WithEvents txtCodValidate As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCodAssign As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
