<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListaMat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListaMat))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optCompIns = New System.Windows.Forms.RadioButton()
        Me.optIns = New System.Windows.Forms.RadioButton()
        Me.optComp = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.mskFamilia_4 = New System.Windows.Forms.TextBox()
        Me.mskFamilia_3 = New System.Windows.Forms.TextBox()
        Me.mskFamilia_2 = New System.Windows.Forms.TextBox()
        Me.mskFamilia_1 = New System.Windows.Forms.TextBox()
        Me.mskFamilia_0 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tdgLmts = New System.Windows.Forms.DataGridView()
        Me.cmdHelp = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdDesenhar = New System.Windows.Forms.Button()
        Me.cmdErros = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.tdgLmts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(48, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(770, 48)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optCompIns)
        Me.GroupBox1.Controls.Add(Me.optIns)
        Me.GroupBox1.Controls.Add(Me.optComp)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(10, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(308, 95)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Escolha o tipo de quantitativo de materiais"
        '
        'optCompIns
        '
        Me.optCompIns.AutoSize = True
        Me.optCompIns.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCompIns.Location = New System.Drawing.Point(20, 65)
        Me.optCompIns.Name = "optCompIns"
        Me.optCompIns.Size = New System.Drawing.Size(186, 17)
        Me.optCompIns.TabIndex = 2
        Me.optCompIns.TabStop = True
        Me.optCompIns.Text = "Com as composições e insumos"
        Me.optCompIns.UseVisualStyleBackColor = True
        '
        'optIns
        '
        Me.optIns.AutoSize = True
        Me.optIns.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optIns.Location = New System.Drawing.Point(20, 41)
        Me.optIns.Name = "optIns"
        Me.optIns.Size = New System.Drawing.Size(123, 17)
        Me.optIns.TabIndex = 1
        Me.optIns.TabStop = True
        Me.optIns.Text = "Só com os insumos"
        Me.optIns.UseVisualStyleBackColor = True
        '
        'optComp
        '
        Me.optComp.AutoSize = True
        Me.optComp.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optComp.Location = New System.Drawing.Point(20, 18)
        Me.optComp.Name = "optComp"
        Me.optComp.Size = New System.Drawing.Size(145, 17)
        Me.optComp.TabIndex = 0
        Me.optComp.TabStop = True
        Me.optComp.Text = "Só com as composições"
        Me.optComp.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.mskFamilia_4)
        Me.GroupBox2.Controls.Add(Me.mskFamilia_3)
        Me.GroupBox2.Controls.Add(Me.mskFamilia_2)
        Me.GroupBox2.Controls.Add(Me.mskFamilia_1)
        Me.GroupBox2.Controls.Add(Me.mskFamilia_0)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(324, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(494, 95)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Coeficiente de Segurança(%)"
        '
        'mskFamilia_4
        '
        Me.mskFamilia_4.Location = New System.Drawing.Point(419, 40)
        Me.mskFamilia_4.Name = "mskFamilia_4"
        Me.mskFamilia_4.Size = New System.Drawing.Size(66, 22)
        Me.mskFamilia_4.TabIndex = 9
        '
        'mskFamilia_3
        '
        Me.mskFamilia_3.Location = New System.Drawing.Point(419, 16)
        Me.mskFamilia_3.Name = "mskFamilia_3"
        Me.mskFamilia_3.Size = New System.Drawing.Size(66, 22)
        Me.mskFamilia_3.TabIndex = 8
        '
        'mskFamilia_2
        '
        Me.mskFamilia_2.Location = New System.Drawing.Point(110, 66)
        Me.mskFamilia_2.Name = "mskFamilia_2"
        Me.mskFamilia_2.Size = New System.Drawing.Size(70, 22)
        Me.mskFamilia_2.TabIndex = 7
        '
        'mskFamilia_1
        '
        Me.mskFamilia_1.Location = New System.Drawing.Point(110, 42)
        Me.mskFamilia_1.Name = "mskFamilia_1"
        Me.mskFamilia_1.Size = New System.Drawing.Size(70, 22)
        Me.mskFamilia_1.TabIndex = 6
        '
        'mskFamilia_0
        '
        Me.mskFamilia_0.Location = New System.Drawing.Point(110, 18)
        Me.mskFamilia_0.Name = "mskFamilia_0"
        Me.mskFamilia_0.Size = New System.Drawing.Size(70, 22)
        Me.mskFamilia_0.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(261, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Dispositivos de Proteção:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(261, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Acessórios para Condutos:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Condutores:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Condutos:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Símbolos:"
        '
        'tdgLmts
        '
        Me.tdgLmts.AllowUserToAddRows = False
        Me.tdgLmts.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tdgLmts.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.tdgLmts.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tdgLmts.Location = New System.Drawing.Point(10, 153)
        Me.tdgLmts.Name = "tdgLmts"
        Me.tdgLmts.Size = New System.Drawing.Size(808, 354)
        Me.tdgLmts.TabIndex = 3
        '
        'cmdHelp
        '
        Me.cmdHelp.Location = New System.Drawing.Point(10, 513)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(75, 23)
        Me.cmdHelp.TabIndex = 4
        Me.cmdHelp.Text = "&Ajuda"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(743, 513)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancelar.TabIndex = 5
        Me.cmdCancelar.Text = "&Sair"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdDesenhar
        '
        Me.cmdDesenhar.Location = New System.Drawing.Point(634, 513)
        Me.cmdDesenhar.Name = "cmdDesenhar"
        Me.cmdDesenhar.Size = New System.Drawing.Size(103, 23)
        Me.cmdDesenhar.TabIndex = 6
        Me.cmdDesenhar.Text = "&Desenhar"
        Me.cmdDesenhar.UseVisualStyleBackColor = True
        '
        'cmdErros
        '
        Me.cmdErros.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdErros.ForeColor = System.Drawing.Color.Maroon
        Me.cmdErros.Location = New System.Drawing.Point(95, 513)
        Me.cmdErros.Name = "cmdErros"
        Me.cmdErros.Size = New System.Drawing.Size(211, 23)
        Me.cmdErros.TabIndex = 7
        Me.cmdErros.Text = "&Restrições na geração da lista"
        Me.cmdErros.UseVisualStyleBackColor = True
        Me.cmdErros.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(10, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'frmListaMat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(830, 541)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cmdErros)
        Me.Controls.Add(Me.cmdDesenhar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.tdgLmts)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmListaMat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Quantitativo de materiais..."
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.tdgLmts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optCompIns As System.Windows.Forms.RadioButton
    Friend WithEvents optIns As System.Windows.Forms.RadioButton
    Friend WithEvents optComp As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tdgLmts As System.Windows.Forms.DataGridView
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdDesenhar As System.Windows.Forms.Button
    Friend WithEvents cmdErros As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents mskFamilia_4 As System.Windows.Forms.TextBox
    Friend WithEvents mskFamilia_3 As System.Windows.Forms.TextBox
    Friend WithEvents mskFamilia_2 As System.Windows.Forms.TextBox
    Friend WithEvents mskFamilia_1 As System.Windows.Forms.TextBox
    Friend WithEvents mskFamilia_0 As System.Windows.Forms.TextBox
End Class
