<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelObject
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelObject))
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LstObjSelected = New System.Windows.Forms.CheckedListBox()
        Me.pnlConfirmSel = New System.Windows.Forms.Button()
        Me.btnCancelSel = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.qtdObjectSel = New System.Windows.Forms.Label()
        Me.qtdTotal = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.chkVis = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(582, -1)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(174, 16)
        Me.Label18.TabIndex = 141
        Me.Label18.Text = "Confirmação de seleção..."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label18.Visible = False
        '
        'LstObjSelected
        '
        Me.LstObjSelected.FormattingEnabled = True
        Me.LstObjSelected.Location = New System.Drawing.Point(9, 66)
        Me.LstObjSelected.Name = "LstObjSelected"
        Me.LstObjSelected.Size = New System.Drawing.Size(735, 191)
        Me.LstObjSelected.TabIndex = 140
        '
        'pnlConfirmSel
        '
        Me.pnlConfirmSel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlConfirmSel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.pnlConfirmSel.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlConfirmSel.Location = New System.Drawing.Point(420, 295)
        Me.pnlConfirmSel.Name = "pnlConfirmSel"
        Me.pnlConfirmSel.Size = New System.Drawing.Size(184, 26)
        Me.pnlConfirmSel.TabIndex = 139
        Me.pnlConfirmSel.Text = "Confirmar seleção"
        Me.pnlConfirmSel.UseVisualStyleBackColor = False
        '
        'btnCancelSel
        '
        Me.btnCancelSel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelSel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCancelSel.Location = New System.Drawing.Point(610, 295)
        Me.btnCancelSel.Name = "btnCancelSel"
        Me.btnCancelSel.Size = New System.Drawing.Size(134, 26)
        Me.btnCancelSel.TabIndex = 138
        Me.btnCancelSel.Text = "&Cancelar seleção"
        Me.btnCancelSel.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(9, 19)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(736, 45)
        Me.Label16.TabIndex = 137
        Me.Label16.Text = resources.GetString("Label16.Text")
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(9, 3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(185, 13)
        Me.Label17.TabIndex = 136
        Me.Label17.Text = "Objetos selecionados no desenho:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 299)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 13)
        Me.Label1.TabIndex = 142
        Me.Label1.Text = "Quantidade de objetos selecionados:"
        '
        'qtdObjectSel
        '
        Me.qtdObjectSel.AutoSize = True
        Me.qtdObjectSel.ForeColor = System.Drawing.Color.Navy
        Me.qtdObjectSel.Location = New System.Drawing.Point(224, 299)
        Me.qtdObjectSel.Name = "qtdObjectSel"
        Me.qtdObjectSel.Size = New System.Drawing.Size(11, 13)
        Me.qtdObjectSel.TabIndex = 143
        Me.qtdObjectSel.Text = "-"
        '
        'qtdTotal
        '
        Me.qtdTotal.AutoSize = True
        Me.qtdTotal.ForeColor = System.Drawing.Color.Navy
        Me.qtdTotal.Location = New System.Drawing.Point(224, 281)
        Me.qtdTotal.Name = "qtdTotal"
        Me.qtdTotal.Size = New System.Drawing.Size(11, 13)
        Me.qtdTotal.TabIndex = 145
        Me.qtdTotal.Text = "-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 281)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(207, 13)
        Me.Label3.TabIndex = 144
        Me.Label3.Text = "Quantidade de objetos (seleção DWG):"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 260)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(365, 13)
        Me.Label2.TabIndex = 146
        Me.Label2.Text = "(*) - Objetos que estão cadastrados no banco de dados de símbolos..."
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(420, 263)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(152, 17)
        Me.chkAll.TabIndex = 147
        Me.chkAll.Text = "Selecionar todos da lista"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'chkVis
        '
        Me.chkVis.AutoSize = True
        Me.chkVis.Location = New System.Drawing.Point(606, 263)
        Me.chkVis.Name = "chkVis"
        Me.chkVis.Size = New System.Drawing.Size(138, 17)
        Me.chkVis.TabIndex = 148
        Me.chkVis.Text = "Dar zoom no objeto..."
        Me.chkVis.UseVisualStyleBackColor = True
        '
        'frmSelObject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 327)
        Me.Controls.Add(Me.chkVis)
        Me.Controls.Add(Me.chkAll)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.qtdTotal)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.qtdObjectSel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.LstObjSelected)
        Me.Controls.Add(Me.pnlConfirmSel)
        Me.Controls.Add(Me.btnCancelSel)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSelObject"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Confirmação de seleção de objetos..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents LstObjSelected As System.Windows.Forms.CheckedListBox
    Friend WithEvents pnlConfirmSel As System.Windows.Forms.Button
    Friend WithEvents btnCancelSel As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents qtdObjectSel As System.Windows.Forms.Label
    Friend WithEvents qtdTotal As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents chkVis As System.Windows.Forms.CheckBox
End Class
