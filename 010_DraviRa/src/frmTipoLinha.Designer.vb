<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTipoLinha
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
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.txt_NUM_A2 = New System.Windows.Forms.TextBox()
        Me.txt_NUM_COMPRLINHA = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cboA2 = New System.Windows.Forms.ComboBox()
        Me.cboA3 = New System.Windows.Forms.ComboBox()
        Me.cboA4 = New System.Windows.Forms.ComboBox()
        Me.cboB4 = New System.Windows.Forms.ComboBox()
        Me.cboB8 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboEstrut = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboB5 = New System.Windows.Forms.ComboBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboTensao = New System.Windows.Forms.ComboBox()
        Me.cboB8_2 = New System.Windows.Forms.ComboBox()
        Me.lblBlindagem = New System.Windows.Forms.Label()
        Me.cboB3 = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_NUM_PEB_NOTA4 = New System.Windows.Forms.TextBox()
        Me.lblNota4 = New System.Windows.Forms.Label()
        Me.cboIdtAdj = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_ID_LINHA = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboBlindagem = New System.Windows.Forms.ComboBox()
        Me.txt_NUM_WM1 = New System.Windows.Forms.TextBox()
        Me.lbl_NUM_WM1 = New System.Windows.Forms.Label()
        Me.txt_NUM_WM2 = New System.Windows.Forms.TextBox()
        Me.lbl_NUM_WM2 = New System.Windows.Forms.Label()
        Me.btnH2 = New System.Windows.Forms.Button()
        Me.btnH3 = New System.Windows.Forms.Button()
        Me.btnH4 = New System.Windows.Forms.Button()
        Me.btnH5 = New System.Windows.Forms.Button()
        Me.btnH6 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Navy
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(7, 39)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(180, 13)
        Me.Label16.TabIndex = 32
        Me.Label16.Text = "Detalhes das linhas de ENERGIA : "
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(782, 29)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Identificação dos dados relacionados aos tipos de linhas - Energia, telefonia e d" & _
    "ados. Informe os campos abaixo de acordo com a estrutura selecionada..."
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(802, 156)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(37, 22)
        Me.TextBox5.TabIndex = 43
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 159)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 13)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "Fator ambiental : "
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(802, 134)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(37, 22)
        Me.TextBox4.TabIndex = 38
        '
        'txt_NUM_A2
        '
        Me.txt_NUM_A2.Location = New System.Drawing.Point(802, 112)
        Me.txt_NUM_A2.Name = "txt_NUM_A2"
        Me.txt_NUM_A2.Size = New System.Drawing.Size(37, 22)
        Me.txt_NUM_A2.TabIndex = 37
        '
        'txt_NUM_COMPRLINHA
        '
        Me.txt_NUM_COMPRLINHA.Location = New System.Drawing.Point(241, 90)
        Me.txt_NUM_COMPRLINHA.Name = "txt_NUM_COMPRLINHA"
        Me.txt_NUM_COMPRLINHA.Size = New System.Drawing.Size(54, 22)
        Me.txt_NUM_COMPRLINHA.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Fator tipo da linha :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Fator de instalação : "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Comprimento : "
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.DarkGray
        Me.Label21.Location = New System.Drawing.Point(24, 331)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(736, 22)
        Me.Label21.TabIndex = 51
        Me.Label21.Text = "_______________________________________________________________________________________________________________________"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnPrevious)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.btnNext)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 398)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(782, 54)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Atalhos... (Próximo passo - Cadastro de tipos de linhas de telefonia e dados)"
        '
        'btnPrevious
        '
        Me.btnPrevious.Location = New System.Drawing.Point(508, 19)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(134, 23)
        Me.btnPrevious.TabIndex = 21
        Me.btnPrevious.Text = "<< Passo &Anterior"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(6, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(481, 32)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "Navegue pelos formulários de cadastros. Anterior (Cadastro de estruturas) e Próxi" & _
    "mo (Tipos de linhas telefonia e dados)..."
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(650, 19)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(126, 23)
        Me.btnNext.TabIndex = 22
        Me.btnNext.Text = "&Próximo passo >>"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(102, 361)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(89, 23)
        Me.btnDelete.TabIndex = 18
        Me.btnDelete.Text = "&Excluir"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(7, 361)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 23)
        Me.btnSave.TabIndex = 17
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(7, 321)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(10, 23)
        Me.btnHelp.TabIndex = 16
        Me.btnHelp.Text = "&Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        Me.btnHelp.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(683, 361)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 23)
        Me.btnClose.TabIndex = 19
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'cboA2
        '
        Me.cboA2.FormattingEnabled = True
        Me.cboA2.Location = New System.Drawing.Point(241, 113)
        Me.cboA2.Name = "cboA2"
        Me.cboA2.Size = New System.Drawing.Size(519, 21)
        Me.cboA2.TabIndex = 3
        '
        'cboA3
        '
        Me.cboA3.FormattingEnabled = True
        Me.cboA3.Location = New System.Drawing.Point(241, 136)
        Me.cboA3.Name = "cboA3"
        Me.cboA3.Size = New System.Drawing.Size(519, 21)
        Me.cboA3.TabIndex = 4
        '
        'cboA4
        '
        Me.cboA4.FormattingEnabled = True
        Me.cboA4.Location = New System.Drawing.Point(241, 159)
        Me.cboA4.Name = "cboA4"
        Me.cboA4.Size = New System.Drawing.Size(519, 21)
        Me.cboA4.TabIndex = 5
        '
        'cboB4
        '
        Me.cboB4.FormattingEnabled = True
        Me.cboB4.Location = New System.Drawing.Point(241, 229)
        Me.cboB4.Name = "cboB4"
        Me.cboB4.Size = New System.Drawing.Size(519, 21)
        Me.cboB4.TabIndex = 9
        '
        'cboB8
        '
        Me.cboB8.FormattingEnabled = True
        Me.cboB8.Location = New System.Drawing.Point(241, 182)
        Me.cboB8.Name = "cboB8"
        Me.cboB8.Size = New System.Drawing.Size(519, 21)
        Me.cboB8.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 206)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(224, 13)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Tensão suportável do sistema interno (kV):"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(802, 228)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(37, 22)
        Me.TextBox7.TabIndex = 60
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(802, 182)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(37, 22)
        Me.TextBox8.TabIndex = 59
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 228)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(185, 13)
        Me.Label8.TabIndex = 57
        Me.Label8.Text = "Blindagem, aterramento, isolação :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(13, 182)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(116, 13)
        Me.Label9.TabIndex = 56
        Me.Label9.Text = "Blindagem da linha : "
        '
        'cboEstrut
        '
        Me.cboEstrut.FormattingEnabled = True
        Me.cboEstrut.Location = New System.Drawing.Point(241, 66)
        Me.cboEstrut.Name = "cboEstrut"
        Me.cboEstrut.Size = New System.Drawing.Size(519, 21)
        Me.cboEstrut.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 66)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 13)
        Me.Label10.TabIndex = 67
        Me.Label10.Text = "Estrutura selecionada :"
        '
        'cboB5
        '
        Me.cboB5.FormattingEnabled = True
        Me.cboB5.Location = New System.Drawing.Point(241, 252)
        Me.cboB5.Name = "cboB5"
        Me.cboB5.Size = New System.Drawing.Size(519, 21)
        Me.cboB5.TabIndex = 10
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(802, 253)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(37, 22)
        Me.TextBox6.TabIndex = 70
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 253)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 13)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "Tipo de blindagem :"
        '
        'cboTensao
        '
        Me.cboTensao.FormattingEnabled = True
        Me.cboTensao.Items.AddRange(New Object() {"1", "1.5", "2.5", "4", "6"})
        Me.cboTensao.Location = New System.Drawing.Point(241, 205)
        Me.cboTensao.Name = "cboTensao"
        Me.cboTensao.Size = New System.Drawing.Size(59, 21)
        Me.cboTensao.TabIndex = 7
        Me.cboTensao.Text = "1"
        '
        'cboB8_2
        '
        Me.cboB8_2.FormattingEnabled = True
        Me.cboB8_2.Location = New System.Drawing.Point(535, 205)
        Me.cboB8_2.Name = "cboB8_2"
        Me.cboB8_2.Size = New System.Drawing.Size(225, 21)
        Me.cboB8_2.TabIndex = 8
        Me.cboB8_2.Text = "5Ω/km < RS ≤ 20 Ω/km"
        '
        'lblBlindagem
        '
        Me.lblBlindagem.AutoSize = True
        Me.lblBlindagem.Location = New System.Drawing.Point(310, 208)
        Me.lblBlindagem.Name = "lblBlindagem"
        Me.lblBlindagem.Size = New System.Drawing.Size(210, 13)
        Me.lblBlindagem.TabIndex = 73
        Me.lblBlindagem.Text = "Roteamento, blindagem e interligação :"
        Me.lblBlindagem.Visible = False
        '
        'cboB3
        '
        Me.cboB3.FormattingEnabled = True
        Me.cboB3.Location = New System.Drawing.Point(241, 276)
        Me.cboB3.Name = "cboB3"
        Me.cboB3.Size = New System.Drawing.Size(282, 21)
        Me.cboB3.TabIndex = 11
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(802, 277)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(37, 22)
        Me.TextBox1.TabIndex = 76
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(13, 277)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(99, 13)
        Me.Label12.TabIndex = 75
        Me.Label12.Text = "DPS coordenado :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(310, 93)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 78
        Me.Label13.Text = "Metros"
        '
        'txt_NUM_PEB_NOTA4
        '
        Me.txt_NUM_PEB_NOTA4.Location = New System.Drawing.Point(411, 299)
        Me.txt_NUM_PEB_NOTA4.Name = "txt_NUM_PEB_NOTA4"
        Me.txt_NUM_PEB_NOTA4.Size = New System.Drawing.Size(83, 22)
        Me.txt_NUM_PEB_NOTA4.TabIndex = 13
        Me.txt_NUM_PEB_NOTA4.Visible = False
        '
        'lblNota4
        '
        Me.lblNota4.AutoSize = True
        Me.lblNota4.Location = New System.Drawing.Point(13, 302)
        Me.lblNota4.Name = "lblNota4"
        Me.lblNota4.Size = New System.Drawing.Size(290, 13)
        Me.lblNota4.TabIndex = 80
        Me.lblNota4.Text = "Para esta opção, informe um valor entre (0.001 - 0.005) :"
        Me.lblNota4.Visible = False
        '
        'cboIdtAdj
        '
        Me.cboIdtAdj.FormattingEnabled = True
        Me.cboIdtAdj.Items.AddRange(New Object() {"SIM", "NÃO"})
        Me.cboIdtAdj.Location = New System.Drawing.Point(700, 90)
        Me.cboIdtAdj.Name = "cboIdtAdj"
        Me.cboIdtAdj.Size = New System.Drawing.Size(60, 21)
        Me.cboIdtAdj.TabIndex = 2
        Me.cboIdtAdj.Text = "NÃO"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(494, 93)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(202, 13)
        Me.Label11.TabIndex = 81
        Me.Label11.Text = "Está conectada a estrutura adjacente :"
        '
        'txt_ID_LINHA
        '
        Me.txt_ID_LINHA.Location = New System.Drawing.Point(739, 43)
        Me.txt_ID_LINHA.Name = "txt_ID_LINHA"
        Me.txt_ID_LINHA.Size = New System.Drawing.Size(21, 22)
        Me.txt_ID_LINHA.TabIndex = 83
        Me.txt_ID_LINHA.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(536, 279)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(115, 13)
        Me.Label14.TabIndex = 84
        Me.Label14.Text = "Blindagem espacial : "
        '
        'cboBlindagem
        '
        Me.cboBlindagem.FormattingEnabled = True
        Me.cboBlindagem.Items.AddRange(New Object() {"SIM", "NÃO"})
        Me.cboBlindagem.Location = New System.Drawing.Point(689, 275)
        Me.cboBlindagem.Name = "cboBlindagem"
        Me.cboBlindagem.Size = New System.Drawing.Size(71, 21)
        Me.cboBlindagem.TabIndex = 12
        Me.cboBlindagem.Text = "NÃO"
        '
        'txt_NUM_WM1
        '
        Me.txt_NUM_WM1.Location = New System.Drawing.Point(689, 298)
        Me.txt_NUM_WM1.Name = "txt_NUM_WM1"
        Me.txt_NUM_WM1.Size = New System.Drawing.Size(71, 22)
        Me.txt_NUM_WM1.TabIndex = 14
        Me.txt_NUM_WM1.Visible = False
        '
        'lbl_NUM_WM1
        '
        Me.lbl_NUM_WM1.AutoSize = True
        Me.lbl_NUM_WM1.Location = New System.Drawing.Point(536, 301)
        Me.lbl_NUM_WM1.Name = "lbl_NUM_WM1"
        Me.lbl_NUM_WM1.Size = New System.Drawing.Size(148, 13)
        Me.lbl_NUM_WM1.TabIndex = 87
        Me.lbl_NUM_WM1.Text = "Largura blindagem (Wm1) : "
        Me.lbl_NUM_WM1.Visible = False
        '
        'txt_NUM_WM2
        '
        Me.txt_NUM_WM2.Location = New System.Drawing.Point(689, 320)
        Me.txt_NUM_WM2.Name = "txt_NUM_WM2"
        Me.txt_NUM_WM2.Size = New System.Drawing.Size(71, 22)
        Me.txt_NUM_WM2.TabIndex = 15
        Me.txt_NUM_WM2.Visible = False
        '
        'lbl_NUM_WM2
        '
        Me.lbl_NUM_WM2.AutoSize = True
        Me.lbl_NUM_WM2.Location = New System.Drawing.Point(536, 324)
        Me.lbl_NUM_WM2.Name = "lbl_NUM_WM2"
        Me.lbl_NUM_WM2.Size = New System.Drawing.Size(148, 13)
        Me.lbl_NUM_WM2.TabIndex = 89
        Me.lbl_NUM_WM2.Text = "Largura blindagem (Wm2) : "
        Me.lbl_NUM_WM2.Visible = False
        '
        'btnH2
        '
        Me.btnH2.Location = New System.Drawing.Point(765, 275)
        Me.btnH2.Name = "btnH2"
        Me.btnH2.Size = New System.Drawing.Size(24, 21)
        Me.btnH2.TabIndex = 90
        Me.btnH2.Text = "&?"
        Me.btnH2.UseVisualStyleBackColor = True
        '
        'btnH3
        '
        Me.btnH3.Location = New System.Drawing.Point(499, 299)
        Me.btnH3.Name = "btnH3"
        Me.btnH3.Size = New System.Drawing.Size(24, 21)
        Me.btnH3.TabIndex = 91
        Me.btnH3.Text = "&?"
        Me.btnH3.UseVisualStyleBackColor = True
        Me.btnH3.Visible = False
        '
        'btnH4
        '
        Me.btnH4.Location = New System.Drawing.Point(765, 205)
        Me.btnH4.Name = "btnH4"
        Me.btnH4.Size = New System.Drawing.Size(24, 21)
        Me.btnH4.TabIndex = 92
        Me.btnH4.Text = "&?"
        Me.btnH4.UseVisualStyleBackColor = True
        '
        'btnH5
        '
        Me.btnH5.Location = New System.Drawing.Point(765, 252)
        Me.btnH5.Name = "btnH5"
        Me.btnH5.Size = New System.Drawing.Size(24, 21)
        Me.btnH5.TabIndex = 93
        Me.btnH5.Text = "&?"
        Me.btnH5.UseVisualStyleBackColor = True
        '
        'btnH6
        '
        Me.btnH6.Location = New System.Drawing.Point(765, 229)
        Me.btnH6.Name = "btnH6"
        Me.btnH6.Size = New System.Drawing.Size(24, 21)
        Me.btnH6.TabIndex = 94
        Me.btnH6.Text = "&?"
        Me.btnH6.UseVisualStyleBackColor = True
        '
        'frmTipoLinha
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 456)
        Me.Controls.Add(Me.btnH6)
        Me.Controls.Add(Me.btnH5)
        Me.Controls.Add(Me.btnH4)
        Me.Controls.Add(Me.btnH3)
        Me.Controls.Add(Me.btnH2)
        Me.Controls.Add(Me.txt_NUM_WM2)
        Me.Controls.Add(Me.lbl_NUM_WM2)
        Me.Controls.Add(Me.txt_NUM_WM1)
        Me.Controls.Add(Me.lbl_NUM_WM1)
        Me.Controls.Add(Me.cboBlindagem)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txt_ID_LINHA)
        Me.Controls.Add(Me.cboIdtAdj)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txt_NUM_PEB_NOTA4)
        Me.Controls.Add(Me.lblNota4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cboB3)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cboB8_2)
        Me.Controls.Add(Me.lblBlindagem)
        Me.Controls.Add(Me.cboTensao)
        Me.Controls.Add(Me.cboB5)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboEstrut)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboB4)
        Me.Controls.Add(Me.cboB8)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cboA4)
        Me.Controls.Add(Me.cboA3)
        Me.Controls.Add(Me.cboA2)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.txt_NUM_A2)
        Me.Controls.Add(Me.txt_NUM_COMPRLINHA)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmTipoLinha"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TIPOS DE LINHAS ENERGIA - Cadastro e manutenção de dados..."
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents txt_NUM_A2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_NUM_COMPRLINHA As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents cboA2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboA3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboA4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboB4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboB8 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboEstrut As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents cboB5 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboTensao As System.Windows.Forms.ComboBox
    Friend WithEvents cboB8_2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblBlindagem As System.Windows.Forms.Label
    Friend WithEvents cboB3 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_NUM_PEB_NOTA4 As System.Windows.Forms.TextBox
    Friend WithEvents lblNota4 As System.Windows.Forms.Label
    Friend WithEvents cboIdtAdj As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_ID_LINHA As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboBlindagem As System.Windows.Forms.ComboBox
    Friend WithEvents txt_NUM_WM1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_NUM_WM1 As System.Windows.Forms.Label
    Friend WithEvents txt_NUM_WM2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_NUM_WM2 As System.Windows.Forms.Label
    Friend WithEvents btnH2 As System.Windows.Forms.Button
    Friend WithEvents btnH3 As System.Windows.Forms.Button
    Friend WithEvents btnH4 As System.Windows.Forms.Button
    Friend WithEvents btnH5 As System.Windows.Forms.Button
    Friend WithEvents btnH6 As System.Windows.Forms.Button
End Class
