<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIES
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIES))
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFileIes = New System.Windows.Forms.TextBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabGeral = New System.Windows.Forms.TabPage()
        Me.pnlInfo = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtLargCompAlt = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtNroLamp = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtFaixaDem = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtRendimento = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtAlt = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtPot = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtLumens = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboTensao = New System.Windows.Forms.ComboBox()
        Me.txtFatPot = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cboForma = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboLayer = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboClass = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtFabricante = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabLuminoso = New System.Windows.Forms.TabPage()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.gridIes = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtFluxoHorizontal = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFluxoVertical = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.CDialogOpen = New System.Windows.Forms.OpenFileDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabSymbol = New System.Windows.Forms.TabPage()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.PicSymbol1 = New System.Windows.Forms.PictureBox()
        Me.rdoSymbol1 = New System.Windows.Forms.RadioButton()
        Me.rdoSymbol2 = New System.Windows.Forms.RadioButton()
        Me.PicSymbol2 = New System.Windows.Forms.PictureBox()
        Me.btnSelSymbol = New System.Windows.Forms.Button()
        Me.PicSymbolSel = New System.Windows.Forms.PictureBox()
        Me.TabControl1.SuspendLayout()
        Me.TabGeral.SuspendLayout()
        Me.pnlInfo.SuspendLayout()
        Me.TabLuminoso.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridIes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSymbol.SuspendLayout()
        CType(Me.PicSymbol1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSymbol2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSymbolSel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(6, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(766, 57)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = resources.GetString("Label21.Text")
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(303, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "Importação de arquivos IES - Luminárias e outros objetos"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Informe o arquivo IES : "
        '
        'txtFileIes
        '
        Me.txtFileIes.Location = New System.Drawing.Point(156, 76)
        Me.txtFileIes.Name = "txtFileIes"
        Me.txtFileIes.Size = New System.Drawing.Size(467, 22)
        Me.txtFileIes.TabIndex = 19
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(632, 75)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(67, 23)
        Me.btnSearch.TabIndex = 20
        Me.btnSearch.Text = "&Procurar"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabGeral)
        Me.TabControl1.Controls.Add(Me.TabLuminoso)
        Me.TabControl1.Controls.Add(Me.TabSymbol)
        Me.TabControl1.Location = New System.Drawing.Point(9, 113)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(760, 370)
        Me.TabControl1.TabIndex = 34
        '
        'TabGeral
        '
        Me.TabGeral.Controls.Add(Me.pnlInfo)
        Me.TabGeral.Controls.Add(Me.Label29)
        Me.TabGeral.Controls.Add(Me.txtLargCompAlt)
        Me.TabGeral.Controls.Add(Me.Label28)
        Me.TabGeral.Controls.Add(Me.txtNroLamp)
        Me.TabGeral.Controls.Add(Me.Label27)
        Me.TabGeral.Controls.Add(Me.Label26)
        Me.TabGeral.Controls.Add(Me.txtFaixaDem)
        Me.TabGeral.Controls.Add(Me.Label24)
        Me.TabGeral.Controls.Add(Me.txtRendimento)
        Me.TabGeral.Controls.Add(Me.Label25)
        Me.TabGeral.Controls.Add(Me.txtAlt)
        Me.TabGeral.Controls.Add(Me.Label22)
        Me.TabGeral.Controls.Add(Me.txtPot)
        Me.TabGeral.Controls.Add(Me.Label23)
        Me.TabGeral.Controls.Add(Me.txtLumens)
        Me.TabGeral.Controls.Add(Me.Label19)
        Me.TabGeral.Controls.Add(Me.txtDesc)
        Me.TabGeral.Controls.Add(Me.Label18)
        Me.TabGeral.Controls.Add(Me.Label17)
        Me.TabGeral.Controls.Add(Me.cboTensao)
        Me.TabGeral.Controls.Add(Me.txtFatPot)
        Me.TabGeral.Controls.Add(Me.Label16)
        Me.TabGeral.Controls.Add(Me.Label15)
        Me.TabGeral.Controls.Add(Me.cboForma)
        Me.TabGeral.Controls.Add(Me.Label14)
        Me.TabGeral.Controls.Add(Me.cboLayer)
        Me.TabGeral.Controls.Add(Me.Label13)
        Me.TabGeral.Controls.Add(Me.cboClass)
        Me.TabGeral.Controls.Add(Me.Label12)
        Me.TabGeral.Controls.Add(Me.txtFabricante)
        Me.TabGeral.Controls.Add(Me.Label10)
        Me.TabGeral.Controls.Add(Me.txtDescricao)
        Me.TabGeral.Controls.Add(Me.Label3)
        Me.TabGeral.Controls.Add(Me.Label2)
        Me.TabGeral.Location = New System.Drawing.Point(4, 22)
        Me.TabGeral.Name = "TabGeral"
        Me.TabGeral.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGeral.Size = New System.Drawing.Size(752, 344)
        Me.TabGeral.TabIndex = 0
        Me.TabGeral.Text = "Dados gerais"
        Me.TabGeral.UseVisualStyleBackColor = True
        '
        'pnlInfo
        '
        Me.pnlInfo.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlInfo.Controls.Add(Me.Label30)
        Me.pnlInfo.Location = New System.Drawing.Point(9, 306)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(735, 28)
        Me.pnlInfo.TabIndex = 58
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(5, 8)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(727, 13)
        Me.Label30.TabIndex = 26
        Me.Label30.Text = "ATENÇÃO : O arquivo IES informado não é válido. Informe um arquivo válido clicando em ""P" & _
    "rocurar""..."
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(558, 175)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(186, 40)
        Me.Label29.TabIndex = 57
        Me.Label29.Text = "Estes campos estão relacionados à luminária"
        '
        'txtLargCompAlt
        '
        Me.txtLargCompAlt.Location = New System.Drawing.Point(444, 175)
        Me.txtLargCompAlt.Name = "txtLargCompAlt"
        Me.txtLargCompAlt.Size = New System.Drawing.Size(107, 22)
        Me.txtLargCompAlt.TabIndex = 56
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(307, 178)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(126, 13)
        Me.Label28.TabIndex = 55
        Me.Label28.Text = "Larg. / Compr. / Altura :"
        '
        'txtNroLamp
        '
        Me.txtNroLamp.Location = New System.Drawing.Point(143, 175)
        Me.txtNroLamp.Name = "txtNroLamp"
        Me.txtNroLamp.Size = New System.Drawing.Size(109, 22)
        Me.txtNroLamp.TabIndex = 54
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 178)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(108, 13)
        Me.Label27.TabIndex = 53
        Me.Label27.Text = "Nro. de  Lâmpadas :"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(6, 142)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(740, 30)
        Me.Label26.TabIndex = 52
        Me.Label26.Text = resources.GetString("Label26.Text")
        '
        'txtFaixaDem
        '
        Me.txtFaixaDem.Location = New System.Drawing.Point(444, 278)
        Me.txtFaixaDem.Name = "txtFaixaDem"
        Me.txtFaixaDem.Size = New System.Drawing.Size(107, 22)
        Me.txtFaixaDem.TabIndex = 51
        Me.txtFaixaDem.Text = "001"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(307, 281)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(119, 13)
        Me.Label24.TabIndex = 50
        Me.Label24.Text = "Faixa para demanda : "
        '
        'txtRendimento
        '
        Me.txtRendimento.Location = New System.Drawing.Point(444, 252)
        Me.txtRendimento.Name = "txtRendimento"
        Me.txtRendimento.Size = New System.Drawing.Size(107, 22)
        Me.txtRendimento.TabIndex = 49
        Me.txtRendimento.Text = "1"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(307, 255)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(76, 13)
        Me.Label25.TabIndex = 48
        Me.Label25.Text = "Rendimento :"
        '
        'txtAlt
        '
        Me.txtAlt.Location = New System.Drawing.Point(444, 227)
        Me.txtAlt.Name = "txtAlt"
        Me.txtAlt.Size = New System.Drawing.Size(107, 22)
        Me.txtAlt.TabIndex = 47
        Me.txtAlt.Text = "2.8"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(307, 230)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 13)
        Me.Label22.TabIndex = 46
        Me.Label22.Text = "Altura : "
        '
        'txtPot
        '
        Me.txtPot.Location = New System.Drawing.Point(444, 201)
        Me.txtPot.Name = "txtPot"
        Me.txtPot.Size = New System.Drawing.Size(107, 22)
        Me.txtPot.TabIndex = 45
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(307, 204)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 13)
        Me.Label23.TabIndex = 44
        Me.Label23.Text = "Potência (W) : "
        '
        'txtLumens
        '
        Me.txtLumens.Location = New System.Drawing.Point(143, 278)
        Me.txtLumens.Name = "txtLumens"
        Me.txtLumens.Size = New System.Drawing.Size(109, 22)
        Me.txtLumens.TabIndex = 43
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 281)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(95, 13)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "Fluxo luminoso : "
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(143, 252)
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(109, 22)
        Me.txtDesc.TabIndex = 41
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 255)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 13)
        Me.Label18.TabIndex = 40
        Me.Label18.Text = "Descrição : "
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 230)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(52, 13)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "Tensão : "
        '
        'cboTensao
        '
        Me.cboTensao.FormattingEnabled = True
        Me.cboTensao.Location = New System.Drawing.Point(143, 227)
        Me.cboTensao.Name = "cboTensao"
        Me.cboTensao.Size = New System.Drawing.Size(109, 21)
        Me.cboTensao.TabIndex = 38
        '
        'txtFatPot
        '
        Me.txtFatPot.Location = New System.Drawing.Point(143, 201)
        Me.txtFatPot.Name = "txtFatPot"
        Me.txtFatPot.Size = New System.Drawing.Size(109, 22)
        Me.txtFatPot.TabIndex = 37
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 204)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(107, 13)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Fator de potência : "
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 122)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(153, 13)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Propriedades da luminária : "
        '
        'cboForma
        '
        Me.cboForma.FormattingEnabled = True
        Me.cboForma.Items.AddRange(New Object() {"REAL", "PAPEL"})
        Me.cboForma.Location = New System.Drawing.Point(309, 83)
        Me.cboForma.Name = "cboForma"
        Me.cboForma.Size = New System.Drawing.Size(94, 21)
        Me.cboForma.TabIndex = 34
        Me.cboForma.Text = "REAL"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(6, 84)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(290, 28)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "Forma como o símbolo será desenhado em relação à escala do desenho : " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cboLayer
        '
        Me.cboLayer.FormattingEnabled = True
        Me.cboLayer.Location = New System.Drawing.Point(518, 57)
        Me.cboLayer.Name = "cboLayer"
        Me.cboLayer.Size = New System.Drawing.Size(228, 21)
        Me.cboLayer.TabIndex = 32
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(409, 57)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(103, 13)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "Layer relacionado :"
        '
        'cboClass
        '
        Me.cboClass.FormattingEnabled = True
        Me.cboClass.Location = New System.Drawing.Point(143, 57)
        Me.cboClass.Name = "cboClass"
        Me.cboClass.Size = New System.Drawing.Size(260, 21)
        Me.cboClass.TabIndex = 30
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(111, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Classe relacionada : "
        '
        'txtFabricante
        '
        Me.txtFabricante.Location = New System.Drawing.Point(518, 31)
        Me.txtFabricante.Name = "txtFabricante"
        Me.txtFabricante.Size = New System.Drawing.Size(228, 22)
        Me.txtFabricante.TabIndex = 28
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(409, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Fabricante (*) :"
        '
        'txtDescricao
        '
        Me.txtDescricao.Location = New System.Drawing.Point(143, 31)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(260, 22)
        Me.txtDescricao.TabIndex = 26
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Descrição da Luminária : "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Dados importados : "
        '
        'TabLuminoso
        '
        Me.TabLuminoso.Controls.Add(Me.DataGridView1)
        Me.TabLuminoso.Controls.Add(Me.Label9)
        Me.TabLuminoso.Controls.Add(Me.gridIes)
        Me.TabLuminoso.Controls.Add(Me.Label7)
        Me.TabLuminoso.Controls.Add(Me.Label8)
        Me.TabLuminoso.Controls.Add(Me.txtFluxoHorizontal)
        Me.TabLuminoso.Controls.Add(Me.Label6)
        Me.TabLuminoso.Controls.Add(Me.Label5)
        Me.TabLuminoso.Controls.Add(Me.txtFluxoVertical)
        Me.TabLuminoso.Controls.Add(Me.Label4)
        Me.TabLuminoso.Location = New System.Drawing.Point(4, 22)
        Me.TabLuminoso.Name = "TabLuminoso"
        Me.TabLuminoso.Padding = New System.Windows.Forms.Padding(3)
        Me.TabLuminoso.Size = New System.Drawing.Size(752, 344)
        Me.TabLuminoso.TabIndex = 1
        Me.TabLuminoso.Text = "Fluxo e Intensidade Luminosa"
        Me.TabLuminoso.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(250, 104)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(225, 234)
        Me.DataGridView1.TabIndex = 43
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(247, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 13)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Utilizados :"
        '
        'gridIes
        '
        Me.gridIes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridIes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridIes.Location = New System.Drawing.Point(12, 104)
        Me.gridIes.Name = "gridIes"
        Me.gridIes.Size = New System.Drawing.Size(225, 234)
        Me.gridIes.TabIndex = 41
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 13)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Intensidade luminosa :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 83)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 13)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "Arquivo IES completo : "
        '
        'txtFluxoHorizontal
        '
        Me.txtFluxoHorizontal.Location = New System.Drawing.Point(246, 28)
        Me.txtFluxoHorizontal.Name = "txtFluxoHorizontal"
        Me.txtFluxoHorizontal.Size = New System.Drawing.Size(80, 22)
        Me.txtFluxoHorizontal.TabIndex = 38
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(175, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Horizontal : "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Fluxo luminoso : "
        '
        'txtFluxoVertical
        '
        Me.txtFluxoVertical.Location = New System.Drawing.Point(74, 28)
        Me.txtFluxoVertical.Name = "txtFluxoVertical"
        Me.txtFluxoVertical.Size = New System.Drawing.Size(80, 22)
        Me.txtFluxoVertical.TabIndex = 35
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Vertical : "
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(695, 490)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(74, 22)
        Me.btnClose.TabIndex = 35
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 487)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(427, 27)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "Os campos marcados com (*) são opcionais. São apenas para a visualização do usuário" & _
    " na importação do arquivo..."
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(705, 75)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(67, 23)
        Me.btnImport.TabIndex = 37
        Me.btnImport.Text = "&Importar"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(531, 490)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(158, 22)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "&Salvar nova luminária"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabSymbol
        '
        Me.TabSymbol.Controls.Add(Me.PicSymbolSel)
        Me.TabSymbol.Controls.Add(Me.btnSelSymbol)
        Me.TabSymbol.Controls.Add(Me.rdoSymbol2)
        Me.TabSymbol.Controls.Add(Me.PicSymbol2)
        Me.TabSymbol.Controls.Add(Me.rdoSymbol1)
        Me.TabSymbol.Controls.Add(Me.PicSymbol1)
        Me.TabSymbol.Controls.Add(Me.Label31)
        Me.TabSymbol.Location = New System.Drawing.Point(4, 22)
        Me.TabSymbol.Name = "TabSymbol"
        Me.TabSymbol.Size = New System.Drawing.Size(752, 344)
        Me.TabSymbol.TabIndex = 2
        Me.TabSymbol.Text = "Símbolos e slides"
        Me.TabSymbol.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(6, 8)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(743, 36)
        Me.Label31.TabIndex = 26
        Me.Label31.Text = "Selecione abaixo as representações a serem utilizadas para o símbolo criado. Você " & _
    "poderá selecionar seu próprio símbolo personalizado se quiser, basta clicar em ""P" & _
    "rocurar Símbolo""...."
        '
        'PicSymbol1
        '
        Me.PicSymbol1.BackColor = System.Drawing.Color.Black
        Me.PicSymbol1.Location = New System.Drawing.Point(9, 47)
        Me.PicSymbol1.Name = "PicSymbol1"
        Me.PicSymbol1.Size = New System.Drawing.Size(128, 126)
        Me.PicSymbol1.TabIndex = 27
        Me.PicSymbol1.TabStop = False
        '
        'rdoSymbol1
        '
        Me.rdoSymbol1.AutoSize = True
        Me.rdoSymbol1.Checked = True
        Me.rdoSymbol1.Location = New System.Drawing.Point(9, 179)
        Me.rdoSymbol1.Name = "rdoSymbol1"
        Me.rdoSymbol1.Size = New System.Drawing.Size(70, 17)
        Me.rdoSymbol1.TabIndex = 28
        Me.rdoSymbol1.TabStop = True
        Me.rdoSymbol1.Text = "Padrão 1"
        Me.rdoSymbol1.UseVisualStyleBackColor = True
        '
        'rdoSymbol2
        '
        Me.rdoSymbol2.AutoSize = True
        Me.rdoSymbol2.Location = New System.Drawing.Point(154, 179)
        Me.rdoSymbol2.Name = "rdoSymbol2"
        Me.rdoSymbol2.Size = New System.Drawing.Size(70, 17)
        Me.rdoSymbol2.TabIndex = 30
        Me.rdoSymbol2.TabStop = True
        Me.rdoSymbol2.Text = "Padrão 2"
        Me.rdoSymbol2.UseVisualStyleBackColor = True
        '
        'PicSymbol2
        '
        Me.PicSymbol2.BackColor = System.Drawing.Color.Black
        Me.PicSymbol2.Location = New System.Drawing.Point(154, 47)
        Me.PicSymbol2.Name = "PicSymbol2"
        Me.PicSymbol2.Size = New System.Drawing.Size(128, 126)
        Me.PicSymbol2.TabIndex = 29
        Me.PicSymbol2.TabStop = False
        '
        'btnSelSymbol
        '
        Me.btnSelSymbol.Location = New System.Drawing.Point(298, 179)
        Me.btnSelSymbol.Name = "btnSelSymbol"
        Me.btnSelSymbol.Size = New System.Drawing.Size(128, 22)
        Me.btnSelSymbol.TabIndex = 39
        Me.btnSelSymbol.Text = "&Procurar Símbolo"
        Me.btnSelSymbol.UseVisualStyleBackColor = True
        '
        'PicSymbolSel
        '
        Me.PicSymbolSel.BackColor = System.Drawing.Color.Black
        Me.PicSymbolSel.Location = New System.Drawing.Point(298, 47)
        Me.PicSymbolSel.Name = "PicSymbolSel"
        Me.PicSymbolSel.Size = New System.Drawing.Size(128, 126)
        Me.PicSymbolSel.TabIndex = 40
        Me.PicSymbolSel.TabStop = False
        '
        'frmIES
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(781, 518)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.txtFileIes)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmIES"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importação de arquivos IES"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabGeral.ResumeLayout(False)
        Me.TabGeral.PerformLayout()
        Me.pnlInfo.ResumeLayout(False)
        Me.TabLuminoso.ResumeLayout(False)
        Me.TabLuminoso.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridIes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSymbol.ResumeLayout(False)
        Me.TabSymbol.PerformLayout()
        CType(Me.PicSymbol1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSymbol2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSymbolSel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFileIes As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabGeral As System.Windows.Forms.TabPage
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabLuminoso As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents gridIes As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFluxoHorizontal As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFluxoVertical As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtFabricante As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cboClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cboForma As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboLayer As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboTensao As System.Windows.Forms.ComboBox
    Friend WithEvents txtFatPot As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtFaixaDem As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtRendimento As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtAlt As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtPot As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtLumens As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtLargCompAlt As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtNroLamp As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents CDialogOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pnlInfo As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TabSymbol As System.Windows.Forms.TabPage
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents PicSymbolSel As System.Windows.Forms.PictureBox
    Friend WithEvents btnSelSymbol As System.Windows.Forms.Button
    Friend WithEvents rdoSymbol2 As System.Windows.Forms.RadioButton
    Friend WithEvents PicSymbol2 As System.Windows.Forms.PictureBox
    Friend WithEvents rdoSymbol1 As System.Windows.Forms.RadioButton
    Friend WithEvents PicSymbol1 As System.Windows.Forms.PictureBox
End Class
