<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZonas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZonas))
        Me.cboEstrut = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Trv = New System.Windows.Forms.TreeView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_DES_ZONA = New System.Windows.Forms.TextBox()
        Me.cboC3 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboB1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboB6 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_NUM_PESSOA = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_TEMPO_EXP = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboC5 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboC4 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cboC2_lo = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboC2_lf = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboC6 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblL2 = New System.Windows.Forms.Label()
        Me.cboC2_lo_Pub = New System.Windows.Forms.ComboBox()
        Me.lblL2_2 = New System.Windows.Forms.Label()
        Me.cboC2_lf_Pub = New System.Windows.Forms.ComboBox()
        Me.lblL2_1 = New System.Windows.Forms.Label()
        Me.txt_NUM_VALMAX = New System.Windows.Forms.TextBox()
        Me.txt_ID_ZONA = New System.Windows.Forms.TextBox()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.lblL4 = New System.Windows.Forms.Label()
        Me.cbo_ID_C2_LO_VAL = New System.Windows.Forms.ComboBox()
        Me.lblL4_2 = New System.Windows.Forms.Label()
        Me.cbo_ID_C2_LF_VAL = New System.Windows.Forms.ComboBox()
        Me.lblL4_1 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.chkL2 = New System.Windows.Forms.CheckBox()
        Me.chkL4 = New System.Windows.Forms.CheckBox()
        Me.btnH10 = New System.Windows.Forms.Button()
        Me.btnHc6 = New System.Windows.Forms.Button()
        Me.btnC2lf = New System.Windows.Forms.Button()
        Me.btnc2lo = New System.Windows.Forms.Button()
        Me.btnc2lfpub = New System.Windows.Forms.Button()
        Me.btnc2lopub = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboEstrut
        '
        Me.cboEstrut.FormattingEnabled = True
        Me.cboEstrut.Location = New System.Drawing.Point(413, 67)
        Me.cboEstrut.Name = "cboEstrut"
        Me.cboEstrut.Size = New System.Drawing.Size(352, 21)
        Me.cboEstrut.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(204, 67)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 13)
        Me.Label10.TabIndex = 100
        Me.Label10.Text = "Estrutura selecionada :"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(759, 29)
        Me.Label1.TabIndex = 99
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Trv
        '
        Me.Trv.Location = New System.Drawing.Point(9, 63)
        Me.Trv.Name = "Trv"
        Me.Trv.Size = New System.Drawing.Size(187, 206)
        Me.Trv.TabIndex = 102
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 103
        Me.Label2.Text = "Zonas cadastradas : "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(204, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 13)
        Me.Label3.TabIndex = 104
        Me.Label3.Text = "Descrição da Zona :"
        '
        'txt_DES_ZONA
        '
        Me.txt_DES_ZONA.Location = New System.Drawing.Point(413, 91)
        Me.txt_DES_ZONA.Name = "txt_DES_ZONA"
        Me.txt_DES_ZONA.Size = New System.Drawing.Size(352, 22)
        Me.txt_DES_ZONA.TabIndex = 2
        '
        'cboC3
        '
        Me.cboC3.FormattingEnabled = True
        Me.cboC3.Location = New System.Drawing.Point(413, 113)
        Me.cboC3.Name = "cboC3"
        Me.cboC3.Size = New System.Drawing.Size(352, 21)
        Me.cboC3.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(204, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 106
        Me.Label4.Text = "Tipo de piso :"
        '
        'cboB1
        '
        Me.cboB1.FormattingEnabled = True
        Me.cboB1.Location = New System.Drawing.Point(413, 136)
        Me.cboB1.Name = "cboB1"
        Me.cboB1.Size = New System.Drawing.Size(352, 21)
        Me.cboB1.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(204, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(189, 13)
        Me.Label5.TabIndex = 108
        Me.Label5.Text = "Proteção contra choque (Estrutura):"
        '
        'cboB6
        '
        Me.cboB6.FormattingEnabled = True
        Me.cboB6.Location = New System.Drawing.Point(413, 159)
        Me.cboB6.Name = "cboB6"
        Me.cboB6.Size = New System.Drawing.Size(352, 21)
        Me.cboB6.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(204, 161)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(170, 13)
        Me.Label6.TabIndex = 110
        Me.Label6.Text = "Proteção contra choque (Linha):"
        '
        'txt_NUM_PESSOA
        '
        Me.txt_NUM_PESSOA.Location = New System.Drawing.Point(413, 183)
        Me.txt_NUM_PESSOA.Name = "txt_NUM_PESSOA"
        Me.txt_NUM_PESSOA.Size = New System.Drawing.Size(78, 22)
        Me.txt_NUM_PESSOA.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(204, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(155, 13)
        Me.Label7.TabIndex = 112
        Me.Label7.Text = "Número de pessoas na zona:"
        '
        'txt_TEMPO_EXP
        '
        Me.txt_TEMPO_EXP.Location = New System.Drawing.Point(675, 182)
        Me.txt_TEMPO_EXP.Name = "txt_TEMPO_EXP"
        Me.txt_TEMPO_EXP.Size = New System.Drawing.Size(62, 22)
        Me.txt_TEMPO_EXP.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(495, 185)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(174, 13)
        Me.Label8.TabIndex = 114
        Me.Label8.Text = "Tempo exposição local perigoso:"
        '
        'cboC5
        '
        Me.cboC5.FormattingEnabled = True
        Me.cboC5.Location = New System.Drawing.Point(413, 206)
        Me.cboC5.Name = "cboC5"
        Me.cboC5.Size = New System.Drawing.Size(352, 21)
        Me.cboC5.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(204, 208)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(101, 13)
        Me.Label9.TabIndex = 116
        Me.Label9.Text = "Risco de incêndio:"
        '
        'cboC4
        '
        Me.cboC4.FormattingEnabled = True
        Me.cboC4.Location = New System.Drawing.Point(413, 230)
        Me.cboC4.Name = "cboC4"
        Me.cboC4.Size = New System.Drawing.Size(352, 21)
        Me.cboC4.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(204, 232)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(139, 13)
        Me.Label11.TabIndex = 118
        Me.Label11.Text = "Proteção contra incêndio:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(204, 256)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(203, 13)
        Me.Label12.TabIndex = 120
        Me.Label12.Text = "Valor do patrimônio Cultural na Zona:"
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.DarkGray
        Me.Label21.Location = New System.Drawing.Point(29, 499)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(693, 17)
        Me.Label21.TabIndex = 127
        Me.Label21.Text = "______________________________________________________________________________" & _
            "_________________________________"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnPrevious)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.btnNext)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 554)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(753, 54)
        Me.GroupBox1.TabIndex = 126
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Atalhos... (Próximo passo - Cálculo de riscos)"
        '
        'btnPrevious
        '
        Me.btnPrevious.Location = New System.Drawing.Point(453, 19)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(142, 23)
        Me.btnPrevious.TabIndex = 42
        Me.btnPrevious.Text = "<< Passo &Anterior"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(6, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(420, 32)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "Navegue pelos formulários de cadastros. Anterior (Tipos de linhas telefonia e dad" & _
            "os) e Próximo (Cálculo de Riscos)..."
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(603, 19)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(142, 23)
        Me.btnNext.TabIndex = 40
        Me.btnNext.Text = "&Próximo passo >>"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(203, 521)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(89, 23)
        Me.btnDelete.TabIndex = 125
        Me.btnDelete.Text = "&Excluir"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(108, 521)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 23)
        Me.btnSave.TabIndex = 124
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(12, 502)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(12, 23)
        Me.btnHelp.TabIndex = 123
        Me.btnHelp.Text = "&Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        Me.btnHelp.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(657, 521)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 23)
        Me.btnClose.TabIndex = 122
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'cboC2_lo
        '
        Me.cboC2_lo.FormattingEnabled = True
        Me.cboC2_lo.Location = New System.Drawing.Point(314, 341)
        Me.cboC2_lo.Name = "cboC2_lo"
        Me.cboC2_lo.Size = New System.Drawing.Size(423, 21)
        Me.cboC2_lo.TabIndex = 13
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(13, 343)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(295, 13)
        Me.Label19.TabIndex = 141
        Me.Label19.Text = "Valor de perda típico (Falhas de sistemas internos - LO) :"
        '
        'cboC2_lf
        '
        Me.cboC2_lf.FormattingEnabled = True
        Me.cboC2_lf.Location = New System.Drawing.Point(314, 317)
        Me.cboC2_lf.Name = "cboC2_lf"
        Me.cboC2_lf.Size = New System.Drawing.Size(423, 21)
        Me.cboC2_lf.TabIndex = 12
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(13, 319)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(219, 13)
        Me.Label22.TabIndex = 139
        Me.Label22.Text = "Valor de perda típico (Danos físicos - LF) :"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(13, 298)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(132, 13)
        Me.Label23.TabIndex = 138
        Me.Label23.Text = "Tipo de perigo especial :"
        '
        'cboC6
        '
        Me.cboC6.FormattingEnabled = True
        Me.cboC6.Location = New System.Drawing.Point(314, 294)
        Me.cboC6.Name = "cboC6"
        Me.cboC6.Size = New System.Drawing.Size(423, 21)
        Me.cboC6.TabIndex = 11
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Olive
        Me.Label13.Location = New System.Drawing.Point(32, 279)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(166, 13)
        Me.Label13.TabIndex = 144
        Me.Label13.Text = "L1: Perda de vida humana (R1) :"
        '
        'lblL2
        '
        Me.lblL2.AutoSize = True
        Me.lblL2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL2.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblL2.Location = New System.Drawing.Point(32, 369)
        Me.lblL2.Name = "lblL2"
        Me.lblL2.Size = New System.Drawing.Size(193, 13)
        Me.lblL2.TabIndex = 149
        Me.lblL2.Text = "L2: Perda de Serviço ao Público (R2) :"
        '
        'cboC2_lo_Pub
        '
        Me.cboC2_lo_Pub.FormattingEnabled = True
        Me.cboC2_lo_Pub.Location = New System.Drawing.Point(314, 412)
        Me.cboC2_lo_Pub.Name = "cboC2_lo_Pub"
        Me.cboC2_lo_Pub.Size = New System.Drawing.Size(423, 21)
        Me.cboC2_lo_Pub.TabIndex = 15
        '
        'lblL2_2
        '
        Me.lblL2_2.AutoSize = True
        Me.lblL2_2.Location = New System.Drawing.Point(13, 414)
        Me.lblL2_2.Name = "lblL2_2"
        Me.lblL2_2.Size = New System.Drawing.Size(295, 13)
        Me.lblL2_2.TabIndex = 147
        Me.lblL2_2.Text = "Valor de perda típico (Falhas de sistemas internos - LO) :"
        '
        'cboC2_lf_Pub
        '
        Me.cboC2_lf_Pub.FormattingEnabled = True
        Me.cboC2_lf_Pub.Location = New System.Drawing.Point(314, 388)
        Me.cboC2_lf_Pub.Name = "cboC2_lf_Pub"
        Me.cboC2_lf_Pub.Size = New System.Drawing.Size(423, 21)
        Me.cboC2_lf_Pub.TabIndex = 14
        '
        'lblL2_1
        '
        Me.lblL2_1.AutoSize = True
        Me.lblL2_1.Location = New System.Drawing.Point(13, 390)
        Me.lblL2_1.Name = "lblL2_1"
        Me.lblL2_1.Size = New System.Drawing.Size(219, 13)
        Me.lblL2_1.TabIndex = 145
        Me.lblL2_1.Text = "Valor de perda típico (Danos físicos - LF) :"
        '
        'txt_NUM_VALMAX
        '
        Me.txt_NUM_VALMAX.Location = New System.Drawing.Point(413, 253)
        Me.txt_NUM_VALMAX.Name = "txt_NUM_VALMAX"
        Me.txt_NUM_VALMAX.Size = New System.Drawing.Size(78, 22)
        Me.txt_NUM_VALMAX.TabIndex = 10
        '
        'txt_ID_ZONA
        '
        Me.txt_ID_ZONA.Location = New System.Drawing.Point(741, 45)
        Me.txt_ID_ZONA.Name = "txt_ID_ZONA"
        Me.txt_ID_ZONA.Size = New System.Drawing.Size(24, 22)
        Me.txt_ID_ZONA.TabIndex = 150
        Me.txt_ID_ZONA.Visible = False
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(12, 521)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(89, 23)
        Me.btnNew.TabIndex = 151
        Me.btnNew.Text = "&Novo"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'lblL4
        '
        Me.lblL4.AutoSize = True
        Me.lblL4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblL4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblL4.Location = New System.Drawing.Point(32, 441)
        Me.lblL4.Name = "lblL4"
        Me.lblL4.Size = New System.Drawing.Size(176, 13)
        Me.lblL4.TabIndex = 156
        Me.lblL4.Text = "L4 : Perda de Valores Econômicos :"
        '
        'cbo_ID_C2_LO_VAL
        '
        Me.cbo_ID_C2_LO_VAL.FormattingEnabled = True
        Me.cbo_ID_C2_LO_VAL.Location = New System.Drawing.Point(314, 484)
        Me.cbo_ID_C2_LO_VAL.Name = "cbo_ID_C2_LO_VAL"
        Me.cbo_ID_C2_LO_VAL.Size = New System.Drawing.Size(423, 21)
        Me.cbo_ID_C2_LO_VAL.TabIndex = 153
        '
        'lblL4_2
        '
        Me.lblL4_2.AutoSize = True
        Me.lblL4_2.Location = New System.Drawing.Point(13, 486)
        Me.lblL4_2.Name = "lblL4_2"
        Me.lblL4_2.Size = New System.Drawing.Size(295, 13)
        Me.lblL4_2.TabIndex = 155
        Me.lblL4_2.Text = "Valor de perda típico (Falhas de sistemas internos - LO) :"
        '
        'cbo_ID_C2_LF_VAL
        '
        Me.cbo_ID_C2_LF_VAL.FormattingEnabled = True
        Me.cbo_ID_C2_LF_VAL.Location = New System.Drawing.Point(314, 460)
        Me.cbo_ID_C2_LF_VAL.Name = "cbo_ID_C2_LF_VAL"
        Me.cbo_ID_C2_LF_VAL.Size = New System.Drawing.Size(423, 21)
        Me.cbo_ID_C2_LF_VAL.TabIndex = 152
        '
        'lblL4_1
        '
        Me.lblL4_1.AutoSize = True
        Me.lblL4_1.Location = New System.Drawing.Point(13, 462)
        Me.lblL4_1.Name = "lblL4_1"
        Me.lblL4_1.Size = New System.Drawing.Size(219, 13)
        Me.lblL4_1.TabIndex = 154
        Me.lblL4_1.Text = "Valor de perda típico (Danos físicos - LF) :"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(12, 278)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 157
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'chkL2
        '
        Me.chkL2.AutoSize = True
        Me.chkL2.Checked = True
        Me.chkL2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkL2.Location = New System.Drawing.Point(12, 368)
        Me.chkL2.Name = "chkL2"
        Me.chkL2.Size = New System.Drawing.Size(15, 14)
        Me.chkL2.TabIndex = 158
        Me.chkL2.UseVisualStyleBackColor = True
        '
        'chkL4
        '
        Me.chkL4.AutoSize = True
        Me.chkL4.Checked = True
        Me.chkL4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkL4.Location = New System.Drawing.Point(12, 441)
        Me.chkL4.Name = "chkL4"
        Me.chkL4.Size = New System.Drawing.Size(15, 14)
        Me.chkL4.TabIndex = 159
        Me.chkL4.UseVisualStyleBackColor = True
        '
        'btnH10
        '
        Me.btnH10.Location = New System.Drawing.Point(741, 182)
        Me.btnH10.Name = "btnH10"
        Me.btnH10.Size = New System.Drawing.Size(24, 21)
        Me.btnH10.TabIndex = 161
        Me.btnH10.Text = "&?"
        Me.btnH10.UseVisualStyleBackColor = True
        '
        'btnHc6
        '
        Me.btnHc6.Location = New System.Drawing.Point(741, 294)
        Me.btnHc6.Name = "btnHc6"
        Me.btnHc6.Size = New System.Drawing.Size(24, 21)
        Me.btnHc6.TabIndex = 162
        Me.btnHc6.Text = "&?"
        Me.btnHc6.UseVisualStyleBackColor = True
        '
        'btnC2lf
        '
        Me.btnC2lf.Location = New System.Drawing.Point(741, 317)
        Me.btnC2lf.Name = "btnC2lf"
        Me.btnC2lf.Size = New System.Drawing.Size(24, 21)
        Me.btnC2lf.TabIndex = 163
        Me.btnC2lf.Text = "&?"
        Me.btnC2lf.UseVisualStyleBackColor = True
        '
        'btnc2lo
        '
        Me.btnc2lo.Location = New System.Drawing.Point(741, 341)
        Me.btnc2lo.Name = "btnc2lo"
        Me.btnc2lo.Size = New System.Drawing.Size(24, 21)
        Me.btnc2lo.TabIndex = 164
        Me.btnc2lo.Text = "&?"
        Me.btnc2lo.UseVisualStyleBackColor = True
        Me.btnc2lo.Visible = False
        '
        'btnc2lfpub
        '
        Me.btnc2lfpub.Location = New System.Drawing.Point(741, 388)
        Me.btnc2lfpub.Name = "btnc2lfpub"
        Me.btnc2lfpub.Size = New System.Drawing.Size(24, 21)
        Me.btnc2lfpub.TabIndex = 165
        Me.btnc2lfpub.Text = "&?"
        Me.btnc2lfpub.UseVisualStyleBackColor = True
        '
        'btnc2lopub
        '
        Me.btnc2lopub.Location = New System.Drawing.Point(741, 412)
        Me.btnc2lopub.Name = "btnc2lopub"
        Me.btnc2lopub.Size = New System.Drawing.Size(24, 21)
        Me.btnc2lopub.TabIndex = 166
        Me.btnc2lopub.Text = "&?"
        Me.btnc2lopub.UseVisualStyleBackColor = True
        '
        'frmZonas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(769, 611)
        Me.Controls.Add(Me.Trv)
        Me.Controls.Add(Me.btnc2lopub)
        Me.Controls.Add(Me.btnc2lfpub)
        Me.Controls.Add(Me.btnc2lo)
        Me.Controls.Add(Me.btnC2lf)
        Me.Controls.Add(Me.btnHc6)
        Me.Controls.Add(Me.btnH10)
        Me.Controls.Add(Me.chkL4)
        Me.Controls.Add(Me.chkL2)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.lblL4)
        Me.Controls.Add(Me.cbo_ID_C2_LO_VAL)
        Me.Controls.Add(Me.lblL4_2)
        Me.Controls.Add(Me.cbo_ID_C2_LF_VAL)
        Me.Controls.Add(Me.lblL4_1)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.txt_ID_ZONA)
        Me.Controls.Add(Me.txt_NUM_VALMAX)
        Me.Controls.Add(Me.lblL2)
        Me.Controls.Add(Me.cboC2_lo_Pub)
        Me.Controls.Add(Me.lblL2_2)
        Me.Controls.Add(Me.cboC2_lf_Pub)
        Me.Controls.Add(Me.lblL2_1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cboC6)
        Me.Controls.Add(Me.cboC2_lo)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.cboC2_lf)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.cboC4)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.cboC5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txt_TEMPO_EXP)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txt_NUM_PESSOA)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cboB6)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboB1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboC3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_DES_ZONA)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboEstrut)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label21)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmZonas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro e manutenção de ZONAS"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboEstrut As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Trv As System.Windows.Forms.TreeView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_DES_ZONA As System.Windows.Forms.TextBox
    Friend WithEvents cboC3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboB1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboB6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_NUM_PESSOA As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_TEMPO_EXP As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboC5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboC4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrevious As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents cboC2_lo As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cboC2_lf As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cboC6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblL2 As System.Windows.Forms.Label
    Friend WithEvents cboC2_lo_Pub As System.Windows.Forms.ComboBox
    Friend WithEvents lblL2_2 As System.Windows.Forms.Label
    Friend WithEvents cboC2_lf_Pub As System.Windows.Forms.ComboBox
    Friend WithEvents lblL2_1 As System.Windows.Forms.Label
    Friend WithEvents txt_NUM_VALMAX As System.Windows.Forms.TextBox
    Friend WithEvents txt_ID_ZONA As System.Windows.Forms.TextBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents lblL4 As System.Windows.Forms.Label
    Friend WithEvents cbo_ID_C2_LO_VAL As System.Windows.Forms.ComboBox
    Friend WithEvents lblL4_2 As System.Windows.Forms.Label
    Friend WithEvents cbo_ID_C2_LF_VAL As System.Windows.Forms.ComboBox
    Friend WithEvents lblL4_1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkL2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkL4 As System.Windows.Forms.CheckBox
    Friend WithEvents btnH10 As System.Windows.Forms.Button
    Friend WithEvents btnHc6 As System.Windows.Forms.Button
    Friend WithEvents btnC2lf As System.Windows.Forms.Button
    Friend WithEvents btnc2lo As System.Windows.Forms.Button
    Friend WithEvents btnc2lfpub As System.Windows.Forms.Button
    Friend WithEvents btnc2lopub As System.Windows.Forms.Button
End Class
