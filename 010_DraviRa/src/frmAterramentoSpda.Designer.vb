<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAterramentoSpda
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAterramentoSpda))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txt_ResSolo = New System.Windows.Forms.TextBox()
        Me.txt_Raio = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt_Result_HasteVertical = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt_AreaHor = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_ProfHor = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt_CaboHor = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txt_ResDeHor = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.txt_TamHaste = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txt_ResDHaste = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txt_QtdHaste = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt_ResFinalHaste = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblInfoHaste = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txt_ResSoloHor = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblInfoHor = New System.Windows.Forms.Label()
        Me.btnCalcHaste = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.txt_DES_ATERRAMENTO = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lstAterramento = New System.Windows.Forms.ListBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btnAterCad = New System.Windows.Forms.Button()
        Me.txt_ID_ATERRAMENTO = New System.Windows.Forms.TextBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(712, 53)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(195, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(195, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Haste Vertical/ Hastes Alinhadas"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(195, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Resistividade do solo:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(195, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Tamanho da haste:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(195, 199)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(157, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Raio da haste ou Diâmetro/2:"
        '
        'txt_ResSolo
        '
        Me.txt_ResSolo.Location = New System.Drawing.Point(357, 145)
        Me.txt_ResSolo.Name = "txt_ResSolo"
        Me.txt_ResSolo.Size = New System.Drawing.Size(75, 22)
        Me.txt_ResSolo.TabIndex = 2
        '
        'txt_Raio
        '
        Me.txt_Raio.Location = New System.Drawing.Point(357, 196)
        Me.txt_Raio.Name = "txt_Raio"
        Me.txt_Raio.Size = New System.Drawing.Size(75, 22)
        Me.txt_Raio.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(195, 263)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(213, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Condutor enterrado horizontalmente:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(441, 148)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Ω m"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(441, 173)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "m"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(441, 199)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(21, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "cm"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(702, 124)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Ω"
        '
        'txt_Result_HasteVertical
        '
        Me.txt_Result_HasteVertical.Location = New System.Drawing.Point(618, 121)
        Me.txt_Result_HasteVertical.Name = "txt_Result_HasteVertical"
        Me.txt_Result_HasteVertical.ReadOnly = True
        Me.txt_Result_HasteVertical.Size = New System.Drawing.Size(75, 22)
        Me.txt_Result_HasteVertical.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(503, 123)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(115, 13)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Resistência da Haste:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(441, 315)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "mm²"
        '
        'txt_AreaHor
        '
        Me.txt_AreaHor.Location = New System.Drawing.Point(357, 312)
        Me.txt_AreaHor.Name = "txt_AreaHor"
        Me.txt_AreaHor.Size = New System.Drawing.Size(75, 22)
        Me.txt_AreaHor.TabIndex = 10
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(195, 312)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 13)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Area:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(441, 339)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 13)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "m"
        '
        'txt_ProfHor
        '
        Me.txt_ProfHor.Location = New System.Drawing.Point(357, 336)
        Me.txt_ProfHor.Name = "txt_ProfHor"
        Me.txt_ProfHor.Size = New System.Drawing.Size(75, 22)
        Me.txt_ProfHor.TabIndex = 11
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(195, 336)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(78, 13)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "Profundidade"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(702, 293)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(16, 13)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "m"
        '
        'txt_CaboHor
        '
        Me.txt_CaboHor.Location = New System.Drawing.Point(618, 291)
        Me.txt_CaboHor.Name = "txt_CaboHor"
        Me.txt_CaboHor.ReadOnly = True
        Me.txt_CaboHor.Size = New System.Drawing.Size(75, 22)
        Me.txt_CaboHor.TabIndex = 14
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(502, 291)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(108, 13)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "Comprimento cabo:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(441, 364)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(16, 13)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "Ω"
        '
        'txt_ResDeHor
        '
        Me.txt_ResDeHor.Location = New System.Drawing.Point(357, 361)
        Me.txt_ResDeHor.Name = "txt_ResDeHor"
        Me.txt_ResDeHor.Size = New System.Drawing.Size(75, 22)
        Me.txt_ResDeHor.TabIndex = 12
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(195, 364)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(119, 13)
        Me.Label19.TabIndex = 24
        Me.Label19.Text = "Resistência desejada: "
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(618, 404)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(99, 23)
        Me.btnClose.TabIndex = 21
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.Location = New System.Drawing.Point(618, 375)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(99, 23)
        Me.btnCalc.TabIndex = 15
        Me.btnCalc.Text = "&Calcular"
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'txt_TamHaste
        '
        Me.txt_TamHaste.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txt_TamHaste.FormatString = "N2"
        Me.txt_TamHaste.FormattingEnabled = True
        Me.txt_TamHaste.Items.AddRange(New Object() {"2.4", "3", "4"})
        Me.txt_TamHaste.Location = New System.Drawing.Point(357, 170)
        Me.txt_TamHaste.Name = "txt_TamHaste"
        Me.txt_TamHaste.Size = New System.Drawing.Size(75, 21)
        Me.txt_TamHaste.TabIndex = 3
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(441, 123)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 13)
        Me.Label20.TabIndex = 30
        Me.Label20.Text = "Ω"
        '
        'txt_ResDHaste
        '
        Me.txt_ResDHaste.Location = New System.Drawing.Point(357, 120)
        Me.txt_ResDHaste.Name = "txt_ResDHaste"
        Me.txt_ResDHaste.Size = New System.Drawing.Size(75, 22)
        Me.txt_ResDHaste.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(195, 121)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(116, 13)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "Resistência desejada:"
        '
        'txt_QtdHaste
        '
        Me.txt_QtdHaste.Location = New System.Drawing.Point(618, 146)
        Me.txt_QtdHaste.Name = "txt_QtdHaste"
        Me.txt_QtdHaste.ReadOnly = True
        Me.txt_QtdHaste.Size = New System.Drawing.Size(75, 22)
        Me.txt_QtdHaste.TabIndex = 6
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(503, 147)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(109, 13)
        Me.Label22.TabIndex = 32
        Me.Label22.Text = "Quantidade Hastes:"
        '
        'txt_ResFinalHaste
        '
        Me.txt_ResFinalHaste.Location = New System.Drawing.Point(618, 172)
        Me.txt_ResFinalHaste.Name = "txt_ResFinalHaste"
        Me.txt_ResFinalHaste.ReadOnly = True
        Me.txt_ResFinalHaste.Size = New System.Drawing.Size(75, 22)
        Me.txt_ResFinalHaste.TabIndex = 7
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(503, 174)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(93, 13)
        Me.Label23.TabIndex = 34
        Me.Label23.Text = "Resistência final:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(701, 175)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 13)
        Me.Label24.TabIndex = 35
        Me.Label24.Text = "Ω"
        '
        'lblInfoHaste
        '
        Me.lblInfoHaste.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblInfoHaste.Location = New System.Drawing.Point(503, 198)
        Me.lblInfoHaste.Name = "lblInfoHaste"
        Me.lblInfoHaste.Size = New System.Drawing.Size(214, 33)
        Me.lblInfoHaste.TabIndex = 36
        Me.lblInfoHaste.Text = "Arranjo inadequado para parâmetros informados!"
        Me.lblInfoHaste.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(441, 291)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(28, 13)
        Me.Label26.TabIndex = 39
        Me.Label26.Text = "Ω m"
        '
        'txt_ResSoloHor
        '
        Me.txt_ResSoloHor.Location = New System.Drawing.Point(357, 288)
        Me.txt_ResSoloHor.Name = "txt_ResSoloHor"
        Me.txt_ResSoloHor.Size = New System.Drawing.Size(75, 22)
        Me.txt_ResSoloHor.TabIndex = 9
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(195, 289)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(119, 13)
        Me.Label27.TabIndex = 38
        Me.Label27.Text = "Resistividade do solo:"
        '
        'lblInfoHor
        '
        Me.lblInfoHor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblInfoHor.Location = New System.Drawing.Point(503, 319)
        Me.lblInfoHor.Name = "lblInfoHor"
        Me.lblInfoHor.Size = New System.Drawing.Size(214, 33)
        Me.lblInfoHor.TabIndex = 40
        Me.lblInfoHor.Text = "Verifique os parâmetros informados. Dados inválidos!"
        Me.lblInfoHor.Visible = False
        '
        'btnCalcHaste
        '
        Me.btnCalcHaste.Location = New System.Drawing.Point(618, 233)
        Me.btnCalcHaste.Name = "btnCalcHaste"
        Me.btnCalcHaste.Size = New System.Drawing.Size(99, 23)
        Me.btnCalcHaste.TabIndex = 8
        Me.btnCalcHaste.Text = "&Calcular"
        Me.btnCalcHaste.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(93, 404)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(81, 23)
        Me.btnSave.TabIndex = 19
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(13, 404)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(74, 23)
        Me.btnClear.TabIndex = 18
        Me.btnClear.Text = "&Novo"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'txt_DES_ATERRAMENTO
        '
        Me.txt_DES_ATERRAMENTO.Location = New System.Drawing.Point(357, 65)
        Me.txt_DES_ATERRAMENTO.MaxLength = 255
        Me.txt_DES_ATERRAMENTO.Name = "txt_DES_ATERRAMENTO"
        Me.txt_DES_ATERRAMENTO.Size = New System.Drawing.Size(360, 22)
        Me.txt_DES_ATERRAMENTO.TabIndex = 0
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(195, 66)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(142, 13)
        Me.Label25.TabIndex = 44
        Me.Label25.Text = "Descrição do aterramento:"
        '
        'lstAterramento
        '
        Me.lstAterramento.FormattingEnabled = True
        Me.lstAterramento.Location = New System.Drawing.Point(13, 90)
        Me.lstAterramento.Name = "lstAterramento"
        Me.lstAterramento.Size = New System.Drawing.Size(163, 290)
        Me.lstAterramento.TabIndex = 17
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(12, 65)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(144, 13)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "Aterramentos cadastrados:"
        '
        'btnAterCad
        '
        Me.btnAterCad.Location = New System.Drawing.Point(157, 63)
        Me.btnAterCad.Name = "btnAterCad"
        Me.btnAterCad.Size = New System.Drawing.Size(24, 23)
        Me.btnAterCad.TabIndex = 16
        Me.btnAterCad.Text = "&?"
        Me.btnAterCad.UseVisualStyleBackColor = True
        '
        'txt_ID_ATERRAMENTO
        '
        Me.txt_ID_ATERRAMENTO.Location = New System.Drawing.Point(357, 387)
        Me.txt_ID_ATERRAMENTO.Name = "txt_ID_ATERRAMENTO"
        Me.txt_ID_ATERRAMENTO.Size = New System.Drawing.Size(75, 22)
        Me.txt_ID_ATERRAMENTO.TabIndex = 13
        Me.txt_ID_ATERRAMENTO.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(180, 404)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(81, 23)
        Me.btnDelete.TabIndex = 20
        Me.btnDelete.Text = "&Excluir"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(517, 404)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(95, 23)
        Me.btnPrint.TabIndex = 47
        Me.btnPrint.Text = "&Imprimir"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'frmAterramentoSpda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(728, 433)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.btnCalcHaste)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.txt_ID_ATERRAMENTO)
        Me.Controls.Add(Me.btnAterCad)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.lstAterramento)
        Me.Controls.Add(Me.txt_DES_ATERRAMENTO)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblInfoHor)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.txt_ResSoloHor)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.lblInfoHaste)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txt_ResFinalHaste)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.txt_QtdHaste)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txt_ResDHaste)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txt_TamHaste)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txt_ResDeHor)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txt_CaboHor)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txt_ProfHor)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txt_AreaHor)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txt_Result_HasteVertical)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txt_Raio)
        Me.Controls.Add(Me.txt_ResSolo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAterramentoSpda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aterramento SPDA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_ResSolo As System.Windows.Forms.TextBox
    Friend WithEvents txt_Raio As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_Result_HasteVertical As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_AreaHor As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_ProfHor As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txt_CaboHor As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txt_ResDeHor As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents txt_TamHaste As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txt_ResDHaste As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txt_QtdHaste As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txt_ResFinalHaste As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblInfoHaste As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txt_ResSoloHor As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblInfoHor As System.Windows.Forms.Label
    Friend WithEvents btnCalcHaste As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents txt_DES_ATERRAMENTO As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lstAterramento As System.Windows.Forms.ListBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnAterCad As System.Windows.Forms.Button
    Friend WithEvents txt_ID_ATERRAMENTO As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
End Class
