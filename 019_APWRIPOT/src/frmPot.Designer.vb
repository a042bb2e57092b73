<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPot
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblQuadro = New System.Windows.Forms.Label()
        Me.lstQUADRO = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.optQdc = New System.Windows.Forms.RadioButton()
        Me.optAll = New System.Windows.Forms.RadioButton()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.btnCalc = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.GridPot = New System.Windows.Forms.DataGridView()
        Me.pnlRead = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Pb1 = New System.Windows.Forms.ProgressBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.GridPot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRead.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblQuadro
        '
        Me.lblQuadro.AutoSize = True
        Me.lblQuadro.Location = New System.Drawing.Point(5, 41)
        Me.lblQuadro.Name = "lblQuadro"
        Me.lblQuadro.Size = New System.Drawing.Size(53, 13)
        Me.lblQuadro.TabIndex = 0
        Me.lblQuadro.Text = "Quadro: "
        '
        'lstQUADRO
        '
        Me.lstQUADRO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstQUADRO.FormattingEnabled = True
        Me.lstQUADRO.Location = New System.Drawing.Point(59, 41)
        Me.lstQUADRO.Name = "lstQUADRO"
        Me.lstQUADRO.Size = New System.Drawing.Size(120, 78)
        Me.lstQUADRO.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(438, 31)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Selecione um quadro válido para que o sistema possa gerar as informações sobre as cargas instaladas do desenho..."
        '
        'optQdc
        '
        Me.optQdc.AutoSize = True
        Me.optQdc.Checked = True
        Me.optQdc.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.optQdc.Location = New System.Drawing.Point(12, 432)
        Me.optQdc.Name = "optQdc"
        Me.optQdc.Size = New System.Drawing.Size(230, 17)
        Me.optQdc.TabIndex = 3
        Me.optQdc.TabStop = True
        Me.optQdc.Text = "Imprimir somente do Quadro informado"
        Me.optQdc.UseVisualStyleBackColor = True
        '
        'optAll
        '
        Me.optAll.AutoSize = True
        Me.optAll.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.optAll.Location = New System.Drawing.Point(12, 456)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(243, 17)
        Me.optAll.TabIndex = 4
        Me.optAll.Text = "Imprimir de todos os Quadros do desenho"
        Me.optAll.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.SystemColors.Control
        Me.btnHelp.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnHelp.Location = New System.Drawing.Point(11, 6)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(58, 25)
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.Text = "Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'btnInsert
        '
        Me.btnInsert.BackColor = System.Drawing.SystemColors.Control
        Me.btnInsert.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnInsert.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnInsert.Location = New System.Drawing.Point(194, 6)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(109, 25)
        Me.btnInsert.TabIndex = 6
        Me.btnInsert.Text = "&Inserir tabela"
        Me.btnInsert.UseVisualStyleBackColor = False
        '
        'btnCalc
        '
        Me.btnCalc.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalc.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnCalc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnCalc.Location = New System.Drawing.Point(310, 6)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(68, 25)
        Me.btnCalc.TabIndex = 7
        Me.btnCalc.Text = "&Calcular"
        Me.btnCalc.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Silver
        Me.btnClose.Location = New System.Drawing.Point(386, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(58, 25)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Sair"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'txtTitulo
        '
        Me.txtTitulo.BackColor = System.Drawing.Color.White
        Me.txtTitulo.ForeColor = System.Drawing.Color.Black
        Me.txtTitulo.Location = New System.Drawing.Point(60, 485)
        Me.txtTitulo.Multiline = True
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(384, 23)
        Me.txtTitulo.TabIndex = 9
        Me.txtTitulo.Text = "Informações - Cargas instaladas"
        '
        'GridPot
        '
        Me.GridPot.AllowUserToAddRows = False
        Me.GridPot.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DarkGray
        Me.GridPot.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GridPot.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridPot.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridPot.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridPot.Location = New System.Drawing.Point(8, 142)
        Me.GridPot.Name = "GridPot"
        Me.GridPot.Size = New System.Drawing.Size(436, 256)
        Me.GridPot.TabIndex = 10
        '
        'pnlRead
        '
        Me.pnlRead.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlRead.Controls.Add(Me.Label4)
        Me.pnlRead.Controls.Add(Me.Pb1)
        Me.pnlRead.Controls.Add(Me.Label3)
        Me.pnlRead.Location = New System.Drawing.Point(185, 41)
        Me.pnlRead.Name = "pnlRead"
        Me.pnlRead.Size = New System.Drawing.Size(259, 56)
        Me.pnlRead.TabIndex = 11
        Me.pnlRead.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(5, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(151, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Autopower - Processando..."
        '
        'Pb1
        '
        Me.Pb1.BackColor = System.Drawing.Color.White
        Me.Pb1.Location = New System.Drawing.Point(7, 41)
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(246, 7)
        Me.Pb1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.Pb1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(5, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Aguarde alguns instantes..."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(217, 404)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(115, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Total das potências : "
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Navy
        Me.lblTotal.Location = New System.Drawing.Point(336, 404)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(0, 13)
        Me.lblTotal.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(8, 418)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(436, 11)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "---------------------------------------------------------------------------------------------------"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(8, 126)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(372, 14)
        Me.TextBox1.TabIndex = 15
        Me.TextBox1.Text = "Informações sobre as potências : "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 487)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Título :"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnHelp)
        Me.Panel1.Controls.Add(Me.btnInsert)
        Me.Panel1.Controls.Add(Me.btnCalc)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 517)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(452, 37)
        Me.Panel1.TabIndex = 17
        '
        'frmPot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 554)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pnlRead)
        Me.Controls.Add(Me.GridPot)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.optAll)
        Me.Controls.Add(Me.optQdc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstQUADRO)
        Me.Controls.Add(Me.lblQuadro)
        Me.Controls.Add(Me.Label6)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPot"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cálculo das informações das potências"
        CType(Me.GridPot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRead.ResumeLayout(False)
        Me.pnlRead.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblQuadro As System.Windows.Forms.Label
    Friend WithEvents lstQUADRO As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents optQdc As System.Windows.Forms.RadioButton
    Friend WithEvents optAll As System.Windows.Forms.RadioButton
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents GridPot As System.Windows.Forms.DataGridView
    Friend WithEvents pnlRead As System.Windows.Forms.Panel
    Friend WithEvents Pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
