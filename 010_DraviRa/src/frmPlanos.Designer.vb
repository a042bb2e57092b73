<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPlanos
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlanos))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_DES_ESTRUT = New System.Windows.Forms.TextBox()
        Me.txt_NUM_COMPR = New System.Windows.Forms.TextBox()
        Me.txt_NUM_ALT = New System.Windows.Forms.TextBox()
        Me.txt_NUM_LARG = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt_ID_DENDES = New System.Windows.Forms.TextBox()
        Me.btnDescarga = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txt_NUM_CD = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.rdoZonaUnica = New System.Windows.Forms.RadioButton()
        Me.rdoZonaMult = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cbo_DES_NIVELPROT = New System.Windows.Forms.ComboBox()
        Me.txt_NUM_QUANTPES = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnConsultEstrut = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboTemAdj = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txt_NUM_LARG_ADJ = New System.Windows.Forms.TextBox()
        Me.txt_NUM_ALT_ADJ = New System.Windows.Forms.TextBox()
        Me.txt_NUM_COMPR_ADJ = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnAdj = New System.Windows.Forms.Button()
        Me.txt_ID_ESTRUTADJ = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txt_NUM_CDADJ = New System.Windows.Forms.TextBox()
        Me.cbo_FatorLocal_Adj = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cbo_IDT_HOSP = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txt_ID_ESTRUT = New System.Windows.Forms.TextBox()
        Me.cbo_FatorLocal = New System.Windows.Forms.ComboBox()
        Me.cbo_SPDA = New System.Windows.Forms.ComboBox()
        Me.cbo_DPS = New System.Windows.Forms.ComboBox()
        Me.txt_NUM_PEB_NOTA4 = New System.Windows.Forms.TextBox()
        Me.lblNota4 = New System.Windows.Forms.Label()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.txt_ID_DENS = New System.Windows.Forms.TextBox()
        Me.lblCidade = New System.Windows.Forms.Label()
        Me.lblLoad = New System.Windows.Forms.Label()
        Me.pnlLoad = New System.Windows.Forms.Panel()
        Me.lblLoad2 = New System.Windows.Forms.Label()
        Me.btnDist = New System.Windows.Forms.Button()
        Me.btnArea = New System.Windows.Forms.Button()
        Me.btnH1 = New System.Windows.Forms.Button()
        Me.txt_NUM_QUANTZONA = New System.Windows.Forms.TextBox()
        Me.txt_NUM_VALORESTRUT = New System.Windows.Forms.TextBox()
        Me.btnNroZona = New System.Windows.Forms.Button()
        Me.btnbuscaarea = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlLoad.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(9, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(790, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Descrição da estrutura : "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(26, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Comprimento : "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(287, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Altura : "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(414, 90)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Largura :"
        '
        'txt_DES_ESTRUT
        '
        Me.txt_DES_ESTRUT.Location = New System.Drawing.Point(196, 65)
        Me.txt_DES_ESTRUT.Name = "txt_DES_ESTRUT"
        Me.txt_DES_ESTRUT.Size = New System.Drawing.Size(524, 22)
        Me.txt_DES_ESTRUT.TabIndex = 0
        '
        'txt_NUM_COMPR
        '
        Me.txt_NUM_COMPR.Location = New System.Drawing.Point(196, 88)
        Me.txt_NUM_COMPR.Name = "txt_NUM_COMPR"
        Me.txt_NUM_COMPR.Size = New System.Drawing.Size(63, 22)
        Me.txt_NUM_COMPR.TabIndex = 2
        '
        'txt_NUM_ALT
        '
        Me.txt_NUM_ALT.Location = New System.Drawing.Point(331, 88)
        Me.txt_NUM_ALT.Name = "txt_NUM_ALT"
        Me.txt_NUM_ALT.Size = New System.Drawing.Size(55, 22)
        Me.txt_NUM_ALT.TabIndex = 3
        '
        'txt_NUM_LARG
        '
        Me.txt_NUM_LARG.Location = New System.Drawing.Point(469, 88)
        Me.txt_NUM_LARG.Name = "txt_NUM_LARG"
        Me.txt_NUM_LARG.Size = New System.Drawing.Size(55, 22)
        Me.txt_NUM_LARG.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(26, 207)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(141, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Densidade de descargas : "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(265, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "(m)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(390, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(22, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "(m)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(524, 90)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "(m)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(26, 232)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(115, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Fator de localização :"
        '
        'txt_ID_DENDES
        '
        Me.txt_ID_DENDES.Location = New System.Drawing.Point(177, 204)
        Me.txt_ID_DENDES.Name = "txt_ID_DENDES"
        Me.txt_ID_DENDES.Size = New System.Drawing.Size(63, 22)
        Me.txt_ID_DENDES.TabIndex = 11
        '
        'btnDescarga
        '
        Me.btnDescarga.Location = New System.Drawing.Point(342, 203)
        Me.btnDescarga.Name = "btnDescarga"
        Me.btnDescarga.Size = New System.Drawing.Size(112, 23)
        Me.btnDescarga.TabIndex = 12
        Me.btnDescarga.Text = "Procurar cidade"
        Me.btnDescarga.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(719, 465)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(73, 23)
        Me.btnClose.TabIndex = 28
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txt_NUM_CD
        '
        Me.txt_NUM_CD.BackColor = System.Drawing.SystemColors.Control
        Me.txt_NUM_CD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_NUM_CD.Location = New System.Drawing.Point(726, 233)
        Me.txt_NUM_CD.Name = "txt_NUM_CD"
        Me.txt_NUM_CD.Size = New System.Drawing.Size(40, 15)
        Me.txt_NUM_CD.TabIndex = 19
        Me.txt_NUM_CD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(246, 208)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "NG  (1/km²/ano)"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(26, 256)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(128, 13)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Quantidade de Zonas : "
        '
        'rdoZonaUnica
        '
        Me.rdoZonaUnica.AutoSize = True
        Me.rdoZonaUnica.Checked = True
        Me.rdoZonaUnica.Location = New System.Drawing.Point(70, 279)
        Me.rdoZonaUnica.Name = "rdoZonaUnica"
        Me.rdoZonaUnica.Size = New System.Drawing.Size(83, 17)
        Me.rdoZonaUnica.TabIndex = 14
        Me.rdoZonaUnica.TabStop = True
        Me.rdoZonaUnica.Text = "Zona Única"
        Me.rdoZonaUnica.UseVisualStyleBackColor = True
        '
        'rdoZonaMult
        '
        Me.rdoZonaMult.AutoSize = True
        Me.rdoZonaMult.Location = New System.Drawing.Point(70, 302)
        Me.rdoZonaMult.Name = "rdoZonaMult"
        Me.rdoZonaMult.Size = New System.Drawing.Size(338, 17)
        Me.rdoZonaMult.TabIndex = 15
        Me.rdoZonaMult.Text = "Diversas Zonas. Neste caso, informe a quantidade de zonas : "
        Me.rdoZonaMult.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(451, 518)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(106, 13)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Nível de proteção : "
        Me.Label14.Visible = False
        '
        'cbo_DES_NIVELPROT
        '
        Me.cbo_DES_NIVELPROT.FormattingEnabled = True
        Me.cbo_DES_NIVELPROT.Location = New System.Drawing.Point(584, 513)
        Me.cbo_DES_NIVELPROT.Name = "cbo_DES_NIVELPROT"
        Me.cbo_DES_NIVELPROT.Size = New System.Drawing.Size(63, 21)
        Me.cbo_DES_NIVELPROT.TabIndex = 20
        Me.cbo_DES_NIVELPROT.Text = "I"
        Me.cbo_DES_NIVELPROT.Visible = False
        '
        'txt_NUM_QUANTPES
        '
        Me.txt_NUM_QUANTPES.Location = New System.Drawing.Point(657, 337)
        Me.txt_NUM_QUANTPES.Name = "txt_NUM_QUANTPES"
        Me.txt_NUM_QUANTPES.Size = New System.Drawing.Size(63, 22)
        Me.txt_NUM_QUANTPES.TabIndex = 19
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(484, 338)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(111, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Número de pessoas:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(127, 13)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Detalhes da estrutura : "
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(9, 364)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(155, 13)
        Me.Label17.TabIndex = 31
        Me.Label17.Text = "Detalhes da proteção atual : "
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(484, 362)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(315, 25)
        Me.Label18.TabIndex = 32
        Me.Label18.Text = "Número total de pessoas (ou usuários atendidos) esperado"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(26, 393)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(200, 17)
        Me.Label19.TabIndex = 33
        Me.Label19.Text = "Características da estrutura (SPDA) :"
        '
        'btnConsultEstrut
        '
        Me.btnConsultEstrut.Location = New System.Drawing.Point(726, 65)
        Me.btnConsultEstrut.Name = "btnConsultEstrut"
        Me.btnConsultEstrut.Size = New System.Drawing.Size(73, 20)
        Me.btnConsultEstrut.TabIndex = 1
        Me.btnConsultEstrut.Text = "&Consultar"
        Me.btnConsultEstrut.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(26, 414)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(184, 16)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Valor NP do DPS projetado :"
        '
        'btnNext
        '
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Location = New System.Drawing.Point(638, 19)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(142, 23)
        Me.btnNext.TabIndex = 30
        Me.btnNext.Text = "&Próximo passo >>"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(12, 437)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(10, 23)
        Me.btnHelp.TabIndex = 24
        Me.btnHelp.Text = "&Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        Me.btnHelp.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(107, 465)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 23)
        Me.btnSave.TabIndex = 26
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(202, 465)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(89, 23)
        Me.btnDelete.TabIndex = 27
        Me.btnDelete.Text = "&Excluir"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.btnNext)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 502)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(787, 54)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Atalhos... (Próximo passo - Tipos de linhas de energia)"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(6, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(626, 32)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "Você poderá utilizar os atalhos da aplicação para navegar pelos formulários de da" &
    "dos e cálculos, sem precisar fechar seu formulário. Basta clicar em ""Próximo >>"" " &
    "para ir para o próximo passo..."
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.DarkGray
        Me.Label21.Location = New System.Drawing.Point(47, 440)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(730, 17)
        Me.Label21.TabIndex = 45
        Me.Label21.Text = "_______________________________________________________________________________________________________________________"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(3, 7)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(116, 13)
        Me.Label22.TabIndex = 46
        Me.Label22.Text = "Estrutura adjacente : "
        '
        'cboTemAdj
        '
        Me.cboTemAdj.FormattingEnabled = True
        Me.cboTemAdj.Items.AddRange(New Object() {"SIM", "NÃO"})
        Me.cboTemAdj.Location = New System.Drawing.Point(179, 5)
        Me.cboTemAdj.Name = "cboTemAdj"
        Me.cboTemAdj.Size = New System.Drawing.Size(57, 21)
        Me.cboTemAdj.TabIndex = 6
        Me.cboTemAdj.Text = "NÃO"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(367, 30)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(22, 13)
        Me.Label23.TabIndex = 55
        Me.Label23.Text = "(m)"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(242, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(22, 13)
        Me.Label24.TabIndex = 54
        Me.Label24.Text = "(m)"
        '
        'txt_NUM_LARG_ADJ
        '
        Me.txt_NUM_LARG_ADJ.Enabled = False
        Me.txt_NUM_LARG_ADJ.Location = New System.Drawing.Point(446, 27)
        Me.txt_NUM_LARG_ADJ.Name = "txt_NUM_LARG_ADJ"
        Me.txt_NUM_LARG_ADJ.Size = New System.Drawing.Size(55, 22)
        Me.txt_NUM_LARG_ADJ.TabIndex = 9
        '
        'txt_NUM_ALT_ADJ
        '
        Me.txt_NUM_ALT_ADJ.Enabled = False
        Me.txt_NUM_ALT_ADJ.Location = New System.Drawing.Point(308, 27)
        Me.txt_NUM_ALT_ADJ.Name = "txt_NUM_ALT_ADJ"
        Me.txt_NUM_ALT_ADJ.Size = New System.Drawing.Size(55, 22)
        Me.txt_NUM_ALT_ADJ.TabIndex = 8
        '
        'txt_NUM_COMPR_ADJ
        '
        Me.txt_NUM_COMPR_ADJ.Enabled = False
        Me.txt_NUM_COMPR_ADJ.Location = New System.Drawing.Point(179, 28)
        Me.txt_NUM_COMPR_ADJ.Name = "txt_NUM_COMPR_ADJ"
        Me.txt_NUM_COMPR_ADJ.Size = New System.Drawing.Size(57, 22)
        Me.txt_NUM_COMPR_ADJ.TabIndex = 7
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(391, 29)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(52, 13)
        Me.Label25.TabIndex = 50
        Me.Label25.Text = "Largura :"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(264, 29)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(47, 13)
        Me.Label26.TabIndex = 49
        Me.Label26.Text = "Altura : "
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 29)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(86, 13)
        Me.Label27.TabIndex = 48
        Me.Label27.Text = "Comprimento : "
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkGray
        Me.Panel1.Controls.Add(Me.txt_NUM_ALT_ADJ)
        Me.Panel1.Controls.Add(Me.btnAdj)
        Me.Panel1.Controls.Add(Me.txt_ID_ESTRUTADJ)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.txt_NUM_CDADJ)
        Me.Panel1.Controls.Add(Me.cbo_FatorLocal_Adj)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.cboTemAdj)
        Me.Panel1.Controls.Add(Me.txt_NUM_LARG_ADJ)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.txt_NUM_COMPR_ADJ)
        Me.Panel1.Location = New System.Drawing.Point(23, 119)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(776, 79)
        Me.Panel1.TabIndex = 5
        '
        'btnAdj
        '
        Me.btnAdj.Location = New System.Drawing.Point(240, 3)
        Me.btnAdj.Name = "btnAdj"
        Me.btnAdj.Size = New System.Drawing.Size(24, 23)
        Me.btnAdj.TabIndex = 81
        Me.btnAdj.Text = "&?"
        Me.btnAdj.UseVisualStyleBackColor = True
        '
        'txt_ID_ESTRUTADJ
        '
        Me.txt_ID_ESTRUTADJ.Enabled = False
        Me.txt_ID_ESTRUTADJ.Location = New System.Drawing.Point(446, 4)
        Me.txt_ID_ESTRUTADJ.Name = "txt_ID_ESTRUTADJ"
        Me.txt_ID_ESTRUTADJ.Size = New System.Drawing.Size(55, 22)
        Me.txt_ID_ESTRUTADJ.TabIndex = 71
        Me.txt_ID_ESTRUTADJ.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(744, 52)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(25, 13)
        Me.Label34.TabIndex = 70
        Me.Label34.Text = "(cd)"
        '
        'txt_NUM_CDADJ
        '
        Me.txt_NUM_CDADJ.BackColor = System.Drawing.Color.DarkGray
        Me.txt_NUM_CDADJ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_NUM_CDADJ.Location = New System.Drawing.Point(701, 53)
        Me.txt_NUM_CDADJ.Name = "txt_NUM_CDADJ"
        Me.txt_NUM_CDADJ.Size = New System.Drawing.Size(40, 15)
        Me.txt_NUM_CDADJ.TabIndex = 69
        Me.txt_NUM_CDADJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbo_FatorLocal_Adj
        '
        Me.cbo_FatorLocal_Adj.Enabled = False
        Me.cbo_FatorLocal_Adj.FormattingEnabled = True
        Me.cbo_FatorLocal_Adj.Location = New System.Drawing.Point(179, 49)
        Me.cbo_FatorLocal_Adj.Name = "cbo_FatorLocal_Adj"
        Me.cbo_FatorLocal_Adj.Size = New System.Drawing.Size(518, 21)
        Me.cbo_FatorLocal_Adj.TabIndex = 10
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(3, 52)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(178, 13)
        Me.Label32.TabIndex = 67
        Me.Label32.Text = "Fator localiz. estrutura adjacente:"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(524, 8)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(248, 35)
        Me.Label31.TabIndex = 57
        Me.Label31.Text = "Informações relacionadas à estruturas adjacentes..."
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(501, 30)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 13)
        Me.Label28.TabIndex = 56
        Me.Label28.Text = "(m)"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(26, 335)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(152, 13)
        Me.Label29.TabIndex = 57
        Me.Label29.Text = "Hospital/Risco de explosão :"
        '
        'cbo_IDT_HOSP
        '
        Me.cbo_IDT_HOSP.FormattingEnabled = True
        Me.cbo_IDT_HOSP.Items.AddRange(New Object() {"SIM", "NÃO"})
        Me.cbo_IDT_HOSP.Location = New System.Drawing.Point(177, 334)
        Me.cbo_IDT_HOSP.Name = "cbo_IDT_HOSP"
        Me.cbo_IDT_HOSP.Size = New System.Drawing.Size(63, 21)
        Me.cbo_IDT_HOSP.TabIndex = 17
        Me.cbo_IDT_HOSP.Text = "NÃO"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(257, 337)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(130, 13)
        Me.Label30.TabIndex = 59
        Me.Label30.Text = "Valor total da estrutura:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(767, 232)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(25, 13)
        Me.Label33.TabIndex = 61
        Me.Label33.Text = "(cd)"
        '
        'txt_ID_ESTRUT
        '
        Me.txt_ID_ESTRUT.Location = New System.Drawing.Point(783, 37)
        Me.txt_ID_ESTRUT.Name = "txt_ID_ESTRUT"
        Me.txt_ID_ESTRUT.Size = New System.Drawing.Size(16, 22)
        Me.txt_ID_ESTRUT.TabIndex = 62
        Me.txt_ID_ESTRUT.Visible = False
        '
        'cbo_FatorLocal
        '
        Me.cbo_FatorLocal.FormattingEnabled = True
        Me.cbo_FatorLocal.Location = New System.Drawing.Point(177, 230)
        Me.cbo_FatorLocal.Name = "cbo_FatorLocal"
        Me.cbo_FatorLocal.Size = New System.Drawing.Size(543, 21)
        Me.cbo_FatorLocal.TabIndex = 13
        '
        'cbo_SPDA
        '
        Me.cbo_SPDA.FormattingEnabled = True
        Me.cbo_SPDA.Location = New System.Drawing.Point(216, 390)
        Me.cbo_SPDA.Name = "cbo_SPDA"
        Me.cbo_SPDA.Size = New System.Drawing.Size(576, 21)
        Me.cbo_SPDA.TabIndex = 21
        '
        'cbo_DPS
        '
        Me.cbo_DPS.FormattingEnabled = True
        Me.cbo_DPS.Location = New System.Drawing.Point(216, 414)
        Me.cbo_DPS.Name = "cbo_DPS"
        Me.cbo_DPS.Size = New System.Drawing.Size(143, 21)
        Me.cbo_DPS.TabIndex = 22
        '
        'txt_NUM_PEB_NOTA4
        '
        Me.txt_NUM_PEB_NOTA4.Location = New System.Drawing.Point(716, 414)
        Me.txt_NUM_PEB_NOTA4.Name = "txt_NUM_PEB_NOTA4"
        Me.txt_NUM_PEB_NOTA4.Size = New System.Drawing.Size(76, 22)
        Me.txt_NUM_PEB_NOTA4.TabIndex = 23
        Me.txt_NUM_PEB_NOTA4.Visible = False
        '
        'lblNota4
        '
        Me.lblNota4.AutoSize = True
        Me.lblNota4.Location = New System.Drawing.Point(438, 417)
        Me.lblNota4.Name = "lblNota4"
        Me.lblNota4.Size = New System.Drawing.Size(290, 13)
        Me.lblNota4.TabIndex = 72
        Me.lblNota4.Text = "Para esta opção, informe um valor entre (0.001 - 0.005) :"
        Me.lblNota4.Visible = False
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(11, 465)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(89, 23)
        Me.btnNew.TabIndex = 25
        Me.btnNew.Text = "&Novo"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'txt_ID_DENS
        '
        Me.txt_ID_DENS.Location = New System.Drawing.Point(657, 207)
        Me.txt_ID_DENS.Name = "txt_ID_DENS"
        Me.txt_ID_DENS.Size = New System.Drawing.Size(63, 22)
        Me.txt_ID_DENS.TabIndex = 73
        Me.txt_ID_DENS.Visible = False
        '
        'lblCidade
        '
        Me.lblCidade.AutoSize = True
        Me.lblCidade.Location = New System.Drawing.Point(476, 207)
        Me.lblCidade.Name = "lblCidade"
        Me.lblCidade.Size = New System.Drawing.Size(131, 13)
        Me.lblCidade.TabIndex = 74
        Me.lblCidade.Text = "Cidade não informada..."
        '
        'lblLoad
        '
        Me.lblLoad.ForeColor = System.Drawing.Color.White
        Me.lblLoad.Location = New System.Drawing.Point(6, 2)
        Me.lblLoad.Name = "lblLoad"
        Me.lblLoad.Size = New System.Drawing.Size(774, 13)
        Me.lblLoad.TabIndex = 75
        Me.lblLoad.Text = "Carregando informações. Aguarde por favor..."
        Me.lblLoad.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlLoad
        '
        Me.pnlLoad.BackColor = System.Drawing.Color.DarkRed
        Me.pnlLoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLoad.Controls.Add(Me.lblLoad2)
        Me.pnlLoad.Controls.Add(Me.lblLoad)
        Me.pnlLoad.Location = New System.Drawing.Point(23, 248)
        Me.pnlLoad.Name = "pnlLoad"
        Me.pnlLoad.Size = New System.Drawing.Size(776, 34)
        Me.pnlLoad.TabIndex = 76
        '
        'lblLoad2
        '
        Me.lblLoad2.ForeColor = System.Drawing.Color.White
        Me.lblLoad2.Location = New System.Drawing.Point(6, 16)
        Me.lblLoad2.Name = "lblLoad2"
        Me.lblLoad2.Size = New System.Drawing.Size(774, 13)
        Me.lblLoad2.TabIndex = 76
        Me.lblLoad2.Text = "Carregando informações do projeto e dados relacionados..."
        Me.lblLoad2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnDist
        '
        Me.btnDist.Location = New System.Drawing.Point(547, 90)
        Me.btnDist.Name = "btnDist"
        Me.btnDist.Size = New System.Drawing.Size(123, 23)
        Me.btnDist.TabIndex = 77
        Me.btnDist.Text = "&Buscar por distância"
        Me.btnDist.UseVisualStyleBackColor = True
        '
        'btnArea
        '
        Me.btnArea.Location = New System.Drawing.Point(674, 90)
        Me.btnArea.Name = "btnArea"
        Me.btnArea.Size = New System.Drawing.Size(100, 23)
        Me.btnArea.TabIndex = 78
        Me.btnArea.Text = "&Buscar por área"
        Me.btnArea.UseVisualStyleBackColor = True
        '
        'btnH1
        '
        Me.btnH1.Location = New System.Drawing.Point(365, 414)
        Me.btnH1.Name = "btnH1"
        Me.btnH1.Size = New System.Drawing.Size(24, 23)
        Me.btnH1.TabIndex = 79
        Me.btnH1.Text = "&?"
        Me.btnH1.UseVisualStyleBackColor = True
        '
        'txt_NUM_QUANTZONA
        '
        Me.txt_NUM_QUANTZONA.Enabled = False
        Me.txt_NUM_QUANTZONA.Location = New System.Drawing.Point(406, 302)
        Me.txt_NUM_QUANTZONA.Name = "txt_NUM_QUANTZONA"
        Me.txt_NUM_QUANTZONA.Size = New System.Drawing.Size(41, 22)
        Me.txt_NUM_QUANTZONA.TabIndex = 16
        '
        'txt_NUM_VALORESTRUT
        '
        Me.txt_NUM_VALORESTRUT.Location = New System.Drawing.Point(406, 335)
        Me.txt_NUM_VALORESTRUT.Name = "txt_NUM_VALORESTRUT"
        Me.txt_NUM_VALORESTRUT.Size = New System.Drawing.Size(71, 22)
        Me.txt_NUM_VALORESTRUT.TabIndex = 18
        '
        'btnNroZona
        '
        Me.btnNroZona.Location = New System.Drawing.Point(453, 300)
        Me.btnNroZona.Name = "btnNroZona"
        Me.btnNroZona.Size = New System.Drawing.Size(24, 23)
        Me.btnNroZona.TabIndex = 80
        Me.btnNroZona.Text = "&?"
        Me.btnNroZona.UseVisualStyleBackColor = True
        '
        'btnbuscaarea
        '
        Me.btnbuscaarea.Location = New System.Drawing.Point(779, 90)
        Me.btnbuscaarea.Name = "btnbuscaarea"
        Me.btnbuscaarea.Size = New System.Drawing.Size(20, 23)
        Me.btnbuscaarea.TabIndex = 81
        Me.btnbuscaarea.Text = "&?"
        Me.btnbuscaarea.UseVisualStyleBackColor = True
        '
        'frmPlanos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(807, 559)
        Me.Controls.Add(Me.btnbuscaarea)
        Me.Controls.Add(Me.btnNroZona)
        Me.Controls.Add(Me.btnH1)
        Me.Controls.Add(Me.txt_NUM_PEB_NOTA4)
        Me.Controls.Add(Me.btnArea)
        Me.Controls.Add(Me.btnDist)
        Me.Controls.Add(Me.pnlLoad)
        Me.Controls.Add(Me.lblCidade)
        Me.Controls.Add(Me.txt_ID_DENS)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.lblNota4)
        Me.Controls.Add(Me.cbo_DPS)
        Me.Controls.Add(Me.cbo_SPDA)
        Me.Controls.Add(Me.cbo_FatorLocal)
        Me.Controls.Add(Me.txt_ID_ESTRUT)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.txt_NUM_VALORESTRUT)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.cbo_IDT_HOSP)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnConsultEstrut)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txt_NUM_QUANTPES)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.cbo_DES_NIVELPROT)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txt_NUM_QUANTZONA)
        Me.Controls.Add(Me.rdoZonaMult)
        Me.Controls.Add(Me.rdoZonaUnica)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txt_NUM_CD)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDescarga)
        Me.Controls.Add(Me.txt_ID_DENDES)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt_NUM_LARG)
        Me.Controls.Add(Me.txt_NUM_ALT)
        Me.Controls.Add(Me.txt_NUM_COMPR)
        Me.Controls.Add(Me.txt_DES_ESTRUT)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPlanos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ESTRUTURAS - Cadastro das estruturas..."
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlLoad.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txt_DES_ESTRUT As TextBox
    Friend WithEvents txt_NUM_COMPR As TextBox
    Friend WithEvents txt_NUM_ALT As TextBox
    Friend WithEvents txt_NUM_LARG As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents txt_ID_DENDES As TextBox
    Friend WithEvents btnDescarga As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents txt_NUM_CD As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents rdoZonaUnica As RadioButton
    Friend WithEvents rdoZonaMult As RadioButton
    Friend WithEvents Label14 As Label
    Friend WithEvents cbo_DES_NIVELPROT As ComboBox
    Friend WithEvents txt_NUM_QUANTPES As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents btnConsultEstrut As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents btnNext As Button
    Friend WithEvents btnHelp As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents btnDelete As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents cboTemAdj As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents txt_NUM_LARG_ADJ As TextBox
    Friend WithEvents txt_NUM_ALT_ADJ As TextBox
    Friend WithEvents txt_NUM_COMPR_ADJ As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents cbo_IDT_HOSP As ComboBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents cbo_FatorLocal_Adj As ComboBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents txt_ID_ESTRUT As TextBox
    Friend WithEvents cbo_FatorLocal As ComboBox
    Friend WithEvents cbo_SPDA As ComboBox
    Friend WithEvents cbo_DPS As ComboBox
    Friend WithEvents Label34 As Label
    Friend WithEvents txt_NUM_CDADJ As TextBox
    Friend WithEvents txt_NUM_PEB_NOTA4 As TextBox
    Friend WithEvents lblNota4 As Label
    Friend WithEvents btnNew As Button
    Friend WithEvents txt_ID_ESTRUTADJ As TextBox
    Friend WithEvents txt_ID_DENS As TextBox
    Friend WithEvents lblCidade As Label
    Friend WithEvents lblLoad As Label
    Friend WithEvents pnlLoad As Panel
    Friend WithEvents lblLoad2 As Label
    Friend WithEvents btnDist As Button
    Friend WithEvents btnArea As Button
    Friend WithEvents btnH1 As Button
    Friend WithEvents btnAdj As Button
    Friend WithEvents txt_NUM_QUANTZONA As TextBox
    Friend WithEvents txt_NUM_VALORESTRUT As TextBox
    Friend WithEvents btnNroZona As Button
    Friend WithEvents btnbuscaarea As Button
End Class
