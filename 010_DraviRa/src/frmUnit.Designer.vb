<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnit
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
        Me.lblTit = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtUnitDes = New System.Windows.Forms.TextBox()
        Me.txtUnitConv = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboUnitBase = New System.Windows.Forms.ComboBox()
        Me.cboUnitInt = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCodUnit = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pnlConsult = New System.Windows.Forms.Panel()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboAeleUnit = New System.Windows.Forms.ComboBox()
        Me.Panel1.SuspendLayout()
        Me.pnlConsult.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTit
        '
        Me.lblTit.Location = New System.Drawing.Point(9, 4)
        Me.lblTit.Name = "lblTit"
        Me.lblTit.Size = New System.Drawing.Size(441, 45)
        Me.lblTit.TabIndex = 0
        Me.lblTit.Text = "Cadastro e manutenção de unidades a serem informadas no cadastro de insumos. Essa" &
    "s unidades são utilizadas para cálculos de listas de materiais e outros procedim" &
    "entos na aplicação..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Descrição da unidade:"
        '
        'txtUnitDes
        '
        Me.txtUnitDes.Location = New System.Drawing.Point(129, 58)
        Me.txtUnitDes.Name = "txtUnitDes"
        Me.txtUnitDes.Size = New System.Drawing.Size(321, 22)
        Me.txtUnitDes.TabIndex = 2
        '
        'txtUnitConv
        '
        Me.txtUnitConv.Location = New System.Drawing.Point(129, 83)
        Me.txtUnitConv.Name = "txtUnitConv"
        Me.txtUnitConv.Size = New System.Drawing.Size(77, 22)
        Me.txtUnitConv.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Valor: "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(222, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Escolha a base:"
        '
        'cboUnitBase
        '
        Me.cboUnitBase.FormattingEnabled = True
        Me.cboUnitBase.Items.AddRange(New Object() {"METRO", "UNIDADE"})
        Me.cboUnitBase.Location = New System.Drawing.Point(313, 83)
        Me.cboUnitBase.Name = "cboUnitBase"
        Me.cboUnitBase.Size = New System.Drawing.Size(137, 21)
        Me.cboUnitBase.TabIndex = 6
        Me.cboUnitBase.Text = "METRO"
        '
        'cboUnitInt
        '
        Me.cboUnitInt.FormattingEnabled = True
        Me.cboUnitInt.Items.AddRange(New Object() {"SIM", "NÃO"})
        Me.cboUnitInt.Location = New System.Drawing.Point(313, 110)
        Me.cboUnitInt.Name = "cboUnitInt"
        Me.cboUnitInt.Size = New System.Drawing.Size(137, 21)
        Me.cboUnitInt.TabIndex = 8
        Me.cboUnitInt.Text = "NÃO"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(222, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "É inteiro o valor:"
        '
        'txtCodUnit
        '
        Me.txtCodUnit.Enabled = False
        Me.txtCodUnit.Location = New System.Drawing.Point(129, 109)
        Me.txtCodUnit.Name = "txtCodUnit"
        Me.txtCodUnit.Size = New System.Drawing.Size(77, 22)
        Me.txtCodUnit.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Código da unidade:"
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
        Me.Panel1.Location = New System.Drawing.Point(0, 141)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(455, 36)
        Me.Panel1.TabIndex = 82
        '
        'btnSearch
        '
        Me.btnSearch.ForeColor = System.Drawing.Color.Black
        Me.btnSearch.Location = New System.Drawing.Point(96, 6)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(74, 23)
        Me.btnSearch.TabIndex = 14
        Me.btnSearch.Text = "&Procurar"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.ForeColor = System.Drawing.Color.Black
        Me.btnDelete.Location = New System.Drawing.Point(261, 6)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(85, 23)
        Me.btnDelete.TabIndex = 16
        Me.btnDelete.Text = "&Excluir"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.ForeColor = System.Drawing.Color.Black
        Me.btnNew.Location = New System.Drawing.Point(13, 6)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(74, 23)
        Me.btnNew.TabIndex = 13
        Me.btnNew.Text = "&Novo"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(356, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(91, 23)
        Me.btnClose.TabIndex = 17
        Me.btnClose.Text = "Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.ForeColor = System.Drawing.Color.Black
        Me.btnSave.Location = New System.Drawing.Point(181, 6)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(70, 23)
        Me.btnSave.TabIndex = 15
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'pnlConsult
        '
        Me.pnlConsult.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlConsult.Controls.Add(Me.btnSelect)
        Me.pnlConsult.Controls.Add(Me.btnCancel)
        Me.pnlConsult.Controls.Add(Me.Label7)
        Me.pnlConsult.Controls.Add(Me.Label6)
        Me.pnlConsult.Controls.Add(Me.cboAeleUnit)
        Me.pnlConsult.Location = New System.Drawing.Point(4, 54)
        Me.pnlConsult.Name = "pnlConsult"
        Me.pnlConsult.Size = New System.Drawing.Size(447, 118)
        Me.pnlConsult.TabIndex = 131
        Me.pnlConsult.Visible = False
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.Color.White
        Me.btnSelect.ForeColor = System.Drawing.Color.Black
        Me.btnSelect.Location = New System.Drawing.Point(265, 79)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(81, 23)
        Me.btnSelect.TabIndex = 11
        Me.btnSelect.Text = "S&elecionar"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.White
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(352, 79)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(81, 23)
        Me.btnCancel.TabIndex = 12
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
        Me.Label7.Text = "Unidade:"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(2, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(440, 37)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Seleção de unidades existentes. Selecione um registro válido para a alteração. Se" &
    "lecionado o registro desejado, clique em ""Selecionar"""
        '
        'cboAeleUnit
        '
        Me.cboAeleUnit.FormattingEnabled = True
        Me.cboAeleUnit.Location = New System.Drawing.Point(80, 47)
        Me.cboAeleUnit.Name = "cboAeleUnit"
        Me.cboAeleUnit.Size = New System.Drawing.Size(353, 21)
        Me.cboAeleUnit.TabIndex = 10
        '
        'frmUnit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(455, 177)
        Me.Controls.Add(Me.pnlConsult)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtCodUnit)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboUnitInt)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboUnitBase)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtUnitConv)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtUnitDes)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTit)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmUnit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro e edição de unidades"
        Me.Panel1.ResumeLayout(False)
        Me.pnlConsult.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblTit As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtUnitDes As TextBox
    Friend WithEvents txtUnitConv As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cboUnitBase As ComboBox
    Friend WithEvents cboUnitInt As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtCodUnit As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btnSearch As Button
    Friend WithEvents btnDelete As Button
    Friend WithEvents btnNew As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents pnlConsult As Panel
    Friend WithEvents btnSelect As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents cboAeleUnit As ComboBox
End Class
