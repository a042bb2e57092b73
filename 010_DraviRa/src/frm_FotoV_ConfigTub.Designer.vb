<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FotoV_ConfigTub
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_FotoV_ConfigTub))
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.cboTub = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lstTub = New System.Windows.Forms.ListBox()
        Me.btncloseDiam = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSecao = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.pnlDiam = New System.Windows.Forms.Panel()
        Me.lblTubSel = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnSaveDiam = New System.Windows.Forms.Button()
        Me.btnDelDiam = New System.Windows.Forms.Button()
        Me.pnlDiam.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(228, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Configuração de tubulações - Fotovoltaico"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(505, 47)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(436, 366)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 24
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'cboTub
        '
        Me.cboTub.FormattingEnabled = True
        Me.cboTub.Location = New System.Drawing.Point(75, 294)
        Me.cboTub.Name = "cboTub"
        Me.cboTub.Size = New System.Drawing.Size(432, 21)
        Me.cboTub.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 294)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Tubulação:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 268)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(265, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Adicionando tubulações na lista de fotovoltaico..."
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(364, 320)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(143, 23)
        Me.btnAdd.TabIndex = 29
        Me.btnAdd.Text = "&Adicionar na lista"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(184, 13)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Lista de tubulações relacionadas..."
        '
        'lstTub
        '
        Me.lstTub.FormattingEnabled = True
        Me.lstTub.Location = New System.Drawing.Point(9, 95)
        Me.lstTub.Name = "lstTub"
        Me.lstTub.Size = New System.Drawing.Size(498, 121)
        Me.lstTub.TabIndex = 31
        '
        'btncloseDiam
        '
        Me.btncloseDiam.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btncloseDiam.Location = New System.Drawing.Point(355, 175)
        Me.btncloseDiam.Name = "btncloseDiam"
        Me.btncloseDiam.Size = New System.Drawing.Size(79, 23)
        Me.btncloseDiam.TabIndex = 32
        Me.btncloseDiam.Text = "&Fechar"
        Me.btncloseDiam.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(9, 222)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(123, 23)
        Me.btnDelete.TabIndex = 33
        Me.btnDelete.Text = "&Remover da lista"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(194, 105)
        Me.TextBox1.MaxLength = 6
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(79, 22)
        Me.TextBox1.TabIndex = 37
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(133, 107)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 13)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "Diâmetro:"
        Me.Label14.Visible = False
        '
        'txtSecao
        '
        Me.txtSecao.Location = New System.Drawing.Point(194, 77)
        Me.txtSecao.MaxLength = 6
        Me.txtSecao.Name = "txtSecao"
        Me.txtSecao.Size = New System.Drawing.Size(79, 22)
        Me.txtSecao.TabIndex = 35
        Me.txtSecao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(133, 81)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Seção:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(352, 105)
        Me.TextBox2.MaxLength = 6
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(79, 22)
        Me.TextBox2.TabIndex = 41
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox2.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(304, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "LadoB:"
        Me.Label5.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(352, 77)
        Me.TextBox3.MaxLength = 6
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(79, 22)
        Me.TextBox3.TabIndex = 39
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(304, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "LadoA:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(9, 335)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(123, 23)
        Me.Button1.TabIndex = 42
        Me.Button1.Text = "&Diâmetros"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'pnlDiam
        '
        Me.pnlDiam.BackColor = System.Drawing.Color.Gray
        Me.pnlDiam.Controls.Add(Me.lblTubSel)
        Me.pnlDiam.Controls.Add(Me.Label10)
        Me.pnlDiam.Controls.Add(Me.Label9)
        Me.pnlDiam.Controls.Add(Me.ListBox1)
        Me.pnlDiam.Controls.Add(Me.Label8)
        Me.pnlDiam.Controls.Add(Me.btnSaveDiam)
        Me.pnlDiam.Controls.Add(Me.btnDelDiam)
        Me.pnlDiam.Controls.Add(Me.btncloseDiam)
        Me.pnlDiam.Controls.Add(Me.txtSecao)
        Me.pnlDiam.Controls.Add(Me.TextBox2)
        Me.pnlDiam.Controls.Add(Me.Label7)
        Me.pnlDiam.Controls.Add(Me.Label5)
        Me.pnlDiam.Controls.Add(Me.Label14)
        Me.pnlDiam.Controls.Add(Me.TextBox3)
        Me.pnlDiam.Controls.Add(Me.TextBox1)
        Me.pnlDiam.Controls.Add(Me.Label6)
        Me.pnlDiam.Location = New System.Drawing.Point(9, 364)
        Me.pnlDiam.Name = "pnlDiam"
        Me.pnlDiam.Size = New System.Drawing.Size(288, 25)
        Me.pnlDiam.TabIndex = 43
        Me.pnlDiam.Visible = False
        '
        'lblTubSel
        '
        Me.lblTubSel.AutoSize = True
        Me.lblTubSel.Location = New System.Drawing.Point(76, 26)
        Me.lblTubSel.Name = "lblTubSel"
        Me.lblTubSel.Size = New System.Drawing.Size(11, 13)
        Me.lblTubSel.TabIndex = 48
        Me.lblTubSel.Text = "-"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "Tubulação:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(12, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(182, 13)
        Me.Label9.TabIndex = 46
        Me.Label9.Text = "Diâmetros e seções relacionadas..."
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(15, 72)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(108, 95)
        Me.ListBox1.TabIndex = 45
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(131, 13)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "Diâmetros relacionados:"
        '
        'btnSaveDiam
        '
        Me.btnSaveDiam.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSaveDiam.Location = New System.Drawing.Point(185, 175)
        Me.btnSaveDiam.Name = "btnSaveDiam"
        Me.btnSaveDiam.Size = New System.Drawing.Size(79, 23)
        Me.btnSaveDiam.TabIndex = 43
        Me.btnSaveDiam.Text = "&Salvar"
        Me.btnSaveDiam.UseVisualStyleBackColor = False
        '
        'btnDelDiam
        '
        Me.btnDelDiam.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDelDiam.Location = New System.Drawing.Point(270, 175)
        Me.btnDelDiam.Name = "btnDelDiam"
        Me.btnDelDiam.Size = New System.Drawing.Size(79, 23)
        Me.btnDelDiam.TabIndex = 42
        Me.btnDelDiam.Text = "&Excluir"
        Me.btnDelDiam.UseVisualStyleBackColor = False
        '
        'frm_FotoV_ConfigTub
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 397)
        Me.Controls.Add(Me.pnlDiam)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.lstTub)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboTub)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_FotoV_ConfigTub"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurações fotovoltaico - Tubulações"
        Me.pnlDiam.ResumeLayout(False)
        Me.pnlDiam.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents cboTub As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lstTub As System.Windows.Forms.ListBox
    Friend WithEvents btncloseDiam As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtSecao As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pnlDiam As System.Windows.Forms.Panel
    Friend WithEvents btnSaveDiam As System.Windows.Forms.Button
    Friend WithEvents btnDelDiam As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblTubSel As System.Windows.Forms.Label
End Class
