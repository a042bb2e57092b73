<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlteraDPS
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
        Me.cbo_DPS = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.txt_NUM_PEB_NOTA4 = New System.Windows.Forms.TextBox()
        Me.lblNota4 = New System.Windows.Forms.Label()
        Me.btnNota4 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cbo_DPS
        '
        Me.cbo_DPS.FormattingEnabled = True
        Me.cbo_DPS.Location = New System.Drawing.Point(214, 58)
        Me.cbo_DPS.Name = "cbo_DPS"
        Me.cbo_DPS.Size = New System.Drawing.Size(89, 21)
        Me.cbo_DPS.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(184, 16)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "Valor NP do novo DPS projetado :"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(389, 44)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Em casos no qual o DPS selecionado não satisfazem os cálculos dos riscos, é possív" &
    "el recalcular os valores finais alterando o DPS desejado. Selecione abaixo o novo" &
    " DPS a ser considerado no cálculos..."
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(309, 116)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(73, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "&Cancelar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.Location = New System.Drawing.Point(214, 116)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(89, 23)
        Me.btnCalc.TabIndex = 2
        Me.btnCalc.Text = "&Recalcular..."
        Me.btnCalc.UseVisualStyleBackColor = True
        '
        'txt_NUM_PEB_NOTA4
        '
        Me.txt_NUM_PEB_NOTA4.Location = New System.Drawing.Point(309, 58)
        Me.txt_NUM_PEB_NOTA4.Name = "txt_NUM_PEB_NOTA4"
        Me.txt_NUM_PEB_NOTA4.Size = New System.Drawing.Size(73, 22)
        Me.txt_NUM_PEB_NOTA4.TabIndex = 1
        Me.txt_NUM_PEB_NOTA4.Visible = False
        '
        'lblNota4
        '
        Me.lblNota4.Location = New System.Drawing.Point(5, 91)
        Me.lblNota4.Name = "lblNota4"
        Me.lblNota4.Size = New System.Drawing.Size(203, 16)
        Me.lblNota4.TabIndex = 41
        Me.lblNota4.Text = "Para mais informações sobre a Nota4: "
        Me.lblNota4.Visible = False
        '
        'btnNota4
        '
        Me.btnNota4.Location = New System.Drawing.Point(214, 87)
        Me.btnNota4.Name = "btnNota4"
        Me.btnNota4.Size = New System.Drawing.Size(168, 23)
        Me.btnNota4.TabIndex = 42
        Me.btnNota4.Text = "&Mais informações"
        Me.btnNota4.UseVisualStyleBackColor = True
        Me.btnNota4.Visible = False
        '
        'frmAlteraDPS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 147)
        Me.Controls.Add(Me.btnNota4)
        Me.Controls.Add(Me.txt_NUM_PEB_NOTA4)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbo_DPS)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblNota4)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAlteraDPS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Alteração de DPS - SPDA"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbo_DPS As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btnClose As Button
    Friend WithEvents btnCalc As Button
    Friend WithEvents txt_NUM_PEB_NOTA4 As TextBox
    Friend WithEvents lblNota4 As Label
    Friend WithEvents btnNota4 As Button
End Class
