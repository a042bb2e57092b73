<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEsquema
        Inherits System.Windows.Forms.Form

    'O Form substitui o método Dispose para limpar a lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEsquema))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboQdc = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboDispProt = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GridCircuito = New System.Windows.Forms.DataGridView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GridSoma = New System.Windows.Forms.DataGridView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tabControl = New System.Windows.Forms.TabControl()
        Me.tabCirc = New System.Windows.Forms.TabPage()
        Me.TabReserva = New System.Windows.Forms.TabPage()
        Me.btnClearReserva = New System.Windows.Forms.Button()
        Me.txtBitolaPadrao = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnrReserva = New System.Windows.Forms.Button()
        Me.txtDesReserva = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GridReserva = New System.Windows.Forms.DataGridView()
        Me.txtFase3 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtFase2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtFase1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabDet = New System.Windows.Forms.TabPage()
        Me.cboCondutor = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdoOrder1 = New System.Windows.Forms.RadioButton()
        Me.RdoOrder2 = New System.Windows.Forms.RadioButton()
        Me.chkValidate = New System.Windows.Forms.CheckBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblInfoRep = New System.Windows.Forms.Label()
        CType(Me.GridCircuito, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridSoma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabControl.SuspendLayout()
        Me.tabCirc.SuspendLayout()
        Me.TabReserva.SuspendLayout()
        CType(Me.GridReserva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabDet.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(213, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Configurações padrões dos esquemas..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(762, 33)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(157, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Informe o quadro desejado : "
        '
        'cboQdc
        '
        Me.cboQdc.FormattingEnabled = True
        Me.cboQdc.Location = New System.Drawing.Point(187, 63)
        Me.cboQdc.Name = "cboQdc"
        Me.cboQdc.Size = New System.Drawing.Size(117, 21)
        Me.cboQdc.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(332, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Título : "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Dispositivo DPS :"
        '
        'cboDispProt
        '
        Me.cboDispProt.FormattingEnabled = True
        Me.cboDispProt.Location = New System.Drawing.Point(187, 86)
        Me.cboDispProt.Name = "cboDispProt"
        Me.cboDispProt.Size = New System.Drawing.Size(117, 21)
        Me.cboDispProt.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(61, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Circuitos : "
        '
        'GridCircuito
        '
        Me.GridCircuito.AllowUserToAddRows = False
        Me.GridCircuito.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GridCircuito.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GridCircuito.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.GridCircuito.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridCircuito.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridCircuito.Location = New System.Drawing.Point(28, 26)
        Me.GridCircuito.Name = "GridCircuito"
        Me.GridCircuito.Size = New System.Drawing.Size(711, 206)
        Me.GridCircuito.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(10, 243)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Circuito SOMA :"
        '
        'GridSoma
        '
        Me.GridSoma.AllowUserToAddRows = False
        Me.GridSoma.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Silver
        Me.GridSoma.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.GridSoma.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.GridSoma.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridSoma.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridSoma.Location = New System.Drawing.Point(28, 264)
        Me.GridSoma.Name = "GridSoma"
        Me.GridSoma.Size = New System.Drawing.Size(711, 71)
        Me.GridSoma.TabIndex = 14
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(684, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(84, 23)
        Me.btnClose.TabIndex = 15
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtInfo
        '
        Me.txtInfo.BackColor = System.Drawing.Color.Gray
        Me.txtInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInfo.ForeColor = System.Drawing.Color.Yellow
        Me.txtInfo.Location = New System.Drawing.Point(10, 27)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        Me.txtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInfo.Size = New System.Drawing.Size(730, 288)
        Me.txtInfo.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(7, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(438, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Informações detalhadas sobre a validação dos dados - Esquemas Unifilar e Trifilar" & _
    "..."
        '
        'tabControl
        '
        Me.tabControl.Controls.Add(Me.tabCirc)
        Me.tabControl.Controls.Add(Me.TabReserva)
        Me.tabControl.Controls.Add(Me.TabDet)
        Me.tabControl.Location = New System.Drawing.Point(13, 139)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedIndex = 0
        Me.tabControl.Size = New System.Drawing.Size(759, 364)
        Me.tabControl.TabIndex = 20
        '
        'tabCirc
        '
        Me.tabCirc.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.tabCirc.Controls.Add(Me.GridCircuito)
        Me.tabCirc.Controls.Add(Me.Label7)
        Me.tabCirc.Controls.Add(Me.GridSoma)
        Me.tabCirc.Controls.Add(Me.Label8)
        Me.tabCirc.Location = New System.Drawing.Point(4, 22)
        Me.tabCirc.Name = "tabCirc"
        Me.tabCirc.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCirc.Size = New System.Drawing.Size(751, 338)
        Me.tabCirc.TabIndex = 0
        Me.tabCirc.Text = "Circuitos / SOMA"
        '
        'TabReserva
        '
        Me.TabReserva.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabReserva.Controls.Add(Me.btnClearReserva)
        Me.TabReserva.Controls.Add(Me.txtBitolaPadrao)
        Me.TabReserva.Controls.Add(Me.Label16)
        Me.TabReserva.Controls.Add(Me.btnrReserva)
        Me.TabReserva.Controls.Add(Me.txtDesReserva)
        Me.TabReserva.Controls.Add(Me.Label15)
        Me.TabReserva.Controls.Add(Me.Label14)
        Me.TabReserva.Controls.Add(Me.GridReserva)
        Me.TabReserva.Controls.Add(Me.txtFase3)
        Me.TabReserva.Controls.Add(Me.Label13)
        Me.TabReserva.Controls.Add(Me.txtFase2)
        Me.TabReserva.Controls.Add(Me.Label12)
        Me.TabReserva.Controls.Add(Me.txtFase1)
        Me.TabReserva.Controls.Add(Me.Label11)
        Me.TabReserva.Controls.Add(Me.Label10)
        Me.TabReserva.Location = New System.Drawing.Point(4, 22)
        Me.TabReserva.Name = "TabReserva"
        Me.TabReserva.Padding = New System.Windows.Forms.Padding(3)
        Me.TabReserva.Size = New System.Drawing.Size(751, 343)
        Me.TabReserva.TabIndex = 1
        Me.TabReserva.Text = "Disjuntor Reserva"
        '
        'btnClearReserva
        '
        Me.btnClearReserva.Location = New System.Drawing.Point(623, 54)
        Me.btnClearReserva.Name = "btnClearReserva"
        Me.btnClearReserva.Size = New System.Drawing.Size(115, 23)
        Me.btnClearReserva.TabIndex = 35
        Me.btnClearReserva.Text = "&Limpar reservas"
        Me.btnClearReserva.UseVisualStyleBackColor = True
        '
        'txtBitolaPadrao
        '
        Me.txtBitolaPadrao.Location = New System.Drawing.Point(474, 53)
        Me.txtBitolaPadrao.MaxLength = 50
        Me.txtBitolaPadrao.Name = "txtBitolaPadrao"
        Me.txtBitolaPadrao.Size = New System.Drawing.Size(37, 22)
        Me.txtBitolaPadrao.TabIndex = 34
        Me.txtBitolaPadrao.Text = "2.5"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(350, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(125, 13)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "Bitola padrão reserva : "
        '
        'btnrReserva
        '
        Me.btnrReserva.Location = New System.Drawing.Point(623, 27)
        Me.btnrReserva.Name = "btnrReserva"
        Me.btnrReserva.Size = New System.Drawing.Size(115, 23)
        Me.btnrReserva.TabIndex = 33
        Me.btnrReserva.Text = "&Gerar reservas"
        Me.btnrReserva.UseVisualStyleBackColor = True
        '
        'txtDesReserva
        '
        Me.txtDesReserva.Location = New System.Drawing.Point(120, 53)
        Me.txtDesReserva.MaxLength = 50
        Me.txtDesReserva.Name = "txtDesReserva"
        Me.txtDesReserva.Size = New System.Drawing.Size(209, 22)
        Me.txtDesReserva.TabIndex = 32
        Me.txtDesReserva.Text = "Reserva"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(7, 56)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 13)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "Descrição reserva : "
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 81)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(199, 13)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "Visualização dos disjuntores reserva :"
        '
        'GridReserva
        '
        Me.GridReserva.AllowUserToAddRows = False
        Me.GridReserva.AllowUserToDeleteRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightBlue
        Me.GridReserva.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.GridReserva.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.GridReserva.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridReserva.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridReserva.Location = New System.Drawing.Point(10, 101)
        Me.GridReserva.Name = "GridReserva"
        Me.GridReserva.Size = New System.Drawing.Size(728, 234)
        Me.GridReserva.TabIndex = 29
        '
        'txtFase3
        '
        Me.txtFase3.Location = New System.Drawing.Point(474, 29)
        Me.txtFase3.Name = "txtFase3"
        Me.txtFase3.Size = New System.Drawing.Size(37, 22)
        Me.txtFase3.TabIndex = 28
        Me.txtFase3.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(350, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(109, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Disj. reserva 3 Fase :"
        '
        'txtFase2
        '
        Me.txtFase2.Location = New System.Drawing.Point(292, 29)
        Me.txtFase2.Name = "txtFase2"
        Me.txtFase2.Size = New System.Drawing.Size(37, 22)
        Me.txtFase2.TabIndex = 26
        Me.txtFase2.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(183, 29)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(109, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Disj. reserva 2 Fase :"
        '
        'txtFase1
        '
        Me.txtFase1.Location = New System.Drawing.Point(120, 29)
        Me.txtFase1.Name = "txtFase1"
        Me.txtFase1.Size = New System.Drawing.Size(37, 22)
        Me.txtFase1.TabIndex = 24
        Me.txtFase1.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(109, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Disj. reserva 1 Fase :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(365, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Informe os parâmetros para salvar o disjuntor reserva (Quantidades):  "
        '
        'TabDet
        '
        Me.TabDet.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabDet.Controls.Add(Me.chkValidate)
        Me.TabDet.Controls.Add(Me.txtInfo)
        Me.TabDet.Controls.Add(Me.Label9)
        Me.TabDet.Location = New System.Drawing.Point(4, 22)
        Me.TabDet.Name = "TabDet"
        Me.TabDet.Size = New System.Drawing.Size(751, 343)
        Me.TabDet.TabIndex = 2
        Me.TabDet.Text = "Detalhes do esquema Trifilar"
        '
        'cboCondutor
        '
        Me.cboCondutor.FormattingEnabled = True
        Me.cboCondutor.Location = New System.Drawing.Point(187, 109)
        Me.cboCondutor.Name = "cboCondutor"
        Me.cboCondutor.Size = New System.Drawing.Size(355, 21)
        Me.cboCondutor.TabIndex = 22
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Disjuntor :"
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New System.Drawing.Point(383, 62)
        Me.txtTitulo.MaxLength = 50
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(389, 22)
        Me.txtTitulo.TabIndex = 34
        Me.txtTitulo.Text = "Esquema Trifilar"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(594, 6)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(84, 23)
        Me.btnPrint.TabIndex = 35
        Me.btnPrint.Text = "&Desenhar"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(13, 6)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(84, 23)
        Me.btnHelp.TabIndex = 36
        Me.btnHelp.Text = "&Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.lblInfoRep)
        Me.Panel1.Controls.Add(Me.lblInfo)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnHelp)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 510)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 38)
        Me.Panel1.TabIndex = 37
        '
        'rdoOrder1
        '
        Me.rdoOrder1.AutoSize = True
        Me.rdoOrder1.Checked = True
        Me.rdoOrder1.Location = New System.Drawing.Point(562, 90)
        Me.rdoOrder1.Name = "rdoOrder1"
        Me.rdoOrder1.Size = New System.Drawing.Size(208, 17)
        Me.rdoOrder1.TabIndex = 38
        Me.rdoOrder1.TabStop = True
        Me.rdoOrder1.Text = "Ordernar por Maior Fase e Potência"
        Me.rdoOrder1.UseVisualStyleBackColor = True
        '
        'RdoOrder2
        '
        Me.RdoOrder2.AutoSize = True
        Me.RdoOrder2.Location = New System.Drawing.Point(562, 113)
        Me.RdoOrder2.Name = "RdoOrder2"
        Me.RdoOrder2.Size = New System.Drawing.Size(139, 17)
        Me.RdoOrder2.TabIndex = 39
        Me.RdoOrder2.TabStop = True
        Me.RdoOrder2.Text = "Ordernar por circuitos"
        Me.RdoOrder2.UseVisualStyleBackColor = True
        '
        'chkValidate
        '
        Me.chkValidate.AutoSize = True
        Me.chkValidate.Location = New System.Drawing.Point(10, 319)
        Me.chkValidate.Name = "chkValidate"
        Me.chkValidate.Size = New System.Drawing.Size(166, 17)
        Me.chkValidate.TabIndex = 18
        Me.chkValidate.Text = "Ativar validação de dados..."
        Me.chkValidate.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(105, 6)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(135, 26)
        Me.lblInfo.TabIndex = 37
        Me.lblInfo.Text = "AGUARDE !!!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Validando informações : "
        Me.lblInfo.Visible = False
        '
        'lblInfoRep
        '
        Me.lblInfoRep.ForeColor = System.Drawing.Color.Navy
        Me.lblInfoRep.Location = New System.Drawing.Point(239, 18)
        Me.lblInfoRep.Name = "lblInfoRep"
        Me.lblInfoRep.Size = New System.Drawing.Size(337, 13)
        Me.lblInfoRep.TabIndex = 38
        Me.lblInfoRep.Text = "-"
        Me.lblInfoRep.Visible = False
        '
        'frmEsquema
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 548)
        Me.Controls.Add(Me.RdoOrder2)
        Me.Controls.Add(Me.rdoOrder1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.cboCondutor)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tabControl)
        Me.Controls.Add(Me.cboDispProt)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboQdc)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEsquema"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuração - Esquema Trifilar"
        Me.TopMost = True
        CType(Me.GridCircuito, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridSoma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabControl.ResumeLayout(False)
        Me.tabCirc.ResumeLayout(False)
        Me.tabCirc.PerformLayout()
        Me.TabReserva.ResumeLayout(False)
        Me.TabReserva.PerformLayout()
        CType(Me.GridReserva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabDet.ResumeLayout(False)
        Me.TabDet.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboQdc As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboDispProt As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GridCircuito As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GridSoma As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents tabControl As System.Windows.Forms.TabControl
    Friend WithEvents tabCirc As System.Windows.Forms.TabPage
    Friend WithEvents TabReserva As System.Windows.Forms.TabPage
    Friend WithEvents TabDet As System.Windows.Forms.TabPage
    Friend WithEvents cboCondutor As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtFase3 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtFase2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtFase1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GridReserva As System.Windows.Forms.DataGridView
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtDesReserva As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnrReserva As System.Windows.Forms.Button
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents txtBitolaPadrao As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnClearReserva As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdoOrder1 As System.Windows.Forms.RadioButton
    Friend WithEvents RdoOrder2 As System.Windows.Forms.RadioButton
    Friend WithEvents chkValidate As System.Windows.Forms.CheckBox
    Friend WithEvents lblInfoRep As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
End Class
