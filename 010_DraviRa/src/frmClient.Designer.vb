Partial Class frmClient
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClient))
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbCliente = New System.Windows.Forms.TabControl()
        Me.tbDados = New System.Windows.Forms.TabPage()
        Me.lblInfoSave = New System.Windows.Forms.LinkLabel()
        Me.btnFindClient = New System.Windows.Forms.Button()
        Me.lblInfoCliente = New System.Windows.Forms.LinkLabel()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.txtDes_Nome = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtID_CLIENTE = New System.Windows.Forms.TextBox()
        Me.txtDES_OBS = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtDES_EMAIL = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtNUM_TELCEL = New System.Windows.Forms.TextBox()
        Me.txtNUM_DDDCEL = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtNUM_TELCOM = New System.Windows.Forms.TextBox()
        Me.txtNUM_DDDCOM = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtNUM_TELRES = New System.Windows.Forms.TextBox()
        Me.txtNUM_DDDRES = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtDES_PAIS = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboDES_ESTADO = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtDES_CIDADE = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDES_BAIRRO = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtNUM_CEP = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDES_COMPL = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDES_NUM = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDES_ENDERECO = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mskDES_CPFCNPJ = New System.Windows.Forms.MaskedTextBox()
        Me.rdoCnpj = New System.Windows.Forms.RadioButton()
        Me.rdoCpf = New System.Windows.Forms.RadioButton()
        Me.cboDes_Sexo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDes_Fantasia = New System.Windows.Forms.TextBox()
        Me.lblFantasia = New System.Windows.Forms.Label()
        Me.lblNOme = New System.Windows.Forms.Label()
        Me.tbHistorico = New System.Windows.Forms.TabPage()
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblQtdDesenho = New System.Windows.Forms.Label()
        Me.lblQtdProjeto = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.grafProj = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.gridProjeto = New System.Windows.Forms.DataGridView()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbAcomp = New System.Windows.Forms.TabPage()
        Me.pnlAcomp = New System.Windows.Forms.Panel()
        Me.txtPrjNomeDwg = New System.Windows.Forms.TextBox()
        Me.txtIdProj_Acomp = New System.Windows.Forms.TextBox()
        Me.lblInfoAcomp = New System.Windows.Forms.LinkLabel()
        Me.chkIdt_Ativo = New System.Windows.Forms.CheckBox()
        Me.txtNum_Horas = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtDes_Resp = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtDt_Acomp = New System.Windows.Forms.MaskedTextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtID_Acomp = New System.Windows.Forms.TextBox()
        Me.txtDes_Acomp = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.btnCancelAcomp = New System.Windows.Forms.Button()
        Me.btnDelAcomp = New System.Windows.Forms.Button()
        Me.btnSaveAcomp = New System.Windows.Forms.Button()
        Me.txtTotalHoras = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.btnNewAcomp = New System.Windows.Forms.Button()
        Me.cboDwgProj = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btnMemorial = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.gridProjAcomp = New System.Windows.Forms.DataGridView()
        Me.cboProjClient = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tbContact = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlFind = New System.Windows.Forms.Panel()
        Me.btnCloseFind = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtInfoClient = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cboClient = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblTitfind = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tbCliente.SuspendLayout()
        Me.tbDados.SuspendLayout()
        Me.tbHistorico.SuspendLayout()
        CType(Me.grafProj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridProjeto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbAcomp.SuspendLayout()
        Me.pnlAcomp.SuspendLayout()
        CType(Me.gridProjAcomp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbContact.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlFind.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(46, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(717, 31)
        Me.Label13.TabIndex = 38
        Me.Label13.Text = resources.GetString("Label13.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(46, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(208, 13)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Dratevio - Softwares para engenharia"
        '
        'tbCliente
        '
        Me.tbCliente.Controls.Add(Me.tbDados)
        Me.tbCliente.Controls.Add(Me.tbHistorico)
        Me.tbCliente.Controls.Add(Me.tbAcomp)
        Me.tbCliente.Controls.Add(Me.tbContact)
        Me.tbCliente.Location = New System.Drawing.Point(49, 57)
        Me.tbCliente.Name = "tbCliente"
        Me.tbCliente.SelectedIndex = 0
        Me.tbCliente.Size = New System.Drawing.Size(710, 474)
        Me.tbCliente.TabIndex = 39
        '
        'tbDados
        '
        Me.tbDados.Controls.Add(Me.lblInfoSave)
        Me.tbDados.Controls.Add(Me.btnFindClient)
        Me.tbDados.Controls.Add(Me.lblInfoCliente)
        Me.tbDados.Controls.Add(Me.btnDelete)
        Me.tbDados.Controls.Add(Me.Label48)
        Me.tbDados.Controls.Add(Me.btnSave)
        Me.tbDados.Controls.Add(Me.btnNew)
        Me.tbDados.Controls.Add(Me.txtDes_Nome)
        Me.tbDados.Controls.Add(Me.Label33)
        Me.tbDados.Controls.Add(Me.txtID_CLIENTE)
        Me.tbDados.Controls.Add(Me.txtDES_OBS)
        Me.tbDados.Controls.Add(Me.Label19)
        Me.tbDados.Controls.Add(Me.txtDES_EMAIL)
        Me.tbDados.Controls.Add(Me.Label18)
        Me.tbDados.Controls.Add(Me.txtNUM_TELCEL)
        Me.tbDados.Controls.Add(Me.txtNUM_DDDCEL)
        Me.tbDados.Controls.Add(Me.Label17)
        Me.tbDados.Controls.Add(Me.txtNUM_TELCOM)
        Me.tbDados.Controls.Add(Me.txtNUM_DDDCOM)
        Me.tbDados.Controls.Add(Me.Label16)
        Me.tbDados.Controls.Add(Me.txtNUM_TELRES)
        Me.tbDados.Controls.Add(Me.txtNUM_DDDRES)
        Me.tbDados.Controls.Add(Me.Label14)
        Me.tbDados.Controls.Add(Me.Label15)
        Me.tbDados.Controls.Add(Me.txtDES_PAIS)
        Me.tbDados.Controls.Add(Me.Label12)
        Me.tbDados.Controls.Add(Me.cboDES_ESTADO)
        Me.tbDados.Controls.Add(Me.Label11)
        Me.tbDados.Controls.Add(Me.txtDES_CIDADE)
        Me.tbDados.Controls.Add(Me.Label10)
        Me.tbDados.Controls.Add(Me.txtDES_BAIRRO)
        Me.tbDados.Controls.Add(Me.Label9)
        Me.tbDados.Controls.Add(Me.txtNUM_CEP)
        Me.tbDados.Controls.Add(Me.Label8)
        Me.tbDados.Controls.Add(Me.txtDES_COMPL)
        Me.tbDados.Controls.Add(Me.Label7)
        Me.tbDados.Controls.Add(Me.txtDES_NUM)
        Me.tbDados.Controls.Add(Me.Label6)
        Me.tbDados.Controls.Add(Me.txtDES_ENDERECO)
        Me.tbDados.Controls.Add(Me.Label5)
        Me.tbDados.Controls.Add(Me.Label4)
        Me.tbDados.Controls.Add(Me.Label3)
        Me.tbDados.Controls.Add(Me.mskDES_CPFCNPJ)
        Me.tbDados.Controls.Add(Me.rdoCnpj)
        Me.tbDados.Controls.Add(Me.rdoCpf)
        Me.tbDados.Controls.Add(Me.cboDes_Sexo)
        Me.tbDados.Controls.Add(Me.Label2)
        Me.tbDados.Controls.Add(Me.txtDes_Fantasia)
        Me.tbDados.Controls.Add(Me.lblFantasia)
        Me.tbDados.Controls.Add(Me.lblNOme)
        Me.tbDados.Location = New System.Drawing.Point(4, 22)
        Me.tbDados.Name = "tbDados"
        Me.tbDados.Padding = New System.Windows.Forms.Padding(3)
        Me.tbDados.Size = New System.Drawing.Size(702, 448)
        Me.tbDados.TabIndex = 0
        Me.tbDados.Text = "Dados gerais..."
        Me.tbDados.UseVisualStyleBackColor = True
        '
        'lblInfoSave
        '
        Me.lblInfoSave.BackColor = System.Drawing.Color.SteelBlue
        Me.lblInfoSave.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lblInfoSave.ForeColor = System.Drawing.Color.White
        Me.lblInfoSave.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblInfoSave.LinkColor = System.Drawing.Color.White
        Me.lblInfoSave.Location = New System.Drawing.Point(8, 412)
        Me.lblInfoSave.Name = "lblInfoSave"
        Me.lblInfoSave.Size = New System.Drawing.Size(686, 31)
        Me.lblInfoSave.TabIndex = 58
        Me.lblInfoSave.TabStop = True
        Me.lblInfoSave.Text = "Não é possível salvar, excluir ou cadastrar novos clientes no formulário de chama" &
    "da de acompanhamentos por questões de integridade de dados..."
        Me.lblInfoSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInfoSave.Visible = False
        '
        'btnFindClient
        '
        Me.btnFindClient.Location = New System.Drawing.Point(337, 416)
        Me.btnFindClient.Name = "btnFindClient"
        Me.btnFindClient.Size = New System.Drawing.Size(103, 23)
        Me.btnFindClient.TabIndex = 44
        Me.btnFindClient.Text = "&Consultar"
        Me.btnFindClient.UseVisualStyleBackColor = True
        '
        'lblInfoCliente
        '
        Me.lblInfoCliente.BackColor = System.Drawing.Color.SteelBlue
        Me.lblInfoCliente.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lblInfoCliente.ForeColor = System.Drawing.Color.White
        Me.lblInfoCliente.LinkColor = System.Drawing.Color.White
        Me.lblInfoCliente.Location = New System.Drawing.Point(8, 388)
        Me.lblInfoCliente.Name = "lblInfoCliente"
        Me.lblInfoCliente.Size = New System.Drawing.Size(314, 18)
        Me.lblInfoCliente.TabIndex = 48
        Me.lblInfoCliente.TabStop = True
        Me.lblInfoCliente.Text = "Cadastrando novo cliente..."
        Me.lblInfoCliente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(228, 416)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(103, 23)
        Me.btnDelete.TabIndex = 43
        Me.btnDelete.Text = "&Excluir"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(8, 364)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(166, 13)
        Me.Label48.TabIndex = 49
        Me.Label48.Text = "Ação que está sendo realizada:"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(117, 416)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(103, 23)
        Me.btnSave.TabIndex = 42
        Me.btnSave.Text = "&Salvar novo"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(8, 416)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(103, 23)
        Me.btnNew.TabIndex = 41
        Me.btnNew.Text = "&Novo"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'txtDes_Nome
        '
        Me.txtDes_Nome.Location = New System.Drawing.Point(97, 26)
        Me.txtDes_Nome.MaxLength = 255
        Me.txtDes_Nome.Name = "txtDes_Nome"
        Me.txtDes_Nome.Size = New System.Drawing.Size(599, 22)
        Me.txtDes_Nome.TabIndex = 6
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(591, 6)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(57, 13)
        Me.Label33.TabIndex = 47
        Me.Label33.Text = "Id cliente:"
        '
        'txtID_CLIENTE
        '
        Me.txtID_CLIENTE.BackColor = System.Drawing.SystemColors.Control
        Me.txtID_CLIENTE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtID_CLIENTE.Location = New System.Drawing.Point(650, 6)
        Me.txtID_CLIENTE.Name = "txtID_CLIENTE"
        Me.txtID_CLIENTE.ReadOnly = True
        Me.txtID_CLIENTE.Size = New System.Drawing.Size(44, 15)
        Me.txtID_CLIENTE.TabIndex = 46
        Me.txtID_CLIENTE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDES_OBS
        '
        Me.txtDES_OBS.Location = New System.Drawing.Point(332, 271)
        Me.txtDES_OBS.MaxLength = 255
        Me.txtDES_OBS.Multiline = True
        Me.txtDES_OBS.Name = "txtDES_OBS"
        Me.txtDES_OBS.Size = New System.Drawing.Size(364, 135)
        Me.txtDES_OBS.TabIndex = 45
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(291, 273)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(31, 13)
        Me.Label19.TabIndex = 44
        Me.Label19.Text = "Obs:"
        '
        'txtDES_EMAIL
        '
        Me.txtDES_EMAIL.Location = New System.Drawing.Point(332, 248)
        Me.txtDES_EMAIL.MaxLength = 255
        Me.txtDES_EMAIL.Name = "txtDES_EMAIL"
        Me.txtDES_EMAIL.Size = New System.Drawing.Size(364, 22)
        Me.txtDES_EMAIL.TabIndex = 43
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(291, 250)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(37, 13)
        Me.Label18.TabIndex = 42
        Me.Label18.Text = "Email:"
        '
        'txtNUM_TELCEL
        '
        Me.txtNUM_TELCEL.Location = New System.Drawing.Point(144, 293)
        Me.txtNUM_TELCEL.MaxLength = 20
        Me.txtNUM_TELCEL.Name = "txtNUM_TELCEL"
        Me.txtNUM_TELCEL.Size = New System.Drawing.Size(129, 22)
        Me.txtNUM_TELCEL.TabIndex = 41
        '
        'txtNUM_DDDCEL
        '
        Me.txtNUM_DDDCEL.Location = New System.Drawing.Point(96, 293)
        Me.txtNUM_DDDCEL.MaxLength = 5
        Me.txtNUM_DDDCEL.Name = "txtNUM_DDDCEL"
        Me.txtNUM_DDDCEL.Size = New System.Drawing.Size(42, 22)
        Me.txtNUM_DDDCEL.TabIndex = 40
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(7, 295)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 13)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "Tel. Celular:"
        '
        'txtNUM_TELCOM
        '
        Me.txtNUM_TELCOM.Location = New System.Drawing.Point(144, 271)
        Me.txtNUM_TELCOM.MaxLength = 20
        Me.txtNUM_TELCOM.Name = "txtNUM_TELCOM"
        Me.txtNUM_TELCOM.Size = New System.Drawing.Size(129, 22)
        Me.txtNUM_TELCOM.TabIndex = 38
        '
        'txtNUM_DDDCOM
        '
        Me.txtNUM_DDDCOM.Location = New System.Drawing.Point(96, 271)
        Me.txtNUM_DDDCOM.MaxLength = 5
        Me.txtNUM_DDDCOM.Name = "txtNUM_DDDCOM"
        Me.txtNUM_DDDCOM.Size = New System.Drawing.Size(42, 22)
        Me.txtNUM_DDDCOM.TabIndex = 37
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(7, 273)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 13)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Tel. Comercial:"
        '
        'txtNUM_TELRES
        '
        Me.txtNUM_TELRES.Location = New System.Drawing.Point(144, 249)
        Me.txtNUM_TELRES.MaxLength = 20
        Me.txtNUM_TELRES.Name = "txtNUM_TELRES"
        Me.txtNUM_TELRES.Size = New System.Drawing.Size(129, 22)
        Me.txtNUM_TELRES.TabIndex = 35
        '
        'txtNUM_DDDRES
        '
        Me.txtNUM_DDDRES.Location = New System.Drawing.Point(96, 249)
        Me.txtNUM_DDDRES.MaxLength = 5
        Me.txtNUM_DDDRES.Name = "txtNUM_DDDRES"
        Me.txtNUM_DDDRES.Size = New System.Drawing.Size(42, 22)
        Me.txtNUM_DDDRES.TabIndex = 34
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(7, 251)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 13)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "Tel. Residencial:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(7, 229)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Contatos:"
        '
        'txtDES_PAIS
        '
        Me.txtDES_PAIS.Location = New System.Drawing.Point(261, 195)
        Me.txtDES_PAIS.Name = "txtDES_PAIS"
        Me.txtDES_PAIS.Size = New System.Drawing.Size(144, 22)
        Me.txtDES_PAIS.TabIndex = 31
        Me.txtDES_PAIS.Text = "Brasil"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(182, 197)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 13)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "País:"
        '
        'cboDES_ESTADO
        '
        Me.cboDES_ESTADO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDES_ESTADO.FormattingEnabled = True
        Me.cboDES_ESTADO.Items.AddRange(New Object() {"AC", "AL", "AP", "AM", "BA", "CE", "DF", "ES", "GO", "MA", "MT", "MS", "MG", "PA", "PB", "PR", "PE", "PI", "RJ", "RN", "RS", "RO", "RR", "SC", "SP", "SE", "TO"})
        Me.cboDES_ESTADO.Location = New System.Drawing.Point(97, 196)
        Me.cboDES_ESTADO.Name = "cboDES_ESTADO"
        Me.cboDES_ESTADO.Size = New System.Drawing.Size(74, 21)
        Me.cboDES_ESTADO.TabIndex = 29
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(8, 199)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(45, 13)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Estado:"
        '
        'txtDES_CIDADE
        '
        Me.txtDES_CIDADE.Location = New System.Drawing.Point(460, 173)
        Me.txtDES_CIDADE.MaxLength = 255
        Me.txtDES_CIDADE.Name = "txtDES_CIDADE"
        Me.txtDES_CIDADE.Size = New System.Drawing.Size(236, 22)
        Me.txtDES_CIDADE.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(412, 175)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Cidade:"
        '
        'txtDES_BAIRRO
        '
        Me.txtDES_BAIRRO.Location = New System.Drawing.Point(261, 173)
        Me.txtDES_BAIRRO.MaxLength = 255
        Me.txtDES_BAIRRO.Name = "txtDES_BAIRRO"
        Me.txtDES_BAIRRO.Size = New System.Drawing.Size(144, 22)
        Me.txtDES_BAIRRO.TabIndex = 25
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(182, 175)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Bairro:"
        '
        'txtNUM_CEP
        '
        Me.txtNUM_CEP.Location = New System.Drawing.Point(97, 174)
        Me.txtNUM_CEP.MaxLength = 255
        Me.txtNUM_CEP.Name = "txtNUM_CEP"
        Me.txtNUM_CEP.Size = New System.Drawing.Size(74, 22)
        Me.txtNUM_CEP.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 176)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "CEP:"
        '
        'txtDES_COMPL
        '
        Me.txtDES_COMPL.Location = New System.Drawing.Point(261, 151)
        Me.txtDES_COMPL.MaxLength = 255
        Me.txtDES_COMPL.Name = "txtDES_COMPL"
        Me.txtDES_COMPL.Size = New System.Drawing.Size(435, 22)
        Me.txtDES_COMPL.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(182, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Complemento:"
        '
        'txtDES_NUM
        '
        Me.txtDES_NUM.Location = New System.Drawing.Point(97, 151)
        Me.txtDES_NUM.MaxLength = 30
        Me.txtDES_NUM.Name = "txtDES_NUM"
        Me.txtDES_NUM.Size = New System.Drawing.Size(74, 22)
        Me.txtDES_NUM.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(7, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Número:"
        '
        'txtDES_ENDERECO
        '
        Me.txtDES_ENDERECO.Location = New System.Drawing.Point(97, 128)
        Me.txtDES_ENDERECO.MaxLength = 255
        Me.txtDES_ENDERECO.Name = "txtDES_ENDERECO"
        Me.txtDES_ENDERECO.Size = New System.Drawing.Size(599, 22)
        Me.txtDES_ENDERECO.TabIndex = 17
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Logradouro:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Dados pessoais:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Endereço:"
        '
        'mskDES_CPFCNPJ
        '
        Me.mskDES_CPFCNPJ.Location = New System.Drawing.Point(302, 72)
        Me.mskDES_CPFCNPJ.Mask = "999.999.999-99"
        Me.mskDES_CPFCNPJ.Name = "mskDES_CPFCNPJ"
        Me.mskDES_CPFCNPJ.Size = New System.Drawing.Size(148, 22)
        Me.mskDES_CPFCNPJ.TabIndex = 13
        '
        'rdoCnpj
        '
        Me.rdoCnpj.AutoSize = True
        Me.rdoCnpj.Location = New System.Drawing.Point(244, 73)
        Me.rdoCnpj.Name = "rdoCnpj"
        Me.rdoCnpj.Size = New System.Drawing.Size(50, 17)
        Me.rdoCnpj.TabIndex = 12
        Me.rdoCnpj.Text = "CNPJ"
        Me.rdoCnpj.UseVisualStyleBackColor = True
        '
        'rdoCpf
        '
        Me.rdoCpf.AutoSize = True
        Me.rdoCpf.Checked = True
        Me.rdoCpf.Location = New System.Drawing.Point(193, 73)
        Me.rdoCpf.Name = "rdoCpf"
        Me.rdoCpf.Size = New System.Drawing.Size(44, 17)
        Me.rdoCpf.TabIndex = 11
        Me.rdoCpf.TabStop = True
        Me.rdoCpf.Text = "CPF"
        Me.rdoCpf.UseVisualStyleBackColor = True
        '
        'cboDes_Sexo
        '
        Me.cboDes_Sexo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDes_Sexo.FormattingEnabled = True
        Me.cboDes_Sexo.Items.AddRange(New Object() {"MASC", "FEM"})
        Me.cboDes_Sexo.Location = New System.Drawing.Point(97, 72)
        Me.cboDes_Sexo.Name = "cboDes_Sexo"
        Me.cboDes_Sexo.Size = New System.Drawing.Size(74, 21)
        Me.cboDes_Sexo.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Sexo:"
        '
        'txtDes_Fantasia
        '
        Me.txtDes_Fantasia.Location = New System.Drawing.Point(97, 49)
        Me.txtDes_Fantasia.MaxLength = 255
        Me.txtDes_Fantasia.Name = "txtDes_Fantasia"
        Me.txtDes_Fantasia.Size = New System.Drawing.Size(599, 22)
        Me.txtDes_Fantasia.TabIndex = 8
        '
        'lblFantasia
        '
        Me.lblFantasia.AutoSize = True
        Me.lblFantasia.ForeColor = System.Drawing.Color.Black
        Me.lblFantasia.Location = New System.Drawing.Point(8, 51)
        Me.lblFantasia.Name = "lblFantasia"
        Me.lblFantasia.Size = New System.Drawing.Size(86, 13)
        Me.lblFantasia.TabIndex = 7
        Me.lblFantasia.Text = "Nome Fantasia:"
        '
        'lblNOme
        '
        Me.lblNOme.AutoSize = True
        Me.lblNOme.ForeColor = System.Drawing.Color.Black
        Me.lblNOme.Location = New System.Drawing.Point(8, 28)
        Me.lblNOme.Name = "lblNOme"
        Me.lblNOme.Size = New System.Drawing.Size(73, 13)
        Me.lblNOme.TabIndex = 5
        Me.lblNOme.Text = "Razão social:"
        '
        'tbHistorico
        '
        Me.tbHistorico.Controls.Add(Me.lblCliente)
        Me.tbHistorico.Controls.Add(Me.Label39)
        Me.tbHistorico.Controls.Add(Me.lblQtdDesenho)
        Me.tbHistorico.Controls.Add(Me.lblQtdProjeto)
        Me.tbHistorico.Controls.Add(Me.Label35)
        Me.tbHistorico.Controls.Add(Me.Label34)
        Me.tbHistorico.Controls.Add(Me.Label21)
        Me.tbHistorico.Controls.Add(Me.grafProj)
        Me.tbHistorico.Controls.Add(Me.gridProjeto)
        Me.tbHistorico.Controls.Add(Me.Label20)
        Me.tbHistorico.Location = New System.Drawing.Point(4, 22)
        Me.tbHistorico.Name = "tbHistorico"
        Me.tbHistorico.Padding = New System.Windows.Forms.Padding(3)
        Me.tbHistorico.Size = New System.Drawing.Size(702, 448)
        Me.tbHistorico.TabIndex = 1
        Me.tbHistorico.Text = "Histórico de projetos..."
        Me.tbHistorico.UseVisualStyleBackColor = True
        '
        'lblCliente
        '
        Me.lblCliente.ForeColor = System.Drawing.Color.Navy
        Me.lblCliente.Location = New System.Drawing.Point(99, 389)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(145, 13)
        Me.lblCliente.TabIndex = 48
        Me.lblCliente.Text = "-"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(6, 389)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(49, 13)
        Me.Label39.TabIndex = 47
        Me.Label39.Text = "Cliente: "
        '
        'lblQtdDesenho
        '
        Me.lblQtdDesenho.AutoSize = True
        Me.lblQtdDesenho.ForeColor = System.Drawing.Color.Navy
        Me.lblQtdDesenho.Location = New System.Drawing.Point(99, 425)
        Me.lblQtdDesenho.Name = "lblQtdDesenho"
        Me.lblQtdDesenho.Size = New System.Drawing.Size(11, 13)
        Me.lblQtdDesenho.TabIndex = 46
        Me.lblQtdDesenho.Text = "-"
        '
        'lblQtdProjeto
        '
        Me.lblQtdProjeto.AutoSize = True
        Me.lblQtdProjeto.ForeColor = System.Drawing.Color.Navy
        Me.lblQtdProjeto.Location = New System.Drawing.Point(99, 407)
        Me.lblQtdProjeto.Name = "lblQtdProjeto"
        Me.lblQtdProjeto.Size = New System.Drawing.Size(11, 13)
        Me.lblQtdProjeto.TabIndex = 45
        Me.lblQtdProjeto.Text = "-"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(6, 425)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(89, 13)
        Me.Label35.TabIndex = 44
        Me.Label35.Text = "Qtd. desenhos: "
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(6, 407)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(82, 13)
        Me.Label34.TabIndex = 43
        Me.Label34.Text = "Qtd. projetos: "
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(6, 370)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(690, 15)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Selecione abaixo o tipo de intervalo desejado a ser visualizado no gráfico..."
        '
        'grafProj
        '
        ChartArea1.Name = "ChartArea1"
        Me.grafProj.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.grafProj.Legends.Add(Legend1)
        Me.grafProj.Location = New System.Drawing.Point(239, 391)
        Me.grafProj.Name = "grafProj"
        Me.grafProj.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Excel
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.grafProj.Series.Add(Series1)
        Me.grafProj.Size = New System.Drawing.Size(457, 15)
        Me.grafProj.TabIndex = 41
        Me.grafProj.Text = "Chart1"
        Me.grafProj.Visible = False
        '
        'gridProjeto
        '
        Me.gridProjeto.AllowUserToAddRows = False
        Me.gridProjeto.AllowUserToDeleteRows = False
        Me.gridProjeto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridProjeto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridProjeto.Location = New System.Drawing.Point(9, 39)
        Me.gridProjeto.Name = "gridProjeto"
        Me.gridProjeto.ReadOnly = True
        Me.gridProjeto.Size = New System.Drawing.Size(687, 328)
        Me.gridProjeto.TabIndex = 40
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(6, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(690, 31)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "A lista abaixo tem o histórico de todos os projetos que foram relacionados com o " &
    "cliente em questão.  É possível também visualizar uma estatística relacionadas a" &
    "os projetos já executados..."
        '
        'tbAcomp
        '
        Me.tbAcomp.Controls.Add(Me.pnlAcomp)
        Me.tbAcomp.Controls.Add(Me.txtTotalHoras)
        Me.tbAcomp.Controls.Add(Me.Label49)
        Me.tbAcomp.Controls.Add(Me.btnNewAcomp)
        Me.tbAcomp.Controls.Add(Me.cboDwgProj)
        Me.tbAcomp.Controls.Add(Me.Label36)
        Me.tbAcomp.Controls.Add(Me.btnMemorial)
        Me.tbAcomp.Controls.Add(Me.Label24)
        Me.tbAcomp.Controls.Add(Me.gridProjAcomp)
        Me.tbAcomp.Controls.Add(Me.cboProjClient)
        Me.tbAcomp.Controls.Add(Me.Label23)
        Me.tbAcomp.Controls.Add(Me.Label22)
        Me.tbAcomp.Location = New System.Drawing.Point(4, 22)
        Me.tbAcomp.Name = "tbAcomp"
        Me.tbAcomp.Size = New System.Drawing.Size(702, 448)
        Me.tbAcomp.TabIndex = 2
        Me.tbAcomp.Text = "Acompanhamento de Alterações e Solicitações..."
        Me.tbAcomp.UseVisualStyleBackColor = True
        '
        'pnlAcomp
        '
        Me.pnlAcomp.BackColor = System.Drawing.Color.White
        Me.pnlAcomp.Controls.Add(Me.txtPrjNomeDwg)
        Me.pnlAcomp.Controls.Add(Me.txtIdProj_Acomp)
        Me.pnlAcomp.Controls.Add(Me.lblInfoAcomp)
        Me.pnlAcomp.Controls.Add(Me.chkIdt_Ativo)
        Me.pnlAcomp.Controls.Add(Me.txtNum_Horas)
        Me.pnlAcomp.Controls.Add(Me.Label43)
        Me.pnlAcomp.Controls.Add(Me.txtDes_Resp)
        Me.pnlAcomp.Controls.Add(Me.Label42)
        Me.pnlAcomp.Controls.Add(Me.txtDt_Acomp)
        Me.pnlAcomp.Controls.Add(Me.Label41)
        Me.pnlAcomp.Controls.Add(Me.Label40)
        Me.pnlAcomp.Controls.Add(Me.txtID_Acomp)
        Me.pnlAcomp.Controls.Add(Me.txtDes_Acomp)
        Me.pnlAcomp.Controls.Add(Me.Label38)
        Me.pnlAcomp.Controls.Add(Me.Label37)
        Me.pnlAcomp.Controls.Add(Me.btnCancelAcomp)
        Me.pnlAcomp.Controls.Add(Me.btnDelAcomp)
        Me.pnlAcomp.Controls.Add(Me.btnSaveAcomp)
        Me.pnlAcomp.Location = New System.Drawing.Point(5, 81)
        Me.pnlAcomp.Name = "pnlAcomp"
        Me.pnlAcomp.Size = New System.Drawing.Size(689, 367)
        Me.pnlAcomp.TabIndex = 57
        Me.pnlAcomp.Visible = False
        '
        'txtPrjNomeDwg
        '
        Me.txtPrjNomeDwg.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtPrjNomeDwg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrjNomeDwg.Location = New System.Drawing.Point(11, 102)
        Me.txtPrjNomeDwg.Name = "txtPrjNomeDwg"
        Me.txtPrjNomeDwg.ReadOnly = True
        Me.txtPrjNomeDwg.Size = New System.Drawing.Size(44, 15)
        Me.txtPrjNomeDwg.TabIndex = 59
        Me.txtPrjNomeDwg.TabStop = False
        Me.txtPrjNomeDwg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPrjNomeDwg.Visible = False
        '
        'txtIdProj_Acomp
        '
        Me.txtIdProj_Acomp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtIdProj_Acomp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtIdProj_Acomp.Location = New System.Drawing.Point(12, 83)
        Me.txtIdProj_Acomp.Name = "txtIdProj_Acomp"
        Me.txtIdProj_Acomp.ReadOnly = True
        Me.txtIdProj_Acomp.Size = New System.Drawing.Size(44, 15)
        Me.txtIdProj_Acomp.TabIndex = 58
        Me.txtIdProj_Acomp.TabStop = False
        Me.txtIdProj_Acomp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtIdProj_Acomp.Visible = False
        '
        'lblInfoAcomp
        '
        Me.lblInfoAcomp.BackColor = System.Drawing.Color.SteelBlue
        Me.lblInfoAcomp.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lblInfoAcomp.ForeColor = System.Drawing.Color.White
        Me.lblInfoAcomp.LinkColor = System.Drawing.Color.White
        Me.lblInfoAcomp.Location = New System.Drawing.Point(9, 336)
        Me.lblInfoAcomp.Name = "lblInfoAcomp"
        Me.lblInfoAcomp.Size = New System.Drawing.Size(265, 18)
        Me.lblInfoAcomp.TabIndex = 57
        Me.lblInfoAcomp.TabStop = True
        Me.lblInfoAcomp.Text = "CADASTRANDO NOVO ACOMPANHAMENTO..."
        Me.lblInfoAcomp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkIdt_Ativo
        '
        Me.chkIdt_Ativo.AutoSize = True
        Me.chkIdt_Ativo.Checked = True
        Me.chkIdt_Ativo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIdt_Ativo.Location = New System.Drawing.Point(360, 301)
        Me.chkIdt_Ativo.Name = "chkIdt_Ativo"
        Me.chkIdt_Ativo.Size = New System.Drawing.Size(310, 17)
        Me.chkIdt_Ativo.TabIndex = 53
        Me.chkIdt_Ativo.Text = "Considerar registro no memorial do projeto (Imprimir...)"
        Me.chkIdt_Ativo.UseVisualStyleBackColor = True
        '
        'txtNum_Horas
        '
        Me.txtNum_Horas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNum_Horas.Location = New System.Drawing.Point(97, 301)
        Me.txtNum_Horas.MaxLength = 7
        Me.txtNum_Horas.Multiline = True
        Me.txtNum_Horas.Name = "txtNum_Horas"
        Me.txtNum_Horas.Size = New System.Drawing.Size(78, 19)
        Me.txtNum_Horas.TabIndex = 52
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(9, 302)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(76, 13)
        Me.Label43.TabIndex = 56
        Me.Label43.Text = "Horas gastas:"
        '
        'txtDes_Resp
        '
        Me.txtDes_Resp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDes_Resp.Location = New System.Drawing.Point(269, 277)
        Me.txtDes_Resp.MaxLength = 255
        Me.txtDes_Resp.Multiline = True
        Me.txtDes_Resp.Name = "txtDes_Resp"
        Me.txtDes_Resp.Size = New System.Drawing.Size(403, 19)
        Me.txtDes_Resp.TabIndex = 51
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(191, 280)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(74, 13)
        Me.Label42.TabIndex = 54
        Me.Label42.Text = "Responsável:"
        '
        'txtDt_Acomp
        '
        Me.txtDt_Acomp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDt_Acomp.Location = New System.Drawing.Point(97, 277)
        Me.txtDt_Acomp.Mask = "99/99/9999"
        Me.txtDt_Acomp.Name = "txtDt_Acomp"
        Me.txtDt_Acomp.Size = New System.Drawing.Size(78, 22)
        Me.txtDt_Acomp.TabIndex = 50
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(9, 278)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(34, 13)
        Me.Label41.TabIndex = 52
        Me.Label41.Text = "Data:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(513, 10)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(116, 13)
        Me.Label40.TabIndex = 51
        Me.Label40.Text = "Id acompanhamento:"
        '
        'txtID_Acomp
        '
        Me.txtID_Acomp.BackColor = System.Drawing.Color.White
        Me.txtID_Acomp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtID_Acomp.Location = New System.Drawing.Point(628, 11)
        Me.txtID_Acomp.Name = "txtID_Acomp"
        Me.txtID_Acomp.ReadOnly = True
        Me.txtID_Acomp.Size = New System.Drawing.Size(44, 15)
        Me.txtID_Acomp.TabIndex = 50
        Me.txtID_Acomp.TabStop = False
        Me.txtID_Acomp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDes_Acomp
        '
        Me.txtDes_Acomp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDes_Acomp.Location = New System.Drawing.Point(97, 30)
        Me.txtDes_Acomp.MaxLength = 3000
        Me.txtDes_Acomp.Multiline = True
        Me.txtDes_Acomp.Name = "txtDes_Acomp"
        Me.txtDes_Acomp.Size = New System.Drawing.Size(575, 241)
        Me.txtDes_Acomp.TabIndex = 49
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(8, 31)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(59, 13)
        Me.Label38.TabIndex = 48
        Me.Label38.Text = "Descrição:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(9, 8)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(322, 13)
        Me.Label37.TabIndex = 47
        Me.Label37.Text = "Informe os campos abaixo para salvar os dados do registro..."
        '
        'btnCancelAcomp
        '
        Me.btnCancelAcomp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCancelAcomp.Location = New System.Drawing.Point(597, 333)
        Me.btnCancelAcomp.Name = "btnCancelAcomp"
        Me.btnCancelAcomp.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelAcomp.TabIndex = 56
        Me.btnCancelAcomp.Text = "&Cancelar"
        Me.btnCancelAcomp.UseVisualStyleBackColor = False
        '
        'btnDelAcomp
        '
        Me.btnDelAcomp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDelAcomp.Location = New System.Drawing.Point(450, 333)
        Me.btnDelAcomp.Name = "btnDelAcomp"
        Me.btnDelAcomp.Size = New System.Drawing.Size(141, 23)
        Me.btnDelAcomp.TabIndex = 55
        Me.btnDelAcomp.Text = "&Excluir registro..."
        Me.btnDelAcomp.UseVisualStyleBackColor = False
        '
        'btnSaveAcomp
        '
        Me.btnSaveAcomp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSaveAcomp.Location = New System.Drawing.Point(295, 333)
        Me.btnSaveAcomp.Name = "btnSaveAcomp"
        Me.btnSaveAcomp.Size = New System.Drawing.Size(149, 23)
        Me.btnSaveAcomp.TabIndex = 54
        Me.btnSaveAcomp.Text = "&Salvar novo registro..."
        Me.btnSaveAcomp.UseVisualStyleBackColor = False
        '
        'txtTotalHoras
        '
        Me.txtTotalHoras.BackColor = System.Drawing.Color.White
        Me.txtTotalHoras.Location = New System.Drawing.Point(112, 405)
        Me.txtTotalHoras.MaxLength = 7
        Me.txtTotalHoras.Multiline = True
        Me.txtTotalHoras.Name = "txtTotalHoras"
        Me.txtTotalHoras.ReadOnly = True
        Me.txtTotalHoras.Size = New System.Drawing.Size(90, 19)
        Me.txtTotalHoras.TabIndex = 58
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(4, 406)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(103, 13)
        Me.Label49.TabIndex = 59
        Me.Label49.Text = "Total horas gastas:"
        '
        'btnNewAcomp
        '
        Me.btnNewAcomp.Location = New System.Drawing.Point(476, 52)
        Me.btnNewAcomp.Name = "btnNewAcomp"
        Me.btnNewAcomp.Size = New System.Drawing.Size(218, 23)
        Me.btnNewAcomp.TabIndex = 56
        Me.btnNewAcomp.Text = "Gerenciar &acompanhamentos"
        Me.btnNewAcomp.UseVisualStyleBackColor = True
        '
        'cboDwgProj
        '
        Me.cboDwgProj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDwgProj.FormattingEnabled = True
        Me.cboDwgProj.Items.AddRange(New Object() {"MASC", "FEM"})
        Me.cboDwgProj.Location = New System.Drawing.Point(289, 54)
        Me.cboDwgProj.Name = "cboDwgProj"
        Me.cboDwgProj.Size = New System.Drawing.Size(161, 21)
        Me.cboDwgProj.TabIndex = 55
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(229, 57)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(56, 13)
        Me.Label36.TabIndex = 54
        Me.Label36.Text = "Desenho:"
        '
        'btnMemorial
        '
        Me.btnMemorial.Location = New System.Drawing.Point(441, 418)
        Me.btnMemorial.Name = "btnMemorial"
        Me.btnMemorial.Size = New System.Drawing.Size(253, 23)
        Me.btnMemorial.TabIndex = 53
        Me.btnMemorial.Text = "&Gerar memorial de acompanhamento..."
        Me.btnMemorial.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DarkRed
        Me.Label24.Location = New System.Drawing.Point(4, 429)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(350, 13)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "Para editar ou excluir um registro, dê 2 cliques na linha desejada..."
        '
        'gridProjAcomp
        '
        Me.gridProjAcomp.AllowUserToAddRows = False
        Me.gridProjAcomp.AllowUserToDeleteRows = False
        Me.gridProjAcomp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridProjAcomp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridProjAcomp.Location = New System.Drawing.Point(6, 81)
        Me.gridProjAcomp.Name = "gridProjAcomp"
        Me.gridProjAcomp.ReadOnly = True
        Me.gridProjAcomp.Size = New System.Drawing.Size(688, 318)
        Me.gridProjAcomp.TabIndex = 43
        '
        'cboProjClient
        '
        Me.cboProjClient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProjClient.FormattingEnabled = True
        Me.cboProjClient.Items.AddRange(New Object() {"MASC", "FEM"})
        Me.cboProjClient.Location = New System.Drawing.Point(53, 54)
        Me.cboProjClient.Name = "cboProjClient"
        Me.cboProjClient.Size = New System.Drawing.Size(161, 21)
        Me.cboProjClient.TabIndex = 42
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(4, 57)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(47, 13)
        Me.Label23.TabIndex = 41
        Me.Label23.Text = "Projeto:"
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(4, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(693, 45)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = resources.GetString("Label22.Text")
        '
        'tbContact
        '
        Me.tbContact.Controls.Add(Me.Panel1)
        Me.tbContact.Controls.Add(Me.GroupBox1)
        Me.tbContact.Controls.Add(Me.Button2)
        Me.tbContact.Controls.Add(Me.TextBox17)
        Me.tbContact.Controls.Add(Me.Label29)
        Me.tbContact.Controls.Add(Me.TextBox16)
        Me.tbContact.Controls.Add(Me.Label28)
        Me.tbContact.Controls.Add(Me.ComboBox3)
        Me.tbContact.Controls.Add(Me.Label27)
        Me.tbContact.Controls.Add(Me.TextBox15)
        Me.tbContact.Controls.Add(Me.Label26)
        Me.tbContact.Controls.Add(Me.Label25)
        Me.tbContact.Location = New System.Drawing.Point(4, 22)
        Me.tbContact.Name = "tbContact"
        Me.tbContact.Size = New System.Drawing.Size(702, 448)
        Me.tbContact.TabIndex = 3
        Me.tbContact.Text = "Informações gerais..."
        Me.tbContact.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SlateGray
        Me.Panel1.Controls.Add(Me.Label45)
        Me.Panel1.Controls.Add(Me.Label44)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(690, 434)
        Me.Panel1.TabIndex = 54
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.White
        Me.Label45.Location = New System.Drawing.Point(6, 10)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(253, 13)
        Me.Label45.TabIndex = 41
        Me.Label45.Text = "Customização de ferramentas - Dratevio Brasil"
        '
        'Label44
        '
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(3, 81)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(681, 70)
        Me.Label44.TabIndex = 40
        Me.Label44.Text = "Acesse www.softwarehouse.example (Chat)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "comercial@softwarehouse.example - Comercial" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "suporte@softwarehouse.ex" &
    "ample- Suporte Técnico" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ou através do telefone (000) 0000-0000"
        '
        'Label30
        '
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(6, 31)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(681, 44)
        Me.Label30.TabIndex = 39
        Me.Label30.Text = resources.GetString("Label30.Text")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Location = New System.Drawing.Point(117, 254)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(578, 54)
        Me.GroupBox1.TabIndex = 53
        Me.GroupBox1.TabStop = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(183, 18)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(253, 23)
        Me.Button4.TabIndex = 52
        Me.Button4.Text = "Consultar histórico de emails enviados..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(10, 18)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(157, 23)
        Me.Button3.TabIndex = 51
        Me.Button3.Text = "Enviar E-&Mail"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(538, 211)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(157, 23)
        Me.Button2.TabIndex = 50
        Me.Button2.Text = "S&elecionar anexos"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(117, 186)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(578, 22)
        Me.TextBox17.TabIndex = 49
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(6, 189)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(47, 13)
        Me.Label29.TabIndex = 48
        Me.Label29.Text = "Anexos:"
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(117, 83)
        Me.TextBox16.Multiline = True
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(578, 101)
        Me.TextBox16.TabIndex = 47
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(6, 84)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(72, 13)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "Corpo email:"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"MASC", "FEM"})
        Me.ComboBox3.Location = New System.Drawing.Point(117, 38)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(578, 21)
        Me.ComboBox3.TabIndex = 45
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(6, 41)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(102, 13)
        Me.Label27.TabIndex = 44
        Me.Label27.Text = "Email destinatário:"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(117, 61)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(578, 22)
        Me.TextBox15.TabIndex = 43
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(6, 63)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 13)
        Me.Label26.TabIndex = 42
        Me.Label26.Text = "Título email:"
        '
        'Label25
        '
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(6, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(689, 29)
        Me.Label25.TabIndex = 41
        Me.Label25.Text = "Envie emails para o cliente informando sobre alterações de projeto, de cronograma" &
    " e tenha registrado sempre todas as informações que foram enviadas para o mesmo" &
    "..."
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(647, 538)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(112, 23)
        Me.btnClose.TabIndex = 40
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'pnlFind
        '
        Me.pnlFind.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlFind.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFind.Controls.Add(Me.btnCloseFind)
        Me.pnlFind.Controls.Add(Me.btnSelect)
        Me.pnlFind.Controls.Add(Me.Label46)
        Me.pnlFind.Controls.Add(Me.txtInfoClient)
        Me.pnlFind.Controls.Add(Me.Label32)
        Me.pnlFind.Controls.Add(Me.cboClient)
        Me.pnlFind.Controls.Add(Me.Label31)
        Me.pnlFind.Controls.Add(Me.lblTitfind)
        Me.pnlFind.Controls.Add(Me.Label47)
        Me.pnlFind.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlFind.Location = New System.Drawing.Point(49, 77)
        Me.pnlFind.Name = "pnlFind"
        Me.pnlFind.Size = New System.Drawing.Size(710, 455)
        Me.pnlFind.TabIndex = 45
        Me.pnlFind.Visible = False
        '
        'btnCloseFind
        '
        Me.btnCloseFind.BackColor = System.Drawing.SystemColors.Control
        Me.btnCloseFind.Location = New System.Drawing.Point(581, 418)
        Me.btnCloseFind.Name = "btnCloseFind"
        Me.btnCloseFind.Size = New System.Drawing.Size(116, 23)
        Me.btnCloseFind.TabIndex = 41
        Me.btnCloseFind.Text = "&Fechar consulta"
        Me.btnCloseFind.UseVisualStyleBackColor = False
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelect.Location = New System.Drawing.Point(440, 418)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(134, 23)
        Me.btnSelect.TabIndex = 42
        Me.btnSelect.Text = "&Selecionar cliente"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.White
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(6, 425)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(185, 13)
        Me.Label46.TabIndex = 43
        Me.Label46.Text = "Consulta de clientes cadastrados..."
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtInfoClient
        '
        Me.txtInfoClient.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtInfoClient.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInfoClient.Location = New System.Drawing.Point(121, 53)
        Me.txtInfoClient.Multiline = True
        Me.txtInfoClient.Name = "txtInfoClient"
        Me.txtInfoClient.Size = New System.Drawing.Size(578, 309)
        Me.txtInfoClient.TabIndex = 21
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(5, 50)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(76, 13)
        Me.Label32.TabIndex = 20
        Me.Label32.Text = "Informações: "
        '
        'cboClient
        '
        Me.cboClient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboClient.FormattingEnabled = True
        Me.cboClient.Items.AddRange(New Object() {"MASC", "FEM"})
        Me.cboClient.Location = New System.Drawing.Point(121, 26)
        Me.cboClient.Name = "cboClient"
        Me.cboClient.Size = New System.Drawing.Size(578, 21)
        Me.cboClient.TabIndex = 19
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(5, 29)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(110, 13)
        Me.Label31.TabIndex = 18
        Me.Label31.Text = "Razão social/Nome: "
        '
        'lblTitfind
        '
        Me.lblTitfind.AutoSize = True
        Me.lblTitfind.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitfind.ForeColor = System.Drawing.Color.Black
        Me.lblTitfind.Location = New System.Drawing.Point(5, 6)
        Me.lblTitfind.Name = "lblTitfind"
        Me.lblTitfind.Size = New System.Drawing.Size(495, 13)
        Me.lblTitfind.TabIndex = 17
        Me.lblTitfind.Text = "Consulta de clientes cadastrados. Informe abaixo o nome do cliente e clique em ""S" &
    "elecionar""..."
        '
        'Label47
        '
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(3, 379)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(699, 33)
        Me.Label47.TabIndex = 44
        Me.Label47.Text = resources.GetString("Label47.Text")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 37
        Me.PictureBox1.TabStop = False
        '
        'frmClient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(768, 566)
        Me.Controls.Add(Me.pnlFind)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.tbCliente)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmClient"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro e manutenção de clientes..."
        Me.tbCliente.ResumeLayout(False)
        Me.tbDados.ResumeLayout(False)
        Me.tbDados.PerformLayout()
        Me.tbHistorico.ResumeLayout(False)
        Me.tbHistorico.PerformLayout()
        CType(Me.grafProj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridProjeto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbAcomp.ResumeLayout(False)
        Me.tbAcomp.PerformLayout()
        Me.pnlAcomp.ResumeLayout(False)
        Me.pnlAcomp.PerformLayout()
        CType(Me.gridProjAcomp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbContact.ResumeLayout(False)
        Me.tbContact.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.pnlFind.ResumeLayout(False)
        Me.pnlFind.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
