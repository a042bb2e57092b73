<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FotoV_Resultado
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

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNUM_KWP = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtNUM_VALOR = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtNUM_POTSEL = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtNUM_ENERGIAPRODANO = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtNUM_POTSISTKWP = New System.Windows.Forms.TextBox()
        Me.lblPrint = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtNUM_POTPAINEL = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtNUM_PUS = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtNUM_CONSUMOANO = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtNUM_CONSUMOMES = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboDES_ORIENT = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtNUM_INCLIDEAL = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtNUM_SUPPLANO = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNUM_SUPINCLINADA = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btReport = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblSistema = New System.Windows.Forms.Label()
        Me.lblCidade = New System.Windows.Forms.Label()
        Me.TXTNUM_PAINEL = New System.Windows.Forms.TextBox()
        Me.txtNUM_VALORKWH = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.tabEcon = New System.Windows.Forms.TabControl()
        Me.tabEconomico = New System.Windows.Forms.TabPage()
        Me.lblNotCalc = New System.Windows.Forms.Label()
        Me.txtNUM_TOTALECON = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GridConsumo = New System.Windows.Forms.DataGridView()
        Me.GridEconomia = New System.Windows.Forms.DataGridView()
        Me.tabEconomicoM = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GridEconomiaAno = New System.Windows.Forms.DataGridView()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.lblCliente = New System.Windows.Forms.Label()
        Me.lblMedia = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnDraw = New System.Windows.Forms.Button()
        Me.pnlMemorial = New System.Windows.Forms.Panel()
        Me.btnSaveInfo = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtComplemento = New System.Windows.Forms.RichTextBox()
        Me.btnCloseMem = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.tabEcon.SuspendLayout()
        Me.tabEconomico.SuspendLayout()
        CType(Me.GridConsumo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridEconomia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEconomicoM.SuspendLayout()
        CType(Me.GridEconomiaAno, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMemorial.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 13)
        Me.Label8.TabIndex = 186
        Me.Label8.Text = "RESULTADOS:"
        '
        'txtNUM_KWP
        '
        Me.txtNUM_KWP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtNUM_KWP.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtNUM_KWP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNUM_KWP.Location = New System.Drawing.Point(532, 240)
        Me.txtNUM_KWP.Multiline = True
        Me.txtNUM_KWP.Name = "txtNUM_KWP"
        Me.txtNUM_KWP.ReadOnly = True
        Me.txtNUM_KWP.Size = New System.Drawing.Size(178, 28)
        Me.txtNUM_KWP.TabIndex = 16
        '
        'Label28
        '
        Me.Label28.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(528, 215)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(183, 24)
        Me.Label28.TabIndex = 184
        Me.Label28.Text = "R$/kWp:"
        '
        'txtNUM_VALOR
        '
        Me.txtNUM_VALOR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtNUM_VALOR.BackColor = System.Drawing.Color.White
        Me.txtNUM_VALOR.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtNUM_VALOR.Location = New System.Drawing.Point(532, 304)
        Me.txtNUM_VALOR.Name = "txtNUM_VALOR"
        Me.txtNUM_VALOR.ReadOnly = True
        Me.txtNUM_VALOR.Size = New System.Drawing.Size(178, 29)
        Me.txtNUM_VALOR.TabIndex = 17
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label27.Location = New System.Drawing.Point(529, 278)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(182, 21)
        Me.Label27.TabIndex = 182
        Me.Label27.Text = "Valor R$ (mil):"
        '
        'txtNUM_POTSEL
        '
        Me.txtNUM_POTSEL.Location = New System.Drawing.Point(830, 26)
        Me.txtNUM_POTSEL.Name = "txtNUM_POTSEL"
        Me.txtNUM_POTSEL.Size = New System.Drawing.Size(100, 22)
        Me.txtNUM_POTSEL.TabIndex = 181
        Me.txtNUM_POTSEL.Visible = False
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(7, 20)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(199, 18)
        Me.Label26.TabIndex = 180
        Me.Label26.Text = "Cliente:"
        '
        'txtNUM_ENERGIAPRODANO
        '
        Me.txtNUM_ENERGIAPRODANO.Location = New System.Drawing.Point(651, 184)
        Me.txtNUM_ENERGIAPRODANO.Name = "txtNUM_ENERGIAPRODANO"
        Me.txtNUM_ENERGIAPRODANO.Size = New System.Drawing.Size(88, 22)
        Me.txtNUM_ENERGIAPRODANO.TabIndex = 9
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(403, 185)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(199, 18)
        Me.Label25.TabIndex = 178
        Me.Label25.Text = "Energia produzida kWh/ano:"
        '
        'txtNUM_POTSISTKWP
        '
        Me.txtNUM_POTSISTKWP.BackColor = System.Drawing.Color.White
        Me.txtNUM_POTSISTKWP.Location = New System.Drawing.Point(241, 108)
        Me.txtNUM_POTSISTKWP.Name = "txtNUM_POTSISTKWP"
        Me.txtNUM_POTSISTKWP.ReadOnly = True
        Me.txtNUM_POTSISTKWP.Size = New System.Drawing.Size(88, 22)
        Me.txtNUM_POTSISTKWP.TabIndex = 0
        '
        'lblPrint
        '
        Me.lblPrint.BackColor = System.Drawing.Color.IndianRed
        Me.lblPrint.ForeColor = System.Drawing.Color.White
        Me.lblPrint.Location = New System.Drawing.Point(540, 5)
        Me.lblPrint.Name = "lblPrint"
        Me.lblPrint.Size = New System.Drawing.Size(199, 18)
        Me.lblPrint.TabIndex = 176
        Me.lblPrint.Text = "Visualizando memorial..."
        Me.lblPrint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPrint.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(374, 236)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(22, 23)
        Me.Button2.TabIndex = 175
        Me.Button2.Text = "?"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'txtNUM_POTPAINEL
        '
        Me.txtNUM_POTPAINEL.BackColor = System.Drawing.Color.White
        Me.txtNUM_POTPAINEL.Location = New System.Drawing.Point(651, 210)
        Me.txtNUM_POTPAINEL.Name = "txtNUM_POTPAINEL"
        Me.txtNUM_POTPAINEL.ReadOnly = True
        Me.txtNUM_POTPAINEL.Size = New System.Drawing.Size(88, 22)
        Me.txtNUM_POTPAINEL.TabIndex = 10
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(403, 213)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(199, 18)
        Me.Label23.TabIndex = 173
        Me.Label23.Text = "Potência do painel:"
        '
        'txtNUM_PUS
        '
        Me.txtNUM_PUS.Location = New System.Drawing.Point(651, 41)
        Me.txtNUM_PUS.Name = "txtNUM_PUS"
        Me.txtNUM_PUS.Size = New System.Drawing.Size(88, 22)
        Me.txtNUM_PUS.TabIndex = 172
        Me.txtNUM_PUS.Visible = False
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(442, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(230, 17)
        Me.Label22.TabIndex = 171
        Me.Label22.Text = "PUS (Potência sistema kWp):"
        Me.Label22.Visible = False
        '
        'txtNUM_CONSUMOANO
        '
        Me.txtNUM_CONSUMOANO.Location = New System.Drawing.Point(651, 158)
        Me.txtNUM_CONSUMOANO.Name = "txtNUM_CONSUMOANO"
        Me.txtNUM_CONSUMOANO.Size = New System.Drawing.Size(88, 22)
        Me.txtNUM_CONSUMOANO.TabIndex = 8
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(403, 159)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(199, 14)
        Me.Label21.TabIndex = 169
        Me.Label21.Text = "Consumo (kWh/ano):"
        '
        'txtNUM_CONSUMOMES
        '
        Me.txtNUM_CONSUMOMES.Location = New System.Drawing.Point(651, 132)
        Me.txtNUM_CONSUMOMES.Name = "txtNUM_CONSUMOMES"
        Me.txtNUM_CONSUMOMES.Size = New System.Drawing.Size(88, 22)
        Me.txtNUM_CONSUMOMES.TabIndex = 7
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(403, 134)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(199, 18)
        Me.Label20.TabIndex = 167
        Me.Label20.Text = "Consumo Médio ( KWh / mês ):"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(403, 86)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(154, 13)
        Me.Label19.TabIndex = 166
        Me.Label19.Text = "Parâmetros para os cálculos:"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(332, 236)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 18)
        Me.Label14.TabIndex = 165
        Me.Label14.Text = "graus"
        '
        'cboDES_ORIENT
        '
        Me.cboDES_ORIENT.FormattingEnabled = True
        Me.cboDES_ORIENT.Items.AddRange(New Object() {"NORTE", "SUL", "LESTE", "OESTE"})
        Me.cboDES_ORIENT.Location = New System.Drawing.Point(241, 210)
        Me.cboDES_ORIENT.Name = "cboDES_ORIENT"
        Me.cboDES_ORIENT.Size = New System.Drawing.Size(88, 21)
        Me.cboDES_ORIENT.TabIndex = 4
        Me.cboDES_ORIENT.Text = "NORTE"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(7, 86)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(270, 13)
        Me.Label13.TabIndex = 163
        Me.Label13.Text = "Dados complementares e resultados após cálculos:"
        '
        'txtNUM_INCLIDEAL
        '
        Me.txtNUM_INCLIDEAL.BackColor = System.Drawing.Color.White
        Me.txtNUM_INCLIDEAL.Location = New System.Drawing.Point(241, 235)
        Me.txtNUM_INCLIDEAL.Name = "txtNUM_INCLIDEAL"
        Me.txtNUM_INCLIDEAL.ReadOnly = True
        Me.txtNUM_INCLIDEAL.Size = New System.Drawing.Size(88, 22)
        Me.txtNUM_INCLIDEAL.TabIndex = 162
        Me.txtNUM_INCLIDEAL.Text = "5"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(7, 236)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 18)
        Me.Label11.TabIndex = 161
        Me.Label11.Text = "Inclinação ideal:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 211)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(95, 13)
        Me.Label12.TabIndex = 160
        Me.Label12.Text = "Orientação ideal:"
        '
        'txtNUM_SUPPLANO
        '
        Me.txtNUM_SUPPLANO.BackColor = System.Drawing.Color.White
        Me.txtNUM_SUPPLANO.Location = New System.Drawing.Point(241, 185)
        Me.txtNUM_SUPPLANO.Name = "txtNUM_SUPPLANO"
        Me.txtNUM_SUPPLANO.ReadOnly = True
        Me.txtNUM_SUPPLANO.Size = New System.Drawing.Size(88, 22)
        Me.txtNUM_SUPPLANO.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(7, 185)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(242, 18)
        Me.Label7.TabIndex = 158
        Me.Label7.Text = "Superfície necessária se teto plano(m2):"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 162)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(230, 13)
        Me.Label10.TabIndex = 157
        Me.Label10.Text = "Superfície necessária se teto inclinado (m2):"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(7, 135)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(123, 18)
        Me.Label9.TabIndex = 155
        Me.Label9.Text = "Quantitade de placas:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(332, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 18)
        Me.Label5.TabIndex = 154
        Me.Label5.Text = "(Kwp)"
        '
        'txtNUM_SUPINCLINADA
        '
        Me.txtNUM_SUPINCLINADA.BackColor = System.Drawing.Color.White
        Me.txtNUM_SUPINCLINADA.Location = New System.Drawing.Point(241, 159)
        Me.txtNUM_SUPINCLINADA.Name = "txtNUM_SUPINCLINADA"
        Me.txtNUM_SUPINCLINADA.ReadOnly = True
        Me.txtNUM_SUPINCLINADA.Size = New System.Drawing.Size(88, 22)
        Me.txtNUM_SUPINCLINADA.TabIndex = 2
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(830, 1)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 22)
        Me.TextBox1.TabIndex = 152
        Me.TextBox1.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(7, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 18)
        Me.Label2.TabIndex = 151
        Me.Label2.Text = "Potência instalada:"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(664, 641)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 23
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btReport
        '
        Me.btReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btReport.Location = New System.Drawing.Point(544, 641)
        Me.btReport.Name = "btReport"
        Me.btReport.Size = New System.Drawing.Size(114, 23)
        Me.btReport.TabIndex = 22
        Me.btReport.Text = "&Memorial"
        Me.btReport.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 18)
        Me.Label1.TabIndex = 189
        Me.Label1.Text = "Descrição do sistema:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(7, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 18)
        Me.Label3.TabIndex = 190
        Me.Label3.Text = "Local:"
        '
        'lblSistema
        '
        Me.lblSistema.ForeColor = System.Drawing.Color.Navy
        Me.lblSistema.Location = New System.Drawing.Point(129, 41)
        Me.lblSistema.Name = "lblSistema"
        Me.lblSistema.Size = New System.Drawing.Size(522, 18)
        Me.lblSistema.TabIndex = 191
        Me.lblSistema.Text = "-"
        '
        'lblCidade
        '
        Me.lblCidade.ForeColor = System.Drawing.Color.Navy
        Me.lblCidade.Location = New System.Drawing.Point(129, 63)
        Me.lblCidade.Name = "lblCidade"
        Me.lblCidade.Size = New System.Drawing.Size(148, 18)
        Me.lblCidade.TabIndex = 192
        Me.lblCidade.Text = "-"
        '
        'TXTNUM_PAINEL
        '
        Me.TXTNUM_PAINEL.BackColor = System.Drawing.Color.White
        Me.TXTNUM_PAINEL.Location = New System.Drawing.Point(241, 133)
        Me.TXTNUM_PAINEL.Name = "TXTNUM_PAINEL"
        Me.TXTNUM_PAINEL.ReadOnly = True
        Me.TXTNUM_PAINEL.Size = New System.Drawing.Size(88, 22)
        Me.TXTNUM_PAINEL.TabIndex = 1
        '
        'txtNUM_VALORKWH
        '
        Me.txtNUM_VALORKWH.Location = New System.Drawing.Point(651, 106)
        Me.txtNUM_VALORKWH.Name = "txtNUM_VALORKWH"
        Me.txtNUM_VALORKWH.Size = New System.Drawing.Size(88, 22)
        Me.txtNUM_VALORKWH.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(403, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(199, 18)
        Me.Label6.TabIndex = 195
        Me.Label6.Text = "Valor do Kwh:"
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(9, 641)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(183, 23)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "&Clique aqui para visualizar..."
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(311, 641)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(107, 23)
        Me.btnSave.TabIndex = 20
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'tabEcon
        '
        Me.tabEcon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabEcon.Controls.Add(Me.tabEconomico)
        Me.tabEcon.Controls.Add(Me.tabEconomicoM)
        Me.tabEcon.Location = New System.Drawing.Point(10, 265)
        Me.tabEcon.Name = "tabEcon"
        Me.tabEcon.SelectedIndex = 0
        Me.tabEcon.Size = New System.Drawing.Size(729, 369)
        Me.tabEcon.TabIndex = 12
        '
        'tabEconomico
        '
        Me.tabEconomico.Controls.Add(Me.lblNotCalc)
        Me.tabEconomico.Controls.Add(Me.txtNUM_TOTALECON)
        Me.tabEconomico.Controls.Add(Me.Label18)
        Me.tabEconomico.Controls.Add(Me.txtNUM_KWP)
        Me.tabEconomico.Controls.Add(Me.txtNUM_VALOR)
        Me.tabEconomico.Controls.Add(Me.Label17)
        Me.tabEconomico.Controls.Add(Me.Label16)
        Me.tabEconomico.Controls.Add(Me.GridConsumo)
        Me.tabEconomico.Controls.Add(Me.GridEconomia)
        Me.tabEconomico.Controls.Add(Me.Label27)
        Me.tabEconomico.Controls.Add(Me.Label28)
        Me.tabEconomico.Location = New System.Drawing.Point(4, 22)
        Me.tabEconomico.Name = "tabEconomico"
        Me.tabEconomico.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEconomico.Size = New System.Drawing.Size(721, 343)
        Me.tabEconomico.TabIndex = 0
        Me.tabEconomico.Text = "Informações econômicas"
        Me.tabEconomico.UseVisualStyleBackColor = True
        '
        'lblNotCalc
        '
        Me.lblNotCalc.BackColor = System.Drawing.Color.IndianRed
        Me.lblNotCalc.ForeColor = System.Drawing.Color.White
        Me.lblNotCalc.Location = New System.Drawing.Point(9, 162)
        Me.lblNotCalc.Name = "lblNotCalc"
        Me.lblNotCalc.Size = New System.Drawing.Size(512, 18)
        Me.lblNotCalc.TabIndex = 207
        Me.lblNotCalc.Text = "As informações sobre geração e consumo não foram cadastradas!"
        Me.lblNotCalc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNotCalc.Visible = False
        '
        'txtNUM_TOTALECON
        '
        Me.txtNUM_TOTALECON.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtNUM_TOTALECON.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.txtNUM_TOTALECON.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtNUM_TOTALECON.Location = New System.Drawing.Point(532, 23)
        Me.txtNUM_TOTALECON.Name = "txtNUM_TOTALECON"
        Me.txtNUM_TOTALECON.ReadOnly = True
        Me.txtNUM_TOTALECON.Size = New System.Drawing.Size(178, 29)
        Me.txtNUM_TOTALECON.TabIndex = 15
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.Location = New System.Drawing.Point(529, 5)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(182, 18)
        Me.Label18.TabIndex = 205
        Me.Label18.Text = "Total economia no intervalo (R$):"
        '
        'Label17
        '
        Me.Label17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(321, 5)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(129, 14)
        Me.Label17.TabIndex = 204
        Me.Label17.Text = "Economia (R$) - Intervalo"
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(6, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(238, 14)
        Me.Label16.TabIndex = 203
        Me.Label16.Text = "Geração ( KWh / mês )"
        '
        'GridConsumo
        '
        Me.GridConsumo.AllowUserToAddRows = False
        Me.GridConsumo.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GridConsumo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.GridConsumo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GridConsumo.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.GridConsumo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridConsumo.Location = New System.Drawing.Point(12, 23)
        Me.GridConsumo.Name = "GridConsumo"
        Me.GridConsumo.ReadOnly = True
        Me.GridConsumo.Size = New System.Drawing.Size(303, 312)
        Me.GridConsumo.TabIndex = 13
        '
        'GridEconomia
        '
        Me.GridEconomia.AllowUserToAddRows = False
        Me.GridEconomia.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.GridEconomia.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.GridEconomia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GridEconomia.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.GridEconomia.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridEconomia.Location = New System.Drawing.Point(321, 23)
        Me.GridEconomia.Name = "GridEconomia"
        Me.GridEconomia.ReadOnly = True
        Me.GridEconomia.Size = New System.Drawing.Size(200, 312)
        Me.GridEconomia.TabIndex = 14
        '
        'tabEconomicoM
        '
        Me.tabEconomicoM.Controls.Add(Me.Label4)
        Me.tabEconomicoM.Controls.Add(Me.GridEconomiaAno)
        Me.tabEconomicoM.Location = New System.Drawing.Point(4, 22)
        Me.tabEconomicoM.Name = "tabEconomicoM"
        Me.tabEconomicoM.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEconomicoM.Size = New System.Drawing.Size(721, 343)
        Me.tabEconomicoM.TabIndex = 1
        Me.tabEconomicoM.Text = "Informações complementares"
        Me.tabEconomicoM.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Khaki
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(6, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(709, 18)
        Me.Label4.TabIndex = 202
        Me.Label4.Text = "Valores da economia / investimentos..."
        '
        'GridEconomiaAno
        '
        Me.GridEconomiaAno.AllowUserToAddRows = False
        Me.GridEconomiaAno.AllowUserToDeleteRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Khaki
        Me.GridEconomiaAno.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.GridEconomiaAno.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GridEconomiaAno.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.GridEconomiaAno.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridEconomiaAno.Location = New System.Drawing.Point(6, 27)
        Me.GridEconomiaAno.Name = "GridEconomiaAno"
        Me.GridEconomiaAno.ReadOnly = True
        Me.GridEconomiaAno.Size = New System.Drawing.Size(709, 310)
        Me.GridEconomiaAno.TabIndex = 201
        '
        'btnCalculate
        '
        Me.btnCalculate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCalculate.Location = New System.Drawing.Point(198, 641)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(107, 23)
        Me.btnCalculate.TabIndex = 19
        Me.btnCalculate.Text = "&Calcular"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'lblCliente
        '
        Me.lblCliente.ForeColor = System.Drawing.Color.Navy
        Me.lblCliente.Location = New System.Drawing.Point(129, 20)
        Me.lblCliente.Name = "lblCliente"
        Me.lblCliente.Size = New System.Drawing.Size(647, 18)
        Me.lblCliente.TabIndex = 202
        Me.lblCliente.Text = "-"
        '
        'lblMedia
        '
        Me.lblMedia.ForeColor = System.Drawing.Color.Navy
        Me.lblMedia.Location = New System.Drawing.Point(413, 63)
        Me.lblMedia.Name = "lblMedia"
        Me.lblMedia.Size = New System.Drawing.Size(223, 18)
        Me.lblMedia.TabIndex = 204
        Me.lblMedia.Text = "-"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(283, 63)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(123, 18)
        Me.Label24.TabIndex = 203
        Me.Label24.Text = "Média de horas solar:"
        '
        'btnDraw
        '
        Me.btnDraw.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDraw.Location = New System.Drawing.Point(424, 641)
        Me.btnDraw.Name = "btnDraw"
        Me.btnDraw.Size = New System.Drawing.Size(114, 23)
        Me.btnDraw.TabIndex = 21
        Me.btnDraw.Text = "&Desenhar"
        Me.btnDraw.UseVisualStyleBackColor = True
        '
        'pnlMemorial
        '
        Me.pnlMemorial.BackColor = System.Drawing.Color.White
        Me.pnlMemorial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMemorial.Controls.Add(Me.btnSaveInfo)
        Me.pnlMemorial.Controls.Add(Me.PictureBox1)
        Me.pnlMemorial.Controls.Add(Me.txtComplemento)
        Me.pnlMemorial.Controls.Add(Me.btnCloseMem)
        Me.pnlMemorial.Controls.Add(Me.btnPrint)
        Me.pnlMemorial.Controls.Add(Me.Label29)
        Me.pnlMemorial.Controls.Add(Me.Label15)
        Me.pnlMemorial.Location = New System.Drawing.Point(9, 84)
        Me.pnlMemorial.Name = "pnlMemorial"
        Me.pnlMemorial.Size = New System.Drawing.Size(672, 552)
        Me.pnlMemorial.TabIndex = 206
        Me.pnlMemorial.Visible = False
        '
        'btnSaveInfo
        '
        Me.btnSaveInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveInfo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSaveInfo.Location = New System.Drawing.Point(32, 516)
        Me.btnSaveInfo.Name = "btnSaveInfo"
        Me.btnSaveInfo.Size = New System.Drawing.Size(178, 26)
        Me.btnSaveInfo.TabIndex = 25
        Me.btnSaveInfo.Text = "&Salvar info. Adicionais"
        Me.btnSaveInfo.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.print32x32
        Me.PictureBox1.Location = New System.Drawing.Point(9, 23)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 192
        Me.PictureBox1.TabStop = False
        '
        'txtComplemento
        '
        Me.txtComplemento.Location = New System.Drawing.Point(10, 64)
        Me.txtComplemento.Name = "txtComplemento"
        Me.txtComplemento.Size = New System.Drawing.Size(652, 446)
        Me.txtComplemento.TabIndex = 24
        Me.txtComplemento.Text = ""
        '
        'btnCloseMem
        '
        Me.btnCloseMem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCloseMem.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCloseMem.Location = New System.Drawing.Point(564, 516)
        Me.btnCloseMem.Name = "btnCloseMem"
        Me.btnCloseMem.Size = New System.Drawing.Size(98, 25)
        Me.btnCloseMem.TabIndex = 27
        Me.btnCloseMem.Text = "&Fechar"
        Me.btnCloseMem.UseVisualStyleBackColor = False
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.btnPrint.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.White
        Me.btnPrint.Location = New System.Drawing.Point(427, 516)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(131, 25)
        Me.btnPrint.TabIndex = 26
        Me.btnPrint.Text = "&Imprimir"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(46, 23)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(610, 36)
        Me.Label29.TabIndex = 188
        Me.Label29.Text = "Informações adicionais a serem adicionadas na impressão do memorial. Este campo n" & _
            "ão é obrigatório. O responsável pelo projeto poderá adicionar informações complem" & _
            "entares no relatório..."
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(7, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(252, 13)
        Me.Label15.TabIndex = 187
        Me.Label15.Text = "Informações adicionais - Memorial fotovoltaico"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(651, 236)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(88, 22)
        Me.TextBox2.TabIndex = 11
        Me.TextBox2.Visible = False
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(403, 238)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(199, 18)
        Me.Label30.TabIndex = 207
        Me.Label30.Text = "Geração anual na região (Energia):"
        Me.Label30.Visible = False
        '
        'frm_FotoV_Resultado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 670)
        Me.Controls.Add(Me.pnlMemorial)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.txtNUM_PUS)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.btnDraw)
        Me.Controls.Add(Me.lblMedia)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.lblPrint)
        Me.Controls.Add(Me.lblCliente)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.tabEcon)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.txtNUM_VALORKWH)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TXTNUM_PAINEL)
        Me.Controls.Add(Me.lblCidade)
        Me.Controls.Add(Me.lblSistema)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btReport)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtNUM_POTSEL)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.txtNUM_ENERGIAPRODANO)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.txtNUM_POTSISTKWP)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtNUM_POTPAINEL)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.txtNUM_CONSUMOANO)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtNUM_CONSUMOMES)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cboDES_ORIENT)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtNUM_INCLIDEAL)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtNUM_SUPPLANO)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtNUM_SUPINCLINADA)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frm_FotoV_Resultado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Resultados - Sistema FotoVoltáico"
        Me.tabEcon.ResumeLayout(False)
        Me.tabEconomico.ResumeLayout(False)
        Me.tabEconomico.PerformLayout()
        CType(Me.GridConsumo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridEconomia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEconomicoM.ResumeLayout(False)
        CType(Me.GridEconomiaAno, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMemorial.ResumeLayout(False)
        Me.pnlMemorial.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_KWP As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_VALOR As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_POTSEL As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_ENERGIAPRODANO As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_POTSISTKWP As System.Windows.Forms.TextBox
    Friend WithEvents lblPrint As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtNUM_POTPAINEL As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_PUS As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_CONSUMOANO As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_CONSUMOMES As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboDES_ORIENT As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_INCLIDEAL As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_SUPPLANO As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_SUPINCLINADA As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btReport As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSistema As System.Windows.Forms.Label
    Friend WithEvents lblCidade As System.Windows.Forms.Label
    Friend WithEvents TXTNUM_PAINEL As System.Windows.Forms.TextBox
    Friend WithEvents txtNUM_VALORKWH As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents tabEcon As System.Windows.Forms.TabControl
    Friend WithEvents tabEconomico As System.Windows.Forms.TabPage
    Friend WithEvents tabEconomicoM As System.Windows.Forms.TabPage
    Friend WithEvents GridConsumo As System.Windows.Forms.DataGridView
    Friend WithEvents GridEconomia As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GridEconomiaAno As System.Windows.Forms.DataGridView
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_TOTALECON As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents lblCliente As System.Windows.Forms.Label
    Friend WithEvents lblMedia As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnDraw As System.Windows.Forms.Button
    Friend WithEvents lblNotCalc As System.Windows.Forms.Label
    Friend WithEvents pnlMemorial As System.Windows.Forms.Panel
    Friend WithEvents txtComplemento As System.Windows.Forms.RichTextBox
    Friend WithEvents btnCloseMem As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnSaveInfo As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
End Class
