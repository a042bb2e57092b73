<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCircuitoAuto
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GridRegister = New System.Windows.Forms.DataGridView()
        Me.chkFlag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CircuitoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FaseDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.SecaoFaseDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NeutroDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.SecaoNeutroDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TerraDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.SecaoTerraDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboCondutor = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.IsTomada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DtCircuitoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DsSource = New DraviRa.DsSource()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.cboTerra = New System.Windows.Forms.ComboBox()
        Me.cboFase = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblDestaque = New System.Windows.Forms.Label()
        Me.lblQdc = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTempRead = New System.Windows.Forms.RichTextBox()
        Me.txtTemp = New System.Windows.Forms.RichTextBox()
        Me.pnlCondutor = New System.Windows.Forms.Panel()
        Me.CboSetCondutor = New System.Windows.Forms.ComboBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSetAll = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnAlterCond = New System.Windows.Forms.Button()
        CType(Me.GridRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtCircuitoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCondutor.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.btnSave.ForeColor = System.Drawing.Color.Black
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(560, 262)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(78, 24)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "&Traçar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(647, 262)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(73, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancelar"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'GridRegister
        '
        Me.GridRegister.AllowUserToAddRows = False
        Me.GridRegister.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GridRegister.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GridRegister.AutoGenerateColumns = False
        Me.GridRegister.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridRegister.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.GridRegister.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridRegister.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chkFlag, Me.CircuitoDataGridViewTextBoxColumn, Me.FaseDataGridViewTextBoxColumn, Me.SecaoFaseDataGridViewTextBoxColumn, Me.NeutroDataGridViewTextBoxColumn, Me.SecaoNeutroDataGridViewTextBoxColumn, Me.TerraDataGridViewTextBoxColumn, Me.SecaoTerraDataGridViewTextBoxColumn, Me.cboCondutor, Me.IsTomada})
        Me.GridRegister.DataSource = Me.DtCircuitoBindingSource
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridRegister.DefaultCellStyle = DataGridViewCellStyle3
        Me.GridRegister.Location = New System.Drawing.Point(31, 107)
        Me.GridRegister.Name = "GridRegister"
        Me.GridRegister.Size = New System.Drawing.Size(687, 148)
        Me.GridRegister.TabIndex = 6
        '
        'chkFlag
        '
        Me.chkFlag.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.chkFlag.HeaderText = ""
        Me.chkFlag.Name = "chkFlag"
        Me.chkFlag.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.chkFlag.TrueValue = "True"
        Me.chkFlag.Width = 5
        '
        'CircuitoDataGridViewTextBoxColumn
        '
        Me.CircuitoDataGridViewTextBoxColumn.DataPropertyName = "Circuito"
        Me.CircuitoDataGridViewTextBoxColumn.HeaderText = "Circuito"
        Me.CircuitoDataGridViewTextBoxColumn.Name = "CircuitoDataGridViewTextBoxColumn"
        Me.CircuitoDataGridViewTextBoxColumn.ReadOnly = True
        Me.CircuitoDataGridViewTextBoxColumn.Width = 50
        '
        'FaseDataGridViewTextBoxColumn
        '
        Me.FaseDataGridViewTextBoxColumn.DataPropertyName = "Fase"
        Me.FaseDataGridViewTextBoxColumn.HeaderText = "Fase"
        Me.FaseDataGridViewTextBoxColumn.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.FaseDataGridViewTextBoxColumn.Name = "FaseDataGridViewTextBoxColumn"
        Me.FaseDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FaseDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.FaseDataGridViewTextBoxColumn.Width = 50
        '
        'SecaoFaseDataGridViewTextBoxColumn
        '
        Me.SecaoFaseDataGridViewTextBoxColumn.DataPropertyName = "SecaoFase"
        Me.SecaoFaseDataGridViewTextBoxColumn.HeaderText = "SecaoFase"
        Me.SecaoFaseDataGridViewTextBoxColumn.Name = "SecaoFaseDataGridViewTextBoxColumn"
        Me.SecaoFaseDataGridViewTextBoxColumn.Width = 80
        '
        'NeutroDataGridViewTextBoxColumn
        '
        Me.NeutroDataGridViewTextBoxColumn.DataPropertyName = "Neutro"
        Me.NeutroDataGridViewTextBoxColumn.HeaderText = "Neutro"
        Me.NeutroDataGridViewTextBoxColumn.Items.AddRange(New Object() {"0", "1"})
        Me.NeutroDataGridViewTextBoxColumn.Name = "NeutroDataGridViewTextBoxColumn"
        Me.NeutroDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.NeutroDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.NeutroDataGridViewTextBoxColumn.Width = 50
        '
        'SecaoNeutroDataGridViewTextBoxColumn
        '
        Me.SecaoNeutroDataGridViewTextBoxColumn.DataPropertyName = "SecaoNeutro"
        Me.SecaoNeutroDataGridViewTextBoxColumn.HeaderText = "SecaoNeutro"
        Me.SecaoNeutroDataGridViewTextBoxColumn.Name = "SecaoNeutroDataGridViewTextBoxColumn"
        Me.SecaoNeutroDataGridViewTextBoxColumn.Width = 80
        '
        'TerraDataGridViewTextBoxColumn
        '
        Me.TerraDataGridViewTextBoxColumn.DataPropertyName = "Terra"
        Me.TerraDataGridViewTextBoxColumn.HeaderText = "Terra"
        Me.TerraDataGridViewTextBoxColumn.Items.AddRange(New Object() {"0", "1"})
        Me.TerraDataGridViewTextBoxColumn.Name = "TerraDataGridViewTextBoxColumn"
        Me.TerraDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TerraDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.TerraDataGridViewTextBoxColumn.Width = 50
        '
        'SecaoTerraDataGridViewTextBoxColumn
        '
        Me.SecaoTerraDataGridViewTextBoxColumn.DataPropertyName = "SecaoTerra"
        Me.SecaoTerraDataGridViewTextBoxColumn.HeaderText = "SecaoTerra"
        Me.SecaoTerraDataGridViewTextBoxColumn.Name = "SecaoTerraDataGridViewTextBoxColumn"
        Me.SecaoTerraDataGridViewTextBoxColumn.Width = 80
        '
        'cboCondutor
        '
        Me.cboCondutor.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cboCondutor.DataPropertyName = "Condutor"
        Me.cboCondutor.HeaderText = "Condutor"
        Me.cboCondutor.Name = "cboCondutor"
        Me.cboCondutor.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cboCondutor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'IsTomada
        '
        Me.IsTomada.DataPropertyName = "IsTomada"
        Me.IsTomada.HeaderText = "IsTomada"
        Me.IsTomada.Name = "IsTomada"
        Me.IsTomada.Visible = False
        '
        'DtCircuitoBindingSource
        '
        Me.DtCircuitoBindingSource.DataMember = "dtCircuito"
        Me.DtCircuitoBindingSource.DataSource = Me.DsSource
        '
        'DsSource
        '
        Me.DsSource.DataSetName = "DsSource"
        Me.DsSource.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lblTitulo.ForeColor = System.Drawing.Color.Black
        Me.lblTitulo.Location = New System.Drawing.Point(28, 26)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(690, 32)
        Me.lblTitulo.TabIndex = 7
        Me.lblTitulo.Text = "Configuração auxiliar - Inserção de circuitos automáticos. Altere se necessário a" &
    "s configurações dos circuitos a serem inseridos pela aplicação"
        '
        'cboTerra
        '
        Me.cboTerra.FormattingEnabled = True
        Me.cboTerra.Location = New System.Drawing.Point(160, 77)
        Me.cboTerra.Name = "cboTerra"
        Me.cboTerra.Size = New System.Drawing.Size(112, 21)
        Me.cboTerra.TabIndex = 5
        '
        'cboFase
        '
        Me.cboFase.FormattingEnabled = True
        Me.cboFase.Location = New System.Drawing.Point(32, 77)
        Me.cboFase.Name = "cboFase"
        Me.cboFase.Size = New System.Drawing.Size(119, 21)
        Me.cboFase.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(157, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Terra : "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(29, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Fase :"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(29, 259)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(387, 28)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Após editar (ou não) as informações relacionadas aos circuitos descritos acima, c" &
    "lique no botão ""Traçar"" para desenhar os circuitos..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblDestaque
        '
        Me.lblDestaque.BackColor = System.Drawing.Color.Transparent
        Me.lblDestaque.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDestaque.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestaque.ForeColor = System.Drawing.Color.Black
        Me.lblDestaque.Location = New System.Drawing.Point(8, 4)
        Me.lblDestaque.Name = "lblDestaque"
        Me.lblDestaque.Size = New System.Drawing.Size(159, 18)
        Me.lblDestaque.TabIndex = 39
        Me.lblDestaque.Text = "Configuração Fase - Terra :"
        Me.lblDestaque.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblQdc
        '
        Me.lblQdc.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lblQdc.ForeColor = System.Drawing.Color.Black
        Me.lblQdc.Location = New System.Drawing.Point(633, 61)
        Me.lblQdc.Name = "lblQdc"
        Me.lblQdc.Size = New System.Drawing.Size(84, 13)
        Me.lblQdc.TabIndex = 44
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(517, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 13)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Quadro selecionado : "
        '
        'txtTempRead
        '
        Me.txtTempRead.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTempRead.Location = New System.Drawing.Point(164, 333)
        Me.txtTempRead.Name = "txtTempRead"
        Me.txtTempRead.Size = New System.Drawing.Size(254, 117)
        Me.txtTempRead.TabIndex = 46
        Me.txtTempRead.Text = ""
        '
        'txtTemp
        '
        Me.txtTemp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTemp.Location = New System.Drawing.Point(424, 333)
        Me.txtTemp.Name = "txtTemp"
        Me.txtTemp.Size = New System.Drawing.Size(254, 117)
        Me.txtTemp.TabIndex = 45
        Me.txtTemp.Text = ""
        '
        'pnlCondutor
        '
        Me.pnlCondutor.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlCondutor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCondutor.Controls.Add(Me.CboSetCondutor)
        Me.pnlCondutor.Controls.Add(Me.btnClose)
        Me.pnlCondutor.Controls.Add(Me.btnSetAll)
        Me.pnlCondutor.Controls.Add(Me.Label6)
        Me.pnlCondutor.Controls.Add(Me.Label5)
        Me.pnlCondutor.Location = New System.Drawing.Point(289, 77)
        Me.pnlCondutor.Name = "pnlCondutor"
        Me.pnlCondutor.Size = New System.Drawing.Size(429, 98)
        Me.pnlCondutor.TabIndex = 47
        Me.pnlCondutor.Visible = False
        '
        'CboSetCondutor
        '
        Me.CboSetCondutor.FormattingEnabled = True
        Me.CboSetCondutor.Location = New System.Drawing.Point(78, 39)
        Me.CboSetCondutor.Name = "CboSetCondutor"
        Me.CboSetCondutor.Size = New System.Drawing.Size(345, 21)
        Me.CboSetCondutor.TabIndex = 9
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(355, 67)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 24)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnSetAll
        '
        Me.btnSetAll.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSetAll.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.btnSetAll.ForeColor = System.Drawing.Color.Black
        Me.btnSetAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSetAll.Location = New System.Drawing.Point(251, 67)
        Me.btnSetAll.Name = "btnSetAll"
        Me.btnSetAll.Size = New System.Drawing.Size(97, 24)
        Me.btnSetAll.TabIndex = 7
        Me.btnSetAll.Text = "&Selecionar"
        Me.btnSetAll.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(6, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Condutor : "
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(420, 31)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Alteração de condutores : (Altere todos os condutores simultaneamente, clique em """ &
    "Selecionar"")"
        '
        'btnAlterCond
        '
        Me.btnAlterCond.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.btnAlterCond.ForeColor = System.Drawing.Color.Black
        Me.btnAlterCond.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAlterCond.Location = New System.Drawing.Point(422, 262)
        Me.btnAlterCond.Name = "btnAlterCond"
        Me.btnAlterCond.Size = New System.Drawing.Size(129, 24)
        Me.btnAlterCond.TabIndex = 48
        Me.btnAlterCond.Text = "&Alterar condutor"
        Me.btnAlterCond.UseVisualStyleBackColor = True
        '
        'frmCircuitoAuto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(729, 293)
        Me.Controls.Add(Me.btnAlterCond)
        Me.Controls.Add(Me.pnlCondutor)
        Me.Controls.Add(Me.txtTempRead)
        Me.Controls.Add(Me.txtTemp)
        Me.Controls.Add(Me.lblQdc)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.cboTerra)
        Me.Controls.Add(Me.cboFase)
        Me.Controls.Add(Me.lblDestaque)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GridRegister)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmCircuitoAuto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuração - Circuitos Automaticos "
        CType(Me.GridRegister, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtCircuitoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCondutor.ResumeLayout(False)
        Me.pnlCondutor.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GridRegister As System.Windows.Forms.DataGridView
    Friend WithEvents DtCircuitoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DsSource As DraviRa.DsSource
    Friend WithEvents cboFase As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboTerra As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkFlag As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CircuitoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FaseDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents SecaoFaseDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NeutroDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents SecaoNeutroDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TerraDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents SecaoTerraDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboCondutor As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents IsTomada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblDestaque As System.Windows.Forms.Label
    Friend WithEvents lblQdc As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTempRead As System.Windows.Forms.RichTextBox
    Friend WithEvents txtTemp As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlCondutor As System.Windows.Forms.Panel
    Friend WithEvents CboSetCondutor As System.Windows.Forms.ComboBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSetAll As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnAlterCond As Button
End Class
