Partial Class frmParaRaio
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParaRaio))
        txtRaio_Torre.AcceptsReturn = True
		txtRaio_Torre.BackColor = System.Drawing.SystemColors.Window
		txtRaio_Torre.Cursor = System.Windows.Forms.Cursors.IBeam
		txtRaio_Torre.ForeColor = System.Drawing.SystemColors.WindowText
		txtRaio_Torre.Location = New System.Drawing.Point(90, 6)
		txtRaio_Torre.MaxLength = 0
		txtRaio_Torre.Name = "txtRaio_Torre"
		txtRaio_Torre.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtRaio_Torre.Size = New System.Drawing.Size(41, 22)
		txtRaio_Torre.TabIndex = 14
		txtRaio_Torre.Text = "0"
		Label81.BackColor = System.Drawing.Color.Transparent
		Label81.Cursor = System.Windows.Forms.Cursors.Default
		Label81.ForeColor = System.Drawing.SystemColors.ControlText
		Label81.Location = New System.Drawing.Point(3, 6)
		Label81.Name = "Label81"
		Label81.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label81.Size = New System.Drawing.Size(97, 17)
		Label81.TabIndex = 147
		Label81.Text = "Raio da torre :"
		Label80.BackColor = System.Drawing.Color.Transparent
		Label80.Cursor = System.Windows.Forms.Cursors.Default
		Label80.ForeColor = System.Drawing.SystemColors.ControlText
		Label80.Location = New System.Drawing.Point(141, 6)
		Label80.Name = "Label80"
		Label80.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label80.Size = New System.Drawing.Size(49, 17)
		Label80.TabIndex = 146
		Label80.Text = "(m)"
		Label79.BackColor = System.Drawing.Color.Transparent
		Label79.Cursor = System.Windows.Forms.Cursors.Default
		Label79.ForeColor = System.Drawing.SystemColors.ControlText
		Label79.Location = New System.Drawing.Point(0, 40)
		Label79.Name = "Label79"
		Label79.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label79.Size = New System.Drawing.Size(153, 17)
		Label79.TabIndex = 145
		Label79.Text = "Torre / Chaminé"
		Label79.TextAlign = System.Drawing.ContentAlignment.TopRight
		picQuadra.BackColor = System.Drawing.Color.Silver
		picQuadra.Controls.Add(txtY_Isolada)
		picQuadra.Controls.Add(Label100)
		picQuadra.Controls.Add(Label102)
		picQuadra.Controls.Add(Label101)
		picQuadra.Cursor = System.Windows.Forms.Cursors.Default
		picQuadra.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		picQuadra.ForeColor = System.Drawing.SystemColors.WindowText
		picQuadra.Location = New System.Drawing.Point(477, 40)
		picQuadra.Name = "picQuadra"
		picQuadra.RightToLeft = System.Windows.Forms.RightToLeft.No
		picQuadra.Size = New System.Drawing.Size(169, 33)
		picQuadra.TabIndex = 170
		picQuadra.TabStop = True
		picQuadra.Visible = False
		txtY_Isolada.AcceptsReturn = True
		txtY_Isolada.BackColor = System.Drawing.SystemColors.Window
		txtY_Isolada.Cursor = System.Windows.Forms.Cursors.IBeam
		txtY_Isolada.ForeColor = System.Drawing.SystemColors.WindowText
		txtY_Isolada.Location = New System.Drawing.Point(96, 7)
		txtY_Isolada.MaxLength = 0
		txtY_Isolada.Name = "txtY_Isolada"
		txtY_Isolada.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtY_Isolada.Size = New System.Drawing.Size(41, 22)
		txtY_Isolada.TabIndex = 11
		txtY_Isolada.Text = "0"
		Label100.BackColor = System.Drawing.Color.Transparent
		Label100.Cursor = System.Windows.Forms.Cursors.Default
		Label100.ForeColor = System.Drawing.SystemColors.ControlText
		Label100.Location = New System.Drawing.Point(0, 8)
		Label100.Name = "Label100"
		Label100.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label100.Size = New System.Drawing.Size(97, 17)
		Label100.TabIndex = 171
		Label100.Text = "Deslocamento y :"
		Label102.BackColor = System.Drawing.Color.Transparent
		Label102.Cursor = System.Windows.Forms.Cursors.Default
		Label102.ForeColor = System.Drawing.SystemColors.ControlText
		Label102.Location = New System.Drawing.Point(0, 48)
		Label102.Name = "Label102"
		Label102.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label102.Size = New System.Drawing.Size(153, 17)
		Label102.TabIndex = 173
		Label102.Text = "Quadras"
		Label102.TextAlign = System.Drawing.ContentAlignment.TopRight
		Label101.BackColor = System.Drawing.Color.Transparent
		Label101.Cursor = System.Windows.Forms.Cursors.Default
		Label101.ForeColor = System.Drawing.SystemColors.ControlText
		Label101.Location = New System.Drawing.Point(141, 8)
		Label101.Name = "Label101"
		Label101.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label101.Size = New System.Drawing.Size(49, 17)
		Label101.TabIndex = 172
		Label101.Text = "(m)"
		PicDetalhe.BackColor = System.Drawing.Color.White
		PicDetalhe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		PicDetalhe.Controls.Add(Label118)
		PicDetalhe.Controls.Add(TextBox1)
		PicDetalhe.Controls.Add(Label114)
		PicDetalhe.Controls.Add(CommandButton9)
		PicDetalhe.Controls.Add(c2)
		PicDetalhe.Controls.Add(cboMat)
		PicDetalhe.Controls.Add(txtAneis)
		PicDetalhe.Controls.Add(txtEletrodo)
		PicDetalhe.Controls.Add(txtEletro)
		PicDetalhe.Controls.Add(txtNT)
		PicDetalhe.Controls.Add(txtNC)
		PicDetalhe.Controls.Add(txtNL)
		PicDetalhe.Controls.Add(txtEsp)
		PicDetalhe.Controls.Add(Label119)
		PicDetalhe.Controls.Add(LBLInfo)
		PicDetalhe.Controls.Add(_Label11_24)
		PicDetalhe.Controls.Add(_Label11_23)
		PicDetalhe.Controls.Add(_Label11_22)
		PicDetalhe.Controls.Add(_Label11_21)
		PicDetalhe.Controls.Add(_Label11_20)
		PicDetalhe.Controls.Add(_Label11_17)
		PicDetalhe.Controls.Add(Label117)
		PicDetalhe.Controls.Add(Label116)
		PicDetalhe.Controls.Add(_Label11_16)
		PicDetalhe.Controls.Add(_Label11_15)
		PicDetalhe.Controls.Add(_Label11_14)
		PicDetalhe.Controls.Add(_Label11_13)
		PicDetalhe.Controls.Add(Image11)
		PicDetalhe.Controls.Add(Image10)
		PicDetalhe.Controls.Add(_Label11_12)
		PicDetalhe.Controls.Add(Label115)
		PicDetalhe.Controls.Add(_Label11_3)
		PicDetalhe.Cursor = System.Windows.Forms.Cursors.Default
		PicDetalhe.ForeColor = System.Drawing.SystemColors.WindowText
		PicDetalhe.Location = New System.Drawing.Point(8, 265)
		PicDetalhe.Name = "PicDetalhe"
		PicDetalhe.RightToLeft = System.Windows.Forms.RightToLeft.No
		PicDetalhe.Size = New System.Drawing.Size(669, 248)
		PicDetalhe.TabIndex = 222
		PicDetalhe.TabStop = True
		PicDetalhe.Visible = False
		Label118.BackColor = System.Drawing.Color.Transparent
		Label118.Cursor = System.Windows.Forms.Cursors.Default
		Label118.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Label118.ForeColor = System.Drawing.SystemColors.ControlText
		Label118.Location = New System.Drawing.Point(632, 121)
		Label118.Name = "Label118"
		Label118.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label118.Size = New System.Drawing.Size(25, 17)
		Label118.TabIndex = 255
		Label118.Text = "mm²"
		Label118.Visible = False
		TextBox1.AcceptsReturn = True
		TextBox1.BackColor = System.Drawing.SystemColors.Window
		TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
		TextBox1.Enabled = False
		TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
		TextBox1.Location = New System.Drawing.Point(584, 118)
		TextBox1.MaxLength = 0
		TextBox1.Name = "TextBox1"
		TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		TextBox1.Size = New System.Drawing.Size(41, 22)
		TextBox1.TabIndex = 253
		TextBox1.Visible = False
		Label114.BackColor = System.Drawing.Color.Transparent
		Label114.Cursor = System.Windows.Forms.Cursors.Default
		Label114.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Label114.ForeColor = System.Drawing.SystemColors.ControlText
		Label114.Location = New System.Drawing.Point(355, 121)
		Label114.Name = "Label114"
		Label114.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label114.Size = New System.Drawing.Size(236, 17)
		Label114.TabIndex = 254
		Label114.Text = "Distância entre a parede e cabo de descida:"
		Label114.Visible = False
		CommandButton9.BackColor = System.Drawing.SystemColors.ButtonFace
		CommandButton9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		CommandButton9.ForeColor = System.Drawing.Color.Black
		CommandButton9.Location = New System.Drawing.Point(577, 211)
		CommandButton9.Name = "CommandButton9"
		CommandButton9.Size = New System.Drawing.Size(80, 25)
		CommandButton9.TabIndex = 67
		CommandButton9.Text = "Fechar"
		CommandButton9.UseVisualStyleBackColor = False
		c2.BackColor = System.Drawing.SystemColors.ButtonFace
		c2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		c2.ForeColor = System.Drawing.Color.Black
		c2.Location = New System.Drawing.Point(441, 211)
		c2.Name = "c2"
		c2.Size = New System.Drawing.Size(130, 25)
		c2.TabIndex = 66
		c2.Text = "Calcular Adicionais"
		c2.UseVisualStyleBackColor = False
		cboMat.FormattingEnabled = True
		cboMat.Location = New System.Drawing.Point(232, 49)
		cboMat.Name = "cboMat"
		cboMat.Size = New System.Drawing.Size(393, 21)
		cboMat.TabIndex = 60
		txtAneis.AcceptsReturn = True
		txtAneis.BackColor = System.Drawing.SystemColors.Window
		txtAneis.Cursor = System.Windows.Forms.Cursors.IBeam
		txtAneis.ForeColor = System.Drawing.SystemColors.WindowText
		txtAneis.Location = New System.Drawing.Point(584, 95)
		txtAneis.MaxLength = 0
		txtAneis.Name = "txtAneis"
		txtAneis.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtAneis.Size = New System.Drawing.Size(41, 22)
		txtAneis.TabIndex = 65
		txtEletrodo.AcceptsReturn = True
		txtEletrodo.BackColor = System.Drawing.SystemColors.Window
		txtEletrodo.Cursor = System.Windows.Forms.Cursors.IBeam
		txtEletrodo.ForeColor = System.Drawing.SystemColors.WindowText
		txtEletrodo.Location = New System.Drawing.Point(232, 96)
		txtEletrodo.MaxLength = 0
		txtEletrodo.Name = "txtEletrodo"
		txtEletrodo.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtEletrodo.Size = New System.Drawing.Size(41, 22)
		txtEletrodo.TabIndex = 62
		txtEletro.AcceptsReturn = True
		txtEletro.BackColor = System.Drawing.SystemColors.Window
		txtEletro.Cursor = System.Windows.Forms.Cursors.IBeam
		txtEletro.ForeColor = System.Drawing.SystemColors.WindowText
		txtEletro.Location = New System.Drawing.Point(232, 120)
		txtEletro.MaxLength = 0
		txtEletro.Name = "txtEletro"
		txtEletro.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtEletro.Size = New System.Drawing.Size(41, 22)
		txtEletro.TabIndex = 63
		txtNT.AcceptsReturn = True
		txtNT.BackColor = System.Drawing.SystemColors.Window
		txtNT.Cursor = System.Windows.Forms.Cursors.IBeam
		txtNT.ForeColor = System.Drawing.SystemColors.WindowText
		txtNT.Location = New System.Drawing.Point(584, 71)
		txtNT.MaxLength = 0
		txtNT.Name = "txtNT"
		txtNT.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtNT.Size = New System.Drawing.Size(41, 22)
		txtNT.TabIndex = 64
		txtNC.AcceptsReturn = True
		txtNC.BackColor = System.Drawing.SystemColors.Window
		txtNC.Cursor = System.Windows.Forms.Cursors.IBeam
		txtNC.ForeColor = System.Drawing.SystemColors.WindowText
		txtNC.Location = New System.Drawing.Point(360, 19)
		txtNC.MaxLength = 0
		txtNC.Name = "txtNC"
		txtNC.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtNC.Size = New System.Drawing.Size(41, 22)
		txtNC.TabIndex = 225
		txtNC.Visible = False
		txtNL.AcceptsReturn = True
		txtNL.BackColor = System.Drawing.SystemColors.Window
		txtNL.Cursor = System.Windows.Forms.Cursors.IBeam
		txtNL.ForeColor = System.Drawing.SystemColors.WindowText
		txtNL.Location = New System.Drawing.Point(264, 19)
		txtNL.MaxLength = 0
		txtNL.Name = "txtNL"
		txtNL.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtNL.Size = New System.Drawing.Size(41, 22)
		txtNL.TabIndex = 224
		txtNL.Visible = False
		txtEsp.AcceptsReturn = True
		txtEsp.BackColor = System.Drawing.SystemColors.Window
		txtEsp.Cursor = System.Windows.Forms.Cursors.IBeam
		txtEsp.Enabled = False
		txtEsp.ForeColor = System.Drawing.SystemColors.WindowText
		txtEsp.Location = New System.Drawing.Point(232, 72)
		txtEsp.MaxLength = 0
		txtEsp.Name = "txtEsp"
		txtEsp.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtEsp.Size = New System.Drawing.Size(41, 22)
		txtEsp.TabIndex = 61
		Label119.BackColor = System.Drawing.SystemColors.ActiveCaption
		Label119.Cursor = System.Windows.Forms.Cursors.Default
		Label119.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
		Label119.Location = New System.Drawing.Point(0, 0)
		Label119.Name = "Label119"
		Label119.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label119.Size = New System.Drawing.Size(681, 14)
		Label119.TabIndex = 248
		Label119.Text = "Cálculos Adicionais de Para-Raios - Informações Complementares"
		LBLInfo.BackColor = System.Drawing.Color.Transparent
		LBLInfo.Cursor = System.Windows.Forms.Cursors.Default
		LBLInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
		LBLInfo.Location = New System.Drawing.Point(248, 192)
		LBLInfo.Name = "LBLInfo"
		LBLInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
		LBLInfo.Size = New System.Drawing.Size(409, 17)
		LBLInfo.TabIndex = 247
		LBLInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
		_Label11_24.BackColor = System.Drawing.Color.Transparent
		_Label11_24.Cursor = System.Windows.Forms.Cursors.Default
		_Label11_24.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_Label11_24.ForeColor = System.Drawing.SystemColors.ControlText
		_Label11_24.Location = New System.Drawing.Point(355, 96)
		_Label11_24.Name = "_Label11_24"
		_Label11_24.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label11_24.Size = New System.Drawing.Size(220, 17)
		_Label11_24.TabIndex = 246
		_Label11_24.Text = "Captor e aneis intermediarios :"
		_Label11_23.BackColor = System.Drawing.Color.Transparent
		_Label11_23.Cursor = System.Windows.Forms.Cursors.Default
		_Label11_23.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_Label11_23.ForeColor = System.Drawing.SystemColors.ControlText
		_Label11_23.Location = New System.Drawing.Point(632, 98)
		_Label11_23.Name = "_Label11_23"
		_Label11_23.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label11_23.Size = New System.Drawing.Size(25, 17)
		_Label11_23.TabIndex = 245
		_Label11_23.Text = "mm²"
		_Label11_22.BackColor = System.Drawing.Color.Transparent
		_Label11_22.Cursor = System.Windows.Forms.Cursors.Default
		_Label11_22.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_Label11_22.ForeColor = System.Drawing.SystemColors.ControlText
		_Label11_22.Location = New System.Drawing.Point(48, 98)
		_Label11_22.Name = "_Label11_22"
		_Label11_22.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label11_22.Size = New System.Drawing.Size(169, 17)
		_Label11_22.TabIndex = 244
		_Label11_22.Text = "Cabo de descida :"
		_Label11_21.BackColor = System.Drawing.Color.Transparent
		_Label11_21.Cursor = System.Windows.Forms.Cursors.Default
		_Label11_21.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_Label11_21.ForeColor = System.Drawing.SystemColors.ControlText
		_Label11_21.Location = New System.Drawing.Point(280, 96)
		_Label11_21.Name = "_Label11_21"
		_Label11_21.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label11_21.Size = New System.Drawing.Size(83, 17)
		_Label11_21.TabIndex = 243
		_Label11_21.Text = "mm²"
		_Label11_20.BackColor = System.Drawing.Color.Transparent
		_Label11_20.Cursor = System.Windows.Forms.Cursors.Default
		_Label11_20.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_Label11_20.ForeColor = System.Drawing.SystemColors.ControlText
		_Label11_20.Location = New System.Drawing.Point(280, 120)
		_Label11_20.Name = "_Label11_20"
		_Label11_20.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label11_20.Size = New System.Drawing.Size(91, 17)
		_Label11_20.TabIndex = 241
		_Label11_20.Text = "mm²"
		_Label11_17.BackColor = System.Drawing.Color.Transparent
		_Label11_17.Cursor = System.Windows.Forms.Cursors.Default
		_Label11_17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_Label11_17.ForeColor = System.Drawing.SystemColors.ControlText
		_Label11_17.Location = New System.Drawing.Point(48, 120)
		_Label11_17.Name = "_Label11_17"
		_Label11_17.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label11_17.Size = New System.Drawing.Size(169, 17)
		_Label11_17.TabIndex = 240
		_Label11_17.Text = "Eletrodo de aterramento :"
		Label117.BackColor = System.Drawing.Color.Transparent
		Label117.Cursor = System.Windows.Forms.Cursors.Default
		Label117.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Label117.ForeColor = System.Drawing.SystemColors.ControlText
		Label117.Location = New System.Drawing.Point(48, 217)
		Label117.Name = "Label117"
		Label117.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label117.Size = New System.Drawing.Size(349, 17)
		Label117.TabIndex = 239
		Label117.Text = "Espaçamento vertical máximo de 20 m"
		Label116.BackColor = System.Drawing.Color.Transparent
		Label116.Cursor = System.Windows.Forms.Cursors.Default
		Label116.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Label116.ForeColor = System.Drawing.SystemColors.ControlText
		Label116.Location = New System.Drawing.Point(48, 51)
		Label116.Name = "Label116"
		Label116.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label116.Size = New System.Drawing.Size(191, 17)
		Label116.TabIndex = 238
		Label116.Text = "Selecione o material :"
		_Label11_16.BackColor = System.Drawing.Color.Transparent
		_Label11_16.Cursor = System.Windows.Forms.Cursors.Default
		_Label11_16.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_Label11_16.ForeColor = System.Drawing.SystemColors.ControlText
		_Label11_16.Location = New System.Drawing.Point(328, 19)
		_Label11_16.Name = "_Label11_16"
		_Label11_16.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label11_16.Size = New System.Drawing.Size(25, 17)
		_Label11_16.TabIndex = 237
		_Label11_16.Text = "NC ="
		_Label11_16.Visible = False
		_Label11_15.BackColor = System.Drawing.Color.Transparent
		_Label11_15.Cursor = System.Windows.Forms.Cursors.Default
		_Label11_15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_Label11_15.ForeColor = System.Drawing.SystemColors.ControlText
		_Label11_15.Location = New System.Drawing.Point(232, 19)
		_Label11_15.Name = "_Label11_15"
		_Label11_15.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label11_15.Size = New System.Drawing.Size(25, 17)
		_Label11_15.TabIndex = 236
		_Label11_15.Text = "NL ="
		_Label11_15.Visible = False
		_Label11_14.BackColor = System.Drawing.Color.Transparent
		_Label11_14.Cursor = System.Windows.Forms.Cursors.Default
		_Label11_14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_Label11_14.ForeColor = System.Drawing.SystemColors.ControlText
		_Label11_14.Location = New System.Drawing.Point(48, 74)
		_Label11_14.Name = "_Label11_14"
		_Label11_14.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label11_14.Size = New System.Drawing.Size(185, 17)
		_Label11_14.TabIndex = 235
		_Label11_14.Text = "Espaçamento entre as descidas :"
		_Label11_13.BackColor = System.Drawing.Color.Transparent
		_Label11_13.Cursor = System.Windows.Forms.Cursors.Default
		_Label11_13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_Label11_13.ForeColor = System.Drawing.SystemColors.ControlText
		_Label11_13.Location = New System.Drawing.Point(40, 193)
		_Label11_13.Name = "_Label11_13"
		_Label11_13.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label11_13.Size = New System.Drawing.Size(169, 17)
		_Label11_13.TabIndex = 234
		_Label11_13.Text = "CONDUTORES HORIZONTAIS"
		Image11.Cursor = System.Windows.Forms.Cursors.Default
		Image11.Image = CType(resources.GetObject("Image11.Image"), System.Drawing.Image)
		Image11.Location = New System.Drawing.Point(8, 193)
		Image11.Name = "Image11"
		Image11.Size = New System.Drawing.Size(18, 19)
		Image11.TabIndex = 251
		Image11.TabStop = False
		Image10.Cursor = System.Windows.Forms.Cursors.Default
		Image10.Image = CType(resources.GetObject("Image10.Image"), System.Drawing.Image)
		Image10.Location = New System.Drawing.Point(8, 21)
		Image10.Name = "Image10"
		Image10.Size = New System.Drawing.Size(18, 19)
		Image10.TabIndex = 252
		Image10.TabStop = False
		_Label11_12.BackColor = System.Drawing.Color.Transparent
		_Label11_12.Cursor = System.Windows.Forms.Cursors.Default
		_Label11_12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_Label11_12.ForeColor = System.Drawing.SystemColors.ControlText
		_Label11_12.Location = New System.Drawing.Point(40, 21)
		_Label11_12.Name = "_Label11_12"
		_Label11_12.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label11_12.Size = New System.Drawing.Size(65, 17)
		_Label11_12.TabIndex = 233
		_Label11_12.Text = "DESCIDAS"
		Label115.BackColor = System.Drawing.Color.Transparent
		Label115.Cursor = System.Windows.Forms.Cursors.Default
		Label115.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Label115.ForeColor = System.Drawing.SystemColors.ControlText
		Label115.Location = New System.Drawing.Point(280, 72)
		Label115.Name = "Label115"
		Label115.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label115.Size = New System.Drawing.Size(49, 17)
		Label115.TabIndex = 232
		Label115.Text = "(m)"
		_Label11_3.BackColor = System.Drawing.Color.Transparent
		_Label11_3.Cursor = System.Windows.Forms.Cursors.Default
		_Label11_3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		_Label11_3.ForeColor = System.Drawing.SystemColors.ControlText
		_Label11_3.Location = New System.Drawing.Point(355, 72)
		_Label11_3.Name = "_Label11_3"
		_Label11_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label11_3.Size = New System.Drawing.Size(284, 17)
		_Label11_3.TabIndex = 231
		_Label11_3.Text = "Quantidade mínima de descidas :"
		Timer1.Interval = 200
		Frame5.BackColor = System.Drawing.SystemColors.Control
		Frame5.Controls.Add(btnDescidas)
		Frame5.Controls.Add(btnCaptor)
		Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Frame5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Frame5.Location = New System.Drawing.Point(8, 500)
		Frame5.Name = "Frame5"
		Frame5.Padding = New System.Windows.Forms.Padding(0)
		Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Frame5.Size = New System.Drawing.Size(187, 110)
		Frame5.TabIndex = 38
		Frame5.TabStop = False
		Frame5.Text = "Cálculos complementares..."
		btnDescidas.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		btnDescidas.ForeColor = System.Drawing.Color.Black
		btnDescidas.Location = New System.Drawing.Point(7, 19)
		btnDescidas.Name = "btnDescidas"
		btnDescidas.Size = New System.Drawing.Size(174, 85)
		btnDescidas.TabIndex = 39
		btnDescidas.Text = " Calcular descidas e condutores horizontais"
		btnDescidas.UseVisualStyleBackColor = True
		btnCaptor.ForeColor = System.Drawing.Color.Black
		btnCaptor.Location = New System.Drawing.Point(7, 65)
		btnCaptor.Name = "btnCaptor"
		btnCaptor.Size = New System.Drawing.Size(174, 18)
		btnCaptor.TabIndex = 40
		btnCaptor.Text = "Captores do projeto"
		btnCaptor.UseVisualStyleBackColor = True
		btnCaptor.Visible = False
		PicPredioCom.BackColor = System.Drawing.SystemColors.Control
		PicPredioCom.Controls.Add(Frame7)
		PicPredioCom.Controls.Add(Frame6)
		PicPredioCom.Cursor = System.Windows.Forms.Cursors.Default
		PicPredioCom.ForeColor = System.Drawing.SystemColors.WindowText
		PicPredioCom.Location = New System.Drawing.Point(8, 182)
		PicPredioCom.Name = "PicPredioCom"
		PicPredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
		PicPredioCom.Size = New System.Drawing.Size(836, 211)
		PicPredioCom.TabIndex = 108
		PicPredioCom.TabStop = True
		PicPredioCom.Visible = False
		Frame7.BackColor = System.Drawing.SystemColors.Control
		Frame7.Controls.Add(Picture7)
		Frame7.Controls.Add(CommandButton10)
		Frame7.Controls.Add(CommandButton14)
		Frame7.Controls.Add(txtCap2_PredioCom)
		Frame7.Controls.Add(txtCap1_PredioCom)
		Frame7.Controls.Add(txtAng_PredioCom)
		Frame7.Controls.Add(Text9)
		Frame7.Controls.Add(Text8)
		Frame7.Controls.Add(Label72)
		Frame7.Controls.Add(Label65)
		Frame7.Controls.Add(Label71)
		Frame7.Controls.Add(Label66)
		Frame7.Controls.Add(_Label11_6)
		Frame7.Controls.Add(Label63)
		Frame7.Controls.Add(Label62)
		Frame7.Controls.Add(Label61)
		Frame7.Controls.Add(Image7)
		Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Frame7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Frame7.Location = New System.Drawing.Point(4, 106)
		Frame7.Name = "Frame7"
		Frame7.Padding = New System.Windows.Forms.Padding(0)
		Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Frame7.Size = New System.Drawing.Size(826, 100)
		Frame7.TabIndex = 56
		Frame7.TabStop = False
		Frame7.Text = "       MÉTODO FRANKLIN"
		Picture7.BackColor = System.Drawing.Color.PowderBlue
		Picture7.Controls.Add(txtNroCaptor_Frank_PredioComFora)
		Picture7.Controls.Add(txtC2_PredioCom)
		Picture7.Controls.Add(txtC1_PredioCom)
		Picture7.Controls.Add(txtNroCaptor_Frank_PredioCom)
		Picture7.Controls.Add(Label112)
		Picture7.Controls.Add(Label74)
		Picture7.Controls.Add(Label73)
		Picture7.Controls.Add(Label60)
		Picture7.Controls.Add(Label59)
		Picture7.Controls.Add(Label58)
		Picture7.Controls.Add(Label57)
		Picture7.Cursor = System.Windows.Forms.Cursors.Default
		Picture7.ForeColor = System.Drawing.SystemColors.WindowText
		Picture7.Location = New System.Drawing.Point(221, 18)
		Picture7.Name = "Picture7"
		Picture7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Picture7.Size = New System.Drawing.Size(509, 76)
		Picture7.TabIndex = 60
		Picture7.TabStop = True
		txtNroCaptor_Frank_PredioComFora.AcceptsReturn = True
		txtNroCaptor_Frank_PredioComFora.BackColor = System.Drawing.SystemColors.Window
		txtNroCaptor_Frank_PredioComFora.Cursor = System.Windows.Forms.Cursors.IBeam
		txtNroCaptor_Frank_PredioComFora.ForeColor = System.Drawing.SystemColors.WindowText
		txtNroCaptor_Frank_PredioComFora.Location = New System.Drawing.Point(459, 47)
		txtNroCaptor_Frank_PredioComFora.MaxLength = 0
		txtNroCaptor_Frank_PredioComFora.Name = "txtNroCaptor_Frank_PredioComFora"
		txtNroCaptor_Frank_PredioComFora.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtNroCaptor_Frank_PredioComFora.Size = New System.Drawing.Size(35, 20)
		txtNroCaptor_Frank_PredioComFora.TabIndex = 64
		txtC2_PredioCom.AcceptsReturn = True
		txtC2_PredioCom.BackColor = System.Drawing.SystemColors.Window
		txtC2_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
		txtC2_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
		txtC2_PredioCom.Location = New System.Drawing.Point(176, 47)
		txtC2_PredioCom.MaxLength = 0
		txtC2_PredioCom.Name = "txtC2_PredioCom"
		txtC2_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtC2_PredioCom.Size = New System.Drawing.Size(31, 20)
		txtC2_PredioCom.TabIndex = 62
		txtC1_PredioCom.AcceptsReturn = True
		txtC1_PredioCom.BackColor = System.Drawing.SystemColors.Window
		txtC1_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
		txtC1_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
		txtC1_PredioCom.Location = New System.Drawing.Point(176, 23)
		txtC1_PredioCom.MaxLength = 0
		txtC1_PredioCom.Name = "txtC1_PredioCom"
		txtC1_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtC1_PredioCom.Size = New System.Drawing.Size(31, 20)
		txtC1_PredioCom.TabIndex = 61
		txtNroCaptor_Frank_PredioCom.AcceptsReturn = True
		txtNroCaptor_Frank_PredioCom.BackColor = System.Drawing.SystemColors.Window
		txtNroCaptor_Frank_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
		txtNroCaptor_Frank_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
		txtNroCaptor_Frank_PredioCom.Location = New System.Drawing.Point(459, 23)
		txtNroCaptor_Frank_PredioCom.MaxLength = 0
		txtNroCaptor_Frank_PredioCom.Name = "txtNroCaptor_Frank_PredioCom"
		txtNroCaptor_Frank_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtNroCaptor_Frank_PredioCom.Size = New System.Drawing.Size(35, 20)
		txtNroCaptor_Frank_PredioCom.TabIndex = 63
		Label112.BackColor = System.Drawing.Color.Transparent
		Label112.Cursor = System.Windows.Forms.Cursors.Default
		Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Label112.ForeColor = System.Drawing.SystemColors.ControlText
		Label112.Location = New System.Drawing.Point(244, 47)
		Label112.Name = "Label112"
		Label112.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label112.Size = New System.Drawing.Size(222, 18)
		Label112.TabIndex = 193
		Label112.Text = "Quantidade de captores fora da caixa:"
		Label74.BackColor = System.Drawing.Color.Transparent
		Label74.Cursor = System.Windows.Forms.Cursors.Default
		Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Label74.ForeColor = System.Drawing.SystemColors.ControlText
		Label74.Location = New System.Drawing.Point(9, 47)
		Label74.Name = "Label74"
		Label74.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label74.Size = New System.Drawing.Size(168, 17)
		Label74.TabIndex = 143
		Label74.Text = "Raio proteção fora da caixa:"
		Label73.BackColor = System.Drawing.Color.Transparent
		Label73.Cursor = System.Windows.Forms.Cursors.Default
		Label73.ForeColor = System.Drawing.SystemColors.ControlText
		Label73.Location = New System.Drawing.Point(211, 47)
		Label73.Name = "Label73"
		Label73.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label73.Size = New System.Drawing.Size(22, 17)
		Label73.TabIndex = 142
		Label73.Text = "(m)"
		Label60.BackColor = System.Drawing.Color.Transparent
		Label60.Cursor = System.Windows.Forms.Cursors.Default
		Label60.ForeColor = System.Drawing.SystemColors.ControlText
		Label60.Location = New System.Drawing.Point(211, 23)
		Label60.Name = "Label60"
		Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label60.Size = New System.Drawing.Size(22, 17)
		Label60.TabIndex = 133
		Label60.Text = "(m)"
		Label59.BackColor = System.Drawing.Color.Transparent
		Label59.Cursor = System.Windows.Forms.Cursors.Default
		Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Label59.ForeColor = System.Drawing.SystemColors.ControlText
		Label59.Location = New System.Drawing.Point(9, 25)
		Label59.Name = "Label59"
		Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label59.Size = New System.Drawing.Size(169, 18)
		Label59.TabIndex = 132
		Label59.Text = "Raio proteção Caixa :"
		Label58.BackColor = System.Drawing.Color.Transparent
		Label58.Cursor = System.Windows.Forms.Cursors.Default
		Label58.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Label58.ForeColor = System.Drawing.SystemColors.ControlText
		Label58.Location = New System.Drawing.Point(4, 4)
		Label58.Name = "Label58"
		Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label58.Size = New System.Drawing.Size(265, 17)
		Label58.TabIndex = 131
		Label58.Text = "Resultados :"
		Label57.BackColor = System.Drawing.Color.Transparent
		Label57.Cursor = System.Windows.Forms.Cursors.Default
		Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Label57.ForeColor = System.Drawing.SystemColors.ControlText
		Label57.Location = New System.Drawing.Point(244, 23)
		Label57.Name = "Label57"
		Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label57.Size = New System.Drawing.Size(199, 17)
		Label57.TabIndex = 130
		Label57.Text = "Quantidade de captores na caixa:"
		CommandButton10.BackColor = System.Drawing.Color.Wheat
		CommandButton10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		CommandButton10.ForeColor = System.Drawing.Color.Black
		CommandButton10.Location = New System.Drawing.Point(737, 48)
		CommandButton10.Name = "CommandButton10"
		CommandButton10.Size = New System.Drawing.Size(80, 46)
		CommandButton10.TabIndex = 265
		CommandButton10.Text = "Desenhar captores"
		CommandButton10.UseVisualStyleBackColor = False
		CommandButton14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		CommandButton14.ForeColor = System.Drawing.Color.Black
		CommandButton14.Location = New System.Drawing.Point(737, 18)
		CommandButton14.Name = "CommandButton14"
		CommandButton14.Size = New System.Drawing.Size(80, 25)
		CommandButton14.TabIndex = 264
		CommandButton14.Text = "Modelo"
		CommandButton14.UseVisualStyleBackColor = True
		txtCap2_PredioCom.AcceptsReturn = True
		txtCap2_PredioCom.BackColor = System.Drawing.SystemColors.Window
		txtCap2_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
		txtCap2_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
		txtCap2_PredioCom.Location = New System.Drawing.Point(138, 48)
		txtCap2_PredioCom.MaxLength = 0
		txtCap2_PredioCom.Name = "txtCap2_PredioCom"
		txtCap2_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtCap2_PredioCom.Size = New System.Drawing.Size(30, 20)
		txtCap2_PredioCom.TabIndex = 58
		txtCap2_PredioCom.Text = "1"
		txtCap1_PredioCom.AcceptsReturn = True
		txtCap1_PredioCom.BackColor = System.Drawing.SystemColors.Window
		txtCap1_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
		txtCap1_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
		txtCap1_PredioCom.Location = New System.Drawing.Point(138, 24)
		txtCap1_PredioCom.MaxLength = 0
		txtCap1_PredioCom.Name = "txtCap1_PredioCom"
		txtCap1_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtCap1_PredioCom.Size = New System.Drawing.Size(30, 20)
		txtCap1_PredioCom.TabIndex = 57
		txtCap1_PredioCom.Text = "1"
		txtAng_PredioCom.AcceptsReturn = True
		txtAng_PredioCom.BackColor = System.Drawing.SystemColors.Window
		txtAng_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
		txtAng_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
		txtAng_PredioCom.Location = New System.Drawing.Point(138, 72)
		txtAng_PredioCom.MaxLength = 0
		txtAng_PredioCom.Name = "txtAng_PredioCom"
		txtAng_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtAng_PredioCom.Size = New System.Drawing.Size(30, 20)
		txtAng_PredioCom.TabIndex = 59
		Text9.AcceptsReturn = True
		Text9.BackColor = System.Drawing.SystemColors.Window
		Text9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Text9.Cursor = System.Windows.Forms.Cursors.IBeam
		Text9.ForeColor = System.Drawing.SystemColors.WindowText
		Text9.Location = New System.Drawing.Point(696, 115)
		Text9.MaxLength = 0
		Text9.Name = "Text9"
		Text9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Text9.Size = New System.Drawing.Size(81, 20)
		Text9.TabIndex = 128
		Text8.AcceptsReturn = True
		Text8.BackColor = System.Drawing.SystemColors.Window
		Text8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Text8.Cursor = System.Windows.Forms.Cursors.IBeam
		Text8.ForeColor = System.Drawing.SystemColors.WindowText
		Text8.Location = New System.Drawing.Point(696, 139)
		Text8.MaxLength = 0
		Text8.Name = "Text8"
		Text8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Text8.Size = New System.Drawing.Size(81, 20)
		Text8.TabIndex = 127
		Label72.BackColor = System.Drawing.SystemColors.Control
		Label72.Cursor = System.Windows.Forms.Cursors.Default
		Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Label72.ForeColor = System.Drawing.SystemColors.ControlText
		Label72.Location = New System.Drawing.Point(4, 48)
		Label72.Name = "Label72"
		Label72.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label72.Size = New System.Drawing.Size(150, 17)
		Label72.TabIndex = 141
		Label72.Text = "Altura Captor fora Caixa :"
		Label65.BackColor = System.Drawing.SystemColors.Control
		Label65.Cursor = System.Windows.Forms.Cursors.Default
		Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Label65.ForeColor = System.Drawing.SystemColors.ControlText
		Label65.Location = New System.Drawing.Point(166, 48)
		Label65.Name = "Label65"
		Label65.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label65.Size = New System.Drawing.Size(22, 17)
		Label65.TabIndex = 140
		Label65.Text = "(m)"
		Label71.BackColor = System.Drawing.SystemColors.Control
		Label71.Cursor = System.Windows.Forms.Cursors.Default
		Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Label71.ForeColor = System.Drawing.SystemColors.ControlText
		Label71.Location = New System.Drawing.Point(166, 24)
		Label71.Name = "Label71"
		Label71.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label71.Size = New System.Drawing.Size(22, 17)
		Label71.TabIndex = 139
		Label71.Text = "(m)"
		Label66.BackColor = System.Drawing.SystemColors.Control
		Label66.Cursor = System.Windows.Forms.Cursors.Default
		Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Label66.ForeColor = System.Drawing.SystemColors.ControlText
		Label66.Location = New System.Drawing.Point(4, 24)
		Label66.Name = "Label66"
		Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label66.Size = New System.Drawing.Size(132, 17)
		Label66.TabIndex = 138
		Label66.Text = "Altura Captor Caixa :"
		_Label11_6.BackColor = System.Drawing.SystemColors.Control
		_Label11_6.Cursor = System.Windows.Forms.Cursors.Default
		_Label11_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		_Label11_6.ForeColor = System.Drawing.SystemColors.ControlText
		_Label11_6.Location = New System.Drawing.Point(4, 72)
		_Label11_6.Name = "_Label11_6"
		_Label11_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label11_6.Size = New System.Drawing.Size(126, 17)
		_Label11_6.TabIndex = 137
		_Label11_6.Text = "Ângulo de proteção :"
		Label63.BackColor = System.Drawing.SystemColors.Control
		Label63.Cursor = System.Windows.Forms.Cursors.Default
		Label63.ForeColor = System.Drawing.SystemColors.ControlText
		Label63.Location = New System.Drawing.Point(168, 72)
		Label63.Name = "Label63"
		Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label63.Size = New System.Drawing.Size(9, 17)
		Label63.TabIndex = 136
		Label63.Text = "°"
		Label62.BackColor = System.Drawing.Color.Transparent
		Label62.Cursor = System.Windows.Forms.Cursors.Default
		Label62.ForeColor = System.Drawing.SystemColors.ControlText
		Label62.Location = New System.Drawing.Point(648, 115)
		Label62.Name = "Label62"
		Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label62.Size = New System.Drawing.Size(97, 17)
		Label62.TabIndex = 135
		Label62.Text = "Captor 2 :"
		Label61.BackColor = System.Drawing.Color.Transparent
		Label61.Cursor = System.Windows.Forms.Cursors.Default
		Label61.ForeColor = System.Drawing.SystemColors.ControlText
		Label61.Location = New System.Drawing.Point(648, 139)
		Label61.Name = "Label61"
		Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label61.Size = New System.Drawing.Size(97, 17)
		Label61.TabIndex = 134
		Label61.Text = "Captor 3 :"
		Image7.Cursor = System.Windows.Forms.Cursors.Default
		Image7.Image = CType(resources.GetObject("Image7.Image"), System.Drawing.Image)
		Image7.Location = New System.Drawing.Point(8, 0)
		Image7.Name = "Image7"
		Image7.Size = New System.Drawing.Size(18, 19)
		Image7.TabIndex = 256
		Image7.TabStop = False
		Frame6.BackColor = System.Drawing.SystemColors.Control
		Frame6.Controls.Add(CommandButton11)
		Frame6.Controls.Add(CommandButton12)
		Frame6.Controls.Add(txtAlt2_Eletro_PredioCom)
		Frame6.Controls.Add(txtAlt_Eletro_PredioCom)
		Frame6.Controls.Add(Picture6)
		Frame6.Controls.Add(txtRaioE_PredioCom)
		Frame6.Controls.Add(txtDistC_PredioCom)
		Frame6.Controls.Add(Label51)
		Frame6.Controls.Add(Image9)
		Frame6.Controls.Add(Label75)
		Frame6.Controls.Add(Label53)
		Frame6.Controls.Add(Label56)
		Frame6.Controls.Add(Label54)
		Frame6.Controls.Add(_Label11_2)
		Frame6.Controls.Add(Label52)
		Frame6.Controls.Add(_Label11_1)
		Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Frame6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
		Frame6.Location = New System.Drawing.Point(4, 4)
		Frame6.Name = "Frame6"
		Frame6.Padding = New System.Windows.Forms.Padding(0)
		Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Frame6.Size = New System.Drawing.Size(826, 101)
		Frame6.TabIndex = 109
		Frame6.TabStop = False
		Frame6.Text = "       MÉTODO ELETROGEOMÉTRICO"
		CommandButton11.BackColor = System.Drawing.Color.Wheat
		CommandButton11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		CommandButton11.ForeColor = System.Drawing.Color.Black
		CommandButton11.Location = New System.Drawing.Point(736, 48)
		CommandButton11.Name = "CommandButton11"
		CommandButton11.Size = New System.Drawing.Size(80, 46)
		CommandButton11.TabIndex = 55
		CommandButton11.Text = "Desenhar captores"
		CommandButton11.UseVisualStyleBackColor = False
		CommandButton12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		CommandButton12.ForeColor = System.Drawing.Color.Black
		CommandButton12.Location = New System.Drawing.Point(736, 18)
		CommandButton12.Name = "CommandButton12"
		CommandButton12.Size = New System.Drawing.Size(80, 25)
		CommandButton12.TabIndex = 54
		CommandButton12.Text = "Modelo"
		CommandButton12.UseVisualStyleBackColor = True
		txtAlt2_Eletro_PredioCom.AcceptsReturn = True
		txtAlt2_Eletro_PredioCom.BackColor = System.Drawing.SystemColors.Window
	End Sub
#End Region 
End Class
