<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FotoV_InitialData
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_FotoV_InitialData))
        Me.txtDES_SIST = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnConsult = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboCidade = New System.Windows.Forms.ComboBox()
        Me.txtNUM_CONSUMOANO = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnMediaConsumo = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtNUM_CONSUMOMES = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnDistPlaca = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.btnResult = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnDistSolar = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LinkDratevio = New System.Windows.Forms.LinkLabel()
        Me.btnCidade = New System.Windows.Forms.Button()
        Me.pnlSistema = New System.Windows.Forms.Panel()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnCloseSelect = New System.Windows.Forms.Button()
        Me.cboSistema = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtID_SIST = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtNUM_VALORKWH = New System.Windows.Forms.TextBox()
        Me.btnSimularConsumo = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.rdoMedia = New System.Windows.Forms.RadioButton()
        Me.rdoEquip = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtNUM_KWP = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblSave = New System.Windows.Forms.Label()
        Me.btnInversor = New System.Windows.Forms.Button()
        Me.lblInversor = New System.Windows.Forms.Label()
        Me.pnlSistema.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDES_SIST
        '
        Me.txtDES_SIST.Location = New System.Drawing.Point(121, 90)
        Me.txtDES_SIST.MaxLength = 255
        Me.txtDES_SIST.Name = "txtDES_SIST"
        Me.txtDES_SIST.Size = New System.Drawing.Size(420, 22)
        Me.txtDES_SIST.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 18)
        Me.Label3.TabIndex = 96
        Me.Label3.Text = "Sistema (descrição):"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 20)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(657, 45)
        Me.Label15.TabIndex = 95
        Me.Label15.Text = resources.GetString("Label15.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(273, 13)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Cadastro e manutenção de sistemas e parâmetros..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnConsult
        '
        Me.btnConsult.Location = New System.Drawing.Point(552, 89)
        Me.btnConsult.Name = "btnConsult"
        Me.btnConsult.Size = New System.Drawing.Size(116, 23)
        Me.btnConsult.TabIndex = 1
        Me.btnConsult.Text = "&Consultar sistemas"
        Me.btnConsult.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 18)
        Me.Label4.TabIndex = 101
        Me.Label4.Text = "Cidade:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 13)
        Me.Label6.TabIndex = 104
        Me.Label6.Text = "Dados de entrada:"
        '
        'cboCidade
        '
        Me.cboCidade.FormattingEnabled = True
        Me.cboCidade.Location = New System.Drawing.Point(121, 116)
        Me.cboCidade.Name = "cboCidade"
        Me.cboCidade.Size = New System.Drawing.Size(420, 21)
        Me.cboCidade.TabIndex = 2
        '
        'txtNUM_CONSUMOANO
        '
        Me.txtNUM_CONSUMOANO.Location = New System.Drawing.Point(552, 239)
        Me.txtNUM_CONSUMOANO.Name = "txtNUM_CONSUMOANO"
        Me.txtNUM_CONSUMOANO.Size = New System.Drawing.Size(116, 22)
        Me.txtNUM_CONSUMOANO.TabIndex = 11
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 193)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(350, 13)
        Me.Label16.TabIndex = 121
        Me.Label16.Text = "Dados relacionados ao cliente (Conta e informações para cálculos)"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(282, 265)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(199, 18)
        Me.Label17.TabIndex = 122
        Me.Label17.Text = "Consumo Médio ( KWh / mês ):"
        '
        'btnMediaConsumo
        '
        Me.btnMediaConsumo.Enabled = False
        Me.btnMediaConsumo.Location = New System.Drawing.Point(9, 260)
        Me.btnMediaConsumo.Name = "btnMediaConsumo"
        Me.btnMediaConsumo.Size = New System.Drawing.Size(203, 23)
        Me.btnMediaConsumo.TabIndex = 8
        Me.btnMediaConsumo.Text = "Média do consumo"
        Me.btnMediaConsumo.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(282, 244)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(250, 18)
        Me.Label18.TabIndex = 124
        Me.Label18.Text = "Consumo Total no intervalo informado (KWh):"
        '
        'txtNUM_CONSUMOMES
        '
        Me.txtNUM_CONSUMOMES.Location = New System.Drawing.Point(552, 265)
        Me.txtNUM_CONSUMOMES.Name = "txtNUM_CONSUMOMES"
        Me.txtNUM_CONSUMOMES.Size = New System.Drawing.Size(116, 22)
        Me.txtNUM_CONSUMOMES.TabIndex = 12
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(570, 578)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 23)
        Me.btnClose.TabIndex = 19
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(464, 578)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(100, 23)
        Me.btnDelete.TabIndex = 18
        Me.btnDelete.Text = "&Excluir"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(358, 578)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 23)
        Me.btnSave.TabIndex = 17
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(252, 578)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(100, 23)
        Me.btnNew.TabIndex = 16
        Me.btnNew.Text = "&Novo"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnDistPlaca
        '
        Me.btnDistPlaca.Enabled = False
        Me.btnDistPlaca.Location = New System.Drawing.Point(9, 402)
        Me.btnDistPlaca.Name = "btnDistPlaca"
        Me.btnDistPlaca.Size = New System.Drawing.Size(203, 23)
        Me.btnDistPlaca.TabIndex = 13
        Me.btnDistPlaca.Text = "&Distância entre as placas"
        Me.btnDistPlaca.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(6, 377)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(192, 13)
        Me.Label29.TabIndex = 151
        Me.Label29.Text = "Cálculo da distância entre as placas:"
        '
        'btnResult
        '
        Me.btnResult.Enabled = False
        Me.btnResult.Location = New System.Drawing.Point(9, 515)
        Me.btnResult.Name = "btnResult"
        Me.btnResult.Size = New System.Drawing.Size(203, 23)
        Me.btnResult.TabIndex = 14
        Me.btnResult.Text = "&Calcular sistema e memoriais"
        Me.btnResult.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 453)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(172, 13)
        Me.Label2.TabIndex = 153
        Me.Label2.Text = "Visualizar resultados do sistema"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 473)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(657, 29)
        Me.Label5.TabIndex = 155
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'btnDistSolar
        '
        Me.btnDistSolar.Enabled = False
        Me.btnDistSolar.Location = New System.Drawing.Point(270, 515)
        Me.btnDistSolar.Name = "btnDistSolar"
        Me.btnDistSolar.Size = New System.Drawing.Size(210, 23)
        Me.btnDistSolar.TabIndex = 15
        Me.btnDistSolar.Text = "&Produção - Geração ( KWh / mês )"
        Me.btnDistSolar.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(8, 585)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(203, 16)
        Me.Label8.TabIndex = 158
        Me.Label8.Text = "Sistema FotoVoltáico"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkDratevio
        '
        Me.LinkDratevio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkDratevio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LinkDratevio.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LinkDratevio.ForeColor = System.Drawing.Color.White
        Me.LinkDratevio.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkDratevio.LinkColor = System.Drawing.Color.White
        Me.LinkDratevio.Location = New System.Drawing.Point(8, 569)
        Me.LinkDratevio.Name = "LinkDratevio"
        Me.LinkDratevio.Size = New System.Drawing.Size(204, 15)
        Me.LinkDratevio.TabIndex = 159
        Me.LinkDratevio.TabStop = True
        Me.LinkDratevio.Text = "Dratevio - Soluções em softwares..."
        Me.LinkDratevio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCidade
        '
        Me.btnCidade.Location = New System.Drawing.Point(552, 116)
        Me.btnCidade.Name = "btnCidade"
        Me.btnCidade.Size = New System.Drawing.Size(116, 23)
        Me.btnCidade.TabIndex = 3
        Me.btnCidade.Text = "&Consultar cidades"
        Me.btnCidade.UseVisualStyleBackColor = True
        '
        'pnlSistema
        '
        Me.pnlSistema.BackColor = System.Drawing.Color.White
        Me.pnlSistema.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSistema.Controls.Add(Me.btnSelect)
        Me.pnlSistema.Controls.Add(Me.btnCloseSelect)
        Me.pnlSistema.Controls.Add(Me.cboSistema)
        Me.pnlSistema.Controls.Add(Me.Label11)
        Me.pnlSistema.Controls.Add(Me.Label9)
        Me.pnlSistema.Controls.Add(Me.Label10)
        Me.pnlSistema.Location = New System.Drawing.Point(7, 89)
        Me.pnlSistema.Name = "pnlSistema"
        Me.pnlSistema.Size = New System.Drawing.Size(539, 136)
        Me.pnlSistema.TabIndex = 161
        Me.pnlSistema.Visible = False
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSelect.Location = New System.Drawing.Point(320, 101)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(100, 23)
        Me.btnSelect.TabIndex = 21
        Me.btnSelect.Text = "&Selecionar"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'btnCloseSelect
        '
        Me.btnCloseSelect.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCloseSelect.Location = New System.Drawing.Point(426, 101)
        Me.btnCloseSelect.Name = "btnCloseSelect"
        Me.btnCloseSelect.Size = New System.Drawing.Size(100, 23)
        Me.btnCloseSelect.TabIndex = 22
        Me.btnCloseSelect.Text = "&Fechar"
        Me.btnCloseSelect.UseVisualStyleBackColor = False
        '
        'cboSistema
        '
        Me.cboSistema.FormattingEnabled = True
        Me.cboSistema.Location = New System.Drawing.Point(114, 62)
        Me.cboSistema.Name = "cboSistema"
        Me.cboSistema.Size = New System.Drawing.Size(412, 21)
        Me.cboSistema.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(1, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(123, 18)
        Me.Label11.TabIndex = 107
        Me.Label11.Text = "Sistema (descrição):"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(1, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(184, 13)
        Me.Label9.TabIndex = 106
        Me.Label9.Text = "Consulta de sistemas cadastrados:"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(1, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(537, 27)
        Me.Label10.TabIndex = 105
        Me.Label10.Text = "Selecione abaixo a descrição do sistema já cadastrado no banco de dados. Será pos" & _
    "sível, se necessário, o cadastro de mais de um sistema no projeto corrente..."
        '
        'txtID_SIST
        '
        Me.txtID_SIST.Location = New System.Drawing.Point(552, 291)
        Me.txtID_SIST.Name = "txtID_SIST"
        Me.txtID_SIST.Size = New System.Drawing.Size(116, 22)
        Me.txtID_SIST.TabIndex = 162
        Me.txtID_SIST.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtID_SIST.Visible = False
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(6, 144)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(123, 18)
        Me.Label19.TabIndex = 167
        Me.Label19.Text = "Valor do Kwh:"
        '
        'txtNUM_VALORKWH
        '
        Me.txtNUM_VALORKWH.Location = New System.Drawing.Point(121, 141)
        Me.txtNUM_VALORKWH.Name = "txtNUM_VALORKWH"
        Me.txtNUM_VALORKWH.Size = New System.Drawing.Size(114, 22)
        Me.txtNUM_VALORKWH.TabIndex = 5
        '
        'btnSimularConsumo
        '
        Me.btnSimularConsumo.Enabled = False
        Me.btnSimularConsumo.Location = New System.Drawing.Point(10, 320)
        Me.btnSimularConsumo.Name = "btnSimularConsumo"
        Me.btnSimularConsumo.Size = New System.Drawing.Size(203, 23)
        Me.btnSimularConsumo.TabIndex = 10
        Me.btnSimularConsumo.Text = "&Simular consumo"
        Me.btnSimularConsumo.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(6, 212)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(752, 18)
        Me.Label20.TabIndex = 170
        Me.Label20.Text = "Selecione o modo como será calculado o consumo:"
        '
        'rdoMedia
        '
        Me.rdoMedia.AutoSize = True
        Me.rdoMedia.Checked = True
        Me.rdoMedia.Location = New System.Drawing.Point(9, 237)
        Me.rdoMedia.Name = "rdoMedia"
        Me.rdoMedia.Size = New System.Drawing.Size(186, 17)
        Me.rdoMedia.TabIndex = 7
        Me.rdoMedia.TabStop = True
        Me.rdoMedia.Text = "Média de consumo do cliente..."
        Me.rdoMedia.UseVisualStyleBackColor = True
        '
        'rdoEquip
        '
        Me.rdoEquip.AutoSize = True
        Me.rdoEquip.Enabled = False
        Me.rdoEquip.Location = New System.Drawing.Point(9, 297)
        Me.rdoEquip.Name = "rdoEquip"
        Me.rdoEquip.Size = New System.Drawing.Size(278, 17)
        Me.rdoEquip.TabIndex = 9
        Me.rdoEquip.Text = "Simular consumo de acordo com equipamentos..."
        Me.rdoEquip.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.DarkGray
        Me.Label14.Location = New System.Drawing.Point(9, 168)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(661, 15)
        Me.Label14.TabIndex = 173
        Me.Label14.Text = "___________________________________________________________"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.DarkGray
        Me.Label21.Location = New System.Drawing.Point(7, 347)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(661, 15)
        Me.Label21.TabIndex = 174
        Me.Label21.Text = "___________________________________________________________"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.DarkGray
        Me.Label22.Location = New System.Drawing.Point(7, 434)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(661, 15)
        Me.Label22.TabIndex = 175
        Me.Label22.Text = "___________________________________________________________"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtNUM_KWP
        '
        Me.txtNUM_KWP.Location = New System.Drawing.Point(359, 141)
        Me.txtNUM_KWP.Name = "txtNUM_KWP"
        Me.txtNUM_KWP.Size = New System.Drawing.Size(114, 22)
        Me.txtNUM_KWP.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(247, 143)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(132, 18)
        Me.Label7.TabIndex = 177
        Me.Label7.Text = "Valor do Kwp (R$):"
        '
        'lblSave
        '
        Me.lblSave.BackColor = System.Drawing.Color.IndianRed
        Me.lblSave.ForeColor = System.Drawing.Color.White
        Me.lblSave.Location = New System.Drawing.Point(8, 168)
        Me.lblSave.Name = "lblSave"
        Me.lblSave.Size = New System.Drawing.Size(662, 18)
        Me.lblSave.TabIndex = 178
        Me.lblSave.Text = "Salve as informações do sistema primeiro para prosseguir no cadastro dos campos a" & _
    "baixo..."
        Me.lblSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnInversor
        '
        Me.btnInversor.Enabled = False
        Me.btnInversor.Location = New System.Drawing.Point(270, 402)
        Me.btnInversor.Name = "btnInversor"
        Me.btnInversor.Size = New System.Drawing.Size(203, 23)
        Me.btnInversor.TabIndex = 179
        Me.btnInversor.Text = "&Informações sobre inversores"
        Me.btnInversor.UseVisualStyleBackColor = True
        '
        'lblInversor
        '
        Me.lblInversor.AutoSize = True
        Me.lblInversor.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInversor.Location = New System.Drawing.Point(267, 377)
        Me.lblInversor.Name = "lblInversor"
        Me.lblInversor.Size = New System.Drawing.Size(63, 13)
        Me.lblInversor.TabIndex = 180
        Me.lblInversor.Text = "Inversores:"
        '
        'frm_FotoV_InitialData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(678, 608)
        Me.Controls.Add(Me.btnInversor)
        Me.Controls.Add(Me.lblInversor)
        Me.Controls.Add(Me.pnlSistema)
        Me.Controls.Add(Me.lblSave)
        Me.Controls.Add(Me.txtNUM_KWP)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.rdoEquip)
        Me.Controls.Add(Me.rdoMedia)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.btnSimularConsumo)
        Me.Controls.Add(Me.txtNUM_VALORKWH)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtID_SIST)
        Me.Controls.Add(Me.btnCidade)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LinkDratevio)
        Me.Controls.Add(Me.btnDistSolar)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnResult)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnDistPlaca)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtNUM_CONSUMOMES)
        Me.Controls.Add(Me.txtNUM_CONSUMOANO)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.btnMediaConsumo)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cboCidade)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnConsult)
        Me.Controls.Add(Me.txtDES_SIST)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_FotoV_InitialData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro principais e sistemas..."
        Me.pnlSistema.ResumeLayout(False)
        Me.pnlSistema.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDES_SIST As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnConsult As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboCidade As System.Windows.Forms.ComboBox
    Friend WithEvents txtNUM_CONSUMOANO As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnMediaConsumo As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_CONSUMOMES As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnDistPlaca As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnResult As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnDistSolar As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LinkDratevio As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCidade As System.Windows.Forms.Button
    Friend WithEvents pnlSistema As System.Windows.Forms.Panel
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnCloseSelect As System.Windows.Forms.Button
    Friend WithEvents cboSistema As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtID_SIST As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_VALORKWH As System.Windows.Forms.TextBox
    Friend WithEvents btnSimularConsumo As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents rdoMedia As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEquip As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_KWP As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblSave As System.Windows.Forms.Label
    Friend WithEvents btnInversor As System.Windows.Forms.Button
    Friend WithEvents lblInversor As System.Windows.Forms.Label
End Class
