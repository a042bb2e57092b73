<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAgenda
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAgenda))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblSubTit1 = New System.Windows.Forms.Label()
        Me.Calendario = New System.Windows.Forms.MonthCalendar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtData = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbAplicacao = New System.Windows.Forms.TextBox()
        Me.txtAssunto = New System.Windows.Forms.TextBox()
        Me.txtHor = New System.Windows.Forms.NumericUpDown()
        Me.txtMin = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.RichTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbProjeto = New System.Windows.Forms.ComboBox()
        Me.cmbDesenho = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdAgendarTarefas = New System.Windows.Forms.Button()
        Me.cmdConsultarTarefas = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnAjuda = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDtSelect = New System.Windows.Forms.TextBox()
        Me.txtDtTactual = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboModoAlerta = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboVisualizacao = New System.Windows.Forms.ComboBox()
        Me.chkHora = New System.Windows.Forms.CheckBox()
        Me.txtIdTarefa = New System.Windows.Forms.TextBox()
        Me.chkAgendamento = New System.Windows.Forms.CheckBox()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnExcluir = New System.Windows.Forms.Button()
        Me.pnlConsult = New System.Windows.Forms.Panel()
        Me.btnConsultarFiltro = New System.Windows.Forms.Button()
        Me.tbConsult = New System.Windows.Forms.TabControl()
        Me.tpData = New System.Windows.Forms.TabPage()
        Me.DtFinal = New System.Windows.Forms.DateTimePicker()
        Me.DtInicial = New System.Windows.Forms.DateTimePicker()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.rdoDtInterv = New System.Windows.Forms.RadioButton()
        Me.rdoDtHoje = New System.Windows.Forms.RadioButton()
        Me.rdoDtTodos = New System.Windows.Forms.RadioButton()
        Me.tbProjeto = New System.Windows.Forms.TabPage()
        Me.rdoAllProj = New System.Windows.Forms.RadioButton()
        Me.cmbDesenhoConsult = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbProjetoConsult = New System.Windows.Forms.ComboBox()
        Me.rdoConsultProj = New System.Windows.Forms.RadioButton()
        Me.rdoProjTactual = New System.Windows.Forms.RadioButton()
        Me.tbAssunto = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtAssuntoCons = New System.Windows.Forms.TextBox()
        Me.rdoNoConcl = New System.Windows.Forms.RadioButton()
        Me.rdoAllAssunto = New System.Windows.Forms.RadioButton()
        Me.rdoConcl = New System.Windows.Forms.RadioButton()
        Me.btnCloseConsult = New System.Windows.Forms.Button()
        Me.GridConsult = New System.Windows.Forms.DataGridView()
        Me.colSelect = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.colend = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDTAREFA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hora = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Assunto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Concluida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataConclusao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label14 = New System.Windows.Forms.Label()
        CType(Me.txtHor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlConsult.SuspendLayout()
        Me.tbConsult.SuspendLayout()
        Me.tpData.SuspendLayout()
        Me.tbProjeto.SuspendLayout()
        Me.tbAssunto.SuspendLayout()
        CType(Me.GridConsult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(11, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(667, 36)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'lblSubTit1
        '
        Me.lblSubTit1.BackColor = System.Drawing.SystemColors.Control
        Me.lblSubTit1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTit1.ForeColor = System.Drawing.Color.Black
        Me.lblSubTit1.Location = New System.Drawing.Point(11, 1)
        Me.lblSubTit1.Name = "lblSubTit1"
        Me.lblSubTit1.Size = New System.Drawing.Size(245, 16)
        Me.lblSubTit1.TabIndex = 10
        Me.lblSubTit1.Text = "Ferramentas administrativas - Dratevio"
        '
        'Calendario
        '
        Me.Calendario.Location = New System.Drawing.Point(33, 69)
        Me.Calendario.Name = "Calendario"
        Me.Calendario.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(275, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Data:"
        '
        'txtData
        '
        Me.txtData.Location = New System.Drawing.Point(278, 85)
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(98, 22)
        Me.txtData.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(385, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Hora:"
        '
        'cmbAplicacao
        '
        Me.cmbAplicacao.BackColor = System.Drawing.SystemColors.Control
        Me.cmbAplicacao.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.cmbAplicacao.ForeColor = System.Drawing.Color.Navy
        Me.cmbAplicacao.Location = New System.Drawing.Point(132, 235)
        Me.cmbAplicacao.Name = "cmbAplicacao"
        Me.cmbAplicacao.Size = New System.Drawing.Size(100, 15)
        Me.cmbAplicacao.TabIndex = 16
        Me.cmbAplicacao.TabStop = False
        '
        'txtAssunto
        '
        Me.txtAssunto.Location = New System.Drawing.Point(278, 173)
        Me.txtAssunto.Name = "txtAssunto"
        Me.txtAssunto.Size = New System.Drawing.Size(397, 22)
        Me.txtAssunto.TabIndex = 5
        '
        'txtHor
        '
        Me.txtHor.Location = New System.Drawing.Point(388, 85)
        Me.txtHor.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.txtHor.Name = "txtHor"
        Me.txtHor.Size = New System.Drawing.Size(42, 22)
        Me.txtHor.TabIndex = 1
        '
        'txtMin
        '
        Me.txtMin.Location = New System.Drawing.Point(436, 85)
        Me.txtMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.txtMin.Name = "txtMin"
        Me.txtMin.Size = New System.Drawing.Size(42, 22)
        Me.txtMin.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(275, 154)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Assunto:"
        '
        'txtDescricao
        '
        Me.txtDescricao.Location = New System.Drawing.Point(278, 221)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(397, 100)
        Me.txtDescricao.TabIndex = 6
        Me.txtDescricao.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(31, 235)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Aplicação:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(275, 202)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Descrição:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(275, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Projeto:"
        '
        'cmbProjeto
        '
        Me.cmbProjeto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProjeto.FormattingEnabled = True
        Me.cmbProjeto.Location = New System.Drawing.Point(278, 131)
        Me.cmbProjeto.Name = "cmbProjeto"
        Me.cmbProjeto.Size = New System.Drawing.Size(99, 21)
        Me.cmbProjeto.TabIndex = 3
        '
        'cmbDesenho
        '
        Me.cmbDesenho.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDesenho.FormattingEnabled = True
        Me.cmbDesenho.Location = New System.Drawing.Point(388, 131)
        Me.cmbDesenho.Name = "cmbDesenho"
        Me.cmbDesenho.Size = New System.Drawing.Size(143, 21)
        Me.cmbDesenho.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(385, 112)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Desenho:"
        '
        'cmdAgendarTarefas
        '
        Me.cmdAgendarTarefas.Location = New System.Drawing.Point(349, 458)
        Me.cmdAgendarTarefas.Name = "cmdAgendarTarefas"
        Me.cmdAgendarTarefas.Size = New System.Drawing.Size(75, 23)
        Me.cmdAgendarTarefas.TabIndex = 8
        Me.cmdAgendarTarefas.Text = "Salvar"
        Me.cmdAgendarTarefas.UseVisualStyleBackColor = True
        '
        'cmdConsultarTarefas
        '
        Me.cmdConsultarTarefas.Location = New System.Drawing.Point(430, 458)
        Me.cmdConsultarTarefas.Name = "cmdConsultarTarefas"
        Me.cmdConsultarTarefas.Size = New System.Drawing.Size(77, 23)
        Me.cmdConsultarTarefas.TabIndex = 9
        Me.cmdConsultarTarefas.Text = "Consultar"
        Me.cmdConsultarTarefas.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(596, 458)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(79, 23)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "Sair"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnAjuda
        '
        Me.btnAjuda.Location = New System.Drawing.Point(23, 458)
        Me.btnAjuda.Name = "btnAjuda"
        Me.btnAjuda.Size = New System.Drawing.Size(66, 23)
        Me.btnAjuda.TabIndex = 7
        Me.btnAjuda.Text = "Ajuda"
        Me.btnAjuda.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(31, 258)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 13)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Data selecionada:"
        '
        'txtDtSelect
        '
        Me.txtDtSelect.BackColor = System.Drawing.SystemColors.Control
        Me.txtDtSelect.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDtSelect.ForeColor = System.Drawing.Color.Navy
        Me.txtDtSelect.Location = New System.Drawing.Point(132, 258)
        Me.txtDtSelect.Name = "txtDtSelect"
        Me.txtDtSelect.Size = New System.Drawing.Size(100, 15)
        Me.txtDtSelect.TabIndex = 33
        Me.txtDtSelect.TabStop = False
        '
        'txtDtTactual
        '
        Me.txtDtTactual.BackColor = System.Drawing.SystemColors.Control
        Me.txtDtTactual.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDtTactual.ForeColor = System.Drawing.Color.Navy
        Me.txtDtTactual.Location = New System.Drawing.Point(132, 281)
        Me.txtDtTactual.Name = "txtDtTactual"
        Me.txtDtTactual.Size = New System.Drawing.Size(100, 15)
        Me.txtDtTactual.TabIndex = 35
        Me.txtDtTactual.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(31, 281)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 13)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "Data de hoje:"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.Location = New System.Drawing.Point(238, 375)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(478, 1)
        Me.Panel2.TabIndex = 36
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(30, 391)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(241, 13)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "Modo como o agendamento deve me alertar :"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.DimGray
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(30, 360)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(245, 16)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "Configurações sobre os alertas"
        '
        'cboModoAlerta
        '
        Me.cboModoAlerta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboModoAlerta.FormattingEnabled = True
        Me.cboModoAlerta.Items.AddRange(New Object() {"Alertar somente quando abrir o projeto/desenho", "Não me alertar - Irei consultar manualmente meus agendamentos"})
        Me.cboModoAlerta.Location = New System.Drawing.Point(277, 391)
        Me.cboModoAlerta.Name = "cboModoAlerta"
        Me.cboModoAlerta.Size = New System.Drawing.Size(398, 21)
        Me.cboModoAlerta.TabIndex = 39
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(30, 416)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(165, 13)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "Visualização do agendamento:"
        '
        'cboVisualizacao
        '
        Me.cboVisualizacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVisualizacao.FormattingEnabled = True
        Me.cboVisualizacao.Items.AddRange(New Object() {"Abrir em forma de Palettes do CAD", "Abrir tela flutuante para visualização", "Informar por mensagem em tela sobre o agendamento"})
        Me.cboVisualizacao.Location = New System.Drawing.Point(277, 415)
        Me.cboVisualizacao.Name = "cboVisualizacao"
        Me.cboVisualizacao.Size = New System.Drawing.Size(398, 21)
        Me.cboVisualizacao.TabIndex = 41
        '
        'chkHora
        '
        Me.chkHora.AutoSize = True
        Me.chkHora.Location = New System.Drawing.Point(498, 87)
        Me.chkHora.Name = "chkHora"
        Me.chkHora.Size = New System.Drawing.Size(179, 17)
        Me.chkHora.TabIndex = 42
        Me.chkHora.Text = "Evento sem hora determinada"
        Me.chkHora.UseVisualStyleBackColor = True
        '
        'txtIdTarefa
        '
        Me.txtIdTarefa.Location = New System.Drawing.Point(612, 130)
        Me.txtIdTarefa.Name = "txtIdTarefa"
        Me.txtIdTarefa.Size = New System.Drawing.Size(32, 22)
        Me.txtIdTarefa.TabIndex = 44
        Me.txtIdTarefa.Visible = False
        '
        'chkAgendamento
        '
        Me.chkAgendamento.AutoSize = True
        Me.chkAgendamento.Location = New System.Drawing.Point(278, 329)
        Me.chkAgendamento.Name = "chkAgendamento"
        Me.chkAgendamento.Size = New System.Drawing.Size(153, 17)
        Me.chkAgendamento.TabIndex = 45
        Me.chkAgendamento.Text = "Agendamento concluido"
        Me.chkAgendamento.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(277, 458)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(66, 23)
        Me.btnNew.TabIndex = 46
        Me.btnNew.Text = "Novo"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnExcluir
        '
        Me.btnExcluir.Location = New System.Drawing.Point(513, 458)
        Me.btnExcluir.Name = "btnExcluir"
        Me.btnExcluir.Size = New System.Drawing.Size(77, 23)
        Me.btnExcluir.TabIndex = 47
        Me.btnExcluir.Text = "Excluir"
        Me.btnExcluir.UseVisualStyleBackColor = True
        '
        'pnlConsult
        '
        Me.pnlConsult.Controls.Add(Me.btnConsultarFiltro)
        Me.pnlConsult.Controls.Add(Me.tbConsult)
        Me.pnlConsult.Controls.Add(Me.btnCloseConsult)
        Me.pnlConsult.Controls.Add(Me.GridConsult)
        Me.pnlConsult.Controls.Add(Me.Label14)
        Me.pnlConsult.Location = New System.Drawing.Point(12, 54)
        Me.pnlConsult.Name = "pnlConsult"
        Me.pnlConsult.Size = New System.Drawing.Size(665, 429)
        Me.pnlConsult.TabIndex = 48
        Me.pnlConsult.Visible = False
        '
        'btnConsultarFiltro
        '
        Me.btnConsultarFiltro.Location = New System.Drawing.Point(400, 398)
        Me.btnConsultarFiltro.Name = "btnConsultarFiltro"
        Me.btnConsultarFiltro.Size = New System.Drawing.Size(120, 23)
        Me.btnConsultarFiltro.TabIndex = 45
        Me.btnConsultarFiltro.Text = "Consultar"
        Me.btnConsultarFiltro.UseVisualStyleBackColor = True
        '
        'tbConsult
        '
        Me.tbConsult.Controls.Add(Me.tpData)
        Me.tbConsult.Controls.Add(Me.tbProjeto)
        Me.tbConsult.Controls.Add(Me.tbAssunto)
        Me.tbConsult.Location = New System.Drawing.Point(11, 29)
        Me.tbConsult.Name = "tbConsult"
        Me.tbConsult.SelectedIndex = 0
        Me.tbConsult.Size = New System.Drawing.Size(644, 106)
        Me.tbConsult.TabIndex = 44
        '
        'tpData
        '
        Me.tpData.Controls.Add(Me.DtFinal)
        Me.tpData.Controls.Add(Me.DtInicial)
        Me.tpData.Controls.Add(Me.Label18)
        Me.tpData.Controls.Add(Me.Label17)
        Me.tpData.Controls.Add(Me.rdoDtInterv)
        Me.tpData.Controls.Add(Me.rdoDtHoje)
        Me.tpData.Controls.Add(Me.rdoDtTodos)
        Me.tpData.Location = New System.Drawing.Point(4, 22)
        Me.tpData.Name = "tpData"
        Me.tpData.Padding = New System.Windows.Forms.Padding(3)
        Me.tpData.Size = New System.Drawing.Size(636, 80)
        Me.tpData.TabIndex = 0
        Me.tpData.Text = "Data"
        Me.tpData.UseVisualStyleBackColor = True
        '
        'DtFinal
        '
        Me.DtFinal.Location = New System.Drawing.Point(385, 49)
        Me.DtFinal.Name = "DtFinal"
        Me.DtFinal.Size = New System.Drawing.Size(230, 22)
        Me.DtFinal.TabIndex = 4
        '
        'DtInicial
        '
        Me.DtInicial.Location = New System.Drawing.Point(149, 49)
        Me.DtInicial.Name = "DtInicial"
        Me.DtInicial.Size = New System.Drawing.Size(230, 22)
        Me.DtInicial.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(382, 34)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 13)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Data final:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(146, 33)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 13)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "Data inicial:"
        '
        'rdoDtInterv
        '
        Me.rdoDtInterv.AutoSize = True
        Me.rdoDtInterv.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoDtInterv.Location = New System.Drawing.Point(10, 50)
        Me.rdoDtInterv.Name = "rdoDtInterv"
        Me.rdoDtInterv.Size = New System.Drawing.Size(134, 17)
        Me.rdoDtInterv.TabIndex = 2
        Me.rdoDtInterv.Text = "No intervalo de datas"
        Me.rdoDtInterv.UseVisualStyleBackColor = True
        '
        'rdoDtHoje
        '
        Me.rdoDtHoje.AutoSize = True
        Me.rdoDtHoje.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoDtHoje.Location = New System.Drawing.Point(10, 27)
        Me.rdoDtHoje.Name = "rdoDtHoje"
        Me.rdoDtHoje.Size = New System.Drawing.Size(90, 17)
        Me.rdoDtHoje.TabIndex = 1
        Me.rdoDtHoje.Text = "Data de hoje"
        Me.rdoDtHoje.UseVisualStyleBackColor = True
        '
        'rdoDtTodos
        '
        Me.rdoDtTodos.AutoSize = True
        Me.rdoDtTodos.Checked = True
        Me.rdoDtTodos.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoDtTodos.Location = New System.Drawing.Point(10, 6)
        Me.rdoDtTodos.Name = "rdoDtTodos"
        Me.rdoDtTodos.Size = New System.Drawing.Size(106, 17)
        Me.rdoDtTodos.TabIndex = 0
        Me.rdoDtTodos.TabStop = True
        Me.rdoDtTodos.Text = "Todas as tarefas"
        Me.rdoDtTodos.UseVisualStyleBackColor = True
        '
        'tbProjeto
        '
        Me.tbProjeto.Controls.Add(Me.rdoAllProj)
        Me.tbProjeto.Controls.Add(Me.cmbDesenhoConsult)
        Me.tbProjeto.Controls.Add(Me.Label15)
        Me.tbProjeto.Controls.Add(Me.cmbProjetoConsult)
        Me.tbProjeto.Controls.Add(Me.rdoConsultProj)
        Me.tbProjeto.Controls.Add(Me.rdoProjTactual)
        Me.tbProjeto.Location = New System.Drawing.Point(4, 22)
        Me.tbProjeto.Name = "tbProjeto"
        Me.tbProjeto.Padding = New System.Windows.Forms.Padding(3)
        Me.tbProjeto.Size = New System.Drawing.Size(636, 80)
        Me.tbProjeto.TabIndex = 1
        Me.tbProjeto.Text = "Projeto"
        Me.tbProjeto.UseVisualStyleBackColor = True
        '
        'rdoAllProj
        '
        Me.rdoAllProj.AutoSize = True
        Me.rdoAllProj.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoAllProj.Location = New System.Drawing.Point(10, 6)
        Me.rdoAllProj.Name = "rdoAllProj"
        Me.rdoAllProj.Size = New System.Drawing.Size(115, 17)
        Me.rdoAllProj.TabIndex = 36
        Me.rdoAllProj.Text = "Todas os projetos"
        Me.rdoAllProj.UseVisualStyleBackColor = True
        '
        'cmbDesenhoConsult
        '
        Me.cmbDesenhoConsult.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDesenhoConsult.FormattingEnabled = True
        Me.cmbDesenhoConsult.Location = New System.Drawing.Point(324, 52)
        Me.cmbDesenhoConsult.Name = "cmbDesenhoConsult"
        Me.cmbDesenhoConsult.Size = New System.Drawing.Size(143, 21)
        Me.cmbDesenhoConsult.TabIndex = 34
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(262, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 13)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Desenho:"
        '
        'cmbProjetoConsult
        '
        Me.cmbProjetoConsult.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProjetoConsult.FormattingEnabled = True
        Me.cmbProjetoConsult.Location = New System.Drawing.Point(150, 50)
        Me.cmbProjetoConsult.Name = "cmbProjetoConsult"
        Me.cmbProjetoConsult.Size = New System.Drawing.Size(99, 21)
        Me.cmbProjetoConsult.TabIndex = 33
        '
        'rdoConsultProj
        '
        Me.rdoConsultProj.AutoSize = True
        Me.rdoConsultProj.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoConsultProj.Location = New System.Drawing.Point(10, 50)
        Me.rdoConsultProj.Name = "rdoConsultProj"
        Me.rdoConsultProj.Size = New System.Drawing.Size(135, 17)
        Me.rdoConsultProj.TabIndex = 32
        Me.rdoConsultProj.Text = "Consultar do projeto "
        Me.rdoConsultProj.UseVisualStyleBackColor = True
        '
        'rdoProjTactual
        '
        Me.rdoProjTactual.AutoSize = True
        Me.rdoProjTactual.Checked = True
        Me.rdoProjTactual.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoProjTactual.Location = New System.Drawing.Point(10, 27)
        Me.rdoProjTactual.Name = "rdoProjTactual"
        Me.rdoProjTactual.Size = New System.Drawing.Size(156, 17)
        Me.rdoProjTactual.TabIndex = 31
        Me.rdoProjTactual.TabStop = True
        Me.rdoProjTactual.Text = "Somente do projeto atual"
        Me.rdoProjTactual.UseVisualStyleBackColor = True
        '
        'tbAssunto
        '
        Me.tbAssunto.Controls.Add(Me.Label16)
        Me.tbAssunto.Controls.Add(Me.txtAssuntoCons)
        Me.tbAssunto.Controls.Add(Me.rdoNoConcl)
        Me.tbAssunto.Controls.Add(Me.rdoAllAssunto)
        Me.tbAssunto.Controls.Add(Me.rdoConcl)
        Me.tbAssunto.Location = New System.Drawing.Point(4, 22)
        Me.tbAssunto.Name = "tbAssunto"
        Me.tbAssunto.Size = New System.Drawing.Size(636, 80)
        Me.tbAssunto.TabIndex = 2
        Me.tbAssunto.Text = "Assunto"
        Me.tbAssunto.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(160, 8)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 13)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "Assunto:"
        '
        'txtAssuntoCons
        '
        Me.txtAssuntoCons.Location = New System.Drawing.Point(163, 24)
        Me.txtAssuntoCons.Name = "txtAssuntoCons"
        Me.txtAssuntoCons.Size = New System.Drawing.Size(406, 22)
        Me.txtAssuntoCons.TabIndex = 40
        '
        'rdoNoConcl
        '
        Me.rdoNoConcl.AutoSize = True
        Me.rdoNoConcl.Checked = True
        Me.rdoNoConcl.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoNoConcl.Location = New System.Drawing.Point(10, 6)
        Me.rdoNoConcl.Name = "rdoNoConcl"
        Me.rdoNoConcl.Size = New System.Drawing.Size(98, 17)
        Me.rdoNoConcl.TabIndex = 39
        Me.rdoNoConcl.TabStop = True
        Me.rdoNoConcl.Text = "Não concluida"
        Me.rdoNoConcl.UseVisualStyleBackColor = True
        '
        'rdoAllAssunto
        '
        Me.rdoAllAssunto.AutoSize = True
        Me.rdoAllAssunto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoAllAssunto.Location = New System.Drawing.Point(10, 50)
        Me.rdoAllAssunto.Name = "rdoAllAssunto"
        Me.rdoAllAssunto.Size = New System.Drawing.Size(58, 17)
        Me.rdoAllAssunto.TabIndex = 38
        Me.rdoAllAssunto.Text = "Ambas"
        Me.rdoAllAssunto.UseVisualStyleBackColor = True
        '
        'rdoConcl
        '
        Me.rdoConcl.AutoSize = True
        Me.rdoConcl.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoConcl.Location = New System.Drawing.Point(10, 27)
        Me.rdoConcl.Name = "rdoConcl"
        Me.rdoConcl.Size = New System.Drawing.Size(76, 17)
        Me.rdoConcl.TabIndex = 37
        Me.rdoConcl.Text = "Concluida"
        Me.rdoConcl.UseVisualStyleBackColor = True
        '
        'btnCloseConsult
        '
        Me.btnCloseConsult.Location = New System.Drawing.Point(532, 398)
        Me.btnCloseConsult.Name = "btnCloseConsult"
        Me.btnCloseConsult.Size = New System.Drawing.Size(120, 23)
        Me.btnCloseConsult.TabIndex = 43
        Me.btnCloseConsult.Text = "Fechar consulta"
        Me.btnCloseConsult.UseVisualStyleBackColor = True
        '
        'GridConsult
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GridConsult.AllowUserToAddRows = False
        Me.GridConsult.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GridConsult.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridConsult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridConsult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSelect, Me.colend, Me.ID, Me.IDTAREFA, Me.Data, Me.Hora, Me.Assunto, Me.Descricao, Me.Concluida, Me.DataConclusao})
        Me.GridConsult.Location = New System.Drawing.Point(9, 140)
        Me.GridConsult.Name = "GridConsult"
        Me.GridConsult.Size = New System.Drawing.Size(646, 251)
        Me.GridConsult.TabIndex = 42
        '
        'colSelect
        '
        Me.colSelect.HeaderText = ""
        Me.colSelect.Name = "colSelect"
        Me.colSelect.Text = "Selecionar"
        Me.colSelect.UseColumnTextForButtonValue = True
        Me.colSelect.Width = 70
        '
        'colend
        '
        Me.colend.HeaderText = ""
        Me.colend.Name = "colend"
        Me.colend.Text = "Finalizar"
        Me.colend.UseColumnTextForButtonValue = True
        Me.colend.Width = 70
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "Projeto"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'IDTAREFA
        '
        Me.IDTAREFA.DataPropertyName = "IDTAREFA"
        Me.IDTAREFA.HeaderText = "Tarefa"
        Me.IDTAREFA.Name = "IDTAREFA"
        Me.IDTAREFA.ReadOnly = True
        '
        'Data
        '
        Me.Data.DataPropertyName = "Data"
        Me.Data.HeaderText = "Data"
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        '
        'Hora
        '
        Me.Hora.DataPropertyName = "Hora"
        Me.Hora.HeaderText = "Hora"
        Me.Hora.Name = "Hora"
        Me.Hora.ReadOnly = True
        '
        'Assunto
        '
        Me.Assunto.DataPropertyName = "Assunto"
        Me.Assunto.HeaderText = "Assunto"
        Me.Assunto.Name = "Assunto"
        Me.Assunto.ReadOnly = True
        '
        'Descricao
        '
        Me.Descricao.DataPropertyName = "Descricao"
        Me.Descricao.HeaderText = "Descrição"
        Me.Descricao.Name = "Descricao"
        Me.Descricao.ReadOnly = True
        '
        'Concluida
        '
        Me.Concluida.DataPropertyName = "Concluida"
        Me.Concluida.HeaderText = "Concluida"
        Me.Concluida.Name = "Concluida"
        Me.Concluida.ReadOnly = True
        '
        'DataConclusao
        '
        Me.DataConclusao.DataPropertyName = "DataConclusao"
        Me.DataConclusao.HeaderText = "Data conclusão"
        Me.DataConclusao.Name = "DataConclusao"
        Me.DataConclusao.ReadOnly = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 7)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(153, 13)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "Consulta de agendamentos:"
        '
        'frmAgenda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(687, 488)
        Me.Controls.Add(Me.pnlConsult)
        Me.Controls.Add(Me.cmbDesenho)
        Me.Controls.Add(Me.cmbProjeto)
        Me.Controls.Add(Me.txtDescricao)
        Me.Controls.Add(Me.txtMin)
        Me.Controls.Add(Me.txtHor)
        Me.Controls.Add(Me.txtAssunto)
        Me.Controls.Add(Me.txtData)
        Me.Controls.Add(Me.btnExcluir)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.chkAgendamento)
        Me.Controls.Add(Me.txtIdTarefa)
        Me.Controls.Add(Me.chkHora)
        Me.Controls.Add(Me.cboVisualizacao)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cboModoAlerta)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.txtDtTactual)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtDtSelect)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnAjuda)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.cmdConsultarTarefas)
        Me.Controls.Add(Me.cmdAgendarTarefas)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbAplicacao)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Calendario)
        Me.Controls.Add(Me.lblSubTit1)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAgenda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Agendador de tarefas "
        CType(Me.txtHor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlConsult.ResumeLayout(False)
        Me.pnlConsult.PerformLayout()
        Me.tbConsult.ResumeLayout(False)
        Me.tpData.ResumeLayout(False)
        Me.tpData.PerformLayout()
        Me.tbProjeto.ResumeLayout(False)
        Me.tbProjeto.PerformLayout()
        Me.tbAssunto.ResumeLayout(False)
        Me.tbAssunto.PerformLayout()
        CType(Me.GridConsult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSubTit1 As System.Windows.Forms.Label
    Friend WithEvents Calendario As System.Windows.Forms.MonthCalendar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtData As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbAplicacao As System.Windows.Forms.TextBox
    Friend WithEvents txtAssunto As System.Windows.Forms.TextBox
    Friend WithEvents txtHor As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDescricao As System.Windows.Forms.RichTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbProjeto As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDesenho As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdAgendarTarefas As System.Windows.Forms.Button
    Friend WithEvents cmdConsultarTarefas As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnAjuda As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDtSelect As System.Windows.Forms.TextBox
    Friend WithEvents txtDtTactual As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboModoAlerta As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboVisualizacao As System.Windows.Forms.ComboBox
    Friend WithEvents chkHora As System.Windows.Forms.CheckBox
    Friend WithEvents txtIdTarefa As System.Windows.Forms.TextBox
    Friend WithEvents chkAgendamento As System.Windows.Forms.CheckBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnExcluir As System.Windows.Forms.Button
    Friend WithEvents pnlConsult As System.Windows.Forms.Panel
    Friend WithEvents GridConsult As System.Windows.Forms.DataGridView
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnCloseConsult As System.Windows.Forms.Button
    Friend WithEvents tbConsult As System.Windows.Forms.TabControl
    Friend WithEvents tpData As System.Windows.Forms.TabPage
    Friend WithEvents rdoDtTodos As System.Windows.Forms.RadioButton
    Friend WithEvents tbProjeto As System.Windows.Forms.TabPage
    Friend WithEvents tbAssunto As System.Windows.Forms.TabPage
    Friend WithEvents rdoAllProj As System.Windows.Forms.RadioButton
    Friend WithEvents cmbDesenhoConsult As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbProjetoConsult As System.Windows.Forms.ComboBox
    Friend WithEvents rdoConsultProj As System.Windows.Forms.RadioButton
    Friend WithEvents rdoProjTactual As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDtInterv As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDtHoje As System.Windows.Forms.RadioButton
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtAssuntoCons As System.Windows.Forms.TextBox
    Friend WithEvents rdoNoConcl As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAllAssunto As System.Windows.Forms.RadioButton
    Friend WithEvents rdoConcl As System.Windows.Forms.RadioButton
    Friend WithEvents btnConsultarFiltro As System.Windows.Forms.Button
    Friend WithEvents DtInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents colSelect As DataGridViewButtonColumn
    Friend WithEvents colend As DataGridViewButtonColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents IDTAREFA As DataGridViewTextBoxColumn
    Friend WithEvents Data As DataGridViewTextBoxColumn
    Friend WithEvents Hora As DataGridViewTextBoxColumn
    Friend WithEvents Assunto As DataGridViewTextBoxColumn
    Friend WithEvents Descricao As DataGridViewTextBoxColumn
    Friend WithEvents Concluida As DataGridViewTextBoxColumn
    Friend WithEvents DataConclusao As DataGridViewTextBoxColumn
End Class
