<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDimensConfigDes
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdoAllREad = New System.Windows.Forms.RadioButton()
        Me.rdoManterDes = New System.Windows.Forms.RadioButton()
        Me.rdoAddDes = New System.Windows.Forms.RadioButton()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkAway = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkBit = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(17, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(546, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Informe abaixo as configurações relacionadas a leitura das descrições dos símbolos" &
    ". Você poderá salvar como padrão as configurações caso não queira sempre a confi" &
    "rmação da leitura..."
        '
        'rdoAllREad
        '
        Me.rdoAllREad.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.rdoAllREad.Location = New System.Drawing.Point(39, 69)
        Me.rdoAllREad.Name = "rdoAllREad"
        Me.rdoAllREad.Size = New System.Drawing.Size(524, 24)
        Me.rdoAllREad.TabIndex = 1
        Me.rdoAllREad.Text = "Sempre refazer a leitura de todos os objetos do desenho..."
        Me.rdoAllREad.UseVisualStyleBackColor = True
        '
        'rdoManterDes
        '
        Me.rdoManterDes.Checked = True
        Me.rdoManterDes.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.rdoManterDes.Location = New System.Drawing.Point(39, 104)
        Me.rdoManterDes.Name = "rdoManterDes"
        Me.rdoManterDes.Size = New System.Drawing.Size(524, 39)
        Me.rdoManterDes.TabIndex = 2
        Me.rdoManterDes.TabStop = True
        Me.rdoManterDes.Text = "Manter as descrições já existentes inalteradas, atualizando somente os registros " &
    "que ainda não possuem descrições..."
        Me.rdoManterDes.UseVisualStyleBackColor = True
        '
        'rdoAddDes
        '
        Me.rdoAddDes.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.rdoAddDes.Location = New System.Drawing.Point(39, 151)
        Me.rdoAddDes.Name = "rdoAddDes"
        Me.rdoAddDes.Size = New System.Drawing.Size(524, 47)
        Me.rdoAddDes.TabIndex = 3
        Me.rdoAddDes.Text = "Manter as descrições já existentes inalteradas, adicionando ao texto existente as " &
    "descrições encontradas no desenho (Atenção com esta opção, pois pode criar descri" &
    "ções duplicadas...)"
        Me.rdoAddDes.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(468, 240)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(95, 23)
        Me.btnOk.TabIndex = 4
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Location = New System.Drawing.Point(4, -9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(3, 266)
        Me.Panel1.TabIndex = 5
        '
        'chkAway
        '
        Me.chkAway.AutoSize = True
        Me.chkAway.Checked = True
        Me.chkAway.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAway.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.chkAway.Location = New System.Drawing.Point(20, 240)
        Me.chkAway.Name = "chkAway"
        Me.chkAway.Size = New System.Drawing.Size(265, 17)
        Me.chkAway.TabIndex = 6
        Me.chkAway.Text = "Sempre abrir a tela de confirmação de leitura..."
        Me.chkAway.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(225, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Configurações de descrições de circuitos..."
        '
        'chkBit
        '
        Me.chkBit.AutoSize = True
        Me.chkBit.Checked = True
        Me.chkBit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBit.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBit.Location = New System.Drawing.Point(20, 216)
        Me.chkBit.Name = "chkBit"
        Me.chkBit.Size = New System.Drawing.Size(421, 17)
        Me.chkBit.TabIndex = 8
        Me.chkBit.Text = "Abrir tela de confirmação e atualização de bitolas após cálculos dos quadros"
        Me.chkBit.UseVisualStyleBackColor = True
        '
        'frmDimensConfigDes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(575, 273)
        Me.Controls.Add(Me.chkBit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkAway)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.rdoAddDes)
        Me.Controls.Add(Me.rdoManterDes)
        Me.Controls.Add(Me.rdoAllREad)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmDimensConfigDes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuração para leitura de descrições..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rdoAllREad As System.Windows.Forms.RadioButton
    Friend WithEvents rdoManterDes As System.Windows.Forms.RadioButton
    Friend WithEvents rdoAddDes As System.Windows.Forms.RadioButton
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkAway As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkBit As System.Windows.Forms.CheckBox
End Class
