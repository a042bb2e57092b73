Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTubulacao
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
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTubulacao))
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.Tipo = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ImgTub = New System.Windows.Forms.PictureBox()
        Me.Altura = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Largura = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Diametro = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Conduto = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.AjustarCurva = New System.Windows.Forms.Button()
        Me.LChama = New System.Windows.Forms.Button()
        Me.TipoLinhaTub = New System.Windows.Forms.Label()
        Me.CorTub = New System.Windows.Forms.Label()
        Me.TipoLinha = New System.Windows.Forms.Button()
        Me.TCor = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.EMedida = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DMedida = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Outros = New System.Windows.Forms.RadioButton()
        Me.Teto = New System.Windows.Forms.RadioButton()
        Me.Piso = New System.Windows.Forms.RadioButton()
        Me.Configuracoes = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Liga_Objetos = New System.Windows.Forms.Button()
        Me.Paredes = New System.Windows.Forms.Button()
        Me.Central = New System.Windows.Forms.Button()
        Me.Desenhar = New System.Windows.Forms.Button()
        Me.Help = New System.Windows.Forms.Button()
        Me.Ca_Ca = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.pnlConfig = New System.Windows.Forms.Panel()
        Me.lblTitConfigTub = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CorPiso = New System.Windows.Forms.TextBox()
        Me.TipoPiso = New System.Windows.Forms.TextBox()
        Me.TipoTeto = New System.Windows.Forms.TextBox()
        Me.TetoCor = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TipoOutros = New System.Windows.Forms.TextBox()
        Me.OutrosCor = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ImgTub, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.pnlConfig.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.Location = New System.Drawing.Point(8, 42)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(103, 13)
        Me.lblTipo.TabIndex = 0
        Me.lblTipo.Text = "Tipo de tubulação:"
        '
        'Tipo
        '
        Me.Tipo.FormattingEnabled = True
        Me.Tipo.Location = New System.Drawing.Point(146, 40)
        Me.Tipo.Name = "Tipo"
        Me.Tipo.Size = New System.Drawing.Size(497, 21)
        Me.Tipo.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ImgTub)
        Me.GroupBox1.Controls.Add(Me.Altura)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Largura)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Diametro)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Conduto)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 67)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(639, 211)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Material"
        '
        'ImgTub
        '
        Me.ImgTub.Image = CType(resources.GetObject("ImgTub.Image"), System.Drawing.Image)
        Me.ImgTub.Location = New System.Drawing.Point(351, 155)
        Me.ImgTub.Name = "ImgTub"
        Me.ImgTub.Size = New System.Drawing.Size(116, 52)
        Me.ImgTub.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgTub.TabIndex = 9
        Me.ImgTub.TabStop = False
        '
        'Altura
        '
        Me.Altura.Location = New System.Drawing.Point(575, 182)
        Me.Altura.Name = "Altura"
        Me.Altura.Size = New System.Drawing.Size(57, 22)
        Me.Altura.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(483, 186)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "b - Altura(mm):"
        '
        'Largura
        '
        Me.Largura.Location = New System.Drawing.Point(575, 156)
        Me.Largura.Name = "Largura"
        Me.Largura.Size = New System.Drawing.Size(57, 22)
        Me.Largura.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(483, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "a - Largura(mm):"
        '
        'Diametro
        '
        Me.Diametro.Location = New System.Drawing.Point(135, 155)
        Me.Diametro.Name = "Diametro"
        Me.Diametro.Size = New System.Drawing.Size(57, 22)
        Me.Diametro.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Diâmetro(mm):"
        '
        'Conduto
        '
        Me.Conduto.FormattingEnabled = True
        Me.Conduto.Location = New System.Drawing.Point(9, 30)
        Me.Conduto.Name = "Conduto"
        Me.Conduto.Size = New System.Drawing.Size(624, 121)
        Me.Conduto.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Selecione o conduto:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(656, 30)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.AjustarCurva)
        Me.GroupBox2.Controls.Add(Me.LChama)
        Me.GroupBox2.Controls.Add(Me.TipoLinhaTub)
        Me.GroupBox2.Controls.Add(Me.CorTub)
        Me.GroupBox2.Controls.Add(Me.TipoLinha)
        Me.GroupBox2.Controls.Add(Me.TCor)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.EMedida)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.DMedida)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 280)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(640, 75)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Representação gráfica"
        '
        'AjustarCurva
        '
        Me.AjustarCurva.Location = New System.Drawing.Point(463, 41)
        Me.AjustarCurva.Name = "AjustarCurva"
        Me.AjustarCurva.Size = New System.Drawing.Size(169, 21)
        Me.AjustarCurva.TabIndex = 12
        Me.AjustarCurva.Text = "Ajustar curva"
        Me.AjustarCurva.UseVisualStyleBackColor = True
        '
        'LChama
        '
        Me.LChama.Location = New System.Drawing.Point(463, 15)
        Me.LChama.Name = "LChama"
        Me.LChama.Size = New System.Drawing.Size(169, 21)
        Me.LChama.TabIndex = 11
        Me.LChama.Text = "Linha de chamada"
        Me.LChama.UseVisualStyleBackColor = True
        '
        'TipoLinhaTub
        '
        Me.TipoLinhaTub.AutoSize = True
        Me.TipoLinhaTub.Location = New System.Drawing.Point(358, 46)
        Me.TipoLinhaTub.Name = "TipoLinhaTub"
        Me.TipoLinhaTub.Size = New System.Drawing.Size(49, 13)
        Me.TipoLinhaTub.TabIndex = 14
        Me.TipoLinhaTub.Text = "BYLAYER"
        '
        'CorTub
        '
        Me.CorTub.AutoSize = True
        Me.CorTub.Location = New System.Drawing.Point(358, 18)
        Me.CorTub.Name = "CorTub"
        Me.CorTub.Size = New System.Drawing.Size(49, 13)
        Me.CorTub.TabIndex = 13
        Me.CorTub.Text = "BYLAYER"
        '
        'TipoLinha
        '
        Me.TipoLinha.Location = New System.Drawing.Point(242, 42)
        Me.TipoLinha.Name = "TipoLinha"
        Me.TipoLinha.Size = New System.Drawing.Size(105, 21)
        Me.TipoLinha.TabIndex = 10
        Me.TipoLinha.Text = "Tipo de linha"
        Me.TipoLinha.UseVisualStyleBackColor = True
        '
        'TCor
        '
        Me.TCor.Location = New System.Drawing.Point(242, 16)
        Me.TCor.Name = "TCor"
        Me.TCor.Size = New System.Drawing.Size(105, 21)
        Me.TCor.TabIndex = 9
        Me.TCor.Text = "Cor"
        Me.TCor.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(198, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(22, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "(m)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(198, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "(m)"
        '
        'EMedida
        '
        Me.EMedida.Location = New System.Drawing.Point(135, 42)
        Me.EMedida.Name = "EMedida"
        Me.EMedida.Size = New System.Drawing.Size(57, 22)
        Me.EMedida.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Espessura:"
        '
        'DMedida
        '
        Me.DMedida.Location = New System.Drawing.Point(135, 17)
        Me.DMedida.Name = "DMedida"
        Me.DMedida.Size = New System.Drawing.Size(57, 22)
        Me.DMedida.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(121, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Distância entre linhas:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Configuracoes)
        Me.GroupBox3.Controls.Add(Me.Outros)
        Me.GroupBox3.Controls.Add(Me.Teto)
        Me.GroupBox3.Controls.Add(Me.Piso)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 355)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(640, 55)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Traçado especial:"
        '
        'Outros
        '
        Me.Outros.AutoSize = True
        Me.Outros.Location = New System.Drawing.Point(198, 23)
        Me.Outros.Name = "Outros"
        Me.Outros.Size = New System.Drawing.Size(61, 17)
        Me.Outros.TabIndex = 16
        Me.Outros.TabStop = True
        Me.Outros.Text = "Outros"
        Me.Outros.UseVisualStyleBackColor = True
        '
        'Teto
        '
        Me.Teto.AutoSize = True
        Me.Teto.Location = New System.Drawing.Point(102, 23)
        Me.Teto.Name = "Teto"
        Me.Teto.Size = New System.Drawing.Size(47, 17)
        Me.Teto.TabIndex = 15
        Me.Teto.TabStop = True
        Me.Teto.Text = "Teto"
        Me.Teto.UseVisualStyleBackColor = True
        '
        'Piso
        '
        Me.Piso.AutoSize = True
        Me.Piso.Location = New System.Drawing.Point(11, 23)
        Me.Piso.Name = "Piso"
        Me.Piso.Size = New System.Drawing.Size(46, 17)
        Me.Piso.TabIndex = 14
        Me.Piso.TabStop = True
        Me.Piso.Text = "Piso"
        Me.Piso.UseVisualStyleBackColor = True
        '
        'Configuracoes
        '
        Me.Configuracoes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Configuracoes.Location = New System.Drawing.Point(465, 18)
        Me.Configuracoes.Name = "Configuracoes"
        Me.Configuracoes.Size = New System.Drawing.Size(169, 27)
        Me.Configuracoes.TabIndex = 22
        Me.Configuracoes.Text = "Configurações"
        Me.Configuracoes.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Liga_Objetos)
        Me.GroupBox4.Controls.Add(Me.Paredes)
        Me.GroupBox4.Controls.Add(Me.Central)
        Me.GroupBox4.Location = New System.Drawing.Point(11, 410)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(640, 55)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Traçado automático:"
        '
        'Liga_Objetos
        '
        Me.Liga_Objetos.Location = New System.Drawing.Point(465, 17)
        Me.Liga_Objetos.Name = "Liga_Objetos"
        Me.Liga_Objetos.Size = New System.Drawing.Size(169, 29)
        Me.Liga_Objetos.TabIndex = 20
        Me.Liga_Objetos.Text = "Liga objetos"
        Me.Liga_Objetos.UseVisualStyleBackColor = True
        '
        'Paredes
        '
        Me.Paredes.Location = New System.Drawing.Point(246, 17)
        Me.Paredes.Name = "Paredes"
        Me.Paredes.Size = New System.Drawing.Size(165, 29)
        Me.Paredes.TabIndex = 19
        Me.Paredes.Text = "Utiliza paredes"
        Me.Paredes.UseVisualStyleBackColor = True
        '
        'Central
        '
        Me.Central.Location = New System.Drawing.Point(11, 17)
        Me.Central.Name = "Central"
        Me.Central.Size = New System.Drawing.Size(196, 29)
        Me.Central.TabIndex = 18
        Me.Central.Text = "Liga ao objeto central"
        Me.Central.UseVisualStyleBackColor = True
        '
        'Desenhar
        '
        Me.Desenhar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Desenhar.Location = New System.Drawing.Point(20, 476)
        Me.Desenhar.Name = "Desenhar"
        Me.Desenhar.Size = New System.Drawing.Size(146, 27)
        Me.Desenhar.TabIndex = 21
        Me.Desenhar.Text = "Desenhar <"
        Me.Desenhar.UseVisualStyleBackColor = True
        '
        'Help
        '
        Me.Help.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Help.Location = New System.Drawing.Point(565, 476)
        Me.Help.Name = "Help"
        Me.Help.Size = New System.Drawing.Size(85, 27)
        Me.Help.TabIndex = 25
        Me.Help.Text = "Help"
        Me.Help.UseVisualStyleBackColor = True
        '
        'Ca_Ca
        '
        Me.Ca_Ca.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ca_Ca.Location = New System.Drawing.Point(474, 476)
        Me.Ca_Ca.Name = "Ca_Ca"
        Me.Ca_Ca.Size = New System.Drawing.Size(85, 27)
        Me.Ca_Ca.TabIndex = 24
        Me.Ca_Ca.Text = "Cancel"
        Me.Ca_Ca.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button15.Location = New System.Drawing.Point(383, 476)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(85, 27)
        Me.Button15.TabIndex = 23
        Me.Button15.Text = "Ok"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'pnlConfig
        '
        Me.pnlConfig.BackColor = System.Drawing.Color.DarkGray
        Me.pnlConfig.Controls.Add(Me.btnOk)
        Me.pnlConfig.Controls.Add(Me.TipoOutros)
        Me.pnlConfig.Controls.Add(Me.OutrosCor)
        Me.pnlConfig.Controls.Add(Me.Button5)
        Me.pnlConfig.Controls.Add(Me.Button6)
        Me.pnlConfig.Controls.Add(Me.Label14)
        Me.pnlConfig.Controls.Add(Me.TipoTeto)
        Me.pnlConfig.Controls.Add(Me.TetoCor)
        Me.pnlConfig.Controls.Add(Me.Button3)
        Me.pnlConfig.Controls.Add(Me.Button4)
        Me.pnlConfig.Controls.Add(Me.Label13)
        Me.pnlConfig.Controls.Add(Me.TipoPiso)
        Me.pnlConfig.Controls.Add(Me.CorPiso)
        Me.pnlConfig.Controls.Add(Me.Button2)
        Me.pnlConfig.Controls.Add(Me.Button1)
        Me.pnlConfig.Controls.Add(Me.Label12)
        Me.pnlConfig.Controls.Add(Me.lblTitConfigTub)
        Me.pnlConfig.Location = New System.Drawing.Point(605, 98)
        Me.pnlConfig.Name = "pnlConfig"
        Me.pnlConfig.Size = New System.Drawing.Size(41, 268)
        Me.pnlConfig.TabIndex = 26
        Me.pnlConfig.Visible = False
        '
        'lblTitConfigTub
        '
        Me.lblTitConfigTub.ForeColor = System.Drawing.Color.Black
        Me.lblTitConfigTub.Location = New System.Drawing.Point(6, 5)
        Me.lblTitConfigTub.Name = "lblTitConfigTub"
        Me.lblTitConfigTub.Size = New System.Drawing.Size(460, 38)
        Me.lblTitConfigTub.TabIndex = 4
        Me.lblTitConfigTub.Text = "Configurações de traçado de tubulações. Informe abaixo os parâmetros e configuraç" & _
    "ões relacionados aos traçados especiais de tubulação..."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(6, 41)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Piso:"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(-347, 41)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 22)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "Cor"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(-347, 69)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(111, 22)
        Me.Button2.TabIndex = 25
        Me.Button2.Text = "Tipo de linha"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CorPiso
        '
        Me.CorPiso.Location = New System.Drawing.Point(212, 41)
        Me.CorPiso.Name = "CorPiso"
        Me.CorPiso.Size = New System.Drawing.Size(253, 22)
        Me.CorPiso.TabIndex = 26
        '
        'TipoPiso
        '
        Me.TipoPiso.Location = New System.Drawing.Point(212, 69)
        Me.TipoPiso.Name = "TipoPiso"
        Me.TipoPiso.Size = New System.Drawing.Size(253, 22)
        Me.TipoPiso.TabIndex = 27
        '
        'TipoTeto
        '
        Me.TipoTeto.Location = New System.Drawing.Point(212, 133)
        Me.TipoTeto.Name = "TipoTeto"
        Me.TipoTeto.Size = New System.Drawing.Size(253, 22)
        Me.TipoTeto.TabIndex = 32
        '
        'TetoCor
        '
        Me.TetoCor.Location = New System.Drawing.Point(212, 105)
        Me.TetoCor.Name = "TetoCor"
        Me.TetoCor.Size = New System.Drawing.Size(253, 22)
        Me.TetoCor.TabIndex = 31
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(-347, 133)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(111, 22)
        Me.Button3.TabIndex = 30
        Me.Button3.Text = "Tipo de linha"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(-347, 105)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(111, 22)
        Me.Button4.TabIndex = 29
        Me.Button4.Text = "Cor"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(6, 105)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Teto:"
        '
        'TipoOutros
        '
        Me.TipoOutros.Location = New System.Drawing.Point(212, 196)
        Me.TipoOutros.Name = "TipoOutros"
        Me.TipoOutros.Size = New System.Drawing.Size(253, 22)
        Me.TipoOutros.TabIndex = 37
        '
        'OutrosCor
        '
        Me.OutrosCor.Location = New System.Drawing.Point(212, 168)
        Me.OutrosCor.Name = "OutrosCor"
        Me.OutrosCor.Size = New System.Drawing.Size(253, 22)
        Me.OutrosCor.TabIndex = 36
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(-347, 196)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(111, 22)
        Me.Button5.TabIndex = 35
        Me.Button5.Text = "Tipo de linha"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(-347, 168)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(111, 22)
        Me.Button6.TabIndex = 34
        Me.Button6.Text = "Cor"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(6, 168)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "Outros:"
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(-39, 230)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(70, 27)
        Me.btnOk.TabIndex = 38
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'frmTubulacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 509)
        Me.Controls.Add(Me.pnlConfig)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Ca_Ca)
        Me.Controls.Add(Me.Help)
        Me.Controls.Add(Me.Desenhar)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Tipo)
        Me.Controls.Add(Me.lblTipo)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmTubulacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Desenho de tubulações - Parâmetros..."
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ImgTub, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.pnlConfig.ResumeLayout(False)
        Me.pnlConfig.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents Tipo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Diametro As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Conduto As System.Windows.Forms.ListBox
    Friend WithEvents Altura As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Largura As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ImgTub As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TipoLinha As System.Windows.Forms.Button
    Friend WithEvents TCor As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents EMedida As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DMedida As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents AjustarCurva As System.Windows.Forms.Button
    Friend WithEvents LChama As System.Windows.Forms.Button
    Friend WithEvents TipoLinhaTub As System.Windows.Forms.Label
    Friend WithEvents CorTub As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Configuracoes As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Liga_Objetos As System.Windows.Forms.Button
    Friend WithEvents Paredes As System.Windows.Forms.Button
    Friend WithEvents Central As System.Windows.Forms.Button
    Friend WithEvents Desenhar As System.Windows.Forms.Button
    Friend WithEvents Help As System.Windows.Forms.Button
    Friend WithEvents Ca_Ca As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Outros As System.Windows.Forms.RadioButton
    Friend WithEvents Teto As System.Windows.Forms.RadioButton
    Friend WithEvents Piso As System.Windows.Forms.RadioButton
    Friend WithEvents pnlConfig As System.Windows.Forms.Panel
    Friend WithEvents lblTitConfigTub As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents TipoOutros As System.Windows.Forms.TextBox
    Friend WithEvents OutrosCor As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TipoTeto As System.Windows.Forms.TextBox
    Friend WithEvents TetoCor As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TipoPiso As System.Windows.Forms.TextBox
    Friend WithEvents CorPiso As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
