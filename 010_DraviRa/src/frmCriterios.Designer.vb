<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCriterios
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
    'Modificação pode ser feita usando o Windows Form Designer.  
    'Não a modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkCIndiretos = New System.Windows.Forms.CheckBox()
        Me.chkCurtoCircuito = New System.Windows.Forms.CheckBox()
        Me.chkSobrecarga = New System.Windows.Forms.CheckBox()
        Me.chkQuedaTensao = New System.Windows.Forms.CheckBox()
        Me.chkCapacidade = New System.Windows.Forms.CheckBox()
        Me.chkSMinima = New System.Windows.Forms.CheckBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(276, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Selecione abaixo as opções de critérios utilizados para que o cálculo da seção se" & _
    "ja efetuado..."
        '
        'chkCIndiretos
        '
        Me.chkCIndiretos.AutoSize = True
        Me.chkCIndiretos.Location = New System.Drawing.Point(31, 171)
        Me.chkCIndiretos.Name = "chkCIndiretos"
        Me.chkCIndiretos.Size = New System.Drawing.Size(190, 17)
        Me.chkCIndiretos.TabIndex = 12
        Me.chkCIndiretos.Text = "Proteção contra Contatos Indiretos"
        Me.chkCIndiretos.UseVisualStyleBackColor = True
        '
        'chkCurtoCircuito
        '
        Me.chkCurtoCircuito.AutoSize = True
        Me.chkCurtoCircuito.Location = New System.Drawing.Point(31, 145)
        Me.chkCurtoCircuito.Name = "chkCurtoCircuito"
        Me.chkCurtoCircuito.Size = New System.Drawing.Size(231, 17)
        Me.chkCurtoCircuito.TabIndex = 11
        Me.chkCurtoCircuito.Text = "Proteção contra Correntes de Curto-Circuito"
        Me.chkCurtoCircuito.UseVisualStyleBackColor = True
        '
        'chkSobrecarga
        '
        Me.chkSobrecarga.AutoSize = True
        Me.chkSobrecarga.Location = New System.Drawing.Point(31, 119)
        Me.chkSobrecarga.Name = "chkSobrecarga"
        Me.chkSobrecarga.Size = New System.Drawing.Size(223, 17)
        Me.chkSobrecarga.TabIndex = 10
        Me.chkSobrecarga.Text = "Proteção contra Correntes de Sobrecarga"
        Me.chkSobrecarga.UseVisualStyleBackColor = True
        '
        'chkQuedaTensao
        '
        Me.chkQuedaTensao.AutoSize = True
        Me.chkQuedaTensao.Location = New System.Drawing.Point(31, 93)
        Me.chkQuedaTensao.Name = "chkQuedaTensao"
        Me.chkQuedaTensao.Size = New System.Drawing.Size(112, 17)
        Me.chkQuedaTensao.TabIndex = 9
        Me.chkQuedaTensao.Text = "Queda de Tensão"
        Me.chkQuedaTensao.UseVisualStyleBackColor = True
        '
        'chkCapacidade
        '
        Me.chkCapacidade.AutoSize = True
        Me.chkCapacidade.Checked = True
        Me.chkCapacidade.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCapacidade.Enabled = False
        Me.chkCapacidade.Location = New System.Drawing.Point(31, 66)
        Me.chkCapacidade.Name = "chkCapacidade"
        Me.chkCapacidade.Size = New System.Drawing.Size(208, 17)
        Me.chkCapacidade.TabIndex = 8
        Me.chkCapacidade.Text = "Capacidade de Condução de Corrente"
        Me.chkCapacidade.UseVisualStyleBackColor = True
        '
        'chkSMinima
        '
        Me.chkSMinima.AutoSize = True
        Me.chkSMinima.Checked = True
        Me.chkSMinima.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSMinima.Enabled = False
        Me.chkSMinima.Location = New System.Drawing.Point(31, 40)
        Me.chkSMinima.Name = "chkSMinima"
        Me.chkSMinima.Size = New System.Drawing.Size(95, 17)
        Me.chkSMinima.TabIndex = 7
        Me.chkSMinima.Text = "Seção Mínima"
        Me.chkSMinima.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(205, 200)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancelar.TabIndex = 13
        Me.cmdCancelar.Text = "&Sair"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(119, 200)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 14
        Me.cmdOk.Text = "&Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'frmCriterios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 233)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.chkCIndiretos)
        Me.Controls.Add(Me.chkCurtoCircuito)
        Me.Controls.Add(Me.chkSobrecarga)
        Me.Controls.Add(Me.chkQuedaTensao)
        Me.Controls.Add(Me.chkCapacidade)
        Me.Controls.Add(Me.chkSMinima)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmCriterios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleção de critérios"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkCIndiretos As System.Windows.Forms.CheckBox
    Friend WithEvents chkCurtoCircuito As System.Windows.Forms.CheckBox
    Friend WithEvents chkSobrecarga As System.Windows.Forms.CheckBox
    Friend WithEvents chkQuedaTensao As System.Windows.Forms.CheckBox
    Friend WithEvents chkCapacidade As System.Windows.Forms.CheckBox
    Friend WithEvents chkSMinima As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
End Class
