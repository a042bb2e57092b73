<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigSpda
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigSpda))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtLayerE = New System.Windows.Forms.TextBox()
        Me.txtColor1 = New System.Windows.Forms.TextBox()
        Me.BtnColor1 = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.BtnColor2 = New System.Windows.Forms.Button()
        Me.txtColor2 = New System.Windows.Forms.TextBox()
        Me.txtLayerF = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.BtnColorA = New System.Windows.Forms.Button()
        Me.txtColorA = New System.Windows.Forms.TextBox()
        Me.txtLayerA = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tbControl1 = New System.Windows.Forms.TabControl()
        Me.tbLayer = New System.Windows.Forms.TabPage()
        Me.btnHatch = New System.Windows.Forms.Button()
        Me.txtHachura = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnHachuraArea = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtHachuraArea = New System.Windows.Forms.TextBox()
        Me.tbGeral = New System.Windows.Forms.TabPage()
        Me.chkAlwaysVisArea = New System.Windows.Forms.CheckBox()
        Me.chkArea = New System.Windows.Forms.CheckBox()
        Me.chkUtil = New System.Windows.Forms.CheckBox()
        Me.chkVis = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tbControl1.SuspendLayout()
        Me.tbLayer.SuspendLayout()
        Me.tbGeral.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(206, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Configuração geral de dados do SPDA"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(651, 37)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(330, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Configurações relacionadas a áreas de proteção - Visualização "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(6, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Método EletroGeométrico:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(6, 187)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Método Franklin:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(33, 135)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Descrição do Layer:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(34, 158)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Cor do layer:"
        '
        'txtLayerE
        '
        Me.txtLayerE.Location = New System.Drawing.Point(141, 134)
        Me.txtLayerE.MaxLength = 255
        Me.txtLayerE.Name = "txtLayerE"
        Me.txtLayerE.Size = New System.Drawing.Size(493, 22)
        Me.txtLayerE.TabIndex = 8
        '
        'txtColor1
        '
        Me.txtColor1.Location = New System.Drawing.Point(141, 158)
        Me.txtColor1.Name = "txtColor1"
        Me.txtColor1.ReadOnly = True
        Me.txtColor1.Size = New System.Drawing.Size(35, 22)
        Me.txtColor1.TabIndex = 9
        Me.txtColor1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BtnColor1
        '
        Me.BtnColor1.Location = New System.Drawing.Point(185, 158)
        Me.BtnColor1.Name = "BtnColor1"
        Me.BtnColor1.Size = New System.Drawing.Size(107, 20)
        Me.BtnColor1.TabIndex = 10
        Me.BtnColor1.Text = "Selecionar &Cor"
        Me.BtnColor1.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(583, 432)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 12
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(502, 432)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'BtnColor2
        '
        Me.BtnColor2.Location = New System.Drawing.Point(185, 230)
        Me.BtnColor2.Name = "BtnColor2"
        Me.BtnColor2.Size = New System.Drawing.Size(107, 20)
        Me.BtnColor2.TabIndex = 17
        Me.BtnColor2.Text = "Selecionar &Cor"
        Me.BtnColor2.UseVisualStyleBackColor = True
        '
        'txtColor2
        '
        Me.txtColor2.Location = New System.Drawing.Point(141, 230)
        Me.txtColor2.Name = "txtColor2"
        Me.txtColor2.ReadOnly = True
        Me.txtColor2.Size = New System.Drawing.Size(35, 22)
        Me.txtColor2.TabIndex = 16
        Me.txtColor2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLayerF
        '
        Me.txtLayerF.Location = New System.Drawing.Point(141, 206)
        Me.txtLayerF.MaxLength = 255
        Me.txtLayerF.Name = "txtLayerF"
        Me.txtLayerF.Size = New System.Drawing.Size(493, 22)
        Me.txtLayerF.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(34, 230)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Cor do layer:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(33, 207)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Descrição do Layer:"
        '
        'BtnColorA
        '
        Me.BtnColorA.Location = New System.Drawing.Point(185, 68)
        Me.BtnColorA.Name = "BtnColorA"
        Me.BtnColorA.Size = New System.Drawing.Size(107, 20)
        Me.BtnColorA.TabIndex = 23
        Me.BtnColorA.Text = "Selecionar &Cor"
        Me.BtnColorA.UseVisualStyleBackColor = True
        '
        'txtColorA
        '
        Me.txtColorA.Location = New System.Drawing.Point(141, 68)
        Me.txtColorA.Name = "txtColorA"
        Me.txtColorA.ReadOnly = True
        Me.txtColorA.Size = New System.Drawing.Size(35, 22)
        Me.txtColorA.TabIndex = 22
        Me.txtColorA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLayerA
        '
        Me.txtLayerA.Location = New System.Drawing.Point(141, 44)
        Me.txtLayerA.MaxLength = 255
        Me.txtLayerA.Name = "txtLayerA"
        Me.txtLayerA.Size = New System.Drawing.Size(493, 22)
        Me.txtLayerA.TabIndex = 21
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(34, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Cor do layer:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(33, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(105, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Descrição do Layer:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(6, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(147, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "Área de proteção desejada:"
        '
        'tbControl1
        '
        Me.tbControl1.Controls.Add(Me.tbLayer)
        Me.tbControl1.Controls.Add(Me.tbGeral)
        Me.tbControl1.Location = New System.Drawing.Point(11, 66)
        Me.tbControl1.Name = "tbControl1"
        Me.tbControl1.SelectedIndex = 0
        Me.tbControl1.Size = New System.Drawing.Size(648, 360)
        Me.tbControl1.TabIndex = 24
        '
        'tbLayer
        '
        Me.tbLayer.Controls.Add(Me.btnHatch)
        Me.tbLayer.Controls.Add(Me.txtHachura)
        Me.tbLayer.Controls.Add(Me.Label3)
        Me.tbLayer.Controls.Add(Me.Label17)
        Me.tbLayer.Controls.Add(Me.btnHachuraArea)
        Me.tbLayer.Controls.Add(Me.Label16)
        Me.tbLayer.Controls.Add(Me.txtHachuraArea)
        Me.tbLayer.Controls.Add(Me.Label4)
        Me.tbLayer.Controls.Add(Me.BtnColor2)
        Me.tbLayer.Controls.Add(Me.BtnColorA)
        Me.tbLayer.Controls.Add(Me.txtColor2)
        Me.tbLayer.Controls.Add(Me.Label13)
        Me.tbLayer.Controls.Add(Me.txtLayerF)
        Me.tbLayer.Controls.Add(Me.txtColorA)
        Me.tbLayer.Controls.Add(Me.Label9)
        Me.tbLayer.Controls.Add(Me.Label12)
        Me.tbLayer.Controls.Add(Me.Label10)
        Me.tbLayer.Controls.Add(Me.txtLayerA)
        Me.tbLayer.Controls.Add(Me.Label11)
        Me.tbLayer.Controls.Add(Me.Label5)
        Me.tbLayer.Controls.Add(Me.Label6)
        Me.tbLayer.Controls.Add(Me.BtnColor1)
        Me.tbLayer.Controls.Add(Me.Label7)
        Me.tbLayer.Controls.Add(Me.txtColor1)
        Me.tbLayer.Controls.Add(Me.Label8)
        Me.tbLayer.Controls.Add(Me.txtLayerE)
        Me.tbLayer.Location = New System.Drawing.Point(4, 22)
        Me.tbLayer.Name = "tbLayer"
        Me.tbLayer.Padding = New System.Windows.Forms.Padding(3)
        Me.tbLayer.Size = New System.Drawing.Size(640, 334)
        Me.tbLayer.TabIndex = 0
        Me.tbLayer.Text = "Visualização"
        Me.tbLayer.UseVisualStyleBackColor = True
        '
        'btnHatch
        '
        Me.btnHatch.Location = New System.Drawing.Point(266, 301)
        Me.btnHatch.Name = "btnHatch"
        Me.btnHatch.Size = New System.Drawing.Size(131, 23)
        Me.btnHatch.TabIndex = 26
        Me.btnHatch.Text = "Selecionar &Hachura"
        Me.btnHatch.UseVisualStyleBackColor = True
        '
        'txtHachura
        '
        Me.txtHachura.Location = New System.Drawing.Point(141, 303)
        Me.txtHachura.MaxLength = 255
        Me.txtHachura.Name = "txtHachura"
        Me.txtHachura.Size = New System.Drawing.Size(116, 22)
        Me.txtHachura.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 306)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Hachura selecionada : "
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 264)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(628, 33)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "Observação : As hachuras para Franklin e EletroGeometrico são as mesmas nesta ver" &
    "são. Selecione abaixo o novo tipo de hachura desejado e clique em salvar..."
        '
        'btnHachuraArea
        '
        Me.btnHachuraArea.Location = New System.Drawing.Point(518, 94)
        Me.btnHachuraArea.Name = "btnHachuraArea"
        Me.btnHachuraArea.Size = New System.Drawing.Size(116, 20)
        Me.btnHachuraArea.TabIndex = 29
        Me.btnHachuraArea.Text = "Selecionar &Hachura"
        Me.btnHachuraArea.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(360, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(123, 13)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "Hachura selecionada : "
        '
        'txtHachuraArea
        '
        Me.txtHachuraArea.Location = New System.Drawing.Point(518, 68)
        Me.txtHachuraArea.MaxLength = 255
        Me.txtHachuraArea.Name = "txtHachuraArea"
        Me.txtHachuraArea.Size = New System.Drawing.Size(116, 22)
        Me.txtHachuraArea.TabIndex = 28
        '
        'tbGeral
        '
        Me.tbGeral.Controls.Add(Me.chkAlwaysVisArea)
        Me.tbGeral.Controls.Add(Me.chkArea)
        Me.tbGeral.Controls.Add(Me.chkUtil)
        Me.tbGeral.Controls.Add(Me.chkVis)
        Me.tbGeral.Controls.Add(Me.Label15)
        Me.tbGeral.Controls.Add(Me.Label14)
        Me.tbGeral.Location = New System.Drawing.Point(4, 22)
        Me.tbGeral.Name = "tbGeral"
        Me.tbGeral.Padding = New System.Windows.Forms.Padding(3)
        Me.tbGeral.Size = New System.Drawing.Size(640, 334)
        Me.tbGeral.TabIndex = 1
        Me.tbGeral.Text = "Configurações Gerais"
        Me.tbGeral.UseVisualStyleBackColor = True
        '
        'chkAlwaysVisArea
        '
        Me.chkAlwaysVisArea.Location = New System.Drawing.Point(16, 121)
        Me.chkAlwaysVisArea.Name = "chkAlwaysVisArea"
        Me.chkAlwaysVisArea.Size = New System.Drawing.Size(618, 38)
        Me.chkAlwaysVisArea.TabIndex = 31
        Me.chkAlwaysVisArea.Text = "Sempre manter visível a área a ser protegida selecionada no desenho (É possível v" &
    "isualizar ou não as áreas a serem protegidas (plano) e as áreas de proteção (cap" &
    "tores))"
        Me.chkAlwaysVisArea.UseVisualStyleBackColor = True
        '
        'chkArea
        '
        Me.chkArea.AutoSize = True
        Me.chkArea.Location = New System.Drawing.Point(16, 103)
        Me.chkArea.Name = "chkArea"
        Me.chkArea.Size = New System.Drawing.Size(606, 17)
        Me.chkArea.TabIndex = 30
        Me.chkArea.Text = "Utilizar Hachuras na ""Visualização de áreas a serem protegidas"" - Selecionadas no" &
    " cadastro de planos (estruturas)"
        Me.chkArea.UseVisualStyleBackColor = True
        '
        'chkUtil
        '
        Me.chkUtil.AutoSize = True
        Me.chkUtil.Location = New System.Drawing.Point(16, 164)
        Me.chkUtil.Name = "chkUtil"
        Me.chkUtil.Size = New System.Drawing.Size(604, 17)
        Me.chkUtil.TabIndex = 32
        Me.chkUtil.Text = "Utilizar Hachuras na ""Visualização de áreas de proteção"" - Calculadas no SPDA e l" &
    "ançadas juntas com os captores"
        Me.chkUtil.UseVisualStyleBackColor = True
        '
        'chkVis
        '
        Me.chkVis.AutoSize = True
        Me.chkVis.Location = New System.Drawing.Point(16, 80)
        Me.chkVis.Name = "chkVis"
        Me.chkVis.Size = New System.Drawing.Size(498, 17)
        Me.chkVis.TabIndex = 29
        Me.chkVis.Text = "Sempre vir marcado a opção ""Visualização de áreas de proteção"" no lançamento de " &
    "captores" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.chkVis.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(9, 58)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(133, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Padrões de visualização:"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(9, 7)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(628, 50)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = resources.GetString("Label14.Text")
        '
        'frmConfigSpda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(668, 460)
        Me.Controls.Add(Me.tbControl1)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmConfigSpda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuração SPDA"
        Me.tbControl1.ResumeLayout(False)
        Me.tbLayer.ResumeLayout(False)
        Me.tbLayer.PerformLayout()
        Me.tbGeral.ResumeLayout(False)
        Me.tbGeral.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtLayerE As TextBox
    Friend WithEvents txtColor1 As TextBox
    Friend WithEvents BtnColor1 As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents BtnColor2 As Button
    Friend WithEvents txtColor2 As TextBox
    Friend WithEvents txtLayerF As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents BtnColorA As Button
    Friend WithEvents txtColorA As TextBox
    Friend WithEvents txtLayerA As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents tbControl1 As TabControl
    Friend WithEvents tbLayer As TabPage
    Friend WithEvents tbGeral As TabPage
    Friend WithEvents Label14 As Label
    Friend WithEvents chkUtil As CheckBox
    Friend WithEvents chkVis As CheckBox
    Friend WithEvents Label15 As Label
    Friend WithEvents chkArea As CheckBox
    Friend WithEvents btnHachuraArea As Button
    Friend WithEvents Label16 As Label
    Friend WithEvents txtHachuraArea As TextBox
    Friend WithEvents btnHatch As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents txtHachura As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents chkAlwaysVisArea As CheckBox
End Class
