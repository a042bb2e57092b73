<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsultaTabela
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsultaTabela))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gridConsulta = New System.Windows.Forms.DataGridView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.PicArea = New System.Windows.Forms.PictureBox()
        Me.PicAdj = New System.Windows.Forms.PictureBox()
        CType(Me.gridConsulta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicArea, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(579, 36)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'gridConsulta
        '
        Me.gridConsulta.AllowUserToAddRows = False
        Me.gridConsulta.AllowUserToDeleteRows = False
        Me.gridConsulta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridConsulta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridConsulta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridConsulta.Location = New System.Drawing.Point(10, 42)
        Me.gridConsulta.Name = "gridConsulta"
        Me.gridConsulta.ReadOnly = True
        Me.gridConsulta.Size = New System.Drawing.Size(570, 160)
        Me.gridConsulta.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(505, 399)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 205)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Informações adicionais:"
        '
        'txtInfo
        '
        Me.txtInfo.BackColor = System.Drawing.SystemColors.Control
        Me.txtInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInfo.Location = New System.Drawing.Point(10, 225)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        Me.txtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInfo.Size = New System.Drawing.Size(570, 167)
        Me.txtInfo.TabIndex = 4
        '
        'PicArea
        '
        Me.PicArea.Image = My.Resources.Resources.areaprot
        Me.PicArea.Location = New System.Drawing.Point(11, 42)
        Me.PicArea.Name = "PicArea"
        Me.PicArea.Size = New System.Drawing.Size(570, 160)
        Me.PicArea.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicArea.TabIndex = 6
        Me.PicArea.TabStop = False
        Me.PicArea.Visible = False
        '
        'PicAdj
        '
        Me.PicAdj.Image = My.Resources.Resources.ImgEstrAdj
        Me.PicAdj.Location = New System.Drawing.Point(10, 42)
        Me.PicAdj.Name = "PicAdj"
        Me.PicAdj.Size = New System.Drawing.Size(570, 160)
        Me.PicAdj.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicAdj.TabIndex = 5
        Me.PicAdj.TabStop = False
        Me.PicAdj.Visible = False
        '
        'frmConsultaTabela
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 425)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PicArea)
        Me.Controls.Add(Me.PicAdj)
        Me.Controls.Add(Me.gridConsulta)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmConsultaTabela"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Consulta de informações - Normas e dados..."
        Me.TopMost = True
        CType(Me.gridConsulta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicArea, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicAdj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gridConsulta As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents PicAdj As System.Windows.Forms.PictureBox
    Friend WithEvents PicArea As System.Windows.Forms.PictureBox
End Class
