<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDimens
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents txtPtosEnt As System.Windows.Forms.TextBox
	Public WithEvents txtParesEnt As System.Windows.Forms.TextBox
	Public WithEvents txtDescEnt As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents txtPtosDist As System.Windows.Forms.TextBox
	Public WithEvents txtParesDis As System.Windows.Forms.TextBox
	Public WithEvents txtDescDis As System.Windows.Forms.TextBox
	Public WithEvents txtDExt As System.Windows.Forms.TextBox
	Public WithEvents txtCNom As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents txtPtosPas As System.Windows.Forms.TextBox
	Public WithEvents txtParesPas As System.Windows.Forms.TextBox
	Public WithEvents txtDescPas As System.Windows.Forms.TextBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents txtCI As System.Windows.Forms.TextBox
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents txtCTP As System.Windows.Forms.TextBox
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents txtEmenda As System.Windows.Forms.TextBox
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents txtBrac As System.Windows.Forms.TextBox
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents txtBlocos As System.Windows.Forms.TextBox
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents txtAGS As System.Windows.Forms.TextBox
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents txtAGSD As System.Windows.Forms.TextBox
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents txtAGSL As System.Windows.Forms.TextBox
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents txtAGSA As System.Windows.Forms.TextBox
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents txtAGSO As System.Windows.Forms.TextBox
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents btnCalc As System.Windows.Forms.Button
	Public WithEvents btnOk As System.Windows.Forms.Button
	Public WithEvents btnClose As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.Option1 = New System.Windows.Forms.RadioButton
		Me.Option2 = New System.Windows.Forms.RadioButton
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.txtPtosEnt = New System.Windows.Forms.TextBox
		Me.txtParesEnt = New System.Windows.Forms.TextBox
		Me.txtDescEnt = New System.Windows.Forms.TextBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.txtPtosDist = New System.Windows.Forms.TextBox
		Me.txtParesDis = New System.Windows.Forms.TextBox
		Me.txtDescDis = New System.Windows.Forms.TextBox
		Me.txtDExt = New System.Windows.Forms.TextBox
		Me.txtCNom = New System.Windows.Forms.TextBox
		Me.Label8 = New System.Windows.Forms.Label
		Me.txtPtosPas = New System.Windows.Forms.TextBox
		Me.txtParesPas = New System.Windows.Forms.TextBox
		Me.txtDescPas = New System.Windows.Forms.TextBox
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.txtCI = New System.Windows.Forms.TextBox
		Me.Label10 = New System.Windows.Forms.Label
		Me.txtCTP = New System.Windows.Forms.TextBox
		Me.Label11 = New System.Windows.Forms.Label
		Me.txtEmenda = New System.Windows.Forms.TextBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.txtBrac = New System.Windows.Forms.TextBox
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.txtBlocos = New System.Windows.Forms.TextBox
		Me.Label14 = New System.Windows.Forms.Label
		Me.txtAGS = New System.Windows.Forms.TextBox
		Me.Label15 = New System.Windows.Forms.Label
		Me.txtAGSD = New System.Windows.Forms.TextBox
		Me.Label16 = New System.Windows.Forms.Label
		Me.txtAGSL = New System.Windows.Forms.TextBox
		Me.Label17 = New System.Windows.Forms.Label
		Me.txtAGSA = New System.Windows.Forms.TextBox
		Me.Label18 = New System.Windows.Forms.Label
		Me.txtAGSO = New System.Windows.Forms.TextBox
		Me.cmdHelp = New System.Windows.Forms.Button
		Me.btnCalc = New System.Windows.Forms.Button
		Me.btnOk = New System.Windows.Forms.Button
		Me.btnClose = New System.Windows.Forms.Button
		Me.Frame1.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.SuspendLayout()
		'
		'Option1
		'
		Me.Option1.AutoSize = True
		Me.Option1.Location = New System.Drawing.Point(20, 12)
		Me.Option1.Name = "Option1"
		Me.Option1.Size = New System.Drawing.Size(100, 17)
		Me.Option1.TabIndex = 0
		Me.Option1.Text = "Residencial"
		Me.Option1.UseVisualStyleBackColor = True
		'
		'Option2
		'
		Me.Option2.AutoSize = True
		Me.Option2.Location = New System.Drawing.Point(130, 12)
		Me.Option2.Name = "Option2"
		Me.Option2.Size = New System.Drawing.Size(140, 17)
		Me.Option2.TabIndex = 1
		Me.Option2.Text = "Comercial"
		Me.Option2.UseVisualStyleBackColor = True
		'
		'Frame1
		'
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Label5)
		Me.Frame1.Controls.Add(Me.Label6)
		Me.Frame1.Controls.Add(Me.txtPtosEnt)
		Me.Frame1.Controls.Add(Me.txtParesEnt)
		Me.Frame1.Controls.Add(Me.txtDescEnt)
		Me.Frame1.Controls.Add(Me.Label7)
		Me.Frame1.Controls.Add(Me.txtPtosDist)
		Me.Frame1.Controls.Add(Me.txtParesDis)
		Me.Frame1.Controls.Add(Me.txtDescDis)
		Me.Frame1.Controls.Add(Me.txtDExt)
		Me.Frame1.Controls.Add(Me.txtCNom)
		Me.Frame1.Controls.Add(Me.Label8)
		Me.Frame1.Controls.Add(Me.txtPtosPas)
		Me.Frame1.Controls.Add(Me.txtParesPas)
		Me.Frame1.Controls.Add(Me.txtDescPas)
		Me.Frame1.Location = New System.Drawing.Point(10, 38)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(560, 130)
		Me.Frame1.TabIndex = 2
		Me.Frame1.Text = "Cabos"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(150, 18)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(70, 15)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Nº de pontos"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(225, 18)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(70, 15)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "Nº de pares"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(300, 18)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(120, 15)
		Me.Label3.TabIndex = 2
		Me.Label3.Text = "Designação"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(425, 18)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(60, 15)
		Me.Label4.TabIndex = 3
		Me.Label4.Text = "Diâm. ext."
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(490, 18)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(60, 15)
		Me.Label5.TabIndex = 4
		Me.Label5.Text = "Compr. nom."
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(8, 43)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(140, 15)
		Me.Label6.TabIndex = 5
		Me.Label6.Text = "Entrada geral"
		'
		'txtPtosEnt
		'
		Me.txtPtosEnt.BackColor = System.Drawing.SystemColors.Window
		Me.txtPtosEnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtPtosEnt.Location = New System.Drawing.Point(150, 40)
		Me.txtPtosEnt.Name = "txtPtosEnt"
		Me.txtPtosEnt.Size = New System.Drawing.Size(70, 21)
		Me.txtPtosEnt.TabIndex = 6
		'
		'txtParesEnt
		'
		Me.txtParesEnt.BackColor = System.Drawing.SystemColors.Control
		Me.txtParesEnt.ReadOnly = True
		Me.txtParesEnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtParesEnt.Location = New System.Drawing.Point(225, 40)
		Me.txtParesEnt.Name = "txtParesEnt"
		Me.txtParesEnt.Size = New System.Drawing.Size(70, 21)
		Me.txtParesEnt.TabIndex = 7
		'
		'txtDescEnt
		'
		Me.txtDescEnt.BackColor = System.Drawing.SystemColors.Control
		Me.txtDescEnt.ReadOnly = True
		Me.txtDescEnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtDescEnt.Location = New System.Drawing.Point(300, 40)
		Me.txtDescEnt.Name = "txtDescEnt"
		Me.txtDescEnt.Size = New System.Drawing.Size(120, 21)
		Me.txtDescEnt.TabIndex = 8
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Location = New System.Drawing.Point(8, 71)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(140, 15)
		Me.Label7.TabIndex = 9
		Me.Label7.Text = "Caixa de distribuição"
		'
		'txtPtosDist
		'
		Me.txtPtosDist.BackColor = System.Drawing.SystemColors.Window
		Me.txtPtosDist.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtPtosDist.Location = New System.Drawing.Point(150, 68)
		Me.txtPtosDist.Name = "txtPtosDist"
		Me.txtPtosDist.Size = New System.Drawing.Size(70, 21)
		Me.txtPtosDist.TabIndex = 10
		'
		'txtParesDis
		'
		Me.txtParesDis.BackColor = System.Drawing.SystemColors.Control
		Me.txtParesDis.ReadOnly = True
		Me.txtParesDis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtParesDis.Location = New System.Drawing.Point(225, 68)
		Me.txtParesDis.Name = "txtParesDis"
		Me.txtParesDis.Size = New System.Drawing.Size(70, 21)
		Me.txtParesDis.TabIndex = 11
		'
		'txtDescDis
		'
		Me.txtDescDis.BackColor = System.Drawing.SystemColors.Control
		Me.txtDescDis.ReadOnly = True
		Me.txtDescDis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtDescDis.Location = New System.Drawing.Point(300, 68)
		Me.txtDescDis.Name = "txtDescDis"
		Me.txtDescDis.Size = New System.Drawing.Size(120, 21)
		Me.txtDescDis.TabIndex = 12
		'
		'txtDExt
		'
		Me.txtDExt.BackColor = System.Drawing.SystemColors.Control
		Me.txtDExt.ReadOnly = True
		Me.txtDExt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtDExt.Location = New System.Drawing.Point(425, 68)
		Me.txtDExt.Name = "txtDExt"
		Me.txtDExt.Size = New System.Drawing.Size(60, 21)
		Me.txtDExt.TabIndex = 13
		'
		'txtCNom
		'
		Me.txtCNom.BackColor = System.Drawing.SystemColors.Control
		Me.txtCNom.ReadOnly = True
		Me.txtCNom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtCNom.Location = New System.Drawing.Point(490, 68)
		Me.txtCNom.Name = "txtCNom"
		Me.txtCNom.Size = New System.Drawing.Size(60, 21)
		Me.txtCNom.TabIndex = 14
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(8, 99)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(140, 15)
		Me.Label8.TabIndex = 15
		Me.Label8.Text = "Caixa de passagem"
		'
		'txtPtosPas
		'
		Me.txtPtosPas.BackColor = System.Drawing.SystemColors.Window
		Me.txtPtosPas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtPtosPas.Location = New System.Drawing.Point(150, 96)
		Me.txtPtosPas.Name = "txtPtosPas"
		Me.txtPtosPas.Size = New System.Drawing.Size(70, 21)
		Me.txtPtosPas.TabIndex = 16
		'
		'txtParesPas
		'
		Me.txtParesPas.BackColor = System.Drawing.SystemColors.Control
		Me.txtParesPas.ReadOnly = True
		Me.txtParesPas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtParesPas.Location = New System.Drawing.Point(225, 96)
		Me.txtParesPas.Name = "txtParesPas"
		Me.txtParesPas.Size = New System.Drawing.Size(70, 21)
		Me.txtParesPas.TabIndex = 17
		'
		'txtDescPas
		'
		Me.txtDescPas.BackColor = System.Drawing.SystemColors.Control
		Me.txtDescPas.ReadOnly = True
		Me.txtDescPas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtDescPas.Location = New System.Drawing.Point(300, 96)
		Me.txtDescPas.Name = "txtDescPas"
		Me.txtDescPas.Size = New System.Drawing.Size(120, 21)
		Me.txtDescPas.TabIndex = 18
		'
		'Frame2
		'
		Me.Frame2.Controls.Add(Me.Label9)
		Me.Frame2.Controls.Add(Me.txtCI)
		Me.Frame2.Controls.Add(Me.Label10)
		Me.Frame2.Controls.Add(Me.txtCTP)
		Me.Frame2.Controls.Add(Me.Label11)
		Me.Frame2.Controls.Add(Me.txtEmenda)
		Me.Frame2.Controls.Add(Me.Label12)
		Me.Frame2.Controls.Add(Me.txtBrac)
		Me.Frame2.Location = New System.Drawing.Point(10, 172)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(560, 75)
		Me.Frame2.TabIndex = 3
		Me.Frame2.Text = "Cabo de entrada"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.Location = New System.Drawing.Point(8, 22)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(120, 15)
		Me.Label9.TabIndex = 0
		Me.Label9.Text = "Raio de curvatura CI"
		'
		'txtCI
		'
		Me.txtCI.BackColor = System.Drawing.SystemColors.Control
		Me.txtCI.ReadOnly = True
		Me.txtCI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtCI.Location = New System.Drawing.Point(130, 19)
		Me.txtCI.Name = "txtCI"
		Me.txtCI.Size = New System.Drawing.Size(60, 21)
		Me.txtCI.TabIndex = 1
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.Location = New System.Drawing.Point(200, 22)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(60, 15)
		Me.Label10.TabIndex = 2
		Me.Label10.Text = "CTP-APL"
		'
		'txtCTP
		'
		Me.txtCTP.BackColor = System.Drawing.SystemColors.Control
		Me.txtCTP.ReadOnly = True
		Me.txtCTP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtCTP.Location = New System.Drawing.Point(262, 19)
		Me.txtCTP.Name = "txtCTP"
		Me.txtCTP.Size = New System.Drawing.Size(60, 21)
		Me.txtCTP.TabIndex = 3
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Location = New System.Drawing.Point(8, 48)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(120, 15)
		Me.Label11.TabIndex = 4
		Me.Label11.Text = "Compr. da emenda"
		'
		'txtEmenda
		'
		Me.txtEmenda.BackColor = System.Drawing.SystemColors.Control
		Me.txtEmenda.ReadOnly = True
		Me.txtEmenda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtEmenda.Location = New System.Drawing.Point(130, 45)
		Me.txtEmenda.Name = "txtEmenda"
		Me.txtEmenda.Size = New System.Drawing.Size(60, 21)
		Me.txtEmenda.TabIndex = 5
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.Location = New System.Drawing.Point(200, 48)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(60, 15)
		Me.Label12.TabIndex = 6
		Me.Label12.Text = "Braçadeira"
		'
		'txtBrac
		'
		Me.txtBrac.BackColor = System.Drawing.SystemColors.Control
		Me.txtBrac.ReadOnly = True
		Me.txtBrac.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtBrac.Location = New System.Drawing.Point(262, 45)
		Me.txtBrac.Name = "txtBrac"
		Me.txtBrac.Size = New System.Drawing.Size(60, 21)
		Me.txtBrac.TabIndex = 7
		'
		'Frame3
		'
		Me.Frame3.Controls.Add(Me.Label13)
		Me.Frame3.Controls.Add(Me.txtBlocos)
		Me.Frame3.Controls.Add(Me.Label14)
		Me.Frame3.Controls.Add(Me.txtAGS)
		Me.Frame3.Controls.Add(Me.Label15)
		Me.Frame3.Controls.Add(Me.txtAGSD)
		Me.Frame3.Controls.Add(Me.Label16)
		Me.Frame3.Controls.Add(Me.txtAGSL)
		Me.Frame3.Controls.Add(Me.Label17)
		Me.Frame3.Controls.Add(Me.txtAGSA)
		Me.Frame3.Controls.Add(Me.Label18)
		Me.Frame3.Controls.Add(Me.txtAGSO)
		Me.Frame3.Location = New System.Drawing.Point(10, 251)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(560, 75)
		Me.Frame3.TabIndex = 4
		Me.Frame3.Text = "Caixa AGS"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.Location = New System.Drawing.Point(8, 22)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(120, 15)
		Me.Label13.TabIndex = 0
		Me.Label13.Text = "Nº de blocos"
		'
		'txtBlocos
		'
		Me.txtBlocos.BackColor = System.Drawing.SystemColors.Window
		Me.txtBlocos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtBlocos.Location = New System.Drawing.Point(130, 19)
		Me.txtBlocos.Name = "txtBlocos"
		Me.txtBlocos.Size = New System.Drawing.Size(60, 21)
		Me.txtBlocos.TabIndex = 1
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.Location = New System.Drawing.Point(200, 22)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(60, 15)
		Me.Label14.TabIndex = 2
		Me.Label14.Text = "Caixa"
		'
		'txtAGS
		'
		Me.txtAGS.BackColor = System.Drawing.SystemColors.Control
		Me.txtAGS.ReadOnly = True
		Me.txtAGS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtAGS.Location = New System.Drawing.Point(262, 19)
		Me.txtAGS.Name = "txtAGS"
		Me.txtAGS.Size = New System.Drawing.Size(60, 21)
		Me.txtAGS.TabIndex = 3
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.Location = New System.Drawing.Point(8, 48)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(20, 15)
		Me.Label15.TabIndex = 4
		Me.Label15.Text = "D"
		'
		'txtAGSD
		'
		Me.txtAGSD.BackColor = System.Drawing.SystemColors.Control
		Me.txtAGSD.ReadOnly = True
		Me.txtAGSD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtAGSD.Location = New System.Drawing.Point(30, 45)
		Me.txtAGSD.Name = "txtAGSD"
		Me.txtAGSD.Size = New System.Drawing.Size(50, 21)
		Me.txtAGSD.TabIndex = 5
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.Location = New System.Drawing.Point(90, 48)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(20, 15)
		Me.Label16.TabIndex = 6
		Me.Label16.Text = "L"
		'
		'txtAGSL
		'
		Me.txtAGSL.BackColor = System.Drawing.SystemColors.Control
		Me.txtAGSL.ReadOnly = True
		Me.txtAGSL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtAGSL.Location = New System.Drawing.Point(112, 45)
		Me.txtAGSL.Name = "txtAGSL"
		Me.txtAGSL.Size = New System.Drawing.Size(50, 21)
		Me.txtAGSL.TabIndex = 7
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.Location = New System.Drawing.Point(172, 48)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(20, 15)
		Me.Label17.TabIndex = 8
		Me.Label17.Text = "A"
		'
		'txtAGSA
		'
		Me.txtAGSA.BackColor = System.Drawing.SystemColors.Control
		Me.txtAGSA.ReadOnly = True
		Me.txtAGSA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtAGSA.Location = New System.Drawing.Point(194, 45)
		Me.txtAGSA.Name = "txtAGSA"
		Me.txtAGSA.Size = New System.Drawing.Size(50, 21)
		Me.txtAGSA.TabIndex = 9
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.Location = New System.Drawing.Point(254, 48)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(20, 15)
		Me.Label18.TabIndex = 10
		Me.Label18.Text = "O"
		'
		'txtAGSO
		'
		Me.txtAGSO.BackColor = System.Drawing.SystemColors.Control
		Me.txtAGSO.ReadOnly = True
		Me.txtAGSO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.txtAGSO.Location = New System.Drawing.Point(276, 45)
		Me.txtAGSO.Name = "txtAGSO"
		Me.txtAGSO.Size = New System.Drawing.Size(50, 21)
		Me.txtAGSO.TabIndex = 11
		'
		'cmdHelp
		'
		Me.cmdHelp.Location = New System.Drawing.Point(10, 336)
		Me.cmdHelp.Name = "cmdHelp"
		Me.cmdHelp.Size = New System.Drawing.Size(75, 23)
		Me.cmdHelp.TabIndex = 5
		Me.cmdHelp.Text = "&Ajuda"
		Me.cmdHelp.UseVisualStyleBackColor = True
		'
		'btnCalc
		'
		Me.btnCalc.Location = New System.Drawing.Point(250, 336)
		Me.btnCalc.Name = "btnCalc"
		Me.btnCalc.Size = New System.Drawing.Size(75, 23)
		Me.btnCalc.TabIndex = 6
		Me.btnCalc.Text = "&Calcular"
		Me.btnCalc.UseVisualStyleBackColor = True
		'
		'btnOk
		'
		Me.btnOk.Location = New System.Drawing.Point(415, 336)
		Me.btnOk.Name = "btnOk"
		Me.btnOk.Size = New System.Drawing.Size(75, 23)
		Me.btnOk.TabIndex = 7
		Me.btnOk.Text = "&Ok"
		Me.btnOk.UseVisualStyleBackColor = True
		'
		'btnClose
		'
		Me.btnClose.Location = New System.Drawing.Point(495, 336)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(75, 23)
		Me.btnClose.TabIndex = 8
		Me.btnClose.Text = "&Sair"
		Me.btnClose.UseVisualStyleBackColor = True
		'
		'frmDimens
		'
		Me.AcceptButton = Me.btnCalc
		Me.CancelButton = Me.btnClose
		Me.ClientSize = New System.Drawing.Size(580, 369)
		Me.Controls.Add(Me.Option1)
		Me.Controls.Add(Me.Option2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.cmdHelp)
		Me.Controls.Add(Me.btnCalc)
		Me.Controls.Add(Me.btnOk)
		Me.Controls.Add(Me.btnClose)
		Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDimens"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Dimensionamento dos cabos e caixas telefônicas"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
