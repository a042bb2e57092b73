<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditTable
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTable = New System.Windows.Forms.Label()
        Me.GridTable = New System.Windows.Forms.DataGridView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboAlinh = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUpdateTable = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAngle = New System.Windows.Forms.TextBox()
        Me.btnRotation = New System.Windows.Forms.Button()
        Me.pnlRotacao = New System.Windows.Forms.Panel()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnExecRotate = New System.Windows.Forms.Button()
        Me.lstRotacionar = New System.Windows.Forms.ListBox()
        Me.lstColunas = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.GridTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRotacao.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(818, 27)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Edição de dados - Segue abaixo os dados consultados na tabela selecionada. Após a" & _
            "lterar as informações, clique em ""Atualizar dados"". Em caso de dúvidas,entre em " & _
            "contato com nosso suporte técnico..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblTable
        '
        Me.lblTable.AutoSize = True
        Me.lblTable.Location = New System.Drawing.Point(8, 36)
        Me.lblTable.Name = "lblTable"
        Me.lblTable.Size = New System.Drawing.Size(100, 13)
        Me.lblTable.TabIndex = 2
        Me.lblTable.Text = "Dados da tabela : "
        '
        'GridTable
        '
        Me.GridTable.AllowUserToAddRows = False
        Me.GridTable.AllowUserToDeleteRows = False
        Me.GridTable.AllowUserToOrderColumns = True
        Me.GridTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridTable.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridTable.Location = New System.Drawing.Point(11, 82)
        Me.GridTable.Name = "GridTable"
        Me.GridTable.Size = New System.Drawing.Size(803, 356)
        Me.GridTable.TabIndex = 3
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(752, 473)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(62, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Título (Linha inicial) :"
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.BackColor = System.Drawing.SystemColors.Window
        Me.txtTitle.Location = New System.Drawing.Point(126, 56)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(688, 22)
        Me.txtTitle.TabIndex = 7
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.BackColor = System.Drawing.Color.Maroon
        Me.lblInfo.ForeColor = System.Drawing.Color.White
        Me.lblInfo.Location = New System.Drawing.Point(600, 36)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(214, 13)
        Me.lblInfo.TabIndex = 8
        Me.lblInfo.Text = "Atualizando dados na tabela. Aguarde..."
        Me.lblInfo.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(362, 467)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Utilizar alinhamento : "
        Me.Label3.Visible = False
        '
        'cboAlinh
        '
        Me.cboAlinh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboAlinh.AutoCompleteCustomSource.AddRange(New String() {"1 - Superior Esquerda", "2 - Superior Centralizado", "3 - Superior Direita", "4 - Meio Esquerda", "5 - Meio Centralizado", "6 - Meio Direita", "7 - Inferior Esquerda", "8 - Inferior Centralizado", "9 - Inferior Direita"})
        Me.cboAlinh.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboAlinh.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboAlinh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlinh.FormattingEnabled = True
        Me.cboAlinh.Items.AddRange(New Object() {"1 - Superior Esquerda", "2 - Superior Centralizado", "3 - Superior Direita", "4 - Meio Esquerda", "5 - Meio Centralizado", "6 - Meio Direita", "7 - Inferior Esquerda", "8 - Inferior Centralizado", "9 - Inferior Direita"})
        Me.cboAlinh.Location = New System.Drawing.Point(486, 464)
        Me.cboAlinh.Name = "cboAlinh"
        Me.cboAlinh.Size = New System.Drawing.Size(168, 21)
        Me.cboAlinh.TabIndex = 10
        Me.cboAlinh.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(12, 460)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(262, 29)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Ajustes de linhas. Mova uma linha para cima ou para baixo, de acordo com sua nece" & _
            "ssidade :"
        '
        'btnUp
        '
        Me.btnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUp.Image = Global.DraviRa.My.Resources.Resources.application_get
        Me.btnUp.Location = New System.Drawing.Point(285, 462)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(29, 23)
        Me.btnUp.TabIndex = 12
        Me.btnUp.UseVisualStyleBackColor = True
        '
        'btnDown
        '
        Me.btnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDown.Image = Global.DraviRa.My.Resources.Resources.application_put
        Me.btnDown.Location = New System.Drawing.Point(320, 462)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(29, 23)
        Me.btnDown.TabIndex = 13
        Me.btnDown.UseVisualStyleBackColor = True
        '
        'btnUpdateTable
        '
        Me.btnUpdateTable.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdateTable.Location = New System.Drawing.Point(671, 473)
        Me.btnUpdateTable.Name = "btnUpdateTable"
        Me.btnUpdateTable.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdateTable.TabIndex = 14
        Me.btnUpdateTable.Text = "&Atualizar"
        Me.btnUpdateTable.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Ângulo de rotação:"
        '
        'txtAngle
        '
        Me.txtAngle.Location = New System.Drawing.Point(120, 200)
        Me.txtAngle.Name = "txtAngle"
        Me.txtAngle.Size = New System.Drawing.Size(48, 22)
        Me.txtAngle.TabIndex = 16
        Me.txtAngle.Text = "90"
        Me.txtAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnRotation
        '
        Me.btnRotation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRotation.Location = New System.Drawing.Point(671, 445)
        Me.btnRotation.Name = "btnRotation"
        Me.btnRotation.Size = New System.Drawing.Size(143, 23)
        Me.btnRotation.TabIndex = 17
        Me.btnRotation.Text = "&Configurar cabeçalho"
        Me.btnRotation.UseVisualStyleBackColor = True
        '
        'pnlRotacao
        '
        Me.pnlRotacao.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlRotacao.Controls.Add(Me.btnDel)
        Me.pnlRotacao.Controls.Add(Me.btnAdd)
        Me.pnlRotacao.Controls.Add(Me.btnExecRotate)
        Me.pnlRotacao.Controls.Add(Me.lstRotacionar)
        Me.pnlRotacao.Controls.Add(Me.lstColunas)
        Me.pnlRotacao.Controls.Add(Me.Label8)
        Me.pnlRotacao.Controls.Add(Me.Label7)
        Me.pnlRotacao.Controls.Add(Me.Label6)
        Me.pnlRotacao.Controls.Add(Me.txtAngle)
        Me.pnlRotacao.Controls.Add(Me.Label5)
        Me.pnlRotacao.Location = New System.Drawing.Point(365, 214)
        Me.pnlRotacao.Name = "pnlRotacao"
        Me.pnlRotacao.Size = New System.Drawing.Size(449, 226)
        Me.pnlRotacao.TabIndex = 18
        Me.pnlRotacao.Visible = False
        '
        'btnDel
        '
        Me.btnDel.BackColor = System.Drawing.SystemColors.Control
        Me.btnDel.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel.Location = New System.Drawing.Point(201, 124)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(39, 29)
        Me.btnDel.TabIndex = 25
        Me.btnDel.Text = "&<<"
        Me.btnDel.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdd.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Location = New System.Drawing.Point(201, 91)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(39, 28)
        Me.btnAdd.TabIndex = 24
        Me.btnAdd.Text = "&>>"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnExecRotate
        '
        Me.btnExecRotate.BackColor = System.Drawing.SystemColors.Control
        Me.btnExecRotate.Location = New System.Drawing.Point(340, 198)
        Me.btnExecRotate.Name = "btnExecRotate"
        Me.btnExecRotate.Size = New System.Drawing.Size(96, 23)
        Me.btnExecRotate.TabIndex = 23
        Me.btnExecRotate.Text = "&Rotacionar"
        Me.btnExecRotate.UseVisualStyleBackColor = False
        '
        'lstRotacionar
        '
        Me.lstRotacionar.FormattingEnabled = True
        Me.lstRotacionar.Location = New System.Drawing.Point(246, 57)
        Me.lstRotacionar.Name = "lstRotacionar"
        Me.lstRotacionar.Size = New System.Drawing.Size(190, 134)
        Me.lstRotacionar.TabIndex = 22
        '
        'lstColunas
        '
        Me.lstColunas.FormattingEnabled = True
        Me.lstColunas.Location = New System.Drawing.Point(10, 57)
        Me.lstColunas.Name = "lstColunas"
        Me.lstColunas.Size = New System.Drawing.Size(185, 134)
        Me.lstColunas.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(243, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(145, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Rotacionar títulos colunas:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Coluna existentes:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(439, 28)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Rotacionar textos: (Rotacione os textos dos sub-títulos, de acordo com o ângulo i" & _
            "nformado abaixo...)"
        '
        'frmEditTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(826, 500)
        Me.Controls.Add(Me.pnlRotacao)
        Me.Controls.Add(Me.btnRotation)
        Me.Controls.Add(Me.btnUpdateTable)
        Me.Controls.Add(Me.btnDown)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboAlinh)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GridTable)
        Me.Controls.Add(Me.lblTable)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmEditTable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edição de dados da tabela"
        CType(Me.GridTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRotacao.ResumeLayout(False)
        Me.pnlRotacao.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTable As System.Windows.Forms.Label
    Friend WithEvents GridTable As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboAlinh As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUpdateTable As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAngle As System.Windows.Forms.TextBox
    Friend WithEvents btnRotation As System.Windows.Forms.Button
    Friend WithEvents pnlRotacao As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lstColunas As System.Windows.Forms.ListBox
    Friend WithEvents lstRotacionar As System.Windows.Forms.ListBox
    Friend WithEvents btnExecRotate As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
End Class
