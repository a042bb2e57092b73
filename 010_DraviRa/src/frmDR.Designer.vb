Partial Class frmDR
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDR))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.mskCodten = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cbdDispositivos = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbdTensoes = New System.Windows.Forms.ListBox()
        Me.lblTdgProp = New System.Windows.Forms.Label()
        Me.tdgPropriedades = New System.Windows.Forms.DataGridView()
        Me.btnNewProp = New System.Windows.Forms.Button()
        Me.btnDelProp = New System.Windows.Forms.Button()
        Me.lblTitCurve = New System.Windows.Forms.Label()
        Me.tdgJaule = New System.Windows.Forms.DataGridView()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnDeleteCurve = New System.Windows.Forms.Button()
        Me.btnNewCurve = New System.Windows.Forms.Button()
        Me.btnDeleteTensao = New System.Windows.Forms.Button()
        Me.btnDeleteDisp = New System.Windows.Forms.Button()
        Me.btnNewTensao = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlProp = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtDpDr = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtDpAlfa = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtDpIt5s = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDpIrup = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDpIn = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTensaoSel = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnSaveProp = New System.Windows.Forms.Button()
        Me.btnCancelProp = New System.Windows.Forms.Button()
        Me.txtDispDrProp = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlCurve = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtDpi2t = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDpIcc = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtDpInCurva = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtTensaoSelCurva = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnSaveCurve = New System.Windows.Forms.Button()
        Me.btnCancelCurve = New System.Windows.Forms.Button()
        Me.txtDispSelCurva = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.pnlDisp = New System.Windows.Forms.Panel()
        Me.txtAction = New System.Windows.Forms.TextBox()
        Me.pnlInfo = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtTensao = New System.Windows.Forms.TextBox()
        Me.txtDispDr = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtCapacidade = New System.Windows.Forms.TextBox()
        Me.txtFatorCaract = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtRuptura = New System.Windows.Forms.TextBox()
        Me.txt5seg = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtCodele = New System.Windows.Forms.TextBox()
        Me.lblInfoDisp = New System.Windows.Forms.Label()
        Me.lstTipoDisp = New System.Windows.Forms.ListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtDisj = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCorrente = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnSaveDisp = New System.Windows.Forms.Button()
        Me.btnCancelDisp = New System.Windows.Forms.Button()
        Me.txtDispositivo = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnEdit = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdgPropriedades, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdgJaule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlProp.SuspendLayout()
        Me.pnlCurve.SuspendLayout()
        Me.pnlDisp.SuspendLayout()
        Me.pnlInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(9, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(31, 85)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(46, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(726, 62)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(46, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(341, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Cadastro e manutenção de valores de dispositivos de proteção..."
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Location = New System.Drawing.Point(49, 511)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(95, 25)
        Me.btnHelp.TabIndex = 11
        Me.btnHelp.Text = "&Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'mskCodten
        '
        Me.mskCodten.Location = New System.Drawing.Point(219, 162)
        Me.mskCodten.Name = "mskCodten"
        Me.mskCodten.Size = New System.Drawing.Size(70, 22)
        Me.mskCodten.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(46, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Dispositivo : "
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(656, 511)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(116, 25)
        Me.btnClose.TabIndex = 15
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'cbdDispositivos
        '
        Me.cbdDispositivos.FormattingEnabled = True
        Me.cbdDispositivos.Location = New System.Drawing.Point(125, 89)
        Me.cbdDispositivos.Name = "cbdDispositivos"
        Me.cbdDispositivos.Size = New System.Drawing.Size(647, 21)
        Me.cbdDispositivos.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(46, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Tensões :"
        '
        'lbdTensoes
        '
        Me.lbdTensoes.FormattingEnabled = True
        Me.lbdTensoes.Location = New System.Drawing.Point(125, 115)
        Me.lbdTensoes.Name = "lbdTensoes"
        Me.lbdTensoes.Size = New System.Drawing.Size(88, 69)
        Me.lbdTensoes.TabIndex = 1
        '
        'lblTdgProp
        '
        Me.lblTdgProp.AutoSize = True
        Me.lblTdgProp.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTdgProp.Location = New System.Drawing.Point(46, 194)
        Me.lblTdgProp.Name = "lblTdgProp"
        Me.lblTdgProp.Size = New System.Drawing.Size(170, 13)
        Me.lblTdgProp.TabIndex = 30
        Me.lblTdgProp.Text = "Propriedades dos Dispositivos :"
        '
        'tdgPropriedades
        '
        Me.tdgPropriedades.AllowUserToAddRows = False
        Me.tdgPropriedades.AllowUserToDeleteRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        Me.tdgPropriedades.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.tdgPropriedades.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tdgPropriedades.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tdgPropriedades.Location = New System.Drawing.Point(49, 213)
        Me.tdgPropriedades.Name = "tdgPropriedades"
        Me.tdgPropriedades.Size = New System.Drawing.Size(602, 126)
        Me.tdgPropriedades.TabIndex = 5
        '
        'btnNewProp
        '
        Me.btnNewProp.Location = New System.Drawing.Point(659, 283)
        Me.btnNewProp.Name = "btnNewProp"
        Me.btnNewProp.Size = New System.Drawing.Size(113, 25)
        Me.btnNewProp.TabIndex = 6
        Me.btnNewProp.Text = "&Nova Prop."
        Me.btnNewProp.UseVisualStyleBackColor = True
        '
        'btnDelProp
        '
        Me.btnDelProp.Location = New System.Drawing.Point(659, 314)
        Me.btnDelProp.Name = "btnDelProp"
        Me.btnDelProp.Size = New System.Drawing.Size(113, 25)
        Me.btnDelProp.TabIndex = 7
        Me.btnDelProp.Text = "&Excluir Prop."
        Me.btnDelProp.UseVisualStyleBackColor = True
        '
        'lblTitCurve
        '
        Me.lblTitCurve.AutoSize = True
        Me.lblTitCurve.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitCurve.Location = New System.Drawing.Point(46, 346)
        Me.lblTitCurve.Name = "lblTitCurve"
        Me.lblTitCurve.Size = New System.Drawing.Size(51, 13)
        Me.lblTitCurve.TabIndex = 35
        Me.lblTitCurve.Text = "Curva I²t"
        '
        'tdgJaule
        '
        Me.tdgJaule.AllowUserToAddRows = False
        Me.tdgJaule.AllowUserToDeleteRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        Me.tdgJaule.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.tdgJaule.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tdgJaule.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tdgJaule.Location = New System.Drawing.Point(49, 365)
        Me.tdgJaule.Name = "tdgJaule"
        Me.tdgJaule.Size = New System.Drawing.Size(597, 140)
        Me.tdgJaule.TabIndex = 8
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(150, 511)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(143, 25)
        Me.btnNew.TabIndex = 12
        Me.btnNew.Text = "&Novo dispositivo"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnDeleteCurve
        '
        Me.btnDeleteCurve.Location = New System.Drawing.Point(659, 480)
        Me.btnDeleteCurve.Name = "btnDeleteCurve"
        Me.btnDeleteCurve.Size = New System.Drawing.Size(113, 25)
        Me.btnDeleteCurve.TabIndex = 10
        Me.btnDeleteCurve.Text = "&Excluir curva."
        Me.btnDeleteCurve.UseVisualStyleBackColor = True
        '
        'btnNewCurve
        '
        Me.btnNewCurve.Location = New System.Drawing.Point(659, 449)
        Me.btnNewCurve.Name = "btnNewCurve"
        Me.btnNewCurve.Size = New System.Drawing.Size(113, 25)
        Me.btnNewCurve.TabIndex = 9
        Me.btnNewCurve.Text = "&Nova curva."
        Me.btnNewCurve.UseVisualStyleBackColor = True
        '
        'btnDeleteTensao
        '
        Me.btnDeleteTensao.Location = New System.Drawing.Point(302, 160)
        Me.btnDeleteTensao.Name = "btnDeleteTensao"
        Me.btnDeleteTensao.Size = New System.Drawing.Size(113, 25)
        Me.btnDeleteTensao.TabIndex = 4
        Me.btnDeleteTensao.Text = "Excluir tensão"
        Me.btnDeleteTensao.UseVisualStyleBackColor = True
        '
        'btnDeleteDisp
        '
        Me.btnDeleteDisp.Location = New System.Drawing.Point(449, 511)
        Me.btnDeleteDisp.Name = "btnDeleteDisp"
        Me.btnDeleteDisp.Size = New System.Drawing.Size(148, 25)
        Me.btnDeleteDisp.TabIndex = 14
        Me.btnDeleteDisp.Text = "Excluir dispositivo"
        Me.btnDeleteDisp.UseVisualStyleBackColor = True
        '
        'btnNewTensao
        '
        Me.btnNewTensao.Location = New System.Drawing.Point(302, 130)
        Me.btnNewTensao.Name = "btnNewTensao"
        Me.btnNewTensao.Size = New System.Drawing.Size(113, 25)
        Me.btnNewTensao.TabIndex = 3
        Me.btnNewTensao.Text = "Nova tensão"
        Me.btnNewTensao.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(442, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(328, 71)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'pnlProp
        '
        Me.pnlProp.BackColor = System.Drawing.Color.White
        Me.pnlProp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProp.Controls.Add(Me.Panel1)
        Me.pnlProp.Controls.Add(Me.txtDpDr)
        Me.pnlProp.Controls.Add(Me.Label15)
        Me.pnlProp.Controls.Add(Me.txtDpAlfa)
        Me.pnlProp.Controls.Add(Me.Label14)
        Me.pnlProp.Controls.Add(Me.txtDpIt5s)
        Me.pnlProp.Controls.Add(Me.Label13)
        Me.pnlProp.Controls.Add(Me.txtDpIrup)
        Me.pnlProp.Controls.Add(Me.Label12)
        Me.pnlProp.Controls.Add(Me.txtDpIn)
        Me.pnlProp.Controls.Add(Me.Label11)
        Me.pnlProp.Controls.Add(Me.txtTensaoSel)
        Me.pnlProp.Controls.Add(Me.Label10)
        Me.pnlProp.Controls.Add(Me.btnSaveProp)
        Me.pnlProp.Controls.Add(Me.btnCancelProp)
        Me.pnlProp.Controls.Add(Me.txtDispDrProp)
        Me.pnlProp.Controls.Add(Me.Label9)
        Me.pnlProp.Controls.Add(Me.Label8)
        Me.pnlProp.Controls.Add(Me.Label5)
        Me.pnlProp.Location = New System.Drawing.Point(47, 89)
        Me.pnlProp.Name = "pnlProp"
        Me.pnlProp.Size = New System.Drawing.Size(725, 189)
        Me.pnlProp.TabIndex = 44
        Me.pnlProp.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel1.Location = New System.Drawing.Point(347, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(360, 2)
        Me.Panel1.TabIndex = 41
        '
        'txtDpDr
        '
        Me.txtDpDr.Location = New System.Drawing.Point(584, 122)
        Me.txtDpDr.Name = "txtDpDr"
        Me.txtDpDr.Size = New System.Drawing.Size(105, 22)
        Me.txtDpDr.TabIndex = 31
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(459, 123)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 13)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "Dispositivo DR :"
        '
        'txtDpAlfa
        '
        Me.txtDpAlfa.Location = New System.Drawing.Point(367, 122)
        Me.txtDpAlfa.Name = "txtDpAlfa"
        Me.txtDpAlfa.Size = New System.Drawing.Size(68, 22)
        Me.txtDpAlfa.TabIndex = 30
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(221, 124)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(110, 13)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "Fator característico :"
        '
        'txtDpIt5s
        '
        Me.txtDpIt5s.Location = New System.Drawing.Point(147, 124)
        Me.txtDpIt5s.Name = "txtDpIt5s"
        Me.txtDpIt5s.Size = New System.Drawing.Size(65, 22)
        Me.txtDpIt5s.TabIndex = 29
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 126)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(99, 13)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "Corrente p/5 seg :"
        '
        'txtDpIrup
        '
        Me.txtDpIrup.Location = New System.Drawing.Point(584, 96)
        Me.txtDpIrup.Name = "txtDpIrup"
        Me.txtDpIrup.Size = New System.Drawing.Size(105, 22)
        Me.txtDpIrup.TabIndex = 28
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(459, 97)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(119, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Corrente de ruptura : "
        '
        'txtDpIn
        '
        Me.txtDpIn.Location = New System.Drawing.Point(367, 96)
        Me.txtDpIn.Name = "txtDpIn"
        Me.txtDpIn.Size = New System.Drawing.Size(68, 22)
        Me.txtDpIn.TabIndex = 27
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(221, 98)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(135, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Capacidade de corrente :"
        '
        'txtTensaoSel
        '
        Me.txtTensaoSel.Location = New System.Drawing.Point(147, 97)
        Me.txtTensaoSel.Name = "txtTensaoSel"
        Me.txtTensaoSel.ReadOnly = True
        Me.txtTensaoSel.Size = New System.Drawing.Size(65, 22)
        Me.txtTensaoSel.TabIndex = 30
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(113, 13)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Tensão selecionada :"
        '
        'btnSaveProp
        '
        Me.btnSaveProp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveProp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSaveProp.Location = New System.Drawing.Point(428, 153)
        Me.btnSaveProp.Name = "btnSaveProp"
        Me.btnSaveProp.Size = New System.Drawing.Size(139, 25)
        Me.btnSaveProp.TabIndex = 32
        Me.btnSaveProp.Text = "&Salvar nova prop."
        Me.btnSaveProp.UseVisualStyleBackColor = False
        '
        'btnCancelProp
        '
        Me.btnCancelProp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelProp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCancelProp.Location = New System.Drawing.Point(573, 153)
        Me.btnCancelProp.Name = "btnCancelProp"
        Me.btnCancelProp.Size = New System.Drawing.Size(147, 25)
        Me.btnCancelProp.TabIndex = 33
        Me.btnCancelProp.Text = "Cancelar nova prop."
        Me.btnCancelProp.UseVisualStyleBackColor = False
        '
        'txtDispDrProp
        '
        Me.txtDispDrProp.Location = New System.Drawing.Point(147, 71)
        Me.txtDispDrProp.Name = "txtDispDrProp"
        Me.txtDispDrProp.ReadOnly = True
        Me.txtDispDrProp.Size = New System.Drawing.Size(542, 22)
        Me.txtDispDrProp.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(138, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Dispositivo selecionado : "
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(7, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(711, 47)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(7, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(311, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Cadastro de nova propriedade de dispositivos de proteção"
        '
        'pnlCurve
        '
        Me.pnlCurve.BackColor = System.Drawing.Color.White
        Me.pnlCurve.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCurve.Controls.Add(Me.Panel3)
        Me.pnlCurve.Controls.Add(Me.txtDpi2t)
        Me.pnlCurve.Controls.Add(Me.Label17)
        Me.pnlCurve.Controls.Add(Me.txtDpIcc)
        Me.pnlCurve.Controls.Add(Me.Label18)
        Me.pnlCurve.Controls.Add(Me.txtDpInCurva)
        Me.pnlCurve.Controls.Add(Me.Label20)
        Me.pnlCurve.Controls.Add(Me.txtTensaoSelCurva)
        Me.pnlCurve.Controls.Add(Me.Label21)
        Me.pnlCurve.Controls.Add(Me.btnSaveCurve)
        Me.pnlCurve.Controls.Add(Me.btnCancelCurve)
        Me.pnlCurve.Controls.Add(Me.txtDispSelCurva)
        Me.pnlCurve.Controls.Add(Me.Label22)
        Me.pnlCurve.Controls.Add(Me.Label23)
        Me.pnlCurve.Controls.Add(Me.Label24)
        Me.pnlCurve.Location = New System.Drawing.Point(47, 272)
        Me.pnlCurve.Name = "pnlCurve"
        Me.pnlCurve.Size = New System.Drawing.Size(725, 172)
        Me.pnlCurve.TabIndex = 45
        Me.pnlCurve.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkGreen
        Me.Panel3.Location = New System.Drawing.Point(347, 7)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(360, 2)
        Me.Panel3.TabIndex = 41
        '
        'txtDpi2t
        '
        Me.txtDpi2t.Location = New System.Drawing.Point(418, 110)
        Me.txtDpi2t.Name = "txtDpi2t"
        Me.txtDpi2t.Size = New System.Drawing.Size(68, 22)
        Me.txtDpi2t.TabIndex = 35
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(272, 112)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(135, 13)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "Integral de Joule (A² * s) :"
        '
        'txtDpIcc
        '
        Me.txtDpIcc.Location = New System.Drawing.Point(180, 112)
        Me.txtDpIcc.Name = "txtDpIcc"
        Me.txtDpIcc.Size = New System.Drawing.Size(73, 22)
        Me.txtDpIcc.TabIndex = 34
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(9, 114)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(161, 13)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "Corrente de Curto Cirtuito(A) :"
        '
        'txtDpInCurva
        '
        Me.txtDpInCurva.Location = New System.Drawing.Point(418, 84)
        Me.txtDpInCurva.Name = "txtDpInCurva"
        Me.txtDpInCurva.ReadOnly = True
        Me.txtDpInCurva.Size = New System.Drawing.Size(68, 22)
        Me.txtDpInCurva.TabIndex = 32
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(272, 86)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(135, 13)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "Capacidade de corrente :"
        '
        'txtTensaoSelCurva
        '
        Me.txtTensaoSelCurva.Location = New System.Drawing.Point(180, 85)
        Me.txtTensaoSelCurva.Name = "txtTensaoSelCurva"
        Me.txtTensaoSelCurva.ReadOnly = True
        Me.txtTensaoSelCurva.Size = New System.Drawing.Size(73, 22)
        Me.txtTensaoSelCurva.TabIndex = 30
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(9, 86)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(113, 13)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "Tensão selecionada :"
        '
        'btnSaveCurve
        '
        Me.btnSaveCurve.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveCurve.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSaveCurve.Location = New System.Drawing.Point(428, 139)
        Me.btnSaveCurve.Name = "btnSaveCurve"
        Me.btnSaveCurve.Size = New System.Drawing.Size(139, 25)
        Me.btnSaveCurve.TabIndex = 36
        Me.btnSaveCurve.Text = "&Salvar nova curva"
        Me.btnSaveCurve.UseVisualStyleBackColor = False
        '
        'btnCancelCurve
        '
        Me.btnCancelCurve.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelCurve.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCancelCurve.Location = New System.Drawing.Point(573, 139)
        Me.btnCancelCurve.Name = "btnCancelCurve"
        Me.btnCancelCurve.Size = New System.Drawing.Size(147, 25)
        Me.btnCancelCurve.TabIndex = 37
        Me.btnCancelCurve.Text = "Cancelar nova curva"
        Me.btnCancelCurve.UseVisualStyleBackColor = False
        '
        'txtDispSelCurva
        '
        Me.txtDispSelCurva.Location = New System.Drawing.Point(180, 59)
        Me.txtDispSelCurva.Name = "txtDispSelCurva"
        Me.txtDispSelCurva.ReadOnly = True
        Me.txtDispSelCurva.Size = New System.Drawing.Size(509, 22)
        Me.txtDispSelCurva.TabIndex = 6
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(9, 60)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(138, 13)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "Dispositivo selecionado : "
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(7, 26)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(693, 29)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Informe os campos abaixo para que o cadastro da nova curva. Será necessário infor" & _
    "mar os campos Corrente de circuito(A) e a Integral de Joule (A²*s)"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label24.Location = New System.Drawing.Point(7, 8)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(129, 13)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "Cadastro de nova curva"
        '
        'pnlDisp
        '
        Me.pnlDisp.BackColor = System.Drawing.Color.White
        Me.pnlDisp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDisp.Controls.Add(Me.txtAction)
        Me.pnlDisp.Controls.Add(Me.pnlInfo)
        Me.pnlDisp.Controls.Add(Me.txtCodele)
        Me.pnlDisp.Controls.Add(Me.lblInfoDisp)
        Me.pnlDisp.Controls.Add(Me.lstTipoDisp)
        Me.pnlDisp.Controls.Add(Me.Label6)
        Me.pnlDisp.Controls.Add(Me.Panel4)
        Me.pnlDisp.Controls.Add(Me.txtDisj)
        Me.pnlDisp.Controls.Add(Me.Label19)
        Me.pnlDisp.Controls.Add(Me.txtCorrente)
        Me.pnlDisp.Controls.Add(Me.Label25)
        Me.pnlDisp.Controls.Add(Me.btnSaveDisp)
        Me.pnlDisp.Controls.Add(Me.btnCancelDisp)
        Me.pnlDisp.Controls.Add(Me.txtDispositivo)
        Me.pnlDisp.Controls.Add(Me.Label26)
        Me.pnlDisp.Controls.Add(Me.Label27)
        Me.pnlDisp.Controls.Add(Me.Label28)
        Me.pnlDisp.Location = New System.Drawing.Point(47, 23)
        Me.pnlDisp.Name = "pnlDisp"
        Me.pnlDisp.Size = New System.Drawing.Size(725, 482)
        Me.pnlDisp.TabIndex = 47
        Me.pnlDisp.Visible = False
        '
        'txtAction
        '
        Me.txtAction.Location = New System.Drawing.Point(10, 133)
        Me.txtAction.Name = "txtAction"
        Me.txtAction.Size = New System.Drawing.Size(68, 22)
        Me.txtAction.TabIndex = 60
        Me.txtAction.TabStop = False
        Me.txtAction.Visible = False
        '
        'pnlInfo
        '
        Me.pnlInfo.Controls.Add(Me.Label29)
        Me.pnlInfo.Controls.Add(Me.Label30)
        Me.pnlInfo.Controls.Add(Me.txtTensao)
        Me.pnlInfo.Controls.Add(Me.txtDispDr)
        Me.pnlInfo.Controls.Add(Me.Label31)
        Me.pnlInfo.Controls.Add(Me.Label35)
        Me.pnlInfo.Controls.Add(Me.txtCapacidade)
        Me.pnlInfo.Controls.Add(Me.txtFatorCaract)
        Me.pnlInfo.Controls.Add(Me.Label32)
        Me.pnlInfo.Controls.Add(Me.Label34)
        Me.pnlInfo.Controls.Add(Me.txtRuptura)
        Me.pnlInfo.Controls.Add(Me.txt5seg)
        Me.pnlInfo.Controls.Add(Me.Label33)
        Me.pnlInfo.Location = New System.Drawing.Point(153, 248)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(558, 113)
        Me.pnlInfo.TabIndex = 18
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(1, 5)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(550, 13)
        Me.Label29.TabIndex = 58
        Me.Label29.Text = "Cadastro inicial de propriedades : (Necessário para a criação de um novo disposi" & _
    "tivo ou novas tensões...)"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 34)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(52, 13)
        Me.Label30.TabIndex = 46
        Me.Label30.Text = "Tensão : "
        '
        'txtTensao
        '
        Me.txtTensao.Location = New System.Drawing.Point(146, 30)
        Me.txtTensao.Name = "txtTensao"
        Me.txtTensao.Size = New System.Drawing.Size(67, 22)
        Me.txtTensao.TabIndex = 19
        '
        'txtDispDr
        '
        Me.txtDispDr.Location = New System.Drawing.Point(348, 81)
        Me.txtDispDr.Name = "txtDispDr"
        Me.txtDispDr.Size = New System.Drawing.Size(67, 22)
        Me.txtDispDr.TabIndex = 24
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(3, 59)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(138, 13)
        Me.Label31.TabIndex = 48
        Me.Label31.Text = "Capacidade de corrente : "
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(226, 84)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(88, 13)
        Me.Label35.TabIndex = 56
        Me.Label35.Text = "Dispositivo DR :"
        '
        'txtCapacidade
        '
        Me.txtCapacidade.Location = New System.Drawing.Point(146, 56)
        Me.txtCapacidade.Name = "txtCapacidade"
        Me.txtCapacidade.Size = New System.Drawing.Size(67, 22)
        Me.txtCapacidade.TabIndex = 20
        '
        'txtFatorCaract
        '
        Me.txtFatorCaract.Location = New System.Drawing.Point(348, 55)
        Me.txtFatorCaract.Name = "txtFatorCaract"
        Me.txtFatorCaract.Size = New System.Drawing.Size(67, 22)
        Me.txtFatorCaract.TabIndex = 23
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(3, 84)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(119, 13)
        Me.Label32.TabIndex = 50
        Me.Label32.Text = "Corrente de ruptura : "
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(226, 58)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(112, 13)
        Me.Label34.TabIndex = 54
        Me.Label34.Text = "Fator Característico :"
        '
        'txtRuptura
        '
        Me.txtRuptura.Location = New System.Drawing.Point(146, 81)
        Me.txtRuptura.Name = "txtRuptura"
        Me.txtRuptura.Size = New System.Drawing.Size(67, 22)
        Me.txtRuptura.TabIndex = 21
        '
        'txt5seg
        '
        Me.txt5seg.Location = New System.Drawing.Point(348, 30)
        Me.txt5seg.Name = "txt5seg"
        Me.txt5seg.Size = New System.Drawing.Size(67, 22)
        Me.txt5seg.TabIndex = 22
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(226, 33)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(102, 13)
        Me.Label33.TabIndex = 52
        Me.Label33.Text = "Corrente p/5 seg. :"
        '
        'txtCodele
        '
        Me.txtCodele.Location = New System.Drawing.Point(10, 108)
        Me.txtCodele.Name = "txtCodele"
        Me.txtCodele.Size = New System.Drawing.Size(68, 22)
        Me.txtCodele.TabIndex = 58
        Me.txtCodele.TabStop = False
        Me.txtCodele.Visible = False
        '
        'lblInfoDisp
        '
        Me.lblInfoDisp.Location = New System.Drawing.Point(9, 386)
        Me.lblInfoDisp.Name = "lblInfoDisp"
        Me.lblInfoDisp.Size = New System.Drawing.Size(702, 55)
        Me.lblInfoDisp.TabIndex = 44
        Me.lblInfoDisp.Text = resources.GetString("lblInfoDisp.Text")
        '
        'lstTipoDisp
        '
        Me.lstTipoDisp.FormattingEnabled = True
        Me.lstTipoDisp.Location = New System.Drawing.Point(156, 84)
        Me.lstTipoDisp.Name = "lstTipoDisp"
        Me.lstTipoDisp.Size = New System.Drawing.Size(555, 160)
        Me.lstTipoDisp.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 13)
        Me.Label6.TabIndex = 42
        Me.Label6.Text = "Tipo do dispositivo : "
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Maroon
        Me.Panel4.Location = New System.Drawing.Point(347, 7)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(360, 2)
        Me.Panel4.TabIndex = 41
        '
        'txtDisj
        '
        Me.txtDisj.Location = New System.Drawing.Point(202, 449)
        Me.txtDisj.Name = "txtDisj"
        Me.txtDisj.Size = New System.Drawing.Size(68, 22)
        Me.txtDisj.TabIndex = 32
        Me.txtDisj.TabStop = False
        Me.txtDisj.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(162, 451)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 13)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "Disj :"
        Me.Label19.Visible = False
        '
        'txtCorrente
        '
        Me.txtCorrente.Location = New System.Drawing.Point(84, 450)
        Me.txtCorrente.Name = "txtCorrente"
        Me.txtCorrente.Size = New System.Drawing.Size(67, 22)
        Me.txtCorrente.TabIndex = 30
        Me.txtCorrente.TabStop = False
        Me.txtCorrente.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(17, 453)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(58, 13)
        Me.Label25.TabIndex = 29
        Me.Label25.Text = "Corrente :"
        Me.Label25.Visible = False
        '
        'btnSaveDisp
        '
        Me.btnSaveDisp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveDisp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSaveDisp.Location = New System.Drawing.Point(462, 446)
        Me.btnSaveDisp.Name = "btnSaveDisp"
        Me.btnSaveDisp.Size = New System.Drawing.Size(139, 25)
        Me.btnSaveDisp.TabIndex = 25
        Me.btnSaveDisp.Text = "&Salvar informações"
        Me.btnSaveDisp.UseVisualStyleBackColor = False
        '
        'btnCancelDisp
        '
        Me.btnCancelDisp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelDisp.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCancelDisp.Location = New System.Drawing.Point(608, 446)
        Me.btnCancelDisp.Name = "btnCancelDisp"
        Me.btnCancelDisp.Size = New System.Drawing.Size(111, 25)
        Me.btnCancelDisp.TabIndex = 26
        Me.btnCancelDisp.Text = "Cancelar"
        Me.btnCancelDisp.UseVisualStyleBackColor = False
        '
        'txtDispositivo
        '
        Me.txtDispositivo.Location = New System.Drawing.Point(156, 59)
        Me.txtDispositivo.MaxLength = 255
        Me.txtDispositivo.Name = "txtDispositivo"
        Me.txtDispositivo.Size = New System.Drawing.Size(555, 22)
        Me.txtDispositivo.TabIndex = 16
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(9, 60)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(141, 13)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "Descrição do dispositivo : "
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(7, 24)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(711, 29)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Informe abaixo os dados do novo dispositivo a ser criado. Após sua criação é indi" & _
    "cado que se cadastre suas propriedades e curvas se existirem."
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Maroon
        Me.Label28.Location = New System.Drawing.Point(7, 6)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(230, 13)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "Cadastro de novo dispositivo e de tensões "
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.Location = New System.Drawing.Point(299, 511)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(143, 25)
        Me.btnEdit.TabIndex = 13
        Me.btnEdit.Text = "&Editar dispositivo"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'frmDR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 541)
        Me.Controls.Add(Me.pnlDisp)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.pnlCurve)
        Me.Controls.Add(Me.pnlProp)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnDeleteTensao)
        Me.Controls.Add(Me.btnDeleteDisp)
        Me.Controls.Add(Me.btnNewTensao)
        Me.Controls.Add(Me.btnDeleteCurve)
        Me.Controls.Add(Me.btnNewCurve)
        Me.Controls.Add(Me.tdgJaule)
        Me.Controls.Add(Me.lblTitCurve)
        Me.Controls.Add(Me.btnDelProp)
        Me.Controls.Add(Me.btnNewProp)
        Me.Controls.Add(Me.tdgPropriedades)
        Me.Controls.Add(Me.lblTdgProp)
        Me.Controls.Add(Me.lbdTensoes)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbdDispositivos)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.mskCodten)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmDR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro e manutenção de dispositivos de proteção"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdgPropriedades, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdgJaule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlProp.ResumeLayout(False)
        Me.pnlProp.PerformLayout()
        Me.pnlCurve.ResumeLayout(False)
        Me.pnlCurve.PerformLayout()
        Me.pnlDisp.ResumeLayout(False)
        Me.pnlDisp.PerformLayout()
        Me.pnlInfo.ResumeLayout(False)
        Me.pnlInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
