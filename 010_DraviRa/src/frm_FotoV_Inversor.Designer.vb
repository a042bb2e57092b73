<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FotoV_Inversor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_FotoV_Inversor))
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LinkDratevio = New System.Windows.Forms.LinkLabel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtNUM_PLACASTRING = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtNUM_POTPAINEL = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNUM_FIELD1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNUM_TPLACA = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNUM_STRINGINV = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtNUM_INVERSOR = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.lblTotalPotString = New System.Windows.Forms.Label()
        Me.lblTensaoTotalString = New System.Windows.Forms.Label()
        Me.lblPotTotalInversor = New System.Windows.Forms.Label()
        Me.lblTotalGeral = New System.Windows.Forms.Label()
        Me.lblTotalCorrenteOperacao = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtNUM_FIELD2 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtTensaoProj = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtNUM_DISTSTRING = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtNUM_DISTINV = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboCOD_CABOSTRING = New System.Windows.Forms.ComboBox()
        Me.txtNUM_QTENSAOSTRING = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtNUM_QTENSAOINV = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cboCOD_CABOINV = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtNUM_SECAOSTRING = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtNUM_SECAOINV = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(662, 84)
        Me.Label15.TabIndex = 97
        Me.Label15.Text = resources.GetString("Label15.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(214, 13)
        Me.Label1.TabIndex = 96
        Me.Label1.Text = "Cálculos e informações sobre Inversores"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(7, 560)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(203, 16)
        Me.Label8.TabIndex = 161
        Me.Label8.Text = "Inversores"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkDratevio
        '
        Me.LinkDratevio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkDratevio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LinkDratevio.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LinkDratevio.ForeColor = System.Drawing.Color.White
        Me.LinkDratevio.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkDratevio.LinkColor = System.Drawing.Color.White
        Me.LinkDratevio.Location = New System.Drawing.Point(7, 544)
        Me.LinkDratevio.Name = "LinkDratevio"
        Me.LinkDratevio.Size = New System.Drawing.Size(204, 15)
        Me.LinkDratevio.TabIndex = 162
        Me.LinkDratevio.TabStop = True
        Me.LinkDratevio.Text = "Dratevio - Soluções em softwares..."
        Me.LinkDratevio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(565, 553)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 23)
        Me.btnClose.TabIndex = 15
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtNUM_PLACASTRING
        '
        Me.txtNUM_PLACASTRING.BackColor = System.Drawing.Color.White
        Me.txtNUM_PLACASTRING.Location = New System.Drawing.Point(220, 256)
        Me.txtNUM_PLACASTRING.Name = "txtNUM_PLACASTRING"
        Me.txtNUM_PLACASTRING.Size = New System.Drawing.Size(77, 22)
        Me.txtNUM_PLACASTRING.TabIndex = 2
        Me.txtNUM_PLACASTRING.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 258)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(199, 18)
        Me.Label17.TabIndex = 164
        Me.Label17.Text = "Quantidade de placas/string:"
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.DarkGray
        Me.Label21.Location = New System.Drawing.Point(7, 101)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(661, 15)
        Me.Label21.TabIndex = 176
        Me.Label21.Text = "___________________________________________________________"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(6, 117)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(99, 13)
        Me.Label29.TabIndex = 175
        Me.Label29.Text = "Informação Placa:"
        '
        'txtNUM_POTPAINEL
        '
        Me.txtNUM_POTPAINEL.BackColor = System.Drawing.SystemColors.Control
        Me.txtNUM_POTPAINEL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNUM_POTPAINEL.Location = New System.Drawing.Point(129, 144)
        Me.txtNUM_POTPAINEL.Name = "txtNUM_POTPAINEL"
        Me.txtNUM_POTPAINEL.Size = New System.Drawing.Size(78, 15)
        Me.txtNUM_POTPAINEL.TabIndex = 177
        Me.txtNUM_POTPAINEL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 143)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(199, 18)
        Me.Label2.TabIndex = 178
        Me.Label2.Text = "Potência da placa (W):"
        '
        'txtNUM_FIELD1
        '
        Me.txtNUM_FIELD1.BackColor = System.Drawing.SystemColors.Control
        Me.txtNUM_FIELD1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNUM_FIELD1.Location = New System.Drawing.Point(422, 144)
        Me.txtNUM_FIELD1.Name = "txtNUM_FIELD1"
        Me.txtNUM_FIELD1.Size = New System.Drawing.Size(42, 15)
        Me.txtNUM_FIELD1.TabIndex = 179
        Me.txtNUM_FIELD1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(313, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 18)
        Me.Label3.TabIndex = 180
        Me.Label3.Text = "Corrente operação:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(465, 143)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 18)
        Me.Label4.TabIndex = 181
        Me.Label4.Text = "(A)"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(148, 169)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 18)
        Me.Label5.TabIndex = 184
        Me.Label5.Text = "(V)"
        '
        'txtNUM_TPLACA
        '
        Me.txtNUM_TPLACA.BackColor = System.Drawing.SystemColors.Control
        Me.txtNUM_TPLACA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNUM_TPLACA.Location = New System.Drawing.Point(99, 171)
        Me.txtNUM_TPLACA.Name = "txtNUM_TPLACA"
        Me.txtNUM_TPLACA.Size = New System.Drawing.Size(49, 15)
        Me.txtNUM_TPLACA.TabIndex = 182
        Me.txtNUM_TPLACA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 169)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 18)
        Me.Label6.TabIndex = 183
        Me.Label6.Text = "Tensão da placa:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 320)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(114, 13)
        Me.Label7.TabIndex = 185
        Me.Label7.Text = "Informação Inversor:"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(313, 260)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(199, 18)
        Me.Label9.TabIndex = 186
        Me.Label9.Text = "Potência total por string (W):"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 451)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(199, 18)
        Me.Label10.TabIndex = 187
        Me.Label10.Text = "Tensão total: por string:"
        '
        'txtNUM_STRINGINV
        '
        Me.txtNUM_STRINGINV.BackColor = System.Drawing.Color.White
        Me.txtNUM_STRINGINV.Location = New System.Drawing.Point(220, 370)
        Me.txtNUM_STRINGINV.Name = "txtNUM_STRINGINV"
        Me.txtNUM_STRINGINV.Size = New System.Drawing.Size(77, 22)
        Me.txtNUM_STRINGINV.TabIndex = 7
        Me.txtNUM_STRINGINV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 372)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(199, 18)
        Me.Label11.TabIndex = 189
        Me.Label11.Text = "Quantidade de string/inversor:"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 476)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(199, 18)
        Me.Label12.TabIndex = 190
        Me.Label12.Text = "Potência total inversor (W):"
        '
        'txtNUM_INVERSOR
        '
        Me.txtNUM_INVERSOR.BackColor = System.Drawing.Color.White
        Me.txtNUM_INVERSOR.Location = New System.Drawing.Point(220, 396)
        Me.txtNUM_INVERSOR.Name = "txtNUM_INVERSOR"
        Me.txtNUM_INVERSOR.Size = New System.Drawing.Size(77, 22)
        Me.txtNUM_INVERSOR.TabIndex = 8
        Me.txtNUM_INVERSOR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(6, 399)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(199, 18)
        Me.Label13.TabIndex = 192
        Me.Label13.Text = "Quantidade de inversor(es):"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(387, 500)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(152, 30)
        Me.Label14.TabIndex = 193
        Me.Label14.Text = "Potência total GERAL (W):" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "De todos os Inversores" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(459, 553)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 23)
        Me.btnSave.TabIndex = 14
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(321, 553)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(132, 23)
        Me.btnNew.TabIndex = 13
        Me.btnNew.Text = "&Limpar campos"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'lblTotalPotString
        '
        Me.lblTotalPotString.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPotString.Location = New System.Drawing.Point(485, 260)
        Me.lblTotalPotString.Name = "lblTotalPotString"
        Me.lblTotalPotString.Size = New System.Drawing.Size(135, 18)
        Me.lblTotalPotString.TabIndex = 196
        Me.lblTotalPotString.Text = "--"
        '
        'lblTensaoTotalString
        '
        Me.lblTensaoTotalString.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTensaoTotalString.Location = New System.Drawing.Point(222, 452)
        Me.lblTensaoTotalString.Name = "lblTensaoTotalString"
        Me.lblTensaoTotalString.Size = New System.Drawing.Size(135, 18)
        Me.lblTensaoTotalString.TabIndex = 197
        Me.lblTensaoTotalString.Text = "--"
        '
        'lblPotTotalInversor
        '
        Me.lblPotTotalInversor.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPotTotalInversor.Location = New System.Drawing.Point(222, 475)
        Me.lblPotTotalInversor.Name = "lblPotTotalInversor"
        Me.lblPotTotalInversor.Size = New System.Drawing.Size(135, 18)
        Me.lblPotTotalInversor.TabIndex = 198
        Me.lblPotTotalInversor.Text = "--"
        '
        'lblTotalGeral
        '
        Me.lblTotalGeral.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalGeral.Location = New System.Drawing.Point(534, 499)
        Me.lblTotalGeral.Name = "lblTotalGeral"
        Me.lblTotalGeral.Size = New System.Drawing.Size(131, 31)
        Me.lblTotalGeral.TabIndex = 199
        Me.lblTotalGeral.Text = "--"
        '
        'lblTotalCorrenteOperacao
        '
        Me.lblTotalCorrenteOperacao.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCorrenteOperacao.Location = New System.Drawing.Point(222, 499)
        Me.lblTotalCorrenteOperacao.Name = "lblTotalCorrenteOperacao"
        Me.lblTotalCorrenteOperacao.Size = New System.Drawing.Size(135, 18)
        Me.lblTotalCorrenteOperacao.TabIndex = 201
        Me.lblTotalCorrenteOperacao.Text = "--"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(6, 499)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(199, 29)
        Me.Label18.TabIndex = 200
        Me.Label18.Text = "Total corrente operação:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Por inversor)"
        '
        'txtNUM_FIELD2
        '
        Me.txtNUM_FIELD2.Location = New System.Drawing.Point(220, 422)
        Me.txtNUM_FIELD2.Name = "txtNUM_FIELD2"
        Me.txtNUM_FIELD2.Size = New System.Drawing.Size(77, 22)
        Me.txtNUM_FIELD2.TabIndex = 9
        Me.txtNUM_FIELD2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(6, 425)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(199, 18)
        Me.Label16.TabIndex = 203
        Me.Label16.Text = "Fator de potência do inversor:"
        '
        'txtTensaoProj
        '
        Me.txtTensaoProj.Location = New System.Drawing.Point(591, 368)
        Me.txtTensaoProj.Name = "txtTensaoProj"
        Me.txtTensaoProj.Size = New System.Drawing.Size(77, 22)
        Me.txtTensaoProj.TabIndex = 10
        Me.txtTensaoProj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(313, 370)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(199, 18)
        Me.Label19.TabIndex = 205
        Me.Label19.Text = "Tensão saida no inversor:"
        '
        'txtNUM_DISTSTRING
        '
        Me.txtNUM_DISTSTRING.Location = New System.Drawing.Point(220, 282)
        Me.txtNUM_DISTSTRING.Name = "txtNUM_DISTSTRING"
        Me.txtNUM_DISTSTRING.Size = New System.Drawing.Size(77, 22)
        Me.txtNUM_DISTSTRING.TabIndex = 4
        Me.txtNUM_DISTSTRING.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(7, 282)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(199, 18)
        Me.Label20.TabIndex = 207
        Me.Label20.Text = "Distância String/Inversor (m):"
        '
        'txtNUM_DISTINV
        '
        Me.txtNUM_DISTINV.Location = New System.Drawing.Point(591, 394)
        Me.txtNUM_DISTINV.Name = "txtNUM_DISTINV"
        Me.txtNUM_DISTINV.Size = New System.Drawing.Size(77, 22)
        Me.txtNUM_DISTINV.TabIndex = 11
        Me.txtNUM_DISTINV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(313, 396)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(209, 18)
        Me.Label22.TabIndex = 209
        Me.Label22.Text = "Distância Inversor/Quadro energia (m):"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 204)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(103, 13)
        Me.Label23.TabIndex = 210
        Me.Label23.Text = "Informação String:"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(7, 230)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(199, 18)
        Me.Label24.TabIndex = 211
        Me.Label24.Text = "Cabo (fiação) - String:"
        '
        'cboCOD_CABOSTRING
        '
        Me.cboCOD_CABOSTRING.FormattingEnabled = True
        Me.cboCOD_CABOSTRING.Location = New System.Drawing.Point(220, 231)
        Me.cboCOD_CABOSTRING.Name = "cboCOD_CABOSTRING"
        Me.cboCOD_CABOSTRING.Size = New System.Drawing.Size(309, 21)
        Me.cboCOD_CABOSTRING.TabIndex = 0
        '
        'txtNUM_QTENSAOSTRING
        '
        Me.txtNUM_QTENSAOSTRING.Location = New System.Drawing.Point(590, 282)
        Me.txtNUM_QTENSAOSTRING.Name = "txtNUM_QTENSAOSTRING"
        Me.txtNUM_QTENSAOSTRING.Size = New System.Drawing.Size(77, 22)
        Me.txtNUM_QTENSAOSTRING.TabIndex = 3
        Me.txtNUM_QTENSAOSTRING.Text = "0"
        Me.txtNUM_QTENSAOSTRING.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNUM_QTENSAOSTRING.Visible = False
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(313, 282)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(199, 18)
        Me.Label25.TabIndex = 214
        Me.Label25.Text = "Queda tensão - String (%):"
        Me.Label25.Visible = False
        '
        'txtNUM_QTENSAOINV
        '
        Me.txtNUM_QTENSAOINV.Location = New System.Drawing.Point(591, 420)
        Me.txtNUM_QTENSAOINV.Name = "txtNUM_QTENSAOINV"
        Me.txtNUM_QTENSAOINV.Size = New System.Drawing.Size(77, 22)
        Me.txtNUM_QTENSAOINV.TabIndex = 12
        Me.txtNUM_QTENSAOINV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtNUM_QTENSAOINV.Visible = False
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(313, 421)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(199, 18)
        Me.Label26.TabIndex = 216
        Me.Label26.Text = "Queda tensão - Quadro/Inversor (%):"
        Me.Label26.Visible = False
        '
        'cboCOD_CABOINV
        '
        Me.cboCOD_CABOINV.FormattingEnabled = True
        Me.cboCOD_CABOINV.Location = New System.Drawing.Point(220, 344)
        Me.cboCOD_CABOINV.Name = "cboCOD_CABOINV"
        Me.cboCOD_CABOINV.Size = New System.Drawing.Size(309, 21)
        Me.cboCOD_CABOINV.TabIndex = 5
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(6, 345)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(199, 18)
        Me.Label27.TabIndex = 217
        Me.Label27.Text = "Cabo (fiação) - Quadro/Inversor:"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.AliceBlue
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(275, 169)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(32, 15)
        Me.TextBox1.TabIndex = 218
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Visible = False
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(313, 169)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(199, 18)
        Me.Label28.TabIndex = 219
        Me.Label28.Text = "Campos a serem informados"
        Me.Label28.Visible = False
        '
        'txtNUM_SECAOSTRING
        '
        Me.txtNUM_SECAOSTRING.BackColor = System.Drawing.Color.White
        Me.txtNUM_SECAOSTRING.Location = New System.Drawing.Point(591, 230)
        Me.txtNUM_SECAOSTRING.Name = "txtNUM_SECAOSTRING"
        Me.txtNUM_SECAOSTRING.Size = New System.Drawing.Size(77, 22)
        Me.txtNUM_SECAOSTRING.TabIndex = 1
        Me.txtNUM_SECAOSTRING.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(538, 232)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(49, 18)
        Me.Label30.TabIndex = 221
        Me.Label30.Text = "Seção:"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(538, 344)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(49, 18)
        Me.Label31.TabIndex = 223
        Me.Label31.Text = "Seção:"
        '
        'txtNUM_SECAOINV
        '
        Me.txtNUM_SECAOINV.BackColor = System.Drawing.Color.White
        Me.txtNUM_SECAOINV.Location = New System.Drawing.Point(591, 342)
        Me.txtNUM_SECAOINV.Name = "txtNUM_SECAOINV"
        Me.txtNUM_SECAOINV.Size = New System.Drawing.Size(77, 22)
        Me.txtNUM_SECAOINV.TabIndex = 6
        Me.txtNUM_SECAOINV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frm_FotoV_Inversor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(675, 585)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.txtNUM_SECAOINV)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.txtNUM_SECAOSTRING)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.cboCOD_CABOINV)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtNUM_QTENSAOSTRING)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.cboCOD_CABOSTRING)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.txtNUM_DISTINV)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtNUM_DISTSTRING)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtTensaoProj)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtNUM_FIELD2)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.lblTotalCorrenteOperacao)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.lblTotalGeral)
        Me.Controls.Add(Me.lblPotTotalInversor)
        Me.Controls.Add(Me.lblTensaoTotalString)
        Me.Controls.Add(Me.lblTotalPotString)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtNUM_INVERSOR)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtNUM_STRINGINV)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtNUM_TPLACA)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNUM_FIELD1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNUM_POTPAINEL)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtNUM_PLACASTRING)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LinkDratevio)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNUM_QTENSAOINV)
        Me.Controls.Add(Me.Label26)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_FotoV_Inversor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cáculos e informações sobre inversores..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LinkDratevio As System.Windows.Forms.LinkLabel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtNUM_PLACASTRING As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_POTPAINEL As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_FIELD1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_TPLACA As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_STRINGINV As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_INVERSOR As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents lblTotalPotString As System.Windows.Forms.Label
    Friend WithEvents lblTensaoTotalString As System.Windows.Forms.Label
    Friend WithEvents lblPotTotalInversor As System.Windows.Forms.Label
    Friend WithEvents lblTotalGeral As System.Windows.Forms.Label
    Friend WithEvents lblTotalCorrenteOperacao As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_FIELD2 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtTensaoProj As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_DISTSTRING As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_DISTINV As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboCOD_CABOSTRING As System.Windows.Forms.ComboBox
    Friend WithEvents txtNUM_QTENSAOSTRING As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_QTENSAOINV As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cboCOD_CABOINV As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_SECAOSTRING As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_SECAOINV As System.Windows.Forms.TextBox
End Class
