<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLumens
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLumens))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lstAmbiente = New System.Windows.Forms.ListBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TxtNUM_LUXREAL = New System.Windows.Forms.TextBox()
        Me.TxtNUM_LUMINARIA = New System.Windows.Forms.TextBox()
        Me.TxtDES_LUMINARIA = New System.Windows.Forms.TextBox()
        Me.TxtNUM_DEPRE = New System.Windows.Forms.TextBox()
        Me.TxtNUM_LUX = New System.Windows.Forms.TextBox()
        Me.TxtNUM_ALT = New System.Windows.Forms.TextBox()
        Me.TxtNUM_LARG = New System.Windows.Forms.TextBox()
        Me.TxtNUM_COMPR = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtDES_AMBIENTE = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtID_REG = New System.Windows.Forms.TextBox()
        Me.TxtDES_OBS = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtNUM_FATUTIL = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btDelete = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rdoScreen = New System.Windows.Forms.RadioButton()
        Me.rdoDwg = New System.Windows.Forms.RadioButton()
        Me.pnlInfo = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnConsultar = New System.Windows.Forms.Button()
        Me.pnlConsulta = New System.Windows.Forms.Panel()
        Me.btnCloseSearch = New System.Windows.Forms.Button()
        Me.gridData = New System.Windows.Forms.DataGridView()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.pnlInfo.SuspendLayout()
        Me.pnlConsulta.SuspendLayout()
        CType(Me.gridData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lstAmbiente)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 60)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(235, 313)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ambientes cadastrados"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 294)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Clique para selecionar..."
        '
        'lstAmbiente
        '
        Me.lstAmbiente.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstAmbiente.FormattingEnabled = True
        Me.lstAmbiente.Location = New System.Drawing.Point(7, 17)
        Me.lstAmbiente.Name = "lstAmbiente"
        Me.lstAmbiente.Size = New System.Drawing.Size(222, 273)
        Me.lstAmbiente.TabIndex = 0
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(10, 429)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 1
        Me.btnHelp.Text = "&Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(323, 429)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(75, 23)
        Me.btnNew.TabIndex = 2
        Me.btnNew.Text = "&Novo"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(567, 429)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(632, 35)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TxtNUM_LUXREAL)
        Me.GroupBox2.Controls.Add(Me.TxtNUM_LUMINARIA)
        Me.GroupBox2.Controls.Add(Me.TxtDES_LUMINARIA)
        Me.GroupBox2.Controls.Add(Me.TxtNUM_DEPRE)
        Me.GroupBox2.Controls.Add(Me.TxtNUM_LUX)
        Me.GroupBox2.Controls.Add(Me.TxtNUM_ALT)
        Me.GroupBox2.Controls.Add(Me.TxtNUM_LARG)
        Me.GroupBox2.Controls.Add(Me.TxtNUM_COMPR)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.TxtDES_AMBIENTE)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.TxtID_REG)
        Me.GroupBox2.Controls.Add(Me.TxtDES_OBS)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.TxtNUM_FATUTIL)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(251, 58)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(389, 313)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Informações sobre o ambiente..."
        '
        'TxtNUM_LUXREAL
        '
        Me.TxtNUM_LUXREAL.BackColor = System.Drawing.SystemColors.Control
        Me.TxtNUM_LUXREAL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtNUM_LUXREAL.Location = New System.Drawing.Point(324, 235)
        Me.TxtNUM_LUXREAL.Name = "TxtNUM_LUXREAL"
        Me.TxtNUM_LUXREAL.Size = New System.Drawing.Size(50, 15)
        Me.TxtNUM_LUXREAL.TabIndex = 25
        '
        'TxtNUM_LUMINARIA
        '
        Me.TxtNUM_LUMINARIA.BackColor = System.Drawing.SystemColors.Control
        Me.TxtNUM_LUMINARIA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtNUM_LUMINARIA.Location = New System.Drawing.Point(154, 234)
        Me.TxtNUM_LUMINARIA.Name = "TxtNUM_LUMINARIA"
        Me.TxtNUM_LUMINARIA.Size = New System.Drawing.Size(50, 15)
        Me.TxtNUM_LUMINARIA.TabIndex = 23
        '
        'TxtDES_LUMINARIA
        '
        Me.TxtDES_LUMINARIA.BackColor = System.Drawing.SystemColors.Control
        Me.TxtDES_LUMINARIA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtDES_LUMINARIA.Location = New System.Drawing.Point(138, 160)
        Me.TxtDES_LUMINARIA.Name = "TxtDES_LUMINARIA"
        Me.TxtDES_LUMINARIA.Size = New System.Drawing.Size(239, 15)
        Me.TxtDES_LUMINARIA.TabIndex = 20
        '
        'TxtNUM_DEPRE
        '
        Me.TxtNUM_DEPRE.BackColor = System.Drawing.SystemColors.Control
        Me.TxtNUM_DEPRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtNUM_DEPRE.Location = New System.Drawing.Point(138, 116)
        Me.TxtNUM_DEPRE.Name = "TxtNUM_DEPRE"
        Me.TxtNUM_DEPRE.Size = New System.Drawing.Size(50, 15)
        Me.TxtNUM_DEPRE.TabIndex = 16
        '
        'TxtNUM_LUX
        '
        Me.TxtNUM_LUX.BackColor = System.Drawing.SystemColors.Control
        Me.TxtNUM_LUX.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtNUM_LUX.Location = New System.Drawing.Point(138, 91)
        Me.TxtNUM_LUX.Name = "TxtNUM_LUX"
        Me.TxtNUM_LUX.Size = New System.Drawing.Size(50, 15)
        Me.TxtNUM_LUX.TabIndex = 14
        '
        'TxtNUM_ALT
        '
        Me.TxtNUM_ALT.BackColor = System.Drawing.SystemColors.Control
        Me.TxtNUM_ALT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtNUM_ALT.Location = New System.Drawing.Point(312, 67)
        Me.TxtNUM_ALT.Name = "TxtNUM_ALT"
        Me.TxtNUM_ALT.Size = New System.Drawing.Size(50, 15)
        Me.TxtNUM_ALT.TabIndex = 12
        '
        'TxtNUM_LARG
        '
        Me.TxtNUM_LARG.BackColor = System.Drawing.SystemColors.Control
        Me.TxtNUM_LARG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtNUM_LARG.Location = New System.Drawing.Point(201, 67)
        Me.TxtNUM_LARG.Name = "TxtNUM_LARG"
        Me.TxtNUM_LARG.Size = New System.Drawing.Size(50, 15)
        Me.TxtNUM_LARG.TabIndex = 10
        '
        'TxtNUM_COMPR
        '
        Me.TxtNUM_COMPR.BackColor = System.Drawing.SystemColors.Control
        Me.TxtNUM_COMPR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtNUM_COMPR.Location = New System.Drawing.Point(93, 67)
        Me.TxtNUM_COMPR.Name = "TxtNUM_COMPR"
        Me.TxtNUM_COMPR.Size = New System.Drawing.Size(50, 15)
        Me.TxtNUM_COMPR.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(6, 183)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(69, 13)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Valor : "
        '
        'TxtDES_AMBIENTE
        '
        Me.TxtDES_AMBIENTE.BackColor = System.Drawing.Color.White
        Me.TxtDES_AMBIENTE.Location = New System.Drawing.Point(81, 19)
        Me.TxtDES_AMBIENTE.Name = "TxtDES_AMBIENTE"
        Me.TxtDES_AMBIENTE.Size = New System.Drawing.Size(298, 22)
        Me.TxtDES_AMBIENTE.TabIndex = 30
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.Navy
        Me.Label15.Location = New System.Drawing.Point(6, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(165, 13)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "AMBIENTE : "
        '
        'TxtID_REG
        '
        Me.TxtID_REG.BackColor = System.Drawing.SystemColors.Control
        Me.TxtID_REG.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtID_REG.Location = New System.Drawing.Point(18, 276)
        Me.TxtID_REG.Name = "TxtID_REG"
        Me.TxtID_REG.Size = New System.Drawing.Size(50, 15)
        Me.TxtID_REG.TabIndex = 28
        Me.TxtID_REG.Visible = False
        '
        'TxtDES_OBS
        '
        Me.TxtDES_OBS.BackColor = System.Drawing.Color.White
        Me.TxtDES_OBS.Location = New System.Drawing.Point(138, 253)
        Me.TxtDES_OBS.Multiline = True
        Me.TxtDES_OBS.Name = "TxtDES_OBS"
        Me.TxtDES_OBS.Size = New System.Drawing.Size(241, 50)
        Me.TxtDES_OBS.TabIndex = 27
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(6, 253)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(165, 13)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Observações adicionais : "
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(265, 234)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(103, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Lux Real :"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 232)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(165, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Número de luminárias : "
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 209)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(160, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Cálculos : "
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 160)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Luminária :"
        '
        'TxtNUM_FATUTIL
        '
        Me.TxtNUM_FATUTIL.BackColor = System.Drawing.SystemColors.Control
        Me.TxtNUM_FATUTIL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtNUM_FATUTIL.Location = New System.Drawing.Point(138, 183)
        Me.TxtNUM_FATUTIL.Name = "TxtNUM_FATUTIL"
        Me.TxtNUM_FATUTIL.Size = New System.Drawing.Size(50, 15)
        Me.TxtNUM_FATUTIL.TabIndex = 18
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 139)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(230, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Fator de utilização :"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 115)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Fator de depreciação : "
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 91)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(165, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Nível de iluminamento :"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(260, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 15)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Altura :"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(145, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 15)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Largura :"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 15)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Comprimento :"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(281, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Medidas da Área : "
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(405, 429)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btDelete
        '
        Me.btDelete.Location = New System.Drawing.Point(486, 429)
        Me.btDelete.Name = "btDelete"
        Me.btDelete.Size = New System.Drawing.Size(75, 23)
        Me.btDelete.TabIndex = 9
        Me.btDelete.Text = "&Excluir"
        Me.btDelete.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rdoScreen)
        Me.GroupBox3.Controls.Add(Me.rdoDwg)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 376)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(634, 47)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Imprimir cálculo e informações :"
        '
        'rdoScreen
        '
        Me.rdoScreen.Location = New System.Drawing.Point(305, 21)
        Me.rdoScreen.Name = "rdoScreen"
        Me.rdoScreen.Size = New System.Drawing.Size(158, 17)
        Me.rdoScreen.TabIndex = 12
        Me.rdoScreen.Text = "Visualizar cálculos em tela"
        Me.rdoScreen.UseVisualStyleBackColor = True
        '
        'rdoDwg
        '
        Me.rdoDwg.AutoSize = True
        Me.rdoDwg.Checked = True
        Me.rdoDwg.Location = New System.Drawing.Point(9, 21)
        Me.rdoDwg.Name = "rdoDwg"
        Me.rdoDwg.Size = New System.Drawing.Size(240, 17)
        Me.rdoDwg.TabIndex = 11
        Me.rdoDwg.TabStop = True
        Me.rdoDwg.Text = "Imprimir cálculo do Ambiente no desenho"
        Me.rdoDwg.UseVisualStyleBackColor = True
        '
        'pnlInfo
        '
        Me.pnlInfo.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlInfo.Controls.Add(Me.Label18)
        Me.pnlInfo.Controls.Add(Me.Label17)
        Me.pnlInfo.Location = New System.Drawing.Point(9, 183)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(634, 37)
        Me.pnlInfo.TabIndex = 12
        Me.pnlInfo.Visible = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(3, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(626, 13)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "O sistema está configurando a visuallização do relatório...."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(2, 5)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(630, 13)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Aguarde um momento por favor ..."
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(12, 3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(482, 13)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "Cadastro, manutenção de informações de ambientes e impressão - Memorial luminotéc" & _
    "nico"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(91, 429)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 14
        Me.btnPrint.Text = "&Imprimir"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnConsultar
        '
        Me.btnConsultar.Location = New System.Drawing.Point(170, 429)
        Me.btnConsultar.Name = "btnConsultar"
        Me.btnConsultar.Size = New System.Drawing.Size(89, 23)
        Me.btnConsultar.TabIndex = 15
        Me.btnConsultar.Text = "&Consultar"
        Me.btnConsultar.UseVisualStyleBackColor = True
        '
        'pnlConsulta
        '
        Me.pnlConsulta.Controls.Add(Me.btnCloseSearch)
        Me.pnlConsulta.Controls.Add(Me.gridData)
        Me.pnlConsulta.Controls.Add(Me.Label21)
        Me.pnlConsulta.Controls.Add(Me.Label20)
        Me.pnlConsulta.Location = New System.Drawing.Point(9, 3)
        Me.pnlConsulta.Name = "pnlConsulta"
        Me.pnlConsulta.Size = New System.Drawing.Size(635, 420)
        Me.pnlConsulta.TabIndex = 16
        Me.pnlConsulta.Visible = False
        '
        'btnCloseSearch
        '
        Me.btnCloseSearch.Location = New System.Drawing.Point(478, 391)
        Me.btnCloseSearch.Name = "btnCloseSearch"
        Me.btnCloseSearch.Size = New System.Drawing.Size(148, 23)
        Me.btnCloseSearch.TabIndex = 17
        Me.btnCloseSearch.Text = "F&echar Consulta"
        Me.btnCloseSearch.UseVisualStyleBackColor = True
        '
        'gridData
        '
        Me.gridData.AllowUserToAddRows = False
        Me.gridData.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.gridData.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridData.Location = New System.Drawing.Point(9, 53)
        Me.gridData.Name = "gridData"
        Me.gridData.Size = New System.Drawing.Size(616, 333)
        Me.gridData.TabIndex = 16
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(6, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(620, 28)
        Me.Label21.TabIndex = 15
        Me.Label21.Text = "Para alterar uma determinada descrição do memorial, basta colocar a nova descriçã" & _
    "o no campo desejado da lista abaixo..."
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(305, 13)
        Me.Label20.TabIndex = 14
        Me.Label20.Text = "Consulta e alterações de dados - Memorial luminotécnico"
        '
        'frmLumens
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(652, 459)
        Me.Controls.Add(Me.pnlConsulta)
        Me.Controls.Add(Me.btnConsultar)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.pnlInfo)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btDelete)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmLumens"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dados de ambientes - Informações Luminotécnico"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.pnlInfo.ResumeLayout(False)
        Me.pnlConsulta.ResumeLayout(False)
        Me.pnlConsulta.PerformLayout()
        CType(Me.gridData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstAmbiente As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtNUM_LUXREAL As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtNUM_LUMINARIA As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtDES_LUMINARIA As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtNUM_FATUTIL As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtNUM_DEPRE As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtNUM_LUX As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtNUM_ALT As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtNUM_LARG As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtNUM_COMPR As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtDES_OBS As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtID_REG As System.Windows.Forms.TextBox
    Friend WithEvents TxtDES_AMBIENTE As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btDelete As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoScreen As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDwg As System.Windows.Forms.RadioButton
    Friend WithEvents pnlInfo As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnConsultar As System.Windows.Forms.Button
    Friend WithEvents pnlConsulta As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents gridData As System.Windows.Forms.DataGridView
    Friend WithEvents btnCloseSearch As System.Windows.Forms.Button
End Class
