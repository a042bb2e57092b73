<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAmbiente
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
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.PBar1 = New System.Windows.Forms.ProgressBar()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnTextos1 = New System.Windows.Forms.ToolStripButton()
        Me.txtAmbiente = New System.Windows.Forms.TextBox()
        Me.tBarAmbiente = New System.Windows.Forms.ToolStrip()
        Me.tbtnnew = New System.Windows.Forms.ToolStripButton()
        Me.tbtnRename = New System.Windows.Forms.ToolStripButton()
        Me.tbtndelete = New System.Windows.Forms.ToolStripButton()
        Me.tbtnText = New System.Windows.Forms.ToolStripButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblQuant = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lstAmbiente = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblDestaque = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.tBarAmbiente.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.ForeColor = System.Drawing.Color.Maroon
        Me.lblInfo.Location = New System.Drawing.Point(24, 322)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(131, 13)
        Me.lblInfo.TabIndex = 11
        Me.lblInfo.Text = "Processando. Aguarde..."
        Me.lblInfo.Visible = False
        '
        'PBar1
        '
        Me.PBar1.Location = New System.Drawing.Point(27, 309)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(211, 10)
        Me.PBar1.TabIndex = 10
        Me.PBar1.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnTextos1})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Location = New System.Drawing.Point(201, 106)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(89, 28)
        Me.ToolStrip1.TabIndex = 17
        Me.ToolStrip1.Text = "Selecione a opção desejada"
        '
        'btnTextos1
        '
        Me.btnTextos1.ForeColor = System.Drawing.Color.Black
        Me.btnTextos1.Image = My.Resources.Resources.texto24x24
        Me.btnTextos1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTextos1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnTextos1.Name = "btnTextos1"
        Me.btnTextos1.Size = New System.Drawing.Size(69, 20)
        Me.btnTextos1.Text = "   Textos"
        Me.btnTextos1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTextos1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.btnTextos1.ToolTipText = "Novo ambiente a ser cadastrado"
        '
        'txtAmbiente
        '
        Me.txtAmbiente.Location = New System.Drawing.Point(94, 83)
        Me.txtAmbiente.Name = "txtAmbiente"
        Me.txtAmbiente.Size = New System.Drawing.Size(196, 22)
        Me.txtAmbiente.TabIndex = 7
        '
        'tBarAmbiente
        '
        Me.tBarAmbiente.AutoSize = False
        Me.tBarAmbiente.Dock = System.Windows.Forms.DockStyle.None
        Me.tBarAmbiente.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tBarAmbiente.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbtnnew, Me.tbtnRename, Me.tbtndelete, Me.tbtnText})
        Me.tBarAmbiente.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.tBarAmbiente.Location = New System.Drawing.Point(304, 80)
        Me.tBarAmbiente.Name = "tBarAmbiente"
        Me.tBarAmbiente.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tBarAmbiente.Size = New System.Drawing.Size(108, 214)
        Me.tBarAmbiente.TabIndex = 14
        Me.tBarAmbiente.Text = "Selecione a opção desejada"
        '
        'tbtnnew
        '
        Me.tbtnnew.ForeColor = System.Drawing.Color.Black
        Me.tbtnnew.Image = My.Resources.Resources.save24x24
        Me.tbtnnew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tbtnnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnnew.Name = "tbtnnew"
        Me.tbtnnew.Size = New System.Drawing.Size(106, 20)
        Me.tbtnnew.Text = "   Novo"
        Me.tbtnnew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tbtnnew.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbtnnew.ToolTipText = "Novo ambiente a ser cadastrado"
        '
        'tbtnRename
        '
        Me.tbtnRename.ForeColor = System.Drawing.Color.Black
        Me.tbtnRename.Image = My.Resources.Resources.rename224x24
        Me.tbtnRename.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tbtnRename.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnRename.Name = "tbtnRename"
        Me.tbtnRename.Size = New System.Drawing.Size(106, 20)
        Me.tbtnRename.Text = "   Renomear"
        Me.tbtnRename.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tbtnRename.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbtnRename.ToolTipText = "Renomear ambiente existente"
        '
        'tbtndelete
        '
        Me.tbtndelete.ForeColor = System.Drawing.Color.Black
        Me.tbtndelete.Image = My.Resources.Resources.delete224x24
        Me.tbtndelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tbtndelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtndelete.Name = "tbtndelete"
        Me.tbtndelete.Size = New System.Drawing.Size(106, 20)
        Me.tbtndelete.Text = "   Excluir"
        Me.tbtndelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tbtndelete.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbtndelete.ToolTipText = "Novo ambiente a ser cadastrado"
        '
        'tbtnText
        '
        Me.tbtnText.ForeColor = System.Drawing.Color.Black
        Me.tbtnText.Image = My.Resources.Resources.texto24x24
        Me.tbtnText.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tbtnText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnText.Name = "tbtnText"
        Me.tbtnText.Size = New System.Drawing.Size(106, 20)
        Me.tbtnText.Text = "   Textos"
        Me.tbtnText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tbtnText.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbtnText.ToolTipText = "Novo ambiente a ser cadastrado"
        Me.tbtnText.Visible = False
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(22, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Ambiente : "
        '
        'lblQuant
        '
        Me.lblQuant.ForeColor = System.Drawing.Color.Navy
        Me.lblQuant.Location = New System.Drawing.Point(101, 62)
        Me.lblQuant.Name = "lblQuant"
        Me.lblQuant.Size = New System.Drawing.Size(189, 17)
        Me.lblQuant.TabIndex = 5
        Me.lblQuant.Text = "-"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(22, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Quantidade : "
        '
        'lstAmbiente
        '
        Me.lstAmbiente.FormattingEnabled = True
        Me.lstAmbiente.Location = New System.Drawing.Point(25, 137)
        Me.lstAmbiente.Name = "lstAmbiente"
        Me.lstAmbiente.Size = New System.Drawing.Size(265, 160)
        Me.lstAmbiente.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(22, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(390, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Defina qual o ambiente que está relacionado aos objetos selecionados no projeto.." & _
    "."
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(22, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(188, 17)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Textos encontrados no ambiente :"
        '
        'btnOk
        '
        Me.btnOk.ForeColor = System.Drawing.Color.Black
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.Location = New System.Drawing.Point(262, 311)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(71, 24)
        Me.btnOk.TabIndex = 12
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(340, 311)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "&Cancelar"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblDestaque
        '
        Me.lblDestaque.BackColor = System.Drawing.Color.Transparent
        Me.lblDestaque.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDestaque.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestaque.ForeColor = System.Drawing.Color.Black
        Me.lblDestaque.Location = New System.Drawing.Point(12, 2)
        Me.lblDestaque.Name = "lblDestaque"
        Me.lblDestaque.Size = New System.Drawing.Size(153, 18)
        Me.lblDestaque.TabIndex = 37
        Me.lblDestaque.Text = "Informe o ambiente :"
        Me.lblDestaque.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmAmbiente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(423, 341)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtAmbiente)
        Me.Controls.Add(Me.lblDestaque)
        Me.Controls.Add(Me.tBarAmbiente)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblQuant)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lstAmbiente)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAmbiente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Autopower - Automação"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.tBarAmbiente.ResumeLayout(False)
        Me.tBarAmbiente.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lstAmbiente As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAmbiente As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblQuant As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents tBarAmbiente As System.Windows.Forms.ToolStrip
    Friend WithEvents tbtnnew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnRename As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtndelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnText As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnTextos1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblDestaque As System.Windows.Forms.Label
End Class
