Partial Class frmParaRaio
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParaRaio))
        Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(97, 17)
        Me.Label14.TabIndex = 87
        Me.Label14.Text = "Captor 2 :"
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(185, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(9, 17)
        Me.Label12.TabIndex = 86
        Me.Label12.Text = "°"
        Me._Label11_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_0.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label11_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_0.Location = New System.Drawing.Point(5, 48)
        Me._Label11_0.Name = "_Label11_0"
        Me._Label11_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_0.Size = New System.Drawing.Size(137, 17)
        Me._Label11_0.TabIndex = 85
        Me._Label11_0.Text = "Ângulo de proteção :"
        Me._Label11_7.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label11_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_7.Location = New System.Drawing.Point(5, 72)
        Me._Label11_7.Name = "_Label11_7"
        Me._Label11_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_7.Size = New System.Drawing.Size(37, 17)
        Me._Label11_7.TabIndex = 84
        Me._Label11_7.Text = "Obs :"
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(155, 17)
        Me.Label1.TabIndex = 82
        Me.Label1.Text = "Altura do Captor :"
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(185, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(23, 17)
        Me.Label2.TabIndex = 81
        Me.Label2.Text = "(m)"
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
        Me.Image3.Location = New System.Drawing.Point(8, 0)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(18, 19)
        Me.Image3.TabIndex = 258
        Me.Image3.TabStop = False
        Me.PicRes_Frankling.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PicRes_Frankling.Controls.Add(Me.Label109)
        Me.PicRes_Frankling.Controls.Add(Me.Label106)
        Me.PicRes_Frankling.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicRes_Frankling.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicRes_Frankling.Location = New System.Drawing.Point(210, 10)
        Me.PicRes_Frankling.Name = "PicRes_Frankling"
        Me.PicRes_Frankling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicRes_Frankling.Size = New System.Drawing.Size(257, 88)
        Me.PicRes_Frankling.TabIndex = 187
        Me.PicRes_Frankling.TabStop = True
        Me.PicRes_Frankling.Visible = False
        Me.Label109.BackColor = System.Drawing.Color.Transparent
        Me.Label109.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label109.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label109.Location = New System.Drawing.Point(1, 1)
        Me.Label109.Name = "Label109"
        Me.Label109.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label109.Size = New System.Drawing.Size(81, 17)
        Me.Label109.TabIndex = 189
        Me.Label109.Text = "Resultados :"
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label106.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label106.Location = New System.Drawing.Point(8, 16)
        Me.Label106.Name = "Label106"
        Me.Label106.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label106.Size = New System.Drawing.Size(244, 64)
        Me.Label106.TabIndex = 188
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.lblFar1)
        Me.Frame2.Controls.Add(Me.Picture5)
        Me.Frame2.Controls.Add(Me.CommandButton13)
        Me.Frame2.Controls.Add(Me.CommandButton5)
        Me.Frame2.Controls.Add(Me.txtRaioE)
        Me.Frame2.Controls.Add(Me.txtAlt_Eletro)
        Me.Frame2.Controls.Add(Me.txtDistC)
        Me.Frame2.Controls.Add(Me.Label26)
        Me.Frame2.Controls.Add(Me.Image2)
        Me.Frame2.Controls.Add(Me._Label11_5)
        Me.Frame2.Controls.Add(Me._Label11_4)
        Me.Frame2.Controls.Add(Me.Label25)
        Me.Frame2.Controls.Add(Me._Label11_8)
        Me.Frame2.Controls.Add(Me.Label22)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.PicRes_Eletro)
        Me.Frame2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame2.Location = New System.Drawing.Point(4, 4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(826, 100)
        Me.Frame2.TabIndex = 9
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "       MÉTODO ELETROGEOMÉTRICO"
        Me.lblFar1.BackColor = System.Drawing.SystemColors.Control
        Me.lblFar1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFar1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFar1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFar1.Location = New System.Drawing.Point(472, 14)
        Me.lblFar1.Name = "lblFar1"
        Me.lblFar1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFar1.Size = New System.Drawing.Size(255, 55)
        Me.lblFar1.TabIndex = 265
        Me.lblFar1.Text = "ATENÇÃO: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Para estuturas com altura superior a 60 metros, é aconselhável a utilização do método GAIO" & _
            "LA DE FARADAY. "
        Me.lblFar1.Visible = False
        Me.Picture5.BackColor = System.Drawing.Color.PowderBlue
        Me.Picture5.Controls.Add(Me.txtNroCaptorLarg_Eletro)
        Me.Picture5.Controls.Add(Me.txtR3)
        Me.Picture5.Controls.Add(Me.txtR2)
        Me.Picture5.Controls.Add(Me.txtR1)
        Me.Picture5.Controls.Add(Me.txtNroCaptor_Eletro)
        Me.Picture5.Controls.Add(Me.Label111)
        Me.Picture5.Controls.Add(Me.Label41)
        Me.Picture5.Controls.Add(Me.Label40)
        Me.Picture5.Controls.Add(Me.Label39)
        Me.Picture5.Controls.Add(Me.Label37)
        Me.Picture5.Controls.Add(Me.Label35)
        Me.Picture5.Controls.Add(Me.Label17)
        Me.Picture5.Controls.Add(Me.Label8)
        Me.Picture5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture5.Location = New System.Drawing.Point(210, 11)
        Me.Picture5.Name = "Picture5"
        Me.Picture5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture5.Size = New System.Drawing.Size(257, 85)
        Me.Picture5.TabIndex = 12
        Me.Picture5.TabStop = True
        Me.txtNroCaptorLarg_Eletro.AcceptsReturn = True
        Me.txtNroCaptorLarg_Eletro.BackColor = System.Drawing.SystemColors.Window
        Me.txtNroCaptorLarg_Eletro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNroCaptorLarg_Eletro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNroCaptorLarg_Eletro.Location = New System.Drawing.Point(184, 56)
        Me.txtNroCaptorLarg_Eletro.MaxLength = 0
        Me.txtNroCaptorLarg_Eletro.Name = "txtNroCaptorLarg_Eletro"
        Me.txtNroCaptorLarg_Eletro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNroCaptorLarg_Eletro.Size = New System.Drawing.Size(41, 22)
        Me.txtNroCaptorLarg_Eletro.TabIndex = 15
        Me.txtNroCaptorLarg_Eletro.Visible = False
        Me.txtR3.AcceptsReturn = True
        Me.txtR3.BackColor = System.Drawing.SystemColors.Window
        Me.txtR3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtR3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtR3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtR3.Location = New System.Drawing.Point(56, 128)
        Me.txtR3.MaxLength = 0
        Me.txtR3.Name = "txtR3"
        Me.txtR3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtR3.Size = New System.Drawing.Size(73, 22)
        Me.txtR3.TabIndex = 92
        Me.txtR3.Visible = False
        Me.txtR2.AcceptsReturn = True
        Me.txtR2.BackColor = System.Drawing.SystemColors.Window
        Me.txtR2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtR2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtR2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtR2.Location = New System.Drawing.Point(56, 120)
        Me.txtR2.MaxLength = 0
        Me.txtR2.Name = "txtR2"
        Me.txtR2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtR2.Size = New System.Drawing.Size(73, 22)
        Me.txtR2.TabIndex = 91
        Me.txtR2.Visible = False
        Me.txtR1.AcceptsReturn = True
        Me.txtR1.BackColor = System.Drawing.SystemColors.Window
        Me.txtR1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtR1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtR1.Location = New System.Drawing.Point(184, 8)
        Me.txtR1.MaxLength = 0
        Me.txtR1.Name = "txtR1"
        Me.txtR1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtR1.Size = New System.Drawing.Size(41, 22)
        Me.txtR1.TabIndex = 13
        Me.txtNroCaptor_Eletro.AcceptsReturn = True
        Me.txtNroCaptor_Eletro.BackColor = System.Drawing.SystemColors.Window
        Me.txtNroCaptor_Eletro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNroCaptor_Eletro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNroCaptor_Eletro.Location = New System.Drawing.Point(184, 32)
        Me.txtNroCaptor_Eletro.MaxLength = 0
        Me.txtNroCaptor_Eletro.Name = "txtNroCaptor_Eletro"
        Me.txtNroCaptor_Eletro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNroCaptor_Eletro.Size = New System.Drawing.Size(41, 22)
        Me.txtNroCaptor_Eletro.TabIndex = 14
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label111.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label111.Location = New System.Drawing.Point(5, 63)
        Me.Label111.Name = "Label111"
        Me.Label111.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label111.Size = New System.Drawing.Size(128, 17)
        Me.Label111.TabIndex = 191
        Me.Label111.Text = "Total Captor Largura : "
        Me.Label111.Visible = False
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(136, 128)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(17, 17)
        Me.Label41.TabIndex = 100
        Me.Label41.Text = "(m)"
        Me.Label41.Visible = False
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(16, 128)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(33, 17)
        Me.Label40.TabIndex = 99
        Me.Label40.Text = "R3 ="
        Me.Label40.Visible = False
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(136, 120)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(17, 17)
        Me.Label39.TabIndex = 98
        Me.Label39.Text = "(m)"
        Me.Label39.Visible = False
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(16, 120)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(33, 17)
        Me.Label37.TabIndex = 97
        Me.Label37.Text = "R2 ="
        Me.Label37.Visible = False
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(225, 8)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(23, 17)
        Me.Label35.TabIndex = 96
        Me.Label35.Text = "(m)"
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(5, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(107, 17)
        Me.Label17.TabIndex = 94
        Me.Label17.Text = "Raio de proteção :"
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(5, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(184, 28)
        Me.Label8.TabIndex = 93
        Me.Label8.Text = "Qtd. Min. de captores :"
        Me.CommandButton13.BackColor = System.Drawing.Color.Wheat
        Me.CommandButton13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton13.ForeColor = System.Drawing.Color.Black
        Me.CommandButton13.Location = New System.Drawing.Point(736, 47)
        Me.CommandButton13.Name = "CommandButton13"
        Me.CommandButton13.Size = New System.Drawing.Size(80, 45)
        Me.CommandButton13.TabIndex = 17
        Me.CommandButton13.Text = "Desenhar captores"
        Me.CommandButton13.UseVisualStyleBackColor = False
        Me.CommandButton5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton5.ForeColor = System.Drawing.Color.Black
        Me.CommandButton5.Location = New System.Drawing.Point(736, 16)
        Me.CommandButton5.Name = "CommandButton5"
        Me.CommandButton5.Size = New System.Drawing.Size(80, 25)
        Me.CommandButton5.TabIndex = 16
        Me.CommandButton5.Text = "Modelo"
        Me.CommandButton5.UseVisualStyleBackColor = True
        Me.txtRaioE.AcceptsReturn = True
        Me.txtRaioE.BackColor = System.Drawing.SystemColors.Window
        Me.txtRaioE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRaioE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRaioE.Location = New System.Drawing.Point(136, 48)
        Me.txtRaioE.MaxLength = 0
        Me.txtRaioE.Name = "txtRaioE"
        Me.txtRaioE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRaioE.Size = New System.Drawing.Size(41, 22)
        Me.txtRaioE.TabIndex = 11
        Me.txtAlt_Eletro.AcceptsReturn = True
        Me.txtAlt_Eletro.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlt_Eletro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlt_Eletro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlt_Eletro.Location = New System.Drawing.Point(136, 24)
        Me.txtAlt_Eletro.MaxLength = 0
        Me.txtAlt_Eletro.Name = "txtAlt_Eletro"
        Me.txtAlt_Eletro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlt_Eletro.Size = New System.Drawing.Size(41, 22)
        Me.txtAlt_Eletro.TabIndex = 10
        Me.txtAlt_Eletro.Text = "1"
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(185, 48)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(26, 17)
        Me.Label26.TabIndex = 253
        Me.Label26.Text = "(m)"
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Location = New System.Drawing.Point(8, 0)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(18, 19)
        Me.Image2.TabIndex = 257
        Me.Image2.TabStop = False
        Me._Label11_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_5.Location = New System.Drawing.Point(227, 47)
        Me._Label11_5.Name = "_Label11_5"
        Me._Label11_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_5.Size = New System.Drawing.Size(177, 17)
        Me._Label11_5.TabIndex = 107
        Me._Label11_5.Text = "Dist. função da Corrente :"
        Me._Label11_5.Visible = False
        Me._Label11_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label11_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_4.Location = New System.Drawing.Point(6, 48)
        Me._Label11_4.Name = "_Label11_4"
        Me._Label11_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_4.Size = New System.Drawing.Size(120, 17)
        Me._Label11_4.TabIndex = 106
        Me._Label11_4.Text = "Raio da esfera :"
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(403, 47)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(41, 17)
        Me.Label25.TabIndex = 105
        Me.Label25.Text = "(m)"
        Me.Label25.Visible = False
        Me._Label11_8.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label11_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_8.Location = New System.Drawing.Point(6, 72)
        Me._Label11_8.Name = "_Label11_8"
        Me._Label11_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_8.Size = New System.Drawing.Size(33, 17)
        Me._Label11_8.TabIndex = 104
        Me._Label11_8.Text = "Obs :"
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(40, 72)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(161, 24)
        Me.Label22.TabIndex = 103
        Me.Label22.Text = "-"
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(116, 17)
        Me.Label5.TabIndex = 102
        Me.Label5.Text = "Altura do Captor :"
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(185, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(24, 17)
        Me.Label6.TabIndex = 101
        Me.Label6.Text = "(m)"
        Me.PicRes_Eletro.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PicRes_Eletro.Controls.Add(Me.Text2)
        Me.PicRes_Eletro.Controls.Add(Me.Text1)
        Me.PicRes_Eletro.Controls.Add(Me.Label108)
        Me.PicRes_Eletro.Controls.Add(Me.Label107)
        Me.PicRes_Eletro.Controls.Add(Me.Label105)
        Me.PicRes_Eletro.Controls.Add(Me.Label78)
        Me.PicRes_Eletro.Controls.Add(Me.Label77)
        Me.PicRes_Eletro.Controls.Add(Me.Label76)
        Me.PicRes_Eletro.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicRes_Eletro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicRes_Eletro.Location = New System.Drawing.Point(210, 11)
        Me.PicRes_Eletro.Name = "PicRes_Eletro"
        Me.PicRes_Eletro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicRes_Eletro.Size = New System.Drawing.Size(257, 85)
        Me.PicRes_Eletro.TabIndex = 178
        Me.PicRes_Eletro.TabStop = True
        Me.PicRes_Eletro.Visible = False
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(56, 120)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(73, 22)
        Me.Text2.TabIndex = 180
        Me.Text2.Visible = False
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(56, 128)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(73, 22)
        Me.Text1.TabIndex = 179
        Me.Text1.Visible = False
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label108.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label108.Location = New System.Drawing.Point(8, 26)
        Me.Label108.Name = "Label108"
        Me.Label108.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label108.Size = New System.Drawing.Size(246, 43)
        Me.Label108.TabIndex = 186
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label107.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label107.Location = New System.Drawing.Point(2, 5)
        Me.Label107.Name = "Label107"
        Me.Label107.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label107.Size = New System.Drawing.Size(81, 17)
        Me.Label107.TabIndex = 185
        Me.Label107.Text = "Resultados :"
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label105.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label105.Location = New System.Drawing.Point(16, 120)
        Me.Label105.Name = "Label105"
        Me.Label105.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label105.Size = New System.Drawing.Size(33, 17)
        Me.Label105.TabIndex = 184
        Me.Label105.Text = "R2 ="
        Me.Label105.Visible = False
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Location = New System.Drawing.Point(136, 120)
        Me.Label78.Name = "Label78"
        Me.Label78.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label78.Size = New System.Drawing.Size(17, 17)
        Me.Label78.TabIndex = 183
        Me.Label78.Text = "(m)"
        Me.Label78.Visible = False
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label77.Location = New System.Drawing.Point(16, 128)
        Me.Label77.Name = "Label77"
        Me.Label77.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label77.Size = New System.Drawing.Size(33, 17)
        Me.Label77.TabIndex = 182
        Me.Label77.Text = "R3 ="
        Me.Label77.Visible = False
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label76.Location = New System.Drawing.Point(136, 128)
        Me.Label76.Name = "Label76"
        Me.Label76.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label76.Size = New System.Drawing.Size(17, 17)
        Me.Label76.TabIndex = 181
        Me.Label76.Text = "(m)"
        Me.Label76.Visible = False
        Me.lblGaiola.BackColor = System.Drawing.Color.Black
        Me.lblGaiola.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGaiola.ForeColor = System.Drawing.Color.Yellow
        Me.lblGaiola.Location = New System.Drawing.Point(77, 247)
        Me.lblGaiola.Name = "lblGaiola"
        Me.lblGaiola.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGaiola.Size = New System.Drawing.Size(704, 37)
        Me.lblGaiola.TabIndex = 196
        Me.lblGaiola.Text = "MÉTODO GAIOLA DE FARADAY NÃO UTILIZADO NESTE TIPO DE PLANO..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Não é aplicado para" & _
            " planos a proteger que não possuam altura especificada..."
        Me.lblGaiola.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblFranklin.BackColor = System.Drawing.Color.Black
        Me.lblFranklin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFranklin.ForeColor = System.Drawing.Color.Yellow
        Me.lblFranklin.Location = New System.Drawing.Point(134, 135)
        Me.lblFranklin.Name = "lblFranklin"
        Me.lblFranklin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFranklin.Size = New System.Drawing.Size(588, 37)
        Me.lblFranklin.TabIndex = 198
        Me.lblFranklin.Text = "MÉTODO FRANKLIN NÃO UTILIZADO NESTE TIPO DE PLANO..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Não é aplicado para e" & _
            "struturas com mais de 60 metros de altura"
        Me.lblFranklin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(64, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(779, 28)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "Informe o nome do plano desejado para o cálculo do para-raio. Após informar o plan" & _
            "o desejado, preencha os campos relacionados aos métodos para que os cálculos pos" & _
            "sam ser efetuados..."
        Me.cmdHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdHelp.ForeColor = System.Drawing.Color.Black
        Me.cmdHelp.Location = New System.Drawing.Point(8, 615)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(10, 25)
        Me.cmdHelp.TabIndex = 40
        Me.cmdHelp.Text = "&Ajuda"
        Me.cmdHelp.UseVisualStyleBackColor = True
        Me.cmdHelp.Visible = False
        Me.CommandButton2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton2.ForeColor = System.Drawing.Color.Black
        Me.CommandButton2.Location = New System.Drawing.Point(506, 615)
        Me.CommandButton2.Name = "CommandButton2"
        Me.CommandButton2.Size = New System.Drawing.Size(80, 25)
        Me.CommandButton2.TabIndex = 42
        Me.CommandButton2.Text = "&Salvar"
        Me.CommandButton2.UseVisualStyleBackColor = True
        Me.CommandButton8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton8.ForeColor = System.Drawing.Color.Black
        Me.CommandButton8.Location = New System.Drawing.Point(592, 615)
        Me.CommandButton8.Name = "CommandButton8"
        Me.CommandButton8.Size = New System.Drawing.Size(80, 25)
        Me.CommandButton8.TabIndex = 43
        Me.CommandButton8.Text = "&Imprimir"
        Me.CommandButton8.UseVisualStyleBackColor = True
        Me.btnCalculate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculate.ForeColor = System.Drawing.Color.Black
        Me.btnCalculate.Location = New System.Drawing.Point(678, 615)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(80, 25)
        Me.btnCalculate.TabIndex = 44
        Me.btnCalculate.Text = "&Calcular"
        Me.btnCalculate.UseVisualStyleBackColor = True
        Me.btnClose.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(764, 615)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 25)
        Me.btnClose.TabIndex = 45
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.GroupBox1.Controls.Add(Me.Label120)
        Me.GroupBox1.Controls.Add(Me.lblR4)
        Me.GroupBox1.Controls.Add(Me.lblResR4)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.lblR3)
        Me.GroupBox1.Controls.Add(Me.lblR2)
        Me.GroupBox1.Controls.Add(Me.lblR1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblResR3)
        Me.GroupBox1.Controls.Add(Me.lblResR2)
        Me.GroupBox1.Controls.Add(Me.lblResR1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(201, 500)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(643, 110)
        Me.GroupBox1.TabIndex = 269
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "CONCLUSÕES:"
        Me.Label120.BackColor = System.Drawing.SystemColors.Control
        Me.Label120.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label120.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label120.Location = New System.Drawing.Point(2, 85)
        Me.Label120.Name = "Label120"
        Me.Label120.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label120.Size = New System.Drawing.Size(114, 19)
        Me.Label120.TabIndex = 114
        Me.Label120.Text = "R4 - Valor tolerável: "
        Me.lblR4.BackColor = System.Drawing.SystemColors.Control
        Me.lblR4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblR4.Location = New System.Drawing.Point(114, 84)
        Me.lblR4.Name = "lblR4"
        Me.lblR4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR4.Size = New System.Drawing.Size(82, 20)
        Me.lblR4.TabIndex = 112
        Me.lblR4.Text = "R4"
        Me.lblResR4.BackColor = System.Drawing.SystemColors.Control
        Me.lblResR4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResR4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResR4.ForeColor = System.Drawing.Color.Black
        Me.lblResR4.Location = New System.Drawing.Point(199, 84)
        Me.lblResR4.Name = "lblResR4"
        Me.lblResR4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResR4.Size = New System.Drawing.Size(434, 23)
        Me.lblResR4.TabIndex = 113
        Me.lblResR4.Text = "Resultado:"
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(2, 62)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(114, 19)
        Me.Label18.TabIndex = 111
        Me.Label18.Text = "R3 - Valor tolerável: "
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(2, 39)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(114, 19)
        Me.Label11.TabIndex = 110
        Me.Label11.Text = "R2 - Valor tolerável: "
        Me.lblR3.BackColor = System.Drawing.SystemColors.Control
        Me.lblR3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblR3.Location = New System.Drawing.Point(114, 62)
        Me.lblR3.Name = "lblR3"
        Me.lblR3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR3.Size = New System.Drawing.Size(82, 20)
        Me.lblR3.TabIndex = 105
        Me.lblR3.Text = "R3"
        Me.lblR2.BackColor = System.Drawing.SystemColors.Control
        Me.lblR2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblR2.Location = New System.Drawing.Point(114, 38)
        Me.lblR2.Name = "lblR2"
        Me.lblR2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR2.Size = New System.Drawing.Size(82, 20)
        Me.lblR2.TabIndex = 104
        Me.lblR2.Text = "R2"
        Me.lblR1.BackColor = System.Drawing.SystemColors.Control
        Me.lblR1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblR1.Location = New System.Drawing.Point(114, 15)
        Me.lblR1.Name = "lblR1"
        Me.lblR1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR1.Size = New System.Drawing.Size(82, 22)
        Me.lblR1.TabIndex = 103
        Me.lblR1.Text = "R1"
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(2, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(114, 19)
        Me.Label3.TabIndex = 109
        Me.Label3.Text = "R1 - Valor tolerável: "
        Me.lblResR3.BackColor = System.Drawing.SystemColors.Control
        Me.lblResR3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResR3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResR3.ForeColor = System.Drawing.Color.Black
        Me.lblResR3.Location = New System.Drawing.Point(199, 61)
        Me.lblResR3.Name = "lblResR3"
        Me.lblResR3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResR3.Size = New System.Drawing.Size(434, 23)
        Me.lblResR3.TabIndex = 108
        Me.lblResR3.Text = "Resultado:"
        Me.lblResR2.BackColor = System.Drawing.SystemColors.Control
        Me.lblResR2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResR2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResR2.ForeColor = System.Drawing.Color.Black
        Me.lblResR2.Location = New System.Drawing.Point(199, 38)
        Me.lblResR2.Name = "lblResR2"
        Me.lblResR2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResR2.Size = New System.Drawing.Size(434, 23)
        Me.lblResR2.TabIndex = 107
        Me.lblResR2.Text = "Resultado:"
        Me.lblResR1.BackColor = System.Drawing.SystemColors.Control
        Me.lblResR1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResR1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResR1.ForeColor = System.Drawing.Color.Black
        Me.lblResR1.Location = New System.Drawing.Point(199, 16)
        Me.lblResR1.Name = "lblResR1"
        Me.lblResR1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResR1.Size = New System.Drawing.Size(434, 20)
        Me.lblResR1.TabIndex = 106
        Me.lblResR1.Text = "Resultado:"
        Me.btnDPS.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDPS.ForeColor = System.Drawing.Color.Black
        Me.btnDPS.Location = New System.Drawing.Point(345, 615)
        Me.btnDPS.Name = "btnDPS"
        Me.btnDPS.Size = New System.Drawing.Size(157, 25)
        Me.btnDPS.TabIndex = 41
        Me.btnDPS.Text = "&Proteções Adicionais"
        Me.btnDPS.UseVisualStyleBackColor = True
        Me.btnDPS.Visible = False
        Me.pnlCaptor.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlCaptor.Controls.Add(Me.lstCaptor)
        Me.pnlCaptor.Controls.Add(Me.Label55)
        Me.pnlCaptor.Location = New System.Drawing.Point(12, 529)
        Me.pnlCaptor.Name = "pnlCaptor"
        Me.pnlCaptor.Size = New System.Drawing.Size(28, 25)
        Me.pnlCaptor.TabIndex = 270
        Me.pnlCaptor.Visible = False
        Me.lstCaptor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstCaptor.FormattingEnabled = True
        Me.lstCaptor.Location = New System.Drawing.Point(8, 21)
        Me.lstCaptor.Name = "lstCaptor"
        Me.lstCaptor.Size = New System.Drawing.Size(314, 65)
        Me.lstCaptor.TabIndex = 246
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(4, 4)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(318, 17)
        Me.Label55.TabIndex = 245
        Me.Label55.Text = "Lista de captores encontrados no projeto : "
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(11, -12)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(50, 50)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image1.TabIndex = 259
        Me.Image1.TabStop = False
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 200
        Me.btnPrintDescidas.BackColor = System.Drawing.Color.Wheat
        Me.btnPrintDescidas.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintDescidas.ForeColor = System.Drawing.Color.Black
        Me.btnPrintDescidas.Location = New System.Drawing.Point(8, 615)
        Me.btnPrintDescidas.Name = "btnPrintDescidas"
        Me.btnPrintDescidas.Size = New System.Drawing.Size(144, 25)
        Me.btnPrintDescidas.TabIndex = 271
        Me.btnPrintDescidas.Text = "Desenhar descidas"
        Me.btnPrintDescidas.UseVisualStyleBackColor = False
        Me.btnPrintDescidas.Visible = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(852, 646)
        Me.Controls.Add(Me.PicDetalhe)
        Me.Controls.Add(Me.PicGeral)
        Me.Controls.Add(Me.btnPrintDescidas)
        Me.Controls.Add(Me.pnlCaptor)
        Me.Controls.Add(Me.btnDPS)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.CommandButton8)
        Me.Controls.Add(Me.CommandButton2)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.PicPredioCom)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParaRaio"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cálculo de Para-Raios"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.picPerfil.ResumeLayout(False)
        Me.picPerfil.PerformLayout()
        Me.picAreaIsolada.ResumeLayout(False)
        Me.picAreaIsolada.PerformLayout()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.picTorre.ResumeLayout(False)
        Me.picTorre.PerformLayout()
        Me.picQuadra.ResumeLayout(False)
        Me.picQuadra.PerformLayout()
        Me.PicDetalhe.ResumeLayout(False)
        Me.PicDetalhe.PerformLayout()
        CType(Me.Image11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame5.ResumeLayout(False)
        Me.PicPredioCom.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Picture7.ResumeLayout(False)
        Me.Picture7.PerformLayout()
        CType(Me.Image7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Picture6.ResumeLayout(False)
        Me.Picture6.PerformLayout()
        CType(Me.Image9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PicGeral.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Picture3.ResumeLayout(False)
        Me.Picture3.PerformLayout()
        Me.Picture4.ResumeLayout(False)
        Me.Picture4.PerformLayout()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PicRes_Frankling.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Picture5.ResumeLayout(False)
        Me.Picture5.PerformLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PicRes_Eletro.ResumeLayout(False)
        Me.PicRes_Eletro.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.pnlCaptor.ResumeLayout(False)
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
