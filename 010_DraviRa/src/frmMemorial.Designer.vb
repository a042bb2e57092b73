Partial Class frmMemorial
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMemorial))
        Me.txtMemorial = New System.Windows.Forms.RichTextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnPrevious = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnSpda = New System.Windows.Forms.Button()
        Me.lblR1 = New System.Windows.Forms.Label()
        Me.lblR2 = New System.Windows.Forms.Label()
        Me.lblR3 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblResR3 = New System.Windows.Forms.Label()
        Me.lblResR2 = New System.Windows.Forms.Label()
        Me.lblResR1 = New System.Windows.Forms.Label()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.txtSubTitulo = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabResult = New System.Windows.Forms.TabPage()
        Me.btnVarZero = New System.Windows.Forms.Button()
        Me.RdoVisSimplificado = New System.Windows.Forms.RadioButton()
        Me.RdoVisCompleto = New System.Windows.Forms.RadioButton()
        Me.TxtMemorialSimplificado = New System.Windows.Forms.RichTextBox()
        Me.lblRelato = New System.Windows.Forms.Label()
        Me.tabAnexo = New System.Windows.Forms.TabPage()
        Me.txtAnexo = New System.Windows.Forms.RichTextBox()
        Me.TabAjuste = New System.Windows.Forms.TabPage()
        Me.pnLResultAjust = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblResR3_Rec = New System.Windows.Forms.Label()
        Me.lblResR2_Rec = New System.Windows.Forms.Label()
        Me.lblResR1_Rec = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblR3_Rec = New System.Windows.Forms.Label()
        Me.lblR2_Rec = New System.Windows.Forms.Label()
        Me.lblR1_Rec = New System.Windows.Forms.Label()
        Me.txtAjustado = New System.Windows.Forms.RichTextBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.RDadosPrint = New System.Windows.Forms.RichTextBox()
        Me.btnDraw = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnConfig = New System.Windows.Forms.Button()
        Me.pnlConfig = New System.Windows.Forms.Panel()
        Me.chkread = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.rdoSimplificado = New System.Windows.Forms.RadioButton()
        Me.rdoCompleto = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkAjustado = New System.Windows.Forms.CheckBox()
        Me.RDadosPrintSimplificado = New System.Windows.Forms.RichTextBox()
        Me.pnlVariaveis = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.gridVariaveis = New System.Windows.Forms.DataGridView()
        Me.btnPnlVar = New System.Windows.Forms.Button()
        Me.lblResR4 = New System.Windows.Forms.Label()
        Me.lblR4 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblResR4_Rec = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblR4_Rec = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.tabResult.SuspendLayout()
        Me.tabAnexo.SuspendLayout()
        Me.TabAjuste.SuspendLayout()
        Me.pnlConfig.SuspendLayout()
        Me.pnlVariaveis.SuspendLayout()
        CType(Me.gridVariaveis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtMemorial
        '
        Me.txtMemorial.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMemorial.BackColor = System.Drawing.Color.White
        Me.txtMemorial.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtMemorial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.txtMemorial.Location = New System.Drawing.Point(5, 5)
        Me.txtMemorial.Name = "txtMemorial"
        Me.txtMemorial.ReadOnly = True
        Me.txtMemorial.Size = New System.Drawing.Size(949, 431)
        Me.txtMemorial.TabIndex = 1
        Me.txtMemorial.Text = ""
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(891, 670)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(71, 23)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnPrevious
        '
        Me.btnPrevious.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrevious.Location = New System.Drawing.Point(766, 670)
        Me.btnPrevious.Name = "btnPrevious"
        Me.btnPrevious.Size = New System.Drawing.Size(120, 23)
        Me.btnPrevious.TabIndex = 5
        Me.btnPrevious.Text = "<< Passo &Anterior"
        Me.btnPrevious.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 538)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(672, 16)
        Me.Label1.TabIndex = 125
        Me.Label1.Text = "Memorial SPDA - Informações sobre os cálculos de riscos.Resultados.... CÁLCULOS F" & _
    "INAIS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(687, 570)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Status : "
        Me.Label2.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.AutoSize = True
        Me.lblStatus.ForeColor = System.Drawing.Color.Navy
        Me.lblStatus.Location = New System.Drawing.Point(733, 570)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(11, 13)
        Me.lblStatus.TabIndex = 127
        Me.lblStatus.Text = "-"
        Me.lblStatus.Visible = False
        '
        'btnSpda
        '
        Me.btnSpda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSpda.BackColor = System.Drawing.Color.LightBlue
        Me.btnSpda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSpda.Location = New System.Drawing.Point(766, 570)
        Me.btnSpda.Name = "btnSpda"
        Me.btnSpda.Size = New System.Drawing.Size(196, 40)
        Me.btnSpda.TabIndex = 2
        Me.btnSpda.Text = "&Cálculo SPDA"
        Me.btnSpda.UseVisualStyleBackColor = False
        '
        'lblR1
        '
        Me.lblR1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblR1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR1.ForeColor = System.Drawing.Color.Navy
        Me.lblR1.Location = New System.Drawing.Point(112, 574)
        Me.lblR1.Name = "lblR1"
        Me.lblR1.Size = New System.Drawing.Size(103, 13)
        Me.lblR1.TabIndex = 129
        Me.lblR1.Text = "R1: "
        '
        'lblR2
        '
        Me.lblR2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblR2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR2.ForeColor = System.Drawing.Color.Navy
        Me.lblR2.Location = New System.Drawing.Point(112, 610)
        Me.lblR2.Name = "lblR2"
        Me.lblR2.Size = New System.Drawing.Size(103, 13)
        Me.lblR2.TabIndex = 130
        Me.lblR2.Text = "R2: "
        '
        'lblR3
        '
        Me.lblR3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblR3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR3.ForeColor = System.Drawing.Color.Navy
        Me.lblR3.Location = New System.Drawing.Point(112, 646)
        Me.lblR3.Name = "lblR3"
        Me.lblR3.Size = New System.Drawing.Size(103, 13)
        Me.lblR3.TabIndex = 131
        Me.lblR3.Text = "R3: "
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(26, 646)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(114, 19)
        Me.Label18.TabIndex = 134
        Me.Label18.Text = "Valor tolerável: "
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(26, 609)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(114, 19)
        Me.Label11.TabIndex = 133
        Me.Label11.Text = "Valor tolerável: "
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(26, 574)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(114, 19)
        Me.Label3.TabIndex = 132
        Me.Label3.Text = "Valor tolerável: "
        '
        'lblResR3
        '
        Me.lblResR3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblResR3.BackColor = System.Drawing.SystemColors.Control
        Me.lblResR3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResR3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResR3.ForeColor = System.Drawing.Color.Black
        Me.lblResR3.Location = New System.Drawing.Point(219, 645)
        Me.lblResR3.Name = "lblResR3"
        Me.lblResR3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResR3.Size = New System.Drawing.Size(434, 17)
        Me.lblResR3.TabIndex = 137
        Me.lblResR3.Text = "Resultado:"
        '
        'lblResR2
        '
        Me.lblResR2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblResR2.BackColor = System.Drawing.SystemColors.Control
        Me.lblResR2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResR2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResR2.ForeColor = System.Drawing.Color.Black
        Me.lblResR2.Location = New System.Drawing.Point(219, 608)
        Me.lblResR2.Name = "lblResR2"
        Me.lblResR2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResR2.Size = New System.Drawing.Size(434, 15)
        Me.lblResR2.TabIndex = 136
        Me.lblResR2.Text = "Resultado:"
        '
        'lblResR1
        '
        Me.lblResR1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblResR1.BackColor = System.Drawing.SystemColors.Control
        Me.lblResR1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResR1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResR1.ForeColor = System.Drawing.Color.Black
        Me.lblResR1.Location = New System.Drawing.Point(219, 573)
        Me.lblResR1.Name = "lblResR1"
        Me.lblResR1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResR1.Size = New System.Drawing.Size(434, 14)
        Me.lblResR1.TabIndex = 135
        Me.lblResR1.Text = "Resultado:"
        '
        'txtTitulo
        '
        Me.txtTitulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTitulo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTitulo.Location = New System.Drawing.Point(2, 2)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(963, 22)
        Me.txtTitulo.TabIndex = 138
        Me.txtTitulo.Text = "MEMORIAL - SPDA (Cálculos e riscos Norma 5419-2015)"
        Me.txtTitulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSubTitulo
        '
        Me.txtSubTitulo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubTitulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSubTitulo.Location = New System.Drawing.Point(2, 24)
        Me.txtSubTitulo.Multiline = True
        Me.txtSubTitulo.Name = "txtSubTitulo"
        Me.txtSubTitulo.Size = New System.Drawing.Size(963, 20)
        Me.txtSubTitulo.TabIndex = 139
        Me.txtSubTitulo.Text = "Segue abaixo o detalhamento dos cálculos dos riscos relacionados à estrutura cada" & _
    "strada. Para maiores informações sobre cada uma variáveis informadas abaixo, vis" & _
    "ualizar o Anexo 1 deste relatório..."
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tabResult)
        Me.TabControl1.Controls.Add(Me.tabAnexo)
        Me.TabControl1.Controls.Add(Me.TabAjuste)
        Me.TabControl1.Location = New System.Drawing.Point(0, 46)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(968, 486)
        Me.TabControl1.TabIndex = 0
        '
        'tabResult
        '
        Me.tabResult.Controls.Add(Me.btnVarZero)
        Me.tabResult.Controls.Add(Me.RdoVisSimplificado)
        Me.tabResult.Controls.Add(Me.RdoVisCompleto)
        Me.tabResult.Controls.Add(Me.TxtMemorialSimplificado)
        Me.tabResult.Controls.Add(Me.lblRelato)
        Me.tabResult.Controls.Add(Me.txtMemorial)
        Me.tabResult.Location = New System.Drawing.Point(4, 22)
        Me.tabResult.Name = "tabResult"
        Me.tabResult.Padding = New System.Windows.Forms.Padding(3)
        Me.tabResult.Size = New System.Drawing.Size(960, 460)
        Me.tabResult.TabIndex = 0
        Me.tabResult.Text = "Riscos do plano selecionado"
        Me.tabResult.UseVisualStyleBackColor = True
        '
        'btnVarZero
        '
        Me.btnVarZero.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVarZero.BackColor = System.Drawing.Color.IndianRed
        Me.btnVarZero.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnVarZero.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVarZero.ForeColor = System.Drawing.Color.White
        Me.btnVarZero.Location = New System.Drawing.Point(732, 15)
        Me.btnVarZero.Name = "btnVarZero"
        Me.btnVarZero.Size = New System.Drawing.Size(182, 23)
        Me.btnVarZero.TabIndex = 279
        Me.btnVarZero.Text = "Atenção!! Verificar campos..."
        Me.btnVarZero.UseVisualStyleBackColor = False
        Me.btnVarZero.Visible = False
        '
        'RdoVisSimplificado
        '
        Me.RdoVisSimplificado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdoVisSimplificado.AutoSize = True
        Me.RdoVisSimplificado.Location = New System.Drawing.Point(217, 439)
        Me.RdoVisSimplificado.Name = "RdoVisSimplificado"
        Me.RdoVisSimplificado.Size = New System.Drawing.Size(200, 17)
        Me.RdoVisSimplificado.TabIndex = 277
        Me.RdoVisSimplificado.Text = "Visualizar memorial SIMPLIFICADO"
        Me.RdoVisSimplificado.UseVisualStyleBackColor = True
        '
        'RdoVisCompleto
        '
        Me.RdoVisCompleto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RdoVisCompleto.AutoSize = True
        Me.RdoVisCompleto.Checked = True
        Me.RdoVisCompleto.Location = New System.Drawing.Point(6, 439)
        Me.RdoVisCompleto.Name = "RdoVisCompleto"
        Me.RdoVisCompleto.Size = New System.Drawing.Size(184, 17)
        Me.RdoVisCompleto.TabIndex = 276
        Me.RdoVisCompleto.TabStop = True
        Me.RdoVisCompleto.Text = "Visualizar memorial COMPLETO"
        Me.RdoVisCompleto.UseVisualStyleBackColor = True
        '
        'TxtMemorialSimplificado
        '
        Me.TxtMemorialSimplificado.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtMemorialSimplificado.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TxtMemorialSimplificado.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtMemorialSimplificado.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMemorialSimplificado.Location = New System.Drawing.Point(5, 7)
        Me.TxtMemorialSimplificado.Name = "TxtMemorialSimplificado"
        Me.TxtMemorialSimplificado.ReadOnly = True
        Me.TxtMemorialSimplificado.Size = New System.Drawing.Size(950, 427)
        Me.TxtMemorialSimplificado.TabIndex = 275
        Me.TxtMemorialSimplificado.Text = ""
        Me.TxtMemorialSimplificado.Visible = False
        '
        'lblRelato
        '
        Me.lblRelato.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRelato.AutoSize = True
        Me.lblRelato.BackColor = System.Drawing.Color.Maroon
        Me.lblRelato.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRelato.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRelato.ForeColor = System.Drawing.Color.White
        Me.lblRelato.Location = New System.Drawing.Point(687, 419)
        Me.lblRelato.Name = "lblRelato"
        Me.lblRelato.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRelato.Size = New System.Drawing.Size(242, 15)
        Me.lblRelato.TabIndex = 274
        Me.lblRelato.Text = "Visualização de relatórios - Memorial SPDA..."
        Me.lblRelato.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRelato.Visible = False
        '
        'tabAnexo
        '
        Me.tabAnexo.Controls.Add(Me.txtAnexo)
        Me.tabAnexo.Location = New System.Drawing.Point(4, 22)
        Me.tabAnexo.Name = "tabAnexo"
        Me.tabAnexo.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAnexo.Size = New System.Drawing.Size(960, 460)
        Me.tabAnexo.TabIndex = 1
        Me.tabAnexo.Text = "Anexos"
        Me.tabAnexo.UseVisualStyleBackColor = True
        '
        'txtAnexo
        '
        Me.txtAnexo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAnexo.BackColor = System.Drawing.Color.Ivory
        Me.txtAnexo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAnexo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnexo.Location = New System.Drawing.Point(6, 6)
        Me.txtAnexo.Name = "txtAnexo"
        Me.txtAnexo.ReadOnly = True
        Me.txtAnexo.Size = New System.Drawing.Size(949, 449)
        Me.txtAnexo.TabIndex = 1
        Me.txtAnexo.Text = ""
        '
        'TabAjuste
        '
        Me.TabAjuste.Controls.Add(Me.pnLResultAjust)
        Me.TabAjuste.Controls.Add(Me.lblResR4_Rec)
        Me.TabAjuste.Controls.Add(Me.Label21)
        Me.TabAjuste.Controls.Add(Me.lblR4_Rec)
        Me.TabAjuste.Controls.Add(Me.Label4)
        Me.TabAjuste.Controls.Add(Me.lblResR3_Rec)
        Me.TabAjuste.Controls.Add(Me.lblResR2_Rec)
        Me.TabAjuste.Controls.Add(Me.lblResR1_Rec)
        Me.TabAjuste.Controls.Add(Me.Label7)
        Me.TabAjuste.Controls.Add(Me.Label8)
        Me.TabAjuste.Controls.Add(Me.Label9)
        Me.TabAjuste.Controls.Add(Me.lblR3_Rec)
        Me.TabAjuste.Controls.Add(Me.lblR2_Rec)
        Me.TabAjuste.Controls.Add(Me.lblR1_Rec)
        Me.TabAjuste.Controls.Add(Me.txtAjustado)
        Me.TabAjuste.Location = New System.Drawing.Point(4, 22)
        Me.TabAjuste.Name = "TabAjuste"
        Me.TabAjuste.Size = New System.Drawing.Size(960, 460)
        Me.TabAjuste.TabIndex = 2
        Me.TabAjuste.Text = "Cálculos ajustados..."
        Me.TabAjuste.UseVisualStyleBackColor = True
        '
        'pnLResultAjust
        '
        Me.pnLResultAjust.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnLResultAjust.Location = New System.Drawing.Point(3, 326)
        Me.pnLResultAjust.Name = "pnLResultAjust"
        Me.pnLResultAjust.Size = New System.Drawing.Size(954, 114)
        Me.pnLResultAjust.TabIndex = 148
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(3, 326)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(952, 19)
        Me.Label4.TabIndex = 147
        Me.Label4.Text = "Resultados dos riscos considerando a alteração das informações adicionais de prote" & _
    "ção (SPDA)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblResR3_Rec
        '
        Me.lblResR3_Rec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblResR3_Rec.BackColor = System.Drawing.Color.MintCream
        Me.lblResR3_Rec.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResR3_Rec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblResR3_Rec.ForeColor = System.Drawing.Color.Black
        Me.lblResR3_Rec.Location = New System.Drawing.Point(226, 395)
        Me.lblResR3_Rec.Name = "lblResR3_Rec"
        Me.lblResR3_Rec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResR3_Rec.Size = New System.Drawing.Size(729, 18)
        Me.lblResR3_Rec.TabIndex = 146
        Me.lblResR3_Rec.Text = "Resultado:"
        '
        'lblResR2_Rec
        '
        Me.lblResR2_Rec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblResR2_Rec.BackColor = System.Drawing.Color.MintCream
        Me.lblResR2_Rec.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResR2_Rec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblResR2_Rec.ForeColor = System.Drawing.Color.Black
        Me.lblResR2_Rec.Location = New System.Drawing.Point(226, 372)
        Me.lblResR2_Rec.Name = "lblResR2_Rec"
        Me.lblResR2_Rec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResR2_Rec.Size = New System.Drawing.Size(729, 18)
        Me.lblResR2_Rec.TabIndex = 145
        Me.lblResR2_Rec.Text = "Resultado:"
        '
        'lblResR1_Rec
        '
        Me.lblResR1_Rec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblResR1_Rec.BackColor = System.Drawing.Color.MintCream
        Me.lblResR1_Rec.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResR1_Rec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblResR1_Rec.ForeColor = System.Drawing.Color.Black
        Me.lblResR1_Rec.Location = New System.Drawing.Point(226, 350)
        Me.lblResR1_Rec.Name = "lblResR1_Rec"
        Me.lblResR1_Rec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResR1_Rec.Size = New System.Drawing.Size(729, 18)
        Me.lblResR1_Rec.TabIndex = 144
        Me.lblResR1_Rec.Text = "Resultado:"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.MintCream
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(3, 395)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(114, 18)
        Me.Label7.TabIndex = 143
        Me.Label7.Text = "R3 - Valor tolerável: "
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.MintCream
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(3, 372)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(114, 18)
        Me.Label8.TabIndex = 142
        Me.Label8.Text = "R2 - Valor tolerável: "
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.MintCream
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(3, 349)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(114, 18)
        Me.Label9.TabIndex = 141
        Me.Label9.Text = "R1 - Valor tolerável: "
        '
        'lblR3_Rec
        '
        Me.lblR3_Rec.BackColor = System.Drawing.Color.MintCream
        Me.lblR3_Rec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblR3_Rec.Location = New System.Drawing.Point(122, 395)
        Me.lblR3_Rec.Name = "lblR3_Rec"
        Me.lblR3_Rec.Size = New System.Drawing.Size(98, 18)
        Me.lblR3_Rec.TabIndex = 140
        Me.lblR3_Rec.Text = "R3: "
        '
        'lblR2_Rec
        '
        Me.lblR2_Rec.BackColor = System.Drawing.Color.MintCream
        Me.lblR2_Rec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblR2_Rec.Location = New System.Drawing.Point(122, 373)
        Me.lblR2_Rec.Name = "lblR2_Rec"
        Me.lblR2_Rec.Size = New System.Drawing.Size(98, 18)
        Me.lblR2_Rec.TabIndex = 139
        Me.lblR2_Rec.Text = "R2: "
        '
        'lblR1_Rec
        '
        Me.lblR1_Rec.BackColor = System.Drawing.Color.MintCream
        Me.lblR1_Rec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblR1_Rec.Location = New System.Drawing.Point(122, 350)
        Me.lblR1_Rec.Name = "lblR1_Rec"
        Me.lblR1_Rec.Size = New System.Drawing.Size(98, 18)
        Me.lblR1_Rec.TabIndex = 138
        Me.lblR1_Rec.Text = "R1: "
        '
        'txtAjustado
        '
        Me.txtAjustado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAjustado.BackColor = System.Drawing.Color.MintCream
        Me.txtAjustado.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAjustado.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAjustado.Location = New System.Drawing.Point(3, 3)
        Me.txtAjustado.Name = "txtAjustado"
        Me.txtAjustado.ReadOnly = True
        Me.txtAjustado.Size = New System.Drawing.Size(952, 317)
        Me.txtAjustado.TabIndex = 1
        Me.txtAjustado.Text = ""
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Location = New System.Drawing.Point(766, 642)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(120, 23)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "&Imprimir Memorial"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'RDadosPrint
        '
        Me.RDadosPrint.Location = New System.Drawing.Point(736, 620)
        Me.RDadosPrint.Name = "RDadosPrint"
        Me.RDadosPrint.Size = New System.Drawing.Size(24, 23)
        Me.RDadosPrint.TabIndex = 272
        Me.RDadosPrint.Text = ""
        Me.RDadosPrint.Visible = False
        '
        'btnDraw
        '
        Me.btnDraw.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDraw.Location = New System.Drawing.Point(766, 614)
        Me.btnDraw.Name = "btnDraw"
        Me.btnDraw.Size = New System.Drawing.Size(196, 23)
        Me.btnDraw.TabIndex = 3
        Me.btnDraw.Text = "&Desenhar Memorial"
        Me.btnDraw.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(26, 556)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(506, 14)
        Me.Label5.TabIndex = 273
        Me.Label5.Text = "R1 - Risco de perda de vida humana : R1 = Ra + Rb + Rc + Rm + Ru + Rv + Rw + Rz"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(26, 592)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(506, 14)
        Me.Label6.TabIndex = 274
        Me.Label6.Text = "R2 - Risco de perda de serviço ao público: R2 = Rb + Rc + Rm + Rv + Rw + Rz"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(26, 629)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(506, 14)
        Me.Label10.TabIndex = 275
        Me.Label10.Text = "R3 - Risco de perda de patrimonio cultural: R3 = Rb + Rv"
        '
        'btnConfig
        '
        Me.btnConfig.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConfig.Location = New System.Drawing.Point(891, 642)
        Me.btnConfig.Name = "btnConfig"
        Me.btnConfig.Size = New System.Drawing.Size(71, 23)
        Me.btnConfig.TabIndex = 276
        Me.btnConfig.Text = "C&onfigurar"
        Me.btnConfig.UseVisualStyleBackColor = True
        '
        'pnlConfig
        '
        Me.pnlConfig.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlConfig.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlConfig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlConfig.Controls.Add(Me.chkread)
        Me.pnlConfig.Controls.Add(Me.Button1)
        Me.pnlConfig.Controls.Add(Me.Label14)
        Me.pnlConfig.Controls.Add(Me.Label13)
        Me.pnlConfig.Controls.Add(Me.rdoSimplificado)
        Me.pnlConfig.Controls.Add(Me.rdoCompleto)
        Me.pnlConfig.Controls.Add(Me.Label12)
        Me.pnlConfig.Controls.Add(Me.chkAjustado)
        Me.pnlConfig.Location = New System.Drawing.Point(641, 470)
        Me.pnlConfig.Name = "pnlConfig"
        Me.pnlConfig.Size = New System.Drawing.Size(322, 167)
        Me.pnlConfig.TabIndex = 277
        Me.pnlConfig.Visible = False
        '
        'chkread
        '
        Me.chkread.Location = New System.Drawing.Point(7, 139)
        Me.chkread.Name = "chkread"
        Me.chkread.Size = New System.Drawing.Size(259, 19)
        Me.chkread.TabIndex = 278
        Me.chkread.Text = "Liberar campos para edição das informações"
        Me.chkread.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Location = New System.Drawing.Point(289, 139)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(27, 23)
        Me.Button1.TabIndex = 277
        Me.Button1.Text = "&X"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(5, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(258, 13)
        Me.Label14.TabIndex = 139
        Me.Label14.Text = "Opções para imprimir em tela:"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(5, 67)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(258, 15)
        Me.Label13.TabIndex = 138
        Me.Label13.Text = "Opções para imprimir no DWG:"
        '
        'rdoSimplificado
        '
        Me.rdoSimplificado.AutoSize = True
        Me.rdoSimplificado.Location = New System.Drawing.Point(7, 110)
        Me.rdoSimplificado.Name = "rdoSimplificado"
        Me.rdoSimplificado.Size = New System.Drawing.Size(189, 17)
        Me.rdoSimplificado.TabIndex = 137
        Me.rdoSimplificado.Text = "Desenhar memorial simplificado"
        Me.rdoSimplificado.UseVisualStyleBackColor = True
        '
        'rdoCompleto
        '
        Me.rdoCompleto.AutoSize = True
        Me.rdoCompleto.Checked = True
        Me.rdoCompleto.Location = New System.Drawing.Point(7, 88)
        Me.rdoCompleto.Name = "rdoCompleto"
        Me.rdoCompleto.Size = New System.Drawing.Size(175, 17)
        Me.rdoCompleto.TabIndex = 136
        Me.rdoCompleto.TabStop = True
        Me.rdoCompleto.Text = "Desenhar memorial completo"
        Me.rdoCompleto.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(307, 15)
        Me.Label12.TabIndex = 134
        Me.Label12.Text = "Configuração de impressão:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chkAjustado
        '
        Me.chkAjustado.Checked = True
        Me.chkAjustado.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAjustado.Location = New System.Drawing.Point(8, 40)
        Me.chkAjustado.Name = "chkAjustado"
        Me.chkAjustado.Size = New System.Drawing.Size(302, 19)
        Me.chkAjustado.TabIndex = 135
        Me.chkAjustado.Text = "Imprimir informações de cálculos ajustados..."
        Me.chkAjustado.UseVisualStyleBackColor = True
        '
        'RDadosPrintSimplificado
        '
        Me.RDadosPrintSimplificado.Location = New System.Drawing.Point(736, 594)
        Me.RDadosPrintSimplificado.Name = "RDadosPrintSimplificado"
        Me.RDadosPrintSimplificado.Size = New System.Drawing.Size(24, 23)
        Me.RDadosPrintSimplificado.TabIndex = 278
        Me.RDadosPrintSimplificado.Text = ""
        Me.RDadosPrintSimplificado.Visible = False
        '
        'pnlVariaveis
        '
        Me.pnlVariaveis.BackColor = System.Drawing.Color.IndianRed
        Me.pnlVariaveis.Controls.Add(Me.Label15)
        Me.pnlVariaveis.Controls.Add(Me.gridVariaveis)
        Me.pnlVariaveis.Controls.Add(Me.btnPnlVar)
        Me.pnlVariaveis.Location = New System.Drawing.Point(13, 109)
        Me.pnlVariaveis.Name = "pnlVariaveis"
        Me.pnlVariaveis.Size = New System.Drawing.Size(905, 313)
        Me.pnlVariaveis.TabIndex = 279
        Me.pnlVariaveis.Visible = False
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(4, 276)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(819, 33)
        Me.Label15.TabIndex = 138
        Me.Label15.Text = resources.GetString("Label15.Text")
        '
        'gridVariaveis
        '
        Me.gridVariaveis.BackgroundColor = System.Drawing.Color.White
        Me.gridVariaveis.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridVariaveis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridVariaveis.Location = New System.Drawing.Point(5, 5)
        Me.gridVariaveis.Name = "gridVariaveis"
        Me.gridVariaveis.Size = New System.Drawing.Size(895, 268)
        Me.gridVariaveis.TabIndex = 8
        '
        'btnPnlVar
        '
        Me.btnPnlVar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPnlVar.BackColor = System.Drawing.Color.White
        Me.btnPnlVar.ForeColor = System.Drawing.Color.Black
        Me.btnPnlVar.Location = New System.Drawing.Point(829, 279)
        Me.btnPnlVar.Name = "btnPnlVar"
        Me.btnPnlVar.Size = New System.Drawing.Size(71, 23)
        Me.btnPnlVar.TabIndex = 7
        Me.btnPnlVar.Text = "&Fechar"
        Me.btnPnlVar.UseVisualStyleBackColor = False
        '
        'lblResR4
        '
        Me.lblResR4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblResR4.BackColor = System.Drawing.SystemColors.Control
        Me.lblResR4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResR4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResR4.ForeColor = System.Drawing.Color.Black
        Me.lblResR4.Location = New System.Drawing.Point(219, 681)
        Me.lblResR4.Name = "lblResR4"
        Me.lblResR4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResR4.Size = New System.Drawing.Size(434, 17)
        Me.lblResR4.TabIndex = 282
        Me.lblResR4.Text = "Resultado:"
        '
        'lblR4
        '
        Me.lblR4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblR4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR4.ForeColor = System.Drawing.Color.Navy
        Me.lblR4.Location = New System.Drawing.Point(112, 682)
        Me.lblR4.Name = "lblR4"
        Me.lblR4.Size = New System.Drawing.Size(103, 13)
        Me.lblR4.TabIndex = 280
        Me.lblR4.Text = "R4: "
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(26, 665)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(506, 14)
        Me.Label19.TabIndex = 283
        Me.Label19.Text = "R4 - Risco de perda de valor econômico: R4 = Ra + Rb + Rc + Rm + Ru + Rv + Rw + R" & _
    "z"
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(26, 682)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(114, 19)
        Me.Label20.TabIndex = 281
        Me.Label20.Text = "Valor tolerável: "
        '
        'lblResR4_Rec
        '
        Me.lblResR4_Rec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblResR4_Rec.BackColor = System.Drawing.Color.MintCream
        Me.lblResR4_Rec.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblResR4_Rec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblResR4_Rec.ForeColor = System.Drawing.Color.Black
        Me.lblResR4_Rec.Location = New System.Drawing.Point(227, 418)
        Me.lblResR4_Rec.Name = "lblResR4_Rec"
        Me.lblResR4_Rec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblResR4_Rec.Size = New System.Drawing.Size(729, 18)
        Me.lblResR4_Rec.TabIndex = 151
        Me.lblResR4_Rec.Text = "Resultado:"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.MintCream
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(3, 418)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(114, 18)
        Me.Label21.TabIndex = 150
        Me.Label21.Text = "R4 - Valor tolerável: "
        '
        'lblR4_Rec
        '
        Me.lblR4_Rec.BackColor = System.Drawing.Color.MintCream
        Me.lblR4_Rec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblR4_Rec.Location = New System.Drawing.Point(123, 418)
        Me.lblR4_Rec.Name = "lblR4_Rec"
        Me.lblR4_Rec.Size = New System.Drawing.Size(98, 18)
        Me.lblR4_Rec.TabIndex = 149
        Me.lblR4_Rec.Text = "R4: "
        '
        'frmMemorial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(968, 699)
        Me.Controls.Add(Me.lblResR4)
        Me.Controls.Add(Me.lblR4)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.pnlVariaveis)
        Me.Controls.Add(Me.RDadosPrintSimplificado)
        Me.Controls.Add(Me.pnlConfig)
        Me.Controls.Add(Me.lblResR3)
        Me.Controls.Add(Me.lblResR2)
        Me.Controls.Add(Me.lblResR1)
        Me.Controls.Add(Me.btnConfig)
        Me.Controls.Add(Me.lblR3)
        Me.Controls.Add(Me.lblR2)
        Me.Controls.Add(Me.lblR1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnDraw)
        Me.Controls.Add(Me.RDadosPrint)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.txtSubTitulo)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnSpda)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPrevious)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmMemorial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Memorial final - SPDA"
        Me.TabControl1.ResumeLayout(False)
        Me.tabResult.ResumeLayout(False)
        Me.tabResult.PerformLayout()
        Me.tabAnexo.ResumeLayout(False)
        Me.TabAjuste.ResumeLayout(False)
        Me.pnlConfig.ResumeLayout(False)
        Me.pnlConfig.PerformLayout()
        Me.pnlVariaveis.ResumeLayout(False)
        CType(Me.gridVariaveis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
