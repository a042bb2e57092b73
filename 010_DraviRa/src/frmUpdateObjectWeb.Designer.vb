<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateObjectWeb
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpdateObjectWeb))
        Me.lblTit1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblQtd = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtUpdate = New System.Windows.Forms.RichTextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.pnlInfo = New System.Windows.Forms.Panel()
        Me.lblPnlInfo = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.chkFiles = New System.Windows.Forms.CheckedListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlGalravanDt3 = New System.Windows.Forms.Panel()
        Me.lblAengedt3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.pnlInfo.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGalravanDt3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTit1
        '
        Me.lblTit1.AutoSize = True
        Me.lblTit1.BackColor = System.Drawing.Color.Transparent
        Me.lblTit1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTit1.Location = New System.Drawing.Point(45, 3)
        Me.lblTit1.Name = "lblTit1"
        Me.lblTit1.Size = New System.Drawing.Size(276, 13)
        Me.lblTit1.TabIndex = 0
        Me.lblTit1.Text = "Atualização automática de objetos e símbolos..."
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(45, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(545, 41)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(45, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Quantidade disponível de atualizações : "
        '
        'lblQtd
        '
        Me.lblQtd.AutoSize = True
        Me.lblQtd.ForeColor = System.Drawing.Color.Navy
        Me.lblQtd.Location = New System.Drawing.Point(261, 71)
        Me.lblQtd.Name = "lblQtd"
        Me.lblQtd.Size = New System.Drawing.Size(11, 13)
        Me.lblQtd.TabIndex = 3
        Me.lblQtd.Text = "-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(45, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Status : "
        '
        'txtUpdate
        '
        Me.txtUpdate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUpdate.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUpdate.Location = New System.Drawing.Point(48, 110)
        Me.txtUpdate.Name = "txtUpdate"
        Me.txtUpdate.Size = New System.Drawing.Size(540, 369)
        Me.txtUpdate.TabIndex = 5
        Me.txtUpdate.Text = ""
        Me.txtUpdate.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(511, 510)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(79, 23)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(365, 510)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(140, 23)
        Me.btnUpdate.TabIndex = 7
        Me.btnUpdate.Text = "&Atualizar objetos"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'pnlInfo
        '
        Me.pnlInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlInfo.BackColor = System.Drawing.Color.IndianRed
        Me.pnlInfo.Controls.Add(Me.lblPnlInfo)
        Me.pnlInfo.Location = New System.Drawing.Point(48, 485)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(542, 19)
        Me.pnlInfo.TabIndex = 59
        '
        'lblPnlInfo
        '
        Me.lblPnlInfo.BackColor = System.Drawing.Color.Maroon
        Me.lblPnlInfo.ForeColor = System.Drawing.Color.White
        Me.lblPnlInfo.Location = New System.Drawing.Point(5, 3)
        Me.lblPnlInfo.Name = "lblPnlInfo"
        Me.lblPnlInfo.Size = New System.Drawing.Size(534, 13)
        Me.lblPnlInfo.TabIndex = 26
        Me.lblPnlInfo.Text = "ATENÇÃO : clique em ""Atualizar objetos"" para iniciar o procedimento..."
        Me.lblPnlInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(6, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 61
        Me.PictureBox2.TabStop = False
        '
        'chkFiles
        '
        Me.chkFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFiles.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chkFiles.FormattingEnabled = True
        Me.chkFiles.Location = New System.Drawing.Point(48, 109)
        Me.chkFiles.Name = "chkFiles"
        Me.chkFiles.Size = New System.Drawing.Size(540, 368)
        Me.chkFiles.TabIndex = 62
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(370, 90)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(215, 13)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Selecione os objetos a serem atualizados..."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlGalravanDt3
        '
        Me.pnlGalravanDt3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlGalravanDt3.BackColor = System.Drawing.Color.SlateGray
        Me.pnlGalravanDt3.Controls.Add(Me.lblAengedt3)
        Me.pnlGalravanDt3.Controls.Add(Me.Label6)
        Me.pnlGalravanDt3.Controls.Add(Me.Label5)
        Me.pnlGalravanDt3.Location = New System.Drawing.Point(55, 406)
        Me.pnlGalravanDt3.Name = "pnlGalravanDt3"
        Me.pnlGalravanDt3.Size = New System.Drawing.Size(527, 68)
        Me.pnlGalravanDt3.TabIndex = 64
        Me.pnlGalravanDt3.Visible = False
        '
        'lblAengedt3
        '
        Me.lblAengedt3.BackColor = System.Drawing.Color.Transparent
        Me.lblAengedt3.ForeColor = System.Drawing.Color.White
        Me.lblAengedt3.Location = New System.Drawing.Point(7, 47)
        Me.lblAengedt3.Name = "lblAengedt3"
        Me.lblAengedt3.Size = New System.Drawing.Size(515, 16)
        Me.lblAengedt3.TabIndex = 7
        Me.lblAengedt3.Text = "Atualizando registros e banco de dados. AGUARDE..."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(7, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Status : "
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(4, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(519, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Atualizando arquivos e dados dos objetos. Aguarde..."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmUpdateObjectWeb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(597, 538)
        Me.Controls.Add(Me.pnlGalravanDt3)
        Me.Controls.Add(Me.txtUpdate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnlInfo)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblQtd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTit1)
        Me.Controls.Add(Me.chkFiles)
        Me.Controls.Add(Me.PictureBox2)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmUpdateObjectWeb"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Formulário de atualização Online de objetos..."
        Me.pnlInfo.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGalravanDt3.ResumeLayout(False)
        Me.pnlGalravanDt3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTit1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblQtd As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUpdate As System.Windows.Forms.RichTextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents pnlInfo As System.Windows.Forms.Panel
    Friend WithEvents lblPnlInfo As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents chkFiles As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlGalravanDt3 As System.Windows.Forms.Panel
    Friend WithEvents lblAengedt3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
