Partial Class frmDimension
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.labCondutor = New System.Windows.Forms.Label()
        Me.labTipo = New System.Windows.Forms.Label()
        Me.cbdCONDUTOR = New System.Windows.Forms.ComboBox()
        Me.cbdMAN = New System.Windows.Forms.ComboBox()
        Me.labEsquema = New System.Windows.Forms.Label()
        Me.labSMinT = New System.Windows.Forms.Label()
        Me.labLen = New System.Windows.Forms.Label()
        Me.cbdESQUEMA = New System.Windows.Forms.ComboBox()
        Me.cbdSMin = New System.Windows.Forms.ComboBox()
        Me.cmbTemperatura = New System.Windows.Forms.ComboBox()
        Me.txtLen = New System.Windows.Forms.TextBox()
        Me.txtTensao = New System.Windows.Forms.TextBox()
        Me.labTTensao = New System.Windows.Forms.Label()
        Me.labTemperatura = New System.Windows.Forms.Label()
        Me.labQTensao = New System.Windows.Forms.Label()
        Me.cmbQTensao = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbMagnetico = New System.Windows.Forms.ComboBox()
        Me.labProtecao = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbdProtecao = New System.Windows.Forms.ComboBox()
        Me.cboDR = New System.Windows.Forms.ComboBox()
        Me.labFator = New System.Windows.Forms.Label()
        Me.txtFator = New System.Windows.Forms.TextBox()
        Me.txtCCircuito = New System.Windows.Forms.TextBox()
        Me.labPresumida = New System.Windows.Forms.Label()
        Me.pctManeira = New System.Windows.Forms.PictureBox()
        Me.cmbUmaVariasCam = New System.Windows.Forms.ComboBox()
        Me.labCONDUTORES = New System.Windows.Forms.Label()
        Me.labCOND = New System.Windows.Forms.Label()
        Me.txtSMin = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.labHarmonicas = New System.Windows.Forms.Label()
        Me.txtHarmonicas = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.labEsqAterramento = New System.Windows.Forms.Label()
        Me.cmbEsqAterramento = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label_ = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.labNumCircuitos = New System.Windows.Forms.Label()
        Me.panNroCircuitos = New System.Windows.Forms.Panel()
        Me.txtNroCircuitos = New System.Windows.Forms.TextBox()
        Me.panNroCirPCamada = New System.Windows.Forms.Panel()
        Me.txtNroCirPCamada = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.panContEspTrif = New System.Windows.Forms.Panel()
        Me.cmbContEspTrif = New System.Windows.Forms.ComboBox()
        Me.labContEspTrif = New System.Windows.Forms.Label()
        Me.panContTrif = New System.Windows.Forms.Panel()
        Me.cmbContTrif = New System.Windows.Forms.ComboBox()
        Me.labContTrif = New System.Windows.Forms.Label()
        Me.panCamadas = New System.Windows.Forms.Panel()
        Me.cmbCamadas = New System.Windows.Forms.ComboBox()
        Me.labCamadas = New System.Windows.Forms.Label()
        Me.panD2 = New System.Windows.Forms.Panel()
        Me.cmbDist = New System.Windows.Forms.ComboBox()
        Me.labDist = New System.Windows.Forms.Label()
        Me.panD1 = New System.Windows.Forms.Panel()
        Me.cmbEspac = New System.Windows.Forms.ComboBox()
        Me.labEspac = New System.Windows.Forms.Label()
        Me.panHorVer = New System.Windows.Forms.Panel()
        Me.cmbHorVer = New System.Windows.Forms.ComboBox()
        Me.labHorVer = New System.Windows.Forms.Label()
        Me.panResistividade = New System.Windows.Forms.Panel()
        Me.cmbResistividade = New System.Windows.Forms.ComboBox()
        Me.labResistividade = New System.Windows.Forms.Label()
        Me.panNroCamadasHoriz = New System.Windows.Forms.Panel()
        Me.txtNroCamadasHoriz = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.panEspacamento = New System.Windows.Forms.Panel()
        Me.cmbEspacamento = New System.Windows.Forms.ComboBox()
        Me.labEspacamento = New System.Windows.Forms.Label()
        Me.pctAgrupamento1 = New System.Windows.Forms.PictureBox()
        Me.pctAgrupamento2 = New System.Windows.Forms.PictureBox()
        Me.pctAgrupamento3 = New System.Windows.Forms.PictureBox()
        Me.pctAgrupamento4 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.labFatCor = New System.Windows.Forms.Label()
        Me.labIp = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.labTIp = New System.Windows.Forms.Label()
        Me.cmdSair = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdCriterios = New System.Windows.Forms.Button()
        Me.labCriterio = New System.Windows.Forms.Label()
        Me.labSecTerra = New System.Windows.Forms.Label()
        Me.labSecNeutro = New System.Windows.Forms.Label()
        Me.labTerra = New System.Windows.Forms.Label()
        Me.labNeutro = New System.Windows.Forms.Label()
        Me.labSecao = New System.Windows.Forms.Label()
        Me.labFase = New System.Windows.Forms.Label()
        Me.labTSecao = New System.Windows.Forms.Label()
        Me.panUmaVariasCam = New System.Windows.Forms.Panel()
        Me.txtQTensao = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SSCommand1 = New System.Windows.Forms.Button()
        Me.panMaioresInformacoes = New System.Windows.Forms.Panel()
        Me.labQuedatensao = New System.Windows.Forms.Label()
        Me.labMaterial = New System.Windows.Forms.Label()
        Me.labIsolacao = New System.Windows.Forms.Label()
        Me.labSecoes = New System.Windows.Forms.Label()
        Me.labManeira = New System.Windows.Forms.Label()
        Me.labF3 = New System.Windows.Forms.Label()
        Me.labF2 = New System.Windows.Forms.Label()
        Me.labF1 = New System.Windows.Forms.Label()
        Me.labIpCorrigido = New System.Windows.Forms.Label()
        Me.labQuedatensaoT = New System.Windows.Forms.Label()
        Me.labMaterialT = New System.Windows.Forms.Label()
        Me.labIsolacaoT = New System.Windows.Forms.Label()
        Me.labSecoesT = New System.Windows.Forms.Label()
        Me.labManeiraT = New System.Windows.Forms.Label()
        Me.labF3T = New System.Windows.Forms.Label()
        Me.labF2T = New System.Windows.Forms.Label()
        Me.labF1T = New System.Windows.Forms.Label()
        Me.labIpCorrigidoT = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.panMagnetico = New System.Windows.Forms.Panel()
        Me.panHarmonicas = New System.Windows.Forms.Panel()
        Me.panEsqAterramento = New System.Windows.Forms.Panel()
        Me.cmdCCircuito = New System.Windows.Forms.Button()
        Me.cmdMaioresInformacoes = New System.Windows.Forms.Label()
        Me.pnlLoad = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        CType(Me.pctManeira, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panNroCircuitos.SuspendLayout()
        Me.panNroCirPCamada.SuspendLayout()
        Me.panContEspTrif.SuspendLayout()
        Me.panContTrif.SuspendLayout()
        Me.panCamadas.SuspendLayout()
        Me.panD2.SuspendLayout()
        Me.panD1.SuspendLayout()
        Me.panHorVer.SuspendLayout()
        Me.panResistividade.SuspendLayout()
        Me.panNroCamadasHoriz.SuspendLayout()
        Me.panEspacamento.SuspendLayout()
        CType(Me.pctAgrupamento1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctAgrupamento2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctAgrupamento3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctAgrupamento4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.panMaioresInformacoes.SuspendLayout()
        Me.panMagnetico.SuspendLayout()
        Me.panHarmonicas.SuspendLayout()
        Me.panEsqAterramento.SuspendLayout()
        Me.pnlLoad.SuspendLayout()
        Me.SuspendLayout()
        '
        'labCondutor
        '
        Me.labCondutor.AutoSize = True
        Me.labCondutor.Location = New System.Drawing.Point(2, 9)
        Me.labCondutor.Name = "labCondutor"
        Me.labCondutor.Size = New System.Drawing.Size(53, 13)
        Me.labCondutor.TabIndex = 0
        Me.labCondutor.Text = "Condutor:"
        '
        'labTipo
        '
        Me.labTipo.AutoSize = True
        Me.labTipo.Location = New System.Drawing.Point(2, 33)
        Me.labTipo.Name = "labTipo"
        Me.labTipo.Size = New System.Drawing.Size(99, 13)
        Me.labTipo.TabIndex = 1
        Me.labTipo.Text = "Maneira de instalar:"
        '
        'cbdCONDUTOR
        '
        Me.cbdCONDUTOR.FormattingEnabled = True
        Me.cbdCONDUTOR.Location = New System.Drawing.Point(113, 6)
        Me.cbdCONDUTOR.Name = "cbdCONDUTOR"
        Me.cbdCONDUTOR.Size = New System.Drawing.Size(403, 21)
        Me.cbdCONDUTOR.TabIndex = 2
        '
        'cbdMAN
        '
        Me.cbdMAN.FormattingEnabled = True
        Me.cbdMAN.Location = New System.Drawing.Point(113, 30)
        Me.cbdMAN.Name = "cbdMAN"
        Me.cbdMAN.Size = New System.Drawing.Size(403, 21)
        Me.cbdMAN.TabIndex = 3
        '
        'labEsquema
        '
        Me.labEsquema.AutoSize = True
        Me.labEsquema.Location = New System.Drawing.Point(2, 57)
        Me.labEsquema.Name = "labEsquema"
        Me.labEsquema.Size = New System.Drawing.Size(47, 13)
        Me.labEsquema.TabIndex = 4
        Me.labEsquema.Text = "Sistema:"
        '
        'labSMinT
        '
        Me.labSMinT.AutoSize = True
        Me.labSMinT.Location = New System.Drawing.Point(2, 82)
        Me.labSMinT.Name = "labSMinT"
        Me.labSMinT.Size = New System.Drawing.Size(79, 13)
        Me.labSMinT.TabIndex = 5
        Me.labSMinT.Text = "Seção Mínima:"
        '
        'labLen
        '
        Me.labLen.AutoSize = True
        Me.labLen.Location = New System.Drawing.Point(2, 106)
        Me.labLen.Name = "labLen"
        Me.labLen.Size = New System.Drawing.Size(71, 13)
        Me.labLen.TabIndex = 6
        Me.labLen.Text = "Comprimento:"
        '
        'cbdESQUEMA
        '
        Me.cbdESQUEMA.FormattingEnabled = True
        Me.cbdESQUEMA.Location = New System.Drawing.Point(113, 54)
        Me.cbdESQUEMA.Name = "cbdESQUEMA"
        Me.cbdESQUEMA.Size = New System.Drawing.Size(403, 21)
        Me.cbdESQUEMA.TabIndex = 7
        '
        'cbdSMin
        '
        Me.cbdSMin.FormattingEnabled = True
        Me.cbdSMin.Location = New System.Drawing.Point(113, 79)
        Me.cbdSMin.Name = "cbdSMin"
        Me.cbdSMin.Size = New System.Drawing.Size(403, 21)
        Me.cbdSMin.TabIndex = 8
        '
        'cmbTemperatura
        '
        Me.cmbTemperatura.FormattingEnabled = True
        Me.cmbTemperatura.Location = New System.Drawing.Point(437, 103)
        Me.cmbTemperatura.Name = "cmbTemperatura"
        Me.cmbTemperatura.Size = New System.Drawing.Size(79, 21)
        Me.cmbTemperatura.TabIndex = 9
        '
        'txtLen
        '
        Me.txtLen.Location = New System.Drawing.Point(113, 103)
        Me.txtLen.Name = "txtLen"
        Me.txtLen.Size = New System.Drawing.Size(61, 20)
        Me.txtLen.TabIndex = 10
        '
        'txtTensao
        '
        Me.txtTensao.Location = New System.Drawing.Point(257, 103)
        Me.txtTensao.Name = "txtTensao"
        Me.txtTensao.Size = New System.Drawing.Size(61, 20)
        Me.txtTensao.TabIndex = 12
        '
        'labTTensao
        '
        Me.labTTensao.AutoSize = True
        Me.labTTensao.Location = New System.Drawing.Point(187, 106)
        Me.labTTensao.Name = "labTTensao"
        Me.labTTensao.Size = New System.Drawing.Size(59, 13)
        Me.labTTensao.TabIndex = 11
        Me.labTTensao.Text = "Tensão(V):"
        '
        'labTemperatura
        '
        Me.labTemperatura.AutoSize = True
        Me.labTemperatura.Location = New System.Drawing.Point(332, 106)
        Me.labTemperatura.Name = "labTemperatura"
        Me.labTemperatura.Size = New System.Drawing.Size(87, 13)
        Me.labTemperatura.TabIndex = 13
        Me.labTemperatura.Text = "Temperatura(°C):"
        '
        'labQTensao
        '
        Me.labQTensao.AutoSize = True
        Me.labQTensao.Location = New System.Drawing.Point(2, 150)
        Me.labQTensao.Name = "labQTensao"
        Me.labQTensao.Size = New System.Drawing.Size(135, 13)
        Me.labQTensao.TabIndex = 14
        Me.labQTensao.Text = "Queda de Tensão Máxima:"
        '
        'cmbQTensao
        '
        Me.cmbQTensao.FormattingEnabled = True
        Me.cmbQTensao.Items.AddRange(New Object() {"Alimentada por ramal de baixa tensão", "Alimentada por subestação ou transformador / Com fonte própria"})
        Me.cmbQTensao.Location = New System.Drawing.Point(167, 148)
        Me.cmbQTensao.Name = "cmbQTensao"
        Me.cmbQTensao.Size = New System.Drawing.Size(349, 21)
        Me.cmbQTensao.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Tipo do eletroduto ou calha:"
        '
        'cmbMagnetico
        '
        Me.cmbMagnetico.FormattingEnabled = True
        Me.cmbMagnetico.Items.AddRange(New Object() {"Magnético", "Não Magnético"})
        Me.cmbMagnetico.Location = New System.Drawing.Point(165, 3)
        Me.cmbMagnetico.Name = "cmbMagnetico"
        Me.cmbMagnetico.Size = New System.Drawing.Size(195, 21)
        Me.cmbMagnetico.TabIndex = 17
        '
        'labProtecao
        '
        Me.labProtecao.AutoSize = True
        Me.labProtecao.Location = New System.Drawing.Point(2, 222)
        Me.labProtecao.Name = "labProtecao"
        Me.labProtecao.Size = New System.Drawing.Size(122, 13)
        Me.labProtecao.TabIndex = 18
        Me.labProtecao.Text = "Dispositivo de Proteção:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(2, 246)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Dispositivo DR:"
        Me.Label6.Visible = False
        '
        'cbdProtecao
        '
        Me.cbdProtecao.FormattingEnabled = True
        Me.cbdProtecao.Location = New System.Drawing.Point(167, 219)
        Me.cbdProtecao.Name = "cbdProtecao"
        Me.cbdProtecao.Size = New System.Drawing.Size(349, 21)
        Me.cbdProtecao.TabIndex = 20
        '
        'cboDR
        '
        Me.cboDR.FormattingEnabled = True
        Me.cboDR.Location = New System.Drawing.Point(167, 243)
        Me.cboDR.Name = "cboDR"
        Me.cboDR.Size = New System.Drawing.Size(349, 21)
        Me.cboDR.TabIndex = 21
        Me.cboDR.Visible = False
        '
        'labFator
        '
        Me.labFator.AutoSize = True
        Me.labFator.Location = New System.Drawing.Point(2, 270)
        Me.labFator.Name = "labFator"
        Me.labFator.Size = New System.Drawing.Size(252, 13)
        Me.labFator.TabIndex = 22
        Me.labFator.Text = "Fator de correção da Corrente Nominal do Disjuntor:"
        '
        'txtFator
        '
        Me.txtFator.Location = New System.Drawing.Point(274, 267)
        Me.txtFator.Name = "txtFator"
        Me.txtFator.Size = New System.Drawing.Size(61, 20)
        Me.txtFator.TabIndex = 23
        '
        'txtCCircuito
        '
        Me.txtCCircuito.Location = New System.Drawing.Point(274, 289)
        Me.txtCCircuito.Name = "txtCCircuito"
        Me.txtCCircuito.Size = New System.Drawing.Size(61, 20)
        Me.txtCCircuito.TabIndex = 24
        '
        'labPresumida
        '
        Me.labPresumida.AutoSize = True
        Me.labPresumida.Location = New System.Drawing.Point(2, 292)
        Me.labPresumida.Name = "labPresumida"
        Me.labPresumida.Size = New System.Drawing.Size(151, 13)
        Me.labPresumida.TabIndex = 25
        Me.labPresumida.Text = "Corrente de Curto-Circuito(KA):"
        '
        'pctManeira
        '
        Me.pctManeira.BackColor = System.Drawing.Color.White
        Me.pctManeira.Location = New System.Drawing.Point(522, 6)
        Me.pctManeira.Name = "pctManeira"
        Me.pctManeira.Size = New System.Drawing.Size(93, 45)
        Me.pctManeira.TabIndex = 26
        Me.pctManeira.TabStop = False
        '
        'cmbUmaVariasCam
        '
        Me.cmbUmaVariasCam.FormattingEnabled = True
        Me.cmbUmaVariasCam.Items.AddRange(New Object() {"Uma camada", "Várias camadas"})
        Me.cmbUmaVariasCam.Location = New System.Drawing.Point(534, 219)
        Me.cmbUmaVariasCam.Name = "cmbUmaVariasCam"
        Me.cmbUmaVariasCam.Size = New System.Drawing.Size(87, 21)
        Me.cmbUmaVariasCam.TabIndex = 27
        '
        'labCONDUTORES
        '
        Me.labCONDUTORES.Location = New System.Drawing.Point(522, 57)
        Me.labCONDUTORES.Name = "labCONDUTORES"
        Me.labCONDUTORES.Size = New System.Drawing.Size(39, 13)
        Me.labCONDUTORES.TabIndex = 28
        Me.labCONDUTORES.Text = "2"
        Me.labCONDUTORES.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labCOND
        '
        Me.labCOND.AutoSize = True
        Me.labCOND.Location = New System.Drawing.Point(561, 57)
        Me.labCOND.Name = "labCOND"
        Me.labCOND.Size = New System.Drawing.Size(60, 13)
        Me.labCOND.TabIndex = 29
        Me.labCOND.Text = "condutores"
        '
        'txtSMin
        '
        Me.txtSMin.Location = New System.Drawing.Point(522, 79)
        Me.txtSMin.Name = "txtSMin"
        Me.txtSMin.Size = New System.Drawing.Size(39, 20)
        Me.txtSMin.TabIndex = 30
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(567, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "mm²"
        '
        'labHarmonicas
        '
        Me.labHarmonicas.AutoSize = True
        Me.labHarmonicas.Location = New System.Drawing.Point(1, 7)
        Me.labHarmonicas.Name = "labHarmonicas"
        Me.labHarmonicas.Size = New System.Drawing.Size(159, 13)
        Me.labHarmonicas.TabIndex = 32
        Me.labHarmonicas.Text = "Porcentagem de harmônicas(%):"
        '
        'txtHarmonicas
        '
        Me.txtHarmonicas.Location = New System.Drawing.Point(175, 3)
        Me.txtHarmonicas.Name = "txtHarmonicas"
        Me.txtHarmonicas.Size = New System.Drawing.Size(51, 20)
        Me.txtHarmonicas.TabIndex = 33
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(240, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "(0 a 100)"
        '
        'labEsqAterramento
        '
        Me.labEsqAterramento.AutoSize = True
        Me.labEsqAterramento.Location = New System.Drawing.Point(4, 6)
        Me.labEsqAterramento.Name = "labEsqAterramento"
        Me.labEsqAterramento.Size = New System.Drawing.Size(128, 13)
        Me.labEsqAterramento.TabIndex = 35
        Me.labEsqAterramento.Text = "Esquema de aterramento:"
        '
        'cmbEsqAterramento
        '
        Me.cmbEsqAterramento.FormattingEnabled = True
        Me.cmbEsqAterramento.Items.AddRange(New Object() {"TN", "IT sem neutro distribuído", "IT com neutro distribuído"})
        Me.cmbEsqAterramento.Location = New System.Drawing.Point(136, 3)
        Me.cmbEsqAterramento.Name = "cmbEsqAterramento"
        Me.cmbEsqAterramento.Size = New System.Drawing.Size(77, 21)
        Me.cmbEsqAterramento.TabIndex = 36
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label3.Location = New System.Drawing.Point(2, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(619, 13)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "-----------------------------------------------------------------------------------------------------------------------------------------------------"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_
        '
        Me.Label_.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label_.Location = New System.Drawing.Point(2, 197)
        Me.Label_.Name = "Label_"
        Me.Label_.Size = New System.Drawing.Size(619, 13)
        Me.Label_.TabIndex = 38
        Me.Label_.Text = "-----------------------------------------------------------------------------------------------------------------------------------------------------"
        Me.Label_.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label7.Location = New System.Drawing.Point(2, 336)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(619, 13)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "-----------------------------------------------------------------------------------------------------------------------------------------------------"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'labNumCircuitos
        '
        Me.labNumCircuitos.AutoSize = True
        Me.labNumCircuitos.Location = New System.Drawing.Point(6, 8)
        Me.labNumCircuitos.Name = "labNumCircuitos"
        Me.labNumCircuitos.Size = New System.Drawing.Size(105, 13)
        Me.labNumCircuitos.TabIndex = 40
        Me.labNumCircuitos.Text = "Número de Circuitos:"
        '
        'panNroCircuitos
        '
        Me.panNroCircuitos.Controls.Add(Me.txtNroCircuitos)
        Me.panNroCircuitos.Controls.Add(Me.labNumCircuitos)
        Me.panNroCircuitos.Location = New System.Drawing.Point(5, 355)
        Me.panNroCircuitos.Name = "panNroCircuitos"
        Me.panNroCircuitos.Size = New System.Drawing.Size(279, 29)
        Me.panNroCircuitos.TabIndex = 42
        '
        'txtNroCircuitos
        '
        Me.txtNroCircuitos.Location = New System.Drawing.Point(171, 5)
        Me.txtNroCircuitos.Name = "txtNroCircuitos"
        Me.txtNroCircuitos.Size = New System.Drawing.Size(100, 20)
        Me.txtNroCircuitos.TabIndex = 41
        '
        'panNroCirPCamada
        '
        Me.panNroCirPCamada.Controls.Add(Me.txtNroCirPCamada)
        Me.panNroCirPCamada.Controls.Add(Me.Label10)
        Me.panNroCirPCamada.Location = New System.Drawing.Point(5, 355)
        Me.panNroCirPCamada.Name = "panNroCirPCamada"
        Me.panNroCirPCamada.Size = New System.Drawing.Size(279, 29)
        Me.panNroCirPCamada.TabIndex = 44
        '
        'txtNroCirPCamada
        '
        Me.txtNroCirPCamada.Location = New System.Drawing.Point(171, 5)
        Me.txtNroCirPCamada.Name = "txtNroCirPCamada"
        Me.txtNroCirPCamada.Size = New System.Drawing.Size(100, 20)
        Me.txtNroCirPCamada.TabIndex = 41
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(163, 13)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Número de circuitos por camada:"
        '
        'panContEspTrif
        '
        Me.panContEspTrif.Controls.Add(Me.cmbContEspTrif)
        Me.panContEspTrif.Controls.Add(Me.labContEspTrif)
        Me.panContEspTrif.Location = New System.Drawing.Point(5, 389)
        Me.panContEspTrif.Name = "panContEspTrif"
        Me.panContEspTrif.Size = New System.Drawing.Size(279, 31)
        Me.panContEspTrif.TabIndex = 45
        '
        'cmbContEspTrif
        '
        Me.cmbContEspTrif.FormattingEnabled = True
        Me.cmbContEspTrif.Items.AddRange(New Object() {"Contíguos", "Espaçados", "Trifólio"})
        Me.cmbContEspTrif.Location = New System.Drawing.Point(171, 5)
        Me.cmbContEspTrif.Name = "cmbContEspTrif"
        Me.cmbContEspTrif.Size = New System.Drawing.Size(100, 21)
        Me.cmbContEspTrif.TabIndex = 41
        '
        'labContEspTrif
        '
        Me.labContEspTrif.AutoSize = True
        Me.labContEspTrif.Location = New System.Drawing.Point(6, 8)
        Me.labContEspTrif.Name = "labContEspTrif"
        Me.labContEspTrif.Size = New System.Drawing.Size(114, 13)
        Me.labContEspTrif.TabIndex = 40
        Me.labContEspTrif.Text = "Disposição dos cabos:"
        '
        'panContTrif
        '
        Me.panContTrif.Controls.Add(Me.cmbContTrif)
        Me.panContTrif.Controls.Add(Me.labContTrif)
        Me.panContTrif.Location = New System.Drawing.Point(5, 389)
        Me.panContTrif.Name = "panContTrif"
        Me.panContTrif.Size = New System.Drawing.Size(279, 31)
        Me.panContTrif.TabIndex = 46
        '
        'cmbContTrif
        '
        Me.cmbContTrif.FormattingEnabled = True
        Me.cmbContTrif.Items.AddRange(New Object() {"Contíguos", "Espaçados"})
        Me.cmbContTrif.Location = New System.Drawing.Point(171, 5)
        Me.cmbContTrif.Name = "cmbContTrif"
        Me.cmbContTrif.Size = New System.Drawing.Size(100, 21)
        Me.cmbContTrif.TabIndex = 41
        '
        'labContTrif
        '
        Me.labContTrif.AutoSize = True
        Me.labContTrif.Location = New System.Drawing.Point(6, 8)
        Me.labContTrif.Name = "labContTrif"
        Me.labContTrif.Size = New System.Drawing.Size(114, 13)
        Me.labContTrif.TabIndex = 40
        Me.labContTrif.Text = "Disposição dos cabos:"
        '
        'panCamadas
        '
        Me.panCamadas.Controls.Add(Me.cmbCamadas)
        Me.panCamadas.Controls.Add(Me.labCamadas)
        Me.panCamadas.Location = New System.Drawing.Point(5, 426)
        Me.panCamadas.Name = "panCamadas"
        Me.panCamadas.Size = New System.Drawing.Size(279, 31)
        Me.panCamadas.TabIndex = 47
        '
        'cmbCamadas
        '
        Me.cmbCamadas.FormattingEnabled = True
        Me.cmbCamadas.Items.AddRange(New Object() {"1", "2", "3", "Não informado"})
        Me.cmbCamadas.Location = New System.Drawing.Point(171, 5)
        Me.cmbCamadas.Name = "cmbCamadas"
        Me.cmbCamadas.Size = New System.Drawing.Size(100, 21)
        Me.cmbCamadas.TabIndex = 41
        '
        'labCamadas
        '
        Me.labCamadas.AutoSize = True
        Me.labCamadas.Location = New System.Drawing.Point(6, 8)
        Me.labCamadas.Name = "labCamadas"
        Me.labCamadas.Size = New System.Drawing.Size(150, 13)
        Me.labCamadas.TabIndex = 40
        Me.labCamadas.Text = "Número de bandejas ou leitos:"
        '
        'panD2
        '
        Me.panD2.Controls.Add(Me.cmbDist)
        Me.panD2.Controls.Add(Me.labDist)
        Me.panD2.Location = New System.Drawing.Point(5, 426)
        Me.panD2.Name = "panD2"
        Me.panD2.Size = New System.Drawing.Size(279, 31)
        Me.panD2.TabIndex = 48
        '
        'cmbDist
        '
        Me.cmbDist.FormattingEnabled = True
        Me.cmbDist.Items.AddRange(New Object() {"Nula", "Diâmetro do cabo", "0.125m", "0.25m", "0.5m"})
        Me.cmbDist.Location = New System.Drawing.Point(171, 5)
        Me.cmbDist.Name = "cmbDist"
        Me.cmbDist.Size = New System.Drawing.Size(100, 21)
        Me.cmbDist.TabIndex = 41
        '
        'labDist
        '
        Me.labDist.AutoSize = True
        Me.labDist.Location = New System.Drawing.Point(6, 8)
        Me.labDist.Name = "labDist"
        Me.labDist.Size = New System.Drawing.Size(113, 13)
        Me.labDist.TabIndex = 40
        Me.labDist.Text = "Distância entre cabos:"
        '
        'panD1
        '
        Me.panD1.Controls.Add(Me.cmbEspac)
        Me.panD1.Controls.Add(Me.labEspac)
        Me.panD1.Location = New System.Drawing.Point(5, 426)
        Me.panD1.Name = "panD1"
        Me.panD1.Size = New System.Drawing.Size(279, 31)
        Me.panD1.TabIndex = 49
        '
        'cmbEspac
        '
        Me.cmbEspac.FormattingEnabled = True
        Me.cmbEspac.Items.AddRange(New Object() {"Nulo", "0.25m", "0.5m", "1.0m"})
        Me.cmbEspac.Location = New System.Drawing.Point(171, 5)
        Me.cmbEspac.Name = "cmbEspac"
        Me.cmbEspac.Size = New System.Drawing.Size(100, 21)
        Me.cmbEspac.TabIndex = 41
        '
        'labEspac
        '
        Me.labEspac.AutoSize = True
        Me.labEspac.Location = New System.Drawing.Point(6, 8)
        Me.labEspac.Name = "labEspac"
        Me.labEspac.Size = New System.Drawing.Size(131, 13)
        Me.labEspac.TabIndex = 40
        Me.labEspac.Text = "Espaçamento entre dutos:"
        '
        'panHorVer
        '
        Me.panHorVer.Controls.Add(Me.cmbHorVer)
        Me.panHorVer.Controls.Add(Me.labHorVer)
        Me.panHorVer.Location = New System.Drawing.Point(5, 426)
        Me.panHorVer.Name = "panHorVer"
        Me.panHorVer.Size = New System.Drawing.Size(279, 31)
        Me.panHorVer.TabIndex = 50
        '
        'cmbHorVer
        '
        Me.cmbHorVer.FormattingEnabled = True
        Me.cmbHorVer.Items.AddRange(New Object() {"Espaçados Horizontalmente", "Espaçados Verticalmente"})
        Me.cmbHorVer.Location = New System.Drawing.Point(171, 5)
        Me.cmbHorVer.Name = "cmbHorVer"
        Me.cmbHorVer.Size = New System.Drawing.Size(100, 21)
        Me.cmbHorVer.TabIndex = 41
        '
        'labHorVer
        '
        Me.labHorVer.AutoSize = True
        Me.labHorVer.Location = New System.Drawing.Point(6, 8)
        Me.labHorVer.Name = "labHorVer"
        Me.labHorVer.Size = New System.Drawing.Size(114, 13)
        Me.labHorVer.TabIndex = 40
        Me.labHorVer.Text = "Disposição dos cabos:"
        '
        'panResistividade
        '
        Me.panResistividade.Controls.Add(Me.cmbResistividade)
        Me.panResistividade.Controls.Add(Me.labResistividade)
        Me.panResistividade.Location = New System.Drawing.Point(5, 463)
        Me.panResistividade.Name = "panResistividade"
        Me.panResistividade.Size = New System.Drawing.Size(279, 31)
        Me.panResistividade.TabIndex = 51
        '
        'cmbResistividade
        '
        Me.cmbResistividade.FormattingEnabled = True
        Me.cmbResistividade.Items.AddRange(New Object() {"1", "1.5", "2", "2.5", "3"})
        Me.cmbResistividade.Location = New System.Drawing.Point(171, 5)
        Me.cmbResistividade.Name = "cmbResistividade"
        Me.cmbResistividade.Size = New System.Drawing.Size(100, 21)
        Me.cmbResistividade.TabIndex = 41
        '
        'labResistividade
        '
        Me.labResistividade.AutoSize = True
        Me.labResistividade.Location = New System.Drawing.Point(6, 8)
        Me.labResistividade.Name = "labResistividade"
        Me.labResistividade.Size = New System.Drawing.Size(153, 13)
        Me.labResistividade.TabIndex = 40
        Me.labResistividade.Text = "Resistividade térmica (K.m/W):"
        '
        'panNroCamadasHoriz
        '
        Me.panNroCamadasHoriz.Controls.Add(Me.txtNroCamadasHoriz)
        Me.panNroCamadasHoriz.Controls.Add(Me.Label8)
        Me.panNroCamadasHoriz.Location = New System.Drawing.Point(290, 355)
        Me.panNroCamadasHoriz.Name = "panNroCamadasHoriz"
        Me.panNroCamadasHoriz.Size = New System.Drawing.Size(242, 29)
        Me.panNroCamadasHoriz.TabIndex = 52
        '
        'txtNroCamadasHoriz
        '
        Me.txtNroCamadasHoriz.Location = New System.Drawing.Point(149, 5)
        Me.txtNroCamadasHoriz.Name = "txtNroCamadasHoriz"
        Me.txtNroCamadasHoriz.Size = New System.Drawing.Size(77, 20)
        Me.txtNroCamadasHoriz.TabIndex = 41
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 13)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "Número de camadas:"
        '
        'panEspacamento
        '
        Me.panEspacamento.Controls.Add(Me.cmbEspacamento)
        Me.panEspacamento.Controls.Add(Me.labEspacamento)
        Me.panEspacamento.Location = New System.Drawing.Point(290, 391)
        Me.panEspacamento.Name = "panEspacamento"
        Me.panEspacamento.Size = New System.Drawing.Size(242, 29)
        Me.panEspacamento.TabIndex = 53
        '
        'cmbEspacamento
        '
        Me.cmbEspacamento.FormattingEnabled = True
        Me.cmbEspacamento.Items.AddRange(New Object() {"10mm", "20mm", "2 x diâmetro"})
        Me.cmbEspacamento.Location = New System.Drawing.Point(149, 4)
        Me.cmbEspacamento.Name = "cmbEspacamento"
        Me.cmbEspacamento.Size = New System.Drawing.Size(77, 21)
        Me.cmbEspacamento.TabIndex = 42
        '
        'labEspacamento
        '
        Me.labEspacamento.AutoSize = True
        Me.labEspacamento.Location = New System.Drawing.Point(6, 8)
        Me.labEspacamento.Name = "labEspacamento"
        Me.labEspacamento.Size = New System.Drawing.Size(72, 13)
        Me.labEspacamento.TabIndex = 40
        Me.labEspacamento.Text = "Espaçamento"
        '
        'pctAgrupamento1
        '
        Me.pctAgrupamento1.BackColor = System.Drawing.Color.White
        Me.pctAgrupamento1.Location = New System.Drawing.Point(295, 426)
        Me.pctAgrupamento1.Name = "pctAgrupamento1"
        Me.pctAgrupamento1.Size = New System.Drawing.Size(80, 68)
        Me.pctAgrupamento1.TabIndex = 54
        Me.pctAgrupamento1.TabStop = False
        '
        'pctAgrupamento2
        '
        Me.pctAgrupamento2.BackColor = System.Drawing.Color.White
        Me.pctAgrupamento2.Location = New System.Drawing.Point(379, 426)
        Me.pctAgrupamento2.Name = "pctAgrupamento2"
        Me.pctAgrupamento2.Size = New System.Drawing.Size(80, 68)
        Me.pctAgrupamento2.TabIndex = 55
        Me.pctAgrupamento2.TabStop = False
        '
        'pctAgrupamento3
        '
        Me.pctAgrupamento3.BackColor = System.Drawing.Color.White
        Me.pctAgrupamento3.Location = New System.Drawing.Point(462, 426)
        Me.pctAgrupamento3.Name = "pctAgrupamento3"
        Me.pctAgrupamento3.Size = New System.Drawing.Size(80, 68)
        Me.pctAgrupamento3.TabIndex = 56
        Me.pctAgrupamento3.TabStop = False
        '
        'pctAgrupamento4
        '
        Me.pctAgrupamento4.BackColor = System.Drawing.Color.White
        Me.pctAgrupamento4.Location = New System.Drawing.Point(545, 426)
        Me.pctAgrupamento4.Name = "pctAgrupamento4"
        Me.pctAgrupamento4.Size = New System.Drawing.Size(80, 68)
        Me.pctAgrupamento4.TabIndex = 57
        Me.pctAgrupamento4.TabStop = False
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.Label9.Location = New System.Drawing.Point(2, 500)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(619, 13)
        Me.Label9.TabIndex = 58
        Me.Label9.Text = "-----------------------------------------------------------------------------------------------------------------------------------------------------"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.labFatCor)
        Me.Frame3.Controls.Add(Me.labIp)
        Me.Frame3.Controls.Add(Me.Label11)
        Me.Frame3.Controls.Add(Me.labTIp)
        Me.Frame3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(5, 516)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(442, 30)
        Me.Frame3.TabIndex = 59
        Me.Frame3.TabStop = False
        '
        'labFatCor
        '
        Me.labFatCor.AutoSize = True
        Me.labFatCor.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labFatCor.Location = New System.Drawing.Point(383, 11)
        Me.labFatCor.Name = "labFatCor"
        Me.labFatCor.Size = New System.Drawing.Size(11, 13)
        Me.labFatCor.TabIndex = 63
        Me.labFatCor.Text = "-"
        '
        'labIp
        '
        Me.labIp.AutoSize = True
        Me.labIp.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIp.Location = New System.Drawing.Point(158, 11)
        Me.labIp.Name = "labIp"
        Me.labIp.Size = New System.Drawing.Size(11, 13)
        Me.labIp.TabIndex = 62
        Me.labIp.Text = "-"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(230, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(148, 13)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Corrente de Projeto - Ip(A):"
        '
        'labTIp
        '
        Me.labTIp.AutoSize = True
        Me.labTIp.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTIp.Location = New System.Drawing.Point(6, 11)
        Me.labTIp.Name = "labTIp"
        Me.labTIp.Size = New System.Drawing.Size(148, 13)
        Me.labTIp.TabIndex = 41
        Me.labTIp.Text = "Corrente de Projeto - Ip(A):"
        '
        'cmdSair
        '
        Me.cmdSair.Location = New System.Drawing.Point(465, 580)
        Me.cmdSair.Name = "cmdSair"
        Me.cmdSair.Size = New System.Drawing.Size(77, 23)
        Me.cmdSair.TabIndex = 60
        Me.cmdSair.Text = "&Ok"
        Me.cmdSair.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(550, 580)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancelar.TabIndex = 61
        Me.cmdCancelar.Text = "&Sair"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdCriterios)
        Me.GroupBox1.Controls.Add(Me.labCriterio)
        Me.GroupBox1.Controls.Add(Me.labSecTerra)
        Me.GroupBox1.Controls.Add(Me.labSecNeutro)
        Me.GroupBox1.Controls.Add(Me.labTerra)
        Me.GroupBox1.Controls.Add(Me.labNeutro)
        Me.GroupBox1.Controls.Add(Me.labSecao)
        Me.GroupBox1.Controls.Add(Me.labFase)
        Me.GroupBox1.Controls.Add(Me.labTSecao)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 537)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(442, 67)
        Me.GroupBox1.TabIndex = 62
        Me.GroupBox1.TabStop = False
        '
        'cmdCriterios
        '
        Me.cmdCriterios.Location = New System.Drawing.Point(9, 34)
        Me.cmdCriterios.Name = "cmdCriterios"
        Me.cmdCriterios.Size = New System.Drawing.Size(139, 23)
        Me.cmdCriterios.TabIndex = 69
        Me.cmdCriterios.Text = "Critério &utilizado..."
        Me.cmdCriterios.UseVisualStyleBackColor = True
        '
        'labCriterio
        '
        Me.labCriterio.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labCriterio.ForeColor = System.Drawing.Color.Maroon
        Me.labCriterio.Location = New System.Drawing.Point(189, 45)
        Me.labCriterio.Name = "labCriterio"
        Me.labCriterio.Size = New System.Drawing.Size(171, 13)
        Me.labCriterio.TabIndex = 68
        Me.labCriterio.Text = "-"
        '
        'labSecTerra
        '
        Me.labSecTerra.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSecTerra.Location = New System.Drawing.Point(331, 25)
        Me.labSecTerra.Name = "labSecTerra"
        Me.labSecTerra.Size = New System.Drawing.Size(25, 13)
        Me.labSecTerra.TabIndex = 67
        Me.labSecTerra.Text = "-"
        Me.labSecTerra.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'labSecNeutro
        '
        Me.labSecNeutro.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSecNeutro.Location = New System.Drawing.Point(254, 25)
        Me.labSecNeutro.Name = "labSecNeutro"
        Me.labSecNeutro.Size = New System.Drawing.Size(32, 13)
        Me.labSecNeutro.TabIndex = 66
        Me.labSecNeutro.Text = "-"
        Me.labSecNeutro.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'labTerra
        '
        Me.labTerra.AutoSize = True
        Me.labTerra.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTerra.ForeColor = System.Drawing.Color.Green
        Me.labTerra.Location = New System.Drawing.Point(327, 11)
        Me.labTerra.Name = "labTerra"
        Me.labTerra.Size = New System.Drawing.Size(33, 13)
        Me.labTerra.TabIndex = 65
        Me.labTerra.Text = "Terra"
        '
        'labNeutro
        '
        Me.labNeutro.AutoSize = True
        Me.labNeutro.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNeutro.ForeColor = System.Drawing.Color.Green
        Me.labNeutro.Location = New System.Drawing.Point(247, 11)
        Me.labNeutro.Name = "labNeutro"
        Me.labNeutro.Size = New System.Drawing.Size(44, 13)
        Me.labNeutro.TabIndex = 64
        Me.labNeutro.Text = "Neutro"
        '
        'labSecao
        '
        Me.labSecao.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSecao.Location = New System.Drawing.Point(184, 27)
        Me.labSecao.Name = "labSecao"
        Me.labSecao.Size = New System.Drawing.Size(24, 13)
        Me.labSecao.TabIndex = 63
        Me.labSecao.Text = "-"
        Me.labSecao.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'labFase
        '
        Me.labFase.AutoSize = True
        Me.labFase.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labFase.ForeColor = System.Drawing.Color.Green
        Me.labFase.Location = New System.Drawing.Point(181, 11)
        Me.labFase.Name = "labFase"
        Me.labFase.Size = New System.Drawing.Size(30, 13)
        Me.labFase.TabIndex = 42
        Me.labFase.Text = "Fase"
        '
        'labTSecao
        '
        Me.labTSecao.AutoSize = True
        Me.labTSecao.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTSecao.Location = New System.Drawing.Point(6, 14)
        Me.labTSecao.Name = "labTSecao"
        Me.labTSecao.Size = New System.Drawing.Size(125, 13)
        Me.labTSecao.TabIndex = 41
        Me.labTSecao.Text = "Seção Calculada(mm²):"
        '
        'panUmaVariasCam
        '
        Me.panUmaVariasCam.Location = New System.Drawing.Point(522, 103)
        Me.panUmaVariasCam.Name = "panUmaVariasCam"
        Me.panUmaVariasCam.Size = New System.Drawing.Size(61, 19)
        Me.panUmaVariasCam.TabIndex = 63
        Me.panUmaVariasCam.Visible = False
        '
        'txtQTensao
        '
        Me.txtQTensao.Location = New System.Drawing.Point(522, 149)
        Me.txtQTensao.Name = "txtQTensao"
        Me.txtQTensao.Size = New System.Drawing.Size(39, 20)
        Me.txtQTensao.TabIndex = 64
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(567, 152)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 13)
        Me.Label16.TabIndex = 65
        Me.Label16.Text = "%"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(522, 175)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(10, 13)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "-"
        '
        'SSCommand1
        '
        Me.SSCommand1.Location = New System.Drawing.Point(465, 545)
        Me.SSCommand1.Name = "SSCommand1"
        Me.SSCommand1.Size = New System.Drawing.Size(160, 31)
        Me.SSCommand1.TabIndex = 67
        Me.SSCommand1.Text = "&Padronizar valores"
        Me.SSCommand1.UseVisualStyleBackColor = True
        '
        'panMaioresInformacoes
        '
        Me.panMaioresInformacoes.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.panMaioresInformacoes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panMaioresInformacoes.Controls.Add(Me.labQuedatensao)
        Me.panMaioresInformacoes.Controls.Add(Me.labMaterial)
        Me.panMaioresInformacoes.Controls.Add(Me.labIsolacao)
        Me.panMaioresInformacoes.Controls.Add(Me.labSecoes)
        Me.panMaioresInformacoes.Controls.Add(Me.labManeira)
        Me.panMaioresInformacoes.Controls.Add(Me.labF3)
        Me.panMaioresInformacoes.Controls.Add(Me.labF2)
        Me.panMaioresInformacoes.Controls.Add(Me.labF1)
        Me.panMaioresInformacoes.Controls.Add(Me.labIpCorrigido)
        Me.panMaioresInformacoes.Controls.Add(Me.labQuedatensaoT)
        Me.panMaioresInformacoes.Controls.Add(Me.labMaterialT)
        Me.panMaioresInformacoes.Controls.Add(Me.labIsolacaoT)
        Me.panMaioresInformacoes.Controls.Add(Me.labSecoesT)
        Me.panMaioresInformacoes.Controls.Add(Me.labManeiraT)
        Me.panMaioresInformacoes.Controls.Add(Me.labF3T)
        Me.panMaioresInformacoes.Controls.Add(Me.labF2T)
        Me.panMaioresInformacoes.Controls.Add(Me.labF1T)
        Me.panMaioresInformacoes.Controls.Add(Me.labIpCorrigidoT)
        Me.panMaioresInformacoes.Controls.Add(Me.Label17)
        Me.panMaioresInformacoes.Location = New System.Drawing.Point(4, 323)
        Me.panMaioresInformacoes.Name = "panMaioresInformacoes"
        Me.panMaioresInformacoes.Size = New System.Drawing.Size(308, 174)
        Me.panMaioresInformacoes.TabIndex = 68
        Me.panMaioresInformacoes.Visible = False
        '
        'labQuedatensao
        '
        Me.labQuedatensao.AutoSize = True
        Me.labQuedatensao.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labQuedatensao.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labQuedatensao.Location = New System.Drawing.Point(251, 154)
        Me.labQuedatensao.Name = "labQuedatensao"
        Me.labQuedatensao.Size = New System.Drawing.Size(11, 13)
        Me.labQuedatensao.TabIndex = 59
        Me.labQuedatensao.Text = "-"
        '
        'labMaterial
        '
        Me.labMaterial.AutoSize = True
        Me.labMaterial.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labMaterial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labMaterial.Location = New System.Drawing.Point(251, 135)
        Me.labMaterial.Name = "labMaterial"
        Me.labMaterial.Size = New System.Drawing.Size(11, 13)
        Me.labMaterial.TabIndex = 58
        Me.labMaterial.Text = "-"
        '
        'labIsolacao
        '
        Me.labIsolacao.AutoSize = True
        Me.labIsolacao.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIsolacao.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labIsolacao.Location = New System.Drawing.Point(251, 115)
        Me.labIsolacao.Name = "labIsolacao"
        Me.labIsolacao.Size = New System.Drawing.Size(11, 13)
        Me.labIsolacao.TabIndex = 57
        Me.labIsolacao.Text = "-"
        '
        'labSecoes
        '
        Me.labSecoes.AutoSize = True
        Me.labSecoes.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSecoes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labSecoes.Location = New System.Drawing.Point(251, 95)
        Me.labSecoes.Name = "labSecoes"
        Me.labSecoes.Size = New System.Drawing.Size(11, 13)
        Me.labSecoes.TabIndex = 56
        Me.labSecoes.Text = "-"
        '
        'labManeira
        '
        Me.labManeira.AutoSize = True
        Me.labManeira.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labManeira.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labManeira.Location = New System.Drawing.Point(251, 77)
        Me.labManeira.Name = "labManeira"
        Me.labManeira.Size = New System.Drawing.Size(11, 13)
        Me.labManeira.TabIndex = 55
        Me.labManeira.Text = "-"
        '
        'labF3
        '
        Me.labF3.AutoSize = True
        Me.labF3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labF3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labF3.Location = New System.Drawing.Point(251, 60)
        Me.labF3.Name = "labF3"
        Me.labF3.Size = New System.Drawing.Size(11, 13)
        Me.labF3.TabIndex = 54
        Me.labF3.Text = "-"
        '
        'labF2
        '
        Me.labF2.AutoSize = True
        Me.labF2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labF2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labF2.Location = New System.Drawing.Point(251, 45)
        Me.labF2.Name = "labF2"
        Me.labF2.Size = New System.Drawing.Size(11, 13)
        Me.labF2.TabIndex = 53
        Me.labF2.Text = "-"
        '
        'labF1
        '
        Me.labF1.AutoSize = True
        Me.labF1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labF1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labF1.Location = New System.Drawing.Point(251, 26)
        Me.labF1.Name = "labF1"
        Me.labF1.Size = New System.Drawing.Size(11, 13)
        Me.labF1.TabIndex = 52
        Me.labF1.Text = "-"
        '
        'labIpCorrigido
        '
        Me.labIpCorrigido.AutoSize = True
        Me.labIpCorrigido.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIpCorrigido.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labIpCorrigido.Location = New System.Drawing.Point(251, 9)
        Me.labIpCorrigido.Name = "labIpCorrigido"
        Me.labIpCorrigido.Size = New System.Drawing.Size(11, 13)
        Me.labIpCorrigido.TabIndex = 51
        Me.labIpCorrigido.Text = "-"
        '
        'labQuedatensaoT
        '
        Me.labQuedatensaoT.AutoSize = True
        Me.labQuedatensaoT.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labQuedatensaoT.ForeColor = System.Drawing.Color.White
        Me.labQuedatensaoT.Location = New System.Drawing.Point(26, 150)
        Me.labQuedatensaoT.Name = "labQuedatensaoT"
        Me.labQuedatensaoT.Size = New System.Drawing.Size(103, 13)
        Me.labQuedatensaoT.TabIndex = 50
        Me.labQuedatensaoT.Text = "Queda Tensão (V) :"
        '
        'labMaterialT
        '
        Me.labMaterialT.AutoSize = True
        Me.labMaterialT.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labMaterialT.ForeColor = System.Drawing.Color.White
        Me.labMaterialT.Location = New System.Drawing.Point(26, 132)
        Me.labMaterialT.Name = "labMaterialT"
        Me.labMaterialT.Size = New System.Drawing.Size(120, 13)
        Me.labMaterialT.TabIndex = 49
        Me.labMaterialT.Text = "Material do condutor:"
        '
        'labIsolacaoT
        '
        Me.labIsolacaoT.AutoSize = True
        Me.labIsolacaoT.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIsolacaoT.ForeColor = System.Drawing.Color.White
        Me.labIsolacaoT.Location = New System.Drawing.Point(26, 113)
        Me.labIsolacaoT.Name = "labIsolacaoT"
        Me.labIsolacaoT.Size = New System.Drawing.Size(120, 13)
        Me.labIsolacaoT.TabIndex = 48
        Me.labIsolacaoT.Text = "Isolação do condutor:"
        '
        'labSecoesT
        '
        Me.labSecoesT.AutoSize = True
        Me.labSecoesT.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSecoesT.ForeColor = System.Drawing.Color.White
        Me.labSecoesT.Location = New System.Drawing.Point(25, 95)
        Me.labSecoesT.Name = "labSecoesT"
        Me.labSecoesT.Size = New System.Drawing.Size(192, 13)
        Me.labSecoesT.TabIndex = 47
        Me.labSecoesT.Text = "Número de condutores em paralelo:"
        '
        'labManeiraT
        '
        Me.labManeiraT.AutoSize = True
        Me.labManeiraT.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labManeiraT.ForeColor = System.Drawing.Color.White
        Me.labManeiraT.Location = New System.Drawing.Point(26, 77)
        Me.labManeiraT.Name = "labManeiraT"
        Me.labManeiraT.Size = New System.Drawing.Size(165, 13)
        Me.labManeiraT.TabIndex = 46
        Me.labManeiraT.Text = "Método de instalação número:"
        '
        'labF3T
        '
        Me.labF3T.AutoSize = True
        Me.labF3T.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labF3T.ForeColor = System.Drawing.Color.White
        Me.labF3T.Location = New System.Drawing.Point(26, 60)
        Me.labF3T.Name = "labF3T"
        Me.labF3T.Size = New System.Drawing.Size(148, 13)
        Me.labF3T.TabIndex = 45
        Me.labF3T.Text = "Fator de Agrupamento (F3):"
        '
        'labF2T
        '
        Me.labF2T.AutoSize = True
        Me.labF2T.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labF2T.ForeColor = System.Drawing.Color.White
        Me.labF2T.Location = New System.Drawing.Point(26, 43)
        Me.labF2T.Name = "labF2T"
        Me.labF2T.Size = New System.Drawing.Size(196, 13)
        Me.labF2T.TabIndex = 44
        Me.labF2T.Text = "Função da Resistividade Térmica (F2):"
        '
        'labF1T
        '
        Me.labF1T.AutoSize = True
        Me.labF1T.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labF1T.ForeColor = System.Drawing.Color.White
        Me.labF1T.Location = New System.Drawing.Point(26, 26)
        Me.labF1T.Name = "labF1T"
        Me.labF1T.Size = New System.Drawing.Size(152, 13)
        Me.labF1T.TabIndex = 43
        Me.labF1T.Text = "Função da Temperatura (F1):"
        '
        'labIpCorrigidoT
        '
        Me.labIpCorrigidoT.AutoSize = True
        Me.labIpCorrigidoT.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIpCorrigidoT.ForeColor = System.Drawing.Color.White
        Me.labIpCorrigidoT.Location = New System.Drawing.Point(26, 9)
        Me.labIpCorrigidoT.Name = "labIpCorrigidoT"
        Me.labIpCorrigidoT.Size = New System.Drawing.Size(213, 13)
        Me.labIpCorrigidoT.TabIndex = 42
        Me.labIpCorrigidoT.Text = "Corrente de Projeto Corrigida - IpCor(A):"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(5, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 13)
        Me.Label17.TabIndex = 41
        Me.Label17.Text = ">>"
        '
        'panMagnetico
        '
        Me.panMagnetico.Controls.Add(Me.cmbMagnetico)
        Me.panMagnetico.Controls.Add(Me.Label1)
        Me.panMagnetico.Location = New System.Drawing.Point(1, 169)
        Me.panMagnetico.Name = "panMagnetico"
        Me.panMagnetico.Size = New System.Drawing.Size(514, 29)
        Me.panMagnetico.TabIndex = 69
        '
        'panHarmonicas
        '
        Me.panHarmonicas.Controls.Add(Me.txtHarmonicas)
        Me.panHarmonicas.Controls.Add(Me.labHarmonicas)
        Me.panHarmonicas.Controls.Add(Me.Label4)
        Me.panHarmonicas.Location = New System.Drawing.Point(1, 309)
        Me.panHarmonicas.Name = "panHarmonicas"
        Me.panHarmonicas.Size = New System.Drawing.Size(297, 26)
        Me.panHarmonicas.TabIndex = 70
        '
        'panEsqAterramento
        '
        Me.panEsqAterramento.Controls.Add(Me.cmbEsqAterramento)
        Me.panEsqAterramento.Controls.Add(Me.labEsqAterramento)
        Me.panEsqAterramento.Location = New System.Drawing.Point(303, 309)
        Me.panEsqAterramento.Name = "panEsqAterramento"
        Me.panEsqAterramento.Size = New System.Drawing.Size(227, 28)
        Me.panEsqAterramento.TabIndex = 71
        '
        'cmdCCircuito
        '
        Me.cmdCCircuito.Location = New System.Drawing.Point(358, 283)
        Me.cmdCCircuito.Name = "cmdCCircuito"
        Me.cmdCCircuito.Size = New System.Drawing.Size(77, 23)
        Me.cmdCCircuito.TabIndex = 72
        Me.cmdCCircuito.Text = "Calcular CC"
        Me.cmdCCircuito.UseVisualStyleBackColor = True
        '
        'cmdMaioresInformacoes
        '
        Me.cmdMaioresInformacoes.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMaioresInformacoes.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdMaioresInformacoes.Location = New System.Drawing.Point(7, 494)
        Me.cmdMaioresInformacoes.Name = "cmdMaioresInformacoes"
        Me.cmdMaioresInformacoes.Size = New System.Drawing.Size(28, 27)
        Me.cmdMaioresInformacoes.TabIndex = 73
        Me.cmdMaioresInformacoes.Text = "+"
        '
        'pnlLoad
        '
        Me.pnlLoad.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlLoad.Controls.Add(Me.Label13)
        Me.pnlLoad.Controls.Add(Me.Label12)
        Me.pnlLoad.Location = New System.Drawing.Point(-8, 232)
        Me.pnlLoad.Name = "pnlLoad"
        Me.pnlLoad.Size = New System.Drawing.Size(661, 39)
        Me.pnlLoad.TabIndex = 74
        Me.pnlLoad.Visible = False
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(13, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(620, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "AGUARDE. CALCULANDO INFORMAÇÕES..."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(13, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(620, 13)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "Este procedimento pode levar alguns segundos..."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmDimension
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(631, 608)
        Me.Controls.Add(Me.pnlLoad)
        Me.Controls.Add(Me.panMaioresInformacoes)
        Me.Controls.Add(Me.panResistividade)
        Me.Controls.Add(Me.cmdMaioresInformacoes)
        Me.Controls.Add(Me.cmdCCircuito)
        Me.Controls.Add(Me.txtCCircuito)
        Me.Controls.Add(Me.panEsqAterramento)
        Me.Controls.Add(Me.panHarmonicas)
        Me.Controls.Add(Me.panMagnetico)
        Me.Controls.Add(Me.SSCommand1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtQTensao)
        Me.Controls.Add(Me.panUmaVariasCam)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdSair)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.pctAgrupamento4)
        Me.Controls.Add(Me.pctAgrupamento3)
        Me.Controls.Add(Me.pctAgrupamento2)
        Me.Controls.Add(Me.pctAgrupamento1)
        Me.Controls.Add(Me.panEspacamento)
        Me.Controls.Add(Me.panNroCamadasHoriz)
        Me.Controls.Add(Me.panCamadas)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label_)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtSMin)
        Me.Controls.Add(Me.labCOND)
        Me.Controls.Add(Me.labCONDUTORES)
        Me.Controls.Add(Me.cmbUmaVariasCam)
        Me.Controls.Add(Me.pctManeira)
        Me.Controls.Add(Me.labPresumida)
        Me.Controls.Add(Me.txtFator)
        Me.Controls.Add(Me.labFator)
        Me.Controls.Add(Me.cboDR)
        Me.Controls.Add(Me.cbdProtecao)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.labProtecao)
        Me.Controls.Add(Me.cmbQTensao)
        Me.Controls.Add(Me.labQTensao)
        Me.Controls.Add(Me.labTemperatura)
        Me.Controls.Add(Me.txtTensao)
        Me.Controls.Add(Me.labTTensao)
        Me.Controls.Add(Me.txtLen)
        Me.Controls.Add(Me.cmbTemperatura)
        Me.Controls.Add(Me.cbdSMin)
        Me.Controls.Add(Me.cbdESQUEMA)
        Me.Controls.Add(Me.labLen)
        Me.Controls.Add(Me.labSMinT)
        Me.Controls.Add(Me.labEsquema)
        Me.Controls.Add(Me.cbdMAN)
        Me.Controls.Add(Me.cbdCONDUTOR)
        Me.Controls.Add(Me.labTipo)
        Me.Controls.Add(Me.labCondutor)
        Me.Controls.Add(Me.panNroCircuitos)
        Me.Controls.Add(Me.panContEspTrif)
        Me.Controls.Add(Me.panContTrif)
        Me.Controls.Add(Me.panNroCirPCamada)
        Me.Controls.Add(Me.panHorVer)
        Me.Controls.Add(Me.panD1)
        Me.Controls.Add(Me.panD2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmDimension"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cálculo da seção..."
        CType(Me.pctManeira, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panNroCircuitos.ResumeLayout(False)
        Me.panNroCircuitos.PerformLayout()
        Me.panNroCirPCamada.ResumeLayout(False)
        Me.panNroCirPCamada.PerformLayout()
        Me.panContEspTrif.ResumeLayout(False)
        Me.panContEspTrif.PerformLayout()
        Me.panContTrif.ResumeLayout(False)
        Me.panContTrif.PerformLayout()
        Me.panCamadas.ResumeLayout(False)
        Me.panCamadas.PerformLayout()
        Me.panD2.ResumeLayout(False)
        Me.panD2.PerformLayout()
        Me.panD1.ResumeLayout(False)
        Me.panD1.PerformLayout()
        Me.panHorVer.ResumeLayout(False)
        Me.panHorVer.PerformLayout()
        Me.panResistividade.ResumeLayout(False)
        Me.panResistividade.PerformLayout()
        Me.panNroCamadasHoriz.ResumeLayout(False)
        Me.panNroCamadasHoriz.PerformLayout()
        Me.panEspacamento.ResumeLayout(False)
        Me.panEspacamento.PerformLayout()
        CType(Me.pctAgrupamento1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctAgrupamento2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctAgrupamento3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctAgrupamento4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.panMaioresInformacoes.ResumeLayout(False)
        Me.panMaioresInformacoes.PerformLayout()
        Me.panMagnetico.ResumeLayout(False)
        Me.panMagnetico.PerformLayout()
        Me.panHarmonicas.ResumeLayout(False)
        Me.panHarmonicas.PerformLayout()
        Me.panEsqAterramento.ResumeLayout(False)
        Me.panEsqAterramento.PerformLayout()
        Me.pnlLoad.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
