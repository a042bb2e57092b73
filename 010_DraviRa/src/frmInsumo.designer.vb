<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInsumo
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
        Me.lblEdit = New System.Windows.Forms.Label
        Me.btnSelect = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.pnlConsult = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboInsu = New System.Windows.Forms.ComboBox
        Me.txtCodInsu = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtInsuDes = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.btnSearch = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.txtInsuVol = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtInsuPrec = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboCodUnit = New System.Windows.Forms.ComboBox
        Me.btnUnidade = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnSelectInsumo = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.pnlConsult.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblEdit
        '
        Me.lblEdit.ForeColor = System.Drawing.Color.Maroon
        Me.lblEdit.Location = New System.Drawing.Point(272, 90)
        Me.lblEdit.Name = "lblEdit"
        Me.lblEdit.Size = New System.Drawing.Size(207, 15)
        Me.lblEdit.TabIndex = 145
        Me.lblEdit.Text = "Editando registro existente..."
        Me.lblEdit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEdit.Visible = False
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSelect.ForeColor = System.Drawing.Color.Black
        Me.btnSelect.Location = New System.Drawing.Point(215, 229)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(162, 23)
        Me.btnSelect.TabIndex = 13
        Me.btnSelect.Text = "S&elecionar insumo"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(383, 229)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(81, 23)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "&Cancelar"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(5, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 16)
        Me.Label7.TabIndex = 128
        Me.Label7.Text = "Insumo:"
        '
        'pnlConsult
        '
        Me.pnlConsult.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlConsult.Controls.Add(Me.btnSelect)
        Me.pnlConsult.Controls.Add(Me.btnCancel)
        Me.pnlConsult.Controls.Add(Me.Label7)
        Me.pnlConsult.Controls.Add(Me.Label6)
        Me.pnlConsult.Controls.Add(Me.cboInsu)
        Me.pnlConsult.Location = New System.Drawing.Point(9, 37)
        Me.pnlConsult.Name = "pnlConsult"
        Me.pnlConsult.Size = New System.Drawing.Size(470, 260)
        Me.pnlConsult.TabIndex = 144
        Me.pnlConsult.Visible = False
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(7, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(457, 39)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Seleção de insumos existentes. Selecione abaixo o insumo que se deseja altera e c" & _
            "lique em ""Selecionar"". Para cancelar o comando, clique em ""Cancelar..."""
        '
        'cboInsu
        '
        Me.cboInsu.FormattingEnabled = True
        Me.cboInsu.Location = New System.Drawing.Point(80, 47)
        Me.cboInsu.Name = "cboInsu"
        Me.cboInsu.Size = New System.Drawing.Size(384, 21)
        Me.cboInsu.TabIndex = 12
        '
        'txtCodInsu
        '
        Me.txtCodInsu.Enabled = False
        Me.txtCodInsu.Location = New System.Drawing.Point(344, 64)
        Me.txtCodInsu.Name = "txtCodInsu"
        Me.txtCodInsu.Size = New System.Drawing.Size(134, 22)
        Me.txtCodInsu.TabIndex = 135
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(237, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(131, 15)
        Me.Label5.TabIndex = 143
        Me.Label5.Text = "Código insumo:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 15)
        Me.Label2.TabIndex = 140
        Me.Label2.Text = "Código Volare:"
        '
        'txtInsuDes
        '
        Me.txtInsuDes.Location = New System.Drawing.Point(121, 40)
        Me.txtInsuDes.Name = "txtInsuDes"
        Me.txtInsuDes.Size = New System.Drawing.Size(357, 22)
        Me.txtInsuDes.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 15)
        Me.Label1.TabIndex = 139
        Me.Label1.Text = "Insumo:"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(6, 2)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(473, 32)
        Me.Label45.TabIndex = 138
        Me.Label45.Text = "Cadastro e manutenção de insumos. Informe os dados abaixo para a manutenção dos da" & _
            "dos relacionados ao insumo desejado..."
        '
        'btnSearch
        '
        Me.btnSearch.ForeColor = System.Drawing.Color.Black
        Me.btnSearch.Location = New System.Drawing.Point(94, 6)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(74, 23)
        Me.btnSearch.TabIndex = 8
        Me.btnSearch.Text = "&Procurar"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.ForeColor = System.Drawing.Color.Black
        Me.btnDelete.Location = New System.Drawing.Point(252, 6)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(85, 23)
        Me.btnDelete.TabIndex = 10
        Me.btnDelete.Text = "&Excluir"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.ForeColor = System.Drawing.Color.Black
        Me.btnNew.Location = New System.Drawing.Point(13, 6)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(74, 23)
        Me.btnNew.TabIndex = 7
        Me.btnNew.Text = "&Novo"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(361, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(85, 23)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.ForeColor = System.Drawing.Color.Black
        Me.btnSave.Location = New System.Drawing.Point(176, 6)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(70, 23)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'txtInsuVol
        '
        Me.txtInsuVol.Location = New System.Drawing.Point(121, 88)
        Me.txtInsuVol.Name = "txtInsuVol"
        Me.txtInsuVol.Size = New System.Drawing.Size(103, 22)
        Me.txtInsuVol.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.btnSearch)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnNew)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 264)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(485, 36)
        Me.Panel1.TabIndex = 6
        '
        'txtInsuPrec
        '
        Me.txtInsuPrec.Location = New System.Drawing.Point(121, 64)
        Me.txtInsuPrec.Name = "txtInsuPrec"
        Me.txtInsuPrec.Size = New System.Drawing.Size(103, 22)
        Me.txtInsuPrec.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 15)
        Me.Label3.TabIndex = 141
        Me.Label3.Text = "Preço:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(131, 15)
        Me.Label4.TabIndex = 146
        Me.Label4.Text = "Unidade:"
        '
        'cboCodUnit
        '
        Me.cboCodUnit.FormattingEnabled = True
        Me.cboCodUnit.Location = New System.Drawing.Point(121, 112)
        Me.cboCodUnit.Name = "cboCodUnit"
        Me.cboCodUnit.Size = New System.Drawing.Size(358, 21)
        Me.cboCodUnit.TabIndex = 3
        '
        'btnUnidade
        '
        Me.btnUnidade.ForeColor = System.Drawing.Color.Black
        Me.btnUnidade.Location = New System.Drawing.Point(320, 151)
        Me.btnUnidade.Name = "btnUnidade"
        Me.btnUnidade.Size = New System.Drawing.Size(158, 24)
        Me.btnUnidade.TabIndex = 5
        Me.btnUnidade.Text = "&Cadastrar unidades"
        Me.btnUnidade.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 147)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(308, 48)
        Me.Label8.TabIndex = 149
        Me.Label8.Text = "Caso não encontre a unidade ou medida selecionada na lista acima, clique em ""Cada" & _
            "strar unidades"" para efetuar o cadastro de um novo tipo de unidade..."
        '
        'btnSelectInsumo
        '
        Me.btnSelectInsumo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectInsumo.ForeColor = System.Drawing.Color.Black
        Me.btnSelectInsumo.Location = New System.Drawing.Point(321, 210)
        Me.btnSelectInsumo.Name = "btnSelectInsumo"
        Me.btnSelectInsumo.Size = New System.Drawing.Size(158, 34)
        Me.btnSelectInsumo.TabIndex = 4
        Me.btnSelectInsumo.Text = "&Relacionar Insumo..."
        Me.btnSelectInsumo.UseVisualStyleBackColor = True
        Me.btnSelectInsumo.Visible = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 204)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(310, 40)
        Me.Label9.TabIndex = 150
        Me.Label9.Text = "Após selecionar um insumo existente ou cadastrar um novo insumo, clique em ""Rela" & _
            "cionar Insumo"" para que o mesmo possa ser relacionado à composição corrente..."
        '
        'frmInsumo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 300)
        Me.Controls.Add(Me.pnlConsult)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnSelectInsumo)
        Me.Controls.Add(Me.btnUnidade)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboCodUnit)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCodInsu)
        Me.Controls.Add(Me.txtInsuPrec)
        Me.Controls.Add(Me.txtInsuDes)
        Me.Controls.Add(Me.txtInsuVol)
        Me.Controls.Add(Me.lblEdit)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmInsumo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro e manutenção de insumos"
        Me.pnlConsult.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblEdit As System.Windows.Forms.Label
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlConsult As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboInsu As System.Windows.Forms.ComboBox
    Friend WithEvents txtCodInsu As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtInsuDes As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtInsuVol As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtInsuPrec As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboCodUnit As System.Windows.Forms.ComboBox
    Friend WithEvents btnUnidade As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnSelectInsumo As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
