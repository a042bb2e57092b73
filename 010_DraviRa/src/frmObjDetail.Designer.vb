<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmObjDetail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmObjDetail))
        Me.Label3 = New System.Windows.Forms.Label
        Me.LinkDratevio = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTit = New System.Windows.Forms.Label
        Me.trvData = New System.Windows.Forms.TreeView
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSelect = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnUpdateDetail = New System.Windows.Forms.Button
        Me.pnlDetalhes = New System.Windows.Forms.Panel
        Me.txtEstrut = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtXData = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtQuant = New System.Windows.Forms.TextBox
        Me.txtDescricaoEdit = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkVisual = New System.Windows.Forms.CheckBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDetalhes.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.IndianRed
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(42, 368)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(217, 16)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Detalhamento de objetos..."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkDratevio
        '
        Me.LinkDratevio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LinkDratevio.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LinkDratevio.ForeColor = System.Drawing.Color.White
        Me.LinkDratevio.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkDratevio.LinkColor = System.Drawing.Color.White
        Me.LinkDratevio.Location = New System.Drawing.Point(42, 352)
        Me.LinkDratevio.Name = "LinkDratevio"
        Me.LinkDratevio.Size = New System.Drawing.Size(218, 15)
        Me.LinkDratevio.TabIndex = 55
        Me.LinkDratevio.TabStop = True
        Me.LinkDratevio.Text = "Dratevio - Soluções em softwares..."
        Me.LinkDratevio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(43, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(212, 13)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "Detalhamento de objetos - Visualização"
        '
        'lblTit
        '
        Me.lblTit.Location = New System.Drawing.Point(42, 22)
        Me.lblTit.Name = "lblTit"
        Me.lblTit.Size = New System.Drawing.Size(646, 17)
        Me.lblTit.TabIndex = 52
        Me.lblTit.Text = "Informações relacionadas ao objeto selecionado. Abaixo segue-se a lista com as inf" & _
            "ormações encontradas para o mesmo..."
        '
        'trvData
        '
        Me.trvData.BackColor = System.Drawing.Color.White
        Me.trvData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trvData.Location = New System.Drawing.Point(42, 42)
        Me.trvData.Name = "trvData"
        Me.trvData.Size = New System.Drawing.Size(638, 286)
        Me.trvData.TabIndex = 51
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(597, 361)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(83, 23)
        Me.btnClose.TabIndex = 50
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(433, 361)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(158, 23)
        Me.btnSelect.TabIndex = 49
        Me.btnSelect.Text = "&Selecionar objeto"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources._1380582573_lightbulb
        Me.PictureBox1.Location = New System.Drawing.Point(5, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 56
        Me.PictureBox1.TabStop = False
        '
        'btnUpdateDetail
        '
        Me.btnUpdateDetail.Location = New System.Drawing.Point(277, 361)
        Me.btnUpdateDetail.Name = "btnUpdateDetail"
        Me.btnUpdateDetail.Size = New System.Drawing.Size(149, 23)
        Me.btnUpdateDetail.TabIndex = 57
        Me.btnUpdateDetail.Text = "&Gerenciar Detalhes..."
        Me.btnUpdateDetail.UseVisualStyleBackColor = True
        Me.btnUpdateDetail.Visible = False
        '
        'pnlDetalhes
        '
        Me.pnlDetalhes.BackColor = System.Drawing.Color.DarkGray
        Me.pnlDetalhes.Controls.Add(Me.txtEstrut)
        Me.pnlDetalhes.Controls.Add(Me.Label9)
        Me.pnlDetalhes.Controls.Add(Me.Label8)
        Me.pnlDetalhes.Controls.Add(Me.txtXData)
        Me.pnlDetalhes.Controls.Add(Me.Label7)
        Me.pnlDetalhes.Controls.Add(Me.Label6)
        Me.pnlDetalhes.Controls.Add(Me.txtQuant)
        Me.pnlDetalhes.Controls.Add(Me.txtDescricaoEdit)
        Me.pnlDetalhes.Controls.Add(Me.btnSave)
        Me.pnlDetalhes.Controls.Add(Me.btnDelete)
        Me.pnlDetalhes.Controls.Add(Me.btnCancel)
        Me.pnlDetalhes.Controls.Add(Me.Label5)
        Me.pnlDetalhes.Controls.Add(Me.Label4)
        Me.pnlDetalhes.Controls.Add(Me.Label2)
        Me.pnlDetalhes.Location = New System.Drawing.Point(42, 42)
        Me.pnlDetalhes.Name = "pnlDetalhes"
        Me.pnlDetalhes.Size = New System.Drawing.Size(640, 287)
        Me.pnlDetalhes.TabIndex = 58
        Me.pnlDetalhes.Visible = False
        '
        'txtEstrut
        '
        Me.txtEstrut.BackColor = System.Drawing.Color.White
        Me.txtEstrut.Location = New System.Drawing.Point(131, 66)
        Me.txtEstrut.Name = "txtEstrut"
        Me.txtEstrut.ReadOnly = True
        Me.txtEstrut.Size = New System.Drawing.Size(503, 22)
        Me.txtEstrut.TabIndex = 60
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 13)
        Me.Label9.TabIndex = 59
        Me.Label9.Text = "Objeto relacionado: "
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(7, 198)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(414, 60)
        Me.Label8.TabIndex = 58
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'txtXData
        '
        Me.txtXData.Location = New System.Drawing.Point(252, 121)
        Me.txtXData.Name = "txtXData"
        Me.txtXData.Size = New System.Drawing.Size(69, 22)
        Me.txtXData.TabIndex = 57
        Me.txtXData.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(206, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 56
        Me.Label7.Text = "XData:"
        Me.Label7.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(7, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(627, 30)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "Altere as informações relacionadas a quantidade de detalhes relacionados com o ob" & _
            "jeto. Caso deseje excluir o detalhe relacionado, clique em 'Excluir detalhe'"
        '
        'txtQuant
        '
        Me.txtQuant.Location = New System.Drawing.Point(131, 121)
        Me.txtQuant.Name = "txtQuant"
        Me.txtQuant.Size = New System.Drawing.Size(69, 22)
        Me.txtQuant.TabIndex = 55
        '
        'txtDescricaoEdit
        '
        Me.txtDescricaoEdit.BackColor = System.Drawing.Color.White
        Me.txtDescricaoEdit.Location = New System.Drawing.Point(131, 93)
        Me.txtDescricaoEdit.Name = "txtDescricaoEdit"
        Me.txtDescricaoEdit.ReadOnly = True
        Me.txtDescricaoEdit.Size = New System.Drawing.Size(503, 22)
        Me.txtDescricaoEdit.TabIndex = 54
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSave.Location = New System.Drawing.Point(426, 198)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(209, 23)
        Me.btnSave.TabIndex = 53
        Me.btnSave.Text = "&Salvar alterações"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDelete.Location = New System.Drawing.Point(426, 227)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(209, 23)
        Me.btnDelete.TabIndex = 52
        Me.btnDelete.Text = "&Excluir detalhe"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCancel.Location = New System.Drawing.Point(545, 256)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 23)
        Me.btnCancel.TabIndex = 51
        Me.btnCancel.Text = "&Cancelar"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "Quantidade:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "Descrição:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(7, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(627, 16)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "Consulta, edição e manutenção de informações do detalhe... (OBJETOS)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkVisual
        '
        Me.chkVisual.AutoSize = True
        Me.chkVisual.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkVisual.Checked = True
        Me.chkVisual.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVisual.Location = New System.Drawing.Point(370, 336)
        Me.chkVisual.Name = "chkVisual"
        Me.chkVisual.Size = New System.Drawing.Size(309, 17)
        Me.chkVisual.TabIndex = 59
        Me.chkVisual.Text = "Visualizar simbologia dos detalhes de objetos no DWG"
        Me.chkVisual.UseVisualStyleBackColor = True
        '
        'frmObjDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(691, 390)
        Me.Controls.Add(Me.chkVisual)
        Me.Controls.Add(Me.pnlDetalhes)
        Me.Controls.Add(Me.btnUpdateDetail)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LinkDratevio)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTit)
        Me.Controls.Add(Me.trvData)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSelect)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmObjDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Detalhamento de objetos"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDetalhes.ResumeLayout(False)
        Me.pnlDetalhes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LinkDratevio As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTit As System.Windows.Forms.Label
    Friend WithEvents trvData As System.Windows.Forms.TreeView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnUpdateDetail As System.Windows.Forms.Button
    Friend WithEvents pnlDetalhes As System.Windows.Forms.Panel
    Friend WithEvents txtEstrut As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtXData As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtQuant As System.Windows.Forms.TextBox
    Friend WithEvents txtDescricaoEdit As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkVisual As System.Windows.Forms.CheckBox

End Class
