Option Strict Off
Option Explicit On
Partial Friend Class frmParaRaio
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Layout of the form (controls, containers, positions and texts).
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParaRaio))
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtDistC_PredioCom = New System.Windows.Forms.TextBox
        Me.txtDistC = New System.Windows.Forms.TextBox
        Me.txtAlt = New System.Windows.Forms.TextBox
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.picPerfil = New System.Windows.Forms.Panel
        Me.txtDist_Obj = New System.Windows.Forms.TextBox
        Me.txtAltura1_Perfil = New System.Windows.Forms.TextBox
        Me.txtAltura2_Perfil = New System.Windows.Forms.TextBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.Label92 = New System.Windows.Forms.Label
        Me.Label91 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.Label88 = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtTPlano = New System.Windows.Forms.TextBox
        Me.cboNivel = New System.Windows.Forms.ComboBox
        Me.cboPlano = New System.Windows.Forms.ComboBox
        Me.txtLarg = New System.Windows.Forms.TextBox
        Me.txtComp = New System.Windows.Forms.TextBox
        Me.TXTnIVEL = New System.Windows.Forms.TextBox
        Me.txtCodPlano = New System.Windows.Forms.TextBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCodTPlano = New System.Windows.Forms.TextBox
        Me.picAreaIsolada = New System.Windows.Forms.Panel
        Me.txtY_Area = New System.Windows.Forms.TextBox
        Me.txtX_Area = New System.Windows.Forms.TextBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Picture1 = New System.Windows.Forms.Panel
        Me.txtY_CCaixa = New System.Windows.Forms.TextBox
        Me.txtX_CCaixa = New System.Windows.Forms.TextBox
        Me.txtAlt_CCaixa = New System.Windows.Forms.TextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.Label98 = New System.Windows.Forms.Label
        Me.Label97 = New System.Windows.Forms.Label
        Me.Label96 = New System.Windows.Forms.Label
        Me._Label11_11 = New System.Windows.Forms.Label
        Me.Label95 = New System.Windows.Forms.Label
        Me.Label94 = New System.Windows.Forms.Label
        Me.picTorre = New System.Windows.Forms.Panel
        Me.txtRaio_Torre = New System.Windows.Forms.TextBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.picQuadra = New System.Windows.Forms.Panel
        Me.txtY_Isolada = New System.Windows.Forms.TextBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.PicDetalhe = New System.Windows.Forms.Panel
        Me.Label118 = New System.Windows.Forms.Label
        Me.Label114 = New System.Windows.Forms.Label
        Me.CommandButton9 = New System.Windows.Forms.Button
        Me.c2 = New System.Windows.Forms.Button
        Me.cboMat = New System.Windows.Forms.ComboBox
        Me.txtAneis = New System.Windows.Forms.TextBox
        Me.txtEletrodo = New System.Windows.Forms.TextBox
        Me.txtEletro = New System.Windows.Forms.TextBox
        Me.txtNT = New System.Windows.Forms.TextBox
        Me.txtNC = New System.Windows.Forms.TextBox
        Me.txtNL = New System.Windows.Forms.TextBox
        Me.txtEsp = New System.Windows.Forms.TextBox
        Me.Label119 = New System.Windows.Forms.Label
        Me.LBLInfo = New System.Windows.Forms.Label
        Me._Label11_24 = New System.Windows.Forms.Label
        Me._Label11_23 = New System.Windows.Forms.Label
        Me._Label11_22 = New System.Windows.Forms.Label
        Me._Label11_21 = New System.Windows.Forms.Label
        Me._Label11_20 = New System.Windows.Forms.Label
        Me._Label11_17 = New System.Windows.Forms.Label
        Me.Label117 = New System.Windows.Forms.Label
        Me.Label116 = New System.Windows.Forms.Label
        Me._Label11_16 = New System.Windows.Forms.Label
        Me._Label11_15 = New System.Windows.Forms.Label
        Me._Label11_14 = New System.Windows.Forms.Label
        Me._Label11_13 = New System.Windows.Forms.Label
        Me.Image11 = New System.Windows.Forms.PictureBox
        Me.Image10 = New System.Windows.Forms.PictureBox
        Me._Label11_12 = New System.Windows.Forms.Label
        Me.Label115 = New System.Windows.Forms.Label
        Me._Label11_3 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Frame5 = New System.Windows.Forms.GroupBox
        Me.PicPredioCom = New System.Windows.Forms.Panel
        Me.Frame7 = New System.Windows.Forms.GroupBox
        Me.Picture7 = New System.Windows.Forms.Panel
        Me.txtNroCaptor_Frank_PredioComFora = New System.Windows.Forms.TextBox
        Me.txtC2_PredioCom = New System.Windows.Forms.TextBox
        Me.txtC1_PredioCom = New System.Windows.Forms.TextBox
        Me.txtNroCaptor_Frank_PredioCom = New System.Windows.Forms.TextBox
        Me.Label112 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.CommandButton10 = New System.Windows.Forms.Button
        Me.CommandButton14 = New System.Windows.Forms.Button
        Me.txtCap2_PredioCom = New System.Windows.Forms.TextBox
        Me.txtCap1_PredioCom = New System.Windows.Forms.TextBox
        Me.txtAng_PredioCom = New System.Windows.Forms.TextBox
        Me.Text9 = New System.Windows.Forms.TextBox
        Me.Text8 = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me._Label11_6 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Image7 = New System.Windows.Forms.PictureBox
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.CommandButton11 = New System.Windows.Forms.Button
        Me.CommandButton12 = New System.Windows.Forms.Button
        Me.txtAlt2_Eletro_PredioCom = New System.Windows.Forms.TextBox
        Me.txtAlt_Eletro_PredioCom = New System.Windows.Forms.TextBox
        Me.Picture6 = New System.Windows.Forms.Panel
        Me.txtNroCaptor_Eletro_PredioComFora = New System.Windows.Forms.TextBox
        Me.txtR2_PredioCom = New System.Windows.Forms.TextBox
        Me.txtNroCaptor_Eletro_PredioCom = New System.Windows.Forms.TextBox
        Me.txtR1_PredioCom = New System.Windows.Forms.TextBox
        Me.Text4 = New System.Windows.Forms.TextBox
        Me.Text3 = New System.Windows.Forms.TextBox
        Me.Label113 = New System.Windows.Forms.Label
        Me.Label104 = New System.Windows.Forms.Label
        Me.Label103 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtRaioE_PredioCom = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.Image9 = New System.Windows.Forms.PictureBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me._Label11_2 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me._Label11_1 = New System.Windows.Forms.Label
        Me.PicGeral = New System.Windows.Forms.Panel
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.CommandButton16 = New System.Windows.Forms.Button
        Me.CommandButton7 = New System.Windows.Forms.Button
        Me.Picture3 = New System.Windows.Forms.Panel
        Me.txtLargMalha = New System.Windows.Forms.TextBox
        Me.txtCompMalha = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Picture4 = New System.Windows.Forms.Panel
        Me.txtLargFaraday = New System.Windows.Forms.TextBox
        Me.txtCompFaraday = New System.Windows.Forms.TextBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtRaioF = New System.Windows.Forms.TextBox
        Me.txtLargura = New System.Windows.Forms.TextBox
        Me._Label11_9 = New System.Windows.Forms.Label
        Me._Label11_10 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Image4 = New System.Windows.Forms.PictureBox
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.txtCap1 = New System.Windows.Forms.TextBox
        Me.Picture2 = New System.Windows.Forms.Panel
        Me.txtNroCaptorLarg_Frank = New System.Windows.Forms.TextBox
        Me.txtNroCaptor_Frank = New System.Windows.Forms.TextBox
        Me.txtC1 = New System.Windows.Forms.TextBox
        Me.Label110 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.CommandButton15 = New System.Windows.Forms.Button
        Me.CommandButton4 = New System.Windows.Forms.Button
        Me.txtC3 = New System.Windows.Forms.TextBox
        Me.txtC2 = New System.Windows.Forms.TextBox
        Me.txtAng = New System.Windows.Forms.TextBox
        Me.lblObs = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me._Label11_0 = New System.Windows.Forms.Label
        Me._Label11_7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Image3 = New System.Windows.Forms.PictureBox
        Me.PicRes_Frankling = New System.Windows.Forms.Panel
        Me.Label109 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Picture5 = New System.Windows.Forms.Panel
        Me.txtNroCaptorLarg_Eletro = New System.Windows.Forms.TextBox
        Me.txtR3 = New System.Windows.Forms.TextBox
        Me.txtR2 = New System.Windows.Forms.TextBox
        Me.txtR1 = New System.Windows.Forms.TextBox
        Me.txtNroCaptor_Eletro = New System.Windows.Forms.TextBox
        Me.Label111 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.CommandButton13 = New System.Windows.Forms.Button
        Me.CommandButton5 = New System.Windows.Forms.Button
        Me.txtRaioE = New System.Windows.Forms.TextBox
        Me.txtAlt_Eletro = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Image2 = New System.Windows.Forms.PictureBox
        Me._Label11_5 = New System.Windows.Forms.Label
        Me._Label11_4 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me._Label11_8 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.PicRes_Eletro = New System.Windows.Forms.Panel
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Label108 = New System.Windows.Forms.Label
        Me.Label107 = New System.Windows.Forms.Label
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.CommandButton2 = New System.Windows.Forms.Button
        Me.CommandButton8 = New System.Windows.Forms.Button
        Me.CommandButton6 = New System.Windows.Forms.Button
        Me.CommandButton1 = New System.Windows.Forms.Button
        Me.Label120 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.CommandButton3 = New System.Windows.Forms.Button
        Me.Label55 = New System.Windows.Forms.Label
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.Frame4.SuspendLayout()
        Me.picPerfil.SuspendLayout()
        Me.picAreaIsolada.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me.picTorre.SuspendLayout()
        Me.picQuadra.SuspendLayout()
        Me.PicDetalhe.SuspendLayout()
        CType(Me.Image11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame5.SuspendLayout()
        Me.PicPredioCom.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Picture7.SuspendLayout()
        CType(Me.Image7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame6.SuspendLayout()
        Me.Picture6.SuspendLayout()
        CType(Me.Image9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PicGeral.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Picture3.SuspendLayout()
        Me.Picture4.SuspendLayout()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        Me.Picture2.SuspendLayout()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PicRes_Frankling.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Picture5.SuspendLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PicRes_Eletro.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.txtDistC_PredioCom.AcceptsReturn = True
        Me.txtDistC_PredioCom.BackColor = System.Drawing.SystemColors.Window
        Me.txtDistC_PredioCom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDistC_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDistC_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDistC_PredioCom.Location = New System.Drawing.Point(692, 115)
        Me.txtDistC_PredioCom.MaxLength = 0
        Me.txtDistC_PredioCom.Name = "txtDistC_PredioCom"
        Me.txtDistC_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDistC_PredioCom.Size = New System.Drawing.Size(41, 20)
        Me.txtDistC_PredioCom.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me.txtDistC_PredioCom, "Distância em função da Corrente")
        Me.txtDistC_PredioCom.Visible = False
        Me.txtDistC.AcceptsReturn = True
        Me.txtDistC.BackColor = System.Drawing.SystemColors.Window
        Me.txtDistC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDistC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDistC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDistC.Location = New System.Drawing.Point(752, 103)
        Me.txtDistC.MaxLength = 0
        Me.txtDistC.Name = "txtDistC"
        Me.txtDistC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDistC.Size = New System.Drawing.Size(41, 22)
        Me.txtDistC.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.txtDistC, "Distância em função da Corrente")
        Me.txtDistC.Visible = False
        Me.txtAlt.AcceptsReturn = True
        Me.txtAlt.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlt.Location = New System.Drawing.Point(131, 94)
        Me.txtAlt.MaxLength = 0
        Me.txtAlt.Name = "txtAlt"
        Me.txtAlt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlt.Size = New System.Drawing.Size(50, 22)
        Me.txtAlt.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtAlt, resources.GetString("txtAlt.ToolTip"))
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.picPerfil)
        Me.Frame4.Controls.Add(Me.txtTPlano)
        Me.Frame4.Controls.Add(Me.cboNivel)
        Me.Frame4.Controls.Add(Me.cboPlano)
        Me.Frame4.Controls.Add(Me.txtLarg)
        Me.Frame4.Controls.Add(Me.txtAlt)
        Me.Frame4.Controls.Add(Me.txtComp)
        Me.Frame4.Controls.Add(Me.TXTnIVEL)
        Me.Frame4.Controls.Add(Me.txtCodPlano)
        Me.Frame4.Controls.Add(Me.Label64)
        Me.Frame4.Controls.Add(Me.Label20)
        Me.Frame4.Controls.Add(Me.Label68)
        Me.Frame4.Controls.Add(Me.Label70)
        Me.Frame4.Controls.Add(Me.Label90)
        Me.Frame4.Controls.Add(Me.Label69)
        Me.Frame4.Controls.Add(Me.Label67)
        Me.Frame4.Controls.Add(Me.Label38)
        Me.Frame4.Controls.Add(Me.Label36)
        Me.Frame4.Controls.Add(Me.Label10)
        Me.Frame4.Controls.Add(Me.txtCodTPlano)
        Me.Frame4.Controls.Add(Me.picAreaIsolada)
        Me.Frame4.Controls.Add(Me.Picture1)
        Me.Frame4.Controls.Add(Me.picTorre)
        Me.Frame4.Controls.Add(Me.picQuadra)
        Me.Frame4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame4.Location = New System.Drawing.Point(8, 37)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(836, 138)
        Me.Frame4.TabIndex = 52
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "DADOS DO PLANO SELECIONADO :"
        Me.picPerfil.BackColor = System.Drawing.SystemColors.Control
        Me.picPerfil.Controls.Add(Me.txtDist_Obj)
        Me.picPerfil.Controls.Add(Me.txtAltura1_Perfil)
        Me.picPerfil.Controls.Add(Me.txtAltura2_Perfil)
        Me.picPerfil.Controls.Add(Me.Label93)
        Me.picPerfil.Controls.Add(Me.Label92)
        Me.picPerfil.Controls.Add(Me.Label91)
        Me.picPerfil.Controls.Add(Me.Label89)
        Me.picPerfil.Controls.Add(Me.Label88)
        Me.picPerfil.Controls.Add(Me.Label87)
        Me.picPerfil.Controls.Add(Me.Label9)
        Me.picPerfil.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPerfil.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPerfil.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picPerfil.Location = New System.Drawing.Point(214, 62)
        Me.picPerfil.Name = "picPerfil"
        Me.picPerfil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picPerfil.Size = New System.Drawing.Size(222, 70)
        Me.picPerfil.TabIndex = 154
        Me.picPerfil.TabStop = True
        Me.picPerfil.Visible = False
        Me.txtDist_Obj.AcceptsReturn = True
        Me.txtDist_Obj.BackColor = System.Drawing.SystemColors.Window
        Me.txtDist_Obj.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDist_Obj.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDist_Obj.Location = New System.Drawing.Point(140, 32)
        Me.txtDist_Obj.MaxLength = 0
        Me.txtDist_Obj.Name = "txtDist_Obj"
        Me.txtDist_Obj.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDist_Obj.Size = New System.Drawing.Size(41, 22)
        Me.txtDist_Obj.TabIndex = 6
        Me.txtDist_Obj.Text = "0"
        Me.txtAltura1_Perfil.AcceptsReturn = True
        Me.txtAltura1_Perfil.BackColor = System.Drawing.SystemColors.Window
        Me.txtAltura1_Perfil.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAltura1_Perfil.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAltura1_Perfil.Location = New System.Drawing.Point(140, 8)
        Me.txtAltura1_Perfil.MaxLength = 0
        Me.txtAltura1_Perfil.Name = "txtAltura1_Perfil"
        Me.txtAltura1_Perfil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAltura1_Perfil.Size = New System.Drawing.Size(41, 22)
        Me.txtAltura1_Perfil.TabIndex = 5
        Me.txtAltura1_Perfil.Text = "0"
        Me.txtAltura2_Perfil.AcceptsReturn = True
        Me.txtAltura2_Perfil.BackColor = System.Drawing.SystemColors.Window
        Me.txtAltura2_Perfil.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAltura2_Perfil.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAltura2_Perfil.Location = New System.Drawing.Point(316, 7)
        Me.txtAltura2_Perfil.MaxLength = 0
        Me.txtAltura2_Perfil.Name = "txtAltura2_Perfil"
        Me.txtAltura2_Perfil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAltura2_Perfil.Size = New System.Drawing.Size(42, 22)
        Me.txtAltura2_Perfil.TabIndex = 7
        Me.txtAltura2_Perfil.Text = "0"
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label93.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label93.Location = New System.Drawing.Point(345, 36)
        Me.Label93.Name = "Label93"
        Me.Label93.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label93.Size = New System.Drawing.Size(45, 14)
        Me.Label93.TabIndex = 161
        Me.Label93.Text = "Perfil"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label92.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label92.Location = New System.Drawing.Point(187, 32)
        Me.Label92.Name = "Label92"
        Me.Label92.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label92.Size = New System.Drawing.Size(28, 17)
        Me.Label92.TabIndex = 160
        Me.Label92.Text = "(m)"
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label91.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label91.Location = New System.Drawing.Point(5, 32)
        Me.Label91.Name = "Label91"
        Me.Label91.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label91.Size = New System.Drawing.Size(141, 17)
        Me.Label91.TabIndex = 159
        Me.Label91.Text = "Distância entre objeto:"
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label89.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label89.Location = New System.Drawing.Point(225, 8)
        Me.Label89.Name = "Label89"
        Me.Label89.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label89.Size = New System.Drawing.Size(97, 17)
        Me.Label89.TabIndex = 157
        Me.Label89.Text = "Alt. Novo Obj. :"
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label88.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label88.Location = New System.Drawing.Point(187, 8)
        Me.Label88.Name = "Label88"
        Me.Label88.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label88.Size = New System.Drawing.Size(25, 17)
        Me.Label88.TabIndex = 156
        Me.Label88.Text = "(m)"
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label87.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label87.Location = New System.Drawing.Point(5, 8)
        Me.Label87.Name = "Label87"
        Me.Label87.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label87.Size = New System.Drawing.Size(124, 17)
        Me.Label87.TabIndex = 155
        Me.Label87.Text = "Altura objeto já existe:"
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(366, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(23, 17)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "(m)"
        Me.txtTPlano.Location = New System.Drawing.Point(131, 39)
        Me.txtTPlano.Name = "txtTPlano"
        Me.txtTPlano.Size = New System.Drawing.Size(196, 21)
        Me.txtTPlano.TabIndex = 1
        Me.cboNivel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNivel.FormattingEnabled = True
        Me.cboNivel.Location = New System.Drawing.Point(399, 39)
        Me.cboNivel.Name = "cboNivel"
        Me.cboNivel.Size = New System.Drawing.Size(71, 21)
        Me.cboNivel.TabIndex = 2
        Me.cboPlano.FormattingEnabled = True
        Me.cboPlano.Location = New System.Drawing.Point(131, 16)
        Me.cboPlano.Name = "cboPlano"
        Me.cboPlano.Size = New System.Drawing.Size(698, 21)
        Me.cboPlano.TabIndex = 0
        Me.txtLarg.AcceptsReturn = True
        Me.txtLarg.BackColor = System.Drawing.SystemColors.Window
        Me.txtLarg.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLarg.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLarg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLarg.Location = New System.Drawing.Point(283, 70)
        Me.txtLarg.MaxLength = 0
        Me.txtLarg.Name = "txtLarg"
        Me.txtLarg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLarg.Size = New System.Drawing.Size(42, 22)
        Me.txtLarg.TabIndex = 2
        Me.txtComp.AcceptsReturn = True
        Me.txtComp.BackColor = System.Drawing.SystemColors.Window
        Me.txtComp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComp.Location = New System.Drawing.Point(131, 70)
        Me.txtComp.MaxLength = 0
        Me.txtComp.Name = "txtComp"
        Me.txtComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComp.Size = New System.Drawing.Size(50, 22)
        Me.txtComp.TabIndex = 3
        Me.TXTnIVEL.AcceptsReturn = True
        Me.TXTnIVEL.BackColor = System.Drawing.SystemColors.Window
        Me.TXTnIVEL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTnIVEL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTnIVEL.Location = New System.Drawing.Point(740, 88)
        Me.TXTnIVEL.MaxLength = 0
        Me.TXTnIVEL.Name = "TXTnIVEL"
        Me.TXTnIVEL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTnIVEL.Size = New System.Drawing.Size(57, 22)
        Me.TXTnIVEL.TabIndex = 49
        Me.TXTnIVEL.TabStop = False
        Me.TXTnIVEL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TXTnIVEL.Visible = False
        Me.txtCodPlano.AcceptsReturn = True
        Me.txtCodPlano.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodPlano.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCodPlano.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodPlano.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodPlano.Location = New System.Drawing.Point(632, 88)
        Me.txtCodPlano.MaxLength = 0
        Me.txtCodPlano.Name = "txtCodPlano"
        Me.txtCodPlano.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodPlano.Size = New System.Drawing.Size(25, 15)
        Me.txtCodPlano.TabIndex = 53
        Me.txtCodPlano.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCodPlano.Visible = False
        Me.Label64.BackColor = System.Drawing.SystemColors.Control
        Me.Label64.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label64.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label64.Location = New System.Drawing.Point(331, 41)
        Me.Label64.Name = "Label64"
        Me.Label64.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label64.Size = New System.Drawing.Size(105, 17)
        Me.Label64.TabIndex = 58
        Me.Label64.Text = "Nível Prot. :"
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(97, 17)
        Me.Label20.TabIndex = 70
        Me.Label20.Text = "Tipo do plano :"
        Me.Label68.BackColor = System.Drawing.SystemColors.Control
        Me.Label68.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label68.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label68.Location = New System.Drawing.Point(223, 70)
        Me.Label68.Name = "Label68"
        Me.Label68.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label68.Size = New System.Drawing.Size(60, 17)
        Me.Label68.TabIndex = 60
        Me.Label68.Text = "Largura :"
        Me.Label70.BackColor = System.Drawing.SystemColors.Control
        Me.Label70.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label70.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(8, 16)
        Me.Label70.Name = "Label70"
        Me.Label70.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label70.Size = New System.Drawing.Size(161, 17)
        Me.Label70.TabIndex = 62
        Me.Label70.Text = "Planos cadastrados :"
        Me.Label90.BackColor = System.Drawing.Color.Transparent
        Me.Label90.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label90.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label90.Location = New System.Drawing.Point(329, 71)
        Me.Label90.Name = "Label90"
        Me.Label90.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label90.Size = New System.Drawing.Size(24, 17)
        Me.Label90.TabIndex = 158
        Me.Label90.Text = "(m)"
        Me.Label69.BackColor = System.Drawing.SystemColors.Control
        Me.Label69.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label69.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label69.Location = New System.Drawing.Point(8, 70)
        Me.Label69.Name = "Label69"
        Me.Label69.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label69.Size = New System.Drawing.Size(97, 17)
        Me.Label69.TabIndex = 61
        Me.Label69.Text = "Comprimento :"
        Me.Label67.BackColor = System.Drawing.SystemColors.Control
        Me.Label67.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label67.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label67.Location = New System.Drawing.Point(8, 95)
        Me.Label67.Name = "Label67"
        Me.Label67.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label67.Size = New System.Drawing.Size(119, 34)
        Me.Label67.TabIndex = 59
        Me.Label67.Text = "Altura do plano :"
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(695, 88)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(49, 17)
        Me.Label38.TabIndex = 57
        Me.Label38.Text = "NÍVEL :"
        Me.Label38.Visible = False
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(192, 70)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(27, 17)
        Me.Label36.TabIndex = 56
        Me.Label36.Text = "(m)"
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(192, 94)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(28, 17)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "(m)"
        Me.txtCodTPlano.AcceptsReturn = True
        Me.txtCodTPlano.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodTPlano.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCodTPlano.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodTPlano.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodTPlano.Location = New System.Drawing.Point(664, 86)
        Me.txtCodTPlano.MaxLength = 0
        Me.txtCodTPlano.Name = "txtCodTPlano"
        Me.txtCodTPlano.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodTPlano.Size = New System.Drawing.Size(25, 22)
        Me.txtCodTPlano.TabIndex = 71
        Me.txtCodTPlano.TabStop = False
        Me.txtCodTPlano.Visible = False
        Me.picAreaIsolada.BackColor = System.Drawing.Color.Silver
        Me.picAreaIsolada.Controls.Add(Me.txtY_Area)
        Me.picAreaIsolada.Controls.Add(Me.txtX_Area)
        Me.picAreaIsolada.Controls.Add(Me.Label86)
        Me.picAreaIsolada.Controls.Add(Me.Label85)
        Me.picAreaIsolada.Controls.Add(Me.Label84)
        Me.picAreaIsolada.Controls.Add(Me.Label83)
        Me.picAreaIsolada.Controls.Add(Me.Label82)
        Me.picAreaIsolada.Cursor = System.Windows.Forms.Cursors.Default
        Me.picAreaIsolada.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picAreaIsolada.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picAreaIsolada.Location = New System.Drawing.Point(477, 40)
        Me.picAreaIsolada.Name = "picAreaIsolada"
        Me.picAreaIsolada.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picAreaIsolada.Size = New System.Drawing.Size(352, 33)
        Me.picAreaIsolada.TabIndex = 148
        Me.picAreaIsolada.TabStop = True
        Me.picAreaIsolada.Visible = False
        Me.txtY_Area.AcceptsReturn = True
        Me.txtY_Area.BackColor = System.Drawing.SystemColors.Window
        Me.txtY_Area.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtY_Area.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtY_Area.Location = New System.Drawing.Point(270, 6)
        Me.txtY_Area.MaxLength = 0
        Me.txtY_Area.Name = "txtY_Area"
        Me.txtY_Area.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtY_Area.Size = New System.Drawing.Size(41, 22)
        Me.txtY_Area.TabIndex = 8
        Me.txtY_Area.Text = "0"
        Me.txtX_Area.AcceptsReturn = True
        Me.txtX_Area.BackColor = System.Drawing.SystemColors.Window
        Me.txtX_Area.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtX_Area.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtX_Area.Location = New System.Drawing.Point(96, 7)
        Me.txtX_Area.MaxLength = 0
        Me.txtX_Area.Name = "txtX_Area"
        Me.txtX_Area.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtX_Area.Size = New System.Drawing.Size(41, 22)
        Me.txtX_Area.TabIndex = 7
        Me.txtX_Area.Text = "0"
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label86.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label86.Location = New System.Drawing.Point(176, 48)
        Me.Label86.Name = "Label86"
        Me.Label86.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label86.Size = New System.Drawing.Size(153, 17)
        Me.Label86.TabIndex = 153
        Me.Label86.Text = "Área Isolada"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label85.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label85.Location = New System.Drawing.Point(312, 6)
        Me.Label85.Name = "Label85"
        Me.Label85.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label85.Size = New System.Drawing.Size(25, 17)
        Me.Label85.TabIndex = 152
        Me.Label85.Text = "(m)"
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label84.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label84.Location = New System.Drawing.Point(173, 8)
        Me.Label84.Name = "Label84"
        Me.Label84.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label84.Size = New System.Drawing.Size(97, 17)
        Me.Label84.TabIndex = 151
        Me.Label84.Text = "Deslocamento y :"
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label83.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label83.Location = New System.Drawing.Point(141, 9)
        Me.Label83.Name = "Label83"
        Me.Label83.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label83.Size = New System.Drawing.Size(49, 17)
        Me.Label83.TabIndex = 150
        Me.Label83.Text = "(m)"
        Me.Label82.BackColor = System.Drawing.Color.Transparent
        Me.Label82.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label82.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label82.Location = New System.Drawing.Point(0, 8)
        Me.Label82.Name = "Label82"
        Me.Label82.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label82.Size = New System.Drawing.Size(97, 17)
        Me.Label82.TabIndex = 149
        Me.Label82.Text = "Deslocamento x :"
        Me.Picture1.BackColor = System.Drawing.Color.Silver
        Me.Picture1.Controls.Add(Me.txtY_CCaixa)
        Me.Picture1.Controls.Add(Me.txtX_CCaixa)
        Me.Picture1.Controls.Add(Me.txtAlt_CCaixa)
        Me.Picture1.Controls.Add(Me.Label99)
        Me.Picture1.Controls.Add(Me.Label98)
        Me.Picture1.Controls.Add(Me.Label97)
        Me.Picture1.Controls.Add(Me.Label96)
        Me.Picture1.Controls.Add(Me._Label11_11)
        Me.Picture1.Controls.Add(Me.Label95)
        Me.Picture1.Controls.Add(Me.Label94)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture1.Location = New System.Drawing.Point(477, 40)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(352, 33)
        Me.Picture1.TabIndex = 162
        Me.Picture1.TabStop = True
        Me.Picture1.Visible = False
        Me.txtY_CCaixa.AcceptsReturn = True
        Me.txtY_CCaixa.BackColor = System.Drawing.SystemColors.Window
        Me.txtY_CCaixa.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtY_CCaixa.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtY_CCaixa.Location = New System.Drawing.Point(160, 8)
        Me.txtY_CCaixa.MaxLength = 0
        Me.txtY_CCaixa.Name = "txtY_CCaixa"
        Me.txtY_CCaixa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtY_CCaixa.Size = New System.Drawing.Size(33, 22)
        Me.txtY_CCaixa.TabIndex = 9
        Me.txtY_CCaixa.Text = "0"
        Me.txtX_CCaixa.AcceptsReturn = True
        Me.txtX_CCaixa.BackColor = System.Drawing.SystemColors.Window
        Me.txtX_CCaixa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtX_CCaixa.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtX_CCaixa.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtX_CCaixa.Location = New System.Drawing.Point(54, 8)
        Me.txtX_CCaixa.MaxLength = 0
        Me.txtX_CCaixa.Name = "txtX_CCaixa"
        Me.txtX_CCaixa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtX_CCaixa.Size = New System.Drawing.Size(33, 22)
        Me.txtX_CCaixa.TabIndex = 8
        Me.txtX_CCaixa.Text = "0"
        Me.txtAlt_CCaixa.AcceptsReturn = True
        Me.txtAlt_CCaixa.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlt_CCaixa.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlt_CCaixa.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlt_CCaixa.Location = New System.Drawing.Point(257, 8)
        Me.txtAlt_CCaixa.MaxLength = 0
        Me.txtAlt_CCaixa.Name = "txtAlt_CCaixa"
        Me.txtAlt_CCaixa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlt_CCaixa.Size = New System.Drawing.Size(33, 22)
        Me.txtAlt_CCaixa.TabIndex = 10
        Me.txtAlt_CCaixa.Text = "0"
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label99.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label99.Location = New System.Drawing.Point(0, 8)
        Me.Label99.Name = "Label99"
        Me.Label99.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label99.Size = New System.Drawing.Size(97, 17)
        Me.Label99.TabIndex = 169
        Me.Label99.Text = "Desloc. x :"
        Me.Label98.BackColor = System.Drawing.Color.Transparent
        Me.Label98.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label98.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label98.Location = New System.Drawing.Point(87, 8)
        Me.Label98.Name = "Label98"
        Me.Label98.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label98.Size = New System.Drawing.Size(17, 17)
        Me.Label98.TabIndex = 168
        Me.Label98.Text = "(m)"
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label97.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label97.Location = New System.Drawing.Point(112, 8)
        Me.Label97.Name = "Label97"
        Me.Label97.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label97.Size = New System.Drawing.Size(57, 17)
        Me.Label97.TabIndex = 167
        Me.Label97.Text = "Desloc.y :"
        Me.Label96.BackColor = System.Drawing.Color.Transparent
        Me.Label96.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(196, 8)
        Me.Label96.Name = "Label96"
        Me.Label96.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label96.Size = New System.Drawing.Size(49, 17)
        Me.Label96.TabIndex = 166
        Me.Label96.Text = "(m)"
        Me._Label11_11.BackColor = System.Drawing.Color.Transparent
        Me._Label11_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_11.Location = New System.Drawing.Point(221, 8)
        Me._Label11_11.Name = "_Label11_11"
        Me._Label11_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_11.Size = New System.Drawing.Size(41, 17)
        Me._Label11_11.TabIndex = 165
        Me._Label11_11.Text = "Altura :"
        Me.Label95.BackColor = System.Drawing.Color.Transparent
        Me.Label95.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label95.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label95.Location = New System.Drawing.Point(293, 8)
        Me.Label95.Name = "Label95"
        Me.Label95.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label95.Size = New System.Drawing.Size(24, 17)
        Me.Label95.TabIndex = 164
        Me.Label95.Text = "(m)"
        Me.Label94.BackColor = System.Drawing.Color.Transparent
        Me.Label94.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label94.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label94.Location = New System.Drawing.Point(176, 48)
        Me.Label94.Name = "Label94"
        Me.Label94.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label94.Size = New System.Drawing.Size(153, 17)
        Me.Label94.TabIndex = 163
        Me.Label94.Text = "Caixa D'Água"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.picTorre.BackColor = System.Drawing.Color.Silver
        Me.picTorre.Controls.Add(Me.txtRaio_Torre)
        Me.picTorre.Controls.Add(Me.Label81)
        Me.picTorre.Controls.Add(Me.Label80)
        Me.picTorre.Controls.Add(Me.Label79)
        Me.picTorre.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTorre.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picTorre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picTorre.Location = New System.Drawing.Point(476, 40)
        Me.picTorre.Name = "picTorre"
        Me.picTorre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTorre.Size = New System.Drawing.Size(353, 33)
        Me.picTorre.TabIndex = 144
        Me.picTorre.TabStop = True
        Me.picTorre.Visible = False
        txtRaio_Torre.AcceptsReturn = True
        txtRaio_Torre.BackColor = System.Drawing.SystemColors.Window
        txtRaio_Torre.Cursor = System.Windows.Forms.Cursors.IBeam
        txtRaio_Torre.ForeColor = System.Drawing.SystemColors.WindowText
        txtRaio_Torre.Location = New System.Drawing.Point(90, 6)
        txtRaio_Torre.MaxLength = 0
        txtRaio_Torre.Name = "txtRaio_Torre"
        txtRaio_Torre.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtRaio_Torre.Size = New System.Drawing.Size(41, 22)
        txtRaio_Torre.TabIndex = 14
        txtRaio_Torre.Text = "0"
        Label81.BackColor = System.Drawing.Color.Transparent
        Label81.Cursor = System.Windows.Forms.Cursors.Default
        Label81.ForeColor = System.Drawing.SystemColors.ControlText
        Label81.Location = New System.Drawing.Point(3, 6)
        Label81.Name = "Label81"
        Label81.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label81.Size = New System.Drawing.Size(97, 17)
        Label81.TabIndex = 147
        Label81.Text = "Raio da torre :"
        Label80.BackColor = System.Drawing.Color.Transparent
        Label80.Cursor = System.Windows.Forms.Cursors.Default
        Label80.ForeColor = System.Drawing.SystemColors.ControlText
        Label80.Location = New System.Drawing.Point(141, 6)
        Label80.Name = "Label80"
        Label80.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label80.Size = New System.Drawing.Size(49, 17)
        Label80.TabIndex = 146
        Label80.Text = "(m)"
        Label79.BackColor = System.Drawing.Color.Transparent
        Label79.Cursor = System.Windows.Forms.Cursors.Default
        Label79.ForeColor = System.Drawing.SystemColors.ControlText
        Label79.Location = New System.Drawing.Point(0, 40)
        Label79.Name = "Label79"
        Label79.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label79.Size = New System.Drawing.Size(153, 17)
        Label79.TabIndex = 145
        Label79.Text = "Torre / Chaminé"
        Label79.TextAlign = System.Drawing.ContentAlignment.TopRight
        picQuadra.BackColor = System.Drawing.Color.Silver
        picQuadra.Controls.Add(txtY_Isolada)
        picQuadra.Controls.Add(Label100)
        picQuadra.Controls.Add(Label102)
        picQuadra.Controls.Add(Label101)
        picQuadra.Cursor = System.Windows.Forms.Cursors.Default
        picQuadra.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        picQuadra.ForeColor = System.Drawing.SystemColors.WindowText
        picQuadra.Location = New System.Drawing.Point(477, 40)
        picQuadra.Name = "picQuadra"
        picQuadra.RightToLeft = System.Windows.Forms.RightToLeft.No
        picQuadra.Size = New System.Drawing.Size(169, 33)
        picQuadra.TabIndex = 170
        picQuadra.TabStop = True
        picQuadra.Visible = False
        txtY_Isolada.AcceptsReturn = True
        txtY_Isolada.BackColor = System.Drawing.SystemColors.Window
        txtY_Isolada.Cursor = System.Windows.Forms.Cursors.IBeam
        txtY_Isolada.ForeColor = System.Drawing.SystemColors.WindowText
        txtY_Isolada.Location = New System.Drawing.Point(96, 7)
        txtY_Isolada.MaxLength = 0
        txtY_Isolada.Name = "txtY_Isolada"
        txtY_Isolada.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtY_Isolada.Size = New System.Drawing.Size(41, 22)
        txtY_Isolada.TabIndex = 11
        txtY_Isolada.Text = "0"
        Label100.BackColor = System.Drawing.Color.Transparent
        Label100.Cursor = System.Windows.Forms.Cursors.Default
        Label100.ForeColor = System.Drawing.SystemColors.ControlText
        Label100.Location = New System.Drawing.Point(0, 8)
        Label100.Name = "Label100"
        Label100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label100.Size = New System.Drawing.Size(97, 17)
        Label100.TabIndex = 171
        Label100.Text = "Deslocamento y :"
        Label102.BackColor = System.Drawing.Color.Transparent
        Label102.Cursor = System.Windows.Forms.Cursors.Default
        Label102.ForeColor = System.Drawing.SystemColors.ControlText
        Label102.Location = New System.Drawing.Point(0, 48)
        Label102.Name = "Label102"
        Label102.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label102.Size = New System.Drawing.Size(153, 17)
        Label102.TabIndex = 173
        Label102.Text = "Quadras"
        Label102.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label101.BackColor = System.Drawing.Color.Transparent
        Label101.Cursor = System.Windows.Forms.Cursors.Default
        Label101.ForeColor = System.Drawing.SystemColors.ControlText
        Label101.Location = New System.Drawing.Point(141, 8)
        Label101.Name = "Label101"
        Label101.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label101.Size = New System.Drawing.Size(49, 17)
        Label101.TabIndex = 172
        Label101.Text = "(m)"
        PicDetalhe.BackColor = System.Drawing.Color.White
        PicDetalhe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        PicDetalhe.Controls.Add(Label118)
        PicDetalhe.Controls.Add(Label114)
        PicDetalhe.Controls.Add(CommandButton9)
        PicDetalhe.Controls.Add(c2)
        PicDetalhe.Controls.Add(cboMat)
        PicDetalhe.Controls.Add(txtAneis)
        PicDetalhe.Controls.Add(txtEletrodo)
        PicDetalhe.Controls.Add(txtEletro)
        PicDetalhe.Controls.Add(txtNT)
        PicDetalhe.Controls.Add(txtNC)
        PicDetalhe.Controls.Add(txtNL)
        PicDetalhe.Controls.Add(txtEsp)
        PicDetalhe.Controls.Add(Label119)
        PicDetalhe.Controls.Add(LBLInfo)
        PicDetalhe.Controls.Add(_Label11_24)
        PicDetalhe.Controls.Add(_Label11_23)
        PicDetalhe.Controls.Add(_Label11_22)
        PicDetalhe.Controls.Add(_Label11_21)
        PicDetalhe.Controls.Add(_Label11_20)
        PicDetalhe.Controls.Add(_Label11_17)
        PicDetalhe.Controls.Add(Label117)
        PicDetalhe.Controls.Add(Label116)
        PicDetalhe.Controls.Add(_Label11_16)
        PicDetalhe.Controls.Add(_Label11_15)
        PicDetalhe.Controls.Add(_Label11_14)
        PicDetalhe.Controls.Add(_Label11_13)
        PicDetalhe.Controls.Add(Image11)
        PicDetalhe.Controls.Add(Image10)
        PicDetalhe.Controls.Add(_Label11_12)
        PicDetalhe.Controls.Add(Label115)
        PicDetalhe.Controls.Add(_Label11_3)
        PicDetalhe.Cursor = System.Windows.Forms.Cursors.Default
        PicDetalhe.ForeColor = System.Drawing.SystemColors.WindowText
        PicDetalhe.Location = New System.Drawing.Point(8, 265)
        PicDetalhe.Name = "PicDetalhe"
        PicDetalhe.RightToLeft = System.Windows.Forms.RightToLeft.No
        PicDetalhe.Size = New System.Drawing.Size(669, 248)
        PicDetalhe.TabIndex = 222
        PicDetalhe.TabStop = True
        PicDetalhe.Visible = False
        Label118.BackColor = System.Drawing.Color.Transparent
        Label118.Cursor = System.Windows.Forms.Cursors.Default
        Label118.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label118.ForeColor = System.Drawing.SystemColors.ControlText
        Label118.Location = New System.Drawing.Point(632, 121)
        Label118.Name = "Label118"
        Label118.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label118.Size = New System.Drawing.Size(25, 17)
        Label118.TabIndex = 255
        Label118.Text = "mm²"
        Label118.Visible = False
        Label114.BackColor = System.Drawing.Color.Transparent
        Label114.Cursor = System.Windows.Forms.Cursors.Default
        Label114.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label114.ForeColor = System.Drawing.SystemColors.ControlText
        Label114.Location = New System.Drawing.Point(355, 121)
        Label114.Name = "Label114"
        Label114.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label114.Size = New System.Drawing.Size(236, 17)
        Label114.TabIndex = 254
        Label114.Text = "Distância entre a parede e cabo de descida:"
        Label114.Visible = False
        CommandButton9.BackColor = System.Drawing.SystemColors.ButtonFace
        CommandButton9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        CommandButton9.ForeColor = System.Drawing.Color.Black
        CommandButton9.Location = New System.Drawing.Point(577, 211)
        CommandButton9.Name = "CommandButton9"
        CommandButton9.Size = New System.Drawing.Size(80, 25)
        CommandButton9.TabIndex = 67
        CommandButton9.Text = "Fechar"
        CommandButton9.UseVisualStyleBackColor = False
        c2.BackColor = System.Drawing.SystemColors.ButtonFace
        c2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        c2.ForeColor = System.Drawing.Color.Black
        c2.Location = New System.Drawing.Point(441, 211)
        c2.Name = "c2"
        c2.Size = New System.Drawing.Size(130, 25)
        c2.TabIndex = 66
        c2.Text = "Calcular Adicionais"
        c2.UseVisualStyleBackColor = False
        cboMat.FormattingEnabled = True
        cboMat.Location = New System.Drawing.Point(232, 49)
        cboMat.Name = "cboMat"
        cboMat.Size = New System.Drawing.Size(393, 21)
        cboMat.TabIndex = 60
        txtAneis.AcceptsReturn = True
        txtAneis.BackColor = System.Drawing.SystemColors.Window
        txtAneis.Cursor = System.Windows.Forms.Cursors.IBeam
        txtAneis.ForeColor = System.Drawing.SystemColors.WindowText
        txtAneis.Location = New System.Drawing.Point(584, 95)
        txtAneis.MaxLength = 0
        txtAneis.Name = "txtAneis"
        txtAneis.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtAneis.Size = New System.Drawing.Size(41, 22)
        txtAneis.TabIndex = 65
        txtEletrodo.AcceptsReturn = True
        txtEletrodo.BackColor = System.Drawing.SystemColors.Window
        txtEletrodo.Cursor = System.Windows.Forms.Cursors.IBeam
        txtEletrodo.ForeColor = System.Drawing.SystemColors.WindowText
        txtEletrodo.Location = New System.Drawing.Point(232, 96)
        txtEletrodo.MaxLength = 0
        txtEletrodo.Name = "txtEletrodo"
        txtEletrodo.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtEletrodo.Size = New System.Drawing.Size(41, 22)
        txtEletrodo.TabIndex = 62
        txtEletro.AcceptsReturn = True
        txtEletro.BackColor = System.Drawing.SystemColors.Window
        txtEletro.Cursor = System.Windows.Forms.Cursors.IBeam
        txtEletro.ForeColor = System.Drawing.SystemColors.WindowText
        txtEletro.Location = New System.Drawing.Point(232, 120)
        txtEletro.MaxLength = 0
        txtEletro.Name = "txtEletro"
        txtEletro.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtEletro.Size = New System.Drawing.Size(41, 22)
        txtEletro.TabIndex = 63
        txtNT.AcceptsReturn = True
        txtNT.BackColor = System.Drawing.SystemColors.Window
        txtNT.Cursor = System.Windows.Forms.Cursors.IBeam
        txtNT.ForeColor = System.Drawing.SystemColors.WindowText
        txtNT.Location = New System.Drawing.Point(584, 71)
        txtNT.MaxLength = 0
        txtNT.Name = "txtNT"
        txtNT.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtNT.Size = New System.Drawing.Size(41, 22)
        txtNT.TabIndex = 64
        txtNC.AcceptsReturn = True
        txtNC.BackColor = System.Drawing.SystemColors.Window
        txtNC.Cursor = System.Windows.Forms.Cursors.IBeam
        txtNC.ForeColor = System.Drawing.SystemColors.WindowText
        txtNC.Location = New System.Drawing.Point(360, 19)
        txtNC.MaxLength = 0
        txtNC.Name = "txtNC"
        txtNC.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtNC.Size = New System.Drawing.Size(41, 22)
        txtNC.TabIndex = 225
        txtNC.Visible = False
        txtNL.AcceptsReturn = True
        txtNL.BackColor = System.Drawing.SystemColors.Window
        txtNL.Cursor = System.Windows.Forms.Cursors.IBeam
        txtNL.ForeColor = System.Drawing.SystemColors.WindowText
        txtNL.Location = New System.Drawing.Point(264, 19)
        txtNL.MaxLength = 0
        txtNL.Name = "txtNL"
        txtNL.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtNL.Size = New System.Drawing.Size(41, 22)
        txtNL.TabIndex = 224
        txtNL.Visible = False
        txtEsp.AcceptsReturn = True
        txtEsp.BackColor = System.Drawing.SystemColors.Window
        txtEsp.Cursor = System.Windows.Forms.Cursors.IBeam
        txtEsp.Enabled = False
        txtEsp.ForeColor = System.Drawing.SystemColors.WindowText
        txtEsp.Location = New System.Drawing.Point(232, 72)
        txtEsp.MaxLength = 0
        txtEsp.Name = "txtEsp"
        txtEsp.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtEsp.Size = New System.Drawing.Size(41, 22)
        txtEsp.TabIndex = 61
        Label119.BackColor = System.Drawing.SystemColors.ActiveCaption
        Label119.Cursor = System.Windows.Forms.Cursors.Default
        Label119.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Label119.Location = New System.Drawing.Point(0, 0)
        Label119.Name = "Label119"
        Label119.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label119.Size = New System.Drawing.Size(681, 14)
        Label119.TabIndex = 248
        Label119.Text = "Cálculos Adicionais de Para-Raios - Informações Complementares"
        LBLInfo.BackColor = System.Drawing.Color.Transparent
        LBLInfo.Cursor = System.Windows.Forms.Cursors.Default
        LBLInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        LBLInfo.Location = New System.Drawing.Point(248, 192)
        LBLInfo.Name = "LBLInfo"
        LBLInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        LBLInfo.Size = New System.Drawing.Size(409, 17)
        LBLInfo.TabIndex = 247
        LBLInfo.TextAlign = System.Drawing.ContentAlignment.TopRight
        _Label11_24.BackColor = System.Drawing.Color.Transparent
        _Label11_24.Cursor = System.Windows.Forms.Cursors.Default
        _Label11_24.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label11_24.ForeColor = System.Drawing.SystemColors.ControlText
        _Label11_24.Location = New System.Drawing.Point(355, 96)
        _Label11_24.Name = "_Label11_24"
        _Label11_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label11_24.Size = New System.Drawing.Size(220, 17)
        _Label11_24.TabIndex = 246
        _Label11_24.Text = "Captor e aneis intermediarios :"
        _Label11_23.BackColor = System.Drawing.Color.Transparent
        _Label11_23.Cursor = System.Windows.Forms.Cursors.Default
        _Label11_23.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label11_23.ForeColor = System.Drawing.SystemColors.ControlText
        _Label11_23.Location = New System.Drawing.Point(632, 98)
        _Label11_23.Name = "_Label11_23"
        _Label11_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label11_23.Size = New System.Drawing.Size(25, 17)
        _Label11_23.TabIndex = 245
        _Label11_23.Text = "mm²"
        _Label11_22.BackColor = System.Drawing.Color.Transparent
        _Label11_22.Cursor = System.Windows.Forms.Cursors.Default
        _Label11_22.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label11_22.ForeColor = System.Drawing.SystemColors.ControlText
        _Label11_22.Location = New System.Drawing.Point(48, 98)
        _Label11_22.Name = "_Label11_22"
        _Label11_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label11_22.Size = New System.Drawing.Size(169, 17)
        _Label11_22.TabIndex = 244
        _Label11_22.Text = "Cabo de descida :"
        _Label11_21.BackColor = System.Drawing.Color.Transparent
        _Label11_21.Cursor = System.Windows.Forms.Cursors.Default
        _Label11_21.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label11_21.ForeColor = System.Drawing.SystemColors.ControlText
        _Label11_21.Location = New System.Drawing.Point(280, 96)
        _Label11_21.Name = "_Label11_21"
        _Label11_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label11_21.Size = New System.Drawing.Size(83, 17)
        _Label11_21.TabIndex = 243
        _Label11_21.Text = "mm²"
        _Label11_20.BackColor = System.Drawing.Color.Transparent
        _Label11_20.Cursor = System.Windows.Forms.Cursors.Default
        _Label11_20.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label11_20.ForeColor = System.Drawing.SystemColors.ControlText
        _Label11_20.Location = New System.Drawing.Point(280, 120)
        _Label11_20.Name = "_Label11_20"
        _Label11_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label11_20.Size = New System.Drawing.Size(91, 17)
        _Label11_20.TabIndex = 241
        _Label11_20.Text = "mm²"
        _Label11_17.BackColor = System.Drawing.Color.Transparent
        _Label11_17.Cursor = System.Windows.Forms.Cursors.Default
        _Label11_17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label11_17.ForeColor = System.Drawing.SystemColors.ControlText
        _Label11_17.Location = New System.Drawing.Point(48, 120)
        _Label11_17.Name = "_Label11_17"
        _Label11_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label11_17.Size = New System.Drawing.Size(169, 17)
        _Label11_17.TabIndex = 240
        _Label11_17.Text = "Eletrodo de aterramento :"
        Label117.BackColor = System.Drawing.Color.Transparent
        Label117.Cursor = System.Windows.Forms.Cursors.Default
        Label117.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label117.ForeColor = System.Drawing.SystemColors.ControlText
        Label117.Location = New System.Drawing.Point(48, 217)
        Label117.Name = "Label117"
        Label117.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label117.Size = New System.Drawing.Size(349, 17)
        Label117.TabIndex = 239
        Label117.Text = "Espaçamento vertical máximo de 20 m"
        Label116.BackColor = System.Drawing.Color.Transparent
        Label116.Cursor = System.Windows.Forms.Cursors.Default
        Label116.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label116.ForeColor = System.Drawing.SystemColors.ControlText
        Label116.Location = New System.Drawing.Point(48, 51)
        Label116.Name = "Label116"
        Label116.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label116.Size = New System.Drawing.Size(191, 17)
        Label116.TabIndex = 238
        Label116.Text = "Selecione o material :"
        _Label11_16.BackColor = System.Drawing.Color.Transparent
        _Label11_16.Cursor = System.Windows.Forms.Cursors.Default
        _Label11_16.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label11_16.ForeColor = System.Drawing.SystemColors.ControlText
        _Label11_16.Location = New System.Drawing.Point(328, 19)
        _Label11_16.Name = "_Label11_16"
        _Label11_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label11_16.Size = New System.Drawing.Size(25, 17)
        _Label11_16.TabIndex = 237
        _Label11_16.Text = "NC ="
        _Label11_16.Visible = False
        _Label11_15.BackColor = System.Drawing.Color.Transparent
        _Label11_15.Cursor = System.Windows.Forms.Cursors.Default
        _Label11_15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label11_15.ForeColor = System.Drawing.SystemColors.ControlText
        _Label11_15.Location = New System.Drawing.Point(232, 19)
        _Label11_15.Name = "_Label11_15"
        _Label11_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label11_15.Size = New System.Drawing.Size(25, 17)
        _Label11_15.TabIndex = 236
        _Label11_15.Text = "NL ="
        _Label11_15.Visible = False
        _Label11_14.BackColor = System.Drawing.Color.Transparent
        _Label11_14.Cursor = System.Windows.Forms.Cursors.Default
        _Label11_14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label11_14.ForeColor = System.Drawing.SystemColors.ControlText
        _Label11_14.Location = New System.Drawing.Point(48, 74)
        _Label11_14.Name = "_Label11_14"
        _Label11_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label11_14.Size = New System.Drawing.Size(185, 17)
        _Label11_14.TabIndex = 235
        _Label11_14.Text = "Espaçamento entre as descidas :"
        _Label11_13.BackColor = System.Drawing.Color.Transparent
        _Label11_13.Cursor = System.Windows.Forms.Cursors.Default
        _Label11_13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label11_13.ForeColor = System.Drawing.SystemColors.ControlText
        _Label11_13.Location = New System.Drawing.Point(40, 193)
        _Label11_13.Name = "_Label11_13"
        _Label11_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label11_13.Size = New System.Drawing.Size(169, 17)
        _Label11_13.TabIndex = 234
        _Label11_13.Text = "CONDUTORES HORIZONTAIS"
        Image11.Cursor = System.Windows.Forms.Cursors.Default
        Image11.Image = CType(resources.GetObject("Image11.Image"), System.Drawing.Image)
        Image11.Location = New System.Drawing.Point(8, 193)
        Image11.Name = "Image11"
        Image11.Size = New System.Drawing.Size(18, 19)
        Image11.TabIndex = 251
        Image11.TabStop = False
        Image10.Cursor = System.Windows.Forms.Cursors.Default
        Image10.Image = CType(resources.GetObject("Image10.Image"), System.Drawing.Image)
        Image10.Location = New System.Drawing.Point(8, 21)
        Image10.Name = "Image10"
        Image10.Size = New System.Drawing.Size(18, 19)
        Image10.TabIndex = 252
        Image10.TabStop = False
        _Label11_12.BackColor = System.Drawing.Color.Transparent
        _Label11_12.Cursor = System.Windows.Forms.Cursors.Default
        _Label11_12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label11_12.ForeColor = System.Drawing.SystemColors.ControlText
        _Label11_12.Location = New System.Drawing.Point(40, 21)
        _Label11_12.Name = "_Label11_12"
        _Label11_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label11_12.Size = New System.Drawing.Size(65, 17)
        _Label11_12.TabIndex = 233
        _Label11_12.Text = "DESCIDAS"
        Label115.BackColor = System.Drawing.Color.Transparent
        Label115.Cursor = System.Windows.Forms.Cursors.Default
        Label115.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label115.ForeColor = System.Drawing.SystemColors.ControlText
        Label115.Location = New System.Drawing.Point(280, 72)
        Label115.Name = "Label115"
        Label115.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label115.Size = New System.Drawing.Size(49, 17)
        Label115.TabIndex = 232
        Label115.Text = "(m)"
        _Label11_3.BackColor = System.Drawing.Color.Transparent
        _Label11_3.Cursor = System.Windows.Forms.Cursors.Default
        _Label11_3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _Label11_3.ForeColor = System.Drawing.SystemColors.ControlText
        _Label11_3.Location = New System.Drawing.Point(355, 72)
        _Label11_3.Name = "_Label11_3"
        _Label11_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label11_3.Size = New System.Drawing.Size(284, 17)
        _Label11_3.TabIndex = 231
        _Label11_3.Text = "Quantidade mínima de descidas :"
        Timer1.Interval = 200
        Frame5.BackColor = System.Drawing.SystemColors.Control
        Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Frame5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Frame5.Location = New System.Drawing.Point(8, 500)
        Frame5.Name = "Frame5"
        Frame5.Padding = New System.Windows.Forms.Padding(0)
        Frame5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame5.Size = New System.Drawing.Size(187, 110)
        Frame5.TabIndex = 38
        Frame5.TabStop = False
        Frame5.Text = "Cálculos complementares..."
        PicPredioCom.BackColor = System.Drawing.SystemColors.Control
        PicPredioCom.Controls.Add(Frame7)
        PicPredioCom.Controls.Add(Frame6)
        PicPredioCom.Cursor = System.Windows.Forms.Cursors.Default
        PicPredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        PicPredioCom.Location = New System.Drawing.Point(8, 182)
        PicPredioCom.Name = "PicPredioCom"
        PicPredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        PicPredioCom.Size = New System.Drawing.Size(836, 211)
        PicPredioCom.TabIndex = 108
        PicPredioCom.TabStop = True
        PicPredioCom.Visible = False
        Frame7.BackColor = System.Drawing.SystemColors.Control
        Frame7.Controls.Add(Picture7)
        Frame7.Controls.Add(CommandButton10)
        Frame7.Controls.Add(CommandButton14)
        Frame7.Controls.Add(txtCap2_PredioCom)
        Frame7.Controls.Add(txtCap1_PredioCom)
        Frame7.Controls.Add(txtAng_PredioCom)
        Frame7.Controls.Add(Text9)
        Frame7.Controls.Add(Text8)
        Frame7.Controls.Add(Label72)
        Frame7.Controls.Add(Label65)
        Frame7.Controls.Add(Label71)
        Frame7.Controls.Add(Label66)
        Frame7.Controls.Add(_Label11_6)
        Frame7.Controls.Add(Label63)
        Frame7.Controls.Add(Label62)
        Frame7.Controls.Add(Label61)
        Frame7.Controls.Add(Image7)
        Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Frame7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Frame7.Location = New System.Drawing.Point(4, 106)
        Frame7.Name = "Frame7"
        Frame7.Padding = New System.Windows.Forms.Padding(0)
        Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame7.Size = New System.Drawing.Size(826, 100)
        Frame7.TabIndex = 56
        Frame7.TabStop = False
        Frame7.Text = "       MÉTODO FRANKLIN"
        Picture7.BackColor = System.Drawing.Color.PowderBlue
        Picture7.Controls.Add(txtNroCaptor_Frank_PredioComFora)
        Picture7.Controls.Add(txtC2_PredioCom)
        Picture7.Controls.Add(txtC1_PredioCom)
        Picture7.Controls.Add(txtNroCaptor_Frank_PredioCom)
        Picture7.Controls.Add(Label112)
        Picture7.Controls.Add(Label74)
        Picture7.Controls.Add(Label73)
        Picture7.Controls.Add(Label60)
        Picture7.Controls.Add(Label59)
        Picture7.Controls.Add(Label58)
        Picture7.Controls.Add(Label57)
        Picture7.Cursor = System.Windows.Forms.Cursors.Default
        Picture7.ForeColor = System.Drawing.SystemColors.WindowText
        Picture7.Location = New System.Drawing.Point(221, 18)
        Picture7.Name = "Picture7"
        Picture7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Picture7.Size = New System.Drawing.Size(509, 76)
        Picture7.TabIndex = 60
        Picture7.TabStop = True
        txtNroCaptor_Frank_PredioComFora.AcceptsReturn = True
        txtNroCaptor_Frank_PredioComFora.BackColor = System.Drawing.SystemColors.Window
        txtNroCaptor_Frank_PredioComFora.Cursor = System.Windows.Forms.Cursors.IBeam
        txtNroCaptor_Frank_PredioComFora.ForeColor = System.Drawing.SystemColors.WindowText
        txtNroCaptor_Frank_PredioComFora.Location = New System.Drawing.Point(459, 47)
        txtNroCaptor_Frank_PredioComFora.MaxLength = 0
        txtNroCaptor_Frank_PredioComFora.Name = "txtNroCaptor_Frank_PredioComFora"
        txtNroCaptor_Frank_PredioComFora.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtNroCaptor_Frank_PredioComFora.Size = New System.Drawing.Size(35, 20)
        txtNroCaptor_Frank_PredioComFora.TabIndex = 64
        txtC2_PredioCom.AcceptsReturn = True
        txtC2_PredioCom.BackColor = System.Drawing.SystemColors.Window
        txtC2_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        txtC2_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        txtC2_PredioCom.Location = New System.Drawing.Point(176, 47)
        txtC2_PredioCom.MaxLength = 0
        txtC2_PredioCom.Name = "txtC2_PredioCom"
        txtC2_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtC2_PredioCom.Size = New System.Drawing.Size(31, 20)
        txtC2_PredioCom.TabIndex = 62
        txtC1_PredioCom.AcceptsReturn = True
        txtC1_PredioCom.BackColor = System.Drawing.SystemColors.Window
        txtC1_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        txtC1_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        txtC1_PredioCom.Location = New System.Drawing.Point(176, 23)
        txtC1_PredioCom.MaxLength = 0
        txtC1_PredioCom.Name = "txtC1_PredioCom"
        txtC1_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtC1_PredioCom.Size = New System.Drawing.Size(31, 20)
        txtC1_PredioCom.TabIndex = 61
        txtNroCaptor_Frank_PredioCom.AcceptsReturn = True
        txtNroCaptor_Frank_PredioCom.BackColor = System.Drawing.SystemColors.Window
        txtNroCaptor_Frank_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        txtNroCaptor_Frank_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        txtNroCaptor_Frank_PredioCom.Location = New System.Drawing.Point(459, 23)
        txtNroCaptor_Frank_PredioCom.MaxLength = 0
        txtNroCaptor_Frank_PredioCom.Name = "txtNroCaptor_Frank_PredioCom"
        txtNroCaptor_Frank_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtNroCaptor_Frank_PredioCom.Size = New System.Drawing.Size(35, 20)
        txtNroCaptor_Frank_PredioCom.TabIndex = 63
        Label112.BackColor = System.Drawing.Color.Transparent
        Label112.Cursor = System.Windows.Forms.Cursors.Default
        Label112.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Label112.ForeColor = System.Drawing.SystemColors.ControlText
        Label112.Location = New System.Drawing.Point(244, 47)
        Label112.Name = "Label112"
        Label112.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label112.Size = New System.Drawing.Size(222, 18)
        Label112.TabIndex = 193
        Label112.Text = "Quantidade de captores fora da caixa:"
        Label74.BackColor = System.Drawing.Color.Transparent
        Label74.Cursor = System.Windows.Forms.Cursors.Default
        Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Label74.ForeColor = System.Drawing.SystemColors.ControlText
        Label74.Location = New System.Drawing.Point(9, 47)
        Label74.Name = "Label74"
        Label74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label74.Size = New System.Drawing.Size(168, 17)
        Label74.TabIndex = 143
        Label74.Text = "Raio proteção fora da caixa:"
        Label73.BackColor = System.Drawing.Color.Transparent
        Label73.Cursor = System.Windows.Forms.Cursors.Default
        Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Label73.Location = New System.Drawing.Point(211, 47)
        Label73.Name = "Label73"
        Label73.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label73.Size = New System.Drawing.Size(22, 17)
        Label73.TabIndex = 142
        Label73.Text = "(m)"
        Label60.BackColor = System.Drawing.Color.Transparent
        Label60.Cursor = System.Windows.Forms.Cursors.Default
        Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Label60.Location = New System.Drawing.Point(211, 23)
        Label60.Name = "Label60"
        Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label60.Size = New System.Drawing.Size(22, 17)
        Label60.TabIndex = 133
        Label60.Text = "(m)"
        Label59.BackColor = System.Drawing.Color.Transparent
        Label59.Cursor = System.Windows.Forms.Cursors.Default
        Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Label59.Location = New System.Drawing.Point(9, 25)
        Label59.Name = "Label59"
        Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label59.Size = New System.Drawing.Size(169, 18)
        Label59.TabIndex = 132
        Label59.Text = "Raio proteção Caixa :"
        Label58.BackColor = System.Drawing.Color.Transparent
        Label58.Cursor = System.Windows.Forms.Cursors.Default
        Label58.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Label58.Location = New System.Drawing.Point(4, 4)
        Label58.Name = "Label58"
        Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label58.Size = New System.Drawing.Size(265, 17)
        Label58.TabIndex = 131
        Label58.Text = "Resultados :"
        Label57.BackColor = System.Drawing.Color.Transparent
        Label57.Cursor = System.Windows.Forms.Cursors.Default
        Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Label57.ForeColor = System.Drawing.SystemColors.ControlText
        Label57.Location = New System.Drawing.Point(244, 23)
        Label57.Name = "Label57"
        Label57.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label57.Size = New System.Drawing.Size(199, 17)
        Label57.TabIndex = 130
        Label57.Text = "Quantidade de captores na caixa:"
        CommandButton10.BackColor = System.Drawing.Color.Wheat
        CommandButton10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        CommandButton10.ForeColor = System.Drawing.Color.Black
        CommandButton10.Location = New System.Drawing.Point(737, 48)
        CommandButton10.Name = "CommandButton10"
        CommandButton10.Size = New System.Drawing.Size(80, 46)
        CommandButton10.TabIndex = 265
        CommandButton10.Text = "Desenhar captores"
        CommandButton10.UseVisualStyleBackColor = False
        CommandButton14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        CommandButton14.ForeColor = System.Drawing.Color.Black
        CommandButton14.Location = New System.Drawing.Point(737, 18)
        CommandButton14.Name = "CommandButton14"
        CommandButton14.Size = New System.Drawing.Size(80, 25)
        CommandButton14.TabIndex = 264
        CommandButton14.Text = "Modelo"
        CommandButton14.UseVisualStyleBackColor = True
        txtCap2_PredioCom.AcceptsReturn = True
        txtCap2_PredioCom.BackColor = System.Drawing.SystemColors.Window
        txtCap2_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        txtCap2_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        txtCap2_PredioCom.Location = New System.Drawing.Point(138, 48)
        txtCap2_PredioCom.MaxLength = 0
        txtCap2_PredioCom.Name = "txtCap2_PredioCom"
        txtCap2_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtCap2_PredioCom.Size = New System.Drawing.Size(30, 20)
        txtCap2_PredioCom.TabIndex = 58
        txtCap2_PredioCom.Text = "1"
        txtCap1_PredioCom.AcceptsReturn = True
        txtCap1_PredioCom.BackColor = System.Drawing.SystemColors.Window
        txtCap1_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        txtCap1_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        txtCap1_PredioCom.Location = New System.Drawing.Point(138, 24)
        txtCap1_PredioCom.MaxLength = 0
        txtCap1_PredioCom.Name = "txtCap1_PredioCom"
        txtCap1_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtCap1_PredioCom.Size = New System.Drawing.Size(30, 20)
        txtCap1_PredioCom.TabIndex = 57
        txtCap1_PredioCom.Text = "1"
        txtAng_PredioCom.AcceptsReturn = True
        txtAng_PredioCom.BackColor = System.Drawing.SystemColors.Window
        txtAng_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        txtAng_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        txtAng_PredioCom.Location = New System.Drawing.Point(138, 72)
        txtAng_PredioCom.MaxLength = 0
        txtAng_PredioCom.Name = "txtAng_PredioCom"
        txtAng_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        txtAng_PredioCom.Size = New System.Drawing.Size(30, 20)
        txtAng_PredioCom.TabIndex = 59
        Text9.AcceptsReturn = True
        Text9.BackColor = System.Drawing.SystemColors.Window
        Text9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Text9.Cursor = System.Windows.Forms.Cursors.IBeam
        Text9.ForeColor = System.Drawing.SystemColors.WindowText
        Text9.Location = New System.Drawing.Point(696, 115)
        Text9.MaxLength = 0
        Text9.Name = "Text9"
        Text9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text9.Size = New System.Drawing.Size(81, 20)
        Text9.TabIndex = 128
        Text8.AcceptsReturn = True
        Text8.BackColor = System.Drawing.SystemColors.Window
        Text8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Text8.Cursor = System.Windows.Forms.Cursors.IBeam
        Text8.ForeColor = System.Drawing.SystemColors.WindowText
        Text8.Location = New System.Drawing.Point(696, 139)
        Text8.MaxLength = 0
        Text8.Name = "Text8"
        Text8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Text8.Size = New System.Drawing.Size(81, 20)
        Text8.TabIndex = 127
        Label72.BackColor = System.Drawing.SystemColors.Control
        Label72.Cursor = System.Windows.Forms.Cursors.Default
        Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Label72.Location = New System.Drawing.Point(4, 48)
        Label72.Name = "Label72"
        Label72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label72.Size = New System.Drawing.Size(150, 17)
        Label72.TabIndex = 141
        Label72.Text = "Altura Captor fora Caixa :"
        Label65.BackColor = System.Drawing.SystemColors.Control
        Label65.Cursor = System.Windows.Forms.Cursors.Default
        Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Label65.ForeColor = System.Drawing.SystemColors.ControlText
        Label65.Location = New System.Drawing.Point(166, 48)
        Label65.Name = "Label65"
        Label65.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label65.Size = New System.Drawing.Size(22, 17)
        Label65.TabIndex = 140
        Label65.Text = "(m)"
        Label71.BackColor = System.Drawing.SystemColors.Control
        Label71.Cursor = System.Windows.Forms.Cursors.Default
        Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Label71.Location = New System.Drawing.Point(166, 24)
        Label71.Name = "Label71"
        Label71.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label71.Size = New System.Drawing.Size(22, 17)
        Label71.TabIndex = 139
        Label71.Text = "(m)"
        Label66.BackColor = System.Drawing.SystemColors.Control
        Label66.Cursor = System.Windows.Forms.Cursors.Default
        Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Label66.ForeColor = System.Drawing.SystemColors.ControlText
        Label66.Location = New System.Drawing.Point(4, 24)
        Label66.Name = "Label66"
        Label66.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label66.Size = New System.Drawing.Size(132, 17)
        Label66.TabIndex = 138
        Label66.Text = "Altura Captor Caixa :"
        _Label11_6.BackColor = System.Drawing.SystemColors.Control
        _Label11_6.Cursor = System.Windows.Forms.Cursors.Default
        _Label11_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        _Label11_6.ForeColor = System.Drawing.SystemColors.ControlText
        _Label11_6.Location = New System.Drawing.Point(4, 72)
        _Label11_6.Name = "_Label11_6"
        _Label11_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        _Label11_6.Size = New System.Drawing.Size(126, 17)
        _Label11_6.TabIndex = 137
        _Label11_6.Text = "Ângulo de proteção :"
        Label63.BackColor = System.Drawing.SystemColors.Control
        Label63.Cursor = System.Windows.Forms.Cursors.Default
        Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Label63.Location = New System.Drawing.Point(168, 72)
        Label63.Name = "Label63"
        Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label63.Size = New System.Drawing.Size(9, 17)
        Label63.TabIndex = 136
        Label63.Text = "°"
        Label62.BackColor = System.Drawing.Color.Transparent
        Label62.Cursor = System.Windows.Forms.Cursors.Default
        Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Label62.Location = New System.Drawing.Point(648, 115)
        Label62.Name = "Label62"
        Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label62.Size = New System.Drawing.Size(97, 17)
        Label62.TabIndex = 135
        Label62.Text = "Captor 2 :"
        Label61.BackColor = System.Drawing.Color.Transparent
        Label61.Cursor = System.Windows.Forms.Cursors.Default
        Label61.ForeColor = System.Drawing.SystemColors.ControlText
        Label61.Location = New System.Drawing.Point(648, 139)
        Label61.Name = "Label61"
        Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label61.Size = New System.Drawing.Size(97, 17)
        Label61.TabIndex = 134
        Label61.Text = "Captor 3 :"
        Image7.Cursor = System.Windows.Forms.Cursors.Default
        Image7.Image = CType(resources.GetObject("Image7.Image"), System.Drawing.Image)
        Image7.Location = New System.Drawing.Point(8, 0)
        Image7.Name = "Image7"
        Image7.Size = New System.Drawing.Size(18, 19)
        Image7.TabIndex = 256
        Image7.TabStop = False
        Frame6.BackColor = System.Drawing.SystemColors.Control
        Frame6.Controls.Add(CommandButton11)
        Frame6.Controls.Add(CommandButton12)
        Frame6.Controls.Add(txtAlt2_Eletro_PredioCom)
        Frame6.Controls.Add(txtAlt_Eletro_PredioCom)
        Frame6.Controls.Add(Picture6)
        Frame6.Controls.Add(txtRaioE_PredioCom)
        Frame6.Controls.Add(txtDistC_PredioCom)
        Frame6.Controls.Add(Label51)
        Frame6.Controls.Add(Image9)
        Frame6.Controls.Add(Label75)
        Frame6.Controls.Add(Label53)
        Frame6.Controls.Add(Label56)
        Frame6.Controls.Add(Label54)
        Frame6.Controls.Add(_Label11_2)
        Frame6.Controls.Add(Label52)
        Frame6.Controls.Add(_Label11_1)
        Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Frame6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Frame6.Location = New System.Drawing.Point(4, 4)
        Frame6.Name = "Frame6"
        Frame6.Padding = New System.Windows.Forms.Padding(0)
        Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Frame6.Size = New System.Drawing.Size(826, 101)
        Frame6.TabIndex = 109
        Frame6.TabStop = False
        Frame6.Text = "       MÉTODO ELETROGEOMÉTRICO"
        CommandButton11.BackColor = System.Drawing.Color.Wheat
        CommandButton11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        CommandButton11.ForeColor = System.Drawing.Color.Black
        CommandButton11.Location = New System.Drawing.Point(736, 48)
        CommandButton11.Name = "CommandButton11"
        CommandButton11.Size = New System.Drawing.Size(80, 46)
        CommandButton11.TabIndex = 55
        CommandButton11.Text = "Desenhar captores"
        CommandButton11.UseVisualStyleBackColor = False
        CommandButton12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        CommandButton12.ForeColor = System.Drawing.Color.Black
        CommandButton12.Location = New System.Drawing.Point(736, 18)
        CommandButton12.Name = "CommandButton12"
        CommandButton12.Size = New System.Drawing.Size(80, 25)
        CommandButton12.TabIndex = 54
        CommandButton12.Text = "Modelo"
        CommandButton12.UseVisualStyleBackColor = True
        txtAlt2_Eletro_PredioCom.AcceptsReturn = True
        txtAlt2_Eletro_PredioCom.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlt2_Eletro_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlt2_Eletro_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlt2_Eletro_PredioCom.Location = New System.Drawing.Point(142, 48)
        Me.txtAlt2_Eletro_PredioCom.MaxLength = 0
        Me.txtAlt2_Eletro_PredioCom.Name = "txtAlt2_Eletro_PredioCom"
        Me.txtAlt2_Eletro_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlt2_Eletro_PredioCom.Size = New System.Drawing.Size(41, 20)
        Me.txtAlt2_Eletro_PredioCom.TabIndex = 47
        Me.txtAlt2_Eletro_PredioCom.Text = "1"
        Me.txtAlt_Eletro_PredioCom.AcceptsReturn = True
        Me.txtAlt_Eletro_PredioCom.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlt_Eletro_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlt_Eletro_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlt_Eletro_PredioCom.Location = New System.Drawing.Point(142, 24)
        Me.txtAlt_Eletro_PredioCom.MaxLength = 0
        Me.txtAlt_Eletro_PredioCom.Name = "txtAlt_Eletro_PredioCom"
        Me.txtAlt_Eletro_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlt_Eletro_PredioCom.Size = New System.Drawing.Size(41, 20)
        Me.txtAlt_Eletro_PredioCom.TabIndex = 46
        Me.txtAlt_Eletro_PredioCom.Text = "1"
        Me.Picture6.BackColor = System.Drawing.Color.PowderBlue
        Me.Picture6.Controls.Add(Me.txtNroCaptor_Eletro_PredioComFora)
        Me.Picture6.Controls.Add(Me.txtR2_PredioCom)
        Me.Picture6.Controls.Add(Me.txtNroCaptor_Eletro_PredioCom)
        Me.Picture6.Controls.Add(Me.txtR1_PredioCom)
        Me.Picture6.Controls.Add(Me.Text4)
        Me.Picture6.Controls.Add(Me.Text3)
        Me.Picture6.Controls.Add(Me.Label113)
        Me.Picture6.Controls.Add(Me.Label104)
        Me.Picture6.Controls.Add(Me.Label103)
        Me.Picture6.Controls.Add(Me.Label50)
        Me.Picture6.Controls.Add(Me.Label49)
        Me.Picture6.Controls.Add(Me.Label48)
        Me.Picture6.Controls.Add(Me.Label47)
        Me.Picture6.Controls.Add(Me.Label46)
        Me.Picture6.Controls.Add(Me.Label45)
        Me.Picture6.Controls.Add(Me.Label44)
        Me.Picture6.Controls.Add(Me.Label43)
        Me.Picture6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture6.Location = New System.Drawing.Point(220, 18)
        Me.Picture6.Name = "Picture6"
        Me.Picture6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture6.Size = New System.Drawing.Size(510, 76)
        Me.Picture6.TabIndex = 49
        Me.Picture6.TabStop = True
        Me.txtNroCaptor_Eletro_PredioComFora.AcceptsReturn = True
        Me.txtNroCaptor_Eletro_PredioComFora.BackColor = System.Drawing.SystemColors.Window
        Me.txtNroCaptor_Eletro_PredioComFora.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNroCaptor_Eletro_PredioComFora.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNroCaptor_Eletro_PredioComFora.Location = New System.Drawing.Point(460, 49)
        Me.txtNroCaptor_Eletro_PredioComFora.MaxLength = 0
        Me.txtNroCaptor_Eletro_PredioComFora.Name = "txtNroCaptor_Eletro_PredioComFora"
        Me.txtNroCaptor_Eletro_PredioComFora.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNroCaptor_Eletro_PredioComFora.Size = New System.Drawing.Size(34, 20)
        Me.txtNroCaptor_Eletro_PredioComFora.TabIndex = 53
        Me.txtR2_PredioCom.AcceptsReturn = True
        Me.txtR2_PredioCom.BackColor = System.Drawing.SystemColors.Window
        Me.txtR2_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtR2_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtR2_PredioCom.Location = New System.Drawing.Point(176, 49)
        Me.txtR2_PredioCom.MaxLength = 0
        Me.txtR2_PredioCom.Name = "txtR2_PredioCom"
        Me.txtR2_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtR2_PredioCom.Size = New System.Drawing.Size(34, 20)
        Me.txtR2_PredioCom.TabIndex = 51
        Me.txtNroCaptor_Eletro_PredioCom.AcceptsReturn = True
        Me.txtNroCaptor_Eletro_PredioCom.BackColor = System.Drawing.SystemColors.Window
        Me.txtNroCaptor_Eletro_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNroCaptor_Eletro_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNroCaptor_Eletro_PredioCom.Location = New System.Drawing.Point(460, 25)
        Me.txtNroCaptor_Eletro_PredioCom.MaxLength = 0
        Me.txtNroCaptor_Eletro_PredioCom.Name = "txtNroCaptor_Eletro_PredioCom"
        Me.txtNroCaptor_Eletro_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNroCaptor_Eletro_PredioCom.Size = New System.Drawing.Size(34, 20)
        Me.txtNroCaptor_Eletro_PredioCom.TabIndex = 52
        Me.txtR1_PredioCom.AcceptsReturn = True
        Me.txtR1_PredioCom.BackColor = System.Drawing.SystemColors.Window
        Me.txtR1_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtR1_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtR1_PredioCom.Location = New System.Drawing.Point(176, 25)
        Me.txtR1_PredioCom.MaxLength = 0
        Me.txtR1_PredioCom.Name = "txtR1_PredioCom"
        Me.txtR1_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtR1_PredioCom.Size = New System.Drawing.Size(34, 20)
        Me.txtR1_PredioCom.TabIndex = 50
        Me.Text4.AcceptsReturn = True
        Me.Text4.BackColor = System.Drawing.SystemColors.Window
        Me.Text4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text4.Location = New System.Drawing.Point(56, 120)
        Me.Text4.MaxLength = 0
        Me.Text4.Name = "Text4"
        Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text4.Size = New System.Drawing.Size(73, 20)
        Me.Text4.TabIndex = 112
        Me.Text4.Visible = False
        Me.Text3.AcceptsReturn = True
        Me.Text3.BackColor = System.Drawing.SystemColors.Window
        Me.Text3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text3.Location = New System.Drawing.Point(56, 128)
        Me.Text3.MaxLength = 0
        Me.Text3.Name = "Text3"
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(73, 20)
        Me.Text3.TabIndex = 111
        Me.Text3.Visible = False
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        Me.Label113.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label113.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label113.Location = New System.Drawing.Point(245, 49)
        Me.Label113.Name = "Label113"
        Me.Label113.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label113.Size = New System.Drawing.Size(223, 18)
        Me.Label113.TabIndex = 195
        Me.Label113.Text = "Quantidade de captores fora da caixa:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label104.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label104.Location = New System.Drawing.Point(214, 49)
        Me.Label104.Name = "Label104"
        Me.Label104.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label104.Size = New System.Drawing.Size(23, 17)
        Me.Label104.TabIndex = 175
        Me.Label104.Text = "(m)"
        Me.Label103.BackColor = System.Drawing.Color.Transparent
        Me.Label103.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label103.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label103.Location = New System.Drawing.Point(7, 49)
        Me.Label103.Name = "Label103"
        Me.Label103.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label103.Size = New System.Drawing.Size(178, 17)
        Me.Label103.TabIndex = 174
        Me.Label103.Text = "Raio proteção fora da caixa:"
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label50.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label50.Location = New System.Drawing.Point(245, 25)
        Me.Label50.Name = "Label50"
        Me.Label50.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label50.Size = New System.Drawing.Size(207, 17)
        Me.Label50.TabIndex = 120
        Me.Label50.Text = "Quantidade de captores na caixa:"
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(7, 27)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(161, 17)
        Me.Label49.TabIndex = 119
        Me.Label49.Text = "Raio proteção na caixa:"
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label48.Location = New System.Drawing.Point(4, 4)
        Me.Label48.Name = "Label48"
        Me.Label48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label48.Size = New System.Drawing.Size(265, 17)
        Me.Label48.TabIndex = 118
        Me.Label48.Text = "Resultados :"
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(214, 25)
        Me.Label47.Name = "Label47"
        Me.Label47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label47.Size = New System.Drawing.Size(23, 17)
        Me.Label47.TabIndex = 117
        Me.Label47.Text = "(m)"
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(16, 120)
        Me.Label46.Name = "Label46"
        Me.Label46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label46.Size = New System.Drawing.Size(33, 17)
        Me.Label46.TabIndex = 116
        Me.Label46.Text = "R2 ="
        Me.Label46.Visible = False
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Location = New System.Drawing.Point(136, 120)
        Me.Label45.Name = "Label45"
        Me.Label45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label45.Size = New System.Drawing.Size(17, 17)
        Me.Label45.TabIndex = 115
        Me.Label45.Text = "(m)"
        Me.Label45.Visible = False
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(16, 128)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(33, 17)
        Me.Label44.TabIndex = 114
        Me.Label44.Text = "R3 ="
        Me.Label44.Visible = False
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(136, 128)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(17, 17)
        Me.Label43.TabIndex = 113
        Me.Label43.Text = "(m)"
        Me.Label43.Visible = False
        Me.txtRaioE_PredioCom.AcceptsReturn = True
        Me.txtRaioE_PredioCom.BackColor = System.Drawing.SystemColors.Window
        Me.txtRaioE_PredioCom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRaioE_PredioCom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRaioE_PredioCom.Location = New System.Drawing.Point(142, 72)
        Me.txtRaioE_PredioCom.MaxLength = 0
        Me.txtRaioE_PredioCom.Name = "txtRaioE_PredioCom"
        Me.txtRaioE_PredioCom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRaioE_PredioCom.Size = New System.Drawing.Size(41, 20)
        Me.txtRaioE_PredioCom.TabIndex = 48
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.SystemColors.Control
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Location = New System.Drawing.Point(185, 72)
        Me.Label51.Name = "Label51"
        Me.Label51.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label51.Size = New System.Drawing.Size(21, 13)
        Me.Label51.TabIndex = 252
        Me.Label51.Text = "(m)"
        Me.Image9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image9.Image = CType(resources.GetObject("Image9.Image"), System.Drawing.Image)
        Me.Image9.Location = New System.Drawing.Point(8, 0)
        Me.Image9.Name = "Image9"
        Me.Image9.Size = New System.Drawing.Size(18, 19)
        Me.Image9.TabIndex = 255
        Me.Image9.TabStop = False
        Me.Label75.BackColor = System.Drawing.SystemColors.Control
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label75.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label75.Location = New System.Drawing.Point(185, 48)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label75.Size = New System.Drawing.Size(23, 17)
        Me.Label75.TabIndex = 177
        Me.Label75.Text = "(m)"
        Me.Label53.BackColor = System.Drawing.SystemColors.Control
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Location = New System.Drawing.Point(8, 48)
        Me.Label53.Name = "Label53"
        Me.Label53.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label53.Size = New System.Drawing.Size(156, 17)
        Me.Label53.TabIndex = 176
        Me.Label53.Text = "Altura Captor fora Caixa :"
        Me.Label56.BackColor = System.Drawing.SystemColors.Control
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(185, 24)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(23, 17)
        Me.Label56.TabIndex = 125
        Me.Label56.Text = "(m)"
        Me.Label54.BackColor = System.Drawing.SystemColors.Control
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Location = New System.Drawing.Point(8, 24)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(124, 17)
        Me.Label54.TabIndex = 124
        Me.Label54.Text = "Altura Captor Caixa :"
        Me._Label11_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me._Label11_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_2.Location = New System.Drawing.Point(8, 72)
        Me._Label11_2.Name = "_Label11_2"
        Me._Label11_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_2.Size = New System.Drawing.Size(132, 17)
        Me._Label11_2.TabIndex = 122
        Me._Label11_2.Text = "Raio da esfera :"
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Location = New System.Drawing.Point(740, 115)
        Me.Label52.Name = "Label52"
        Me.Label52.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label52.Size = New System.Drawing.Size(41, 17)
        Me.Label52.TabIndex = 123
        Me.Label52.Text = "(m)"
        Me.Label52.Visible = False
        Me._Label11_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_1.Location = New System.Drawing.Point(652, 117)
        Me._Label11_1.Name = "_Label11_1"
        Me._Label11_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_1.Size = New System.Drawing.Size(129, 17)
        Me._Label11_1.TabIndex = 121
        Me._Label11_1.Text = "Dist. função da Corrente :"
        Me._Label11_1.Visible = False
        Me.PicGeral.BackColor = System.Drawing.SystemColors.Control
        Me.PicGeral.Controls.Add(Me.Frame3)
        Me.PicGeral.Controls.Add(Me.Frame1)
        Me.PicGeral.Controls.Add(Me.Frame2)
        Me.PicGeral.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicGeral.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicGeral.Location = New System.Drawing.Point(8, 182)
        Me.PicGeral.Name = "PicGeral"
        Me.PicGeral.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicGeral.Size = New System.Drawing.Size(836, 318)
        Me.PicGeral.TabIndex = 72
        Me.PicGeral.TabStop = True
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.CommandButton16)
        Me.Frame3.Controls.Add(Me.CommandButton7)
        Me.Frame3.Controls.Add(Me.Picture3)
        Me.Frame3.Controls.Add(Me.Picture4)
        Me.Frame3.Controls.Add(Me.txtRaioF)
        Me.Frame3.Controls.Add(Me.txtLargura)
        Me.Frame3.Controls.Add(Me._Label11_9)
        Me.Frame3.Controls.Add(Me._Label11_10)
        Me.Frame3.Controls.Add(Me.Label23)
        Me.Frame3.Controls.Add(Me.Label24)
        Me.Frame3.Controls.Add(Me.Image4)
        Me.Frame3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame3.Location = New System.Drawing.Point(4, 212)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(826, 100)
        Me.Frame3.TabIndex = 27
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "       MÉTODO DA GAIOLA DE FARADAY"
        Me.CommandButton16.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton16.ForeColor = System.Drawing.Color.Black
        Me.CommandButton16.Location = New System.Drawing.Point(799, 13)
        Me.CommandButton16.Name = "CommandButton16"
        Me.CommandButton16.Size = New System.Drawing.Size(17, 25)
        Me.CommandButton16.TabIndex = 37
        Me.CommandButton16.Text = "?"
        Me.CommandButton16.UseVisualStyleBackColor = True
        Me.CommandButton7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton7.ForeColor = System.Drawing.Color.Black
        Me.CommandButton7.Location = New System.Drawing.Point(736, 13)
        Me.CommandButton7.Name = "CommandButton7"
        Me.CommandButton7.Size = New System.Drawing.Size(60, 25)
        Me.CommandButton7.TabIndex = 36
        Me.CommandButton7.Text = "Modelo"
        Me.CommandButton7.UseVisualStyleBackColor = True
        Me.Picture3.BackColor = System.Drawing.Color.PowderBlue
        Me.Picture3.Controls.Add(Me.txtLargMalha)
        Me.Picture3.Controls.Add(Me.txtCompMalha)
        Me.Picture3.Controls.Add(Me.Label30)
        Me.Picture3.Controls.Add(Me.Label34)
        Me.Picture3.Controls.Add(Me.Label21)
        Me.Picture3.Controls.Add(Me.Label19)
        Me.Picture3.Controls.Add(Me.Label33)
        Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture3.Location = New System.Drawing.Point(476, 12)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture3.Size = New System.Drawing.Size(254, 82)
        Me.Picture3.TabIndex = 33
        Me.Picture3.TabStop = True
        Me.txtLargMalha.AcceptsReturn = True
        Me.txtLargMalha.BackColor = System.Drawing.SystemColors.Window
        Me.txtLargMalha.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLargMalha.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLargMalha.Location = New System.Drawing.Point(187, 49)
        Me.txtLargMalha.MaxLength = 0
        Me.txtLargMalha.Name = "txtLargMalha"
        Me.txtLargMalha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLargMalha.Size = New System.Drawing.Size(37, 22)
        Me.txtLargMalha.TabIndex = 35
        Me.txtCompMalha.AcceptsReturn = True
        Me.txtCompMalha.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompMalha.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompMalha.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompMalha.Location = New System.Drawing.Point(187, 25)
        Me.txtCompMalha.MaxLength = 0
        Me.txtCompMalha.Name = "txtCompMalha"
        Me.txtCompMalha.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompMalha.Size = New System.Drawing.Size(37, 22)
        Me.txtCompMalha.TabIndex = 34
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(2, 51)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(193, 17)
        Me.Label30.TabIndex = 216
        Me.Label30.Text = "Qtde. de linhas na largura :"
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(227, 49)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(23, 17)
        Me.Label34.TabIndex = 215
        Me.Label34.Text = "(m)"
        Me.Label34.Visible = False
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(1, 3)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(247, 17)
        Me.Label21.TabIndex = 214
        Me.Label21.Text = "2 - Cálculo malha na largura :"
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(2, 27)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(193, 17)
        Me.Label19.TabIndex = 213
        Me.Label19.Text = "Qtde. de linhas no comprimento :"
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(227, 25)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(23, 17)
        Me.Label33.TabIndex = 212
        Me.Label33.Text = "(m)"
        Me.Label33.Visible = False
        Me.Picture4.BackColor = System.Drawing.Color.PowderBlue
        Me.Picture4.Controls.Add(Me.txtLargFaraday)
        Me.Picture4.Controls.Add(Me.txtCompFaraday)
        Me.Picture4.Controls.Add(Me.Label42)
        Me.Picture4.Controls.Add(Me.Label29)
        Me.Picture4.Controls.Add(Me.Label32)
        Me.Picture4.Controls.Add(Me.Label27)
        Me.Picture4.Controls.Add(Me.Label28)
        Me.Picture4.Controls.Add(Me.Label31)
        Me.Picture4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture4.Location = New System.Drawing.Point(210, 12)
        Me.Picture4.Name = "Picture4"
        Me.Picture4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture4.Size = New System.Drawing.Size(261, 82)
        Me.Picture4.TabIndex = 30
        Me.Picture4.TabStop = True
        Me.txtLargFaraday.AcceptsReturn = True
        Me.txtLargFaraday.BackColor = System.Drawing.SystemColors.Window
        Me.txtLargFaraday.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLargFaraday.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLargFaraday.Location = New System.Drawing.Point(193, 49)
        Me.txtLargFaraday.MaxLength = 0
        Me.txtLargFaraday.Name = "txtLargFaraday"
        Me.txtLargFaraday.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLargFaraday.Size = New System.Drawing.Size(37, 22)
        Me.txtLargFaraday.TabIndex = 32
        Me.txtCompFaraday.AcceptsReturn = True
        Me.txtCompFaraday.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompFaraday.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompFaraday.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompFaraday.Location = New System.Drawing.Point(193, 25)
        Me.txtCompFaraday.MaxLength = 0
        Me.txtCompFaraday.Name = "txtCompFaraday"
        Me.txtCompFaraday.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompFaraday.Size = New System.Drawing.Size(37, 22)
        Me.txtCompFaraday.TabIndex = 31
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Location = New System.Drawing.Point(234, 25)
        Me.Label42.Name = "Label42"
        Me.Label42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label42.Size = New System.Drawing.Size(23, 17)
        Me.Label42.TabIndex = 208
        Me.Label42.Text = "(m)"
        Me.Label42.Visible = False
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(3, 49)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(193, 17)
        Me.Label29.TabIndex = 207
        Me.Label29.Text = "Qtde. de linhas na largura :"
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(234, 49)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(23, 17)
        Me.Label32.TabIndex = 206
        Me.Label32.Text = "(m)"
        Me.Label32.Visible = False
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(3, 4)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(246, 17)
        Me.Label27.TabIndex = 205
        Me.Label27.Text = "1 - Cálculo malha no comprimento :"
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(3, 25)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(193, 17)
        Me.Label28.TabIndex = 204
        Me.Label28.Text = "Qtde. de linhas no comprimento :"
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(263, 16)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(51, 17)
        Me.Label31.TabIndex = 203
        Me.Label31.Text = "(m)"
        Me.txtRaioF.AcceptsReturn = True
        Me.txtRaioF.BackColor = System.Drawing.SystemColors.Window
        Me.txtRaioF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRaioF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRaioF.Location = New System.Drawing.Point(136, 71)
        Me.txtRaioF.MaxLength = 0
        Me.txtRaioF.Name = "txtRaioF"
        Me.txtRaioF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRaioF.Size = New System.Drawing.Size(41, 22)
        Me.txtRaioF.TabIndex = 29
        Me.txtRaioF.Visible = False
        Me.txtLargura.AcceptsReturn = True
        Me.txtLargura.BackColor = System.Drawing.SystemColors.Window
        Me.txtLargura.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLargura.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLargura.Location = New System.Drawing.Point(136, 27)
        Me.txtLargura.MaxLength = 0
        Me.txtLargura.Name = "txtLargura"
        Me.txtLargura.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLargura.Size = New System.Drawing.Size(41, 22)
        Me.txtLargura.TabIndex = 28
        Me._Label11_9.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label11_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_9.Location = New System.Drawing.Point(7, 71)
        Me._Label11_9.Name = "_Label11_9"
        Me._Label11_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_9.Size = New System.Drawing.Size(120, 17)
        Me._Label11_9.TabIndex = 220
        Me._Label11_9.Text = "Raio da esfera : "
        Me._Label11_9.Visible = False
        Me._Label11_10.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label11_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_10.Location = New System.Drawing.Point(7, 27)
        Me._Label11_10.Name = "_Label11_10"
        Me._Label11_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_10.Size = New System.Drawing.Size(122, 28)
        Me._Label11_10.TabIndex = 219
        Me._Label11_10.Text = "Largura do módulo da Malha :"
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(183, 27)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(24, 17)
        Me.Label23.TabIndex = 218
        Me.Label23.Text = "(m)"
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(183, 71)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(24, 17)
        Me.Label24.TabIndex = 217
        Me.Label24.Text = "(m)"
        Me.Label24.Visible = False
        Me.Image4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image4.Image = CType(resources.GetObject("Image4.Image"), System.Drawing.Image)
        Me.Image4.Location = New System.Drawing.Point(8, 0)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(18, 19)
        Me.Image4.TabIndex = 264
        Me.Image4.TabStop = False
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txtCap1)
        Me.Frame1.Controls.Add(Me.Picture2)
        Me.Frame1.Controls.Add(Me.CommandButton15)
        Me.Frame1.Controls.Add(Me.CommandButton4)
        Me.Frame1.Controls.Add(Me.txtC3)
        Me.Frame1.Controls.Add(Me.txtC2)
        Me.Frame1.Controls.Add(Me.txtAng)
        Me.Frame1.Controls.Add(Me.lblObs)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.Label14)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me._Label11_0)
        Me.Frame1.Controls.Add(Me._Label11_7)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Image3)
        Me.Frame1.Controls.Add(Me.PicRes_Frankling)
        Me.Frame1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame1.Location = New System.Drawing.Point(4, 106)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(825, 104)
        Me.Frame1.TabIndex = 18
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "       MÉTODO FRANKLIN"
        Me.txtCap1.AcceptsReturn = True
        Me.txtCap1.BackColor = System.Drawing.SystemColors.Window
        Me.txtCap1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCap1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCap1.Location = New System.Drawing.Point(136, 24)
        Me.txtCap1.MaxLength = 0
        Me.txtCap1.Name = "txtCap1"
        Me.txtCap1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCap1.Size = New System.Drawing.Size(41, 22)
        Me.txtCap1.TabIndex = 19
        Me.txtCap1.Text = "1"
        Me.Picture2.BackColor = System.Drawing.Color.PowderBlue
        Me.Picture2.Controls.Add(Me.txtNroCaptorLarg_Frank)
        Me.Picture2.Controls.Add(Me.txtNroCaptor_Frank)
        Me.Picture2.Controls.Add(Me.txtC1)
        Me.Picture2.Controls.Add(Me.Label110)
        Me.Picture2.Controls.Add(Me.Label16)
        Me.Picture2.Controls.Add(Me.Label13)
        Me.Picture2.Controls.Add(Me.Label7)
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture2.Location = New System.Drawing.Point(210, 10)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(257, 88)
        Me.Picture2.TabIndex = 21
        Me.Picture2.TabStop = True
        Me.txtNroCaptorLarg_Frank.AcceptsReturn = True
        Me.txtNroCaptorLarg_Frank.BackColor = System.Drawing.SystemColors.Window
        Me.txtNroCaptorLarg_Frank.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNroCaptorLarg_Frank.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNroCaptorLarg_Frank.Location = New System.Drawing.Point(183, 58)
        Me.txtNroCaptorLarg_Frank.MaxLength = 0
        Me.txtNroCaptorLarg_Frank.Name = "txtNroCaptorLarg_Frank"
        Me.txtNroCaptorLarg_Frank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNroCaptorLarg_Frank.Size = New System.Drawing.Size(41, 22)
        Me.txtNroCaptorLarg_Frank.TabIndex = 24
        Me.txtNroCaptorLarg_Frank.Visible = False
        Me.txtNroCaptor_Frank.AcceptsReturn = True
        Me.txtNroCaptor_Frank.BackColor = System.Drawing.SystemColors.Window
        Me.txtNroCaptor_Frank.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNroCaptor_Frank.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNroCaptor_Frank.Location = New System.Drawing.Point(183, 33)
        Me.txtNroCaptor_Frank.MaxLength = 0
        Me.txtNroCaptor_Frank.Name = "txtNroCaptor_Frank"
        Me.txtNroCaptor_Frank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNroCaptor_Frank.Size = New System.Drawing.Size(41, 22)
        Me.txtNroCaptor_Frank.TabIndex = 23
        Me.txtC1.AcceptsReturn = True
        Me.txtC1.BackColor = System.Drawing.SystemColors.Window
        Me.txtC1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtC1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtC1.Location = New System.Drawing.Point(183, 9)
        Me.txtC1.MaxLength = 0
        Me.txtC1.Name = "txtC1"
        Me.txtC1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtC1.Size = New System.Drawing.Size(41, 22)
        Me.txtC1.TabIndex = 22
        Me.Label110.BackColor = System.Drawing.Color.Transparent
        Me.Label110.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label110.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label110.Location = New System.Drawing.Point(4, 62)
        Me.Label110.Name = "Label110"
        Me.Label110.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label110.Size = New System.Drawing.Size(119, 17)
        Me.Label110.TabIndex = 190
        Me.Label110.Text = "Total Captor Largura : "
        Me.Label110.Visible = False
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(4, 30)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(182, 31)
        Me.Label16.TabIndex = 78
        Me.Label16.Text = "Qtd. Min. captores :"
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(4, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(155, 15)
        Me.Label13.TabIndex = 76
        Me.Label13.Text = "Raio de proteção :"
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(225, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(22, 17)
        Me.Label7.TabIndex = 75
        Me.Label7.Text = "(m)"
        Me.CommandButton15.BackColor = System.Drawing.Color.Wheat
        Me.CommandButton15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton15.ForeColor = System.Drawing.Color.Black
        Me.CommandButton15.Location = New System.Drawing.Point(736, 48)
        Me.CommandButton15.Name = "CommandButton15"
        Me.CommandButton15.Size = New System.Drawing.Size(80, 49)
        Me.CommandButton15.TabIndex = 26
        Me.CommandButton15.Text = "Desenhar captores"
        Me.CommandButton15.UseVisualStyleBackColor = False
        Me.CommandButton4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton4.ForeColor = System.Drawing.Color.Black
        Me.CommandButton4.Location = New System.Drawing.Point(736, 16)
        Me.CommandButton4.Name = "CommandButton4"
        Me.CommandButton4.Size = New System.Drawing.Size(80, 25)
        Me.CommandButton4.TabIndex = 25
        Me.CommandButton4.Text = "Modelo"
        Me.CommandButton4.UseVisualStyleBackColor = True
        Me.txtC3.AcceptsReturn = True
        Me.txtC3.BackColor = System.Drawing.SystemColors.Window
        Me.txtC3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtC3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtC3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtC3.Location = New System.Drawing.Point(708, 126)
        Me.txtC3.MaxLength = 0
        Me.txtC3.Name = "txtC3"
        Me.txtC3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtC3.Size = New System.Drawing.Size(81, 22)
        Me.txtC3.TabIndex = 80
        Me.txtC2.AcceptsReturn = True
        Me.txtC2.BackColor = System.Drawing.SystemColors.Window
        Me.txtC2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtC2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtC2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtC2.Location = New System.Drawing.Point(708, 107)
        Me.txtC2.MaxLength = 0
        Me.txtC2.Name = "txtC2"
        Me.txtC2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtC2.Size = New System.Drawing.Size(81, 22)
        Me.txtC2.TabIndex = 79
        Me.txtC2.Visible = False
        Me.txtAng.AcceptsReturn = True
        Me.txtAng.BackColor = System.Drawing.SystemColors.Window
        Me.txtAng.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAng.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAng.Location = New System.Drawing.Point(136, 48)
        Me.txtAng.MaxLength = 0
        Me.txtAng.Name = "txtAng"
        Me.txtAng.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAng.Size = New System.Drawing.Size(41, 22)
        Me.txtAng.TabIndex = 20
        Me.lblObs.BackColor = System.Drawing.Color.Transparent
        Me.lblObs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblObs.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObs.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblObs.Location = New System.Drawing.Point(37, 72)
        Me.lblObs.Name = "lblObs"
        Me.lblObs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblObs.Size = New System.Drawing.Size(172, 27)
        Me.lblObs.TabIndex = 83
        Me.lblObs.Text = "-"
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(660, 126)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(97, 17)
        Me.Label15.TabIndex = 88
        Me.Label15.Text = "Captor 3 :"
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(660, 102)
        Me.Label14.Name = "Label14"
        Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(97, 17)
        Me.Label14.TabIndex = 87
        Me.Label14.Text = "Captor 2 :"
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(185, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(9, 17)
        Me.Label12.TabIndex = 86
        Me.Label12.Text = "°"
        Me._Label11_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_0.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label11_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_0.Location = New System.Drawing.Point(5, 48)
        Me._Label11_0.Name = "_Label11_0"
        Me._Label11_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_0.Size = New System.Drawing.Size(137, 17)
        Me._Label11_0.TabIndex = 85
        Me._Label11_0.Text = "Ângulo de proteção :"
        Me._Label11_7.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label11_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_7.Location = New System.Drawing.Point(5, 72)
        Me._Label11_7.Name = "_Label11_7"
        Me._Label11_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_7.Size = New System.Drawing.Size(37, 17)
        Me._Label11_7.TabIndex = 84
        Me._Label11_7.Text = "Obs :"
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(155, 17)
        Me.Label1.TabIndex = 82
        Me.Label1.Text = "Altura do Captor :"
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(185, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(23, 17)
        Me.Label2.TabIndex = 81
        Me.Label2.Text = "(m)"
        Me.Image3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image3.Image = CType(resources.GetObject("Image3.Image"), System.Drawing.Image)
        Me.Image3.Location = New System.Drawing.Point(8, 0)
        Me.Image3.Name = "Image3"
        Me.Image3.Size = New System.Drawing.Size(18, 19)
        Me.Image3.TabIndex = 258
        Me.Image3.TabStop = False
        Me.PicRes_Frankling.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PicRes_Frankling.Controls.Add(Me.Label109)
        Me.PicRes_Frankling.Controls.Add(Me.Label106)
        Me.PicRes_Frankling.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicRes_Frankling.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicRes_Frankling.Location = New System.Drawing.Point(210, 10)
        Me.PicRes_Frankling.Name = "PicRes_Frankling"
        Me.PicRes_Frankling.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicRes_Frankling.Size = New System.Drawing.Size(257, 88)
        Me.PicRes_Frankling.TabIndex = 187
        Me.PicRes_Frankling.TabStop = True
        Me.PicRes_Frankling.Visible = False
        Me.Label109.BackColor = System.Drawing.Color.Transparent
        Me.Label109.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label109.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label109.Location = New System.Drawing.Point(1, 1)
        Me.Label109.Name = "Label109"
        Me.Label109.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label109.Size = New System.Drawing.Size(81, 17)
        Me.Label109.TabIndex = 189
        Me.Label109.Text = "Resultados :"
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label106.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label106.Location = New System.Drawing.Point(8, 16)
        Me.Label106.Name = "Label106"
        Me.Label106.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label106.Size = New System.Drawing.Size(244, 64)
        Me.Label106.TabIndex = 188
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Picture5)
        Me.Frame2.Controls.Add(Me.CommandButton13)
        Me.Frame2.Controls.Add(Me.CommandButton5)
        Me.Frame2.Controls.Add(Me.txtRaioE)
        Me.Frame2.Controls.Add(Me.txtAlt_Eletro)
        Me.Frame2.Controls.Add(Me.txtDistC)
        Me.Frame2.Controls.Add(Me.Label26)
        Me.Frame2.Controls.Add(Me.Image2)
        Me.Frame2.Controls.Add(Me._Label11_5)
        Me.Frame2.Controls.Add(Me._Label11_4)
        Me.Frame2.Controls.Add(Me.Label25)
        Me.Frame2.Controls.Add(Me._Label11_8)
        Me.Frame2.Controls.Add(Me.Label22)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.PicRes_Eletro)
        Me.Frame2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame2.Location = New System.Drawing.Point(4, 4)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(826, 100)
        Me.Frame2.TabIndex = 9
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "       MÉTODO ELETROGEOMÉTRICO"
        Me.Picture5.BackColor = System.Drawing.Color.PowderBlue
        Me.Picture5.Controls.Add(Me.txtNroCaptorLarg_Eletro)
        Me.Picture5.Controls.Add(Me.txtR3)
        Me.Picture5.Controls.Add(Me.txtR2)
        Me.Picture5.Controls.Add(Me.txtR1)
        Me.Picture5.Controls.Add(Me.txtNroCaptor_Eletro)
        Me.Picture5.Controls.Add(Me.Label111)
        Me.Picture5.Controls.Add(Me.Label41)
        Me.Picture5.Controls.Add(Me.Label40)
        Me.Picture5.Controls.Add(Me.Label39)
        Me.Picture5.Controls.Add(Me.Label37)
        Me.Picture5.Controls.Add(Me.Label35)
        Me.Picture5.Controls.Add(Me.Label17)
        Me.Picture5.Controls.Add(Me.Label8)
        Me.Picture5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture5.Location = New System.Drawing.Point(210, 11)
        Me.Picture5.Name = "Picture5"
        Me.Picture5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture5.Size = New System.Drawing.Size(257, 85)
        Me.Picture5.TabIndex = 12
        Me.Picture5.TabStop = True
        Me.txtNroCaptorLarg_Eletro.AcceptsReturn = True
        Me.txtNroCaptorLarg_Eletro.BackColor = System.Drawing.SystemColors.Window
        Me.txtNroCaptorLarg_Eletro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNroCaptorLarg_Eletro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNroCaptorLarg_Eletro.Location = New System.Drawing.Point(184, 56)
        Me.txtNroCaptorLarg_Eletro.MaxLength = 0
        Me.txtNroCaptorLarg_Eletro.Name = "txtNroCaptorLarg_Eletro"
        Me.txtNroCaptorLarg_Eletro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNroCaptorLarg_Eletro.Size = New System.Drawing.Size(41, 22)
        Me.txtNroCaptorLarg_Eletro.TabIndex = 15
        Me.txtNroCaptorLarg_Eletro.Visible = False
        Me.txtR3.AcceptsReturn = True
        Me.txtR3.BackColor = System.Drawing.SystemColors.Window
        Me.txtR3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtR3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtR3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtR3.Location = New System.Drawing.Point(56, 128)
        Me.txtR3.MaxLength = 0
        Me.txtR3.Name = "txtR3"
        Me.txtR3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtR3.Size = New System.Drawing.Size(73, 22)
        Me.txtR3.TabIndex = 92
        Me.txtR3.Visible = False
        Me.txtR2.AcceptsReturn = True
        Me.txtR2.BackColor = System.Drawing.SystemColors.Window
        Me.txtR2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtR2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtR2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtR2.Location = New System.Drawing.Point(56, 120)
        Me.txtR2.MaxLength = 0
        Me.txtR2.Name = "txtR2"
        Me.txtR2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtR2.Size = New System.Drawing.Size(73, 22)
        Me.txtR2.TabIndex = 91
        Me.txtR2.Visible = False
        Me.txtR1.AcceptsReturn = True
        Me.txtR1.BackColor = System.Drawing.SystemColors.Window
        Me.txtR1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtR1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtR1.Location = New System.Drawing.Point(184, 8)
        Me.txtR1.MaxLength = 0
        Me.txtR1.Name = "txtR1"
        Me.txtR1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtR1.Size = New System.Drawing.Size(41, 22)
        Me.txtR1.TabIndex = 13
        Me.txtNroCaptor_Eletro.AcceptsReturn = True
        Me.txtNroCaptor_Eletro.BackColor = System.Drawing.SystemColors.Window
        Me.txtNroCaptor_Eletro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNroCaptor_Eletro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNroCaptor_Eletro.Location = New System.Drawing.Point(184, 32)
        Me.txtNroCaptor_Eletro.MaxLength = 0
        Me.txtNroCaptor_Eletro.Name = "txtNroCaptor_Eletro"
        Me.txtNroCaptor_Eletro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNroCaptor_Eletro.Size = New System.Drawing.Size(41, 22)
        Me.txtNroCaptor_Eletro.TabIndex = 14
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label111.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label111.Location = New System.Drawing.Point(5, 63)
        Me.Label111.Name = "Label111"
        Me.Label111.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label111.Size = New System.Drawing.Size(128, 17)
        Me.Label111.TabIndex = 191
        Me.Label111.Text = "Total Captor Largura : "
        Me.Label111.Visible = False
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(136, 128)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(17, 17)
        Me.Label41.TabIndex = 100
        Me.Label41.Text = "(m)"
        Me.Label41.Visible = False
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(16, 128)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(33, 17)
        Me.Label40.TabIndex = 99
        Me.Label40.Text = "R3 ="
        Me.Label40.Visible = False
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(136, 120)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(17, 17)
        Me.Label39.TabIndex = 98
        Me.Label39.Text = "(m)"
        Me.Label39.Visible = False
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(16, 120)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label37.Size = New System.Drawing.Size(33, 17)
        Me.Label37.TabIndex = 97
        Me.Label37.Text = "R2 ="
        Me.Label37.Visible = False
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(225, 8)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(23, 17)
        Me.Label35.TabIndex = 96
        Me.Label35.Text = "(m)"
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(5, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(107, 17)
        Me.Label17.TabIndex = 94
        Me.Label17.Text = "Raio de proteção :"
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(5, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(184, 28)
        Me.Label8.TabIndex = 93
        Me.Label8.Text = "Qtd. Min. de captores :"
        Me.CommandButton13.BackColor = System.Drawing.Color.Wheat
        Me.CommandButton13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton13.ForeColor = System.Drawing.Color.Black
        Me.CommandButton13.Location = New System.Drawing.Point(736, 47)
        Me.CommandButton13.Name = "CommandButton13"
        Me.CommandButton13.Size = New System.Drawing.Size(80, 45)
        Me.CommandButton13.TabIndex = 17
        Me.CommandButton13.Text = "Desenhar captores"
        Me.CommandButton13.UseVisualStyleBackColor = False
        Me.CommandButton5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton5.ForeColor = System.Drawing.Color.Black
        Me.CommandButton5.Location = New System.Drawing.Point(736, 16)
        Me.CommandButton5.Name = "CommandButton5"
        Me.CommandButton5.Size = New System.Drawing.Size(80, 25)
        Me.CommandButton5.TabIndex = 16
        Me.CommandButton5.Text = "Modelo"
        Me.CommandButton5.UseVisualStyleBackColor = True
        Me.txtRaioE.AcceptsReturn = True
        Me.txtRaioE.BackColor = System.Drawing.SystemColors.Window
        Me.txtRaioE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRaioE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRaioE.Location = New System.Drawing.Point(136, 48)
        Me.txtRaioE.MaxLength = 0
        Me.txtRaioE.Name = "txtRaioE"
        Me.txtRaioE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRaioE.Size = New System.Drawing.Size(41, 22)
        Me.txtRaioE.TabIndex = 11
        Me.txtAlt_Eletro.AcceptsReturn = True
        Me.txtAlt_Eletro.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlt_Eletro.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlt_Eletro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlt_Eletro.Location = New System.Drawing.Point(136, 24)
        Me.txtAlt_Eletro.MaxLength = 0
        Me.txtAlt_Eletro.Name = "txtAlt_Eletro"
        Me.txtAlt_Eletro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlt_Eletro.Size = New System.Drawing.Size(41, 22)
        Me.txtAlt_Eletro.TabIndex = 10
        Me.txtAlt_Eletro.Text = "1"
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(185, 48)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(26, 17)
        Me.Label26.TabIndex = 253
        Me.Label26.Text = "(m)"
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Location = New System.Drawing.Point(8, 0)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(18, 19)
        Me.Image2.TabIndex = 257
        Me.Image2.TabStop = False
        Me._Label11_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_5.Location = New System.Drawing.Point(227, 47)
        Me._Label11_5.Name = "_Label11_5"
        Me._Label11_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_5.Size = New System.Drawing.Size(177, 17)
        Me._Label11_5.TabIndex = 107
        Me._Label11_5.Text = "Dist. função da Corrente :"
        Me._Label11_5.Visible = False
        Me._Label11_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label11_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_4.Location = New System.Drawing.Point(6, 48)
        Me._Label11_4.Name = "_Label11_4"
        Me._Label11_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_4.Size = New System.Drawing.Size(120, 17)
        Me._Label11_4.TabIndex = 106
        Me._Label11_4.Text = "Raio da esfera :"
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(403, 47)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(41, 17)
        Me.Label25.TabIndex = 105
        Me.Label25.Text = "(m)"
        Me.Label25.Visible = False
        Me._Label11_8.BackColor = System.Drawing.SystemColors.Control
        Me._Label11_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label11_8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label11_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label11_8.Location = New System.Drawing.Point(6, 72)
        Me._Label11_8.Name = "_Label11_8"
        Me._Label11_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label11_8.Size = New System.Drawing.Size(33, 17)
        Me._Label11_8.TabIndex = 104
        Me._Label11_8.Text = "Obs :"
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(40, 72)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(161, 24)
        Me.Label22.TabIndex = 103
        Me.Label22.Text = "-"
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(116, 17)
        Me.Label5.TabIndex = 102
        Me.Label5.Text = "Altura do Captor :"
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(185, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(24, 17)
        Me.Label6.TabIndex = 101
        Me.Label6.Text = "(m)"
        Me.PicRes_Eletro.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PicRes_Eletro.Controls.Add(Me.Text2)
        Me.PicRes_Eletro.Controls.Add(Me.Text1)
        Me.PicRes_Eletro.Controls.Add(Me.Label108)
        Me.PicRes_Eletro.Controls.Add(Me.Label107)
        Me.PicRes_Eletro.Controls.Add(Me.Label105)
        Me.PicRes_Eletro.Controls.Add(Me.Label78)
        Me.PicRes_Eletro.Controls.Add(Me.Label77)
        Me.PicRes_Eletro.Controls.Add(Me.Label76)
        Me.PicRes_Eletro.Cursor = System.Windows.Forms.Cursors.Default
        Me.PicRes_Eletro.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PicRes_Eletro.Location = New System.Drawing.Point(210, 11)
        Me.PicRes_Eletro.Name = "PicRes_Eletro"
        Me.PicRes_Eletro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicRes_Eletro.Size = New System.Drawing.Size(257, 85)
        Me.PicRes_Eletro.TabIndex = 178
        Me.PicRes_Eletro.TabStop = True
        Me.PicRes_Eletro.Visible = False
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(56, 120)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(73, 22)
        Me.Text2.TabIndex = 180
        Me.Text2.Visible = False
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(56, 128)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(73, 22)
        Me.Text1.TabIndex = 179
        Me.Text1.Visible = False
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label108.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label108.Location = New System.Drawing.Point(8, 26)
        Me.Label108.Name = "Label108"
        Me.Label108.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label108.Size = New System.Drawing.Size(246, 43)
        Me.Label108.TabIndex = 186
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label107.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label107.Location = New System.Drawing.Point(2, 5)
        Me.Label107.Name = "Label107"
        Me.Label107.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label107.Size = New System.Drawing.Size(81, 17)
        Me.Label107.TabIndex = 185
        Me.Label107.Text = "Resultados :"
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label105.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label105.Location = New System.Drawing.Point(16, 120)
        Me.Label105.Name = "Label105"
        Me.Label105.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label105.Size = New System.Drawing.Size(33, 17)
        Me.Label105.TabIndex = 184
        Me.Label105.Text = "R2 ="
        Me.Label105.Visible = False
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Location = New System.Drawing.Point(136, 120)
        Me.Label78.Name = "Label78"
        Me.Label78.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label78.Size = New System.Drawing.Size(17, 17)
        Me.Label78.TabIndex = 183
        Me.Label78.Text = "(m)"
        Me.Label78.Visible = False
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label77.Location = New System.Drawing.Point(16, 128)
        Me.Label77.Name = "Label77"
        Me.Label77.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label77.Size = New System.Drawing.Size(33, 17)
        Me.Label77.TabIndex = 182
        Me.Label77.Text = "R3 ="
        Me.Label77.Visible = False
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label76.Location = New System.Drawing.Point(136, 128)
        Me.Label76.Name = "Label76"
        Me.Label76.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label76.Size = New System.Drawing.Size(17, 17)
        Me.Label76.TabIndex = 181
        Me.Label76.Text = "(m)"
        Me.Label76.Visible = False
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(64, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(779, 28)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "Informe o nome do plano desejado para o cálculo do para-raio. Após informar o plan" & _
        "o desejado, preencha os campos relacionados aos métodos para que os cálculos pos" & _
        "sam ser efetuados..."
        Me.cmdHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.cmdHelp.ForeColor = System.Drawing.Color.Black
        Me.cmdHelp.Location = New System.Drawing.Point(8, 615)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(10, 25)
        Me.cmdHelp.TabIndex = 40
        Me.cmdHelp.Text = "&Ajuda"
        Me.cmdHelp.UseVisualStyleBackColor = True
        Me.cmdHelp.Visible = False
        Me.CommandButton2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton2.ForeColor = System.Drawing.Color.Black
        Me.CommandButton2.Location = New System.Drawing.Point(506, 615)
        Me.CommandButton2.Name = "CommandButton2"
        Me.CommandButton2.Size = New System.Drawing.Size(80, 25)
        Me.CommandButton2.TabIndex = 42
        Me.CommandButton2.Text = "&Salvar"
        Me.CommandButton2.UseVisualStyleBackColor = True
        Me.CommandButton8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton8.ForeColor = System.Drawing.Color.Black
        Me.CommandButton8.Location = New System.Drawing.Point(592, 615)
        Me.CommandButton8.Name = "CommandButton8"
        Me.CommandButton8.Size = New System.Drawing.Size(80, 25)
        Me.CommandButton8.TabIndex = 43
        Me.CommandButton8.Text = "&Imprimir"
        Me.CommandButton8.UseVisualStyleBackColor = True
        Me.CommandButton6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton6.ForeColor = System.Drawing.Color.Black
        Me.CommandButton6.Location = New System.Drawing.Point(678, 615)
        Me.CommandButton6.Name = "CommandButton6"
        Me.CommandButton6.Size = New System.Drawing.Size(80, 25)
        Me.CommandButton6.TabIndex = 44
        Me.CommandButton6.Text = "&Calcular"
        Me.CommandButton6.UseVisualStyleBackColor = True
        Me.CommandButton1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton1.ForeColor = System.Drawing.Color.Black
        Me.CommandButton1.Location = New System.Drawing.Point(764, 615)
        Me.CommandButton1.Name = "CommandButton1"
        Me.CommandButton1.Size = New System.Drawing.Size(80, 25)
        Me.CommandButton1.TabIndex = 45
        Me.CommandButton1.Text = "&Fechar"
        Me.CommandButton1.UseVisualStyleBackColor = True
        Me.Label120.BackColor = System.Drawing.SystemColors.Control
        Me.Label120.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label120.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label120.Location = New System.Drawing.Point(2, 85)
        Me.Label120.Name = "Label120"
        Me.Label120.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label120.Size = New System.Drawing.Size(114, 19)
        Me.Label120.TabIndex = 114
        Me.Label120.Text = "R4 - Valor tolerável: "
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(2, 62)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(114, 19)
        Me.Label18.TabIndex = 111
        Me.Label18.Text = "R3 - Valor tolerável: "
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(2, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(114, 19)
        Me.Label3.TabIndex = 109
        Me.Label3.Text = "R1 - Valor tolerável: "
        Me.CommandButton3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommandButton3.ForeColor = System.Drawing.Color.Black
        Me.CommandButton3.Location = New System.Drawing.Point(345, 615)
        Me.CommandButton3.Name = "CommandButton3"
        Me.CommandButton3.Size = New System.Drawing.Size(157, 25)
        Me.CommandButton3.TabIndex = 41
        Me.CommandButton3.Text = "&Proteções Adicionais"
        Me.CommandButton3.UseVisualStyleBackColor = True
        Me.CommandButton3.Visible = False
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Location = New System.Drawing.Point(4, 4)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(318, 17)
        Me.Label55.TabIndex = 245
        Me.Label55.Text = "Lista de captores encontrados no projeto : "
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(11, -12)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(50, 50)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Image1.TabIndex = 259
        Me.Image1.TabStop = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(852, 646)
        Me.Controls.Add(Me.PicDetalhe)
        Me.Controls.Add(Me.PicGeral)
        Me.Controls.Add(Me.CommandButton3)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.CommandButton1)
        Me.Controls.Add(Me.CommandButton6)
        Me.Controls.Add(Me.CommandButton8)
        Me.Controls.Add(Me.CommandButton2)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.PicPredioCom)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmParaRaio"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cálculo de Para-Raios"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.picPerfil.ResumeLayout(False)
        Me.picPerfil.PerformLayout()
        Me.picAreaIsolada.ResumeLayout(False)
        Me.picAreaIsolada.PerformLayout()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.picTorre.ResumeLayout(False)
        Me.picTorre.PerformLayout()
        Me.picQuadra.ResumeLayout(False)
        Me.picQuadra.PerformLayout()
        Me.PicDetalhe.ResumeLayout(False)
        Me.PicDetalhe.PerformLayout()
        CType(Me.Image11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame5.ResumeLayout(False)
        Me.PicPredioCom.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Picture7.ResumeLayout(False)
        Me.Picture7.PerformLayout()
        CType(Me.Image7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Picture6.ResumeLayout(False)
        Me.Picture6.PerformLayout()
        CType(Me.Image9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PicGeral.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Picture3.ResumeLayout(False)
        Me.Picture3.PerformLayout()
        Me.Picture4.ResumeLayout(False)
        Me.Picture4.PerformLayout()
        CType(Me.Image4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PicRes_Frankling.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Picture5.ResumeLayout(False)
        Me.Picture5.PerformLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PicRes_Eletro.ResumeLayout(False)
        Me.PicRes_Eletro.PerformLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        '
        'Controles desta versao do formulario
        '
        Me.cboTipo = New System.Windows.Forms.ComboBox
        Me.cboConstr = New System.Windows.Forms.ComboBox
        Me.cboCont = New System.Windows.Forms.ComboBox
        Me.cboLoc = New System.Windows.Forms.ComboBox
        Me.cboTop = New System.Windows.Forms.ComboBox
        Me.cboIndice = New System.Windows.Forms.ComboBox
        Me.cboTipo.Name = "cboTipo"
        Me.cboConstr.Name = "cboConstr"
        Me.cboCont.Name = "cboCont"
        Me.cboLoc.Name = "cboLoc"
        Me.cboTop.Name = "cboTop"
        Me.cboIndice.Name = "cboIndice"
        For Each cbo As System.Windows.Forms.ComboBox In New System.Windows.Forms.ComboBox() {Me.cboTipo, Me.cboConstr, Me.cboCont, Me.cboLoc, Me.cboTop, Me.cboIndice}
            cbo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            cbo.Visible = False
            Me.Controls.Add(cbo)
        Next
        Me.Image5 = New System.Windows.Forms.PictureBox
        Me.Image5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Image5.Name = "Image5"
        Me.Image5.Size = New System.Drawing.Size(16, 16)
        Me.PicAltura = New System.Windows.Forms.Panel
        Me._Label11_18 = New System.Windows.Forms.Label
        Me._Label11_19 = New System.Windows.Forms.Label
        Me.PicAltura.Controls.Add(Me._Label11_18)
        Me.PicAltura.Controls.Add(Me._Label11_19)
        Me.PicAltura.Name = "PicAltura"
        Me.PicAltura.Visible = False
        Me.PInfoFaraday = New System.Windows.Forms.Panel
        Me.Label121 = New System.Windows.Forms.Label
        Me._Label11_25 = New System.Windows.Forms.Label
        Me.PInfoFaraday.Controls.Add(Me.Label121)
        Me.PInfoFaraday.Controls.Add(Me._Label11_25)
        Me.PInfoFaraday.Name = "PInfoFaraday"
        Me.PInfoFaraday.Visible = False
        Me.Controls.Add(Me.Image5)
        Me.Controls.Add(Me.PicAltura)
        Me.Controls.Add(Me.PInfoFaraday)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
