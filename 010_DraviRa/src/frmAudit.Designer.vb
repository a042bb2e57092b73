<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAudit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAudit))
        Me.lblTit = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstOptions = New System.Windows.Forms.CheckedListBox()
        Me.trvAuditResult = New System.Windows.Forms.TreeView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnAudit = New System.Windows.Forms.Button()
        Me.pBar1 = New System.Windows.Forms.ProgressBar()
        Me.pBar2 = New System.Windows.Forms.ProgressBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.chkDestaque = New System.Windows.Forms.CheckBox()
        Me.chkZoom = New System.Windows.Forms.CheckBox()
        Me.lblObs = New System.Windows.Forms.Label()
        Me.lblWait = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTit
        '
        Me.lblTit.AutoSize = True
        Me.lblTit.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTit.Location = New System.Drawing.Point(8, 5)
        Me.lblTit.Name = "lblTit"
        Me.lblTit.Size = New System.Drawing.Size(325, 13)
        Me.lblTit.TabIndex = 0
        Me.lblTit.Text = "Ferramenta de auditoria de informações - Dados do projeto..."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(703, 42)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'lstOptions
        '
        Me.lstOptions.BackColor = System.Drawing.SystemColors.Control
        Me.lstOptions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstOptions.FormattingEnabled = True
        Me.lstOptions.Location = New System.Drawing.Point(11, 58)
        Me.lstOptions.Name = "lstOptions"
        Me.lstOptions.Size = New System.Drawing.Size(700, 102)
        Me.lstOptions.TabIndex = 3
        '
        'trvAuditResult
        '
        Me.trvAuditResult.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trvAuditResult.Location = New System.Drawing.Point(11, 166)
        Me.trvAuditResult.Name = "trvAuditResult"
        Me.trvAuditResult.Size = New System.Drawing.Size(700, 297)
        Me.trvAuditResult.TabIndex = 4
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(641, 570)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(72, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnAudit
        '
        Me.btnAudit.Location = New System.Drawing.Point(479, 570)
        Me.btnAudit.Name = "btnAudit"
        Me.btnAudit.Size = New System.Drawing.Size(154, 23)
        Me.btnAudit.TabIndex = 6
        Me.btnAudit.Text = "&Iniciar verificação..."
        Me.btnAudit.UseVisualStyleBackColor = True
        '
        'pBar1
        '
        Me.pBar1.Location = New System.Drawing.Point(479, 542)
        Me.pBar1.Name = "pBar1"
        Me.pBar1.Size = New System.Drawing.Size(233, 10)
        Me.pBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pBar1.TabIndex = 7
        Me.pBar1.Visible = False
        '
        'pBar2
        '
        Me.pBar2.ForeColor = System.Drawing.Color.DarkOliveGreen
        Me.pBar2.Location = New System.Drawing.Point(479, 554)
        Me.pBar2.Name = "pBar2"
        Me.pBar2.Size = New System.Drawing.Size(233, 10)
        Me.pBar2.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pBar2.TabIndex = 9
        Me.pBar2.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 512)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(703, 31)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Em alguns casos, a leitura dos dados do projeto podem demorar alguns segundos a m" & _
    "ais do que o normal, depende do tamanho do projeto e da avaliação a ser execut" & _
    "ada..."
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(737, 12)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(480, 283)
        Me.DataGridView1.TabIndex = 11
        '
        'DataGridView2
        '
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(737, 301)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.Size = New System.Drawing.Size(480, 232)
        Me.DataGridView2.TabIndex = 12
        '
        'chkDestaque
        '
        Me.chkDestaque.AutoSize = True
        Me.chkDestaque.Checked = True
        Me.chkDestaque.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDestaque.Location = New System.Drawing.Point(11, 549)
        Me.chkDestaque.Name = "chkDestaque"
        Me.chkDestaque.Size = New System.Drawing.Size(188, 17)
        Me.chkDestaque.TabIndex = 13
        Me.chkDestaque.Text = "Selecionar objeto para destacar"
        Me.chkDestaque.UseVisualStyleBackColor = True
        '
        'chkZoom
        '
        Me.chkZoom.AutoSize = True
        Me.chkZoom.Checked = True
        Me.chkZoom.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkZoom.Location = New System.Drawing.Point(11, 572)
        Me.chkZoom.Name = "chkZoom"
        Me.chkZoom.Size = New System.Drawing.Size(414, 17)
        Me.chkZoom.TabIndex = 14
        Me.chkZoom.Text = "Executar comando de Zoom quando existir objeto relacionado à auditoria..."
        Me.chkZoom.UseVisualStyleBackColor = True
        '
        'lblObs
        '
        Me.lblObs.ForeColor = System.Drawing.Color.Navy
        Me.lblObs.Location = New System.Drawing.Point(11, 468)
        Me.lblObs.Name = "lblObs"
        Me.lblObs.Size = New System.Drawing.Size(699, 31)
        Me.lblObs.TabIndex = 15
        Me.lblObs.Text = "-"
        '
        'lblWait
        '
        Me.lblWait.BackColor = System.Drawing.Color.IndianRed
        Me.lblWait.ForeColor = System.Drawing.Color.White
        Me.lblWait.Location = New System.Drawing.Point(20, 437)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(685, 16)
        Me.lblWait.TabIndex = 16
        Me.lblWait.Text = "Aguarde. Analisando desenho. Este procedimento pode demorar alguns minutos..."
        Me.lblWait.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblWait.Visible = False
        '
        'frmAudit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(723, 599)
        Me.Controls.Add(Me.lblWait)
        Me.Controls.Add(Me.lblObs)
        Me.Controls.Add(Me.chkZoom)
        Me.Controls.Add(Me.chkDestaque)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.pBar2)
        Me.Controls.Add(Me.pBar1)
        Me.Controls.Add(Me.btnAudit)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.trvAuditResult)
        Me.Controls.Add(Me.lstOptions)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTit)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAudit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Auditoria de dados e objetos...."
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTit As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstOptions As System.Windows.Forms.CheckedListBox
    Friend WithEvents trvAuditResult As System.Windows.Forms.TreeView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnAudit As System.Windows.Forms.Button
    Friend WithEvents pBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents pBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents chkDestaque As System.Windows.Forms.CheckBox
    Friend WithEvents chkZoom As System.Windows.Forms.CheckBox
    Friend WithEvents lblObs As System.Windows.Forms.Label
    Friend WithEvents lblWait As System.Windows.Forms.Label
End Class
