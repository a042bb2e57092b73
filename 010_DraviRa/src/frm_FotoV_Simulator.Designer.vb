<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frm_FotoV_Simulator
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_FotoV_Simulator))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTarifa = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboSistema = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GridEquip = New System.Windows.Forms.DataGridView()
        Me.btndelete = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ID_EQUIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_FTV_SISTEMA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DES_EQUIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NUM_POT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NUM_QTDAP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NUM_HORASDIA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NUM_USOMES = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NUM_CONSUMO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NUM_VALORMES = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NUM_TENSAO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDT_PADRAO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtConsumoMes = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtValMes = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTotalAno = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtValAno = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlInfo = New System.Windows.Forms.Panel()
        Me.btnInsertOne = New System.Windows.Forms.Button()
        Me.btnInsertPadrao = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.pnlEquip = New System.Windows.Forms.Panel()
        Me.cboEquip = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnCancelEquip = New System.Windows.Forms.Button()
        Me.btnSelEquip = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblCalc = New System.Windows.Forms.Label()
        Me.btnCalcCons = New System.Windows.Forms.Button()
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.pnlDefault = New System.Windows.Forms.Panel()
        Me.txtValDefault = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboField = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnCancelDefault = New System.Windows.Forms.Button()
        Me.btnDefaultValue = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        CType(Me.GridEquip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfo.SuspendLayout()
        Me.pnlEquip.SuspendLayout()
        Me.pnlDefault.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label15
        '
        Me.Label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.Location = New System.Drawing.Point(5, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(804, 38)
        Me.Label15.TabIndex = 97
        Me.Label15.Text = resources.GetString("Label15.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(177, 13)
        Me.Label1.TabIndex = 96
        Me.Label1.Text = "Simulador de consumo elétrico..."
        '
        'txtTarifa
        '
        Me.txtTarifa.Location = New System.Drawing.Point(89, 89)
        Me.txtTarifa.Name = "txtTarifa"
        Me.txtTarifa.Size = New System.Drawing.Size(93, 22)
        Me.txtTarifa.TabIndex = 1
        Me.txtTarifa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 18)
        Me.Label3.TabIndex = 98
        Me.Label3.Text = "Tarifa local:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 16)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Sistema:"
        '
        'cboSistema
        '
        Me.cboSistema.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSistema.FormattingEnabled = True
        Me.cboSistema.Location = New System.Drawing.Point(89, 64)
        Me.cboSistema.Name = "cboSistema"
        Me.cboSistema.Size = New System.Drawing.Size(708, 21)
        Me.cboSistema.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(188, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(142, 18)
        Me.Label4.TabIndex = 102
        Me.Label4.Text = "R$"
        '
        'GridEquip
        '
        Me.GridEquip.AllowUserToAddRows = False
        Me.GridEquip.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GridEquip.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GridEquip.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEquip.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.GridEquip.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridEquip.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridEquip.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.btndelete, Me.ID_EQUIP, Me.ID_FTV_SISTEMA, Me.DES_EQUIP, Me.NUM_POT, Me.NUM_QTDAP, Me.NUM_HORASDIA, Me.NUM_USOMES, Me.NUM_CONSUMO, Me.NUM_VALORMES, Me.NUM_TENSAO, Me.IDT_PADRAO})
        Me.GridEquip.Location = New System.Drawing.Point(8, 121)
        Me.GridEquip.Name = "GridEquip"
        Me.GridEquip.Size = New System.Drawing.Size(789, 427)
        Me.GridEquip.TabIndex = 2
        '
        'btndelete
        '
        Me.btndelete.HeaderText = ""
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Text = "Retirar"
        Me.btndelete.ToolTipText = "Retirar o equipamento da lista de simulação de consumo"
        Me.btndelete.UseColumnTextForButtonValue = True
        Me.btndelete.Width = 50
        '
        'ID_EQUIP
        '
        Me.ID_EQUIP.DataPropertyName = "ID_EQUIP"
        Me.ID_EQUIP.HeaderText = "ID_EQUIP"
        Me.ID_EQUIP.Name = "ID_EQUIP"
        Me.ID_EQUIP.Visible = False
        '
        'ID_FTV_SISTEMA
        '
        Me.ID_FTV_SISTEMA.DataPropertyName = "ID_FTV_SISTEMA"
        Me.ID_FTV_SISTEMA.HeaderText = "ID_FTV_SISTEMA"
        Me.ID_FTV_SISTEMA.Name = "ID_FTV_SISTEMA"
        Me.ID_FTV_SISTEMA.Visible = False
        '
        'DES_EQUIP
        '
        Me.DES_EQUIP.DataPropertyName = "DES_EQUIP"
        Me.DES_EQUIP.HeaderText = "Equipamento"
        Me.DES_EQUIP.Name = "DES_EQUIP"
        Me.DES_EQUIP.ReadOnly = True
        '
        'NUM_POT
        '
        Me.NUM_POT.DataPropertyName = "NUM_POT"
        Me.NUM_POT.HeaderText = "Potência (W)"
        Me.NUM_POT.Name = "NUM_POT"
        Me.NUM_POT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NUM_QTDAP
        '
        Me.NUM_QTDAP.DataPropertyName = "NUM_QTDAP"
        Me.NUM_QTDAP.HeaderText = "Qtd. aparelhos"
        Me.NUM_QTDAP.Name = "NUM_QTDAP"
        Me.NUM_QTDAP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NUM_HORASDIA
        '
        Me.NUM_HORASDIA.DataPropertyName = "NUM_HORASDIA"
        Me.NUM_HORASDIA.HeaderText = "Horas uso/Dia"
        Me.NUM_HORASDIA.Name = "NUM_HORASDIA"
        Me.NUM_HORASDIA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NUM_USOMES
        '
        Me.NUM_USOMES.DataPropertyName = "NUM_USOMES"
        Me.NUM_USOMES.HeaderText = "Dia uso/Mês"
        Me.NUM_USOMES.Name = "NUM_USOMES"
        Me.NUM_USOMES.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NUM_CONSUMO
        '
        Me.NUM_CONSUMO.DataPropertyName = "NUM_CONSUMO"
        Me.NUM_CONSUMO.HeaderText = "Consumo [kWh/mês]"
        Me.NUM_CONSUMO.Name = "NUM_CONSUMO"
        Me.NUM_CONSUMO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NUM_VALORMES
        '
        Me.NUM_VALORMES.DataPropertyName = "NUM_VALORMES"
        Me.NUM_VALORMES.HeaderText = "Valor/mês"
        Me.NUM_VALORMES.Name = "NUM_VALORMES"
        Me.NUM_VALORMES.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NUM_TENSAO
        '
        Me.NUM_TENSAO.DataPropertyName = "NUM_TENSAO"
        Me.NUM_TENSAO.HeaderText = "Tensão"
        Me.NUM_TENSAO.Name = "NUM_TENSAO"
        Me.NUM_TENSAO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'IDT_PADRAO
        '
        Me.IDT_PADRAO.DataPropertyName = "IDT_PADRAO"
        Me.IDT_PADRAO.HeaderText = "IDT_PADRAO"
        Me.IDT_PADRAO.Name = "IDT_PADRAO"
        Me.IDT_PADRAO.Visible = False
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 564)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(115, 18)
        Me.Label6.TabIndex = 105
        Me.Label6.Text = "Totais informados:"
        '
        'txtConsumoMes
        '
        Me.txtConsumoMes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtConsumoMes.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.txtConsumoMes.Location = New System.Drawing.Point(241, 560)
        Me.txtConsumoMes.Name = "txtConsumoMes"
        Me.txtConsumoMes.Size = New System.Drawing.Size(100, 22)
        Me.txtConsumoMes.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(114, 563)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(127, 18)
        Me.Label7.TabIndex = 107
        Me.Label7.Text = "Consumo [kWh/mês]:"
        '
        'txtValMes
        '
        Me.txtValMes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtValMes.Location = New System.Drawing.Point(449, 561)
        Me.txtValMes.Name = "txtValMes"
        Me.txtValMes.Size = New System.Drawing.Size(105, 22)
        Me.txtValMes.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.Location = New System.Drawing.Point(350, 564)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 18)
        Me.Label8.TabIndex = 111
        Me.Label8.Text = "Valor R$(mês):"
        '
        'txtTotalAno
        '
        Me.txtTotalAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotalAno.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.txtTotalAno.Location = New System.Drawing.Point(241, 586)
        Me.txtTotalAno.Name = "txtTotalAno"
        Me.txtTotalAno.Size = New System.Drawing.Size(100, 22)
        Me.txtTotalAno.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.Location = New System.Drawing.Point(114, 589)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 18)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "Consumo anual(kWh):"
        '
        'txtValAno
        '
        Me.txtValAno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtValAno.Location = New System.Drawing.Point(449, 586)
        Me.txtValAno.Name = "txtValAno"
        Me.txtValAno.Size = New System.Drawing.Size(105, 22)
        Me.txtValAno.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.Location = New System.Drawing.Point(350, 589)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 18)
        Me.Label10.TabIndex = 113
        Me.Label10.Text = "Valor Anuais:"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(575, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(222, 18)
        Me.Label11.TabIndex = 115
        Me.Label11.Text = "Gerenciador de consumo de energia"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(704, 615)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(93, 23)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'pnlInfo
        '
        Me.pnlInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlInfo.Controls.Add(Me.btnInsertOne)
        Me.pnlInfo.Controls.Add(Me.btnInsertPadrao)
        Me.pnlInfo.Controls.Add(Me.Label13)
        Me.pnlInfo.Controls.Add(Me.Label14)
        Me.pnlInfo.Location = New System.Drawing.Point(8, 273)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(788, 76)
        Me.pnlInfo.TabIndex = 190
        Me.pnlInfo.Visible = False
        '
        'btnInsertOne
        '
        Me.btnInsertOne.Location = New System.Drawing.Point(671, 24)
        Me.btnInsertOne.Name = "btnInsertOne"
        Me.btnInsertOne.Size = New System.Drawing.Size(19, 23)
        Me.btnInsertOne.TabIndex = 190
        Me.btnInsertOne.Text = "&Selecionar os equipamentos que desejo um a um"
        Me.btnInsertOne.UseVisualStyleBackColor = True
        Me.btnInsertOne.Visible = False
        '
        'btnInsertPadrao
        '
        Me.btnInsertPadrao.Location = New System.Drawing.Point(124, 24)
        Me.btnInsertPadrao.Name = "btnInsertPadrao"
        Me.btnInsertPadrao.Size = New System.Drawing.Size(541, 23)
        Me.btnInsertPadrao.TabIndex = 3
        Me.btnInsertPadrao.Text = "&Inserir lista padrão de equipamentos"
        Me.btnInsertPadrao.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(0, 1)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(788, 55)
        Me.Label13.TabIndex = 151
        Me.Label13.Text = "Não existem equipamentos relacionados ao simulador de consumo. Selecione uma das o" &
    "pções a seguir: "
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(0, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(788, 16)
        Me.Label14.TabIndex = 152
        Me.Label14.Text = "Equipamentos não relacionados"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(8, 615)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(158, 23)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.Text = "&Adicionar equipamento"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'pnlEquip
        '
        Me.pnlEquip.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlEquip.BackColor = System.Drawing.Color.White
        Me.pnlEquip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEquip.Controls.Add(Me.cboEquip)
        Me.pnlEquip.Controls.Add(Me.Label17)
        Me.pnlEquip.Controls.Add(Me.btnCancelEquip)
        Me.pnlEquip.Controls.Add(Me.btnSelEquip)
        Me.pnlEquip.Controls.Add(Me.Label16)
        Me.pnlEquip.Controls.Add(Me.Label12)
        Me.pnlEquip.Location = New System.Drawing.Point(8, 386)
        Me.pnlEquip.Name = "pnlEquip"
        Me.pnlEquip.Size = New System.Drawing.Size(620, 142)
        Me.pnlEquip.TabIndex = 192
        Me.pnlEquip.Visible = False
        '
        'cboEquip
        '
        Me.cboEquip.FormattingEnabled = True
        Me.cboEquip.Location = New System.Drawing.Point(71, 73)
        Me.cboEquip.Name = "cboEquip"
        Me.cboEquip.Size = New System.Drawing.Size(539, 21)
        Me.cboEquip.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(7, 75)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(68, 16)
        Me.Label17.TabIndex = 194
        Me.Label17.Text = "Descrição:"
        '
        'btnCancelEquip
        '
        Me.btnCancelEquip.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelEquip.Location = New System.Drawing.Point(533, 106)
        Me.btnCancelEquip.Name = "btnCancelEquip"
        Me.btnCancelEquip.Size = New System.Drawing.Size(77, 23)
        Me.btnCancelEquip.TabIndex = 16
        Me.btnCancelEquip.Text = "&Fechar"
        Me.btnCancelEquip.UseVisualStyleBackColor = False
        '
        'btnSelEquip
        '
        Me.btnSelEquip.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelEquip.Location = New System.Drawing.Point(426, 106)
        Me.btnSelEquip.Name = "btnSelEquip"
        Me.btnSelEquip.Size = New System.Drawing.Size(102, 23)
        Me.btnSelEquip.TabIndex = 15
        Me.btnSelEquip.Text = "&Inserir na lista"
        Me.btnSelEquip.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(7, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(608, 42)
        Me.Label16.TabIndex = 102
        Me.Label16.Text = resources.GetString("Label16.Text")
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(6, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(604, 16)
        Me.Label12.TabIndex = 101
        Me.Label12.Text = "Inserção de equipamentos para simulação:"
        '
        'lblCalc
        '
        Me.lblCalc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCalc.BackColor = System.Drawing.Color.LightCoral
        Me.lblCalc.ForeColor = System.Drawing.Color.White
        Me.lblCalc.Location = New System.Drawing.Point(510, 92)
        Me.lblCalc.Name = "lblCalc"
        Me.lblCalc.Size = New System.Drawing.Size(287, 18)
        Me.lblCalc.TabIndex = 193
        Me.lblCalc.Text = "Calculando. Aguarde alguns instantes por favor..."
        Me.lblCalc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCalc.Visible = False
        '
        'btnCalcCons
        '
        Me.btnCalcCons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCalcCons.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcCons.Location = New System.Drawing.Point(454, 615)
        Me.btnCalcCons.Name = "btnCalcCons"
        Me.btnCalcCons.Size = New System.Drawing.Size(132, 23)
        Me.btnCalcCons.TabIndex = 7
        Me.btnCalcCons.Text = "&Calcular consumo"
        Me.btnCalcCons.UseVisualStyleBackColor = True
        '
        'btnDefault
        '
        Me.btnDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDefault.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDefault.Location = New System.Drawing.Point(315, 615)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(132, 23)
        Me.btnDefault.TabIndex = 6
        Me.btnDefault.Text = "&Padronizar valores"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'pnlDefault
        '
        Me.pnlDefault.BackColor = System.Drawing.Color.White
        Me.pnlDefault.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDefault.Controls.Add(Me.txtValDefault)
        Me.pnlDefault.Controls.Add(Me.Label20)
        Me.pnlDefault.Controls.Add(Me.cboField)
        Me.pnlDefault.Controls.Add(Me.Label5)
        Me.pnlDefault.Controls.Add(Me.btnCancelDefault)
        Me.pnlDefault.Controls.Add(Me.btnDefaultValue)
        Me.pnlDefault.Controls.Add(Me.Label18)
        Me.pnlDefault.Controls.Add(Me.Label19)
        Me.pnlDefault.Location = New System.Drawing.Point(172, 386)
        Me.pnlDefault.Name = "pnlDefault"
        Me.pnlDefault.Size = New System.Drawing.Size(430, 142)
        Me.pnlDefault.TabIndex = 197
        Me.pnlDefault.Visible = False
        '
        'txtValDefault
        '
        Me.txtValDefault.Location = New System.Drawing.Point(318, 72)
        Me.txtValDefault.Name = "txtValDefault"
        Me.txtValDefault.Size = New System.Drawing.Size(93, 22)
        Me.txtValDefault.TabIndex = 197
        Me.txtValDefault.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(270, 74)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(49, 18)
        Me.Label20.TabIndex = 196
        Me.Label20.Text = "Valor:"
        '
        'cboField
        '
        Me.cboField.FormattingEnabled = True
        Me.cboField.Items.AddRange(New Object() {"Potência", "Qtd. aparelhos", "Horas uso/Dia", "Dia uso/Mês", "Consumo [kWh/mês]", "Valor/mês", "Tensão"})
        Me.cboField.Location = New System.Drawing.Point(60, 73)
        Me.cboField.Name = "cboField"
        Me.cboField.Size = New System.Drawing.Size(198, 21)
        Me.cboField.TabIndex = 195
        Me.cboField.Text = "Qtd. aparelhos"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 16)
        Me.Label5.TabIndex = 194
        Me.Label5.Text = "Campo:"
        '
        'btnCancelDefault
        '
        Me.btnCancelDefault.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelDefault.Location = New System.Drawing.Point(334, 106)
        Me.btnCancelDefault.Name = "btnCancelDefault"
        Me.btnCancelDefault.Size = New System.Drawing.Size(77, 23)
        Me.btnCancelDefault.TabIndex = 193
        Me.btnCancelDefault.Text = "Fechar"
        Me.btnCancelDefault.UseVisualStyleBackColor = False
        '
        'btnDefaultValue
        '
        Me.btnDefaultValue.BackColor = System.Drawing.SystemColors.Control
        Me.btnDefaultValue.Location = New System.Drawing.Point(227, 106)
        Me.btnDefaultValue.Name = "btnDefaultValue"
        Me.btnDefaultValue.Size = New System.Drawing.Size(102, 23)
        Me.btnDefaultValue.TabIndex = 192
        Me.btnDefaultValue.Text = "Pa&dronizar"
        Me.btnDefaultValue.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(7, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(411, 42)
        Me.Label18.TabIndex = 102
        Me.Label18.Text = "Para facilitar a inserção das informações na lista, você poderá informar qual o c" &
    "ampo desejado e o valor a ser inserido. Assim todos os equipamentos da lista rec" &
    "eberão os valores informados..."
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Gray
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(6, 5)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(417, 16)
        Me.Label19.TabIndex = 101
        Me.Label19.Text = "Padronização de valores"
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(592, 615)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(105, 23)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClear.Location = New System.Drawing.Point(172, 615)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(137, 23)
        Me.btnClear.TabIndex = 5
        Me.btnClear.Text = "&Limpar lista"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'frm_FotoV_Simulator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(808, 642)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.pnlEquip)
        Me.Controls.Add(Me.lblCalc)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.pnlDefault)
        Me.Controls.Add(Me.btnDefault)
        Me.Controls.Add(Me.btnCalcCons)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.pnlInfo)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtValAno)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtValMes)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtTotalAno)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtConsumoMes)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GridEquip)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboSistema)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTarifa)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frm_FotoV_Simulator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Simulador"
        CType(Me.GridEquip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfo.ResumeLayout(False)
        Me.pnlEquip.ResumeLayout(False)
        Me.pnlDefault.ResumeLayout(False)
        Me.pnlDefault.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label15 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtTarifa As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cboSistema As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents GridEquip As DataGridView
    Friend WithEvents Label6 As Label
    Friend WithEvents txtConsumoMes As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtValMes As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtTotalAno As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtValAno As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents btnClose As Button
    Friend WithEvents pnlInfo As Panel
    Friend WithEvents btnInsertOne As Button
    Friend WithEvents btnInsertPadrao As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents btnAdd As Button
    Friend WithEvents pnlEquip As Panel
    Friend WithEvents btnCancelEquip As Button
    Friend WithEvents btnSelEquip As Button
    Friend WithEvents Label16 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents cboEquip As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents lblCalc As Label
    Friend WithEvents btnCalcCons As Button
    Friend WithEvents btnDefault As Button
    Friend WithEvents pnlDefault As Panel
    Friend WithEvents txtValDefault As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents cboField As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents btnCancelDefault As Button
    Friend WithEvents btnDefaultValue As Button
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents btnSave As Button
    Friend WithEvents btnClear As Button
    Friend WithEvents btndelete As DataGridViewButtonColumn
    Friend WithEvents ID_EQUIP As DataGridViewTextBoxColumn
    Friend WithEvents ID_FTV_SISTEMA As DataGridViewTextBoxColumn
    Friend WithEvents DES_EQUIP As DataGridViewTextBoxColumn
    Friend WithEvents NUM_POT As DataGridViewTextBoxColumn
    Friend WithEvents NUM_QTDAP As DataGridViewTextBoxColumn
    Friend WithEvents NUM_HORASDIA As DataGridViewTextBoxColumn
    Friend WithEvents NUM_USOMES As DataGridViewTextBoxColumn
    Friend WithEvents NUM_CONSUMO As DataGridViewTextBoxColumn
    Friend WithEvents NUM_VALORMES As DataGridViewTextBoxColumn
    Friend WithEvents NUM_TENSAO As DataGridViewTextBoxColumn
    Friend WithEvents IDT_PADRAO As DataGridViewTextBoxColumn
End Class
