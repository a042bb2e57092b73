<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRecArq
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRecArq))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabcamada = New System.Windows.Forms.TabPage()
        Me.txtLayers_TxtAmb = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnLay_Outros = New System.Windows.Forms.Button()
        Me.txtLayers_Outros = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnLay_Texto = New System.Windows.Forms.Button()
        Me.chkLayerText = New System.Windows.Forms.CheckBox()
        Me.btnListaAmb = New System.Windows.Forms.Button()
        Me.chkListAmb = New System.Windows.Forms.CheckBox()
        Me.chkAllText = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnLay_Armarios = New System.Windows.Forms.Button()
        Me.btnLay_Moveis = New System.Windows.Forms.Button()
        Me.btnLay_Janelas = New System.Windows.Forms.Button()
        Me.btnLay_Porta = New System.Windows.Forms.Button()
        Me.btnLay_Parede = New System.Windows.Forms.Button()
        Me.txtLayers_Armarios = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtLayers_Moveis = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtLayers_Janelas = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtLayers_Porta = New System.Windows.Forms.TextBox()
        Me.txtLayers_Parede = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tabambiente = New System.Windows.Forms.TabPage()
        Me.chkRotNome = New System.Windows.Forms.CheckBox()
        Me.chkMobiliario = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.rdoPolyline = New System.Windows.Forms.RadioButton()
        Me.rdoPoint = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.chkConsOutros = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.tabcamada.SuspendLayout()
        Me.tabambiente.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(225, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Definição dos ambientes e objetos do projeto. "
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabcamada)
        Me.TabControl1.Controls.Add(Me.tabambiente)
        Me.TabControl1.Location = New System.Drawing.Point(10, 29)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(645, 430)
        Me.TabControl1.TabIndex = 1
        '
        'tabcamada
        '
        Me.tabcamada.Controls.Add(Me.chkConsOutros)
        Me.tabcamada.Controls.Add(Me.txtLayers_TxtAmb)
        Me.tabcamada.Controls.Add(Me.Label15)
        Me.tabcamada.Controls.Add(Me.btnLay_Outros)
        Me.tabcamada.Controls.Add(Me.txtLayers_Outros)
        Me.tabcamada.Controls.Add(Me.Label14)
        Me.tabcamada.Controls.Add(Me.btnLay_Texto)
        Me.tabcamada.Controls.Add(Me.chkLayerText)
        Me.tabcamada.Controls.Add(Me.btnListaAmb)
        Me.tabcamada.Controls.Add(Me.chkListAmb)
        Me.tabcamada.Controls.Add(Me.chkAllText)
        Me.tabcamada.Controls.Add(Me.Label3)
        Me.tabcamada.Controls.Add(Me.btnLay_Armarios)
        Me.tabcamada.Controls.Add(Me.btnLay_Moveis)
        Me.tabcamada.Controls.Add(Me.btnLay_Janelas)
        Me.tabcamada.Controls.Add(Me.btnLay_Porta)
        Me.tabcamada.Controls.Add(Me.btnLay_Parede)
        Me.tabcamada.Controls.Add(Me.txtLayers_Armarios)
        Me.tabcamada.Controls.Add(Me.Label8)
        Me.tabcamada.Controls.Add(Me.txtLayers_Moveis)
        Me.tabcamada.Controls.Add(Me.Label7)
        Me.tabcamada.Controls.Add(Me.txtLayers_Janelas)
        Me.tabcamada.Controls.Add(Me.Label6)
        Me.tabcamada.Controls.Add(Me.txtLayers_Porta)
        Me.tabcamada.Controls.Add(Me.txtLayers_Parede)
        Me.tabcamada.Controls.Add(Me.Label5)
        Me.tabcamada.Controls.Add(Me.Label4)
        Me.tabcamada.Controls.Add(Me.Label2)
        Me.tabcamada.Location = New System.Drawing.Point(4, 22)
        Me.tabcamada.Name = "tabcamada"
        Me.tabcamada.Padding = New System.Windows.Forms.Padding(3)
        Me.tabcamada.Size = New System.Drawing.Size(637, 404)
        Me.tabcamada.TabIndex = 0
        Me.tabcamada.Text = "Camadas e arquitetura"
        Me.tabcamada.UseVisualStyleBackColor = True
        '
        'txtLayers_TxtAmb
        '
        Me.txtLayers_TxtAmb.BackColor = System.Drawing.Color.White
        Me.txtLayers_TxtAmb.Enabled = False
        Me.txtLayers_TxtAmb.Location = New System.Drawing.Point(63, 372)
        Me.txtLayers_TxtAmb.Name = "txtLayers_TxtAmb"
        Me.txtLayers_TxtAmb.ReadOnly = True
        Me.txtLayers_TxtAmb.Size = New System.Drawing.Size(517, 20)
        Me.txtLayers_TxtAmb.TabIndex = 39
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(60, 196)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(398, 13)
        Me.Label15.TabIndex = 38
        Me.Label15.Text = "Outros objetos serão desconsiderados para melhorar a performance da aplicação..."
        '
        'btnLay_Outros
        '
        Me.btnLay_Outros.Location = New System.Drawing.Point(586, 173)
        Me.btnLay_Outros.Name = "btnLay_Outros"
        Me.btnLay_Outros.Size = New System.Drawing.Size(44, 20)
        Me.btnLay_Outros.TabIndex = 37
        Me.btnLay_Outros.Text = "..."
        Me.btnLay_Outros.UseVisualStyleBackColor = True
        '
        'txtLayers_Outros
        '
        Me.txtLayers_Outros.BackColor = System.Drawing.Color.White
        Me.txtLayers_Outros.Location = New System.Drawing.Point(63, 173)
        Me.txtLayers_Outros.Name = "txtLayers_Outros"
        Me.txtLayers_Outros.ReadOnly = True
        Me.txtLayers_Outros.Size = New System.Drawing.Size(517, 20)
        Me.txtLayers_Outros.TabIndex = 36
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 175)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 13)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Outros:"
        '
        'btnLay_Texto
        '
        Me.btnLay_Texto.Location = New System.Drawing.Point(586, 352)
        Me.btnLay_Texto.Name = "btnLay_Texto"
        Me.btnLay_Texto.Size = New System.Drawing.Size(44, 20)
        Me.btnLay_Texto.TabIndex = 34
        Me.btnLay_Texto.Text = "..."
        Me.btnLay_Texto.UseVisualStyleBackColor = True
        '
        'chkLayerText
        '
        Me.chkLayerText.Location = New System.Drawing.Point(33, 349)
        Me.chkLayerText.Name = "chkLayerText"
        Me.chkLayerText.Size = New System.Drawing.Size(547, 17)
        Me.chkLayerText.TabIndex = 33
        Me.chkLayerText.Text = "Filtrar as descrições de acordo com os layers cadastrados..."
        Me.chkLayerText.UseVisualStyleBackColor = True
        '
        'btnListaAmb
        '
        Me.btnListaAmb.Location = New System.Drawing.Point(586, 326)
        Me.btnListaAmb.Name = "btnListaAmb"
        Me.btnListaAmb.Size = New System.Drawing.Size(44, 20)
        Me.btnListaAmb.TabIndex = 32
        Me.btnListaAmb.Text = "..."
        Me.btnListaAmb.UseVisualStyleBackColor = True
        '
        'chkListAmb
        '
        Me.chkListAmb.Location = New System.Drawing.Point(33, 326)
        Me.chkListAmb.Name = "chkListAmb"
        Me.chkListAmb.Size = New System.Drawing.Size(547, 17)
        Me.chkListAmb.TabIndex = 31
        Me.chkListAmb.Text = "Filtrar as descrições de acordo com a lista pré-cadastrada de nomes de ambientes.." &
    "."
        Me.chkListAmb.UseVisualStyleBackColor = True
        '
        'chkAllText
        '
        Me.chkAllText.Location = New System.Drawing.Point(33, 303)
        Me.chkAllText.Name = "chkAllText"
        Me.chkAllText.Size = New System.Drawing.Size(597, 17)
        Me.chkAllText.TabIndex = 30
        Me.chkAllText.Text = "Considerar todos os textos que se encontram na área em questão para que possa ser" &
    " selecionado em uma lista..."
        Me.chkAllText.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 282)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(334, 13)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Ao buscar os nomes dos ambientes, utilizar os filtros e opções abaixo:"
        '
        'btnLay_Armarios
        '
        Me.btnLay_Armarios.Location = New System.Drawing.Point(586, 147)
        Me.btnLay_Armarios.Name = "btnLay_Armarios"
        Me.btnLay_Armarios.Size = New System.Drawing.Size(44, 20)
        Me.btnLay_Armarios.TabIndex = 28
        Me.btnLay_Armarios.Text = "..."
        Me.btnLay_Armarios.UseVisualStyleBackColor = True
        '
        'btnLay_Moveis
        '
        Me.btnLay_Moveis.Location = New System.Drawing.Point(586, 121)
        Me.btnLay_Moveis.Name = "btnLay_Moveis"
        Me.btnLay_Moveis.Size = New System.Drawing.Size(44, 20)
        Me.btnLay_Moveis.TabIndex = 27
        Me.btnLay_Moveis.Text = "..."
        Me.btnLay_Moveis.UseVisualStyleBackColor = True
        '
        'btnLay_Janelas
        '
        Me.btnLay_Janelas.Location = New System.Drawing.Point(586, 96)
        Me.btnLay_Janelas.Name = "btnLay_Janelas"
        Me.btnLay_Janelas.Size = New System.Drawing.Size(44, 20)
        Me.btnLay_Janelas.TabIndex = 26
        Me.btnLay_Janelas.Text = "..."
        Me.btnLay_Janelas.UseVisualStyleBackColor = True
        '
        'btnLay_Porta
        '
        Me.btnLay_Porta.Location = New System.Drawing.Point(586, 69)
        Me.btnLay_Porta.Name = "btnLay_Porta"
        Me.btnLay_Porta.Size = New System.Drawing.Size(44, 20)
        Me.btnLay_Porta.TabIndex = 25
        Me.btnLay_Porta.Text = "..."
        Me.btnLay_Porta.UseVisualStyleBackColor = True
        '
        'btnLay_Parede
        '
        Me.btnLay_Parede.Location = New System.Drawing.Point(586, 45)
        Me.btnLay_Parede.Name = "btnLay_Parede"
        Me.btnLay_Parede.Size = New System.Drawing.Size(44, 20)
        Me.btnLay_Parede.TabIndex = 24
        Me.btnLay_Parede.Text = "..."
        Me.btnLay_Parede.UseVisualStyleBackColor = True
        '
        'txtLayers_Armarios
        '
        Me.txtLayers_Armarios.BackColor = System.Drawing.Color.White
        Me.txtLayers_Armarios.Location = New System.Drawing.Point(63, 147)
        Me.txtLayers_Armarios.Name = "txtLayers_Armarios"
        Me.txtLayers_Armarios.ReadOnly = True
        Me.txtLayers_Armarios.Size = New System.Drawing.Size(517, 20)
        Me.txtLayers_Armarios.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 149)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Armários:"
        '
        'txtLayers_Moveis
        '
        Me.txtLayers_Moveis.BackColor = System.Drawing.Color.White
        Me.txtLayers_Moveis.Location = New System.Drawing.Point(63, 121)
        Me.txtLayers_Moveis.Name = "txtLayers_Moveis"
        Me.txtLayers_Moveis.ReadOnly = True
        Me.txtLayers_Moveis.Size = New System.Drawing.Size(517, 20)
        Me.txtLayers_Moveis.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Moveis:"
        '
        'txtLayers_Janelas
        '
        Me.txtLayers_Janelas.BackColor = System.Drawing.Color.White
        Me.txtLayers_Janelas.Location = New System.Drawing.Point(63, 95)
        Me.txtLayers_Janelas.Name = "txtLayers_Janelas"
        Me.txtLayers_Janelas.ReadOnly = True
        Me.txtLayers_Janelas.Size = New System.Drawing.Size(517, 20)
        Me.txtLayers_Janelas.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 97)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Janelas:"
        '
        'txtLayers_Porta
        '
        Me.txtLayers_Porta.BackColor = System.Drawing.Color.White
        Me.txtLayers_Porta.Location = New System.Drawing.Point(63, 69)
        Me.txtLayers_Porta.Name = "txtLayers_Porta"
        Me.txtLayers_Porta.ReadOnly = True
        Me.txtLayers_Porta.Size = New System.Drawing.Size(517, 20)
        Me.txtLayers_Porta.TabIndex = 17
        '
        'txtLayers_Parede
        '
        Me.txtLayers_Parede.BackColor = System.Drawing.Color.White
        Me.txtLayers_Parede.Location = New System.Drawing.Point(63, 45)
        Me.txtLayers_Parede.Name = "txtLayers_Parede"
        Me.txtLayers_Parede.ReadOnly = True
        Me.txtLayers_Parede.Size = New System.Drawing.Size(517, 20)
        Me.txtLayers_Parede.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Portas:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Paredes:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(622, 35)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Reconhecimento de camadas e arquitetura. Informe abaixo quais os layers (camadas) " &
    "que estão relacionados com cada um dos objetos descritos:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'tabambiente
        '
        Me.tabambiente.Controls.Add(Me.chkRotNome)
        Me.tabambiente.Controls.Add(Me.chkMobiliario)
        Me.tabambiente.Controls.Add(Me.Label13)
        Me.tabambiente.Controls.Add(Me.Label12)
        Me.tabambiente.Controls.Add(Me.Button2)
        Me.tabambiente.Controls.Add(Me.Button1)
        Me.tabambiente.Controls.Add(Me.Label11)
        Me.tabambiente.Controls.Add(Me.rdoPolyline)
        Me.tabambiente.Controls.Add(Me.rdoPoint)
        Me.tabambiente.Controls.Add(Me.Label10)
        Me.tabambiente.Controls.Add(Me.Label9)
        Me.tabambiente.Location = New System.Drawing.Point(4, 22)
        Me.tabambiente.Name = "tabambiente"
        Me.tabambiente.Padding = New System.Windows.Forms.Padding(3)
        Me.tabambiente.Size = New System.Drawing.Size(637, 350)
        Me.tabambiente.TabIndex = 1
        Me.tabambiente.Text = "Ambientes"
        Me.tabambiente.UseVisualStyleBackColor = True
        '
        'chkRotNome
        '
        Me.chkRotNome.AutoSize = True
        Me.chkRotNome.Location = New System.Drawing.Point(39, 195)
        Me.chkRotNome.Name = "chkRotNome"
        Me.chkRotNome.Size = New System.Drawing.Size(227, 17)
        Me.chkRotNome.TabIndex = 24
        Me.chkRotNome.Text = "Rotular o nome do ambiente no desenho..."
        Me.chkRotNome.UseVisualStyleBackColor = True
        '
        'chkMobiliario
        '
        Me.chkMobiliario.AutoSize = True
        Me.chkMobiliario.Location = New System.Drawing.Point(39, 169)
        Me.chkMobiliario.Name = "chkMobiliario"
        Me.chkMobiliario.Size = New System.Drawing.Size(201, 17)
        Me.chkMobiliario.TabIndex = 23
        Me.chkMobiliario.Text = "Detectar baseando-se no mobiliário..."
        Me.chkMobiliario.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(7, 148)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(622, 18)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Nome do ambiente:"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 130)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(622, 18)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "No caso de falha na detecção do ambiente no desenho, o usuário poderá indicar de " &
    "forma manual o mesmo. "
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(383, 247)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(245, 23)
        Me.Button2.TabIndex = 20
        Me.Button2.Text = "&Ver os ambiente do desenho"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(383, 218)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(245, 23)
        Me.Button1.TabIndex = 19
        Me.Button1.Text = "&Definir ambiente no desenho"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(7, 278)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(622, 44)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = resources.GetString("Label11.Text")
        '
        'rdoPolyline
        '
        Me.rdoPolyline.AutoSize = True
        Me.rdoPolyline.Checked = True
        Me.rdoPolyline.Location = New System.Drawing.Point(39, 90)
        Me.rdoPolyline.Name = "rdoPolyline"
        Me.rdoPolyline.Size = New System.Drawing.Size(285, 17)
        Me.rdoPolyline.TabIndex = 17
        Me.rdoPolyline.TabStop = True
        Me.rdoPolyline.Text = "Informandos os pontos para delimitar a área desejada..."
        Me.rdoPolyline.UseVisualStyleBackColor = True
        '
        'rdoPoint
        '
        Me.rdoPoint.AutoSize = True
        Me.rdoPoint.Location = New System.Drawing.Point(39, 67)
        Me.rdoPoint.Name = "rdoPoint"
        Me.rdoPoint.Size = New System.Drawing.Size(244, 17)
        Me.rdoPoint.TabIndex = 16
        Me.rdoPoint.Text = "Informando um ponto no interior do ambiente..."
        Me.rdoPoint.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(622, 18)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Definição de ambiente:"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(622, 31)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "O software pode reconhecer os ambientes de acordo com as maneiras detalhadas abai" &
    "xo. Selecione a maneira padrão que se deseja selecionar os ambientes, assim como " &
    "suas configurações..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(561, 467)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(94, 23)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'chkConsOutros
        '
        Me.chkConsOutros.Location = New System.Drawing.Point(63, 213)
        Me.chkConsOutros.Name = "chkConsOutros"
        Me.chkConsOutros.Size = New System.Drawing.Size(517, 35)
        Me.chkConsOutros.TabIndex = 40
        Me.chkConsOutros.Text = "Considerar os layers que estiverem marcados como ""Outros"" no filtro para seleção " &
    "de ambientes (Importante para a definição das áreas delimitadas para ambientes..." &
    ".)"
        Me.chkConsOutros.UseVisualStyleBackColor = True
        '
        'frmRecArq
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(663, 498)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmRecArq"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reconhecimento de ambientes e objetos"
        Me.TabControl1.ResumeLayout(False)
        Me.tabcamada.ResumeLayout(False)
        Me.tabcamada.PerformLayout()
        Me.tabambiente.ResumeLayout(False)
        Me.tabambiente.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabcamada As System.Windows.Forms.TabPage
    Friend WithEvents txtLayers_Armarios As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLayers_Moveis As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtLayers_Janelas As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtLayers_Porta As System.Windows.Forms.TextBox
    Friend WithEvents txtLayers_Parede As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabambiente As System.Windows.Forms.TabPage
    Friend WithEvents btnLay_Armarios As System.Windows.Forms.Button
    Friend WithEvents btnLay_Moveis As System.Windows.Forms.Button
    Friend WithEvents btnLay_Janelas As System.Windows.Forms.Button
    Friend WithEvents btnLay_Porta As System.Windows.Forms.Button
    Friend WithEvents btnLay_Parede As System.Windows.Forms.Button
    Friend WithEvents chkAllText As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnLay_Texto As System.Windows.Forms.Button
    Friend WithEvents chkLayerText As System.Windows.Forms.CheckBox
    Friend WithEvents btnListaAmb As System.Windows.Forms.Button
    Friend WithEvents chkListAmb As System.Windows.Forms.CheckBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents rdoPolyline As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPoint As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkRotNome As System.Windows.Forms.CheckBox
    Friend WithEvents chkMobiliario As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnLay_Outros As System.Windows.Forms.Button
    Friend WithEvents txtLayers_Outros As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtLayers_TxtAmb As System.Windows.Forms.TextBox
    Friend WithEvents chkConsOutros As CheckBox
End Class
