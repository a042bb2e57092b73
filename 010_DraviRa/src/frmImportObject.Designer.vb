<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportObject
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportObject))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabRead = New System.Windows.Forms.TabPage()
        Me.pnlGroup = New System.Windows.Forms.Panel()
        Me.cboClass = New System.Windows.Forms.ComboBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.txtIdSel = New System.Windows.Forms.TextBox()
        Me.lblGroupDetail = New System.Windows.Forms.Label()
        Me.lblTitleSel = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboGrp = New System.Windows.Forms.ComboBox()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnClosePnlGroup = New System.Windows.Forms.Button()
        Me.lblSubTitleSel = New System.Windows.Forms.Label()
        Me.gridSymbol = New System.Windows.Forms.DataGridView()
        Me.ObjIdDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameBlockDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ListaAttDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HandleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImgBlock = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Grupo = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.CodClas = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DtAeleClasBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsSource = New DraviRa.DsSource()
        Me.ClasDes = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.EleMenuDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EleLegDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodLayDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EleCorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EleEscDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EleLTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Field1DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Field2DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Field3DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Field4DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Attribute = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.IdComp = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.IdInsumo = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.IdDetail = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DtImportBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabConfig = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkLayer = New System.Windows.Forms.CheckedListBox()
        Me.chkLayerFilter = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DtAeleGrpBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblQtdAll = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlInfo = New System.Windows.Forms.Panel()
        Me.lblPic = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.pnlComp = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lstComp = New System.Windows.Forms.ListBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnCloseComp = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabRead.SuspendLayout()
        Me.pnlGroup.SuspendLayout()
        CType(Me.gridSymbol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtAeleClasBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtImportBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabConfig.SuspendLayout()
        CType(Me.DtAeleGrpBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfo.SuspendLayout()
        Me.pnlComp.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(772, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Importação de símbologia e leitura de dados. Informe abaixo os parâmetros que se " & _
            "deseja ajustar na importação dos objetos encontrados no DWG..."
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabRead)
        Me.TabControl1.Controls.Add(Me.TabConfig)
        Me.TabControl1.Location = New System.Drawing.Point(10, 25)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1107, 492)
        Me.TabControl1.TabIndex = 1
        '
        'TabRead
        '
        Me.TabRead.Controls.Add(Me.pnlGroup)
        Me.TabRead.Controls.Add(Me.gridSymbol)
        Me.TabRead.Location = New System.Drawing.Point(4, 22)
        Me.TabRead.Name = "TabRead"
        Me.TabRead.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRead.Size = New System.Drawing.Size(1099, 466)
        Me.TabRead.TabIndex = 0
        Me.TabRead.Text = "Leitura de objetos..."
        Me.TabRead.UseVisualStyleBackColor = True
        '
        'pnlGroup
        '
        Me.pnlGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlGroup.BackColor = System.Drawing.Color.White
        Me.pnlGroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGroup.Controls.Add(Me.cboClass)
        Me.pnlGroup.Controls.Add(Me.TextBox2)
        Me.pnlGroup.Controls.Add(Me.txtIdSel)
        Me.pnlGroup.Controls.Add(Me.lblGroupDetail)
        Me.pnlGroup.Controls.Add(Me.lblTitleSel)
        Me.pnlGroup.Controls.Add(Me.Label14)
        Me.pnlGroup.Controls.Add(Me.cboGrp)
        Me.pnlGroup.Controls.Add(Me.btnSelect)
        Me.pnlGroup.Controls.Add(Me.btnClosePnlGroup)
        Me.pnlGroup.Controls.Add(Me.lblSubTitleSel)
        Me.pnlGroup.Location = New System.Drawing.Point(6, 6)
        Me.pnlGroup.Name = "pnlGroup"
        Me.pnlGroup.Size = New System.Drawing.Size(487, 245)
        Me.pnlGroup.TabIndex = 12
        Me.pnlGroup.Visible = False
        '
        'cboClass
        '
        Me.cboClass.FormattingEnabled = True
        Me.cboClass.Location = New System.Drawing.Point(7, 58)
        Me.cboClass.Name = "cboClass"
        Me.cboClass.Size = New System.Drawing.Size(470, 21)
        Me.cboClass.TabIndex = 16
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(45, 215)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(33, 22)
        Me.TextBox2.TabIndex = 15
        '
        'txtIdSel
        '
        Me.txtIdSel.Location = New System.Drawing.Point(6, 215)
        Me.txtIdSel.Name = "txtIdSel"
        Me.txtIdSel.Size = New System.Drawing.Size(33, 22)
        Me.txtIdSel.TabIndex = 14
        '
        'lblGroupDetail
        '
        Me.lblGroupDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGroupDetail.Location = New System.Drawing.Point(21, 104)
        Me.lblGroupDetail.Name = "lblGroupDetail"
        Me.lblGroupDetail.Size = New System.Drawing.Size(453, 103)
        Me.lblGroupDetail.TabIndex = 13
        Me.lblGroupDetail.Text = "-"
        '
        'lblTitleSel
        '
        Me.lblTitleSel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitleSel.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblTitleSel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleSel.Location = New System.Drawing.Point(3, 4)
        Me.lblTitleSel.Name = "lblTitleSel"
        Me.lblTitleSel.Size = New System.Drawing.Size(471, 16)
        Me.lblTitleSel.TabIndex = 12
        Me.lblTitleSel.Text = "Seleção de Grupos"
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 85)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(199, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Informações do símbolo selecionado:"
        '
        'cboGrp
        '
        Me.cboGrp.FormattingEnabled = True
        Me.cboGrp.Location = New System.Drawing.Point(6, 58)
        Me.cboGrp.Name = "cboGrp"
        Me.cboGrp.Size = New System.Drawing.Size(470, 21)
        Me.cboGrp.TabIndex = 9
        '
        'btnSelect
        '
        Me.btnSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSelect.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelect.Location = New System.Drawing.Point(294, 214)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(106, 23)
        Me.btnSelect.TabIndex = 8
        Me.btnSelect.Text = "&Selecionar"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'btnClosePnlGroup
        '
        Me.btnClosePnlGroup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClosePnlGroup.BackColor = System.Drawing.SystemColors.Control
        Me.btnClosePnlGroup.Location = New System.Drawing.Point(406, 214)
        Me.btnClosePnlGroup.Name = "btnClosePnlGroup"
        Me.btnClosePnlGroup.Size = New System.Drawing.Size(68, 23)
        Me.btnClosePnlGroup.TabIndex = 7
        Me.btnClosePnlGroup.Text = "&Fechar"
        Me.btnClosePnlGroup.UseVisualStyleBackColor = False
        '
        'lblSubTitleSel
        '
        Me.lblSubTitleSel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTitleSel.Location = New System.Drawing.Point(3, 22)
        Me.lblSubTitleSel.Name = "lblSubTitleSel"
        Me.lblSubTitleSel.Size = New System.Drawing.Size(482, 33)
        Me.lblSubTitleSel.TabIndex = 6
        Me.lblSubTitleSel.Text = "Seleção do grupo ao qual o símbolo será relacionado. Cada grupo pode possuir dive" & _
            "rsas classes, sendo possível assim gerenciar melhor sua importação e cadastro de" & _
            " símbolos..."
        '
        'gridSymbol
        '
        Me.gridSymbol.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridSymbol.AutoGenerateColumns = False
        Me.gridSymbol.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridSymbol.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridSymbol.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ObjIdDataGridViewTextBoxColumn, Me.NameBlockDataGridViewTextBoxColumn, Me.ListaAttDataGridViewTextBoxColumn, Me.HandleDataGridViewTextBoxColumn, Me.ImgBlock, Me.Grupo, Me.CodClas, Me.ClasDes, Me.EleMenuDataGridViewTextBoxColumn, Me.EleLegDataGridViewTextBoxColumn, Me.CodLayDataGridViewTextBoxColumn, Me.EleCorDataGridViewTextBoxColumn, Me.EleEscDataGridViewTextBoxColumn, Me.EleLTypeDataGridViewTextBoxColumn, Me.Field1DataGridViewTextBoxColumn, Me.Field2DataGridViewTextBoxColumn, Me.Field3DataGridViewTextBoxColumn, Me.Field4DataGridViewTextBoxColumn, Me.Attribute, Me.IdComp, Me.IdInsumo, Me.IdDetail})
        Me.gridSymbol.DataSource = Me.DtImportBindingSource
        Me.gridSymbol.Location = New System.Drawing.Point(6, 6)
        Me.gridSymbol.Name = "gridSymbol"
        Me.gridSymbol.Size = New System.Drawing.Size(1087, 454)
        Me.gridSymbol.TabIndex = 0
        '
        'ObjIdDataGridViewTextBoxColumn
        '
        Me.ObjIdDataGridViewTextBoxColumn.DataPropertyName = "ObjId"
        Me.ObjIdDataGridViewTextBoxColumn.HeaderText = "ObjId"
        Me.ObjIdDataGridViewTextBoxColumn.Name = "ObjIdDataGridViewTextBoxColumn"
        '
        'NameBlockDataGridViewTextBoxColumn
        '
        Me.NameBlockDataGridViewTextBoxColumn.DataPropertyName = "NameBlock"
        Me.NameBlockDataGridViewTextBoxColumn.HeaderText = "NameBlock"
        Me.NameBlockDataGridViewTextBoxColumn.Name = "NameBlockDataGridViewTextBoxColumn"
        '
        'ListaAttDataGridViewTextBoxColumn
        '
        Me.ListaAttDataGridViewTextBoxColumn.DataPropertyName = "ListaAtt"
        Me.ListaAttDataGridViewTextBoxColumn.HeaderText = "ListaAtt"
        Me.ListaAttDataGridViewTextBoxColumn.Name = "ListaAttDataGridViewTextBoxColumn"
        '
        'HandleDataGridViewTextBoxColumn
        '
        Me.HandleDataGridViewTextBoxColumn.DataPropertyName = "Handle"
        Me.HandleDataGridViewTextBoxColumn.HeaderText = "Handle"
        Me.HandleDataGridViewTextBoxColumn.Name = "HandleDataGridViewTextBoxColumn"
        '
        'ImgBlock
        '
        Me.ImgBlock.DataPropertyName = "ImgBlock"
        Me.ImgBlock.HeaderText = "ImgBlock"
        Me.ImgBlock.Name = "ImgBlock"
        Me.ImgBlock.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ImgBlock.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Grupo
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        Me.Grupo.DefaultCellStyle = DataGridViewCellStyle1
        Me.Grupo.HeaderText = "Grupo"
        Me.Grupo.Name = "Grupo"
        Me.Grupo.Text = "Grupo..."
        Me.Grupo.ToolTipText = "Grupos ao qual o símbolo selecionado faz parte..."
        Me.Grupo.UseColumnTextForButtonValue = True
        '
        'CodClas
        '
        Me.CodClas.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CodClas.DataPropertyName = "CodClas"
        Me.CodClas.DataSource = Me.DtAeleClasBindingSource
        Me.CodClas.DisplayMember = "ClasDes"
        Me.CodClas.HeaderText = "CodClas"
        Me.CodClas.Name = "CodClas"
        Me.CodClas.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CodClas.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.CodClas.ValueMember = "CodClas"
        Me.CodClas.Visible = False
        '
        'DtAeleClasBindingSource
        '
        Me.DtAeleClasBindingSource.DataMember = "dtAeleClas"
        Me.DtAeleClasBindingSource.DataSource = Me.DsSource
        '
        'DsSource
        '
        Me.DsSource.DataSetName = "DsSource"
        Me.DsSource.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ClasDes
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Wheat
        Me.ClasDes.DefaultCellStyle = DataGridViewCellStyle2
        Me.ClasDes.HeaderText = "Classe"
        Me.ClasDes.Name = "ClasDes"
        Me.ClasDes.Text = "Classe..."
        Me.ClasDes.ToolTipText = "Classe relacionada ao grupo - detalhamento de símbolos"
        Me.ClasDes.UseColumnTextForButtonValue = True
        '
        'EleMenuDataGridViewTextBoxColumn
        '
        Me.EleMenuDataGridViewTextBoxColumn.DataPropertyName = "EleMenu"
        Me.EleMenuDataGridViewTextBoxColumn.HeaderText = "EleMenu"
        Me.EleMenuDataGridViewTextBoxColumn.Name = "EleMenuDataGridViewTextBoxColumn"
        '
        'EleLegDataGridViewTextBoxColumn
        '
        Me.EleLegDataGridViewTextBoxColumn.DataPropertyName = "EleLeg"
        Me.EleLegDataGridViewTextBoxColumn.HeaderText = "EleLeg"
        Me.EleLegDataGridViewTextBoxColumn.Name = "EleLegDataGridViewTextBoxColumn"
        '
        'CodLayDataGridViewTextBoxColumn
        '
        Me.CodLayDataGridViewTextBoxColumn.DataPropertyName = "CodLay"
        Me.CodLayDataGridViewTextBoxColumn.HeaderText = "CodLay"
        Me.CodLayDataGridViewTextBoxColumn.Name = "CodLayDataGridViewTextBoxColumn"
        '
        'EleCorDataGridViewTextBoxColumn
        '
        Me.EleCorDataGridViewTextBoxColumn.DataPropertyName = "EleCor"
        Me.EleCorDataGridViewTextBoxColumn.HeaderText = "EleCor"
        Me.EleCorDataGridViewTextBoxColumn.Name = "EleCorDataGridViewTextBoxColumn"
        '
        'EleEscDataGridViewTextBoxColumn
        '
        Me.EleEscDataGridViewTextBoxColumn.DataPropertyName = "EleEsc"
        Me.EleEscDataGridViewTextBoxColumn.HeaderText = "EleEsc"
        Me.EleEscDataGridViewTextBoxColumn.Name = "EleEscDataGridViewTextBoxColumn"
        '
        'EleLTypeDataGridViewTextBoxColumn
        '
        Me.EleLTypeDataGridViewTextBoxColumn.DataPropertyName = "EleLType"
        Me.EleLTypeDataGridViewTextBoxColumn.HeaderText = "EleLType"
        Me.EleLTypeDataGridViewTextBoxColumn.Name = "EleLTypeDataGridViewTextBoxColumn"
        '
        'Field1DataGridViewTextBoxColumn
        '
        Me.Field1DataGridViewTextBoxColumn.DataPropertyName = "Field1"
        Me.Field1DataGridViewTextBoxColumn.HeaderText = "Field1"
        Me.Field1DataGridViewTextBoxColumn.Name = "Field1DataGridViewTextBoxColumn"
        '
        'Field2DataGridViewTextBoxColumn
        '
        Me.Field2DataGridViewTextBoxColumn.DataPropertyName = "Field2"
        Me.Field2DataGridViewTextBoxColumn.HeaderText = "Field2"
        Me.Field2DataGridViewTextBoxColumn.Name = "Field2DataGridViewTextBoxColumn"
        '
        'Field3DataGridViewTextBoxColumn
        '
        Me.Field3DataGridViewTextBoxColumn.DataPropertyName = "Field3"
        Me.Field3DataGridViewTextBoxColumn.HeaderText = "Field3"
        Me.Field3DataGridViewTextBoxColumn.Name = "Field3DataGridViewTextBoxColumn"
        '
        'Field4DataGridViewTextBoxColumn
        '
        Me.Field4DataGridViewTextBoxColumn.DataPropertyName = "Field4"
        Me.Field4DataGridViewTextBoxColumn.HeaderText = "Field4"
        Me.Field4DataGridViewTextBoxColumn.Name = "Field4DataGridViewTextBoxColumn"
        '
        'Attribute
        '
        Me.Attribute.HeaderText = "Atributos"
        Me.Attribute.Name = "Attribute"
        Me.Attribute.Text = "Atributos..."
        Me.Attribute.ToolTipText = "Gerenciamento de atributos. Visualizar informações existentes no bloco selecionad" & _
            "o..."
        Me.Attribute.UseColumnTextForButtonValue = True
        '
        'IdComp
        '
        Me.IdComp.HeaderText = "Composição"
        Me.IdComp.Name = "IdComp"
        Me.IdComp.Text = "Composição..."
        Me.IdComp.ToolTipText = "Lista das composições que serão relacionadas ao objeto selecionado..."
        Me.IdComp.UseColumnTextForButtonValue = True
        '
        'IdInsumo
        '
        Me.IdInsumo.HeaderText = "Insumos"
        Me.IdInsumo.Name = "IdInsumo"
        Me.IdInsumo.Text = "Insumos..."
        Me.IdInsumo.ToolTipText = "Lista dos insumos que serão relacionados ao objeto selecionado..."
        Me.IdInsumo.UseColumnTextForButtonValue = True
        '
        'IdDetail
        '
        Me.IdDetail.HeaderText = "Detalhamento"
        Me.IdDetail.Name = "IdDetail"
        Me.IdDetail.Text = "Detalhes..."
        Me.IdDetail.ToolTipText = "Objetos e detalhes que serão relacionados ao objeto selecionado..."
        Me.IdDetail.UseColumnTextForButtonValue = True
        '
        'DtImportBindingSource
        '
        Me.DtImportBindingSource.DataMember = "dtImport"
        Me.DtImportBindingSource.DataSource = Me.DsSource
        '
        'TabConfig
        '
        Me.TabConfig.Controls.Add(Me.Label12)
        Me.TabConfig.Controls.Add(Me.Label11)
        Me.TabConfig.Controls.Add(Me.chkLayer)
        Me.TabConfig.Controls.Add(Me.chkLayerFilter)
        Me.TabConfig.Controls.Add(Me.CheckBox3)
        Me.TabConfig.Controls.Add(Me.CheckBox2)
        Me.TabConfig.Controls.Add(Me.CheckBox1)
        Me.TabConfig.Controls.Add(Me.Label5)
        Me.TabConfig.Location = New System.Drawing.Point(4, 22)
        Me.TabConfig.Name = "TabConfig"
        Me.TabConfig.Padding = New System.Windows.Forms.Padding(3)
        Me.TabConfig.Size = New System.Drawing.Size(1099, 466)
        Me.TabConfig.TabIndex = 1
        Me.TabConfig.Text = "Configurações..."
        Me.TabConfig.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.Location = New System.Drawing.Point(35, 282)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(1059, 33)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = resources.GetString("Label12.Text")
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 258)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(138, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Informações importantes:"
        '
        'chkLayer
        '
        Me.chkLayer.Enabled = False
        Me.chkLayer.FormattingEnabled = True
        Me.chkLayer.Location = New System.Drawing.Point(60, 54)
        Me.chkLayer.Name = "chkLayer"
        Me.chkLayer.Size = New System.Drawing.Size(593, 106)
        Me.chkLayer.TabIndex = 6
        '
        'chkLayerFilter
        '
        Me.chkLayerFilter.AutoSize = True
        Me.chkLayerFilter.Location = New System.Drawing.Point(38, 31)
        Me.chkLayerFilter.Name = "chkLayerFilter"
        Me.chkLayerFilter.Size = New System.Drawing.Size(381, 17)
        Me.chkLayerFilter.TabIndex = 5
        Me.chkLayerFilter.Text = "Selecionar os layers abaixo na hora de selecionar os objetos no DWG" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.chkLayerFilter.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(38, 215)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(415, 17)
        Me.CheckBox3.TabIndex = 4
        Me.CheckBox3.Text = "Sempre considerar o próprio objeto para o cadastro inicial de composição..."
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(38, 192)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(768, 17)
        Me.CheckBox2.TabIndex = 3
        Me.CheckBox2.Text = "Não importar as visualizações de símbolos para melhorar a perfomance do sistema. " & _
            "Informarei posteriormente a imagem relacionada ao mesmo..."
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(38, 169)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(497, 17)
        Me.CheckBox1.TabIndex = 2
        Me.CheckBox1.Text = "Alterar automaticamente as informações de Layers quando o campo de Classe for alte" & _
            "rado..."
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(895, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Configurações básicas para importação de objetos e cadastro de símbolos. Informe " & _
            "abaixo os padrões a serem adotados pelo sistema no processo de importação de dad" & _
            "os..."
        '
        'DtAeleGrpBindingSource
        '
        Me.DtAeleGrpBindingSource.DataMember = "dtAeleGrp"
        Me.DtAeleGrpBindingSource.DataSource = Me.DsSource
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(1032, 563)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(85, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnRead
        '
        Me.btnRead.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRead.Location = New System.Drawing.Point(888, 563)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(138, 23)
        Me.btnRead.TabIndex = 3
        Me.btnRead.Text = "&Verificar desenho"
        Me.btnRead.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 520)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Leitura de objetos: "
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(14, 574)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(648, 12)
        Me.ProgressBar1.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 536)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(201, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Quantidade de objetos encontrados: "
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 552)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(221, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Quantidade de objetos não cadastrados: "
        '
        'lblQtdAll
        '
        Me.lblQtdAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblQtdAll.AutoSize = True
        Me.lblQtdAll.ForeColor = System.Drawing.Color.Navy
        Me.lblQtdAll.Location = New System.Drawing.Point(236, 536)
        Me.lblQtdAll.Name = "lblQtdAll"
        Me.lblQtdAll.Size = New System.Drawing.Size(13, 13)
        Me.lblQtdAll.TabIndex = 8
        Me.lblQtdAll.Text = "0"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(236, 552)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "0"
        '
        'pnlInfo
        '
        Me.pnlInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlInfo.BackColor = System.Drawing.Color.White
        Me.pnlInfo.Controls.Add(Me.lblPic)
        Me.pnlInfo.Controls.Add(Me.lblInfo)
        Me.pnlInfo.Controls.Add(Me.Label7)
        Me.pnlInfo.Location = New System.Drawing.Point(274, 522)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(393, 45)
        Me.pnlInfo.TabIndex = 10
        Me.pnlInfo.Visible = False
        '
        'lblPic
        '
        Me.lblPic.Location = New System.Drawing.Point(319, 3)
        Me.lblPic.Name = "lblPic"
        Me.lblPic.Size = New System.Drawing.Size(71, 40)
        Me.lblPic.TabIndex = 11
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.ForeColor = System.Drawing.Color.Maroon
        Me.lblInfo.Location = New System.Drawing.Point(6, 22)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(11, 13)
        Me.lblInfo.TabIndex = 6
        Me.lblInfo.Text = "-"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(156, 13)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Informações sobre a execução:"
        '
        'pnlComp
        '
        Me.pnlComp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlComp.BackColor = System.Drawing.Color.White
        Me.pnlComp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlComp.Controls.Add(Me.Label10)
        Me.pnlComp.Controls.Add(Me.lstComp)
        Me.pnlComp.Controls.Add(Me.Label9)
        Me.pnlComp.Controls.Add(Me.ComboBox1)
        Me.pnlComp.Controls.Add(Me.btnAdd)
        Me.pnlComp.Controls.Add(Me.btnCloseComp)
        Me.pnlComp.Controls.Add(Me.Label8)
        Me.pnlComp.Location = New System.Drawing.Point(625, 262)
        Me.pnlComp.Name = "pnlComp"
        Me.pnlComp.Size = New System.Drawing.Size(487, 245)
        Me.pnlComp.TabIndex = 11
        Me.pnlComp.Visible = False
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Composições:"
        '
        'lstComp
        '
        Me.lstComp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lstComp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstComp.FormattingEnabled = True
        Me.lstComp.Location = New System.Drawing.Point(6, 102)
        Me.lstComp.Name = "lstComp"
        Me.lstComp.Size = New System.Drawing.Size(470, 104)
        Me.lstComp.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 85)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(199, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Composições relacionadas ao objeto:"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(6, 58)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(470, 21)
        Me.ComboBox1.TabIndex = 9
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdd.Location = New System.Drawing.Point(294, 214)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(106, 23)
        Me.btnAdd.TabIndex = 8
        Me.btnAdd.Text = "&Adicionar"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnCloseComp
        '
        Me.btnCloseComp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCloseComp.BackColor = System.Drawing.SystemColors.Control
        Me.btnCloseComp.Location = New System.Drawing.Point(406, 214)
        Me.btnCloseComp.Name = "btnCloseComp"
        Me.btnCloseComp.Size = New System.Drawing.Size(68, 23)
        Me.btnCloseComp.TabIndex = 7
        Me.btnCloseComp.Text = "&Fechar"
        Me.btnCloseComp.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(482, 33)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Seleção de composições. Selecione a composição e clique em ""Adicionar"". A composiç" & _
            "ão será adicionada na lista relacionada ao objeto selecionado na lista..."
        '
        'frmImportObject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1129, 590)
        Me.Controls.Add(Me.pnlComp)
        Me.Controls.Add(Me.pnlInfo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblQtdAll)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnRead)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmImportObject"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importação de símbologia e objetos..."
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabRead.ResumeLayout(False)
        Me.pnlGroup.ResumeLayout(False)
        Me.pnlGroup.PerformLayout()
        CType(Me.gridSymbol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtAeleClasBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtImportBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabConfig.ResumeLayout(False)
        Me.TabConfig.PerformLayout()
        CType(Me.DtAeleGrpBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfo.ResumeLayout(False)
        Me.pnlInfo.PerformLayout()
        Me.pnlComp.ResumeLayout(False)
        Me.pnlComp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabRead As System.Windows.Forms.TabPage
    Friend WithEvents TabConfig As System.Windows.Forms.TabPage
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents gridSymbol As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblQtdAll As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlInfo As System.Windows.Forms.Panel
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblPic As System.Windows.Forms.Label
    Friend WithEvents DsSource As DraviRa.DsSource
    Friend WithEvents DtImportBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DtAeleClasBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents pnlComp As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lstComp As System.Windows.Forms.ListBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCloseComp As System.Windows.Forms.Button
    Friend WithEvents chkLayer As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkLayerFilter As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DtAeleGrpBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents pnlGroup As System.Windows.Forms.Panel
    Friend WithEvents lblGroupDetail As System.Windows.Forms.Label
    Friend WithEvents lblTitleSel As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboGrp As System.Windows.Forms.ComboBox
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnClosePnlGroup As System.Windows.Forms.Button
    Friend WithEvents lblSubTitleSel As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents txtIdSel As System.Windows.Forms.TextBox
    Friend WithEvents ObjIdDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameBlockDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ListaAttDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HandleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImgBlock As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Grupo As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents CodClas As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ClasDes As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents EleMenuDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EleLegDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodLayDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EleCorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EleEscDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EleLTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Field1DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Field2DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Field3DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Field4DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Attribute As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents IdComp As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents IdInsumo As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents IdDetail As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents cboClass As System.Windows.Forms.ComboBox
End Class
