<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FotoV_Cidade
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnConsult = New System.Windows.Forms.Button()
        Me.txtDES_CIDADE = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNUM_ANGSOL = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNUM_EFICIENCIA = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.pnlCidade = New System.Windows.Forms.Panel()
        Me.btnSelCid = New System.Windows.Forms.Button()
        Me.btnClosePnl = New System.Windows.Forms.Button()
        Me.cboCidade = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.txtID_CIDADE = New System.Windows.Forms.TextBox()
        Me.txtDES_PAIS = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GridRadiacao = New System.Windows.Forms.DataGridView()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboDES_ORIENT = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtNUM_ANGULO = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pnlInfo = New System.Windows.Forms.Panel()
        Me.txtNUM_MEDIASOLAR = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.pnlCidade.SuspendLayout()
        CType(Me.GridRadiacao, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(4, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(464, 35)
        Me.Label15.TabIndex = 125
        Me.Label15.Text = "Informe abaixo as informações relacionadas à localidades e aos dados de radiação " &
    "solar, consumos e outros parâmetros que serão utilizados em cálculos e relatórios" &
    "..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(295, 13)
        Me.Label1.TabIndex = 124
        Me.Label1.Text = "Cadastro de localidades e informações complementares"
        '
        'btnConsult
        '
        Me.btnConsult.Location = New System.Drawing.Point(397, 59)
        Me.btnConsult.Name = "btnConsult"
        Me.btnConsult.Size = New System.Drawing.Size(75, 23)
        Me.btnConsult.TabIndex = 1
        Me.btnConsult.Text = "&Consultar"
        Me.btnConsult.UseVisualStyleBackColor = True
        '
        'txtDES_CIDADE
        '
        Me.txtDES_CIDADE.Location = New System.Drawing.Point(77, 59)
        Me.txtDES_CIDADE.Name = "txtDES_CIDADE"
        Me.txtDES_CIDADE.Size = New System.Drawing.Size(314, 22)
        Me.txtDES_CIDADE.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 128
        Me.Label2.Text = "Cidade:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 97)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(262, 13)
        Me.Label3.TabIndex = 129
        Me.Label3.Text = "Ângulo do sol com o chão no solstico de inverno:"
        '
        'txtNUM_ANGSOL
        '
        Me.txtNUM_ANGSOL.Location = New System.Drawing.Point(289, 94)
        Me.txtNUM_ANGSOL.Name = "txtNUM_ANGSOL"
        Me.txtNUM_ANGSOL.Size = New System.Drawing.Size(56, 22)
        Me.txtNUM_ANGSOL.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(351, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(11, 13)
        Me.Label4.TabIndex = 131
        Me.Label4.Text = "°"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(282, 13)
        Me.Label5.TabIndex = 132
        Me.Label5.Text = "Eficiência do Projeto Fotovoltaico (inferência padrão):"
        '
        'txtNUM_EFICIENCIA
        '
        Me.txtNUM_EFICIENCIA.Location = New System.Drawing.Point(289, 121)
        Me.txtNUM_EFICIENCIA.Name = "txtNUM_EFICIENCIA"
        Me.txtNUM_EFICIENCIA.Size = New System.Drawing.Size(56, 22)
        Me.txtNUM_EFICIENCIA.TabIndex = 3
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(393, 569)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'pnlCidade
        '
        Me.pnlCidade.BackColor = System.Drawing.Color.White
        Me.pnlCidade.Controls.Add(Me.btnSelCid)
        Me.pnlCidade.Controls.Add(Me.btnClosePnl)
        Me.pnlCidade.Controls.Add(Me.cboCidade)
        Me.pnlCidade.Controls.Add(Me.Label8)
        Me.pnlCidade.Controls.Add(Me.Label6)
        Me.pnlCidade.Controls.Add(Me.Label7)
        Me.pnlCidade.Location = New System.Drawing.Point(7, 59)
        Me.pnlCidade.Name = "pnlCidade"
        Me.pnlCidade.Size = New System.Drawing.Size(384, 210)
        Me.pnlCidade.TabIndex = 135
        Me.pnlCidade.Visible = False
        '
        'btnSelCid
        '
        Me.btnSelCid.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSelCid.Location = New System.Drawing.Point(202, 170)
        Me.btnSelCid.Name = "btnSelCid"
        Me.btnSelCid.Size = New System.Drawing.Size(87, 23)
        Me.btnSelCid.TabIndex = 14
        Me.btnSelCid.Text = "&Selecionar"
        Me.btnSelCid.UseVisualStyleBackColor = False
        '
        'btnClosePnl
        '
        Me.btnClosePnl.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnClosePnl.Location = New System.Drawing.Point(298, 170)
        Me.btnClosePnl.Name = "btnClosePnl"
        Me.btnClosePnl.Size = New System.Drawing.Size(75, 23)
        Me.btnClosePnl.TabIndex = 15
        Me.btnClosePnl.Text = "Fec&har"
        Me.btnClosePnl.UseVisualStyleBackColor = False
        '
        'cboCidade
        '
        Me.cboCidade.FormattingEnabled = True
        Me.cboCidade.Location = New System.Drawing.Point(57, 69)
        Me.cboCidade.Name = "cboCidade"
        Me.cboCidade.Size = New System.Drawing.Size(316, 21)
        Me.cboCidade.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 129
        Me.Label8.Text = "Cidade:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(369, 30)
        Me.Label6.TabIndex = 127
        Me.Label6.Text = "Selecione abaixo a cidade que deseja consultar, alterar ou excluir informações..." &
    ""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(5, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(239, 13)
        Me.Label7.TabIndex = 126
        Me.Label7.Text = "Consulta de registros de cidades cadastradas"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(181, 569)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(83, 23)
        Me.btnDelete.TabIndex = 10
        Me.btnDelete.Text = "&Excluir"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(98, 569)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(76, 23)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(7, 569)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(85, 23)
        Me.btnNew.TabIndex = 8
        Me.btnNew.Text = "&Novo"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'txtID_CIDADE
        '
        Me.txtID_CIDADE.Location = New System.Drawing.Point(397, 94)
        Me.txtID_CIDADE.Name = "txtID_CIDADE"
        Me.txtID_CIDADE.Size = New System.Drawing.Size(75, 22)
        Me.txtID_CIDADE.TabIndex = 139
        Me.txtID_CIDADE.Visible = False
        '
        'txtDES_PAIS
        '
        Me.txtDES_PAIS.Location = New System.Drawing.Point(397, 119)
        Me.txtDES_PAIS.Name = "txtDES_PAIS"
        Me.txtDES_PAIS.Size = New System.Drawing.Size(75, 22)
        Me.txtDES_PAIS.TabIndex = 140
        Me.txtDES_PAIS.Text = "Brasil"
        Me.txtDES_PAIS.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 195)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(237, 13)
        Me.Label9.TabIndex = 141
        Me.Label9.Text = "Radiacao solar no plano inclinado (kWh/m²)"
        '
        'GridRadiacao
        '
        Me.GridRadiacao.AllowUserToAddRows = False
        Me.GridRadiacao.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GridRadiacao.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.GridRadiacao.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.GridRadiacao.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridRadiacao.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridRadiacao.Location = New System.Drawing.Point(165, 222)
        Me.GridRadiacao.Name = "GridRadiacao"
        Me.GridRadiacao.Size = New System.Drawing.Size(303, 338)
        Me.GridRadiacao.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(4, 221)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 13)
        Me.Label10.TabIndex = 143
        Me.Label10.Text = "Orientação:"
        '
        'cboDES_ORIENT
        '
        Me.cboDES_ORIENT.FormattingEnabled = True
        Me.cboDES_ORIENT.Items.AddRange(New Object() {"NORTE", "SUL", "LESTE", "OESTE"})
        Me.cboDES_ORIENT.Location = New System.Drawing.Point(77, 221)
        Me.cboDES_ORIENT.Name = "cboDES_ORIENT"
        Me.cboDES_ORIENT.Size = New System.Drawing.Size(66, 21)
        Me.cboDES_ORIENT.TabIndex = 5
        Me.cboDES_ORIENT.Text = "NORTE"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(4, 246)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 13)
        Me.Label11.TabIndex = 145
        Me.Label11.Text = "Ângulo:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(145, 251)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(11, 13)
        Me.Label12.TabIndex = 147
        Me.Label12.Text = "°"
        '
        'txtNUM_ANGULO
        '
        Me.txtNUM_ANGULO.Location = New System.Drawing.Point(77, 246)
        Me.txtNUM_ANGULO.Name = "txtNUM_ANGULO"
        Me.txtNUM_ANGULO.Size = New System.Drawing.Size(66, 22)
        Me.txtNUM_ANGULO.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(1, 1)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(302, 35)
        Me.Label13.TabIndex = 151
        Me.Label13.Text = "Salve os dados para poder lançar as informações de radiação..."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(2, 38)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(302, 15)
        Me.Label14.TabIndex = 152
        Me.Label14.Text = "Cidade não cadastrada"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlInfo
        '
        Me.pnlInfo.Controls.Add(Me.Label13)
        Me.pnlInfo.Controls.Add(Me.Label14)
        Me.pnlInfo.Location = New System.Drawing.Point(164, 505)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(304, 55)
        Me.pnlInfo.TabIndex = 153
        '
        'txtNUM_MEDIASOLAR
        '
        Me.txtNUM_MEDIASOLAR.Location = New System.Drawing.Point(289, 149)
        Me.txtNUM_MEDIASOLAR.Name = "txtNUM_MEDIASOLAR"
        Me.txtNUM_MEDIASOLAR.Size = New System.Drawing.Size(56, 22)
        Me.txtNUM_MEDIASOLAR.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(4, 149)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(247, 26)
        Me.Label16.TabIndex = 154
        Me.Label16.Text = "Média de horas solar na região:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Média" &
    " padrão: 12:30 caso não seja informado)"
        '
        'frm_FotoV_Cidade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(479, 598)
        Me.Controls.Add(Me.pnlCidade)
        Me.Controls.Add(Me.txtNUM_MEDIASOLAR)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.pnlInfo)
        Me.Controls.Add(Me.txtNUM_ANGULO)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cboDES_ORIENT)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.GridRadiacao)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtDES_PAIS)
        Me.Controls.Add(Me.txtID_CIDADE)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtNUM_EFICIENCIA)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNUM_ANGSOL)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnConsult)
        Me.Controls.Add(Me.txtDES_CIDADE)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frm_FotoV_Cidade"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro de cidades"
        Me.pnlCidade.ResumeLayout(False)
        Me.pnlCidade.PerformLayout()
        CType(Me.GridRadiacao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label15 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btnConsult As Button
    Friend WithEvents txtDES_CIDADE As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtNUM_ANGSOL As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtNUM_EFICIENCIA As TextBox
    Friend WithEvents btnClose As Button
    Friend WithEvents pnlCidade As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents btnSelCid As Button
    Friend WithEvents btnClosePnl As Button
    Friend WithEvents cboCidade As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents btnDelete As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents btnNew As Button
    Friend WithEvents txtID_CIDADE As TextBox
    Friend WithEvents txtDES_PAIS As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents GridRadiacao As DataGridView
    Friend WithEvents Label10 As Label
    Friend WithEvents cboDES_ORIENT As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtNUM_ANGULO As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents pnlInfo As Panel
    Friend WithEvents txtNUM_MEDIASOLAR As TextBox
    Friend WithEvents Label16 As Label
End Class
