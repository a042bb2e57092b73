<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FotoV_Radiacao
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboDES_ORIENT = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtNUM_BIDEAL = New System.Windows.Forms.TextBox()
        Me.gridConsumo = New System.Windows.Forms.DataGridView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnGerar = New System.Windows.Forms.Button()
        Me.txtNUM_EFICIENCIA = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNUM_ANGSOL = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboCidade = New System.Windows.Forms.ComboBox()
        Me.cboSistema = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblCalc = New System.Windows.Forms.Label()
        CType(Me.gridConsumo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(5, 25)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(526, 33)
        Me.Label15.TabIndex = 101
        Me.Label15.Text = "Informe abaixo os valores de referências dos meses de acordo com a localidade inf" & _
    "ormada. Informe abaixo a angulação, orientação e valores relacionados aos dados " & _
    "de radiação solar e produção..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(183, 13)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Produção - Geração ( KWh / mês )"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(151, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 120
        Me.Label4.Text = "Orientação:"
        '
        'cboDES_ORIENT
        '
        Me.cboDES_ORIENT.Enabled = False
        Me.cboDES_ORIENT.FormattingEnabled = True
        Me.cboDES_ORIENT.Items.AddRange(New Object() {"NORTE", "SUL", "LESTE", "OESTE"})
        Me.cboDES_ORIENT.Location = New System.Drawing.Point(224, 111)
        Me.cboDES_ORIENT.Name = "cboDES_ORIENT"
        Me.cboDES_ORIENT.Size = New System.Drawing.Size(121, 21)
        Me.cboDES_ORIENT.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 118
        Me.Label3.Text = "Ângulo ideal:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 116
        Me.Label2.Text = "Local:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(433, 111)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(98, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "&Consultar"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'txtNUM_BIDEAL
        '
        Me.txtNUM_BIDEAL.Enabled = False
        Me.txtNUM_BIDEAL.Location = New System.Drawing.Point(96, 110)
        Me.txtNUM_BIDEAL.Name = "txtNUM_BIDEAL"
        Me.txtNUM_BIDEAL.Size = New System.Drawing.Size(44, 22)
        Me.txtNUM_BIDEAL.TabIndex = 2
        Me.txtNUM_BIDEAL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gridConsumo
        '
        Me.gridConsumo.AllowUserToAddRows = False
        Me.gridConsumo.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gridConsumo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridConsumo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridConsumo.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.gridConsumo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridConsumo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridConsumo.Location = New System.Drawing.Point(9, 189)
        Me.gridConsumo.Name = "gridConsumo"
        Me.gridConsumo.ReadOnly = True
        Me.gridConsumo.Size = New System.Drawing.Size(522, 323)
        Me.gridConsumo.TabIndex = 7
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(433, 518)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(98, 23)
        Me.btnClose.TabIndex = 9
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnGerar
        '
        Me.btnGerar.Location = New System.Drawing.Point(9, 518)
        Me.btnGerar.Name = "btnGerar"
        Me.btnGerar.Size = New System.Drawing.Size(176, 23)
        Me.btnGerar.TabIndex = 8
        Me.btnGerar.Text = "&Gerar novo intervalo"
        Me.btnGerar.UseVisualStyleBackColor = True
        Me.btnGerar.Visible = False
        '
        'txtNUM_EFICIENCIA
        '
        Me.txtNUM_EFICIENCIA.Enabled = False
        Me.txtNUM_EFICIENCIA.Location = New System.Drawing.Point(301, 136)
        Me.txtNUM_EFICIENCIA.Name = "txtNUM_EFICIENCIA"
        Me.txtNUM_EFICIENCIA.Size = New System.Drawing.Size(44, 22)
        Me.txtNUM_EFICIENCIA.TabIndex = 4
        Me.txtNUM_EFICIENCIA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(282, 13)
        Me.Label5.TabIndex = 128
        Me.Label5.Text = "Eficiência do Projeto Fotovoltaico (inferência padrão):"
        '
        'txtNUM_ANGSOL
        '
        Me.txtNUM_ANGSOL.Enabled = False
        Me.txtNUM_ANGSOL.Location = New System.Drawing.Point(301, 161)
        Me.txtNUM_ANGSOL.Name = "txtNUM_ANGSOL"
        Me.txtNUM_ANGSOL.Size = New System.Drawing.Size(44, 22)
        Me.txtNUM_ANGSOL.TabIndex = 5
        Me.txtNUM_ANGSOL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 161)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(262, 13)
        Me.Label6.TabIndex = 130
        Me.Label6.Text = "Angulo do sol com o chao no solstico de inverno:"
        '
        'cboCidade
        '
        Me.cboCidade.Enabled = False
        Me.cboCidade.FormattingEnabled = True
        Me.cboCidade.Items.AddRange(New Object() {"NORTE", "SUL", "LESTE", "OESTE"})
        Me.cboCidade.Location = New System.Drawing.Point(96, 85)
        Me.cboCidade.Name = "cboCidade"
        Me.cboCidade.Size = New System.Drawing.Size(435, 21)
        Me.cboCidade.TabIndex = 1
        '
        'cboSistema
        '
        Me.cboSistema.Enabled = False
        Me.cboSistema.FormattingEnabled = True
        Me.cboSistema.Items.AddRange(New Object() {"NORTE", "SUL", "LESTE", "OESTE"})
        Me.cboSistema.Location = New System.Drawing.Point(96, 61)
        Me.cboSistema.Name = "cboSistema"
        Me.cboSistema.Size = New System.Drawing.Size(435, 21)
        Me.cboSistema.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(5, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 13)
        Me.Label7.TabIndex = 133
        Me.Label7.Text = "Sistema:"
        '
        'lblCalc
        '
        Me.lblCalc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCalc.BackColor = System.Drawing.Color.LightCoral
        Me.lblCalc.ForeColor = System.Drawing.Color.White
        Me.lblCalc.Location = New System.Drawing.Point(11, 495)
        Me.lblCalc.Name = "lblCalc"
        Me.lblCalc.Size = New System.Drawing.Size(520, 18)
        Me.lblCalc.TabIndex = 195
        Me.lblCalc.Text = "A potência instalada ainda não foi calculada. Verifique por favor!!!"
        Me.lblCalc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCalc.Visible = False
        '
        'frm_FotoV_Radiacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(543, 547)
        Me.Controls.Add(Me.lblCalc)
        Me.Controls.Add(Me.cboSistema)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cboCidade)
        Me.Controls.Add(Me.txtNUM_ANGSOL)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtNUM_EFICIENCIA)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnGerar)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.gridConsumo)
        Me.Controls.Add(Me.txtNUM_BIDEAL)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboDES_ORIENT)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frm_FotoV_Radiacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cálculo da potência gerada"
        CType(Me.gridConsumo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboDES_ORIENT As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtNUM_BIDEAL As System.Windows.Forms.TextBox
    Friend WithEvents gridConsumo As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnGerar As System.Windows.Forms.Button
    Friend WithEvents txtNUM_EFICIENCIA As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_ANGSOL As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboCidade As System.Windows.Forms.ComboBox
    Friend WithEvents cboSistema As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblCalc As System.Windows.Forms.Label
End Class
