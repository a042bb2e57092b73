<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVisAllObjectDetail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVisAllObjectDetail))
        Me.chkObj = New System.Windows.Forms.CheckBox()
        Me.chkTub = New System.Windows.Forms.CheckBox()
        Me.qtdTotal = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.qtdObjectSel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnCancelSel = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnConsult = New System.Windows.Forms.Button()
        Me.trvVisObj = New System.Windows.Forms.TreeView()
        Me.SuspendLayout()
        '
        'chkObj
        '
        Me.chkObj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkObj.AutoSize = True
        Me.chkObj.Checked = True
        Me.chkObj.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkObj.Location = New System.Drawing.Point(269, 400)
        Me.chkObj.Name = "chkObj"
        Me.chkObj.Size = New System.Drawing.Size(118, 17)
        Me.chkObj.TabIndex = 161
        Me.chkObj.Text = "Consultar objetos"
        Me.chkObj.UseVisualStyleBackColor = True
        '
        'chkTub
        '
        Me.chkTub.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTub.AutoSize = True
        Me.chkTub.Checked = True
        Me.chkTub.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTub.Location = New System.Drawing.Point(269, 423)
        Me.chkTub.Name = "chkTub"
        Me.chkTub.Size = New System.Drawing.Size(215, 17)
        Me.chkTub.TabIndex = 160
        Me.chkTub.Text = "Consultar tubulações/infra-estrutura"
        Me.chkTub.UseVisualStyleBackColor = True
        '
        'qtdTotal
        '
        Me.qtdTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtdTotal.AutoSize = True
        Me.qtdTotal.ForeColor = System.Drawing.Color.Navy
        Me.qtdTotal.Location = New System.Drawing.Point(220, 405)
        Me.qtdTotal.Name = "qtdTotal"
        Me.qtdTotal.Size = New System.Drawing.Size(11, 13)
        Me.qtdTotal.TabIndex = 158
        Me.qtdTotal.Text = "-"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 405)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(207, 13)
        Me.Label3.TabIndex = 157
        Me.Label3.Text = "Quantidade de objetos (seleção DWG):"
        '
        'qtdObjectSel
        '
        Me.qtdObjectSel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.qtdObjectSel.AutoSize = True
        Me.qtdObjectSel.ForeColor = System.Drawing.Color.Navy
        Me.qtdObjectSel.Location = New System.Drawing.Point(220, 423)
        Me.qtdObjectSel.Name = "qtdObjectSel"
        Me.qtdObjectSel.Size = New System.Drawing.Size(11, 13)
        Me.qtdObjectSel.TabIndex = 156
        Me.qtdObjectSel.Text = "-"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 423)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 13)
        Me.Label1.TabIndex = 155
        Me.Label1.Text = "Quantidade de objetos selecionados:"
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(633, -1)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(174, 16)
        Me.Label18.TabIndex = 154
        Me.Label18.Text = "Visualização de dados..."
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label18.Visible = False
        '
        'btnCancelSel
        '
        Me.btnCancelSel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelSel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCancelSel.Location = New System.Drawing.Point(705, 410)
        Me.btnCancelSel.Name = "btnCancelSel"
        Me.btnCancelSel.Size = New System.Drawing.Size(88, 26)
        Me.btnCancelSel.TabIndex = 151
        Me.btnCancelSel.Text = "&Fechar"
        Me.btnCancelSel.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.Location = New System.Drawing.Point(5, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(788, 45)
        Me.Label16.TabIndex = 150
        Me.Label16.Text = resources.GetString("Label16.Text")
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(5, 4)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(222, 13)
        Me.Label17.TabIndex = 149
        Me.Label17.Text = "Detalhamento de objetos - Informações..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnConsult
        '
        Me.btnConsult.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConsult.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnConsult.Location = New System.Drawing.Point(543, 410)
        Me.btnConsult.Name = "btnConsult"
        Me.btnConsult.Size = New System.Drawing.Size(156, 26)
        Me.btnConsult.TabIndex = 162
        Me.btnConsult.Text = "&Consultar dados..."
        Me.btnConsult.UseVisualStyleBackColor = False
        '
        'trvVisObj
        '
        Me.trvVisObj.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trvVisObj.Location = New System.Drawing.Point(8, 68)
        Me.trvVisObj.Name = "trvVisObj"
        Me.trvVisObj.Size = New System.Drawing.Size(785, 326)
        Me.trvVisObj.TabIndex = 163
        '
        'frmVisAllObjectDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(803, 443)
        Me.Controls.Add(Me.trvVisObj)
        Me.Controls.Add(Me.btnConsult)
        Me.Controls.Add(Me.chkObj)
        Me.Controls.Add(Me.chkTub)
        Me.Controls.Add(Me.qtdTotal)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.qtdObjectSel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.btnCancelSel)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmVisAllObjectDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visualização de objetos com detalhes relacionados..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkObj As System.Windows.Forms.CheckBox
    Friend WithEvents chkTub As System.Windows.Forms.CheckBox
    Friend WithEvents qtdTotal As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents qtdObjectSel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnCancelSel As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnConsult As System.Windows.Forms.Button
    Friend WithEvents trvVisObj As System.Windows.Forms.TreeView
End Class
