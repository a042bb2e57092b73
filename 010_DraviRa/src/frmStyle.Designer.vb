<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStyle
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStyle))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbStyle = New System.Windows.Forms.TabControl()
        Me.tbCurrent = New System.Windows.Forms.TabPage()
        Me.lstStyles = New System.Windows.Forms.ListView()
        Me.tbSave = New System.Windows.Forms.TabPage()
        Me.lstStyleSave = New System.Windows.Forms.ListView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboEstilo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkBigFont = New System.Windows.Forms.CheckBox()
        Me.cboFont = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.chkAnnotative = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkCorresponder = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtAngulo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkVertical = New System.Windows.Forms.CheckBox()
        Me.txtLargura = New System.Windows.Forms.TextBox()
        Me.chkPontaCabeca = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkInvertido = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtStyle = New System.Windows.Forms.TextBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblAng = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lblFatLarg = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblVertical = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblInvert = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblPonta = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblLayout = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblAlt = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblEstiloFonte = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblAnotativo = New System.Windows.Forms.Label()
        Me.lblBigFont = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblNomeFonte = New System.Windows.Forms.Label()
        Me.lblEstilo = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkSelectCad = New System.Windows.Forms.CheckBox()
        Me.chkManterCad = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.chkSobrepor = New System.Windows.Forms.CheckBox()
        Me.chkSelect = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.tbStyle.SuspendLayout()
        Me.tbCurrent.SuspendLayout()
        Me.tbSave.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(689, 34)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Gerenciador de Styles (Estilos) do CAD. Importe e exporte as informações criadas " & _
    "nos seus estilos personalizados. Você poderá importar da seleção ou todos de uma" & _
    " vez se for necessário..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Nome da fonte : "
        '
        'tbStyle
        '
        Me.tbStyle.Controls.Add(Me.tbCurrent)
        Me.tbStyle.Controls.Add(Me.tbSave)
        Me.tbStyle.Location = New System.Drawing.Point(9, 42)
        Me.tbStyle.Name = "tbStyle"
        Me.tbStyle.SelectedIndex = 0
        Me.tbStyle.Size = New System.Drawing.Size(324, 247)
        Me.tbStyle.TabIndex = 2
        '
        'tbCurrent
        '
        Me.tbCurrent.Controls.Add(Me.lstStyles)
        Me.tbCurrent.Location = New System.Drawing.Point(4, 22)
        Me.tbCurrent.Name = "tbCurrent"
        Me.tbCurrent.Padding = New System.Windows.Forms.Padding(3)
        Me.tbCurrent.Size = New System.Drawing.Size(316, 221)
        Me.tbCurrent.TabIndex = 0
        Me.tbCurrent.Text = "Estilos ativos no CAD corrente"
        Me.tbCurrent.UseVisualStyleBackColor = True
        '
        'lstStyles
        '
        Me.lstStyles.Location = New System.Drawing.Point(6, 6)
        Me.lstStyles.Name = "lstStyles"
        Me.lstStyles.Size = New System.Drawing.Size(304, 209)
        Me.lstStyles.TabIndex = 0
        Me.lstStyles.UseCompatibleStateImageBehavior = False
        '
        'tbSave
        '
        Me.tbSave.Controls.Add(Me.lstStyleSave)
        Me.tbSave.Location = New System.Drawing.Point(4, 22)
        Me.tbSave.Name = "tbSave"
        Me.tbSave.Padding = New System.Windows.Forms.Padding(3)
        Me.tbSave.Size = New System.Drawing.Size(316, 221)
        Me.tbSave.TabIndex = 1
        Me.tbSave.Text = "Estilos salvos pelo usuário"
        Me.tbSave.UseVisualStyleBackColor = True
        '
        'lstStyleSave
        '
        Me.lstStyleSave.Location = New System.Drawing.Point(6, 6)
        Me.lstStyleSave.Name = "lstStyleSave"
        Me.lstStyleSave.Size = New System.Drawing.Size(304, 209)
        Me.lstStyleSave.TabIndex = 1
        Me.lstStyleSave.UseCompatibleStateImageBehavior = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboEstilo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.chkBigFont)
        Me.GroupBox1.Controls.Add(Me.cboFont)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(797, 301)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(377, 85)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fonte"
        '
        'cboEstilo
        '
        Me.cboEstilo.FormattingEnabled = True
        Me.cboEstilo.Items.AddRange(New Object() {"Itálico", "Negrito", "Negrito Itálico", "Normal"})
        Me.cboEstilo.Location = New System.Drawing.Point(224, 32)
        Me.cboEstilo.Name = "cboEstilo"
        Me.cboEstilo.Size = New System.Drawing.Size(121, 21)
        Me.cboEstilo.TabIndex = 5
        Me.cboEstilo.Text = "Normal"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(221, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Estilo de fonte : "
        '
        'chkBigFont
        '
        Me.chkBigFont.AutoSize = True
        Me.chkBigFont.Location = New System.Drawing.Point(13, 59)
        Me.chkBigFont.Name = "chkBigFont"
        Me.chkBigFont.Size = New System.Drawing.Size(109, 17)
        Me.chkBigFont.TabIndex = 3
        Me.chkBigFont.Text = "Utilizar Big Font"
        Me.chkBigFont.UseVisualStyleBackColor = True
        '
        'cboFont
        '
        Me.cboFont.FormattingEnabled = True
        Me.cboFont.Location = New System.Drawing.Point(13, 32)
        Me.cboFont.Name = "cboFont"
        Me.cboFont.Size = New System.Drawing.Size(173, 21)
        Me.cboFont.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtHeight)
        Me.GroupBox2.Controls.Add(Me.chkAnnotative)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.chkCorresponder)
        Me.GroupBox2.Location = New System.Drawing.Point(797, 390)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(377, 85)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tamanho"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(224, 33)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(121, 22)
        Me.txtHeight.TabIndex = 7
        '
        'chkAnnotative
        '
        Me.chkAnnotative.AutoSize = True
        Me.chkAnnotative.Location = New System.Drawing.Point(13, 20)
        Me.chkAnnotative.Name = "chkAnnotative"
        Me.chkAnnotative.Size = New System.Drawing.Size(76, 17)
        Me.chkAnnotative.TabIndex = 6
        Me.chkAnnotative.Text = "Anotativo"
        Me.chkAnnotative.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(221, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Altura : "
        '
        'chkCorresponder
        '
        Me.chkCorresponder.Location = New System.Drawing.Point(27, 43)
        Me.chkCorresponder.Name = "chkCorresponder"
        Me.chkCorresponder.Size = New System.Drawing.Size(191, 36)
        Me.chkCorresponder.TabIndex = 3
        Me.chkCorresponder.Text = "Corresponder a orientação do texto com o layout"
        Me.chkCorresponder.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtAngulo)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.chkVertical)
        Me.GroupBox3.Controls.Add(Me.txtLargura)
        Me.GroupBox3.Controls.Add(Me.chkPontaCabeca)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.chkInvertido)
        Me.GroupBox3.Location = New System.Drawing.Point(797, 481)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(377, 115)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Efeitos"
        '
        'txtAngulo
        '
        Me.txtAngulo.Location = New System.Drawing.Point(224, 77)
        Me.txtAngulo.Name = "txtAngulo"
        Me.txtAngulo.Size = New System.Drawing.Size(121, 22)
        Me.txtAngulo.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(221, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Ângulo de inclinação : "
        '
        'chkVertical
        '
        Me.chkVertical.AutoSize = True
        Me.chkVertical.Location = New System.Drawing.Point(13, 70)
        Me.chkVertical.Name = "chkVertical"
        Me.chkVertical.Size = New System.Drawing.Size(64, 17)
        Me.chkVertical.TabIndex = 8
        Me.chkVertical.Text = "Vertical"
        Me.chkVertical.UseVisualStyleBackColor = True
        '
        'txtLargura
        '
        Me.txtLargura.Location = New System.Drawing.Point(224, 33)
        Me.txtLargura.Name = "txtLargura"
        Me.txtLargura.Size = New System.Drawing.Size(121, 22)
        Me.txtLargura.TabIndex = 7
        '
        'chkPontaCabeca
        '
        Me.chkPontaCabeca.AutoSize = True
        Me.chkPontaCabeca.Location = New System.Drawing.Point(13, 20)
        Me.chkPontaCabeca.Name = "chkPontaCabeca"
        Me.chkPontaCabeca.Size = New System.Drawing.Size(116, 17)
        Me.chkPontaCabeca.TabIndex = 6
        Me.chkPontaCabeca.Text = "De ponta-cabeça "
        Me.chkPontaCabeca.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(221, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Fator de largura : "
        '
        'chkInvertido
        '
        Me.chkInvertido.Location = New System.Drawing.Point(13, 41)
        Me.chkInvertido.Name = "chkInvertido"
        Me.chkInvertido.Size = New System.Drawing.Size(150, 23)
        Me.chkInvertido.TabIndex = 3
        Me.chkInvertido.Text = "Invertido"
        Me.chkInvertido.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Estilo :"
        '
        'txtStyle
        '
        Me.txtStyle.Location = New System.Drawing.Point(797, 275)
        Me.txtStyle.Name = "txtStyle"
        Me.txtStyle.Size = New System.Drawing.Size(292, 22)
        Me.txtStyle.TabIndex = 10
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(9, 480)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(73, 23)
        Me.btnHelp.TabIndex = 11
        Me.btnHelp.Text = "&Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(615, 480)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 23)
        Me.btnClose.TabIndex = 12
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(573, 558)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(202, 38)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "EXEMPLO"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblAng)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Controls.Add(Me.lblFatLarg)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.lblVertical)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.lblInvert)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.lblPonta)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.lblLayout)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.lblAlt)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.lblEstiloFonte)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.lblAnotativo)
        Me.GroupBox4.Controls.Add(Me.lblBigFont)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.lblNomeFonte)
        Me.GroupBox4.Controls.Add(Me.lblEstilo)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(339, 35)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(356, 254)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Detalhes do Estilo"
        '
        'lblAng
        '
        Me.lblAng.AutoSize = True
        Me.lblAng.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAng.ForeColor = System.Drawing.Color.Navy
        Me.lblAng.Location = New System.Drawing.Point(307, 189)
        Me.lblAng.Name = "lblAng"
        Me.lblAng.Size = New System.Drawing.Size(11, 13)
        Me.lblAng.TabIndex = 36
        Me.lblAng.Text = "-"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(219, 189)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(91, 13)
        Me.Label34.TabIndex = 35
        Me.Label34.Text = "Ângulo de incl. :"
        '
        'lblFatLarg
        '
        Me.lblFatLarg.AutoSize = True
        Me.lblFatLarg.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFatLarg.ForeColor = System.Drawing.Color.Navy
        Me.lblFatLarg.Location = New System.Drawing.Point(307, 170)
        Me.lblFatLarg.Name = "lblFatLarg"
        Me.lblFatLarg.Size = New System.Drawing.Size(11, 13)
        Me.lblFatLarg.TabIndex = 34
        Me.lblFatLarg.Text = "-"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(219, 170)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(99, 13)
        Me.Label32.TabIndex = 33
        Me.Label32.Text = "Fator de largura : "
        '
        'lblVertical
        '
        Me.lblVertical.AutoSize = True
        Me.lblVertical.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVertical.ForeColor = System.Drawing.Color.Navy
        Me.lblVertical.Location = New System.Drawing.Point(116, 208)
        Me.lblVertical.Name = "lblVertical"
        Me.lblVertical.Size = New System.Drawing.Size(11, 13)
        Me.lblVertical.TabIndex = 32
        Me.lblVertical.Text = "-"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(16, 208)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(51, 13)
        Me.Label30.TabIndex = 31
        Me.Label30.Text = "Vertical :"
        '
        'lblInvert
        '
        Me.lblInvert.AutoSize = True
        Me.lblInvert.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvert.ForeColor = System.Drawing.Color.Navy
        Me.lblInvert.Location = New System.Drawing.Point(116, 189)
        Me.lblInvert.Name = "lblInvert"
        Me.lblInvert.Size = New System.Drawing.Size(11, 13)
        Me.lblInvert.TabIndex = 30
        Me.lblInvert.Text = "-"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(16, 189)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 13)
        Me.Label28.TabIndex = 29
        Me.Label28.Text = "Invertido : "
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(9, 148)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(45, 13)
        Me.Label24.TabIndex = 28
        Me.Label24.Text = "Efeitos "
        '
        'lblPonta
        '
        Me.lblPonta.AutoSize = True
        Me.lblPonta.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPonta.ForeColor = System.Drawing.Color.Navy
        Me.lblPonta.Location = New System.Drawing.Point(116, 170)
        Me.lblPonta.Name = "lblPonta"
        Me.lblPonta.Size = New System.Drawing.Size(11, 13)
        Me.lblPonta.TabIndex = 27
        Me.lblPonta.Text = "-"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(16, 170)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(103, 13)
        Me.Label26.TabIndex = 26
        Me.Label26.Text = "De ponta-cabeça : "
        '
        'lblLayout
        '
        Me.lblLayout.AutoSize = True
        Me.lblLayout.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLayout.ForeColor = System.Drawing.Color.Navy
        Me.lblLayout.Location = New System.Drawing.Point(307, 123)
        Me.lblLayout.Name = "lblLayout"
        Me.lblLayout.Size = New System.Drawing.Size(11, 13)
        Me.lblLayout.TabIndex = 25
        Me.lblLayout.Text = "-"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(16, 123)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(266, 13)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "Corresponder a orientação do texto com o layout :"
        '
        'lblAlt
        '
        Me.lblAlt.AutoSize = True
        Me.lblAlt.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlt.ForeColor = System.Drawing.Color.Navy
        Me.lblAlt.Location = New System.Drawing.Point(307, 104)
        Me.lblAlt.Name = "lblAlt"
        Me.lblAlt.Size = New System.Drawing.Size(11, 13)
        Me.lblAlt.TabIndex = 23
        Me.lblAlt.Text = "-"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(219, 104)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(47, 13)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Altura : "
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(9, 82)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 13)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Tamanho "
        '
        'lblEstiloFonte
        '
        Me.lblEstiloFonte.AutoSize = True
        Me.lblEstiloFonte.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstiloFonte.ForeColor = System.Drawing.Color.Navy
        Me.lblEstiloFonte.Location = New System.Drawing.Point(102, 57)
        Me.lblEstiloFonte.Name = "lblEstiloFonte"
        Me.lblEstiloFonte.Size = New System.Drawing.Size(11, 13)
        Me.lblEstiloFonte.TabIndex = 20
        Me.lblEstiloFonte.Text = "-"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(16, 57)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(91, 13)
        Me.Label19.TabIndex = 18
        Me.Label19.Text = "Estilo de fonte : "
        '
        'lblAnotativo
        '
        Me.lblAnotativo.AutoSize = True
        Me.lblAnotativo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnotativo.ForeColor = System.Drawing.Color.Navy
        Me.lblAnotativo.Location = New System.Drawing.Point(102, 104)
        Me.lblAnotativo.Name = "lblAnotativo"
        Me.lblAnotativo.Size = New System.Drawing.Size(11, 13)
        Me.lblAnotativo.TabIndex = 16
        Me.lblAnotativo.Text = "-"
        '
        'lblBigFont
        '
        Me.lblBigFont.AutoSize = True
        Me.lblBigFont.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBigFont.ForeColor = System.Drawing.Color.Navy
        Me.lblBigFont.Location = New System.Drawing.Point(307, 57)
        Me.lblBigFont.Name = "lblBigFont"
        Me.lblBigFont.Size = New System.Drawing.Size(11, 13)
        Me.lblBigFont.TabIndex = 15
        Me.lblBigFont.Text = "-"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(16, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(63, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Anotativo :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(219, 57)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(86, 13)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Usar Big Font : "
        '
        'lblNomeFonte
        '
        Me.lblNomeFonte.AutoSize = True
        Me.lblNomeFonte.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeFonte.ForeColor = System.Drawing.Color.Navy
        Me.lblNomeFonte.Location = New System.Drawing.Point(102, 37)
        Me.lblNomeFonte.Name = "lblNomeFonte"
        Me.lblNomeFonte.Size = New System.Drawing.Size(11, 13)
        Me.lblNomeFonte.TabIndex = 12
        Me.lblNomeFonte.Text = "-"
        '
        'lblEstilo
        '
        Me.lblEstilo.AutoSize = True
        Me.lblEstilo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstilo.ForeColor = System.Drawing.Color.Navy
        Me.lblEstilo.Location = New System.Drawing.Point(102, 19)
        Me.lblEstilo.Name = "lblEstilo"
        Me.lblEstilo.Size = New System.Drawing.Size(11, 13)
        Me.lblEstilo.TabIndex = 11
        Me.lblEstilo.Text = "-"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 37)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(93, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Nome da fonte : "
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkSelectCad)
        Me.GroupBox5.Controls.Add(Me.chkManterCad)
        Me.GroupBox5.Controls.Add(Me.CheckBox2)
        Me.GroupBox5.Controls.Add(Me.chkSobrepor)
        Me.GroupBox5.Controls.Add(Me.chkSelect)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Location = New System.Drawing.Point(9, 295)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(686, 177)
        Me.GroupBox5.TabIndex = 18
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Opções para importação e exportação de Estilos"
        '
        'chkSelectCad
        '
        Me.chkSelectCad.AutoSize = True
        Me.chkSelectCad.Checked = True
        Me.chkSelectCad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSelectCad.Location = New System.Drawing.Point(342, 19)
        Me.chkSelectCad.Name = "chkSelectCad"
        Me.chkSelectCad.Size = New System.Drawing.Size(278, 17)
        Me.chkSelectCad.TabIndex = 14
        Me.chkSelectCad.Text = "Selecionar todos Estilos correntes do CAD aberto"
        Me.chkSelectCad.UseVisualStyleBackColor = True
        '
        'chkManterCad
        '
        Me.chkManterCad.Checked = True
        Me.chkManterCad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkManterCad.Location = New System.Drawing.Point(10, 102)
        Me.chkManterCad.Name = "chkManterCad"
        Me.chkManterCad.Size = New System.Drawing.Size(670, 32)
        Me.chkManterCad.TabIndex = 13
        Me.chkManterCad.Text = resources.GetString("chkManterCad.Text")
        Me.chkManterCad.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Location = New System.Drawing.Point(10, 77)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(534, 17)
        Me.CheckBox2.TabIndex = 12
        Me.CheckBox2.Text = "Importar automaticamente os Estilos salvos ao iniciar o Autopower (Não disponivel " & _
    "para a versão...)"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'chkSobrepor
        '
        Me.chkSobrepor.AutoSize = True
        Me.chkSobrepor.Checked = True
        Me.chkSobrepor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSobrepor.Location = New System.Drawing.Point(10, 48)
        Me.chkSobrepor.Name = "chkSobrepor"
        Me.chkSobrepor.Size = New System.Drawing.Size(306, 17)
        Me.chkSobrepor.TabIndex = 11
        Me.chkSobrepor.Text = "Não sobrepor as informações de Estilos já cadastrados"
        Me.chkSobrepor.UseVisualStyleBackColor = True
        '
        'chkSelect
        '
        Me.chkSelect.AutoSize = True
        Me.chkSelect.Location = New System.Drawing.Point(10, 19)
        Me.chkSelect.Name = "chkSelect"
        Me.chkSelect.Size = New System.Drawing.Size(250, 17)
        Me.chkSelect.TabIndex = 10
        Me.chkSelect.Text = "Selecionar todos Estilos salvos pelo usuário"
        Me.chkSelect.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(9, 140)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(671, 32)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(512, 480)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(97, 23)
        Me.btnImport.TabIndex = 19
        Me.btnImport.Text = "&Importar"
        Me.btnImport.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(409, 480)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(97, 23)
        Me.btnExport.TabIndex = 20
        Me.btnExport.Text = "&Exportar"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'frmStyle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(705, 508)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnImport)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.txtStyle)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbStyle)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmStyle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gerenciador de Styles - Exportação e importação..."
        Me.tbStyle.ResumeLayout(False)
        Me.tbCurrent.ResumeLayout(False)
        Me.tbSave.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbStyle As System.Windows.Forms.TabControl
    Friend WithEvents tbCurrent As System.Windows.Forms.TabPage
    Friend WithEvents tbSave As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboEstilo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkBigFont As System.Windows.Forms.CheckBox
    Friend WithEvents cboFont As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents chkAnnotative As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkCorresponder As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAngulo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkVertical As System.Windows.Forms.CheckBox
    Friend WithEvents txtLargura As System.Windows.Forms.TextBox
    Friend WithEvents chkPontaCabeca As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkInvertido As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtStyle As System.Windows.Forms.TextBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lstStyles As System.Windows.Forms.ListView
    Friend WithEvents lstStyleSave As System.Windows.Forms.ListView
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSelect As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblAlt As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblEstiloFonte As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblAnotativo As System.Windows.Forms.Label
    Friend WithEvents lblBigFont As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblNomeFonte As System.Windows.Forms.Label
    Friend WithEvents lblEstilo As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblLayout As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblPonta As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblFatLarg As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblVertical As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblInvert As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblAng As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents chkSobrepor As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents chkManterCad As CheckBox
    Friend WithEvents chkSelectCad As CheckBox
End Class
