Partial Class frmParaRaio
    Inherits System.Windows.Forms.Form
#Region "Código gerado pelo Windows Form Designer "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParaRaio))
        'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
        'Pode ser modificado usando o Windows Form Designer.
        'Não o modifique usando o editor de códigos.
        Me.txtAlt2_Eletro_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlt2_Eletro_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlt2_Eletro_PredioCom.Location = New System.Drawing.Point(142, 48)
        Me.txtAlt2_Eletro_PredioCom.MaxLength = 0
        Me.txtAlt2_Eletro_PredioCom.Name = "txtAlt2_Eletro_PredioCom"
        Me.txtAlt2_Eletro_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlt2_Eletro_PredioCom.Size = New System.Drawing.Size(41, 20)
        Me.txtAlt2_Eletro_PredioCom.TabIndex = 47
        Me.txtAlt2_Eletro_PredioCom.Text = "1"
        Me.txtAlt_Eletro_PredioCom.AcceptsReturn = True
        Me.txtAlt_Eletro_PredioCom.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlt_Eletro_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlt_Eletro_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlt_Eletro_PredioCom.Location = New System.Drawing.Point(142, 24)
        Me.txtAlt_Eletro_PredioCom.MaxLength = 0
        Me.txtAlt_Eletro_PredioCom.Name = "txtAlt_Eletro_PredioCom"
        Me.txtAlt_Eletro_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlt_Eletro_PredioCom.Size = New System.Drawing.Size(41, 20)
        Me.txtAlt_Eletro_PredioCom.TabIndex = 46
        Me.txtAlt_Eletro_PredioCom.Text = "1"
        Me.Picture6.BackColor = System.Drawing.Color.PowderBlue
        Me.Picture6.Controls.Add(Me.txtNroCaptor_Eletro_PredioComFora)
        Me.Picture6.Controls.Add(Me.txtR2_PredioCom)
        Me.Picture6.Controls.Add(Me.txtNroCaptor_Eletro_PredioCom)
        Me.Picture6.Controls.Add(Me.txtR1_PredioCom)
        Me.Picture6.Controls.Add(Me.Text4)
        Me.Picture6.Controls.Add(Me.Text3)
        Me.Picture6.Controls.Add(Me.Label113)
        Me.Picture6.Controls.Add(Me.Label104)
        Me.Picture6.Controls.Add(Me.Label103)
        Me.Picture6.Controls.Add(Me.Label50)
        Me.Picture6.Controls.Add(Me.Label49)
        Me.Picture6.Controls.Add(Me.Label48)
        Me.Picture6.Controls.Add(Me.Label47)
        Me.Picture6.Controls.Add(Me.Label46)
        Me.Picture6.Controls.Add(Me.Label45)
        Me.Picture6.Controls.Add(Me.Label44)
        Me.Picture6.Controls.Add(Me.Label43)
        Me.Picture6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture6.Location = New System.Drawing.Point(220, 18)
        Me.Picture6.Name = "Picture6"
        Me.Picture6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture6.Size = New System.Drawing.Size(510, 76)
        Me.Picture6.TabIndex = 49
        Me.Picture6.TabStop = True
        Me.txtNroCaptor_Eletro_PredioComFora.AcceptsReturn = True
        Me.txtNroCaptor_Eletro_PredioComFora.BackColor = System.Drawing.SystemColors.Window
        Me.txtNroCaptor_Eletro_PredioComFora.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNroCaptor_Eletro_PredioComFora.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNroCaptor_Eletro_PredioComFora.Location = New System.Drawing.Point(460, 49)
        Me.txtNroCaptor_Eletro_PredioComFora.MaxLength = 0
        Me.txtNroCaptor_Eletro_PredioComFora.Name = "txtNroCaptor_Eletro_PredioComFora"
        Me.txtNroCaptor_Eletro_PredioComFora.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNroCaptor_Eletro_PredioComFora.Size = New System.Drawing.Size(34, 20)
        Me.txtNroCaptor_Eletro_PredioComFora.TabIndex = 53
        Me.txtR2_PredioCom.AcceptsReturn = True
        Me.txtR2_PredioCom.BackColor = System.Drawing.SystemColors.Window
        Me.txtR2_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtR2_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtR2_PredioCom.Location = New System.Drawing.Point(176, 49)
        Me.txtR2_PredioCom.MaxLength = 0
        Me.txtR2_PredioCom.Name = "txtR2_PredioCom"
        Me.txtR2_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtR2_PredioCom.Size = New System.Drawing.Size(34, 20)
        Me.txtR2_PredioCom.TabIndex = 51
        Me.txtNroCaptor_Eletro_PredioCom.AcceptsReturn = True
        Me.txtNroCaptor_Eletro_PredioCom.BackColor = System.Drawing.SystemColors.Window
        Me.txtNroCaptor_Eletro_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNroCaptor_Eletro_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNroCaptor_Eletro_PredioCom.Location = New System.Drawing.Point(460, 25)
        Me.txtNroCaptor_Eletro_PredioCom.MaxLength = 0
        Me.txtNroCaptor_Eletro_PredioCom.Name = "txtNroCaptor_Eletro_PredioCom"
        Me.txtNroCaptor_Eletro_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNroCaptor_Eletro_PredioCom.Size = New System.Drawing.Size(34, 20)
        Me.txtNroCaptor_Eletro_PredioCom.TabIndex = 52
        Me.txtR1_PredioCom.AcceptsReturn = True
        Me.txtR1_PredioCom.BackColor = System.Drawing.SystemColors.Window
        Me.txtR1_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtR1_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtR1_PredioCom.Location = New System.Drawing.Point(176, 25)
        Me.txtR1_PredioCom.MaxLength = 0
        Me.txtR1_PredioCom.Name = "txtR1_PredioCom"
        Me.txtR1_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtR1_PredioCom.Size = New System.Drawing.Size(34, 20)
        Me.txtR1_PredioCom.TabIndex = 50
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.SystemColors.Window
        Me.Text4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text4.Location = New System.Drawing.Point(56, 120)
        Me.Text4.MaxLength = 0
        Me.Text4.Name = "Text4"
        Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text4.Size = New System.Drawing.Size(73, 20)
        Me.Text4.TabIndex = 112
        Me.Text4.Visible = False
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.SystemColors.Window
        Me.Text3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(56, 128)
        Me.Text3.MaxLength = 0
        Me.Text3.Name = "Text3"
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(73, 20)
        Me.Text3.TabIndex = 111
        Me.Text3.Visible = False
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        Me.Label113.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label113.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label113.Location = New System.Drawing.Point(245, 49)
        Me.Label113.Name = "Label113"
        Me.Label113.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label113.Size = New System.Drawing.Size(223, 18)
        Me.Label113.TabIndex = 195
        Me.Label113.Text = "Quantidade de captores fora da caixa:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label104.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label104.Location = New System.Drawing.Point(214, 49)
        Me.Label104.Name = "Label104"
        Me.Label104.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label104.Size = New System.Drawing.Size(23, 17)
        Me.Label104.TabIndex = 175
        Me.Label104.Text = "(m)"
        Me.Label103.BackColor = System.Drawing.Color.Transparent
        Me.Label103.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label103.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label103.Location = New System.Drawing.Point(7, 49)
        Me.Label103.Name = "Label103"
        Me.Label103.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label103.Size = New System.Drawing.Size(178, 17)
        Me.Label103.TabIndex = 174
        Me.Label103.Text = "Raio proteção fora da caixa:"
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(245, 25)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(207, 17)
        Me.Label50.TabIndex = 120
        Me.Label50.Text = "Quantidade de captores na caixa:"
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(7, 27)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(161, 17)
        Me.Label49.TabIndex = 119
        Me.Label49.Text = "Raio proteção na caixa:"
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(4, 4)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(265, 17)
        Me.Label48.TabIndex = 118
        Me.Label48.Text = "Resultados :"
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(214, 25)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(23, 17)
        Me.Label47.TabIndex = 117
        Me.Label47.Text = "(m)"
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(16, 120)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(33, 17)
        Me.Label46.TabIndex = 116
        Me.Label46.Text = "R2 ="
        Me.Label46.Visible = False
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(136, 120)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(17, 17)
        Me.Label45.TabIndex = 115
        Me.Label45.Text = "(m)"
        Me.Label45.Visible = False
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(16, 128)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(33, 17)
        Me.Label44.TabIndex = 114
        Me.Label44.Text = "R3 ="
        Me.Label44.Visible = False
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(136, 128)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(17, 17)
        Me.Label43.TabIndex = 113
        Me.Label43.Text = "(m)"
        Me.Label43.Visible = False
        Me.txtRaioE_PredioCom.AcceptsReturn = True
        Me.txtRaioE_PredioCom.BackColor = System.Drawing.SystemColors.Window
        Me.txtRaioE_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRaioE_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRaioE_PredioCom.Location = New System.Drawing.Point(142, 72)
        Me.txtRaioE_PredioCom.MaxLength = 0
        Me.txtRaioE_PredioCom.Name = "txtRaioE_PredioCom"
        Me.txtRaioE_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRaioE_PredioCom.Size = New System.Drawing.Size(41, 20)
        Me.txtRaioE_PredioCom.TabIndex = 48
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(185, 72)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(21, 13)
        Me.Label51.TabIndex = 252
        Me.Label51.Text = "(m)"
        Me.Image9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image9.Image = CType(resources.GetObject("Image9.Image"), System.Drawing.Image)
        Me.Image9.Location = New System.Drawing.Point(8, 0)
        Me.Image9.Name = "Image9"
        Me.Image9.Size = New System.Drawing.Size(18, 19)
        Me.Image9.TabIndex = 255
        Me.Image9.TabStop = False
        Me.Label75.BackColor = System.Drawing.SystemColors.Control
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(185, 48)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label75.Size = New System.Drawing.Size(23, 17)
        Me.Label75.TabIndex = 177
        Me.Label75.Text = "(m)"
        Me.Label53.BackColor = System.Drawing.SystemColors.Control
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(8, 48)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(156, 17)
        Me.Label53.TabIndex = 176
        Me.Label53.Text = "Altura Captor fora Caixa :"
        Me.Label56.BackColor = System.Drawing.SystemColors.Control
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(185, 24)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(23, 17)
        Me.Label56.TabIndex = 125
        Me.Label56.Text = "(m)"
        Me.Label54.BackColor = System.Drawing.SystemColors.Control
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(8, 24)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(124, 17)
        Me.Label54.TabIndex = 124
        Me.Label54.Text = "Altura Captor Caixa :"
        Me._Label11_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._Label11_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_2.Location = New System.Drawing.Point(8, 72)
        Me._Label11_2.Name = "_Label11_2"
        Me._Label11_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_2.Size = New System.Drawing.Size(132, 17)
        Me._Label11_2.TabIndex = 122
        Me._Label11_2.Text = "Raio da esfera :"
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(740, 115)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(41, 17)
        Me.Label52.TabIndex = 123
        Me.Label52.Text = "(m)"
        Me.Label52.Visible = False
        Me._Label11_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_1.Location = New System.Drawing.Point(652, 117)
        Me._Label11_1.Name = "_Label11_1"
        Me._Label11_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_1.Size = New System.Drawing.Size(129, 17)
        Me._Label11_1.TabIndex = 121
        Me._Label11_1.Text = "Dist. função da Corrente :"
        Me._Label11_1.Visible = False
        Me.PicGeral.BackColor = System.Drawing.SystemColors.Control
        Me.PicGeral.Controls.Add(Me.Frame3)
        Me.PicGeral.Controls.Add(Me.Frame1)
        Me.PicGeral.Controls.Add(Me.Frame2)
        Me.PicGeral.Controls.Add(Me.lblGaiola)
        Me.PicGeral.Controls.Add(Me.lblFranklin)
        Me.PicGeral.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicGeral.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicGeral.Location = New System.Drawing.Point(8, 182)
        Me.PicGeral.Name = "PicGeral"
        Me.PicGeral.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicGeral.Size = New System.Drawing.Size(836, 318)
        Me.PicGeral.TabIndex = 72
        Me.PicGeral.TabStop = True
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.btnMalha)
        Me.Frame3.Controls.Add(Me.CommandButton16)
        Me.Frame3.Controls.Add(Me.CommandButton7)
        Me.Frame3.Controls.Add(Me.Picture3)
        Me.Frame3.Controls.Add(Me.Picture4)
        Me.Frame3.Controls.Add(Me.txtRaioF)
        Me.Frame3.Controls.Add(Me.txtLargura)
        Me.Frame3.Controls.Add(Me._Label11_9)
        Me.Frame3.Controls.Add(Me._Label11_10)
        Me.Frame3.Controls.Add(Me.Label23)
        Me.Frame3.Controls.Add(Me.Label24)
        Me.Frame3.Controls.Add(Me.Image4)
        Me.Frame3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame3.Location = New System.Drawing.Point(4, 212)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(826, 100)
        Me.Frame3.TabIndex = 27
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "       MÉTODO DA GAIOLA DE FARADAY"
        Me.btnMalha.BackColor = System.Drawing.Color.Wheat
        Me.btnMalha.Enabled = False
        Me.btnMalha.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMalha.ForeColor = System.Drawing.Color.Black
        Me.btnMalha.Location = New System.Drawing.Point(736, 44)
        Me.btnMalha.Name = "btnMalha"
        Me.btnMalha.Size = New System.Drawing.Size(80, 49)
        Me.btnMalha.TabIndex = 265
        Me.btnMalha.Text = "Desenhar Malha"
        Me.btnMalha.UseVisualStyleBackColor = False
        Me.CommandButton16.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton16.ForeColor = System.Drawing.Color.Black
        Me.CommandButton16.Location = New System.Drawing.Point(799, 13)
        Me.CommandButton16.Name = "CommandButton16"
        Me.CommandButton16.Size = New System.Drawing.Size(17, 25)
        Me.CommandButton16.TabIndex = 37
        Me.CommandButton16.Text = "?"
        Me.CommandButton16.UseVisualStyleBackColor = True
        Me.CommandButton7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton7.ForeColor = System.Drawing.Color.Black
        Me.CommandButton7.Location = New System.Drawing.Point(736, 13)
        Me.CommandButton7.Name = "CommandButton7"
        Me.CommandButton7.Size = New System.Drawing.Size(60, 25)
        Me.CommandButton7.TabIndex = 36
        Me.CommandButton7.Text = "Modelo"
        Me.CommandButton7.UseVisualStyleBackColor = True
        Me.Picture3.BackColor = System.Drawing.Color.PowderBlue
        Me.Picture3.Controls.Add(Me.txtLargMalha)
        Me.Picture3.Controls.Add(Me.txtCompMalha)
        Me.Picture3.Controls.Add(Me.Label30)
        Me.Picture3.Controls.Add(Me.Label34)
        Me.Picture3.Controls.Add(Me.Label21)
        Me.Picture3.Controls.Add(Me.Label19)
        Me.Picture3.Controls.Add(Me.Label33)
        Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture3.Location = New System.Drawing.Point(476, 12)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture3.Size = New System.Drawing.Size(254, 82)
        Me.Picture3.TabIndex = 33
        Me.Picture3.TabStop = True
        Me.txtLargMalha.AcceptsReturn = True
        Me.txtLargMalha.BackColor = System.Drawing.SystemColors.Window
        Me.txtLargMalha.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLargMalha.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLargMalha.Location = New System.Drawing.Point(187, 49)
        Me.txtLargMalha.MaxLength = 0
        Me.txtLargMalha.Name = "txtLargMalha"
        Me.txtLargMalha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLargMalha.Size = New System.Drawing.Size(37, 22)
        Me.txtLargMalha.TabIndex = 35
        Me.txtCompMalha.AcceptsReturn = True
        Me.txtCompMalha.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompMalha.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompMalha.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompMalha.Location = New System.Drawing.Point(187, 25)
        Me.txtCompMalha.MaxLength = 0
        Me.txtCompMalha.Name = "txtCompMalha"
        Me.txtCompMalha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompMalha.Size = New System.Drawing.Size(37, 22)
        Me.txtCompMalha.TabIndex = 34
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(2, 51)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(193, 17)
        Me.Label30.TabIndex = 216
        Me.Label30.Text = "Qtde. de linhas na largura :"
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(227, 49)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(23, 17)
        Me.Label34.TabIndex = 215
        Me.Label34.Text = "(m)"
        Me.Label34.Visible = False
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(1, 3)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(247, 17)
        Me.Label21.TabIndex = 214
        Me.Label21.Text = "2 - Cálculo malha na largura :"
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(2, 27)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(193, 17)
        Me.Label19.TabIndex = 213
        Me.Label19.Text = "Qtde. de linhas no comprimento :"
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(227, 25)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(23, 17)
        Me.Label33.TabIndex = 212
        Me.Label33.Text = "(m)"
        Me.Label33.Visible = False
        Me.Picture4.BackColor = System.Drawing.Color.PowderBlue
        Me.Picture4.Controls.Add(Me.txtLargFaraday)
        Me.Picture4.Controls.Add(Me.txtCompFaraday)
        Me.Picture4.Controls.Add(Me.Label42)
        Me.Picture4.Controls.Add(Me.Label29)
        Me.Picture4.Controls.Add(Me.Label32)
        Me.Picture4.Controls.Add(Me.Label27)
        Me.Picture4.Controls.Add(Me.Label28)
        Me.Picture4.Controls.Add(Me.Label31)
        Me.Picture4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture4.Location = New System.Drawing.Point(210, 12)
        Me.Picture4.Name = "Picture4"
        Me.Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture4.Size = New System.Drawing.Size(261, 82)
        Me.Picture4.TabIndex = 30
        Me.Picture4.TabStop = True
        Me.txtLargFaraday.AcceptsReturn = True
        Me.txtLargFaraday.BackColor = System.Drawing.SystemColors.Window
        Me.txtLargFaraday.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLargFaraday.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLargFaraday.Location = New System.Drawing.Point(193, 49)
        Me.txtLargFaraday.MaxLength = 0
        Me.txtLargFaraday.Name = "txtLargFaraday"
        Me.txtLargFaraday.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLargFaraday.Size = New System.Drawing.Size(37, 22)
        Me.txtLargFaraday.TabIndex = 32
        Me.txtCompFaraday.AcceptsReturn = True
        Me.txtCompFaraday.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompFaraday.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompFaraday.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompFaraday.Location = New System.Drawing.Point(193, 25)
        Me.txtCompFaraday.MaxLength = 0
        Me.txtCompFaraday.Name = "txtCompFaraday"
        Me.txtCompFaraday.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompFaraday.Size = New System.Drawing.Size(37, 22)
        Me.txtCompFaraday.TabIndex = 31
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(234, 25)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(23, 17)
        Me.Label42.TabIndex = 208
        Me.Label42.Text = "(m)"
        Me.Label42.Visible = False
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(3, 49)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(193, 17)
        Me.Label29.TabIndex = 207
        Me.Label29.Text = "Qtde. de linhas na largura :"
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(234, 49)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(23, 17)
        Me.Label32.TabIndex = 206
        Me.Label32.Text = "(m)"
        Me.Label32.Visible = False
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(3, 4)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(246, 17)
        Me.Label27.TabIndex = 205
        Me.Label27.Text = "1 - Cálculo malha no comprimento :"
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(3, 25)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(193, 17)
        Me.Label28.TabIndex = 204
        Me.Label28.Text = "Qtde. de linhas no comprimento :"
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(263, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(51, 17)
        Me.Label31.TabIndex = 203
        Me.Label31.Text = "(m)"
        Me.txtRaioF.AcceptsReturn = True
        Me.txtRaioF.BackColor = System.Drawing.SystemColors.Window
        Me.txtRaioF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRaioF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRaioF.Location = New System.Drawing.Point(136, 71)
        Me.txtRaioF.MaxLength = 0
        Me.txtRaioF.Name = "txtRaioF"
        Me.txtRaioF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRaioF.Size = New System.Drawing.Size(41, 22)
        Me.txtRaioF.TabIndex = 29
        Me.txtRaioF.Visible = False
        Me.txtLargura.AcceptsReturn = True
        Me.txtLargura.BackColor = System.Drawing.SystemColors.Window
        Me.txtLargura.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLargura.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLargura.Location = New System.Drawing.Point(136, 27)
        Me.txtLargura.MaxLength = 0
        Me.txtLargura.Name = "txtLargura"
        Me.txtLargura.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLargura.Size = New System.Drawing.Size(41, 22)
        Me.txtLargura.TabIndex = 28
        Me._Label11_9.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label11_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_9.Location = New System.Drawing.Point(7, 71)
        Me._Label11_9.Name = "_Label11_9"
        Me._Label11_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_9.Size = New System.Drawing.Size(120, 17)
        Me._Label11_9.TabIndex = 220
        Me._Label11_9.Text = "Raio da esfera : "
        Me._Label11_9.Visible = False
        Me._Label11_10.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label11_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_10.Location = New System.Drawing.Point(7, 27)
        Me._Label11_10.Name = "_Label11_10"
        Me._Label11_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_10.Size = New System.Drawing.Size(122, 28)
        Me._Label11_10.TabIndex = 219
        Me._Label11_10.Text = "Largura do módulo da Malha :"
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(183, 27)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(24, 17)
        Me.Label23.TabIndex = 218
        Me.Label23.Text = "(m)"
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(183, 71)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(24, 17)
        Me.Label24.TabIndex = 217
        Me.Label24.Text = "(m)"
        Me.Label24.Visible = False
        Me.Image4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image4.Image = CType(resources.GetObject("Image4.Image"), System.Drawing.Image)
        Me.Image4.Location = New System.Drawing.Point(8, 0)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(18, 19)
        Me.Image4.TabIndex = 264
        Me.Image4.TabStop = False
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtCap1)
        Me.Frame1.Controls.Add(Me.lblFar2)
        Me.Frame1.Controls.Add(Me.Picture2)
        Me.Frame1.Controls.Add(Me.CommandButton15)
        Me.Frame1.Controls.Add(Me.CommandButton4)
        Me.Frame1.Controls.Add(Me.txtC3)
        Me.Frame1.Controls.Add(Me.txtC2)
        Me.Frame1.Controls.Add(Me.txtAng)
        Me.Frame1.Controls.Add(Me.lblObs)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.Label14)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me._Label11_0)
        Me.Frame1.Controls.Add(Me._Label11_7)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Image3)
        Me.Frame1.Controls.Add(Me.PicRes_Frankling)
        Me.Frame1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame1.Location = New System.Drawing.Point(4, 106)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(825, 104)
        Me.Frame1.TabIndex = 18
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "       MÉTODO FRANKLIN"
        Me.txtCap1.AcceptsReturn = True
        Me.txtCap1.BackColor = System.Drawing.SystemColors.Window
        Me.txtCap1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCap1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCap1.Location = New System.Drawing.Point(136, 24)
        Me.txtCap1.MaxLength = 0
        Me.txtCap1.Name = "txtCap1"
        Me.txtCap1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCap1.Size = New System.Drawing.Size(41, 22)
        Me.txtCap1.TabIndex = 19
        Me.txtCap1.Text = "1"
        Me.lblFar2.BackColor = System.Drawing.SystemColors.Control
        Me.lblFar2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFar2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFar2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFar2.Location = New System.Drawing.Point(470, 11)
        Me.lblFar2.Name = "lblFar2"
        Me.lblFar2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFar2.Size = New System.Drawing.Size(255, 55)
        Me.lblFar2.TabIndex = 266
        Me.lblFar2.Text = "ATENÇÃO: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Para estuturas com altura superior a 60 metros, é aconselhável a utilização do método GAIOLA DE FARADAY. "
        Me.lblFar2.Visible = False
        Me.Picture2.BackColor = System.Drawing.Color.PowderBlue
        Me.Picture2.Controls.Add(Me.txtNroCaptorLarg_Frank)
        Me.Picture2.Controls.Add(Me.txtNroCaptor_Frank)
        Me.Picture2.Controls.Add(Me.txtC1)
        Me.Picture2.Controls.Add(Me.Label110)
        Me.Picture2.Controls.Add(Me.Label16)
        Me.Picture2.Controls.Add(Me.Label13)
        Me.Picture2.Controls.Add(Me.Label7)
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture2.Location = New System.Drawing.Point(210, 10)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(257, 88)
        Me.Picture2.TabIndex = 21
        Me.Picture2.TabStop = True
        Me.txtNroCaptorLarg_Frank.AcceptsReturn = True
        Me.txtNroCaptorLarg_Frank.BackColor = System.Drawing.SystemColors.Window
        Me.txtNroCaptorLarg_Frank.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNroCaptorLarg_Frank.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNroCaptorLarg_Frank.Location = New System.Drawing.Point(183, 58)
        Me.txtNroCaptorLarg_Frank.MaxLength = 0
        Me.txtNroCaptorLarg_Frank.Name = "txtNroCaptorLarg_Frank"
        Me.txtNroCaptorLarg_Frank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNroCaptorLarg_Frank.Size = New System.Drawing.Size(41, 22)
        Me.txtNroCaptorLarg_Frank.TabIndex = 24
        Me.txtNroCaptorLarg_Frank.Visible = False
        Me.txtNroCaptor_Frank.AcceptsReturn = True
        Me.txtNroCaptor_Frank.BackColor = System.Drawing.SystemColors.Window
        Me.txtNroCaptor_Frank.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNroCaptor_Frank.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNroCaptor_Frank.Location = New System.Drawing.Point(183, 33)
        Me.txtNroCaptor_Frank.MaxLength = 0
        Me.txtNroCaptor_Frank.Name = "txtNroCaptor_Frank"
        Me.txtNroCaptor_Frank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNroCaptor_Frank.Size = New System.Drawing.Size(41, 22)
        Me.txtNroCaptor_Frank.TabIndex = 23
        Me.txtC1.AcceptsReturn = True
        Me.txtC1.BackColor = System.Drawing.SystemColors.Window
        Me.txtC1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtC1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtC1.Location = New System.Drawing.Point(183, 9)
        Me.txtC1.MaxLength = 0
        Me.txtC1.Name = "txtC1"
        Me.txtC1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtC1.Size = New System.Drawing.Size(41, 22)
        Me.txtC1.TabIndex = 22
        Me.Label110.BackColor = System.Drawing.Color.Transparent
        Me.Label110.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label110.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label110.Location = New System.Drawing.Point(4, 62)
        Me.Label110.Name = "Label110"
        Me.Label110.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label110.Size = New System.Drawing.Size(119, 17)
        Me.Label110.TabIndex = 190
        Me.Label110.Text = "Total Captor Largura : "
        Me.Label110.Visible = False
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(4, 30)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(182, 31)
        Me.Label16.TabIndex = 78
        Me.Label16.Text = "Qtd. Min. captores :"
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(4, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(155, 15)
        Me.Label13.TabIndex = 76
        Me.Label13.Text = "Raio de proteção :"
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(225, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(22, 17)
        Me.Label7.TabIndex = 75
        Me.Label7.Text = "(m)"
        Me.CommandButton15.BackColor = System.Drawing.Color.Wheat
        Me.CommandButton15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton15.ForeColor = System.Drawing.Color.Black
        Me.CommandButton15.Location = New System.Drawing.Point(736, 48)
        Me.CommandButton15.Name = "CommandButton15"
        Me.CommandButton15.Size = New System.Drawing.Size(80, 49)
        Me.CommandButton15.TabIndex = 26
        Me.CommandButton15.Text = "Desenhar captores"
        Me.CommandButton15.UseVisualStyleBackColor = False
        Me.CommandButton4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton4.ForeColor = System.Drawing.Color.Black
        Me.CommandButton4.Location = New System.Drawing.Point(736, 16)
        Me.CommandButton4.Name = "CommandButton4"
        Me.CommandButton4.Size = New System.Drawing.Size(80, 25)
        Me.CommandButton4.TabIndex = 25
        Me.CommandButton4.Text = "Modelo"
        Me.CommandButton4.UseVisualStyleBackColor = True
        Me.txtC3.AcceptsReturn = True
        Me.txtC3.BackColor = System.Drawing.SystemColors.Window
        Me.txtC3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtC3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtC3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtC3.Location = New System.Drawing.Point(708, 126)
        Me.txtC3.MaxLength = 0
        Me.txtC3.Name = "txtC3"
        Me.txtC3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtC3.Size = New System.Drawing.Size(81, 22)
        Me.txtC3.TabIndex = 80
        Me.txtC2.AcceptsReturn = True
        Me.txtC2.BackColor = System.Drawing.SystemColors.Window
        Me.txtC2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtC2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtC2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtC2.Location = New System.Drawing.Point(708, 107)
        Me.txtC2.MaxLength = 0
        Me.txtC2.Name = "txtC2"
        Me.txtC2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtC2.Size = New System.Drawing.Size(81, 22)
        Me.txtC2.TabIndex = 79
        Me.txtC2.Visible = False
        Me.txtAng.AcceptsReturn = True
        Me.txtAng.BackColor = System.Drawing.SystemColors.Window
        Me.txtAng.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAng.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAng.Location = New System.Drawing.Point(136, 48)
        Me.txtAng.MaxLength = 0
        Me.txtAng.Name = "txtAng"
        Me.txtAng.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAng.Size = New System.Drawing.Size(41, 22)
        Me.txtAng.TabIndex = 20
        Me.lblObs.BackColor = System.Drawing.Color.Transparent
        Me.lblObs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblObs.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObs.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblObs.Location = New System.Drawing.Point(37, 72)
        Me.lblObs.Name = "lblObs"
        Me.lblObs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblObs.Size = New System.Drawing.Size(172, 27)
        Me.lblObs.TabIndex = 83
        Me.lblObs.Text = "-"
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(660, 126)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(97, 17)
        Me.Label15.TabIndex = 88
        Me.Label15.Text = "Captor 3 :"
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(660, 102)
        Me.Label14.Name = "Label14"
    End Sub
#End Region 
End Class
