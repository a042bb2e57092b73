<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLayers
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstLayer = New System.Windows.Forms.ListBox()
        Me.lblSubTit = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.txtLayerSelected = New System.Windows.Forms.TextBox()
        Me.btnSelectLayer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(441, 48)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Visualização e seleção de layers - Encontra-se na lista abaixo todos os layers re" & _
    "conhecidos no projeto corrente. Em caso de dúvidas, entre em contato com nosso d" & _
    "epartamento de suporte técnico..."
        '
        'lstLayer
        '
        Me.lstLayer.FormattingEnabled = True
        Me.lstLayer.Location = New System.Drawing.Point(10, 56)
        Me.lstLayer.Name = "lstLayer"
        Me.lstLayer.ScrollAlwaysVisible = True
        Me.lstLayer.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstLayer.Size = New System.Drawing.Size(429, 199)
        Me.lstLayer.TabIndex = 2
        '
        'lblSubTit
        '
        Me.lblSubTit.Location = New System.Drawing.Point(10, 258)
        Me.lblSubTit.Name = "lblSubTit"
        Me.lblSubTit.Size = New System.Drawing.Size(429, 17)
        Me.lblSubTit.TabIndex = 3
        Me.lblSubTit.Text = "O usuário pode selecionar mais de um layer se desejar. Layers selecionados:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(364, 315)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(258, 315)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(96, 23)
        Me.btnSelect.TabIndex = 12
        Me.btnSelect.Text = "&Salvar"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'txtLayerSelected
        '
        Me.txtLayerSelected.BackColor = System.Drawing.SystemColors.Control
        Me.txtLayerSelected.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLayerSelected.Location = New System.Drawing.Point(10, 277)
        Me.txtLayerSelected.Multiline = True
        Me.txtLayerSelected.Name = "txtLayerSelected"
        Me.txtLayerSelected.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLayerSelected.Size = New System.Drawing.Size(429, 32)
        Me.txtLayerSelected.TabIndex = 13
        '
        'btnSelectLayer
        '
        Me.btnSelectLayer.Location = New System.Drawing.Point(13, 315)
        Me.btnSelectLayer.Name = "btnSelectLayer"
        Me.btnSelectLayer.Size = New System.Drawing.Size(158, 23)
        Me.btnSelectLayer.TabIndex = 14
        Me.btnSelectLayer.Text = "&Selecionar no desenho"
        Me.btnSelectLayer.UseVisualStyleBackColor = True
        '
        'frmLayers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(451, 343)
        Me.Controls.Add(Me.btnSelectLayer)
        Me.Controls.Add(Me.txtLayerSelected)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblSubTit)
        Me.Controls.Add(Me.lstLayer)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmLayers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visualização dos layers do projeto"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstLayer As System.Windows.Forms.ListBox
    Friend WithEvents lblSubTit As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents txtLayerSelected As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectLayer As System.Windows.Forms.Button
End Class
