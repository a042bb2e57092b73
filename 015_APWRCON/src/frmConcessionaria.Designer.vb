<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConcessionaria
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConcessionaria))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lstCONCES = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCodCons = New System.Windows.Forms.TextBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.chkCorrente = New System.Windows.Forms.CheckBox()
        Me.tdgConces = New System.Windows.Forms.DataGridView()
        Me.chkTensao = New System.Windows.Forms.CheckBox()
        Me.chkSistema = New System.Windows.Forms.CheckBox()
        Me.cmdNova = New System.Windows.Forms.Button()
        Me.cmdApagarC = New System.Windows.Forms.Button()
        Me.cmdRenomear = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCONCES = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbdConcesUtil = New System.Windows.Forms.ComboBox()
        Me.cmbSistema = New System.Windows.Forms.ComboBox()
        Me.labSistema = New System.Windows.Forms.Label()
        Me.cmbDeci = New System.Windows.Forms.ComboBox()
        Me.labDeci = New System.Windows.Forms.Label()
        Me.pnlAeleCons = New System.Windows.Forms.Panel()
        Me.cboCONSSET = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtCONSELTA = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtCONSELTP = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtCONSTER = New System.Windows.Forms.TextBox()
        Me.txtCONSNTER = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCONSNEU = New System.Windows.Forms.TextBox()
        Me.txtCONSNNEU = New System.Windows.Forms.TextBox()
        Me.txtCONSFAS = New System.Windows.Forms.TextBox()
        Me.txtCONSNFAS = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtCONSCHAVE = New System.Windows.Forms.TextBox()
        Me.txtCONSNCHAVE = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCONSFUS = New System.Windows.Forms.TextBox()
        Me.txtCONSNFUS = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtCONSDIS = New System.Windows.Forms.TextBox()
        Me.txtCONSNDIS = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtCONSPOTATE = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtCONSPOTDE = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboCONSDECI = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboCONSESQTIP = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCONSTENFF = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnSaveReg = New System.Windows.Forms.Button()
        Me.btnClosePnl = New System.Windows.Forms.Button()
        Me.txtCONSTENFN = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnAddData = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblInfoAlter = New System.Windows.Forms.Label()
        CType(Me.tdgConces, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAeleCons.SuspendLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(239, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cadastro e manutenção de concessionárias..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(9, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(915, 35)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'lstCONCES
        '
        Me.lstCONCES.FormattingEnabled = True
        Me.lstCONCES.Location = New System.Drawing.Point(93, 61)
        Me.lstCONCES.Name = "lstCONCES"
        Me.lstCONCES.Size = New System.Drawing.Size(137, 147)
        Me.lstCONCES.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(234, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Código:"
        '
        'txtCodCons
        '
        Me.txtCodCons.Enabled = False
        Me.txtCodCons.Location = New System.Drawing.Point(305, 61)
        Me.txtCodCons.Name = "txtCodCons"
        Me.txtCodCons.Size = New System.Drawing.Size(66, 22)
        Me.txtCodCons.TabIndex = 4
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(12, 534)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 7
        Me.btnHelp.Text = "Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(842, 533)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 28)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'chkCorrente
        '
        Me.chkCorrente.AutoSize = True
        Me.chkCorrente.Location = New System.Drawing.Point(237, 115)
        Me.chkCorrente.Name = "chkCorrente"
        Me.chkCorrente.Size = New System.Drawing.Size(421, 17)
        Me.chkCorrente.TabIndex = 2
        Me.chkCorrente.Text = "Nesta concessionária o cálculo é feito em função da corrente(A) de demanda."
        Me.chkCorrente.UseVisualStyleBackColor = True
        '
        'tdgConces
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightBlue
        Me.tdgConces.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.tdgConces.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tdgConces.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tdgConces.Location = New System.Drawing.Point(93, 217)
        Me.tdgConces.Name = "tdgConces"
        Me.tdgConces.Size = New System.Drawing.Size(824, 248)
        Me.tdgConces.TabIndex = 6
        '
        'chkTensao
        '
        Me.chkTensao.Location = New System.Drawing.Point(237, 139)
        Me.chkTensao.Name = "chkTensao"
        Me.chkTensao.Size = New System.Drawing.Size(680, 32)
        Me.chkTensao.TabIndex = 3
        Me.chkTensao.Text = "Existe mais de um valor para o fornecimento de tensão nesta concessionária (Por e" & _
            "xemplo: 127/220V e 220/380V)."
        Me.chkTensao.UseVisualStyleBackColor = True
        '
        'chkSistema
        '
        Me.chkSistema.Location = New System.Drawing.Point(237, 172)
        Me.chkSistema.Name = "chkSistema"
        Me.chkSistema.Size = New System.Drawing.Size(680, 36)
        Me.chkSistema.TabIndex = 4
        Me.chkSistema.Text = "Existe mais de um sistema de fornecimento de energia nesta concessionária (Por ex" & _
            "emplo: Estrela e Triângulo)."
        Me.chkSistema.UseVisualStyleBackColor = True
        '
        'cmdNova
        '
        Me.cmdNova.Location = New System.Drawing.Point(12, 61)
        Me.cmdNova.Name = "cmdNova"
        Me.cmdNova.Size = New System.Drawing.Size(75, 27)
        Me.cmdNova.TabIndex = 13
        Me.cmdNova.Text = "&Novo"
        Me.cmdNova.UseVisualStyleBackColor = True
        '
        'cmdApagarC
        '
        Me.cmdApagarC.Location = New System.Drawing.Point(12, 94)
        Me.cmdApagarC.Name = "cmdApagarC"
        Me.cmdApagarC.Size = New System.Drawing.Size(75, 27)
        Me.cmdApagarC.TabIndex = 14
        Me.cmdApagarC.Text = "&Excluir"
        Me.cmdApagarC.UseVisualStyleBackColor = True
        '
        'cmdRenomear
        '
        Me.cmdRenomear.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRenomear.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRenomear.Location = New System.Drawing.Point(12, 127)
        Me.cmdRenomear.Name = "cmdRenomear"
        Me.cmdRenomear.Size = New System.Drawing.Size(75, 27)
        Me.cmdRenomear.TabIndex = 15
        Me.cmdRenomear.Text = "&Salvar"
        Me.cmdRenomear.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(234, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Descrição:"
        '
        'txtCONCES
        '
        Me.txtCONCES.Location = New System.Drawing.Point(305, 85)
        Me.txtCONCES.Name = "txtCONCES"
        Me.txtCONCES.Size = New System.Drawing.Size(612, 22)
        Me.txtCONCES.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(333, 539)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(196, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Concessionária utilizada no projeto: "
        '
        'cbdConcesUtil
        '
        Me.cbdConcesUtil.FormattingEnabled = True
        Me.cbdConcesUtil.Location = New System.Drawing.Point(534, 537)
        Me.cbdConcesUtil.Name = "cbdConcesUtil"
        Me.cbdConcesUtil.Size = New System.Drawing.Size(121, 21)
        Me.cbdConcesUtil.TabIndex = 17
        '
        'cmbSistema
        '
        Me.cmbSistema.FormattingEnabled = True
        Me.cmbSistema.Location = New System.Drawing.Point(183, 536)
        Me.cmbSistema.Name = "cmbSistema"
        Me.cmbSistema.Size = New System.Drawing.Size(136, 21)
        Me.cmbSistema.TabIndex = 19
        Me.cmbSistema.Visible = False
        '
        'labSistema
        '
        Me.labSistema.AutoSize = True
        Me.labSistema.Location = New System.Drawing.Point(90, 540)
        Me.labSistema.Name = "labSistema"
        Me.labSistema.Size = New System.Drawing.Size(49, 13)
        Me.labSistema.TabIndex = 18
        Me.labSistema.Text = "Sistema:"
        Me.labSistema.Visible = False
        '
        'cmbDeci
        '
        Me.cmbDeci.FormattingEnabled = True
        Me.cmbDeci.Location = New System.Drawing.Point(183, 536)
        Me.cmbDeci.Name = "cmbDeci"
        Me.cmbDeci.Size = New System.Drawing.Size(137, 21)
        Me.cmbDeci.TabIndex = 21
        Me.cmbDeci.Visible = False
        '
        'labDeci
        '
        Me.labDeci.AutoSize = True
        Me.labDeci.Location = New System.Drawing.Point(90, 539)
        Me.labDeci.Name = "labDeci"
        Me.labDeci.Size = New System.Drawing.Size(75, 13)
        Me.labDeci.TabIndex = 20
        Me.labDeci.Text = "Potência por:"
        Me.labDeci.Visible = False
        '
        'pnlAeleCons
        '
        Me.pnlAeleCons.BackColor = System.Drawing.Color.Silver
        Me.pnlAeleCons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAeleCons.Controls.Add(Me.cboCONSSET)
        Me.pnlAeleCons.Controls.Add(Me.Label24)
        Me.pnlAeleCons.Controls.Add(Me.Label23)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSELTA)
        Me.pnlAeleCons.Controls.Add(Me.Label22)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSELTP)
        Me.pnlAeleCons.Controls.Add(Me.Label21)
        Me.pnlAeleCons.Controls.Add(Me.Label20)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSTER)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSNTER)
        Me.pnlAeleCons.Controls.Add(Me.Label19)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSNEU)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSNNEU)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSFAS)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSNFAS)
        Me.pnlAeleCons.Controls.Add(Me.Label18)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSCHAVE)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSNCHAVE)
        Me.pnlAeleCons.Controls.Add(Me.Label17)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSFUS)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSNFUS)
        Me.pnlAeleCons.Controls.Add(Me.Label16)
        Me.pnlAeleCons.Controls.Add(Me.Label15)
        Me.pnlAeleCons.Controls.Add(Me.Label14)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSDIS)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSNDIS)
        Me.pnlAeleCons.Controls.Add(Me.Label13)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSPOTATE)
        Me.pnlAeleCons.Controls.Add(Me.Label12)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSPOTDE)
        Me.pnlAeleCons.Controls.Add(Me.Label11)
        Me.pnlAeleCons.Controls.Add(Me.cboCONSDECI)
        Me.pnlAeleCons.Controls.Add(Me.Label10)
        Me.pnlAeleCons.Controls.Add(Me.cboCONSESQTIP)
        Me.pnlAeleCons.Controls.Add(Me.Label9)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSTENFF)
        Me.pnlAeleCons.Controls.Add(Me.Label8)
        Me.pnlAeleCons.Controls.Add(Me.Label7)
        Me.pnlAeleCons.Controls.Add(Me.btnSaveReg)
        Me.pnlAeleCons.Controls.Add(Me.btnClosePnl)
        Me.pnlAeleCons.Controls.Add(Me.txtCONSTENFN)
        Me.pnlAeleCons.Controls.Add(Me.Label6)
        Me.pnlAeleCons.Location = New System.Drawing.Point(946, 217)
        Me.pnlAeleCons.Name = "pnlAeleCons"
        Me.pnlAeleCons.Size = New System.Drawing.Size(658, 216)
        Me.pnlAeleCons.TabIndex = 9
        Me.pnlAeleCons.Visible = False
        '
        'cboCONSSET
        '
        Me.cboCONSSET.FormattingEnabled = True
        Me.cboCONSSET.Location = New System.Drawing.Point(536, 81)
        Me.cboCONSSET.Name = "cboCONSSET"
        Me.cboCONSSET.Size = New System.Drawing.Size(79, 21)
        Me.cboCONSSET.TabIndex = 52
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(445, 83)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 13)
        Me.Label24.TabIndex = 53
        Me.Label24.Text = "Sistema:"
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.Color.DimGray
        Me.Label23.Location = New System.Drawing.Point(10, 182)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(479, 31)
        Me.Label23.TabIndex = 51
        Me.Label23.Text = "Informe os campos acima para o cadastro de uma nova faixa de Tensão. Após salvar " & _
            "os dados, você poderá alterar diretamente alguma informação pendente na tabela a" & _
            "baixo..."
        '
        'txtCONSELTA
        '
        Me.txtCONSELTA.Location = New System.Drawing.Point(536, 57)
        Me.txtCONSELTA.Name = "txtCONSELTA"
        Me.txtCONSELTA.Size = New System.Drawing.Size(79, 22)
        Me.txtCONSELTA.TabIndex = 29
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(445, 58)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(91, 13)
        Me.Label22.TabIndex = 50
        Me.Label22.Text = "Eletroduto AÇO:"
        '
        'txtCONSELTP
        '
        Me.txtCONSELTP.Location = New System.Drawing.Point(536, 32)
        Me.txtCONSELTP.Name = "txtCONSELTP"
        Me.txtCONSELTP.Size = New System.Drawing.Size(79, 22)
        Me.txtCONSELTP.TabIndex = 28
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(445, 34)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 13)
        Me.Label21.TabIndex = 48
        Me.Label21.Text = "Eletroduto PVC:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(239, 160)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 13)
        Me.Label20.TabIndex = 47
        Me.Label20.Text = "Terra(mm²):"
        '
        'txtCONSTER
        '
        Me.txtCONSTER.Location = New System.Drawing.Point(358, 157)
        Me.txtCONSTER.Name = "txtCONSTER"
        Me.txtCONSTER.Size = New System.Drawing.Size(56, 22)
        Me.txtCONSTER.TabIndex = 27
        '
        'txtCONSNTER
        '
        Me.txtCONSNTER.Location = New System.Drawing.Point(313, 157)
        Me.txtCONSNTER.Name = "txtCONSNTER"
        Me.txtCONSNTER.Size = New System.Drawing.Size(37, 22)
        Me.txtCONSNTER.TabIndex = 26
        Me.txtCONSNTER.Text = "1"
        Me.txtCONSNTER.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(239, 134)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(74, 13)
        Me.Label19.TabIndex = 44
        Me.Label19.Text = "Neutro(mm²):"
        '
        'txtCONSNEU
        '
        Me.txtCONSNEU.Location = New System.Drawing.Point(358, 132)
        Me.txtCONSNEU.Name = "txtCONSNEU"
        Me.txtCONSNEU.Size = New System.Drawing.Size(56, 22)
        Me.txtCONSNEU.TabIndex = 25
        '
        'txtCONSNNEU
        '
        Me.txtCONSNNEU.Location = New System.Drawing.Point(313, 132)
        Me.txtCONSNNEU.Name = "txtCONSNNEU"
        Me.txtCONSNNEU.Size = New System.Drawing.Size(37, 22)
        Me.txtCONSNNEU.TabIndex = 24
        Me.txtCONSNNEU.Text = "1"
        Me.txtCONSNNEU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCONSFAS
        '
        Me.txtCONSFAS.Location = New System.Drawing.Point(358, 107)
        Me.txtCONSFAS.Name = "txtCONSFAS"
        Me.txtCONSFAS.Size = New System.Drawing.Size(56, 22)
        Me.txtCONSFAS.TabIndex = 23
        '
        'txtCONSNFAS
        '
        Me.txtCONSNFAS.Location = New System.Drawing.Point(313, 107)
        Me.txtCONSNFAS.Name = "txtCONSNFAS"
        Me.txtCONSNFAS.Size = New System.Drawing.Size(37, 22)
        Me.txtCONSNFAS.TabIndex = 22
        Me.txtCONSNFAS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(239, 109)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(61, 13)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "Fase(mm²):"
        '
        'txtCONSCHAVE
        '
        Me.txtCONSCHAVE.Location = New System.Drawing.Point(358, 82)
        Me.txtCONSCHAVE.Name = "txtCONSCHAVE"
        Me.txtCONSCHAVE.Size = New System.Drawing.Size(56, 22)
        Me.txtCONSCHAVE.TabIndex = 21
        '
        'txtCONSNCHAVE
        '
        Me.txtCONSNCHAVE.Location = New System.Drawing.Point(313, 82)
        Me.txtCONSNCHAVE.Name = "txtCONSNCHAVE"
        Me.txtCONSNCHAVE.Size = New System.Drawing.Size(37, 22)
        Me.txtCONSNCHAVE.TabIndex = 20
        Me.txtCONSNCHAVE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(239, 84)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 13)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "Chave:"
        '
        'txtCONSFUS
        '
        Me.txtCONSFUS.Location = New System.Drawing.Point(358, 58)
        Me.txtCONSFUS.Name = "txtCONSFUS"
        Me.txtCONSFUS.Size = New System.Drawing.Size(56, 22)
        Me.txtCONSFUS.TabIndex = 19
        '
        'txtCONSNFUS
        '
        Me.txtCONSNFUS.Location = New System.Drawing.Point(313, 58)
        Me.txtCONSNFUS.Name = "txtCONSNFUS"
        Me.txtCONSNFUS.Size = New System.Drawing.Size(37, 22)
        Me.txtCONSNFUS.TabIndex = 18
        Me.txtCONSNFUS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(239, 60)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Fusível:"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(314, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 13)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Nro:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(362, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 13)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Valor:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCONSDIS
        '
        Me.txtCONSDIS.Location = New System.Drawing.Point(358, 34)
        Me.txtCONSDIS.Name = "txtCONSDIS"
        Me.txtCONSDIS.Size = New System.Drawing.Size(56, 22)
        Me.txtCONSDIS.TabIndex = 17
        '
        'txtCONSNDIS
        '
        Me.txtCONSNDIS.Location = New System.Drawing.Point(313, 34)
        Me.txtCONSNDIS.Name = "txtCONSNDIS"
        Me.txtCONSNDIS.Size = New System.Drawing.Size(37, 22)
        Me.txtCONSNDIS.TabIndex = 16
        Me.txtCONSNDIS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(239, 36)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Disjuntor:"
        '
        'txtCONSPOTATE
        '
        Me.txtCONSPOTATE.Location = New System.Drawing.Point(102, 155)
        Me.txtCONSPOTATE.Name = "txtCONSPOTATE"
        Me.txtCONSPOTATE.Size = New System.Drawing.Size(101, 22)
        Me.txtCONSPOTATE.TabIndex = 15
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 155)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Potência até:"
        '
        'txtCONSPOTDE
        '
        Me.txtCONSPOTDE.Location = New System.Drawing.Point(102, 131)
        Me.txtCONSPOTDE.Name = "txtCONSPOTDE"
        Me.txtCONSPOTDE.Size = New System.Drawing.Size(101, 22)
        Me.txtCONSPOTDE.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 131)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Potência de:"
        '
        'cboCONSDECI
        '
        Me.cboCONSDECI.FormattingEnabled = True
        Me.cboCONSDECI.Location = New System.Drawing.Point(102, 106)
        Me.cboCONSDECI.Name = "cboCONSDECI"
        Me.cboCONSDECI.Size = New System.Drawing.Size(98, 21)
        Me.cboCONSDECI.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 109)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Potência por:"
        '
        'cboCONSESQTIP
        '
        Me.cboCONSESQTIP.FormattingEnabled = True
        Me.cboCONSESQTIP.Location = New System.Drawing.Point(102, 82)
        Me.cboCONSESQTIP.Name = "cboCONSESQTIP"
        Me.cboCONSESQTIP.Size = New System.Drawing.Size(52, 21)
        Me.cboCONSESQTIP.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Fases:"
        '
        'txtCONSTENFF
        '
        Me.txtCONSTENFF.Location = New System.Drawing.Point(102, 59)
        Me.txtCONSTENFF.Name = "txtCONSTENFF"
        Me.txtCONSTENFF.Size = New System.Drawing.Size(98, 22)
        Me.txtCONSTENFF.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Tensão(V) F-F:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(177, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Inserção de nova faixa de dados:"
        '
        'btnSaveReg
        '
        Me.btnSaveReg.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSaveReg.Location = New System.Drawing.Point(495, 186)
        Me.btnSaveReg.Name = "btnSaveReg"
        Me.btnSaveReg.Size = New System.Drawing.Size(75, 23)
        Me.btnSaveReg.TabIndex = 30
        Me.btnSaveReg.Text = "&Salvar"
        Me.btnSaveReg.UseVisualStyleBackColor = False
        '
        'btnClosePnl
        '
        Me.btnClosePnl.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnClosePnl.Location = New System.Drawing.Point(578, 186)
        Me.btnClosePnl.Name = "btnClosePnl"
        Me.btnClosePnl.Size = New System.Drawing.Size(75, 23)
        Me.btnClosePnl.TabIndex = 31
        Me.btnClosePnl.Text = "&Fechar"
        Me.btnClosePnl.UseVisualStyleBackColor = False
        '
        'txtCONSTENFN
        '
        Me.txtCONSTENFN.Location = New System.Drawing.Point(102, 35)
        Me.txtCONSTENFN.Name = "txtCONSTENFN"
        Me.txtCONSTENFN.Size = New System.Drawing.Size(98, 22)
        Me.txtCONSTENFN.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Tensão(V) F-N:"
        '
        'btnAddData
        '
        Me.btnAddData.Location = New System.Drawing.Point(946, 185)
        Me.btnAddData.Name = "btnAddData"
        Me.btnAddData.Size = New System.Drawing.Size(75, 23)
        Me.btnAddData.TabIndex = 5
        Me.btnAddData.Text = "&Novo"
        Me.btnAddData.UseVisualStyleBackColor = True
        Me.btnAddData.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.ForeColor = System.Drawing.Color.Maroon
        Me.lblInfo.Location = New System.Drawing.Point(728, 67)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(189, 13)
        Me.lblInfo.TabIndex = 22
        Me.lblInfo.Text = "Cadastrando nova concessionária..."
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(90, 470)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(827, 55)
        Me.Label25.TabIndex = 23
        Me.Label25.Text = resources.GetString("Label25.Text")
        '
        'lblInfoAlter
        '
        Me.lblInfoAlter.AutoSize = True
        Me.lblInfoAlter.ForeColor = System.Drawing.Color.Maroon
        Me.lblInfoAlter.Location = New System.Drawing.Point(90, 517)
        Me.lblInfoAlter.Name = "lblInfoAlter"
        Me.lblInfoAlter.Size = New System.Drawing.Size(197, 13)
        Me.lblInfoAlter.TabIndex = 24
        Me.lblInfoAlter.Text = "Para alterar o valor, selecione abaixo:"
        Me.lblInfoAlter.Visible = False
        '
        'frmConcessionaria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(929, 567)
        Me.Controls.Add(Me.lblInfoAlter)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnAddData)
        Me.Controls.Add(Me.pnlAeleCons)
        Me.Controls.Add(Me.cbdConcesUtil)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdRenomear)
        Me.Controls.Add(Me.cmdApagarC)
        Me.Controls.Add(Me.cmdNova)
        Me.Controls.Add(Me.chkSistema)
        Me.Controls.Add(Me.chkTensao)
        Me.Controls.Add(Me.tdgConces)
        Me.Controls.Add(Me.chkCorrente)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.txtCONCES)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCodCons)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lstCONCES)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbDeci)
        Me.Controls.Add(Me.labDeci)
        Me.Controls.Add(Me.cmbSistema)
        Me.Controls.Add(Me.labSistema)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmConcessionaria"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Concessionárias"
        CType(Me.tdgConces, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAeleCons.ResumeLayout(False)
        Me.pnlAeleCons.PerformLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstCONCES As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCodCons As System.Windows.Forms.TextBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents chkCorrente As System.Windows.Forms.CheckBox
    Friend WithEvents tdgConces As System.Windows.Forms.DataGridView
    Friend WithEvents chkTensao As System.Windows.Forms.CheckBox
    Friend WithEvents chkSistema As System.Windows.Forms.CheckBox
    Friend WithEvents cmdNova As System.Windows.Forms.Button
    Friend WithEvents cmdApagarC As System.Windows.Forms.Button
    Friend WithEvents cmdRenomear As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCONCES As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbdConcesUtil As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSistema As System.Windows.Forms.ComboBox
    Friend WithEvents labSistema As System.Windows.Forms.Label
    Friend WithEvents cmbDeci As System.Windows.Forms.ComboBox
    Friend WithEvents labDeci As System.Windows.Forms.Label
    Friend WithEvents pnlAeleCons As System.Windows.Forms.Panel
    Friend WithEvents btnSaveReg As System.Windows.Forms.Button
    Friend WithEvents btnClosePnl As System.Windows.Forms.Button
    Friend WithEvents txtCONSTENFN As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnAddData As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboCONSESQTIP As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCONSTENFF As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboCONSDECI As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCONSPOTATE As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtCONSPOTDE As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtCONSFUS As System.Windows.Forms.TextBox
    Friend WithEvents txtCONSNFUS As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtCONSDIS As System.Windows.Forms.TextBox
    Friend WithEvents txtCONSNDIS As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtCONSCHAVE As System.Windows.Forms.TextBox
    Friend WithEvents txtCONSNCHAVE As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtCONSTER As System.Windows.Forms.TextBox
    Friend WithEvents txtCONSNTER As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtCONSNEU As System.Windows.Forms.TextBox
    Friend WithEvents txtCONSNNEU As System.Windows.Forms.TextBox
    Friend WithEvents txtCONSFAS As System.Windows.Forms.TextBox
    Friend WithEvents txtCONSNFAS As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCONSELTA As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtCONSELTP As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboCONSSET As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents lblInfoAlter As System.Windows.Forms.Label
End Class
