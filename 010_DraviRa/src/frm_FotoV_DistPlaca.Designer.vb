<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FotoV_DistPlaca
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_FotoV_DistPlaca))
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtDES_ORIENT = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboCidade = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNUM_H = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNUM_ANGSOL = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNUM_BREAL = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNUM_D = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtNUM_D2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNUM_D1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblArea = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtNUM_C = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtNUM_BIDEAL = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboSistema = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btnNewCidade = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtNUM_POTPAINEL = New System.Windows.Forms.TextBox()
        Me.txtNUM_POTGERADO = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.btnPotGerada = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtNUM_TPLACA = New System.Windows.Forms.TextBox()
        Me.txtNUM_FIELD1 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(4, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(855, 35)
        Me.Label15.TabIndex = 103
        Me.Label15.Text = resources.GetString("Label15.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(267, 13)
        Me.Label1.TabIndex = 102
        Me.Label1.Text = "Distância entre placas - Informe os dados abaixo..."
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(768, 532)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(85, 23)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtDES_ORIENT
        '
        Me.txtDES_ORIENT.Location = New System.Drawing.Point(117, 238)
        Me.txtDES_ORIENT.Name = "txtDES_ORIENT"
        Me.txtDES_ORIENT.ReadOnly = True
        Me.txtDES_ORIENT.Size = New System.Drawing.Size(85, 22)
        Me.txtDES_ORIENT.TabIndex = 20
        Me.txtDES_ORIENT.TabStop = False
        Me.txtDES_ORIENT.Text = "Portrait"
        Me.txtDES_ORIENT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 13)
        Me.Label4.TabIndex = 125
        Me.Label4.Text = "Parâmetros informados:"
        '
        'cboCidade
        '
        Me.cboCidade.Enabled = False
        Me.cboCidade.FormattingEnabled = True
        Me.cboCidade.Items.AddRange(New Object() {"NORTE", "SUL", "LESTE", "OESTE"})
        Me.cboCidade.Location = New System.Drawing.Point(117, 82)
        Me.cboCidade.Name = "cboCidade"
        Me.cboCidade.Size = New System.Drawing.Size(364, 21)
        Me.cboCidade.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 123
        Me.Label2.Text = "Local:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 241)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "Orientação:"
        '
        'txtNUM_H
        '
        Me.txtNUM_H.Location = New System.Drawing.Point(117, 159)
        Me.txtNUM_H.Name = "txtNUM_H"
        Me.txtNUM_H.Size = New System.Drawing.Size(85, 22)
        Me.txtNUM_H.TabIndex = 4
        Me.txtNUM_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.DarkRed
        Me.Label5.Location = New System.Drawing.Point(5, 159)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 13)
        Me.Label5.TabIndex = 131
        Me.Label5.Text = "h:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label6.Location = New System.Drawing.Point(259, 159)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 13)
        Me.Label6.TabIndex = 133
        Me.Label6.Text = "α:"
        '
        'txtNUM_ANGSOL
        '
        Me.txtNUM_ANGSOL.Location = New System.Drawing.Point(397, 157)
        Me.txtNUM_ANGSOL.Name = "txtNUM_ANGSOL"
        Me.txtNUM_ANGSOL.ReadOnly = True
        Me.txtNUM_ANGSOL.Size = New System.Drawing.Size(84, 22)
        Me.txtNUM_ANGSOL.TabIndex = 8
        Me.txtNUM_ANGSOL.TabStop = False
        Me.txtNUM_ANGSOL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(5, 214)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 135
        Me.Label7.Text = "β real:"
        '
        'txtNUM_BREAL
        '
        Me.txtNUM_BREAL.Location = New System.Drawing.Point(117, 211)
        Me.txtNUM_BREAL.Name = "txtNUM_BREAL"
        Me.txtNUM_BREAL.Size = New System.Drawing.Size(85, 22)
        Me.txtNUM_BREAL.TabIndex = 6
        Me.txtNUM_BREAL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(259, 263)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 13)
        Me.Label8.TabIndex = 141
        Me.Label8.Text = "D:"
        '
        'txtNUM_D
        '
        Me.txtNUM_D.Location = New System.Drawing.Point(397, 263)
        Me.txtNUM_D.Name = "txtNUM_D"
        Me.txtNUM_D.Size = New System.Drawing.Size(84, 22)
        Me.txtNUM_D.TabIndex = 12
        Me.txtNUM_D.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(259, 236)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 13)
        Me.Label9.TabIndex = 139
        Me.Label9.Text = "D2:"
        '
        'txtNUM_D2
        '
        Me.txtNUM_D2.Location = New System.Drawing.Point(397, 236)
        Me.txtNUM_D2.Name = "txtNUM_D2"
        Me.txtNUM_D2.Size = New System.Drawing.Size(84, 22)
        Me.txtNUM_D2.TabIndex = 11
        Me.txtNUM_D2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(259, 211)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 13)
        Me.Label10.TabIndex = 137
        Me.Label10.Text = "D1:"
        '
        'txtNUM_D1
        '
        Me.txtNUM_D1.Location = New System.Drawing.Point(397, 211)
        Me.txtNUM_D1.Name = "txtNUM_D1"
        Me.txtNUM_D1.Size = New System.Drawing.Size(84, 22)
        Me.txtNUM_D1.TabIndex = 10
        Me.txtNUM_D1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.Label11.Location = New System.Drawing.Point(526, 92)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(333, 13)
        Me.Label11.TabIndex = 142
        Me.Label11.Text = "α: Angulo do sol com o chao no solstico de inverno  (Imagem 2)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(525, 42)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 13)
        Me.Label12.TabIndex = 143
        Me.Label12.Text = "Legenda:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.DarkRed
        Me.Label13.Location = New System.Drawing.Point(526, 58)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(229, 13)
        Me.Label13.TabIndex = 144
        Me.Label13.Text = "h: Altura da placa a ser utilizada (Imagem 1)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(63, 189)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(58, 13)
        Me.Label14.TabIndex = 146
        Me.Label14.Text = "Imagem 1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(339, 189)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(58, 13)
        Me.Label16.TabIndex = 147
        Me.Label16.Text = "Imagem 2"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DarkRed
        Me.Label17.Location = New System.Drawing.Point(63, 99)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 13)
        Me.Label17.TabIndex = 148
        Me.Label17.Text = "h:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lblArea)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Location = New System.Drawing.Point(-10, 315)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(911, 210)
        Me.Panel1.TabIndex = 149
        '
        'lblArea
        '
        Me.lblArea.AutoSize = True
        Me.lblArea.Location = New System.Drawing.Point(166, 189)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Size = New System.Drawing.Size(79, 13)
        Me.lblArea.TabIndex = 169
        Me.lblArea.Text = "Área da placa:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(172, 7)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 13)
        Me.Label19.TabIndex = 152
        Me.Label19.Text = "c:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(342, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(439, 180)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 129
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(66, 6)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(244, 180)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 145
        Me.PictureBox2.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(5, 186)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(15, 13)
        Me.Label18.TabIndex = 151
        Me.Label18.Text = "c:"
        '
        'txtNUM_C
        '
        Me.txtNUM_C.Location = New System.Drawing.Point(117, 185)
        Me.txtNUM_C.Name = "txtNUM_C"
        Me.txtNUM_C.Size = New System.Drawing.Size(85, 22)
        Me.txtNUM_C.TabIndex = 5
        Me.txtNUM_C.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(526, 74)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(269, 13)
        Me.Label20.TabIndex = 152
        Me.Label20.Text = "c: Comprimento da placa a ser utilizada  (Imagem 1)"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(526, 110)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(256, 13)
        Me.Label21.TabIndex = 153
        Me.Label21.Text = "β: ângulo real de instalação da placa  (Imagem 2)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Indigo
        Me.Label22.Location = New System.Drawing.Point(259, 186)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(44, 13)
        Me.Label22.TabIndex = 155
        Me.Label22.Text = "β ideal:"
        '
        'txtNUM_BIDEAL
        '
        Me.txtNUM_BIDEAL.Location = New System.Drawing.Point(397, 184)
        Me.txtNUM_BIDEAL.Name = "txtNUM_BIDEAL"
        Me.txtNUM_BIDEAL.ReadOnly = True
        Me.txtNUM_BIDEAL.Size = New System.Drawing.Size(84, 22)
        Me.txtNUM_BIDEAL.TabIndex = 9
        Me.txtNUM_BIDEAL.TabStop = False
        Me.txtNUM_BIDEAL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Indigo
        Me.Label23.Location = New System.Drawing.Point(526, 129)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(288, 13)
        Me.Label23.TabIndex = 156
        Me.Label23.Text = "βideal: Ãngulo ideal de instalação da placa  (Imagem 2)"
        '
        'cboSistema
        '
        Me.cboSistema.Enabled = False
        Me.cboSistema.FormattingEnabled = True
        Me.cboSistema.Items.AddRange(New Object() {"NORTE", "SUL", "LESTE", "OESTE"})
        Me.cboSistema.Location = New System.Drawing.Point(117, 58)
        Me.cboSistema.Name = "cboSistema"
        Me.cboSistema.Size = New System.Drawing.Size(364, 21)
        Me.cboSistema.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(4, 58)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 13)
        Me.Label24.TabIndex = 157
        Me.Label24.Text = "Sistema:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(205, 162)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(31, 13)
        Me.Label25.TabIndex = 159
        Me.Label25.Text = "(mm)"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(485, 214)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(31, 13)
        Me.Label26.TabIndex = 160
        Me.Label26.Text = "(mm)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(485, 239)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(31, 13)
        Me.Label27.TabIndex = 161
        Me.Label27.Text = "(mm)"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(485, 264)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(31, 13)
        Me.Label28.TabIndex = 162
        Me.Label28.Text = "(mm)"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(485, 160)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(11, 13)
        Me.Label29.TabIndex = 163
        Me.Label29.Text = "°"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(208, 214)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(11, 13)
        Me.Label30.TabIndex = 164
        Me.Label30.Text = "°"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(485, 187)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(11, 13)
        Me.Label31.TabIndex = 165
        Me.Label31.Text = "°"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(205, 186)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(31, 13)
        Me.Label32.TabIndex = 166
        Me.Label32.Text = "(mm)"
        '
        'btnNewCidade
        '
        Me.btnNewCidade.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNewCidade.Location = New System.Drawing.Point(12, 532)
        Me.btnNewCidade.Name = "btnNewCidade"
        Me.btnNewCidade.Size = New System.Drawing.Size(115, 23)
        Me.btnNewCidade.TabIndex = 3
        Me.btnNewCidade.TabStop = False
        Me.btnNewCidade.Text = "&Nova cidade"
        Me.btnNewCidade.UseVisualStyleBackColor = True
        Me.btnNewCidade.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(677, 532)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 23)
        Me.btnSave.TabIndex = 13
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(5, 135)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(100, 13)
        Me.Label33.TabIndex = 168
        Me.Label33.Text = "Potência da placa:"
        '
        'txtNUM_POTPAINEL
        '
        Me.txtNUM_POTPAINEL.Location = New System.Drawing.Point(117, 134)
        Me.txtNUM_POTPAINEL.Name = "txtNUM_POTPAINEL"
        Me.txtNUM_POTPAINEL.Size = New System.Drawing.Size(85, 22)
        Me.txtNUM_POTPAINEL.TabIndex = 3
        Me.txtNUM_POTPAINEL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNUM_POTGERADO
        '
        Me.txtNUM_POTGERADO.Location = New System.Drawing.Point(397, 131)
        Me.txtNUM_POTGERADO.Name = "txtNUM_POTGERADO"
        Me.txtNUM_POTGERADO.Size = New System.Drawing.Size(84, 22)
        Me.txtNUM_POTGERADO.TabIndex = 9
        Me.txtNUM_POTGERADO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(209, 134)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(184, 13)
        Me.Label34.TabIndex = 170
        Me.Label34.Text = "Geração anual na região (Energia):"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(259, 110)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(126, 13)
        Me.Label36.TabIndex = 172
        Me.Label36.Text = "Parâmetros calculados:"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(526, 150)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(333, 74)
        Me.Label37.TabIndex = 173
        Me.Label37.Text = "POT. total gerada painel: Campo com a potência total gerada pelo painel. Neste cam" & _
    "po, caso não seja informado um valor, será considerado o cálculo:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Área do Painel (m²) x 1000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnPotGerada
        '
        Me.btnPotGerada.Location = New System.Drawing.Point(487, 131)
        Me.btnPotGerada.Name = "btnPotGerada"
        Me.btnPotGerada.Size = New System.Drawing.Size(24, 21)
        Me.btnPotGerada.TabIndex = 174
        Me.btnPotGerada.Text = "&?"
        Me.btnPotGerada.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(4, 266)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(46, 13)
        Me.Label35.TabIndex = 175
        Me.Label35.Text = "Tensão:"
        '
        'txtNUM_TPLACA
        '
        Me.txtNUM_TPLACA.Location = New System.Drawing.Point(117, 263)
        Me.txtNUM_TPLACA.Name = "txtNUM_TPLACA"
        Me.txtNUM_TPLACA.Size = New System.Drawing.Size(85, 22)
        Me.txtNUM_TPLACA.TabIndex = 7
        Me.txtNUM_TPLACA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNUM_FIELD1
        '
        Me.txtNUM_FIELD1.Location = New System.Drawing.Point(117, 289)
        Me.txtNUM_FIELD1.Name = "txtNUM_FIELD1"
        Me.txtNUM_FIELD1.Size = New System.Drawing.Size(85, 22)
        Me.txtNUM_FIELD1.TabIndex = 8
        Me.txtNUM_FIELD1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(4, 292)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(106, 13)
        Me.Label38.TabIndex = 177
        Me.Label38.Text = "Corrente operação:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(207, 266)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(14, 13)
        Me.Label39.TabIndex = 178
        Me.Label39.Text = "V"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(208, 292)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(14, 13)
        Me.Label40.TabIndex = 179
        Me.Label40.Text = "A"
        '
        'frm_FotoV_DistPlaca
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(863, 561)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.txtNUM_FIELD1)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.txtNUM_TPLACA)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.btnPotGerada)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.txtNUM_POTGERADO)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.txtNUM_POTPAINEL)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnNewCidade)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.cboSistema)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtNUM_BIDEAL)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtNUM_C)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtNUM_D)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtNUM_D2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtNUM_D1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtNUM_BREAL)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtNUM_ANGSOL)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtNUM_H)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtDES_ORIENT)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboCidade)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frm_FotoV_DistPlaca"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cálculo da distância entre placas"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtDES_ORIENT As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboCidade As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtNUM_H As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_ANGSOL As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_BREAL As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_D As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_D2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_D1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_C As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_BIDEAL As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboSistema As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents btnNewCidade As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_POTPAINEL As System.Windows.Forms.TextBox
    Friend WithEvents txtNUM_POTGERADO As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblArea As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents btnPotGerada As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtNUM_TPLACA As System.Windows.Forms.TextBox
    Friend WithEvents txtNUM_FIELD1 As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
End Class
