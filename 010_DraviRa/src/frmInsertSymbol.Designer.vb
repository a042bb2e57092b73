<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInsertSymbol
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInsertSymbol))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstSymbol = New System.Windows.Forms.ListBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDraw = New System.Windows.Forms.Button()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.txtAltura = New System.Windows.Forms.TextBox()
        Me.lblAlt = New System.Windows.Forms.Label()
        Me.lblDescricao = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.chkVisualiza = New System.Windows.Forms.CheckBox()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.txtHandle = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpInfo = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.Slide = New System.Windows.Forms.PictureBox()
        Me.pnlTub = New System.Windows.Forms.Panel()
        Me.chkCaptorLateral = New System.Windows.Forms.CheckBox()
        Me.chkCaptorExtr = New System.Windows.Forms.CheckBox()
        Me.txtDiametro = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboCondutor = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtQtdLinhasLarg = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtQtdLinhasCompr = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtLenLargura = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLenComprimento = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtQuadro = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDescidas = New System.Windows.Forms.TextBox()
        Me.grpInfo.SuspendLayout()
        CType(Me.Slide, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTub.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(563, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Selecione abaixo o símbolo desejado. Após selecionar na lista, clique em ""Desenha" &
    "r"" e selecione os pontos desejados no seu desenho..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstSymbol
        '
        Me.lstSymbol.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstSymbol.FormattingEnabled = True
        Me.lstSymbol.Location = New System.Drawing.Point(10, 41)
        Me.lstSymbol.Name = "lstSymbol"
        Me.lstSymbol.Size = New System.Drawing.Size(176, 182)
        Me.lstSymbol.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(495, 492)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 16
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDraw
        '
        Me.btnDraw.Location = New System.Drawing.Point(378, 492)
        Me.btnDraw.Name = "btnDraw"
        Me.btnDraw.Size = New System.Drawing.Size(110, 23)
        Me.btnDraw.TabIndex = 15
        Me.btnDraw.Text = "&Desenhar"
        Me.btnDraw.UseVisualStyleBackColor = True
        '
        'txtInfo
        '
        Me.txtInfo.BackColor = System.Drawing.SystemColors.Control
        Me.txtInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInfo.Location = New System.Drawing.Point(192, 127)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.Size = New System.Drawing.Size(378, 96)
        Me.txtInfo.TabIndex = 4
        '
        'txtAltura
        '
        Me.txtAltura.Location = New System.Drawing.Point(343, 67)
        Me.txtAltura.Name = "txtAltura"
        Me.txtAltura.Size = New System.Drawing.Size(110, 22)
        Me.txtAltura.TabIndex = 3
        Me.txtAltura.Visible = False
        '
        'lblAlt
        '
        Me.lblAlt.AutoSize = True
        Me.lblAlt.Location = New System.Drawing.Point(278, 67)
        Me.lblAlt.Name = "lblAlt"
        Me.lblAlt.Size = New System.Drawing.Size(44, 13)
        Me.lblAlt.TabIndex = 7
        Me.lblAlt.Text = "Altura: "
        Me.lblAlt.Visible = False
        '
        'lblDescricao
        '
        Me.lblDescricao.AutoSize = True
        Me.lblDescricao.Location = New System.Drawing.Point(278, 41)
        Me.lblDescricao.Name = "lblDescricao"
        Me.lblDescricao.Size = New System.Drawing.Size(62, 13)
        Me.lblDescricao.TabIndex = 9
        Me.lblDescricao.Text = "Descrição: "
        Me.lblDescricao.Visible = False
        '
        'txtDescricao
        '
        Me.txtDescricao.Location = New System.Drawing.Point(343, 41)
        Me.txtDescricao.MaxLength = 30
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(227, 22)
        Me.txtDescricao.TabIndex = 2
        Me.txtDescricao.Visible = False
        '
        'chkVisualiza
        '
        Me.chkVisualiza.AutoSize = True
        Me.chkVisualiza.Checked = True
        Me.chkVisualiza.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVisualiza.Location = New System.Drawing.Point(12, 366)
        Me.chkVisualiza.Name = "chkVisualiza"
        Me.chkVisualiza.Size = New System.Drawing.Size(170, 17)
        Me.chkVisualiza.TabIndex = 13
        Me.chkVisualiza.Text = "Visualizar áreas de proteção"
        Me.chkVisualiza.UseVisualStyleBackColor = True
        Me.chkVisualiza.Visible = False
        '
        'chkAuto
        '
        Me.chkAuto.AutoSize = True
        Me.chkAuto.Checked = True
        Me.chkAuto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAuto.Location = New System.Drawing.Point(12, 388)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(317, 17)
        Me.chkAuto.TabIndex = 14
        Me.chkAuto.Text = "Lançamento automático de captores na área selecionada"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'txtHandle
        '
        Me.txtHandle.Location = New System.Drawing.Point(88, 491)
        Me.txtHandle.MaxLength = 30
        Me.txtHandle.Name = "txtHandle"
        Me.txtHandle.Size = New System.Drawing.Size(67, 22)
        Me.txtHandle.TabIndex = 12
        Me.txtHandle.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 493)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Handle Area:"
        Me.Label2.Visible = False
        '
        'grpInfo
        '
        Me.grpInfo.Controls.Add(Me.Label3)
        Me.grpInfo.Location = New System.Drawing.Point(12, 412)
        Me.grpInfo.Name = "grpInfo"
        Me.grpInfo.Size = New System.Drawing.Size(558, 72)
        Me.grpInfo.TabIndex = 14
        Me.grpInfo.TabStop = False
        Me.grpInfo.Text = "Informações sobre a inserção"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(546, 50)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.Maroon
        Me.lblInfo.Location = New System.Drawing.Point(444, 391)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(126, 13)
        Me.lblInfo.TabIndex = 15
        Me.lblInfo.Text = "Área não informada !!!"
        Me.lblInfo.Visible = False
        '
        'Slide
        '
        Me.Slide.Location = New System.Drawing.Point(192, 41)
        Me.Slide.Name = "Slide"
        Me.Slide.Size = New System.Drawing.Size(80, 80)
        Me.Slide.TabIndex = 5
        Me.Slide.TabStop = False
        '
        'pnlTub
        '
        Me.pnlTub.BackColor = System.Drawing.Color.Silver
        Me.pnlTub.Controls.Add(Me.txtDescidas)
        Me.pnlTub.Controls.Add(Me.Label12)
        Me.pnlTub.Controls.Add(Me.chkCaptorLateral)
        Me.pnlTub.Controls.Add(Me.chkCaptorExtr)
        Me.pnlTub.Controls.Add(Me.txtDiametro)
        Me.pnlTub.Controls.Add(Me.Label11)
        Me.pnlTub.Controls.Add(Me.cboCondutor)
        Me.pnlTub.Controls.Add(Me.Label9)
        Me.pnlTub.Controls.Add(Me.Label7)
        Me.pnlTub.Controls.Add(Me.txtQtdLinhasLarg)
        Me.pnlTub.Controls.Add(Me.Label8)
        Me.pnlTub.Controls.Add(Me.txtQtdLinhasCompr)
        Me.pnlTub.Controls.Add(Me.Label6)
        Me.pnlTub.Controls.Add(Me.txtLenLargura)
        Me.pnlTub.Controls.Add(Me.Label5)
        Me.pnlTub.Controls.Add(Me.txtLenComprimento)
        Me.pnlTub.Controls.Add(Me.Label4)
        Me.pnlTub.Enabled = False
        Me.pnlTub.Location = New System.Drawing.Point(10, 231)
        Me.pnlTub.Name = "pnlTub"
        Me.pnlTub.Size = New System.Drawing.Size(560, 129)
        Me.pnlTub.TabIndex = 50
        '
        'chkCaptorLateral
        '
        Me.chkCaptorLateral.AutoSize = True
        Me.chkCaptorLateral.Checked = True
        Me.chkCaptorLateral.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCaptorLateral.Location = New System.Drawing.Point(298, 105)
        Me.chkCaptorLateral.Name = "chkCaptorLateral"
        Me.chkCaptorLateral.Size = New System.Drawing.Size(218, 17)
        Me.chkCaptorLateral.TabIndex = 12
        Me.chkCaptorLateral.Text = "Inserir captores nas laterais da Gaiola"
        Me.chkCaptorLateral.UseVisualStyleBackColor = True
        '
        'chkCaptorExtr
        '
        Me.chkCaptorExtr.AutoSize = True
        Me.chkCaptorExtr.Checked = True
        Me.chkCaptorExtr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCaptorExtr.Enabled = False
        Me.chkCaptorExtr.Location = New System.Drawing.Point(9, 105)
        Me.chkCaptorExtr.Name = "chkCaptorExtr"
        Me.chkCaptorExtr.Size = New System.Drawing.Size(249, 17)
        Me.chkCaptorExtr.TabIndex = 19
        Me.chkCaptorExtr.Text = "Inserir captores nas extremidades da Gaiola"
        Me.chkCaptorExtr.UseVisualStyleBackColor = True
        '
        'txtDiametro
        '
        Me.txtDiametro.FormattingEnabled = True
        Me.txtDiametro.Location = New System.Drawing.Point(497, 27)
        Me.txtDiametro.Name = "txtDiametro"
        Me.txtDiametro.Size = New System.Drawing.Size(58, 21)
        Me.txtDiametro.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(436, 29)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Diâmetro:"
        '
        'cboCondutor
        '
        Me.cboCondutor.FormattingEnabled = True
        Me.cboCondutor.Location = New System.Drawing.Point(94, 27)
        Me.cboCondutor.Name = "cboCondutor"
        Me.cboCondutor.Size = New System.Drawing.Size(338, 21)
        Me.cboCondutor.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Condutor:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(176, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(164, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Quantidade de linhas Largura:"
        '
        'txtQtdLinhasLarg
        '
        Me.txtQtdLinhasLarg.Location = New System.Drawing.Point(374, 76)
        Me.txtQtdLinhasLarg.Name = "txtQtdLinhasLarg"
        Me.txtQtdLinhasLarg.Size = New System.Drawing.Size(58, 22)
        Me.txtQtdLinhasLarg.TabIndex = 11
        Me.txtQtdLinhasLarg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(176, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(195, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Quantidade de linhas Comprimento:"
        '
        'txtQtdLinhasCompr
        '
        Me.txtQtdLinhasCompr.Location = New System.Drawing.Point(374, 51)
        Me.txtQtdLinhasCompr.Name = "txtQtdLinhasCompr"
        Me.txtQtdLinhasCompr.Size = New System.Drawing.Size(58, 22)
        Me.txtQtdLinhasCompr.TabIndex = 8
        Me.txtQtdLinhasCompr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Largura:"
        '
        'txtLenLargura
        '
        Me.txtLenLargura.Location = New System.Drawing.Point(94, 76)
        Me.txtLenLargura.Name = "txtLenLargura"
        Me.txtLenLargura.Size = New System.Drawing.Size(78, 22)
        Me.txtLenLargura.TabIndex = 10
        Me.txtLenLargura.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Comprimento:"
        '
        'txtLenComprimento
        '
        Me.txtLenComprimento.Location = New System.Drawing.Point(94, 51)
        Me.txtLenComprimento.Name = "txtLenComprimento"
        Me.txtLenComprimento.Size = New System.Drawing.Size(78, 22)
        Me.txtLenComprimento.TabIndex = 7
        Me.txtLenComprimento.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(232, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Informações específicas - Gaiola de Faraday"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(278, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Quadro:"
        '
        'txtQuadro
        '
        Me.txtQuadro.Location = New System.Drawing.Point(343, 93)
        Me.txtQuadro.MaxLength = 30
        Me.txtQuadro.Name = "txtQuadro"
        Me.txtQuadro.Size = New System.Drawing.Size(110, 22)
        Me.txtQuadro.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(436, 54)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Descidas:"
        '
        'txtDescidas
        '
        Me.txtDescidas.Location = New System.Drawing.Point(497, 52)
        Me.txtDescidas.Name = "txtDescidas"
        Me.txtDescidas.Size = New System.Drawing.Size(58, 22)
        Me.txtDescidas.TabIndex = 9
        Me.txtDescidas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmInsertSymbol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(576, 521)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtQuadro)
        Me.Controls.Add(Me.pnlTub)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.grpInfo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtHandle)
        Me.Controls.Add(Me.chkAuto)
        Me.Controls.Add(Me.chkVisualiza)
        Me.Controls.Add(Me.lblDescricao)
        Me.Controls.Add(Me.txtDescricao)
        Me.Controls.Add(Me.lblAlt)
        Me.Controls.Add(Me.txtAltura)
        Me.Controls.Add(Me.Slide)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.btnDraw)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lstSymbol)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmInsertSymbol"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inserção de simbologias...."
        Me.grpInfo.ResumeLayout(False)
        CType(Me.Slide, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTub.ResumeLayout(False)
        Me.pnlTub.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstSymbol As System.Windows.Forms.ListBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDraw As System.Windows.Forms.Button
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents Slide As System.Windows.Forms.PictureBox
    Friend WithEvents txtAltura As System.Windows.Forms.TextBox
    Friend WithEvents lblAlt As System.Windows.Forms.Label
    Friend WithEvents lblDescricao As System.Windows.Forms.Label
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents chkVisualiza As System.Windows.Forms.CheckBox
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents txtHandle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents pnlTub As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtLenLargura As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLenComprimento As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtQtdLinhasLarg As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtQtdLinhasCompr As System.Windows.Forms.TextBox
    Friend WithEvents cboCondutor As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtQuadro As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDiametro As System.Windows.Forms.ComboBox
    Friend WithEvents chkCaptorLateral As System.Windows.Forms.CheckBox
    Friend WithEvents chkCaptorExtr As System.Windows.Forms.CheckBox
    Friend WithEvents txtDescidas As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
