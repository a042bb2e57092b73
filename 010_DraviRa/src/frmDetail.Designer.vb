Partial Class frmDetail
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDetail))
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnComposicao = New System.Windows.Forms.Button()
        Me.cboGrupo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboClasse = New System.Windows.Forms.ComboBox()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSelectObj = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.gridDetail = New System.Windows.Forms.DataGridView()
        Me.lblInfo2 = New System.Windows.Forms.Label()
        Me.lblInfo1 = New System.Windows.Forms.Label()
        Me.pnlComp = New System.Windows.Forms.Panel()
        Me.btnHelp2 = New System.Windows.Forms.Button()
        Me.chkTemp = New System.Windows.Forms.CheckBox()
        Me.chkInc = New System.Windows.Forms.CheckBox()
        Me.btnInsertInsumo = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCodEle = New System.Windows.Forms.TextBox()
        Me.txtDetalhe = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnCloseComp = New System.Windows.Forms.Button()
        Me.gridInsumo = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboComp = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rdoObj = New System.Windows.Forms.RadioButton()
        Me.rdoTub = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtQtd = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnHelp_FRMDETAIL004 = New System.Windows.Forms.Button()
        Me.btnHelp_FRMDETAIL003 = New System.Windows.Forms.Button()
        Me.btnHelp_FRMDETAIL002 = New System.Windows.Forms.Button()
        Me.btnHelp_FRMDETAIL001 = New System.Windows.Forms.Button()
        Me.chkSelAll = New System.Windows.Forms.CheckBox()
        Me.pnlTub = New System.Windows.Forms.Panel()
        Me.rdoTypeTubTrecho = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.rdoTypeTubFull = New System.Windows.Forms.RadioButton()
        Me.lblinfover = New System.Windows.Forms.Label()
        Me.txtQtdvertical = New System.Windows.Forms.TextBox()
        Me.lblVert = New System.Windows.Forms.Label()
        Me.lblinfohor = New System.Windows.Forms.Label()
        Me.txtQtdHorizontal = New System.Windows.Forms.TextBox()
        Me.lblHor = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkMultiplo = New System.Windows.Forms.CheckBox()
        Me.picDetail = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.txtDwgPath = New System.Windows.Forms.TextBox()
        Me.txtDescRes = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnCloseCad = New System.Windows.Forms.Button()
        Me.btnDeleteDetail = New System.Windows.Forms.Button()
        Me.btnSaveDetail = New System.Windows.Forms.Button()
        Me.btnNewDetail = New System.Windows.Forms.Button()
        Me.btnSelectDwg = New System.Windows.Forms.Button()
        Me.PicDetailCad = New System.Windows.Forms.PictureBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtCodEleSel = New System.Windows.Forms.TextBox()
        Me.lblinfoDetail = New System.Windows.Forms.Label()
        Me.lblClasse = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblGrupo = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtDescricaoDet = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnGDetail = New System.Windows.Forms.Button()
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog()
        CType(Me.gridDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlComp.SuspendLayout()
        CType(Me.gridInsumo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.pnlTub.SuspendLayout()
        CType(Me.picDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDetail.SuspendLayout()
        CType(Me.PicDetailCad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(764, 607)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(81, 26)
        Me.btnClose.TabIndex = 18
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnComposicao
        '
        Me.btnComposicao.Location = New System.Drawing.Point(600, 81)
        Me.btnComposicao.Name = "btnComposicao"
        Me.btnComposicao.Size = New System.Drawing.Size(245, 26)
        Me.btnComposicao.TabIndex = 2
        Me.btnComposicao.Text = "&Composições e Insumos"
        Me.btnComposicao.UseVisualStyleBackColor = True
        '
        'cboGrupo
        '
        Me.cboGrupo.FormattingEnabled = True
        Me.cboGrupo.Location = New System.Drawing.Point(67, 55)
        Me.cboGrupo.Name = "cboGrupo"
        Me.cboGrupo.Size = New System.Drawing.Size(312, 21)
        Me.cboGrupo.TabIndex = 103
        Me.cboGrupo.TabStop = False
        Me.cboGrupo.Text = "DETALHAMENTO DE ELÉTRICA"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 102
        Me.Label1.Text = "Grupo:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(847, 35)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'cboClasse
        '
        Me.cboClasse.FormattingEnabled = True
        Me.cboClasse.Location = New System.Drawing.Point(437, 55)
        Me.cboClasse.Name = "cboClasse"
        Me.cboClasse.Size = New System.Drawing.Size(408, 21)
        Me.cboClasse.TabIndex = 0
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.Location = New System.Drawing.Point(389, 57)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(42, 13)
        Me.lblTipo.TabIndex = 99
        Me.lblTipo.Text = "Classe:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 124
        Me.Label3.Text = "Procurar:"
        '
        'btnSelectObj
        '
        Me.btnSelectObj.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectObj.Location = New System.Drawing.Point(541, 607)
        Me.btnSelectObj.Name = "btnSelectObj"
        Me.btnSelectObj.Size = New System.Drawing.Size(216, 26)
        Me.btnSelectObj.TabIndex = 17
        Me.btnSelectObj.Text = "&Selecionar e relacionar detalhe..."
        Me.btnSelectObj.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(67, 81)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(527, 22)
        Me.txtSearch.TabIndex = 1
        '
        'gridDetail
        '
        Me.gridDetail.AllowUserToAddRows = False
        Me.gridDetail.AllowUserToDeleteRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gridDetail.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.gridDetail.BackgroundColor = System.Drawing.Color.White
        Me.gridDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridDetail.Location = New System.Drawing.Point(8, 112)
        Me.gridDetail.Name = "gridDetail"
        Me.gridDetail.ReadOnly = True
        Me.gridDetail.Size = New System.Drawing.Size(586, 311)
        Me.gridDetail.TabIndex = 3
        '
        'lblInfo2
        '
        Me.lblInfo2.BackColor = System.Drawing.Color.Tomato
        Me.lblInfo2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo2.ForeColor = System.Drawing.Color.White
        Me.lblInfo2.Location = New System.Drawing.Point(600, 292)
        Me.lblInfo2.Name = "lblInfo2"
        Me.lblInfo2.Size = New System.Drawing.Size(245, 16)
        Me.lblInfo2.TabIndex = 129
        Me.lblInfo2.Text = "Aguarde. Carregando visualização do símbolo..."
        Me.lblInfo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInfo2.Visible = False
        '
        'lblInfo1
        '
        Me.lblInfo1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblInfo1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo1.ForeColor = System.Drawing.Color.Black
        Me.lblInfo1.Location = New System.Drawing.Point(600, 273)
        Me.lblInfo1.Name = "lblInfo1"
        Me.lblInfo1.Size = New System.Drawing.Size(245, 16)
        Me.lblInfo1.TabIndex = 130
        Me.lblInfo1.Text = "Vendorex. Soluções em softwares..."
        Me.lblInfo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInfo1.Visible = False
        '
        'pnlComp
        '
        Me.pnlComp.BackColor = System.Drawing.Color.White
        Me.pnlComp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlComp.Controls.Add(Me.btnHelp2)
        Me.pnlComp.Controls.Add(Me.chkTemp)
        Me.pnlComp.Controls.Add(Me.chkInc)
        Me.pnlComp.Controls.Add(Me.btnInsertInsumo)
        Me.pnlComp.Controls.Add(Me.Panel1)
        Me.pnlComp.Controls.Add(Me.Label9)
        Me.pnlComp.Controls.Add(Me.txtCodEle)
        Me.pnlComp.Controls.Add(Me.txtDetalhe)
        Me.pnlComp.Controls.Add(Me.Label8)
        Me.pnlComp.Controls.Add(Me.btnCloseComp)
        Me.pnlComp.Controls.Add(Me.gridInsumo)
        Me.pnlComp.Controls.Add(Me.Label7)
        Me.pnlComp.Controls.Add(Me.cboComp)
        Me.pnlComp.Controls.Add(Me.Label6)
        Me.pnlComp.Controls.Add(Me.Label5)
        Me.pnlComp.Controls.Add(Me.Label4)
        Me.pnlComp.Location = New System.Drawing.Point(7, 111)
        Me.pnlComp.Name = "pnlComp"
        Me.pnlComp.Size = New System.Drawing.Size(838, 314)
        Me.pnlComp.TabIndex = 19
        Me.pnlComp.Visible = False
        '
        'btnHelp2
        '
        Me.btnHelp2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHelp2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnHelp2.Location = New System.Drawing.Point(11, 246)
        Me.btnHelp2.Name = "btnHelp2"
        Me.btnHelp2.Size = New System.Drawing.Size(28, 26)
        Me.btnHelp2.TabIndex = 139
        Me.btnHelp2.Text = "&?"
        Me.btnHelp2.UseVisualStyleBackColor = False
        Me.btnHelp2.Visible = False
        '
        'chkTemp
        '
        Me.chkTemp.AutoSize = True
        Me.chkTemp.Location = New System.Drawing.Point(81, 290)
        Me.chkTemp.Name = "chkTemp"
        Me.chkTemp.Size = New System.Drawing.Size(318, 17)
        Me.chkTemp.TabIndex = 23
        Me.chkTemp.Text = "Incorporar o insumo apenas para o objeto selecionado..."
        Me.chkTemp.UseVisualStyleBackColor = True
        Me.chkTemp.Visible = False
        '
        'chkInc
        '
        Me.chkInc.AutoSize = True
        Me.chkInc.Checked = True
        Me.chkInc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInc.Location = New System.Drawing.Point(81, 276)
        Me.chkInc.Name = "chkInc"
        Me.chkInc.Size = New System.Drawing.Size(327, 17)
        Me.chkInc.TabIndex = 22
        Me.chkInc.Text = "Incorporar o insumo à composição de forma permanente..."
        Me.chkInc.UseVisualStyleBackColor = True
        Me.chkInc.Visible = False
        '
        'btnInsertInsumo
        '
        Me.btnInsertInsumo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInsertInsumo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnInsertInsumo.Location = New System.Drawing.Point(498, 278)
        Me.btnInsertInsumo.Name = "btnInsertInsumo"
        Me.btnInsertInsumo.Size = New System.Drawing.Size(221, 26)
        Me.btnInsertInsumo.TabIndex = 24
        Me.btnInsertInsumo.Text = "&Adicionar/Editar insumo"
        Me.btnInsertInsumo.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel1.Location = New System.Drawing.Point(3, -2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(2, 377)
        Me.Panel1.TabIndex = 135
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(591, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(244, 16)
        Me.Label9.TabIndex = 134
        Me.Label9.Text = "Consulta de composições e insumos..."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label9.Visible = False
        '
        'txtCodEle
        '
        Me.txtCodEle.Location = New System.Drawing.Point(11, 282)
        Me.txtCodEle.Name = "txtCodEle"
        Me.txtCodEle.Size = New System.Drawing.Size(41, 22)
        Me.txtCodEle.TabIndex = 133
        Me.txtCodEle.Visible = False
        '
        'txtDetalhe
        '
        Me.txtDetalhe.BackColor = System.Drawing.Color.White
        Me.txtDetalhe.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDetalhe.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetalhe.Location = New System.Drawing.Point(100, 70)
        Me.txtDetalhe.Name = "txtDetalhe"
        Me.txtDetalhe.ReadOnly = True
        Me.txtDetalhe.Size = New System.Drawing.Size(621, 15)
        Me.txtDetalhe.TabIndex = 132
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 131
        Me.Label8.Text = "Detalhe:"
        '
        'btnCloseComp
        '
        Me.btnCloseComp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCloseComp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCloseComp.Location = New System.Drawing.Point(724, 278)
        Me.btnCloseComp.Name = "btnCloseComp"
        Me.btnCloseComp.Size = New System.Drawing.Size(103, 26)
        Me.btnCloseComp.TabIndex = 25
        Me.btnCloseComp.Text = "&Fechar"
        Me.btnCloseComp.UseVisualStyleBackColor = False
        '
        'gridInsumo
        '
        Me.gridInsumo.AllowUserToAddRows = False
        Me.gridInsumo.AllowUserToDeleteRows = False
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gridInsumo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle20
        Me.gridInsumo.BackgroundColor = System.Drawing.Color.White
        Me.gridInsumo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gridInsumo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridInsumo.Location = New System.Drawing.Point(81, 116)
        Me.gridInsumo.Name = "gridInsumo"
        Me.gridInsumo.ReadOnly = True
        Me.gridInsumo.Size = New System.Drawing.Size(745, 155)
        Me.gridInsumo.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 116)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 107
        Me.Label7.Text = "Insumos:"
        '
        'cboComp
        '
        Me.cboComp.FormattingEnabled = True
        Me.cboComp.Location = New System.Drawing.Point(81, 93)
        Me.cboComp.Name = "cboComp"
        Me.cboComp.Size = New System.Drawing.Size(745, 21)
        Me.cboComp.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 105
        Me.Label6.Text = "Composição:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(818, 41)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(286, 13)
        Me.Label4.TabIndex = 103
        Me.Label4.Text = "Detalhamento de composições e insumos do objeto..."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 1)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(235, 13)
        Me.Label10.TabIndex = 132
        Me.Label10.Text = "Relacionando detalhamentos com objetos..."
        '
        'rdoObj
        '
        Me.rdoObj.AutoSize = True
        Me.rdoObj.Checked = True
        Me.rdoObj.Location = New System.Drawing.Point(13, 37)
        Me.rdoObj.Name = "rdoObj"
        Me.rdoObj.Size = New System.Drawing.Size(113, 17)
        Me.rdoObj.TabIndex = 5
        Me.rdoObj.TabStop = True
        Me.rdoObj.Text = "Objetos em geral"
        Me.rdoObj.UseVisualStyleBackColor = True
        '
        'rdoTub
        '
        Me.rdoTub.AutoSize = True
        Me.rdoTub.Location = New System.Drawing.Point(13, 63)
        Me.rdoTub.Name = "rdoTub"
        Me.rdoTub.Size = New System.Drawing.Size(165, 17)
        Me.rdoTub.TabIndex = 6
        Me.rdoTub.TabStop = True
        Me.rdoTub.Text = "Infraestrutura e tubulações"
        Me.rdoTub.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(411, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 13)
        Me.Label11.TabIndex = 135
        Me.Label11.Text = "Quantidade:"
        '
        'txtQtd
        '
        Me.txtQtd.Location = New System.Drawing.Point(489, 62)
        Me.txtQtd.Name = "txtQtd"
        Me.txtQtd.Size = New System.Drawing.Size(47, 22)
        Me.txtQtd.TabIndex = 11
        Me.txtQtd.Text = "1"
        Me.txtQtd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnHelp_FRMDETAIL004)
        Me.GroupBox1.Controls.Add(Me.btnHelp_FRMDETAIL003)
        Me.GroupBox1.Controls.Add(Me.btnHelp_FRMDETAIL002)
        Me.GroupBox1.Controls.Add(Me.btnHelp_FRMDETAIL001)
        Me.GroupBox1.Controls.Add(Me.chkSelAll)
        Me.GroupBox1.Controls.Add(Me.pnlTub)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.chkMultiplo)
        Me.GroupBox1.Controls.Add(Me.rdoTub)
        Me.GroupBox1.Controls.Add(Me.rdoObj)
        Me.GroupBox1.Controls.Add(Me.txtQtd)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 427)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(837, 172)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parâmetros para inserção..."
        '
        'btnHelp_FRMDETAIL004
        '
        Me.btnHelp_FRMDETAIL004.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnHelp_FRMDETAIL004.Location = New System.Drawing.Point(710, 118)
        Me.btnHelp_FRMDETAIL004.Name = "btnHelp_FRMDETAIL004"
        Me.btnHelp_FRMDETAIL004.Size = New System.Drawing.Size(22, 22)
        Me.btnHelp_FRMDETAIL004.TabIndex = 15
        Me.btnHelp_FRMDETAIL004.Text = "&?"
        Me.btnHelp_FRMDETAIL004.UseVisualStyleBackColor = False
        '
        'btnHelp_FRMDETAIL003
        '
        Me.btnHelp_FRMDETAIL003.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnHelp_FRMDETAIL003.Location = New System.Drawing.Point(542, 62)
        Me.btnHelp_FRMDETAIL003.Name = "btnHelp_FRMDETAIL003"
        Me.btnHelp_FRMDETAIL003.Size = New System.Drawing.Size(22, 22)
        Me.btnHelp_FRMDETAIL003.TabIndex = 12
        Me.btnHelp_FRMDETAIL003.Text = "&?"
        Me.btnHelp_FRMDETAIL003.UseVisualStyleBackColor = False
        '
        'btnHelp_FRMDETAIL002
        '
        Me.btnHelp_FRMDETAIL002.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnHelp_FRMDETAIL002.Location = New System.Drawing.Point(207, 63)
        Me.btnHelp_FRMDETAIL002.Name = "btnHelp_FRMDETAIL002"
        Me.btnHelp_FRMDETAIL002.Size = New System.Drawing.Size(22, 22)
        Me.btnHelp_FRMDETAIL002.TabIndex = 8
        Me.btnHelp_FRMDETAIL002.Text = "&?"
        Me.btnHelp_FRMDETAIL002.UseVisualStyleBackColor = False
        '
        'btnHelp_FRMDETAIL001
        '
        Me.btnHelp_FRMDETAIL001.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnHelp_FRMDETAIL001.Location = New System.Drawing.Point(207, 38)
        Me.btnHelp_FRMDETAIL001.Name = "btnHelp_FRMDETAIL001"
        Me.btnHelp_FRMDETAIL001.Size = New System.Drawing.Size(22, 22)
        Me.btnHelp_FRMDETAIL001.TabIndex = 7
        Me.btnHelp_FRMDETAIL001.Text = "&?"
        Me.btnHelp_FRMDETAIL001.UseVisualStyleBackColor = False
        '
        'chkSelAll
        '
        Me.chkSelAll.AutoSize = True
        Me.chkSelAll.Location = New System.Drawing.Point(415, 123)
        Me.chkSelAll.Name = "chkSelAll"
        Me.chkSelAll.Size = New System.Drawing.Size(253, 17)
        Me.chkSelAll.TabIndex = 14
        Me.chkSelAll.Text = "Selecionar objetos semelhantes no desenho"
        Me.chkSelAll.UseVisualStyleBackColor = True
        '
        'pnlTub
        '
        Me.pnlTub.Controls.Add(Me.rdoTypeTubTrecho)
        Me.pnlTub.Controls.Add(Me.Label19)
        Me.pnlTub.Controls.Add(Me.rdoTypeTubFull)
        Me.pnlTub.Controls.Add(Me.lblinfover)
        Me.pnlTub.Controls.Add(Me.txtQtdvertical)
        Me.pnlTub.Controls.Add(Me.lblVert)
        Me.pnlTub.Controls.Add(Me.lblinfohor)
        Me.pnlTub.Controls.Add(Me.txtQtdHorizontal)
        Me.pnlTub.Controls.Add(Me.lblHor)
        Me.pnlTub.Enabled = False
        Me.pnlTub.Location = New System.Drawing.Point(6, 94)
        Me.pnlTub.Name = "pnlTub"
        Me.pnlTub.Size = New System.Drawing.Size(403, 57)
        Me.pnlTub.TabIndex = 9
        '
        'rdoTypeTubTrecho
        '
        Me.rdoTypeTubTrecho.AutoSize = True
        Me.rdoTypeTubTrecho.Checked = True
        Me.rdoTypeTubTrecho.Location = New System.Drawing.Point(271, 5)
        Me.rdoTypeTubTrecho.Name = "rdoTypeTubTrecho"
        Me.rdoTypeTubTrecho.Size = New System.Drawing.Size(123, 17)
        Me.rdoTypeTubTrecho.TabIndex = 145
        Me.rdoTypeTubTrecho.TabStop = True
        Me.rdoTypeTubTrecho.Text = "Considerar Trechos"
        Me.rdoTypeTubTrecho.UseVisualStyleBackColor = True
        Me.rdoTypeTubTrecho.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(4, 5)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(255, 13)
        Me.Label19.TabIndex = 143
        Me.Label19.Text = "Opções para leitura Infra-Estrutura / Tubulações"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rdoTypeTubFull
        '
        Me.rdoTypeTubFull.AutoSize = True
        Me.rdoTypeTubFull.Location = New System.Drawing.Point(178, 5)
        Me.rdoTypeTubFull.Name = "rdoTypeTubFull"
        Me.rdoTypeTubFull.Size = New System.Drawing.Size(217, 17)
        Me.rdoTypeTubFull.TabIndex = 144
        Me.rdoTypeTubFull.Text = "Considerar comprimento selecionado"
        Me.rdoTypeTubFull.UseVisualStyleBackColor = True
        Me.rdoTypeTubFull.Visible = False
        '
        'lblinfover
        '
        Me.lblinfover.AutoSize = True
        Me.lblinfover.Location = New System.Drawing.Point(250, 30)
        Me.lblinfover.Name = "lblinfover"
        Me.lblinfover.Size = New System.Drawing.Size(144, 13)
        Me.lblinfover.TabIndex = 142
        Me.lblinfover.Text = "medida, inserir um detalhe"
        Me.lblinfover.Visible = False
        '
        'txtQtdvertical
        '
        Me.txtQtdvertical.Location = New System.Drawing.Point(347, 27)
        Me.txtQtdvertical.Name = "txtQtdvertical"
        Me.txtQtdvertical.Size = New System.Drawing.Size(47, 22)
        Me.txtQtdvertical.TabIndex = 141
        Me.txtQtdvertical.Text = "1"
        Me.txtQtdvertical.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtQtdvertical.Visible = False
        '
        'lblVert
        '
        Me.lblVert.AutoSize = True
        Me.lblVert.Location = New System.Drawing.Point(253, 30)
        Me.lblVert.Name = "lblVert"
        Me.lblVert.Size = New System.Drawing.Size(88, 13)
        Me.lblVert.TabIndex = 140
        Me.lblVert.Text = "Vertical: A cada "
        Me.lblVert.Visible = False
        '
        'lblinfohor
        '
        Me.lblinfohor.AutoSize = True
        Me.lblinfohor.Location = New System.Drawing.Point(109, 29)
        Me.lblinfohor.Name = "lblinfohor"
        Me.lblinfohor.Size = New System.Drawing.Size(144, 13)
        Me.lblinfohor.TabIndex = 139
        Me.lblinfohor.Text = "medida, inserir um detalhe"
        '
        'txtQtdHorizontal
        '
        Me.txtQtdHorizontal.Location = New System.Drawing.Point(56, 26)
        Me.txtQtdHorizontal.Name = "txtQtdHorizontal"
        Me.txtQtdHorizontal.Size = New System.Drawing.Size(47, 22)
        Me.txtQtdHorizontal.TabIndex = 10
        Me.txtQtdHorizontal.Text = "1"
        Me.txtQtdHorizontal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHor
        '
        Me.lblHor.AutoSize = True
        Me.lblHor.Location = New System.Drawing.Point(4, 29)
        Me.lblHor.Name = "lblHor"
        Me.lblHor.Size = New System.Drawing.Size(44, 13)
        Me.lblHor.TabIndex = 137
        Me.lblHor.Text = "A cada "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(411, 19)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(338, 13)
        Me.Label14.TabIndex = 140
        Me.Label14.Text = "Opções e quantidade de detalhamentos a serem considerados..."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(10, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(235, 13)
        Me.Label13.TabIndex = 139
        Me.Label13.Text = "Informe o tipo de objeto a ser relacionado..."
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(411, 38)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(424, 17)
        Me.Label12.TabIndex = 138
        Me.Label12.Text = "Quantidade de detalhes a serem considerados no relacionamento do objeto..."
        '
        'chkMultiplo
        '
        Me.chkMultiplo.AutoSize = True
        Me.chkMultiplo.Checked = True
        Me.chkMultiplo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMultiplo.Location = New System.Drawing.Point(415, 97)
        Me.chkMultiplo.Name = "chkMultiplo"
        Me.chkMultiplo.Size = New System.Drawing.Size(279, 17)
        Me.chkMultiplo.TabIndex = 13
        Me.chkMultiplo.Text = "Permitir selecionar múltiplos objetos na seleção..."
        Me.chkMultiplo.UseVisualStyleBackColor = True
        '
        'picDetail
        '
        Me.picDetail.BackColor = System.Drawing.Color.Black
        Me.picDetail.Location = New System.Drawing.Point(600, 112)
        Me.picDetail.Name = "picDetail"
        Me.picDetail.Size = New System.Drawing.Size(245, 311)
        Me.picDetail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picDetail.TabIndex = 114
        Me.picDetail.TabStop = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(182, 606)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(342, 27)
        Me.Label16.TabIndex = 139
        Me.Label16.Text = "Gerencie seus detalhes, criando, editando e excluindo detalhes existentes também..." &
    ""
        '
        'pnlDetail
        '
        Me.pnlDetail.BackColor = System.Drawing.Color.LightSlateGray
        Me.pnlDetail.Controls.Add(Me.txtDwgPath)
        Me.pnlDetail.Controls.Add(Me.txtDescRes)
        Me.pnlDetail.Controls.Add(Me.Label28)
        Me.pnlDetail.Controls.Add(Me.btnCloseCad)
        Me.pnlDetail.Controls.Add(Me.btnDeleteDetail)
        Me.pnlDetail.Controls.Add(Me.btnSaveDetail)
        Me.pnlDetail.Controls.Add(Me.btnNewDetail)
        Me.pnlDetail.Controls.Add(Me.btnSelectDwg)
        Me.pnlDetail.Controls.Add(Me.PicDetailCad)
        Me.pnlDetail.Controls.Add(Me.Label27)
        Me.pnlDetail.Controls.Add(Me.txtCodEleSel)
        Me.pnlDetail.Controls.Add(Me.lblinfoDetail)
        Me.pnlDetail.Controls.Add(Me.lblClasse)
        Me.pnlDetail.Controls.Add(Me.Label25)
        Me.pnlDetail.Controls.Add(Me.lblGrupo)
        Me.pnlDetail.Controls.Add(Me.Label22)
        Me.pnlDetail.Controls.Add(Me.txtDescricaoDet)
        Me.pnlDetail.Controls.Add(Me.Label21)
        Me.pnlDetail.Controls.Add(Me.Label20)
        Me.pnlDetail.Controls.Add(Me.Label17)
        Me.pnlDetail.Location = New System.Drawing.Point(7, 81)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(842, 519)
        Me.pnlDetail.TabIndex = 26
        Me.pnlDetail.Visible = False
        '
        'txtDwgPath
        '
        Me.txtDwgPath.Location = New System.Drawing.Point(727, 142)
        Me.txtDwgPath.MaxLength = 30
        Me.txtDwgPath.Name = "txtDwgPath"
        Me.txtDwgPath.Size = New System.Drawing.Size(100, 22)
        Me.txtDwgPath.TabIndex = 162
        Me.txtDwgPath.Visible = False
        '
        'txtDescRes
        '
        Me.txtDescRes.Location = New System.Drawing.Point(165, 114)
        Me.txtDescRes.MaxLength = 30
        Me.txtDescRes.Name = "txtDescRes"
        Me.txtDescRes.Size = New System.Drawing.Size(662, 22)
        Me.txtDescRes.TabIndex = 28
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(2, 112)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(116, 26)
        Me.Label28.TabIndex = 160
        Me.Label28.Text = "Descrição resumida:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Utilizada para menu)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnCloseCad
        '
        Me.btnCloseCad.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCloseCad.Location = New System.Drawing.Point(5, 484)
        Me.btnCloseCad.Name = "btnCloseCad"
        Me.btnCloseCad.Size = New System.Drawing.Size(154, 26)
        Me.btnCloseCad.TabIndex = 33
        Me.btnCloseCad.Text = "&Fechar"
        Me.btnCloseCad.UseVisualStyleBackColor = False
        '
        'btnDeleteDetail
        '
        Me.btnDeleteDetail.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDeleteDetail.Location = New System.Drawing.Point(6, 235)
        Me.btnDeleteDetail.Name = "btnDeleteDetail"
        Me.btnDeleteDetail.Size = New System.Drawing.Size(152, 26)
        Me.btnDeleteDetail.TabIndex = 31
        Me.btnDeleteDetail.Text = "Excluir detalhamento"
        Me.btnDeleteDetail.UseVisualStyleBackColor = False
        '
        'btnSaveDetail
        '
        Me.btnSaveDetail.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSaveDetail.Location = New System.Drawing.Point(6, 204)
        Me.btnSaveDetail.Name = "btnSaveDetail"
        Me.btnSaveDetail.Size = New System.Drawing.Size(152, 26)
        Me.btnSaveDetail.TabIndex = 30
        Me.btnSaveDetail.Text = "Salvar detalhamento"
        Me.btnSaveDetail.UseVisualStyleBackColor = False
        '
        'btnNewDetail
        '
        Me.btnNewDetail.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNewDetail.Location = New System.Drawing.Point(6, 173)
        Me.btnNewDetail.Name = "btnNewDetail"
        Me.btnNewDetail.Size = New System.Drawing.Size(152, 26)
        Me.btnNewDetail.TabIndex = 29
        Me.btnNewDetail.Text = "Novo detalhamento"
        Me.btnNewDetail.UseVisualStyleBackColor = False
        '
        'btnSelectDwg
        '
        Me.btnSelectDwg.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSelectDwg.Enabled = False
        Me.btnSelectDwg.Location = New System.Drawing.Point(6, 454)
        Me.btnSelectDwg.Name = "btnSelectDwg"
        Me.btnSelectDwg.Size = New System.Drawing.Size(152, 26)
        Me.btnSelectDwg.TabIndex = 32
        Me.btnSelectDwg.Text = "Selecionar DWG"
        Me.btnSelectDwg.UseVisualStyleBackColor = False
        '
        'PicDetailCad
        '
        Me.PicDetailCad.Location = New System.Drawing.Point(165, 142)
        Me.PicDetailCad.Name = "PicDetailCad"
        Me.PicDetailCad.Size = New System.Drawing.Size(237, 220)
        Me.PicDetailCad.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDetailCad.TabIndex = 154
        Me.PicDetailCad.TabStop = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(2, 145)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(132, 13)
        Me.Label27.TabIndex = 153
        Me.Label27.Text = "DWG do detalhamento: "
        '
        'txtCodEleSel
        '
        Me.txtCodEleSel.Location = New System.Drawing.Point(727, 168)
        Me.txtCodEleSel.Name = "txtCodEleSel"
        Me.txtCodEleSel.Size = New System.Drawing.Size(101, 22)
        Me.txtCodEleSel.TabIndex = 152
        Me.txtCodEleSel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCodEleSel.Visible = False
        '
        'lblinfoDetail
        '
        Me.lblinfoDetail.BackColor = System.Drawing.Color.SandyBrown
        Me.lblinfoDetail.ForeColor = System.Drawing.Color.Black
        Me.lblinfoDetail.Location = New System.Drawing.Point(662, 10)
        Me.lblinfoDetail.Name = "lblinfoDetail"
        Me.lblinfoDetail.Size = New System.Drawing.Size(163, 13)
        Me.lblinfoDetail.TabIndex = 151
        Me.lblinfoDetail.Text = "NOVO DETALHE"
        Me.lblinfoDetail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblClasse
        '
        Me.lblClasse.AutoSize = True
        Me.lblClasse.ForeColor = System.Drawing.Color.White
        Me.lblClasse.Location = New System.Drawing.Point(164, 66)
        Me.lblClasse.Name = "lblClasse"
        Me.lblClasse.Size = New System.Drawing.Size(11, 13)
        Me.lblClasse.TabIndex = 150
        Me.lblClasse.Text = "-"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(2, 66)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(106, 13)
        Me.Label25.TabIndex = 149
        Me.Label25.Text = "Classe selecionada:"
        '
        'lblGrupo
        '
        Me.lblGrupo.AutoSize = True
        Me.lblGrupo.ForeColor = System.Drawing.Color.White
        Me.lblGrupo.Location = New System.Drawing.Point(164, 44)
        Me.lblGrupo.Name = "lblGrupo"
        Me.lblGrupo.Size = New System.Drawing.Size(11, 13)
        Me.lblGrupo.TabIndex = 148
        Me.lblGrupo.Text = "-"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(2, 44)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(108, 13)
        Me.Label22.TabIndex = 147
        Me.Label22.Text = "Grupo selecionado:"
        '
        'txtDescricaoDet
        '
        Me.txtDescricaoDet.Location = New System.Drawing.Point(165, 87)
        Me.txtDescricaoDet.MaxLength = 100
        Me.txtDescricaoDet.Name = "txtDescricaoDet"
        Me.txtDescricaoDet.Size = New System.Drawing.Size(662, 22)
        Me.txtDescricaoDet.TabIndex = 27
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(2, 90)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(151, 13)
        Me.Label21.TabIndex = 145
        Me.Label21.Text = "Descrição do detalhamento:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(2, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(260, 13)
        Me.Label20.TabIndex = 144
        Me.Label20.Text = "Cadastro / Edição / Exclusão de detalhamentos..."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(2, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(335, 13)
        Me.Label17.TabIndex = 141
        Me.Label17.Text = "Informe abaixo as informações desejadas para o detalhamento. "
        '
        'btnGDetail
        '
        Me.btnGDetail.Location = New System.Drawing.Point(8, 605)
        Me.btnGDetail.Name = "btnGDetail"
        Me.btnGDetail.Size = New System.Drawing.Size(158, 26)
        Me.btnGDetail.TabIndex = 16
        Me.btnGDetail.Text = "&Gerenciar detalhes"
        Me.btnGDetail.UseVisualStyleBackColor = True
        '
        'OpenDialog
        '
        Me.OpenDialog.FileName = "OpenFileDialog1"
        '
        'frmDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(855, 640)
        Me.Controls.Add(Me.pnlDetail)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.btnGDetail)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.pnlComp)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblInfo1)
        Me.Controls.Add(Me.lblInfo2)
        Me.Controls.Add(Me.gridDetail)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.btnSelectObj)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnComposicao)
        Me.Controls.Add(Me.picDetail)
        Me.Controls.Add(Me.cboGrupo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboClasse)
        Me.Controls.Add(Me.lblTipo)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inserção de detalhes"
        CType(Me.gridDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlComp.ResumeLayout(False)
        Me.pnlComp.PerformLayout()
        CType(Me.gridInsumo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlTub.ResumeLayout(False)
        Me.pnlTub.PerformLayout()
        CType(Me.picDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDetail.ResumeLayout(False)
        Me.pnlDetail.PerformLayout()
        CType(Me.PicDetailCad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
