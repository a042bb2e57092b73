<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFluxoLuminoso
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFluxoLuminoso))
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.dbgFluxoLuminoso = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEleLeg = New System.Windows.Forms.TextBox()
        Me.cbdLuminaria = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFluxoHor = New System.Windows.Forms.TextBox()
        Me.TxtFluxoVer = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        CType(Me.dbgFluxoLuminoso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(522, 439)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(83, 25)
        Me.btnOk.TabIndex = 7
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        Me.btnOk.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(614, 439)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(68, 25)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'dbgFluxoLuminoso
        '
        Me.dbgFluxoLuminoso.AllowUserToAddRows = False
        Me.dbgFluxoLuminoso.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Azure
        Me.dbgFluxoLuminoso.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dbgFluxoLuminoso.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dbgFluxoLuminoso.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbgFluxoLuminoso.Location = New System.Drawing.Point(8, 103)
        Me.dbgFluxoLuminoso.Name = "dbgFluxoLuminoso"
        Me.dbgFluxoLuminoso.Size = New System.Drawing.Size(674, 329)
        Me.dbgFluxoLuminoso.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 443)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Filtro de objetos: (digite para buscar)"
        '
        'txtEleLeg
        '
        Me.txtEleLeg.Location = New System.Drawing.Point(208, 440)
        Me.txtEleLeg.Name = "txtEleLeg"
        Me.txtEleLeg.Size = New System.Drawing.Size(286, 22)
        Me.txtEleLeg.TabIndex = 6
        '
        'cbdLuminaria
        '
        Me.cbdLuminaria.FormattingEnabled = True
        Me.cbdLuminaria.Location = New System.Drawing.Point(158, 10)
        Me.cbdLuminaria.Name = "cbdLuminaria"
        Me.cbdLuminaria.Size = New System.Drawing.Size(524, 21)
        Me.cbdLuminaria.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Luminária:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(145, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Fluxo luminoso horizontal:"
        '
        'txtFluxoHor
        '
        Me.txtFluxoHor.Location = New System.Drawing.Point(158, 36)
        Me.txtFluxoHor.Name = "txtFluxoHor"
        Me.txtFluxoHor.Size = New System.Drawing.Size(93, 22)
        Me.txtFluxoHor.TabIndex = 1
        '
        'TxtFluxoVer
        '
        Me.TxtFluxoVer.Location = New System.Drawing.Point(401, 36)
        Me.TxtFluxoVer.Name = "TxtFluxoVer"
        Me.TxtFluxoVer.Size = New System.Drawing.Size(93, 22)
        Me.TxtFluxoVer.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(266, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Fluxo luminoso vertical:"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(522, 37)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(77, 23)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(606, 37)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(76, 23)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "&Excluir"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(675, 29)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'frmFluxoLuminoso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 470)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.TxtFluxoVer)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtFluxoHor)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbdLuminaria)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtEleLeg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dbgFluxoLuminoso)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnClose)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmFluxoLuminoso"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tabela de fluxo luminoso"
        CType(Me.dbgFluxoLuminoso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents dbgFluxoLuminoso As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEleLeg As System.Windows.Forms.TextBox
    Friend WithEvents cbdLuminaria As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFluxoHor As System.Windows.Forms.TextBox
    Friend WithEvents TxtFluxoVer As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
