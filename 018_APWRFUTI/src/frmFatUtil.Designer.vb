<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFatUtil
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFatUtil))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cbdLuminaria = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tdgFatUtil = New System.Windows.Forms.DataGridView()
        Me.cmsFluxoLum = New System.Windows.Forms.Button()
        Me.cmsIntLum = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.optUpdProjAtual = New System.Windows.Forms.RadioButton()
        Me.optUpdAllProject = New System.Windows.Forms.RadioButton()
        Me.lisReflec = New System.Windows.Forms.CheckedListBox()
        Me.txtExport = New System.Windows.Forms.RichTextBox()
        Me.pBar = New System.Windows.Forms.ProgressBar()
        CType(Me.tdgFatUtil, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbdLuminaria
        '
        Me.cbdLuminaria.FormattingEnabled = True
        Me.cbdLuminaria.Location = New System.Drawing.Point(73, 45)
        Me.cbdLuminaria.Name = "cbdLuminaria"
        Me.cbdLuminaria.Size = New System.Drawing.Size(692, 21)
        Me.cbdLuminaria.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Luminária:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(758, 34)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Reflectâncias:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(7, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(323, 132)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'tdgFatUtil
        '
        Me.tdgFatUtil.AllowUserToAddRows = False
        Me.tdgFatUtil.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tdgFatUtil.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.tdgFatUtil.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tdgFatUtil.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tdgFatUtil.Location = New System.Drawing.Point(10, 229)
        Me.tdgFatUtil.Name = "tdgFatUtil"
        Me.tdgFatUtil.Size = New System.Drawing.Size(755, 189)
        Me.tdgFatUtil.TabIndex = 9
        '
        'cmsFluxoLum
        '
        Me.cmsFluxoLum.Location = New System.Drawing.Point(10, 449)
        Me.cmsFluxoLum.Name = "cmsFluxoLum"
        Me.cmsFluxoLum.Size = New System.Drawing.Size(140, 23)
        Me.cmsFluxoLum.TabIndex = 10
        Me.cmsFluxoLum.Text = "Fluxos Luminosos"
        Me.cmsFluxoLum.UseVisualStyleBackColor = True
        '
        'cmsIntLum
        '
        Me.cmsIntLum.Location = New System.Drawing.Point(156, 449)
        Me.cmsIntLum.Name = "cmsIntLum"
        Me.cmsIntLum.Size = New System.Drawing.Size(140, 23)
        Me.cmsIntLum.TabIndex = 11
        Me.cmsIntLum.Text = " Intensidades Luminosas"
        Me.cmsIntLum.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 425)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(293, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Parâmetros de iluminamento (Método Ponto a Ponto):"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(666, 479)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(99, 23)
        Me.btnClose.TabIndex = 13
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(666, 449)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(99, 23)
        Me.btnOk.TabIndex = 14
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        Me.btnOk.Visible = False
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Location = New System.Drawing.Point(10, 479)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(86, 23)
        Me.btnHelp.TabIndex = 15
        Me.btnHelp.Text = "&Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'optUpdProjAtual
        '
        Me.optUpdProjAtual.AutoSize = True
        Me.optUpdProjAtual.Location = New System.Drawing.Point(320, 425)
        Me.optUpdProjAtual.Name = "optUpdProjAtual"
        Me.optUpdProjAtual.Size = New System.Drawing.Size(448, 17)
        Me.optUpdProjAtual.TabIndex = 16
        Me.optUpdProjAtual.Text = "Somente para este projeto (Os dados não serão visualizados em outros projetos...)"
        Me.optUpdProjAtual.UseVisualStyleBackColor = True
        '
        'optUpdAllProject
        '
        Me.optUpdAllProject.AutoSize = True
        Me.optUpdAllProject.Checked = True
        Me.optUpdAllProject.Location = New System.Drawing.Point(320, 450)
        Me.optUpdAllProject.Name = "optUpdAllProject"
        Me.optUpdAllProject.Size = New System.Drawing.Size(142, 17)
        Me.optUpdAllProject.TabIndex = 17
        Me.optUpdAllProject.TabStop = True
        Me.optUpdAllProject.Text = "Para Todos os projetos"
        Me.optUpdAllProject.UseVisualStyleBackColor = True
        '
        'lisReflec
        '
        Me.lisReflec.FormattingEnabled = True
        Me.lisReflec.Items.AddRange(New Object() {"853", "851", "831", "753", "751", "733", "731", "711", "551", "531", "511", "331", "311"})
        Me.lisReflec.Location = New System.Drawing.Point(336, 80)
        Me.lisReflec.MultiColumn = True
        Me.lisReflec.Name = "lisReflec"
        Me.lisReflec.Size = New System.Drawing.Size(429, 140)
        Me.lisReflec.TabIndex = 18
        '
        'txtExport
        '
        Me.txtExport.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtExport.Location = New System.Drawing.Point(798, 92)
        Me.txtExport.Name = "txtExport"
        Me.txtExport.Size = New System.Drawing.Size(126, 326)
        Me.txtExport.TabIndex = 19
        Me.txtExport.Text = ""
        '
        'pBar
        '
        Me.pBar.Location = New System.Drawing.Point(102, 479)
        Me.pBar.Name = "pBar"
        Me.pBar.Size = New System.Drawing.Size(522, 23)
        Me.pBar.Step = 1
        Me.pBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pBar.TabIndex = 20
        Me.pBar.Visible = False
        '
        'frmFatUtil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(772, 509)
        Me.Controls.Add(Me.pBar)
        Me.Controls.Add(Me.txtExport)
        Me.Controls.Add(Me.lisReflec)
        Me.Controls.Add(Me.optUpdAllProject)
        Me.Controls.Add(Me.optUpdProjAtual)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmsIntLum)
        Me.Controls.Add(Me.cmsFluxoLum)
        Me.Controls.Add(Me.tdgFatUtil)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cbdLuminaria)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmFatUtil"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fator de utilização"
        CType(Me.tdgFatUtil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbdLuminaria As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tdgFatUtil As System.Windows.Forms.DataGridView
    Friend WithEvents cmsFluxoLum As System.Windows.Forms.Button
    Friend WithEvents cmsIntLum As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents optUpdProjAtual As System.Windows.Forms.RadioButton
    Friend WithEvents optUpdAllProject As System.Windows.Forms.RadioButton
    Friend WithEvents lisReflec As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtExport As System.Windows.Forms.RichTextBox
    Friend WithEvents pBar As System.Windows.Forms.ProgressBar
End Class
