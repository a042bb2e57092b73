<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGerProjetos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGerProjetos))
        Me.trvProjeto = New System.Windows.Forms.TreeView()
        Me.grpNome = New System.Windows.Forms.GroupBox()
        Me.lblNomeCliente = New System.Windows.Forms.Label()
        Me.LblCli = New System.Windows.Forms.Label()
        Me.lblId = New System.Windows.Forms.Label()
        Me.txtQtdDesenho = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblDesenhoAtual = New System.Windows.Forms.Label()
        Me.lblProjAtual = New System.Windows.Forms.Label()
        Me.txtDesenhoSel = New System.Windows.Forms.Label()
        Me.txtProjetoSel = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.pnlInfo = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnDeleteDes = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnRenameDes = New System.Windows.Forms.Button()
        Me.btnCopyProject = New System.Windows.Forms.Button()
        Me.btnDeleteProj = New System.Windows.Forms.Button()
        Me.btnRenameProj = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnCopyDraw = New System.Windows.Forms.Button()
        Me.tbControl = New System.Windows.Forms.TabControl()
        Me.tbCopia = New System.Windows.Forms.TabPage()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblLocalizacao = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSelDir = New System.Windows.Forms.Button()
        Me.txtLocalizacao = New System.Windows.Forms.TextBox()
        Me.btnCircuito = New System.Windows.Forms.Button()
        Me.tbRestauracao = New System.Windows.Forms.TabPage()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboCliente = New System.Windows.Forms.ComboBox()
        Me.lblNameClient = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdoVer2009 = New System.Windows.Forms.RadioButton()
        Me.rdoVer2012 = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblInfoRest = New System.Windows.Forms.Label()
        Me.rdoDesenho = New System.Windows.Forms.RadioButton()
        Me.rdoProjeto = New System.Windows.Forms.RadioButton()
        Me.btnRestProjDes = New System.Windows.Forms.Button()
        Me.lblOrigem = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnRestaurar = New System.Windows.Forms.Button()
        Me.txtLocal_Origem = New System.Windows.Forms.TextBox()
        Me.txtPathProjeto = New System.Windows.Forms.TextBox()
        Me.txtPathDesenho = New System.Windows.Forms.TextBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.cDialogOpen = New System.Windows.Forms.FolderBrowserDialog()
        Me.cDialogSave = New System.Windows.Forms.SaveFileDialog()
        Me.cDialogFile = New System.Windows.Forms.OpenFileDialog()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblDesProj_Existente = New System.Windows.Forms.Label()
        Me.grpNome.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tbControl.SuspendLayout()
        Me.tbCopia.SuspendLayout()
        Me.tbRestauracao.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'trvProjeto
        '
        Me.trvProjeto.Location = New System.Drawing.Point(6, 16)
        Me.trvProjeto.Name = "trvProjeto"
        Me.trvProjeto.Size = New System.Drawing.Size(301, 342)
        Me.trvProjeto.TabIndex = 0
        '
        'grpNome
        '
        Me.grpNome.Controls.Add(Me.lblNomeCliente)
        Me.grpNome.Controls.Add(Me.LblCli)
        Me.grpNome.Controls.Add(Me.lblId)
        Me.grpNome.Controls.Add(Me.txtQtdDesenho)
        Me.grpNome.Controls.Add(Me.Label7)
        Me.grpNome.Controls.Add(Me.lblDesenhoAtual)
        Me.grpNome.Controls.Add(Me.lblProjAtual)
        Me.grpNome.Controls.Add(Me.txtDesenhoSel)
        Me.grpNome.Controls.Add(Me.txtProjetoSel)
        Me.grpNome.Controls.Add(Me.Label5)
        Me.grpNome.Controls.Add(Me.Label4)
        Me.grpNome.Controls.Add(Me.Label3)
        Me.grpNome.Controls.Add(Me.Label2)
        Me.grpNome.Controls.Add(Me.Label6)
        Me.grpNome.Location = New System.Drawing.Point(6, 419)
        Me.grpNome.Name = "grpNome"
        Me.grpNome.Size = New System.Drawing.Size(314, 150)
        Me.grpNome.TabIndex = 2
        Me.grpNome.TabStop = False
        Me.grpNome.Text = "Dados da aplicação :"
        '
        'lblNomeCliente
        '
        Me.lblNomeCliente.ForeColor = System.Drawing.Color.Navy
        Me.lblNomeCliente.Location = New System.Drawing.Point(148, 74)
        Me.lblNomeCliente.Name = "lblNomeCliente"
        Me.lblNomeCliente.Size = New System.Drawing.Size(151, 13)
        Me.lblNomeCliente.TabIndex = 15
        Me.lblNomeCliente.Text = "-"
        '
        'LblCli
        '
        Me.LblCli.AutoSize = True
        Me.LblCli.Location = New System.Drawing.Point(22, 75)
        Me.LblCli.Name = "LblCli"
        Me.LblCli.Size = New System.Drawing.Size(46, 13)
        Me.LblCli.TabIndex = 14
        Me.LblCli.Text = "Cliente:"
        '
        'lblId
        '
        Me.lblId.ForeColor = System.Drawing.Color.Navy
        Me.lblId.Location = New System.Drawing.Point(6, 19)
        Me.lblId.Name = "lblId"
        Me.lblId.Size = New System.Drawing.Size(13, 13)
        Me.lblId.TabIndex = 13
        Me.lblId.Text = "-"
        Me.lblId.Visible = False
        '
        'txtQtdDesenho
        '
        Me.txtQtdDesenho.ForeColor = System.Drawing.Color.Navy
        Me.txtQtdDesenho.Location = New System.Drawing.Point(148, 56)
        Me.txtQtdDesenho.Name = "txtQtdDesenho"
        Me.txtQtdDesenho.Size = New System.Drawing.Size(151, 13)
        Me.txtQtdDesenho.TabIndex = 12
        Me.txtQtdDesenho.Text = "-"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(22, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(111, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Qtda. de desenhos :"
        '
        'lblDesenhoAtual
        '
        Me.lblDesenhoAtual.ForeColor = System.Drawing.Color.Navy
        Me.lblDesenhoAtual.Location = New System.Drawing.Point(148, 124)
        Me.lblDesenhoAtual.Name = "lblDesenhoAtual"
        Me.lblDesenhoAtual.Size = New System.Drawing.Size(151, 13)
        Me.lblDesenhoAtual.TabIndex = 10
        Me.lblDesenhoAtual.Text = "-"
        '
        'lblProjAtual
        '
        Me.lblProjAtual.ForeColor = System.Drawing.Color.Navy
        Me.lblProjAtual.Location = New System.Drawing.Point(148, 106)
        Me.lblProjAtual.Name = "lblProjAtual"
        Me.lblProjAtual.Size = New System.Drawing.Size(151, 13)
        Me.lblProjAtual.TabIndex = 9
        Me.lblProjAtual.Text = "-"
        '
        'txtDesenhoSel
        '
        Me.txtDesenhoSel.ForeColor = System.Drawing.Color.Navy
        Me.txtDesenhoSel.Location = New System.Drawing.Point(148, 38)
        Me.txtDesenhoSel.Name = "txtDesenhoSel"
        Me.txtDesenhoSel.Size = New System.Drawing.Size(151, 13)
        Me.txtDesenhoSel.TabIndex = 8
        Me.txtDesenhoSel.Text = "-"
        '
        'txtProjetoSel
        '
        Me.txtProjetoSel.ForeColor = System.Drawing.Color.Navy
        Me.txtProjetoSel.Location = New System.Drawing.Point(148, 21)
        Me.txtProjetoSel.Name = "txtProjetoSel"
        Me.txtProjetoSel.Size = New System.Drawing.Size(151, 13)
        Me.txtProjetoSel.TabIndex = 7
        Me.txtProjetoSel.Text = "-"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Desenho atual : "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Projeto atual : "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Desenho selecionado : "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Projeto selecionado : "
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Silver
        Me.Label6.Location = New System.Drawing.Point(22, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(286, 15)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "______________________________________"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.trvProjeto)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 49)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(313, 364)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Projetos e desenhos :"
        '
        'pnlInfo
        '
        Me.pnlInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlInfo.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlInfo.ForeColor = System.Drawing.Color.White
        Me.pnlInfo.Location = New System.Drawing.Point(3, 589)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(317, 16)
        Me.pnlInfo.TabIndex = 11
        Me.pnlInfo.Text = "Verifique se o desenho está disponível..."
        Me.pnlInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.pnlInfo.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnDeleteDes)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.btnRenameDes)
        Me.GroupBox4.Controls.Add(Me.btnCopyProject)
        Me.GroupBox4.Controls.Add(Me.btnDeleteProj)
        Me.GroupBox4.Controls.Add(Me.btnRenameProj)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.btnCopyDraw)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 344)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(476, 129)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Ações : "
        '
        'btnDeleteDes
        '
        Me.btnDeleteDes.Location = New System.Drawing.Point(262, 94)
        Me.btnDeleteDes.Name = "btnDeleteDes"
        Me.btnDeleteDes.Size = New System.Drawing.Size(200, 25)
        Me.btnDeleteDes.TabIndex = 3
        Me.btnDeleteDes.Text = "Apagar desenho"
        Me.btnDeleteDes.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(6, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Projeto :"
        '
        'btnRenameDes
        '
        Me.btnRenameDes.Location = New System.Drawing.Point(262, 64)
        Me.btnRenameDes.Name = "btnRenameDes"
        Me.btnRenameDes.Size = New System.Drawing.Size(200, 25)
        Me.btnRenameDes.TabIndex = 2
        Me.btnRenameDes.Text = "Renomear desenho"
        Me.btnRenameDes.UseVisualStyleBackColor = True
        '
        'btnCopyProject
        '
        Me.btnCopyProject.Location = New System.Drawing.Point(8, 35)
        Me.btnCopyProject.Name = "btnCopyProject"
        Me.btnCopyProject.Size = New System.Drawing.Size(203, 25)
        Me.btnCopyProject.TabIndex = 1
        Me.btnCopyProject.Text = "Copiar projeto"
        Me.btnCopyProject.UseVisualStyleBackColor = True
        '
        'btnDeleteProj
        '
        Me.btnDeleteProj.Location = New System.Drawing.Point(8, 95)
        Me.btnDeleteProj.Name = "btnDeleteProj"
        Me.btnDeleteProj.Size = New System.Drawing.Size(203, 25)
        Me.btnDeleteProj.TabIndex = 1
        Me.btnDeleteProj.Text = "Apagar projeto"
        Me.btnDeleteProj.UseVisualStyleBackColor = True
        '
        'btnRenameProj
        '
        Me.btnRenameProj.Location = New System.Drawing.Point(8, 65)
        Me.btnRenameProj.Name = "btnRenameProj"
        Me.btnRenameProj.Size = New System.Drawing.Size(203, 25)
        Me.btnRenameProj.TabIndex = 0
        Me.btnRenameProj.Text = "Renomear projeto"
        Me.btnRenameProj.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(259, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Desenho : "
        '
        'btnCopyDraw
        '
        Me.btnCopyDraw.Location = New System.Drawing.Point(262, 34)
        Me.btnCopyDraw.Name = "btnCopyDraw"
        Me.btnCopyDraw.Size = New System.Drawing.Size(200, 25)
        Me.btnCopyDraw.TabIndex = 3
        Me.btnCopyDraw.Text = "Copiar desenho"
        Me.btnCopyDraw.UseVisualStyleBackColor = True
        '
        'tbControl
        '
        Me.tbControl.Controls.Add(Me.tbCopia)
        Me.tbControl.Controls.Add(Me.tbRestauracao)
        Me.tbControl.Location = New System.Drawing.Point(325, 56)
        Me.tbControl.Name = "tbControl"
        Me.tbControl.SelectedIndex = 0
        Me.tbControl.Size = New System.Drawing.Size(498, 512)
        Me.tbControl.TabIndex = 6
        '
        'tbCopia
        '
        Me.tbCopia.Controls.Add(Me.Label26)
        Me.tbCopia.Controls.Add(Me.lblLocalizacao)
        Me.tbCopia.Controls.Add(Me.Label11)
        Me.tbCopia.Controls.Add(Me.GroupBox4)
        Me.tbCopia.Controls.Add(Me.Label10)
        Me.tbCopia.Controls.Add(Me.Label1)
        Me.tbCopia.Controls.Add(Me.btnSelDir)
        Me.tbCopia.Controls.Add(Me.txtLocalizacao)
        Me.tbCopia.Controls.Add(Me.btnCircuito)
        Me.tbCopia.Location = New System.Drawing.Point(4, 22)
        Me.tbCopia.Name = "tbCopia"
        Me.tbCopia.Padding = New System.Windows.Forms.Padding(3)
        Me.tbCopia.Size = New System.Drawing.Size(490, 486)
        Me.tbCopia.TabIndex = 0
        Me.tbCopia.Text = "Cópia de segurança"
        Me.tbCopia.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(6, 320)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(445, 15)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "Copiar, renomear e excluir de arquivos"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label26.Visible = False
        '
        'lblLocalizacao
        '
        Me.lblLocalizacao.ForeColor = System.Drawing.Color.Navy
        Me.lblLocalizacao.Location = New System.Drawing.Point(41, 131)
        Me.lblLocalizacao.Name = "lblLocalizacao"
        Me.lblLocalizacao.Size = New System.Drawing.Size(443, 138)
        Me.lblLocalizacao.TabIndex = 12
        Me.lblLocalizacao.Text = "-"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 107)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(114, 15)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Destino selecionado : "
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Silver
        Me.Label10.Location = New System.Drawing.Point(8, 329)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(476, 15)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "_________________________________________________________________________________________________________________"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(478, 33)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Pasta selecionada para efetuar a cópia de segurança do projeto / desenho selecion" & _
    "ado..."
        '
        'btnSelDir
        '
        Me.btnSelDir.Image = CType(resources.GetObject("btnSelDir.Image"), System.Drawing.Image)
        Me.btnSelDir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelDir.Location = New System.Drawing.Point(291, 68)
        Me.btnSelDir.Name = "btnSelDir"
        Me.btnSelDir.Size = New System.Drawing.Size(193, 43)
        Me.btnSelDir.TabIndex = 4
        Me.btnSelDir.Text = "Selecionar local"
        Me.btnSelDir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSelDir.UseVisualStyleBackColor = True
        '
        'txtLocalizacao
        '
        Me.txtLocalizacao.Location = New System.Drawing.Point(6, 40)
        Me.txtLocalizacao.Name = "txtLocalizacao"
        Me.txtLocalizacao.Size = New System.Drawing.Size(478, 22)
        Me.txtLocalizacao.TabIndex = 2
        '
        'btnCircuito
        '
        Me.btnCircuito.Location = New System.Drawing.Point(291, 291)
        Me.btnCircuito.Name = "btnCircuito"
        Me.btnCircuito.Size = New System.Drawing.Size(193, 25)
        Me.btnCircuito.TabIndex = 9
        Me.btnCircuito.Text = "Recuperar &Circuitos"
        Me.btnCircuito.UseVisualStyleBackColor = True
        Me.btnCircuito.Visible = False
        '
        'tbRestauracao
        '
        Me.tbRestauracao.Controls.Add(Me.Label19)
        Me.tbRestauracao.Controls.Add(Me.cboCliente)
        Me.tbRestauracao.Controls.Add(Me.lblNameClient)
        Me.tbRestauracao.Controls.Add(Me.Panel1)
        Me.tbRestauracao.Controls.Add(Me.Label12)
        Me.tbRestauracao.Controls.Add(Me.Label15)
        Me.tbRestauracao.Controls.Add(Me.lblInfoRest)
        Me.tbRestauracao.Controls.Add(Me.rdoDesenho)
        Me.tbRestauracao.Controls.Add(Me.rdoProjeto)
        Me.tbRestauracao.Controls.Add(Me.btnRestProjDes)
        Me.tbRestauracao.Controls.Add(Me.lblOrigem)
        Me.tbRestauracao.Controls.Add(Me.Label13)
        Me.tbRestauracao.Controls.Add(Me.Label14)
        Me.tbRestauracao.Controls.Add(Me.btnRestaurar)
        Me.tbRestauracao.Controls.Add(Me.txtLocal_Origem)
        Me.tbRestauracao.Location = New System.Drawing.Point(4, 22)
        Me.tbRestauracao.Name = "tbRestauracao"
        Me.tbRestauracao.Padding = New System.Windows.Forms.Padding(3)
        Me.tbRestauracao.Size = New System.Drawing.Size(490, 486)
        Me.tbRestauracao.TabIndex = 1
        Me.tbRestauracao.Text = "Restauração"
        Me.tbRestauracao.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(7, 85)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 13)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "Caminho:"
        '
        'cboCliente
        '
        Me.cboCliente.FormattingEnabled = True
        Me.cboCliente.Location = New System.Drawing.Point(69, 108)
        Me.cboCliente.Name = "cboCliente"
        Me.cboCliente.Size = New System.Drawing.Size(415, 21)
        Me.cboCliente.TabIndex = 28
        Me.cboCliente.Visible = False
        '
        'lblNameClient
        '
        Me.lblNameClient.AutoSize = True
        Me.lblNameClient.Location = New System.Drawing.Point(7, 110)
        Me.lblNameClient.Name = "lblNameClient"
        Me.lblNameClient.Size = New System.Drawing.Size(46, 13)
        Me.lblNameClient.TabIndex = 27
        Me.lblNameClient.Text = "Cliente:"
        Me.lblNameClient.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdoVer2009)
        Me.Panel1.Controls.Add(Me.rdoVer2012)
        Me.Panel1.Location = New System.Drawing.Point(6, 426)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(478, 50)
        Me.Panel1.TabIndex = 26
        '
        'rdoVer2009
        '
        Me.rdoVer2009.AutoSize = True
        Me.rdoVer2009.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoVer2009.Location = New System.Drawing.Point(3, 5)
        Me.rdoVer2009.Name = "rdoVer2009"
        Me.rdoVer2009.Size = New System.Drawing.Size(248, 17)
        Me.rdoVer2009.TabIndex = 22
        Me.rdoVer2009.Text = "Projeto/desenho versões 2009 ou anterior..."
        Me.rdoVer2009.UseVisualStyleBackColor = True
        '
        'rdoVer2012
        '
        Me.rdoVer2012.AutoSize = True
        Me.rdoVer2012.Checked = True
        Me.rdoVer2012.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoVer2012.Location = New System.Drawing.Point(3, 28)
        Me.rdoVer2012.Name = "rdoVer2012"
        Me.rdoVer2012.Size = New System.Drawing.Size(250, 17)
        Me.rdoVer2012.TabIndex = 23
        Me.rdoVer2012.TabStop = True
        Me.rdoVer2012.Text = "Projeto/desenho versões 2012 ou superior..."
        Me.rdoVer2012.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 401)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(156, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Seleção da versão do projeto"
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.Silver
        Me.Label15.Location = New System.Drawing.Point(3, 408)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(481, 15)
        Me.Label15.TabIndex = 25
        Me.Label15.Text = "_______________________________________________________________________________________________________________________________"
        '
        'lblInfoRest
        '
        Me.lblInfoRest.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblInfoRest.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblInfoRest.Location = New System.Drawing.Point(6, 381)
        Me.lblInfoRest.Name = "lblInfoRest"
        Me.lblInfoRest.Size = New System.Drawing.Size(478, 16)
        Me.lblInfoRest.TabIndex = 21
        Me.lblInfoRest.Text = "Restaurando informações. Aguarde..."
        Me.lblInfoRest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInfoRest.Visible = False
        '
        'rdoDesenho
        '
        Me.rdoDesenho.AutoSize = True
        Me.rdoDesenho.Checked = True
        Me.rdoDesenho.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoDesenho.Location = New System.Drawing.Point(147, 54)
        Me.rdoDesenho.Name = "rdoDesenho"
        Me.rdoDesenho.Size = New System.Drawing.Size(121, 17)
        Me.rdoDesenho.TabIndex = 20
        Me.rdoDesenho.TabStop = True
        Me.rdoDesenho.Text = "Restaurar desenho"
        Me.rdoDesenho.UseVisualStyleBackColor = True
        '
        'rdoProjeto
        '
        Me.rdoProjeto.AutoSize = True
        Me.rdoProjeto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoProjeto.Location = New System.Drawing.Point(9, 54)
        Me.rdoProjeto.Name = "rdoProjeto"
        Me.rdoProjeto.Size = New System.Drawing.Size(114, 17)
        Me.rdoProjeto.TabIndex = 19
        Me.rdoProjeto.Text = "Restaurar projeto"
        Me.rdoProjeto.UseVisualStyleBackColor = True
        '
        'btnRestProjDes
        '
        Me.btnRestProjDes.Image = Global.APWRPRJMG.My.Resources.Resources._1380582334_Black_Tools
        Me.btnRestProjDes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRestProjDes.Location = New System.Drawing.Point(315, 324)
        Me.btnRestProjDes.Name = "btnRestProjDes"
        Me.btnRestProjDes.Size = New System.Drawing.Size(169, 26)
        Me.btnRestProjDes.TabIndex = 18
        Me.btnRestProjDes.Text = "Restaurar desenho"
        Me.btnRestProjDes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRestProjDes.UseVisualStyleBackColor = True
        '
        'lblOrigem
        '
        Me.lblOrigem.ForeColor = System.Drawing.Color.Navy
        Me.lblOrigem.Location = New System.Drawing.Point(22, 239)
        Me.lblOrigem.Name = "lblOrigem"
        Me.lblOrigem.Size = New System.Drawing.Size(462, 76)
        Me.lblOrigem.TabIndex = 17
        Me.lblOrigem.Text = "-"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 215)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(114, 15)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Origem selecionada : "
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(6, 7)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(449, 35)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Pasta selecionada para efetuar a restauração de segurança do projeto / desenho sel" & _
    "ecionado..."
        '
        'btnRestaurar
        '
        Me.btnRestaurar.Image = CType(resources.GetObject("btnRestaurar.Image"), System.Drawing.Image)
        Me.btnRestaurar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRestaurar.Location = New System.Drawing.Point(315, 49)
        Me.btnRestaurar.Name = "btnRestaurar"
        Me.btnRestaurar.Size = New System.Drawing.Size(169, 27)
        Me.btnRestaurar.TabIndex = 14
        Me.btnRestaurar.Text = "Selecionar local"
        Me.btnRestaurar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRestaurar.UseVisualStyleBackColor = True
        '
        'txtLocal_Origem
        '
        Me.txtLocal_Origem.Location = New System.Drawing.Point(69, 82)
        Me.txtLocal_Origem.Name = "txtLocal_Origem"
        Me.txtLocal_Origem.Size = New System.Drawing.Size(415, 22)
        Me.txtLocal_Origem.TabIndex = 13
        '
        'txtPathProjeto
        '
        Me.txtPathProjeto.Location = New System.Drawing.Point(5, 613)
        Me.txtPathProjeto.Name = "txtPathProjeto"
        Me.txtPathProjeto.Size = New System.Drawing.Size(424, 22)
        Me.txtPathProjeto.TabIndex = 19
        Me.txtPathProjeto.Visible = False
        '
        'txtPathDesenho
        '
        Me.txtPathDesenho.Location = New System.Drawing.Point(5, 614)
        Me.txtPathDesenho.Name = "txtPathDesenho"
        Me.txtPathDesenho.Size = New System.Drawing.Size(265, 22)
        Me.txtPathDesenho.TabIndex = 18
        Me.txtPathDesenho.Visible = False
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Location = New System.Drawing.Point(641, 577)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(80, 25)
        Me.btnHelp.TabIndex = 7
        Me.btnHelp.Text = "&Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.Location = New System.Drawing.Point(756, 578)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(67, 25)
        Me.btnSair.TabIndex = 8
        Me.btnSair.Text = "&Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'cDialogFile
        '
        Me.cDialogFile.FileName = "OpenFileDialog1"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(3, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(820, 30)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = resources.GetString("Label16.Text")
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(215, 13)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "Backups e restaurações..."
        '
        'lblDesProj_Existente
        '
        Me.lblDesProj_Existente.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDesProj_Existente.BackColor = System.Drawing.Color.IndianRed
        Me.lblDesProj_Existente.ForeColor = System.Drawing.Color.White
        Me.lblDesProj_Existente.Location = New System.Drawing.Point(3, 571)
        Me.lblDesProj_Existente.Name = "lblDesProj_Existente"
        Me.lblDesProj_Existente.Size = New System.Drawing.Size(317, 16)
        Me.lblDesProj_Existente.TabIndex = 22
        Me.lblDesProj_Existente.Text = "Desenho selecionado não encontrado"
        Me.lblDesProj_Existente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblDesProj_Existente.Visible = False
        '
        'frmGerProjetos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(831, 608)
        Me.Controls.Add(Me.lblDesProj_Existente)
        Me.Controls.Add(Me.pnlInfo)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtPathProjeto)
        Me.Controls.Add(Me.txtPathDesenho)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.tbControl)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grpNome)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmGerProjetos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gerenciador de projetos"
        Me.grpNome.ResumeLayout(False)
        Me.grpNome.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.tbControl.ResumeLayout(False)
        Me.tbCopia.ResumeLayout(False)
        Me.tbCopia.PerformLayout()
        Me.tbRestauracao.ResumeLayout(False)
        Me.tbRestauracao.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents trvProjeto As System.Windows.Forms.TreeView
    Friend WithEvents grpNome As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblDesenhoAtual As System.Windows.Forms.Label
    Friend WithEvents lblProjAtual As System.Windows.Forms.Label
    Friend WithEvents txtDesenhoSel As System.Windows.Forms.Label
    Friend WithEvents txtProjetoSel As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRenameProj As System.Windows.Forms.Button
    Friend WithEvents tbControl As System.Windows.Forms.TabControl
    Friend WithEvents tbCopia As System.Windows.Forms.TabPage
    Friend WithEvents tbRestauracao As System.Windows.Forms.TabPage
    Friend WithEvents btnDeleteDes As System.Windows.Forms.Button
    Friend WithEvents btnRenameDes As System.Windows.Forms.Button
    Friend WithEvents btnDeleteProj As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents btnCircuito As System.Windows.Forms.Button
    Friend WithEvents txtQtdDesenho As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnCopyProject As System.Windows.Forms.Button
    Friend WithEvents btnCopyDraw As System.Windows.Forms.Button
    Friend WithEvents txtLocalizacao As System.Windows.Forms.TextBox
    Friend WithEvents btnSelDir As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblLocalizacao As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cDialogOpen As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtPathProjeto As System.Windows.Forms.TextBox
    Friend WithEvents txtPathDesenho As System.Windows.Forms.TextBox
    Friend WithEvents lblOrigem As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnRestaurar As System.Windows.Forms.Button
    Friend WithEvents txtLocal_Origem As System.Windows.Forms.TextBox
    Friend WithEvents btnRestProjDes As System.Windows.Forms.Button
    Friend WithEvents rdoDesenho As System.Windows.Forms.RadioButton
    Friend WithEvents rdoProjeto As System.Windows.Forms.RadioButton
    Friend WithEvents cDialogSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cDialogFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblInfoRest As System.Windows.Forms.Label
    Friend WithEvents rdoVer2012 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoVer2009 As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents pnlInfo As System.Windows.Forms.Label
    Friend WithEvents lblDesProj_Existente As System.Windows.Forms.Label
    Friend WithEvents lblId As System.Windows.Forms.Label
    Friend WithEvents lblNomeCliente As System.Windows.Forms.Label
    Friend WithEvents LblCli As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cboCliente As System.Windows.Forms.ComboBox
    Friend WithEvents lblNameClient As System.Windows.Forms.Label
End Class
