<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigureCad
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigureCad))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.lblTit = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdoCad2014 = New System.Windows.Forms.RadioButton()
        Me.rdoCad2015 = New System.Windows.Forms.RadioButton()
        Me.rdoCad2016 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.rdo32 = New System.Windows.Forms.RadioButton()
        Me.rdo64 = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rdoCad2017 = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbl14 = New System.Windows.Forms.Label()
        Me.lbl16 = New System.Windows.Forms.Label()
        Me.lbl15 = New System.Windows.Forms.Label()
        Me.lbl18 = New System.Windows.Forms.Label()
        Me.lbl17 = New System.Windows.Forms.Label()
        Me.rdoCad2018 = New System.Windows.Forms.RadioButton()
        Me.pnlRetirada = New System.Windows.Forms.Panel()
        Me.btnClosePn = New System.Windows.Forms.Button()
        Me.btnRet = New System.Windows.Forms.Button()
        Me.lstVersionCad = New System.Windows.Forms.ListBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnChangeMaquina = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.rdoCad2019 = New System.Windows.Forms.RadioButton()
        Me.rdoCad2020 = New System.Windows.Forms.RadioButton()
        Me.lbl20 = New System.Windows.Forms.Label()
        Me.lbl21 = New System.Windows.Forms.Label()
        Me.rdoCad2021 = New System.Windows.Forms.RadioButton()
        Me.lbl19 = New System.Windows.Forms.Label()
        Me.lbl22 = New System.Windows.Forms.Label()
        Me.rdoCad2023 = New System.Windows.Forms.RadioButton()
        Me.lbl23 = New System.Windows.Forms.Label()
        Me.rdoCad2022 = New System.Windows.Forms.RadioButton()
        Me.rdoCad2024 = New System.Windows.Forms.RadioButton()
        Me.lbl24 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRetirada.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Location = New System.Drawing.Point(735, 28)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSelect.Location = New System.Drawing.Point(401, 28)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(161, 23)
        Me.btnSelect.TabIndex = 1
        Me.btnSelect.Text = "&Selecionar e configurar..."
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'lblTit
        '
        Me.lblTit.AutoSize = True
        Me.lblTit.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTit.Location = New System.Drawing.Point(6, 4)
        Me.lblTit.Name = "lblTit"
        Me.lblTit.Size = New System.Drawing.Size(300, 13)
        Me.lblTit.TabIndex = 2
        Me.lblTit.Text = "SELEÇÃO E CONFIGURAÇÃO DE PRODUTOS - DRATEVIO"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(801, 52)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'rdoCad2014
        '
        Me.rdoCad2014.AutoSize = True
        Me.rdoCad2014.Enabled = False
        Me.rdoCad2014.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoCad2014.Location = New System.Drawing.Point(127, 160)
        Me.rdoCad2014.Name = "rdoCad2014"
        Me.rdoCad2014.Size = New System.Drawing.Size(105, 17)
        Me.rdoCad2014.TabIndex = 5
        Me.rdoCad2014.Text = "AUTOCAD 2014"
        Me.rdoCad2014.UseVisualStyleBackColor = True
        '
        'rdoCad2015
        '
        Me.rdoCad2015.AutoSize = True
        Me.rdoCad2015.Enabled = False
        Me.rdoCad2015.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoCad2015.Location = New System.Drawing.Point(127, 182)
        Me.rdoCad2015.Name = "rdoCad2015"
        Me.rdoCad2015.Size = New System.Drawing.Size(105, 17)
        Me.rdoCad2015.TabIndex = 6
        Me.rdoCad2015.Text = "AUTOCAD 2015"
        Me.rdoCad2015.UseVisualStyleBackColor = True
        '
        'rdoCad2016
        '
        Me.rdoCad2016.AutoSize = True
        Me.rdoCad2016.Enabled = False
        Me.rdoCad2016.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoCad2016.Location = New System.Drawing.Point(127, 204)
        Me.rdoCad2016.Name = "rdoCad2016"
        Me.rdoCad2016.Size = New System.Drawing.Size(105, 17)
        Me.rdoCad2016.TabIndex = 7
        Me.rdoCad2016.Text = "AUTOCAD 2016"
        Me.rdoCad2016.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Location = New System.Drawing.Point(-14, 76)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(852, 1)
        Me.Panel1.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.LightSlateGray
        Me.Label2.Location = New System.Drawing.Point(6, 415)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(807, 33)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblInfo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.Black
        Me.lblInfo.Location = New System.Drawing.Point(571, 4)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(239, 18)
        Me.lblInfo.TabIndex = 12
        Me.lblInfo.Text = "Configurando aplicação. Aguarde..."
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInfo.Visible = False
        '
        'rdo32
        '
        Me.rdo32.AutoSize = True
        Me.rdo32.Enabled = False
        Me.rdo32.Location = New System.Drawing.Point(8, 5)
        Me.rdo32.Name = "rdo32"
        Me.rdo32.Size = New System.Drawing.Size(58, 17)
        Me.rdo32.TabIndex = 13
        Me.rdo32.Text = "32 Bits"
        Me.rdo32.UseVisualStyleBackColor = True
        '
        'rdo64
        '
        Me.rdo64.AutoSize = True
        Me.rdo64.Checked = True
        Me.rdo64.Location = New System.Drawing.Point(90, 5)
        Me.rdo64.Name = "rdo64"
        Me.rdo64.Size = New System.Drawing.Size(58, 17)
        Me.rdo64.TabIndex = 14
        Me.rdo64.TabStop = True
        Me.rdo64.Text = "64 Bits"
        Me.rdo64.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdo32)
        Me.Panel2.Controls.Add(Me.rdo64)
        Me.Panel2.Location = New System.Drawing.Point(278, 99)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(160, 24)
        Me.Panel2.TabIndex = 15
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Versão do Windows:"
        '
        'rdoCad2017
        '
        Me.rdoCad2017.AutoSize = True
        Me.rdoCad2017.Enabled = False
        Me.rdoCad2017.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoCad2017.Location = New System.Drawing.Point(127, 227)
        Me.rdoCad2017.Name = "rdoCad2017"
        Me.rdoCad2017.Size = New System.Drawing.Size(105, 17)
        Me.rdoCad2017.TabIndex = 16
        Me.rdoCad2017.Text = "AUTOCAD 2017"
        Me.rdoCad2017.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Controls.Add(Me.btnDelete)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Controls.Add(Me.btnSelect)
        Me.Panel3.Controls.Add(Me.btnClose)
        Me.Panel3.Controls.Add(Me.lblInfo)
        Me.Panel3.Location = New System.Drawing.Point(-6, 453)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(833, 102)
        Me.Panel3.TabIndex = 17
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnDelete.Location = New System.Drawing.Point(569, 28)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(161, 23)
        Me.btnDelete.TabIndex = 17
        Me.btnDelete.Text = "&Retirar inicialização..."
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(73, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(236, 39)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Validação de versão" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "www.dratevio.example" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Softwares para engenharia" & _
            " e customização..."
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(17, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(50, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Versão do AutoCAD:"
        '
        'PictureBox2
        '
        Me.PictureBox2.Enabled = False
        Me.PictureBox2.Image = Global.Galravan.CadSolution.ConfiguraCAD.My.Resources.Resources.AutoCAD_Default
        Me.PictureBox2.Location = New System.Drawing.Point(9, 162)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 103)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(269, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Selecione a plataforma de seu sistema operacional:"
        '
        'lbl14
        '
        Me.lbl14.Enabled = False
        Me.lbl14.Location = New System.Drawing.Point(239, 160)
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(407, 15)
        Me.lbl14.TabIndex = 20
        Me.lbl14.Text = "Configura a aplicação para rodar na plataforma do Autocad 2014..."
        '
        'lbl16
        '
        Me.lbl16.Enabled = False
        Me.lbl16.Location = New System.Drawing.Point(238, 206)
        Me.lbl16.Name = "lbl16"
        Me.lbl16.Size = New System.Drawing.Size(397, 18)
        Me.lbl16.TabIndex = 20
        Me.lbl16.Text = "Configura a aplicação para rodar na plataforma do Autocad 2016..."
        '
        'lbl15
        '
        Me.lbl15.Enabled = False
        Me.lbl15.Location = New System.Drawing.Point(238, 183)
        Me.lbl15.Name = "lbl15"
        Me.lbl15.Size = New System.Drawing.Size(408, 17)
        Me.lbl15.TabIndex = 20
        Me.lbl15.Text = "Configura a aplicação para rodar na plataforma do Autocad 2015..."
        '
        'lbl18
        '
        Me.lbl18.Enabled = False
        Me.lbl18.Location = New System.Drawing.Point(238, 251)
        Me.lbl18.Name = "lbl18"
        Me.lbl18.Size = New System.Drawing.Size(408, 19)
        Me.lbl18.TabIndex = 20
        Me.lbl18.Text = "Configura a aplicação para rodar na plataforma do Autocad 2018..."
        '
        'lbl17
        '
        Me.lbl17.Enabled = False
        Me.lbl17.Location = New System.Drawing.Point(238, 229)
        Me.lbl17.Name = "lbl17"
        Me.lbl17.Size = New System.Drawing.Size(410, 15)
        Me.lbl17.TabIndex = 20
        Me.lbl17.Text = "Configura a aplicação para rodar na plataforma do Autocad 2017..."
        '
        'rdoCad2018
        '
        Me.rdoCad2018.AutoSize = True
        Me.rdoCad2018.Enabled = False
        Me.rdoCad2018.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoCad2018.Location = New System.Drawing.Point(127, 250)
        Me.rdoCad2018.Name = "rdoCad2018"
        Me.rdoCad2018.Size = New System.Drawing.Size(105, 17)
        Me.rdoCad2018.TabIndex = 26
        Me.rdoCad2018.Text = "AUTOCAD 2018"
        Me.rdoCad2018.UseVisualStyleBackColor = True
        '
        'pnlRetirada
        '
        Me.pnlRetirada.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlRetirada.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRetirada.Controls.Add(Me.btnClosePn)
        Me.pnlRetirada.Controls.Add(Me.btnRet)
        Me.pnlRetirada.Controls.Add(Me.lstVersionCad)
        Me.pnlRetirada.Controls.Add(Me.Label14)
        Me.pnlRetirada.Controls.Add(Me.Label13)
        Me.pnlRetirada.Location = New System.Drawing.Point(563, 166)
        Me.pnlRetirada.Name = "pnlRetirada"
        Me.pnlRetirada.Size = New System.Drawing.Size(240, 288)
        Me.pnlRetirada.TabIndex = 27
        Me.pnlRetirada.Visible = False
        '
        'btnClosePn
        '
        Me.btnClosePn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClosePn.BackColor = System.Drawing.SystemColors.Control
        Me.btnClosePn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClosePn.Location = New System.Drawing.Point(165, 257)
        Me.btnClosePn.Name = "btnClosePn"
        Me.btnClosePn.Size = New System.Drawing.Size(63, 23)
        Me.btnClosePn.TabIndex = 24
        Me.btnClosePn.Text = "&Fechar"
        Me.btnClosePn.UseVisualStyleBackColor = False
        '
        'btnRet
        '
        Me.btnRet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRet.BackColor = System.Drawing.SystemColors.Control
        Me.btnRet.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRet.Location = New System.Drawing.Point(74, 257)
        Me.btnRet.Name = "btnRet"
        Me.btnRet.Size = New System.Drawing.Size(85, 23)
        Me.btnRet.TabIndex = 23
        Me.btnRet.Text = "&Retirar"
        Me.btnRet.UseVisualStyleBackColor = False
        '
        'lstVersionCad
        '
        Me.lstVersionCad.FormattingEnabled = True
        Me.lstVersionCad.Items.AddRange(New Object() {"AUTOCAD 2014", "AUTOCAD 2015", "AUTOCAD 2016", "AUTOCAD 2017", "AUTOCAD 2018", "AUTOCAD 2019", "AUTOCAD 2020", "AUTOCAD 2021", "AUTOCAD 2022", "AUTOCAD 2023", "AUTOCAD 2024"})
        Me.lstVersionCad.Location = New System.Drawing.Point(10, 90)
        Me.lstVersionCad.Name = "lstVersionCad"
        Me.lstVersionCad.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstVersionCad.Size = New System.Drawing.Size(218, 160)
        Me.lstVersionCad.TabIndex = 22
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(7, 26)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(221, 59)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "Selecione abaixo as versões que deseja que os produtos da Dratevio não inicialize" & _
            "m automaticamente com a versão do CAD instalado..."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(7, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(201, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Retirada de inicialização automática..."
        '
        'btnChangeMaquina
        '
        Me.btnChangeMaquina.BackColor = System.Drawing.SystemColors.Control
        Me.btnChangeMaquina.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnChangeMaquina.Location = New System.Drawing.Point(538, 104)
        Me.btnChangeMaquina.Name = "btnChangeMaquina"
        Me.btnChangeMaquina.Size = New System.Drawing.Size(269, 23)
        Me.btnChangeMaquina.TabIndex = 28
        Me.btnChangeMaquina.Text = "&Liberar registro da máquina"
        Me.btnChangeMaquina.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(535, 83)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(272, 13)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Para casos de troca de registros - Novas máquinas..."
        '
        'rdoCad2019
        '
        Me.rdoCad2019.AutoSize = True
        Me.rdoCad2019.Enabled = False
        Me.rdoCad2019.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoCad2019.Location = New System.Drawing.Point(127, 272)
        Me.rdoCad2019.Name = "rdoCad2019"
        Me.rdoCad2019.Size = New System.Drawing.Size(105, 17)
        Me.rdoCad2019.TabIndex = 31
        Me.rdoCad2019.Text = "AUTOCAD 2019"
        Me.rdoCad2019.UseVisualStyleBackColor = True
        '
        'rdoCad2020
        '
        Me.rdoCad2020.AutoSize = True
        Me.rdoCad2020.Enabled = False
        Me.rdoCad2020.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoCad2020.Location = New System.Drawing.Point(127, 294)
        Me.rdoCad2020.Name = "rdoCad2020"
        Me.rdoCad2020.Size = New System.Drawing.Size(105, 17)
        Me.rdoCad2020.TabIndex = 33
        Me.rdoCad2020.Text = "AUTOCAD 2020"
        Me.rdoCad2020.UseVisualStyleBackColor = True
        '
        'lbl20
        '
        Me.lbl20.Enabled = False
        Me.lbl20.Location = New System.Drawing.Point(238, 295)
        Me.lbl20.Name = "lbl20"
        Me.lbl20.Size = New System.Drawing.Size(361, 15)
        Me.lbl20.TabIndex = 20
        Me.lbl20.Text = "Configura a aplicação para rodar na plataforma do Autocad 2020..."
        '
        'lbl21
        '
        Me.lbl21.Enabled = False
        Me.lbl21.Location = New System.Drawing.Point(239, 318)
        Me.lbl21.Name = "lbl21"
        Me.lbl21.Size = New System.Drawing.Size(361, 17)
        Me.lbl21.TabIndex = 20
        Me.lbl21.Text = "Configura a aplicação para rodar na plataforma do Autocad 2021..."
        '
        'rdoCad2021
        '
        Me.rdoCad2021.AutoSize = True
        Me.rdoCad2021.Enabled = False
        Me.rdoCad2021.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoCad2021.Location = New System.Drawing.Point(127, 317)
        Me.rdoCad2021.Name = "rdoCad2021"
        Me.rdoCad2021.Size = New System.Drawing.Size(105, 17)
        Me.rdoCad2021.TabIndex = 35
        Me.rdoCad2021.Text = "AUTOCAD 2021"
        Me.rdoCad2021.UseVisualStyleBackColor = True
        '
        'lbl19
        '
        Me.lbl19.Enabled = False
        Me.lbl19.Location = New System.Drawing.Point(238, 273)
        Me.lbl19.Name = "lbl19"
        Me.lbl19.Size = New System.Drawing.Size(414, 17)
        Me.lbl19.TabIndex = 20
        Me.lbl19.Text = "Configura a aplicação para rodar na plataforma do Autocad 2019..."
        '
        'lbl22
        '
        Me.lbl22.Enabled = False
        Me.lbl22.Location = New System.Drawing.Point(238, 340)
        Me.lbl22.Name = "lbl22"
        Me.lbl22.Size = New System.Drawing.Size(361, 15)
        Me.lbl22.TabIndex = 36
        Me.lbl22.Text = "Configura a aplicação para rodar na plataforma do Autocad 2022..."
        '
        'rdoCad2023
        '
        Me.rdoCad2023.AutoSize = True
        Me.rdoCad2023.Enabled = False
        Me.rdoCad2023.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoCad2023.Location = New System.Drawing.Point(127, 362)
        Me.rdoCad2023.Name = "rdoCad2023"
        Me.rdoCad2023.Size = New System.Drawing.Size(105, 17)
        Me.rdoCad2023.TabIndex = 39
        Me.rdoCad2023.Text = "AUTOCAD 2023"
        Me.rdoCad2023.UseVisualStyleBackColor = True
        '
        'lbl23
        '
        Me.lbl23.Enabled = False
        Me.lbl23.Location = New System.Drawing.Point(239, 363)
        Me.lbl23.Name = "lbl23"
        Me.lbl23.Size = New System.Drawing.Size(361, 17)
        Me.lbl23.TabIndex = 37
        Me.lbl23.Text = "Configura a aplicação para rodar na plataforma do Autocad 2023..."
        '
        'rdoCad2022
        '
        Me.rdoCad2022.AutoSize = True
        Me.rdoCad2022.Enabled = False
        Me.rdoCad2022.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoCad2022.Location = New System.Drawing.Point(127, 339)
        Me.rdoCad2022.Name = "rdoCad2022"
        Me.rdoCad2022.Size = New System.Drawing.Size(105, 17)
        Me.rdoCad2022.TabIndex = 38
        Me.rdoCad2022.Text = "AUTOCAD 2022"
        Me.rdoCad2022.UseVisualStyleBackColor = True
        '
        'rdoCad2024
        '
        Me.rdoCad2024.AutoSize = True
        Me.rdoCad2024.Enabled = False
        Me.rdoCad2024.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdoCad2024.Location = New System.Drawing.Point(127, 384)
        Me.rdoCad2024.Name = "rdoCad2024"
        Me.rdoCad2024.Size = New System.Drawing.Size(105, 17)
        Me.rdoCad2024.TabIndex = 41
        Me.rdoCad2024.Text = "AUTOCAD 2024"
        Me.rdoCad2024.UseVisualStyleBackColor = True
        '
        'lbl24
        '
        Me.lbl24.Enabled = False
        Me.lbl24.Location = New System.Drawing.Point(239, 385)
        Me.lbl24.Name = "lbl24"
        Me.lbl24.Size = New System.Drawing.Size(361, 17)
        Me.lbl24.TabIndex = 40
        Me.lbl24.Text = "Configura a aplicação para rodar na plataforma do Autocad 2024..."
        '
        'frmConfigureCad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(818, 510)
        Me.Controls.Add(Me.pnlRetirada)
        Me.Controls.Add(Me.rdoCad2024)
        Me.Controls.Add(Me.lbl24)
        Me.Controls.Add(Me.lbl22)
        Me.Controls.Add(Me.rdoCad2023)
        Me.Controls.Add(Me.lbl23)
        Me.Controls.Add(Me.rdoCad2022)
        Me.Controls.Add(Me.lbl14)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lbl15)
        Me.Controls.Add(Me.lbl16)
        Me.Controls.Add(Me.lbl17)
        Me.Controls.Add(Me.lbl18)
        Me.Controls.Add(Me.lbl20)
        Me.Controls.Add(Me.lbl19)
        Me.Controls.Add(Me.rdoCad2021)
        Me.Controls.Add(Me.lbl21)
        Me.Controls.Add(Me.rdoCad2020)
        Me.Controls.Add(Me.rdoCad2019)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.btnChangeMaquina)
        Me.Controls.Add(Me.rdoCad2018)
        Me.Controls.Add(Me.rdoCad2017)
        Me.Controls.Add(Me.rdoCad2016)
        Me.Controls.Add(Me.rdoCad2015)
        Me.Controls.Add(Me.rdoCad2014)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTit)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConfigureCad"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dratevio - Configuração de CAD"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRetirada.ResumeLayout(False)
        Me.pnlRetirada.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents lblTit As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdoCad2014 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCad2015 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCad2016 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents rdo32 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo64 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rdoCad2017 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbl14 As System.Windows.Forms.Label
    Friend WithEvents lbl16 As System.Windows.Forms.Label
    Friend WithEvents lbl15 As System.Windows.Forms.Label
    Friend WithEvents lbl18 As System.Windows.Forms.Label
    Friend WithEvents lbl17 As System.Windows.Forms.Label
    Friend WithEvents rdoCad2018 As System.Windows.Forms.RadioButton
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents pnlRetirada As System.Windows.Forms.Panel
    Friend WithEvents lstVersionCad As System.Windows.Forms.ListBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnClosePn As System.Windows.Forms.Button
    Friend WithEvents btnRet As System.Windows.Forms.Button
    Friend WithEvents btnChangeMaquina As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents rdoCad2019 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCad2020 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl20 As System.Windows.Forms.Label
    Friend WithEvents lbl21 As System.Windows.Forms.Label
    Friend WithEvents rdoCad2021 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl19 As System.Windows.Forms.Label
    Friend WithEvents lbl22 As System.Windows.Forms.Label
    Friend WithEvents rdoCad2023 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl23 As System.Windows.Forms.Label
    Friend WithEvents rdoCad2022 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCad2024 As RadioButton
    Friend WithEvents lbl24 As Label
End Class
