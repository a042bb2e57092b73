<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTSaida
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
        Me.btnOk = New System.Windows.Forms.Button()
        Me.txtTipoSaida = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblQuant = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.PBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tBarAmbiente = New System.Windows.Forms.ToolStrip()
        Me.tbtnnew = New System.Windows.Forms.ToolStripButton()
        Me.tbtnRename = New System.Windows.Forms.ToolStripButton()
        Me.tbtndelete = New System.Windows.Forms.ToolStripButton()
        Me.lstTipoSaida = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDestaque = New System.Windows.Forms.Label()
        Me.tBarAmbiente.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.ForeColor = System.Drawing.Color.Black
        Me.btnOk.Location = New System.Drawing.Point(208, 279)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(68, 24)
        Me.btnOk.TabIndex = 17
        Me.btnOk.Text = "&Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'txtTipoSaida
        '
        Me.txtTipoSaida.Location = New System.Drawing.Point(107, 85)
        Me.txtTipoSaida.Name = "txtTipoSaida"
        Me.txtTipoSaida.Size = New System.Drawing.Size(142, 22)
        Me.txtTipoSaida.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(22, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Tipo de Saída :"
        '
        'lblQuant
        '
        Me.lblQuant.ForeColor = System.Drawing.Color.Navy
        Me.lblQuant.Location = New System.Drawing.Point(107, 63)
        Me.lblQuant.Name = "lblQuant"
        Me.lblQuant.Size = New System.Drawing.Size(176, 17)
        Me.lblQuant.TabIndex = 5
        Me.lblQuant.Text = "-"
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.ForeColor = System.Drawing.Color.Maroon
        Me.lblInfo.Location = New System.Drawing.Point(23, 292)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(166, 13)
        Me.lblInfo.TabIndex = 16
        Me.lblInfo.Text = "Processando dados. Aguarde..."
        Me.lblInfo.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(288, 279)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(68, 24)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "&Cancelar"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'PBar1
        '
        Me.PBar1.Location = New System.Drawing.Point(25, 279)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(136, 10)
        Me.PBar1.TabIndex = 15
        Me.PBar1.Visible = False
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(22, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Quantidade : "
        '
        'tBarAmbiente
        '
        Me.tBarAmbiente.AutoSize = False
        Me.tBarAmbiente.Dock = System.Windows.Forms.DockStyle.None
        Me.tBarAmbiente.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tBarAmbiente.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbtnnew, Me.tbtnRename, Me.tbtndelete})
        Me.tBarAmbiente.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.tBarAmbiente.Location = New System.Drawing.Point(263, 82)
        Me.tBarAmbiente.Name = "tBarAmbiente"
        Me.tBarAmbiente.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tBarAmbiente.Size = New System.Drawing.Size(89, 187)
        Me.tBarAmbiente.TabIndex = 15
        Me.tBarAmbiente.Text = "Selecione a opção desejada"
        '
        'tbtnnew
        '
        Me.tbtnnew.ForeColor = System.Drawing.Color.Black
        Me.tbtnnew.Image = My.Resources.Resources.save24x24
        Me.tbtnnew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tbtnnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtnnew.Name = "tbtnnew"
        Me.tbtnnew.Size = New System.Drawing.Size(87, 20)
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
        Me.tbtnRename.Size = New System.Drawing.Size(87, 20)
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
        Me.tbtndelete.Size = New System.Drawing.Size(87, 20)
        Me.tbtndelete.Text = "   Excluir"
        Me.tbtndelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.tbtndelete.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.tbtndelete.ToolTipText = "Novo ambiente a ser cadastrado"
        '
        'lstTipoSaida
        '
        Me.lstTipoSaida.FormattingEnabled = True
        Me.lstTipoSaida.Location = New System.Drawing.Point(25, 111)
        Me.lstTipoSaida.Name = "lstTipoSaida"
        Me.lstTipoSaida.Size = New System.Drawing.Size(224, 160)
        Me.lstTipoSaida.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(22, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(331, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Defina qual o tipo de saída que está relacionado aos objetos selecionados no proj" &
    "eto..."
        '
        'lblDestaque
        '
        Me.lblDestaque.BackColor = System.Drawing.Color.Transparent
        Me.lblDestaque.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDestaque.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestaque.ForeColor = System.Drawing.Color.Black
        Me.lblDestaque.Location = New System.Drawing.Point(8, 2)
        Me.lblDestaque.Name = "lblDestaque"
        Me.lblDestaque.Size = New System.Drawing.Size(153, 18)
        Me.lblDestaque.TabIndex = 35
        Me.lblDestaque.Text = "Informe o tipo de saida :"
        Me.lblDestaque.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmTSaida
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(365, 311)
        Me.Controls.Add(Me.tBarAmbiente)
        Me.Controls.Add(Me.txtTipoSaida)
        Me.Controls.Add(Me.lblDestaque)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblQuant)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lstTipoSaida)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PBar1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmTSaida"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Autopower - Automação"
        Me.TopMost = True
        Me.tBarAmbiente.ResumeLayout(False)
        Me.tBarAmbiente.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents txtTipoSaida As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblQuant As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstTipoSaida As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tBarAmbiente As System.Windows.Forms.ToolStrip
    Friend WithEvents tbtnnew As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnRename As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtndelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblDestaque As System.Windows.Forms.Label
End Class
