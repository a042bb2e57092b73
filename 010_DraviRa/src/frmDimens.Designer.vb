Partial Class frmDimens
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDimens))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstQuadro = New System.Windows.Forms.TreeView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.labFase = New System.Windows.Forms.Label()
        Me.cmbFase = New System.Windows.Forms.ComboBox()
        Me.chkCons = New System.Windows.Forms.CheckBox()
        Me.chkDem = New System.Windows.Forms.CheckBox()
        Me.ChkDemTodos = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.tabDimens = New System.Windows.Forms.TabControl()
        Me.tabGeral = New System.Windows.Forms.TabPage()
        Me.tdgComp = New System.Windows.Forms.DataGridView()
        Me.tdgQuadros = New System.Windows.Forms.DataGridView()
        Me.tdbGeral = New System.Windows.Forms.DataGridView()
        Me.tabDr = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnDispDr = New System.Windows.Forms.Button()
        Me.chkAllQdc = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Option5 = New System.Windows.Forms.RadioButton()
        Me.Option4 = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Option7 = New System.Windows.Forms.RadioButton()
        Me.Option6 = New System.Windows.Forms.RadioButton()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.optSoma = New System.Windows.Forms.RadioButton()
        Me.tabDps = New System.Windows.Forms.TabPage()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblQuadro = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnSaveDPS = New System.Windows.Forms.Button()
        Me.btnDeleteDps = New System.Windows.Forms.Button()
        Me.optQdcAll = New System.Windows.Forms.RadioButton()
        Me.optQdc = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lstDps = New System.Windows.Forms.ListBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdDesenhar = New System.Windows.Forms.Button()
        Me.cmdSecao = New System.Windows.Forms.Button()
        Me.cmdErros = New System.Windows.Forms.Button()
        Me.panCons = New System.Windows.Forms.Panel()
        Me.cmbCriCons = New System.Windows.Forms.ComboBox()
        Me.labCriCons = New System.Windows.Forms.Label()
        Me.cbdProtecao = New System.Windows.Forms.ComboBox()
        Me.labProtecao = New System.Windows.Forms.Label()
        Me.cbdDispositivoDraft = New System.Windows.Forms.ComboBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlLoad = New System.Windows.Forms.Panel()
        Me.lblInfoCompl = New System.Windows.Forms.Label()
        Me.btnCriterios = New System.Windows.Forms.Button()
        Me.cmdCalc = New System.Windows.Forms.Button()
        Me.panCombos = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tabDimens.SuspendLayout()
        Me.tabGeral.SuspendLayout()
        CType(Me.tdgComp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdgQuadros, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbGeral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDr.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabDps.SuspendLayout()
        Me.panCons.SuspendLayout()
        Me.pnlLoad.SuspendLayout()
        Me.panCombos.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(899, 37)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'lstQuadro
        '
        Me.lstQuadro.Location = New System.Drawing.Point(8, 55)
        Me.lstQuadro.Name = "lstQuadro"
        Me.lstQuadro.Size = New System.Drawing.Size(187, 402)
        Me.lstQuadro.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Quadros:"
        '
        'labFase
        '
        Me.labFase.AutoSize = True
        Me.labFase.Location = New System.Drawing.Point(7, 466)
        Me.labFase.Name = "labFase"
        Me.labFase.Size = New System.Drawing.Size(33, 13)
        Me.labFase.TabIndex = 3
        Me.labFase.Text = "Fase:"
        '
        'cmbFase
        '
        Me.cmbFase.FormattingEnabled = True
        Me.cmbFase.Location = New System.Drawing.Point(8, 484)
        Me.cmbFase.Name = "cmbFase"
        Me.cmbFase.Size = New System.Drawing.Size(187, 21)
        Me.cmbFase.TabIndex = 4
        '
        'chkCons
        '
        Me.chkCons.AutoSize = True
        Me.chkCons.Location = New System.Drawing.Point(202, 56)
        Me.chkCons.Name = "chkCons"
        Me.chkCons.Size = New System.Drawing.Size(279, 17)
        Me.chkCons.TabIndex = 5
        Me.chkCons.Text = "Dimensionar Circuito Soma conforme concessionária?"
        Me.chkCons.UseVisualStyleBackColor = True
        '
        'chkDem
        '
        Me.chkDem.AutoSize = True
        Me.chkDem.Location = New System.Drawing.Point(202, 79)
        Me.chkDem.Name = "chkDem"
        Me.chkDem.Size = New System.Drawing.Size(344, 17)
        Me.chkDem.TabIndex = 6
        Me.chkDem.Text = "Dimensionar o circuito soma (alimentador) considerando a demanda"
        Me.chkDem.UseVisualStyleBackColor = True
        '
        'ChkDemTodos
        '
        Me.ChkDemTodos.AutoSize = True
        Me.ChkDemTodos.Location = New System.Drawing.Point(202, 102)
        Me.ChkDemTodos.Name = "ChkDemTodos"
        Me.ChkDemTodos.Size = New System.Drawing.Size(292, 17)
        Me.ChkDemTodos.TabIndex = 7
        Me.ChkDemTodos.Text = "Dimensionar todos os circuitos considerando a demanda"
        Me.ChkDemTodos.UseVisualStyleBackColor = True
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.Location = New System.Drawing.Point(201, 125)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(298, 17)
        Me.Check1.TabIndex = 8
        Me.Check1.Text = "Desconsiderar número de circuitos no duto para o cálculo"
        Me.Check1.UseVisualStyleBackColor = True
        '
        'tabDimens
        '
        Me.tabDimens.Controls.Add(Me.tabGeral)
        Me.tabDimens.Controls.Add(Me.tabDr)
        Me.tabDimens.Controls.Add(Me.tabDps)
        Me.tabDimens.Location = New System.Drawing.Point(202, 147)
        Me.tabDimens.Name = "tabDimens"
        Me.tabDimens.SelectedIndex = 0
        Me.tabDimens.Size = New System.Drawing.Size(704, 361)
        Me.tabDimens.TabIndex = 9
        '
        'tabGeral
        '
        Me.tabGeral.Controls.Add(Me.tdgComp)
        Me.tabGeral.Controls.Add(Me.tdgQuadros)
        Me.tabGeral.Controls.Add(Me.tdbGeral)
        Me.tabGeral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeral.Name = "tabGeral"
        Me.tabGeral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeral.Size = New System.Drawing.Size(696, 335)
        Me.tabGeral.TabIndex = 0
        Me.tabGeral.Text = "Informações Gerais"
        Me.tabGeral.UseVisualStyleBackColor = True
        '
        'tdgComp
        '
        Me.tdgComp.BackgroundColor = System.Drawing.SystemColors.Desktop
        Me.tdgComp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tdgComp.Location = New System.Drawing.Point(430, 133)
        Me.tdgComp.Name = "tdgComp"
        Me.tdgComp.Size = New System.Drawing.Size(240, 61)
        Me.tdgComp.TabIndex = 2
        '
        'tdgQuadros
        '
        Me.tdgQuadros.BackgroundColor = System.Drawing.SystemColors.ActiveCaption
        Me.tdgQuadros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tdgQuadros.Location = New System.Drawing.Point(430, 200)
        Me.tdgQuadros.Name = "tdgQuadros"
        Me.tdgQuadros.Size = New System.Drawing.Size(240, 61)
        Me.tdgQuadros.TabIndex = 1
        '
        'tdbGeral
        '
        Me.tdbGeral.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tdbGeral.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tdbGeral.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tdbGeral.Location = New System.Drawing.Point(6, 6)
        Me.tdbGeral.Name = "tdbGeral"
        Me.tdbGeral.Size = New System.Drawing.Size(683, 323)
        Me.tdbGeral.TabIndex = 0
        '
        'tabDr
        '
        Me.tabDr.Controls.Add(Me.Label9)
        Me.tabDr.Controls.Add(Me.Label3)
        Me.tabDr.Controls.Add(Me.GroupBox1)
        Me.tabDr.Controls.Add(Me.Label8)
        Me.tabDr.Controls.Add(Me.Option2)
        Me.tabDr.Controls.Add(Me.Label7)
        Me.tabDr.Controls.Add(Me.Option3)
        Me.tabDr.Controls.Add(Me.Option1)
        Me.tabDr.Controls.Add(Me.optSoma)
        Me.tabDr.Location = New System.Drawing.Point(4, 22)
        Me.tabDr.Name = "tabDr"
        Me.tabDr.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDr.Size = New System.Drawing.Size(696, 335)
        Me.tabDr.TabIndex = 1
        Me.tabDr.Text = "Dispositivos DR"
        Me.tabDr.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(29, 298)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(660, 27)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Nesta opção, serão inseridos somente nos circuitos SOMA do projeto o DR. Caso haja" & _
    " DR em algum outro circuito que não seja o SOMA, serão retirados..."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(29, 244)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(660, 28)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnDispDr)
        Me.GroupBox1.Controls.Add(Me.chkAllQdc)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.List1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(677, 128)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dados para o cálculo:"
        '
        'btnDispDr
        '
        Me.btnDispDr.Location = New System.Drawing.Point(228, 99)
        Me.btnDispDr.Name = "btnDispDr"
        Me.btnDispDr.Size = New System.Drawing.Size(256, 23)
        Me.btnDispDr.TabIndex = 13
        Me.btnDispDr.Text = "Calcular dispositivos DR"
        Me.btnDispDr.UseVisualStyleBackColor = True
        '
        'chkAllQdc
        '
        Me.chkAllQdc.AutoSize = True
        Me.chkAllQdc.Checked = True
        Me.chkAllQdc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllQdc.Location = New System.Drawing.Point(9, 106)
        Me.chkAllQdc.Name = "chkAllQdc"
        Me.chkAllQdc.Size = New System.Drawing.Size(114, 17)
        Me.chkAllQdc.TabIndex = 12
        Me.chkAllQdc.Text = "Todos os quadros "
        Me.chkAllQdc.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(225, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(179, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Tipo do dispositivo DR nos circuitos:"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Option5)
        Me.Panel2.Controls.Add(Me.Option4)
        Me.Panel2.Location = New System.Drawing.Point(228, 35)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(79, 60)
        Me.Panel2.TabIndex = 10
        '
        'Option5
        '
        Me.Option5.AutoSize = True
        Me.Option5.Location = New System.Drawing.Point(12, 32)
        Me.Option5.Name = "Option5"
        Me.Option5.Size = New System.Drawing.Size(61, 17)
        Me.Option5.TabIndex = 7
        Me.Option5.Text = "300 mA"
        Me.Option5.UseVisualStyleBackColor = True
        '
        'Option4
        '
        Me.Option4.AutoSize = True
        Me.Option4.Checked = True
        Me.Option4.Location = New System.Drawing.Point(12, 9)
        Me.Option4.Name = "Option4"
        Me.Option4.Size = New System.Drawing.Size(55, 17)
        Me.Option4.TabIndex = 6
        Me.Option4.TabStop = True
        Me.Option4.Text = "30 mA"
        Me.Option4.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Option7)
        Me.Panel1.Controls.Add(Me.Option6)
        Me.Panel1.Location = New System.Drawing.Point(313, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(171, 60)
        Me.Panel1.TabIndex = 9
        '
        'Option7
        '
        Me.Option7.AutoSize = True
        Me.Option7.Checked = True
        Me.Option7.Location = New System.Drawing.Point(13, 32)
        Me.Option7.Name = "Option7"
        Me.Option7.Size = New System.Drawing.Size(145, 17)
        Me.Option7.TabIndex = 7
        Me.Option7.TabStop = True
        Me.Option7.Text = "DR separado do disjuntor"
        Me.Option7.UseVisualStyleBackColor = True
        '
        'Option6
        '
        Me.Option6.AutoSize = True
        Me.Option6.Location = New System.Drawing.Point(13, 9)
        Me.Option6.Name = "Option6"
        Me.Option6.Size = New System.Drawing.Size(134, 17)
        Me.Option6.TabIndex = 6
        Me.Option6.Text = "DR incluso no disjuntor"
        Me.Option6.UseVisualStyleBackColor = True
        '
        'List1
        '
        Me.List1.FormattingEnabled = True
        Me.List1.Location = New System.Drawing.Point(9, 32)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(202, 69)
        Me.List1.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(210, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Selecione o quadro(s) que deseja atualizar:"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(29, 192)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(660, 31)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Esta opção insere em todos os circuitos o DR relacionado de acordo com a corrente " & _
    "informada. Não será informado o DR do circuito SOMA nesta opção..."
        '
        'Option2
        '
        Me.Option2.AutoSize = True
        Me.Option2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option2.Location = New System.Drawing.Point(12, 174)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(276, 17)
        Me.Option2.TabIndex = 6
        Me.Option2.Text = "Incluir dispositivos DR em todos os circuitos"
        Me.Option2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(29, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(431, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Esta opção retirada de todos os circuitos o DR, zerando as informações dos dispos" & _
    "itivos..."
        '
        'Option3
        '
        Me.Option3.AutoSize = True
        Me.Option3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option3.Location = New System.Drawing.Point(12, 226)
        Me.Option3.Name = "Option3"
        Me.Option3.Size = New System.Drawing.Size(279, 17)
        Me.Option3.TabIndex = 7
        Me.Option3.Text = "Incluir dispositivos DR nos circuitos tomadas"
        Me.Option3.UseVisualStyleBackColor = True
        '
        'Option1
        '
        Me.Option1.AutoSize = True
        Me.Option1.Checked = True
        Me.Option1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Option1.Location = New System.Drawing.Point(12, 135)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(211, 17)
        Me.Option1.TabIndex = 5
        Me.Option1.TabStop = True
        Me.Option1.Text = "Sem dispositivo DR nos circuitos"
        Me.Option1.UseVisualStyleBackColor = True
        '
        'optSoma
        '
        Me.optSoma.AutoSize = True
        Me.optSoma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSoma.Location = New System.Drawing.Point(12, 280)
        Me.optSoma.Name = "optSoma"
        Me.optSoma.Size = New System.Drawing.Size(267, 17)
        Me.optSoma.TabIndex = 8
        Me.optSoma.Text = "Incluir dispositivos DR nos circuitos SOMA"
        Me.optSoma.UseVisualStyleBackColor = True
        '
        'tabDps
        '
        Me.tabDps.Controls.Add(Me.Label14)
        Me.tabDps.Controls.Add(Me.lblQuadro)
        Me.tabDps.Controls.Add(Me.Label12)
        Me.tabDps.Controls.Add(Me.btnSaveDPS)
        Me.tabDps.Controls.Add(Me.btnDeleteDps)
        Me.tabDps.Controls.Add(Me.optQdcAll)
        Me.tabDps.Controls.Add(Me.optQdc)
        Me.tabDps.Controls.Add(Me.Label11)
        Me.tabDps.Controls.Add(Me.lstDps)
        Me.tabDps.Controls.Add(Me.Label10)
        Me.tabDps.Location = New System.Drawing.Point(4, 22)
        Me.tabDps.Name = "tabDps"
        Me.tabDps.Size = New System.Drawing.Size(696, 335)
        Me.tabDps.TabIndex = 2
        Me.tabDps.Text = "Dispositivos DPS"
        Me.tabDps.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(289, 81)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(156, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Circuito a ser atualizado: SOMA"
        '
        'lblQuadro
        '
        Me.lblQuadro.AutoSize = True
        Me.lblQuadro.Location = New System.Drawing.Point(289, 57)
        Me.lblQuadro.Name = "lblQuadro"
        Me.lblQuadro.Size = New System.Drawing.Size(110, 13)
        Me.lblQuadro.TabIndex = 16
        Me.lblQuadro.Text = "Quadro Selecionado: "
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(245, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(124, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Quadro selecionado:"
        '
        'btnSaveDPS
        '
        Me.btnSaveDPS.Location = New System.Drawing.Point(10, 300)
        Me.btnSaveDPS.Name = "btnSaveDPS"
        Me.btnSaveDPS.Size = New System.Drawing.Size(207, 23)
        Me.btnSaveDPS.TabIndex = 14
        Me.btnSaveDPS.Text = "Incluir DPS"
        Me.btnSaveDPS.UseVisualStyleBackColor = True
        '
        'btnDeleteDps
        '
        Me.btnDeleteDps.Location = New System.Drawing.Point(275, 215)
        Me.btnDeleteDps.Name = "btnDeleteDps"
        Me.btnDeleteDps.Size = New System.Drawing.Size(133, 23)
        Me.btnDeleteDps.TabIndex = 13
        Me.btnDeleteDps.Text = "Excluir DPS"
        Me.btnDeleteDps.UseVisualStyleBackColor = True
        '
        'optQdcAll
        '
        Me.optQdcAll.AutoSize = True
        Me.optQdcAll.Location = New System.Drawing.Point(275, 182)
        Me.optQdcAll.Name = "optQdcAll"
        Me.optQdcAll.Size = New System.Drawing.Size(155, 17)
        Me.optQdcAll.TabIndex = 8
        Me.optQdcAll.TabStop = True
        Me.optQdcAll.Text = "Retirar de todos os quadros"
        Me.optQdcAll.UseVisualStyleBackColor = True
        '
        'optQdc
        '
        Me.optQdc.AutoSize = True
        Me.optQdc.Location = New System.Drawing.Point(275, 159)
        Me.optQdc.Name = "optQdc"
        Me.optQdc.Size = New System.Drawing.Size(197, 17)
        Me.optQdc.TabIndex = 7
        Me.optQdc.TabStop = True
        Me.optQdc.Tag = "Retirar somente do Quadro corrente "
        Me.optQdc.Text = "Retirar somente do Quadro corrente "
        Me.optQdc.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(245, 133)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(162, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Opções de retirada do DPS"
        '
        'lstDps
        '
        Me.lstDps.FormattingEnabled = True
        Me.lstDps.Location = New System.Drawing.Point(10, 30)
        Me.lstDps.Name = "lstDps"
        Me.lstDps.Size = New System.Drawing.Size(207, 264)
        Me.lstDps.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(340, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Selecione na lista abaixo o dispositivo DPS desejado e clique em ""Ok"""
        '
        'cmdHelp
        '
        Me.cmdHelp.Location = New System.Drawing.Point(8, 513)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(75, 23)
        Me.cmdHelp.TabIndex = 10
        Me.cmdHelp.Text = "&Ajuda"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(831, 513)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancelar.TabIndex = 11
        Me.cmdCancelar.Text = "&Sair"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdDesenhar
        '
        Me.cmdDesenhar.Location = New System.Drawing.Point(750, 513)
        Me.cmdDesenhar.Name = "cmdDesenhar"
        Me.cmdDesenhar.Size = New System.Drawing.Size(75, 23)
        Me.cmdDesenhar.TabIndex = 12
        Me.cmdDesenhar.Text = "&Desenhar"
        Me.cmdDesenhar.UseVisualStyleBackColor = True
        '
        'cmdSecao
        '
        Me.cmdSecao.Location = New System.Drawing.Point(636, 513)
        Me.cmdSecao.Name = "cmdSecao"
        Me.cmdSecao.Size = New System.Drawing.Size(108, 23)
        Me.cmdSecao.TabIndex = 13
        Me.cmdSecao.Text = "&Calcular Seção"
        Me.cmdSecao.UseVisualStyleBackColor = True
        '
        'cmdErros
        '
        Me.cmdErros.Location = New System.Drawing.Point(202, 513)
        Me.cmdErros.Name = "cmdErros"
        Me.cmdErros.Size = New System.Drawing.Size(148, 23)
        Me.cmdErros.TabIndex = 14
        Me.cmdErros.Text = "&Problemas nos cálculos"
        Me.cmdErros.UseVisualStyleBackColor = True
        '
        'panCons
        '
        Me.panCons.Controls.Add(Me.cmbCriCons)
        Me.panCons.Controls.Add(Me.labCriCons)
        Me.panCons.Controls.Add(Me.cbdProtecao)
        Me.panCons.Controls.Add(Me.labProtecao)
        Me.panCons.Location = New System.Drawing.Point(574, 42)
        Me.panCons.Name = "panCons"
        Me.panCons.Size = New System.Drawing.Size(196, 105)
        Me.panCons.TabIndex = 16
        '
        'cmbCriCons
        '
        Me.cmbCriCons.FormattingEnabled = True
        Me.cmbCriCons.Location = New System.Drawing.Point(6, 69)
        Me.cmbCriCons.Name = "cmbCriCons"
        Me.cmbCriCons.Size = New System.Drawing.Size(121, 21)
        Me.cmbCriCons.TabIndex = 3
        '
        'labCriCons
        '
        Me.labCriCons.AutoSize = True
        Me.labCriCons.Location = New System.Drawing.Point(3, 50)
        Me.labCriCons.Name = "labCriCons"
        Me.labCriCons.Size = New System.Drawing.Size(144, 13)
        Me.labCriCons.TabIndex = 2
        Me.labCriCons.Text = "Critério de Dimensionamento:"
        '
        'cbdProtecao
        '
        Me.cbdProtecao.FormattingEnabled = True
        Me.cbdProtecao.Location = New System.Drawing.Point(6, 23)
        Me.cbdProtecao.Name = "cbdProtecao"
        Me.cbdProtecao.Size = New System.Drawing.Size(311, 21)
        Me.cbdProtecao.TabIndex = 1
        '
        'labProtecao
        '
        Me.labProtecao.AutoSize = True
        Me.labProtecao.Location = New System.Drawing.Point(3, 5)
        Me.labProtecao.Name = "labProtecao"
        Me.labProtecao.Size = New System.Drawing.Size(121, 13)
        Me.labProtecao.TabIndex = 0
        Me.labProtecao.Text = "Dispositivo de proteção:"
        '
        'cbdDispositivoDraft
        '
        Me.cbdDispositivoDraft.FormattingEnabled = True
        Me.cbdDispositivoDraft.Location = New System.Drawing.Point(18, 23)
        Me.cbdDispositivoDraft.Name = "cbdDispositivoDraft"
        Me.cbdDispositivoDraft.Size = New System.Drawing.Size(295, 21)
        Me.cbdDispositivoDraft.TabIndex = 17
        Me.cbdDispositivoDraft.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.ForeColor = System.Drawing.Color.Maroon
        Me.lblInfo.Location = New System.Drawing.Point(673, 23)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(230, 13)
        Me.lblInfo.TabIndex = 18
        Me.lblInfo.Text = "Aguarde enquanto os cálculos são efetuados..."
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblInfo.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(4, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(325, 16)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Aguarde enquanto os cálculos são efetuados..."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlLoad
        '
        Me.pnlLoad.BackColor = System.Drawing.Color.Gray
        Me.pnlLoad.Controls.Add(Me.lblInfoCompl)
        Me.pnlLoad.Controls.Add(Me.Label5)
        Me.pnlLoad.Location = New System.Drawing.Point(570, 6)
        Me.pnlLoad.Name = "pnlLoad"
        Me.pnlLoad.Size = New System.Drawing.Size(334, 46)
        Me.pnlLoad.TabIndex = 20
        Me.pnlLoad.Visible = False
        '
        'lblInfoCompl
        '
        Me.lblInfoCompl.BackColor = System.Drawing.Color.White
        Me.lblInfoCompl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoCompl.ForeColor = System.Drawing.Color.Maroon
        Me.lblInfoCompl.Location = New System.Drawing.Point(4, 25)
        Me.lblInfoCompl.Name = "lblInfoCompl"
        Me.lblInfoCompl.Size = New System.Drawing.Size(325, 15)
        Me.lblInfoCompl.TabIndex = 20
        Me.lblInfoCompl.Text = "-"
        Me.lblInfoCompl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCriterios
        '
        Me.btnCriterios.Location = New System.Drawing.Point(388, 513)
        Me.btnCriterios.Name = "btnCriterios"
        Me.btnCriterios.Size = New System.Drawing.Size(99, 23)
        Me.btnCriterios.TabIndex = 14
        Me.btnCriterios.Text = "&Critérios"
        Me.btnCriterios.UseVisualStyleBackColor = True
        '
        'cmdCalc
        '
        Me.cmdCalc.Location = New System.Drawing.Point(495, 513)
        Me.cmdCalc.Name = "cmdCalc"
        Me.cmdCalc.Size = New System.Drawing.Size(133, 23)
        Me.cmdCalc.TabIndex = 21
        Me.cmdCalc.Text = "Calcular &Quadros"
        Me.cmdCalc.UseVisualStyleBackColor = True
        '
        'panCombos
        '
        Me.panCombos.Controls.Add(Me.Label13)
        Me.panCombos.Controls.Add(Me.cbdDispositivoDraft)
        Me.panCombos.Location = New System.Drawing.Point(574, 42)
        Me.panCombos.Name = "panCombos"
        Me.panCombos.Size = New System.Drawing.Size(328, 105)
        Me.panCombos.TabIndex = 22
        Me.panCombos.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(15, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(126, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Dispositivos de proteção:"
        '
        'frmDimens
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(914, 541)
        Me.Controls.Add(Me.cmdCalc)
        Me.Controls.Add(Me.btnCriterios)
        Me.Controls.Add(Me.pnlLoad)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.panCons)
        Me.Controls.Add(Me.cmdErros)
        Me.Controls.Add(Me.cmdSecao)
        Me.Controls.Add(Me.cmdDesenhar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.tabDimens)
        Me.Controls.Add(Me.Check1)
        Me.Controls.Add(Me.ChkDemTodos)
        Me.Controls.Add(Me.chkDem)
        Me.Controls.Add(Me.chkCons)
        Me.Controls.Add(Me.cmbFase)
        Me.Controls.Add(Me.labFase)
        Me.Controls.Add(Me.lstQuadro)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.panCombos)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmDimens"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dimensionamento de quadros"
        Me.tabDimens.ResumeLayout(False)
        Me.tabGeral.ResumeLayout(False)
        CType(Me.tdgComp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdgQuadros, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbGeral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDr.ResumeLayout(False)
        Me.tabDr.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tabDps.ResumeLayout(False)
        Me.tabDps.PerformLayout()
        Me.panCons.ResumeLayout(False)
        Me.panCons.PerformLayout()
        Me.pnlLoad.ResumeLayout(False)
        Me.panCombos.ResumeLayout(False)
        Me.panCombos.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
