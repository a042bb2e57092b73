<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnterCode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEnterCode))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtNome = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtInstalacao = New System.Windows.Forms.TextBox
        Me.lblInfo = New System.Windows.Forms.Label
        Me.pnlAjuda = New System.Windows.Forms.Panel
        Me.btnFecharAjuda = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnAjuda = New System.Windows.Forms.Button
        Me.btnFechar = New System.Windows.Forms.Button
        Me.btnCodigo = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblInfoNet = New System.Windows.Forms.Label
        Me.txtNumeroSerie = New System.Windows.Forms.MaskedTextBox
        Me.rdoCPF = New System.Windows.Forms.RadioButton
        Me.rdoCNPJ = New System.Windows.Forms.RadioButton
        Me.txtCnpj = New System.Windows.Forms.MaskedTextBox
        Me.txtTelefone = New System.Windows.Forms.MaskedTextBox
        Me.txtDdd = New System.Windows.Forms.MaskedTextBox
        Me.pnlAjuda.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(143, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 69)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Informe os campos abaixo e clique em ""Adquirir Código"" para que seja possível rec" & _
            "eber por email o seu código de autorização do Software..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Nome :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Email :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Telefone :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Número de Série :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 190)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Código de Instalação :"
        '
        'txtNome
        '
        Me.txtNome.BackColor = System.Drawing.SystemColors.Control
        Me.txtNome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNome.Location = New System.Drawing.Point(131, 77)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(197, 20)
        Me.txtNome.TabIndex = 0
        '
        'txtEmail
        '
        Me.txtEmail.BackColor = System.Drawing.SystemColors.Control
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Location = New System.Drawing.Point(131, 121)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(197, 20)
        Me.txtEmail.TabIndex = 4
        '
        'txtInstalacao
        '
        Me.txtInstalacao.BackColor = System.Drawing.SystemColors.Control
        Me.txtInstalacao.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInstalacao.Location = New System.Drawing.Point(131, 187)
        Me.txtInstalacao.MaxLength = 25
        Me.txtInstalacao.Name = "txtInstalacao"
        Me.txtInstalacao.Size = New System.Drawing.Size(195, 20)
        Me.txtInstalacao.TabIndex = 8
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(65, 223)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(265, 13)
        Me.lblInfo.TabIndex = 17
        Me.lblInfo.Text = "O código de autorização chegará no email informado..."
        '
        'pnlAjuda
        '
        Me.pnlAjuda.BackColor = System.Drawing.Color.SeaShell
        Me.pnlAjuda.Controls.Add(Me.btnFecharAjuda)
        Me.pnlAjuda.Controls.Add(Me.Label9)
        Me.pnlAjuda.Controls.Add(Me.Label8)
        Me.pnlAjuda.Location = New System.Drawing.Point(14, 84)
        Me.pnlAjuda.Name = "pnlAjuda"
        Me.pnlAjuda.Size = New System.Drawing.Size(252, 153)
        Me.pnlAjuda.TabIndex = 19
        Me.pnlAjuda.Visible = False
        '
        'btnFecharAjuda
        '
        Me.btnFecharAjuda.Location = New System.Drawing.Point(170, 124)
        Me.btnFecharAjuda.Name = "btnFecharAjuda"
        Me.btnFecharAjuda.Size = New System.Drawing.Size(75, 23)
        Me.btnFecharAjuda.TabIndex = 10
        Me.btnFecharAjuda.Text = "Fechar"
        Me.btnFecharAjuda.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(8, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(239, 111)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label8.Location = New System.Drawing.Point(8, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(239, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Requerimento de códigos de autorização"
        '
        'btnAjuda
        '
        Me.btnAjuda.Image = My.Resources.Ajuda
        Me.btnAjuda.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAjuda.Location = New System.Drawing.Point(11, 239)
        Me.btnAjuda.Name = "btnAjuda"
        Me.btnAjuda.Size = New System.Drawing.Size(79, 23)
        Me.btnAjuda.TabIndex = 9
        Me.btnAjuda.Text = "Ajuda"
        Me.btnAjuda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAjuda.UseVisualStyleBackColor = True
        '
        'btnFechar
        '
        Me.btnFechar.Image = My.Resources.Fechar
        Me.btnFechar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFechar.Location = New System.Drawing.Point(247, 239)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(81, 23)
        Me.btnFechar.TabIndex = 11
        Me.btnFechar.Text = "Fechar"
        Me.btnFechar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFechar.UseVisualStyleBackColor = True
        '
        'btnCodigo
        '
        Me.btnCodigo.Image = My.Resources.Upload_File
        Me.btnCodigo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCodigo.Location = New System.Drawing.Point(109, 239)
        Me.btnCodigo.Name = "btnCodigo"
        Me.btnCodigo.Size = New System.Drawing.Size(132, 23)
        Me.btnCodigo.TabIndex = 10
        Me.btnCodigo.Text = "Enviar requisição"
        Me.btnCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCodigo.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = My.Resources.GalravanLogo
        Me.PictureBox1.Location = New System.Drawing.Point(2, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(135, 69)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        '
        'lblInfoNet
        '
        Me.lblInfoNet.AutoSize = True
        Me.lblInfoNet.BackColor = System.Drawing.Color.DarkRed
        Me.lblInfoNet.ForeColor = System.Drawing.Color.White
        Me.lblInfoNet.Location = New System.Drawing.Point(164, 61)
        Me.lblInfoNet.Name = "lblInfoNet"
        Me.lblInfoNet.Size = New System.Drawing.Size(131, 13)
        Me.lblInfoNet.TabIndex = 20
        Me.lblInfoNet.Text = "ENVIANDO. AGUARDE..."
        Me.lblInfoNet.Visible = False
        '
        'txtNumeroSerie
        '
        Me.txtNumeroSerie.BackColor = System.Drawing.SystemColors.Control
        Me.txtNumeroSerie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNumeroSerie.Location = New System.Drawing.Point(131, 165)
        Me.txtNumeroSerie.Name = "txtNumeroSerie"
        Me.txtNumeroSerie.Size = New System.Drawing.Size(119, 20)
        Me.txtNumeroSerie.TabIndex = 7
        '
        'rdoCPF
        '
        Me.rdoCPF.AutoSize = True
        Me.rdoCPF.Checked = True
        Me.rdoCPF.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoCPF.Location = New System.Drawing.Point(14, 99)
        Me.rdoCPF.Name = "rdoCPF"
        Me.rdoCPF.Size = New System.Drawing.Size(44, 17)
        Me.rdoCPF.TabIndex = 1
        Me.rdoCPF.TabStop = True
        Me.rdoCPF.Text = "CPF"
        Me.rdoCPF.UseVisualStyleBackColor = True
        '
        'rdoCNPJ
        '
        Me.rdoCNPJ.AutoSize = True
        Me.rdoCNPJ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoCNPJ.Location = New System.Drawing.Point(68, 99)
        Me.rdoCNPJ.Name = "rdoCNPJ"
        Me.rdoCNPJ.Size = New System.Drawing.Size(51, 17)
        Me.rdoCNPJ.TabIndex = 2
        Me.rdoCNPJ.Text = "CNPJ"
        Me.rdoCNPJ.UseVisualStyleBackColor = True
        '
        'txtCnpj
        '
        Me.txtCnpj.BackColor = System.Drawing.SystemColors.Control
        Me.txtCnpj.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCnpj.Location = New System.Drawing.Point(131, 99)
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.Size = New System.Drawing.Size(197, 20)
        Me.txtCnpj.TabIndex = 3
        '
        'txtTelefone
        '
        Me.txtTelefone.BackColor = System.Drawing.SystemColors.Control
        Me.txtTelefone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTelefone.Location = New System.Drawing.Point(167, 143)
        Me.txtTelefone.Name = "txtTelefone"
        Me.txtTelefone.Size = New System.Drawing.Size(83, 20)
        Me.txtTelefone.TabIndex = 6
        '
        'txtDdd
        '
        Me.txtDdd.BackColor = System.Drawing.SystemColors.Control
        Me.txtDdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDdd.Location = New System.Drawing.Point(131, 143)
        Me.txtDdd.Name = "txtDdd"
        Me.txtDdd.Size = New System.Drawing.Size(33, 20)
        Me.txtDdd.TabIndex = 5
        '
        'frmEnterCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(338, 270)
        Me.Controls.Add(Me.pnlAjuda)
        Me.Controls.Add(Me.txtDdd)
        Me.Controls.Add(Me.txtTelefone)
        Me.Controls.Add(Me.txtCnpj)
        Me.Controls.Add(Me.rdoCNPJ)
        Me.Controls.Add(Me.rdoCPF)
        Me.Controls.Add(Me.txtNumeroSerie)
        Me.Controls.Add(Me.lblInfoNet)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.txtInstalacao)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.btnAjuda)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.btnCodigo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEnterCode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Códigos de Autorização - Dratevio Brasil Ltda"
        Me.pnlAjuda.ResumeLayout(False)
        Me.pnlAjuda.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCodigo As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents btnAjuda As System.Windows.Forms.Button
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtInstalacao As System.Windows.Forms.TextBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlAjuda As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnFecharAjuda As System.Windows.Forms.Button
    Friend WithEvents lblInfoNet As System.Windows.Forms.Label
    Friend WithEvents txtNumeroSerie As System.Windows.Forms.MaskedTextBox
    Friend WithEvents rdoCPF As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCNPJ As System.Windows.Forms.RadioButton
    Friend WithEvents txtCnpj As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtTelefone As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtDdd As System.Windows.Forms.MaskedTextBox
End Class
