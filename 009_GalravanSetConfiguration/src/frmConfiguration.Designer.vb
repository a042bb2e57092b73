<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguration))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNameMachine = New System.Windows.Forms.TextBox()
        Me.txtDiretorio = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSetPermission = New System.Windows.Forms.Button()
        Me.txtNameUser = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSoftware = New System.Windows.Forms.TextBox()
        Me.txtVersion = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(42, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(179, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "CONFIGURAÇÕES"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(42, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(501, 65)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(47, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Nome da máquina : "
        '
        'txtNameMachine
        '
        Me.txtNameMachine.BackColor = System.Drawing.Color.White
        Me.txtNameMachine.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNameMachine.ForeColor = System.Drawing.Color.Navy
        Me.txtNameMachine.Location = New System.Drawing.Point(195, 89)
        Me.txtNameMachine.Name = "txtNameMachine"
        Me.txtNameMachine.ReadOnly = True
        Me.txtNameMachine.Size = New System.Drawing.Size(353, 15)
        Me.txtNameMachine.TabIndex = 3
        Me.txtNameMachine.TabStop = False
        '
        'txtDiretorio
        '
        Me.txtDiretorio.BackColor = System.Drawing.Color.White
        Me.txtDiretorio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDiretorio.ForeColor = System.Drawing.Color.Navy
        Me.txtDiretorio.Location = New System.Drawing.Point(195, 134)
        Me.txtDiretorio.Multiline = True
        Me.txtDiretorio.Name = "txtDiretorio"
        Me.txtDiretorio.ReadOnly = True
        Me.txtDiretorio.Size = New System.Drawing.Size(353, 45)
        Me.txtDiretorio.TabIndex = 5
        Me.txtDiretorio.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(47, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 15)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Diretório da aplicação :"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(463, 230)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(82, 24)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSetPermission
        '
        Me.btnSetPermission.Location = New System.Drawing.Point(295, 230)
        Me.btnSetPermission.Name = "btnSetPermission"
        Me.btnSetPermission.Size = New System.Drawing.Size(162, 24)
        Me.btnSetPermission.TabIndex = 7
        Me.btnSetPermission.Text = "&Configurar aplicação"
        Me.btnSetPermission.UseVisualStyleBackColor = True
        '
        'txtNameUser
        '
        Me.txtNameUser.BackColor = System.Drawing.Color.White
        Me.txtNameUser.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNameUser.ForeColor = System.Drawing.Color.Navy
        Me.txtNameUser.Location = New System.Drawing.Point(195, 111)
        Me.txtNameUser.Name = "txtNameUser"
        Me.txtNameUser.ReadOnly = True
        Me.txtNameUser.Size = New System.Drawing.Size(353, 15)
        Me.txtNameUser.TabIndex = 10
        Me.txtNameUser.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(47, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 15)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Nome do usuário : "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(47, 188)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 15)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Software : "
        '
        'txtSoftware
        '
        Me.txtSoftware.BackColor = System.Drawing.Color.White
        Me.txtSoftware.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSoftware.ForeColor = System.Drawing.Color.Navy
        Me.txtSoftware.Location = New System.Drawing.Point(195, 188)
        Me.txtSoftware.Name = "txtSoftware"
        Me.txtSoftware.ReadOnly = True
        Me.txtSoftware.Size = New System.Drawing.Size(353, 15)
        Me.txtSoftware.TabIndex = 12
        Me.txtSoftware.TabStop = False
        '
        'txtVersion
        '
        Me.txtVersion.BackColor = System.Drawing.Color.White
        Me.txtVersion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtVersion.ForeColor = System.Drawing.Color.Navy
        Me.txtVersion.Location = New System.Drawing.Point(195, 209)
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.ReadOnly = True
        Me.txtVersion.Size = New System.Drawing.Size(353, 15)
        Me.txtVersion.TabIndex = 14
        Me.txtVersion.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(47, 209)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 15)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Versão da aplicação : "
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.Galravan.SetConfiguration.My.Resources.Resources.gears
        Me.PictureBox1.Location = New System.Drawing.Point(6, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Navy
        Me.Panel2.Location = New System.Drawing.Point(12, 153)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2, 117)
        Me.Panel2.TabIndex = 15
        '
        'frmConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(551, 258)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.txtVersion)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtSoftware)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtNameUser)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnSetPermission)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtDiretorio)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNameMachine)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmConfiguration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurações"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNameMachine As System.Windows.Forms.TextBox
    Friend WithEvents txtDiretorio As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSetPermission As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtNameUser As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSoftware As System.Windows.Forms.TextBox
    Friend WithEvents txtVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

End Class
