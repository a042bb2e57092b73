<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FotoV_Equip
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_FotoV_Equip))
        Me.txtDES_EQUIP = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnConsult = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtNUM_POT = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNUM_HORASDIA = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNUM_USOMES = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtNUM_CONSUMO = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtID_EQUIP = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pnlConsult = New System.Windows.Forms.Panel()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.cboDES_EQUIP = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnCloseCons = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkPadrao = New System.Windows.Forms.CheckBox()
        Me.pnlConsult.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDES_EQUIP
        '
        Me.txtDES_EQUIP.Location = New System.Drawing.Point(88, 97)
        Me.txtDES_EQUIP.Name = "txtDES_EQUIP"
        Me.txtDES_EQUIP.Size = New System.Drawing.Size(447, 22)
        Me.txtDES_EQUIP.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 124
        Me.Label2.Text = "Equipamento:"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(3, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(623, 43)
        Me.Label15.TabIndex = 123
        Me.Label15.Text = resources.GetString("Label15.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(230, 13)
        Me.Label1.TabIndex = 122
        Me.Label1.Text = "Eqiupamentos para simulação de consumo"
        '
        'btnConsult
        '
        Me.btnConsult.Location = New System.Drawing.Point(541, 96)
        Me.btnConsult.Name = "btnConsult"
        Me.btnConsult.Size = New System.Drawing.Size(75, 23)
        Me.btnConsult.TabIndex = 10
        Me.btnConsult.Text = "&Consultar"
        Me.btnConsult.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(541, 287)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtNUM_POT
        '
        Me.txtNUM_POT.Location = New System.Drawing.Point(88, 123)
        Me.txtNUM_POT.Name = "txtNUM_POT"
        Me.txtNUM_POT.Size = New System.Drawing.Size(75, 22)
        Me.txtNUM_POT.TabIndex = 1
        Me.txtNUM_POT.Text = "0"
        Me.txtNUM_POT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "Potência:"
        '
        'txtNUM_HORASDIA
        '
        Me.txtNUM_HORASDIA.Location = New System.Drawing.Point(88, 149)
        Me.txtNUM_HORASDIA.Name = "txtNUM_HORASDIA"
        Me.txtNUM_HORASDIA.Size = New System.Drawing.Size(75, 22)
        Me.txtNUM_HORASDIA.TabIndex = 2
        Me.txtNUM_HORASDIA.Text = "0"
        Me.txtNUM_HORASDIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 130
        Me.Label4.Text = "Horas uso/dia:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(169, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 132
        Me.Label5.Text = "(Média)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(169, 126)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 133
        Me.Label6.Text = "(Watts)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(169, 178)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 136
        Me.Label7.Text = "(Média)"
        '
        'txtNUM_USOMES
        '
        Me.txtNUM_USOMES.Location = New System.Drawing.Point(88, 175)
        Me.txtNUM_USOMES.Name = "txtNUM_USOMES"
        Me.txtNUM_USOMES.Size = New System.Drawing.Size(75, 22)
        Me.txtNUM_USOMES.TabIndex = 3
        Me.txtNUM_USOMES.Text = "0"
        Me.txtNUM_USOMES.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 178)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 134
        Me.Label8.Text = "Dias uso/mês:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(492, 126)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 139
        Me.Label9.Text = "(Watts)"
        '
        'txtNUM_CONSUMO
        '
        Me.txtNUM_CONSUMO.Location = New System.Drawing.Point(386, 123)
        Me.txtNUM_CONSUMO.Name = "txtNUM_CONSUMO"
        Me.txtNUM_CONSUMO.Size = New System.Drawing.Size(100, 22)
        Me.txtNUM_CONSUMO.TabIndex = 4
        Me.txtNUM_CONSUMO.Text = "0"
        Me.txtNUM_CONSUMO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(251, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 13)
        Me.Label10.TabIndex = 137
        Me.Label10.Text = "CONSUMO [kWh/mês]:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 210)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 13)
        Me.Label11.TabIndex = 140
        Me.Label11.Text = "Observações:"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(3, 230)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(623, 43)
        Me.Label12.TabIndex = 141
        Me.Label12.Text = resources.GetString("Label12.Text")
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(460, 287)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 8
        Me.btnDelete.Text = "&Excluir"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(379, 287)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(298, 287)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(75, 23)
        Me.btnNew.TabIndex = 6
        Me.btnNew.Text = "&Novo"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(206, 13)
        Me.Label13.TabIndex = 145
        Me.Label13.Text = "Informações padrões do equipamento"
        '
        'txtID_EQUIP
        '
        Me.txtID_EQUIP.Location = New System.Drawing.Point(386, 175)
        Me.txtID_EQUIP.Name = "txtID_EQUIP"
        Me.txtID_EQUIP.ReadOnly = True
        Me.txtID_EQUIP.Size = New System.Drawing.Size(100, 22)
        Me.txtID_EQUIP.TabIndex = 5
        Me.txtID_EQUIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(251, 178)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(106, 13)
        Me.Label14.TabIndex = 147
        Me.Label14.Text = "Cod. Equipamento:"
        '
        'pnlConsult
        '
        Me.pnlConsult.BackColor = System.Drawing.Color.White
        Me.pnlConsult.Controls.Add(Me.btnSelect)
        Me.pnlConsult.Controls.Add(Me.cboDES_EQUIP)
        Me.pnlConsult.Controls.Add(Me.Label18)
        Me.pnlConsult.Controls.Add(Me.Label17)
        Me.pnlConsult.Controls.Add(Me.btnCloseCons)
        Me.pnlConsult.Controls.Add(Me.Label16)
        Me.pnlConsult.Location = New System.Drawing.Point(6, 97)
        Me.pnlConsult.Name = "pnlConsult"
        Me.pnlConsult.Size = New System.Drawing.Size(529, 110)
        Me.pnlConsult.TabIndex = 148
        Me.pnlConsult.Visible = False
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSelect.Location = New System.Drawing.Point(325, 78)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(107, 23)
        Me.btnSelect.TabIndex = 151
        Me.btnSelect.Text = "S&elecionar"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'cboDES_EQUIP
        '
        Me.cboDES_EQUIP.FormattingEnabled = True
        Me.cboDES_EQUIP.Location = New System.Drawing.Point(93, 47)
        Me.cboDES_EQUIP.Name = "cboDES_EQUIP"
        Me.cboDES_EQUIP.Size = New System.Drawing.Size(420, 21)
        Me.cboDES_EQUIP.TabIndex = 150
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(79, 13)
        Me.Label18.TabIndex = 149
        Me.Label18.Text = "Equipamento:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(379, 13)
        Me.Label17.TabIndex = 148
        Me.Label17.Text = "Informe abaixo o equipamento que se deseja consultar as informações..."
        '
        'btnCloseCons
        '
        Me.btnCloseCons.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCloseCons.Location = New System.Drawing.Point(438, 78)
        Me.btnCloseCons.Name = "btnCloseCons"
        Me.btnCloseCons.Size = New System.Drawing.Size(75, 23)
        Me.btnCloseCons.TabIndex = 147
        Me.btnCloseCons.Text = "Fechar"
        Me.btnCloseCons.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 7)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(212, 13)
        Me.Label16.TabIndex = 146
        Me.Label16.Text = "Consulta de equipamentos cadastrados"
        '
        'chkPadrao
        '
        Me.chkPadrao.AutoSize = True
        Me.chkPadrao.Location = New System.Drawing.Point(254, 150)
        Me.chkPadrao.Name = "chkPadrao"
        Me.chkPadrao.Size = New System.Drawing.Size(315, 17)
        Me.chkPadrao.TabIndex = 149
        Me.chkPadrao.Text = "Sempre carregar equipamento em uma nova simulação..."
        Me.chkPadrao.UseVisualStyleBackColor = True
        '
        'frm_FotoV_Equip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(627, 317)
        Me.Controls.Add(Me.pnlConsult)
        Me.Controls.Add(Me.chkPadrao)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtID_EQUIP)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtNUM_CONSUMO)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtNUM_USOMES)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtNUM_HORASDIA)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNUM_POT)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnConsult)
        Me.Controls.Add(Me.txtDES_EQUIP)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frm_FotoV_Equip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro e manutenção de equipamentos"
        Me.pnlConsult.ResumeLayout(False)
        Me.pnlConsult.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDES_EQUIP As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnConsult As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtNUM_POT As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_HORASDIA As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_USOMES As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_CONSUMO As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtID_EQUIP As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents pnlConsult As System.Windows.Forms.Panel
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents cboDES_EQUIP As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnCloseCons As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkPadrao As System.Windows.Forms.CheckBox
End Class
