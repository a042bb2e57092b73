<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmImportAtt
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.gridAtt = New System.Windows.Forms.DataGridView()
        Me.lblTxtInfo = New System.Windows.Forms.Label()
        Me.LBL15 = New System.Windows.Forms.Label()
        Me.LBL14 = New System.Windows.Forms.Label()
        Me.LBL13 = New System.Windows.Forms.Label()
        Me.LBL12 = New System.Windows.Forms.Label()
        Me.LBL11 = New System.Windows.Forms.Label()
        Me.LBL10 = New System.Windows.Forms.Label()
        Me.LBL9 = New System.Windows.Forms.Label()
        Me.LBL8 = New System.Windows.Forms.Label()
        Me.LBL7 = New System.Windows.Forms.Label()
        Me.LBL6 = New System.Windows.Forms.Label()
        Me.LBL5 = New System.Windows.Forms.Label()
        Me.LBL4 = New System.Windows.Forms.Label()
        Me.LBL3 = New System.Windows.Forms.Label()
        Me.LBL2 = New System.Windows.Forms.Label()
        Me.LBL1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TXT1 = New System.Windows.Forms.ComboBox()
        Me.TXT2 = New System.Windows.Forms.ComboBox()
        Me.TXT3 = New System.Windows.Forms.ComboBox()
        Me.TXT6 = New System.Windows.Forms.ComboBox()
        Me.TXT5 = New System.Windows.Forms.ComboBox()
        Me.TXT4 = New System.Windows.Forms.ComboBox()
        Me.TXT9 = New System.Windows.Forms.ComboBox()
        Me.TXT8 = New System.Windows.Forms.ComboBox()
        Me.TXT7 = New System.Windows.Forms.ComboBox()
        Me.TXT10 = New System.Windows.Forms.ComboBox()
        Me.TXT15 = New System.Windows.Forms.ComboBox()
        Me.TXT14 = New System.Windows.Forms.ComboBox()
        Me.TXT13 = New System.Windows.Forms.ComboBox()
        Me.TXT12 = New System.Windows.Forms.ComboBox()
        Me.TXT11 = New System.Windows.Forms.ComboBox()
        CType(Me.gridAtt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(613, 31)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Importação e relacionamento de atributos. Relacione abaixo os valores desejados p" &
    "ara os atributos encontrados no bloco selecionado..."
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(548, 346)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(85, 23)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(457, 346)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(85, 23)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'gridAtt
        '
        Me.gridAtt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridAtt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridAtt.Location = New System.Drawing.Point(5, 55)
        Me.gridAtt.Name = "gridAtt"
        Me.gridAtt.Size = New System.Drawing.Size(189, 256)
        Me.gridAtt.TabIndex = 8
        '
        'lblTxtInfo
        '
        Me.lblTxtInfo.Location = New System.Drawing.Point(2, 328)
        Me.lblTxtInfo.Name = "lblTxtInfo"
        Me.lblTxtInfo.Size = New System.Drawing.Size(432, 44)
        Me.lblTxtInfo.TabIndex = 9
        Me.lblTxtInfo.Text = "Informações complementares..."
        '
        'LBL15
        '
        Me.LBL15.AutoSize = True
        Me.LBL15.Location = New System.Drawing.Point(448, 162)
        Me.LBL15.Name = "LBL15"
        Me.LBL15.Size = New System.Drawing.Size(38, 13)
        Me.LBL15.TabIndex = 45
        Me.LBL15.Text = "LBL15"
        Me.LBL15.Visible = False
        '
        'LBL14
        '
        Me.LBL14.AutoSize = True
        Me.LBL14.Location = New System.Drawing.Point(448, 138)
        Me.LBL14.Name = "LBL14"
        Me.LBL14.Size = New System.Drawing.Size(38, 13)
        Me.LBL14.TabIndex = 44
        Me.LBL14.Text = "LBL14"
        Me.LBL14.Visible = False
        '
        'LBL13
        '
        Me.LBL13.AutoSize = True
        Me.LBL13.Location = New System.Drawing.Point(448, 114)
        Me.LBL13.Name = "LBL13"
        Me.LBL13.Size = New System.Drawing.Size(38, 13)
        Me.LBL13.TabIndex = 43
        Me.LBL13.Text = "LBL13"
        Me.LBL13.Visible = False
        '
        'LBL12
        '
        Me.LBL12.AutoSize = True
        Me.LBL12.Location = New System.Drawing.Point(448, 90)
        Me.LBL12.Name = "LBL12"
        Me.LBL12.Size = New System.Drawing.Size(38, 13)
        Me.LBL12.TabIndex = 42
        Me.LBL12.Text = "LBL12"
        Me.LBL12.Visible = False
        '
        'LBL11
        '
        Me.LBL11.AutoSize = True
        Me.LBL11.Location = New System.Drawing.Point(448, 66)
        Me.LBL11.Name = "LBL11"
        Me.LBL11.Size = New System.Drawing.Size(38, 13)
        Me.LBL11.TabIndex = 41
        Me.LBL11.Text = "LBL11"
        Me.LBL11.Visible = False
        '
        'LBL10
        '
        Me.LBL10.AutoSize = True
        Me.LBL10.Location = New System.Drawing.Point(229, 280)
        Me.LBL10.Name = "LBL10"
        Me.LBL10.Size = New System.Drawing.Size(38, 13)
        Me.LBL10.TabIndex = 40
        Me.LBL10.Text = "LBL10"
        Me.LBL10.Visible = False
        '
        'LBL9
        '
        Me.LBL9.AutoSize = True
        Me.LBL9.Location = New System.Drawing.Point(229, 257)
        Me.LBL9.Name = "LBL9"
        Me.LBL9.Size = New System.Drawing.Size(32, 13)
        Me.LBL9.TabIndex = 39
        Me.LBL9.Text = "LBL9"
        Me.LBL9.Visible = False
        '
        'LBL8
        '
        Me.LBL8.AutoSize = True
        Me.LBL8.Location = New System.Drawing.Point(229, 233)
        Me.LBL8.Name = "LBL8"
        Me.LBL8.Size = New System.Drawing.Size(32, 13)
        Me.LBL8.TabIndex = 38
        Me.LBL8.Text = "LBL8"
        Me.LBL8.Visible = False
        '
        'LBL7
        '
        Me.LBL7.AutoSize = True
        Me.LBL7.Location = New System.Drawing.Point(229, 209)
        Me.LBL7.Name = "LBL7"
        Me.LBL7.Size = New System.Drawing.Size(32, 13)
        Me.LBL7.TabIndex = 37
        Me.LBL7.Text = "LBL7"
        Me.LBL7.Visible = False
        '
        'LBL6
        '
        Me.LBL6.AutoSize = True
        Me.LBL6.Location = New System.Drawing.Point(229, 186)
        Me.LBL6.Name = "LBL6"
        Me.LBL6.Size = New System.Drawing.Size(32, 13)
        Me.LBL6.TabIndex = 36
        Me.LBL6.Text = "LBL6"
        Me.LBL6.Visible = False
        '
        'LBL5
        '
        Me.LBL5.AutoSize = True
        Me.LBL5.Location = New System.Drawing.Point(229, 162)
        Me.LBL5.Name = "LBL5"
        Me.LBL5.Size = New System.Drawing.Size(32, 13)
        Me.LBL5.TabIndex = 35
        Me.LBL5.Text = "LBL5"
        Me.LBL5.Visible = False
        '
        'LBL4
        '
        Me.LBL4.AutoSize = True
        Me.LBL4.Location = New System.Drawing.Point(229, 138)
        Me.LBL4.Name = "LBL4"
        Me.LBL4.Size = New System.Drawing.Size(32, 13)
        Me.LBL4.TabIndex = 34
        Me.LBL4.Text = "LBL4"
        Me.LBL4.Visible = False
        '
        'LBL3
        '
        Me.LBL3.AutoSize = True
        Me.LBL3.Location = New System.Drawing.Point(229, 114)
        Me.LBL3.Name = "LBL3"
        Me.LBL3.Size = New System.Drawing.Size(32, 13)
        Me.LBL3.TabIndex = 33
        Me.LBL3.Text = "LBL3"
        Me.LBL3.Visible = False
        '
        'LBL2
        '
        Me.LBL2.AutoSize = True
        Me.LBL2.Location = New System.Drawing.Point(229, 90)
        Me.LBL2.Name = "LBL2"
        Me.LBL2.Size = New System.Drawing.Size(32, 13)
        Me.LBL2.TabIndex = 32
        Me.LBL2.Text = "LBL2"
        Me.LBL2.Visible = False
        '
        'LBL1
        '
        Me.LBL1.AutoSize = True
        Me.LBL1.Location = New System.Drawing.Point(229, 66)
        Me.LBL1.Name = "LBL1"
        Me.LBL1.Size = New System.Drawing.Size(32, 13)
        Me.LBL1.TabIndex = 31
        Me.LBL1.Text = "LBL1"
        Me.LBL1.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(232, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(384, 16)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Atributos a serem cadastrados no banco de dados (Relacionamento):"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(191, 16)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Atributos encontrados no bloco:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.Panel1.Location = New System.Drawing.Point(209, 26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(2, 299)
        Me.Panel1.TabIndex = 48
        '
        'TXT1
        '
        Me.TXT1.FormattingEnabled = True
        Me.TXT1.Location = New System.Drawing.Point(370, 63)
        Me.TXT1.Name = "TXT1"
        Me.TXT1.Size = New System.Drawing.Size(68, 21)
        Me.TXT1.TabIndex = 49
        Me.TXT1.Visible = False
        '
        'TXT2
        '
        Me.TXT2.FormattingEnabled = True
        Me.TXT2.Location = New System.Drawing.Point(370, 87)
        Me.TXT2.Name = "TXT2"
        Me.TXT2.Size = New System.Drawing.Size(68, 21)
        Me.TXT2.TabIndex = 50
        Me.TXT2.Visible = False
        '
        'TXT3
        '
        Me.TXT3.FormattingEnabled = True
        Me.TXT3.Location = New System.Drawing.Point(370, 111)
        Me.TXT3.Name = "TXT3"
        Me.TXT3.Size = New System.Drawing.Size(68, 21)
        Me.TXT3.TabIndex = 51
        Me.TXT3.Visible = False
        '
        'TXT6
        '
        Me.TXT6.FormattingEnabled = True
        Me.TXT6.Location = New System.Drawing.Point(370, 183)
        Me.TXT6.Name = "TXT6"
        Me.TXT6.Size = New System.Drawing.Size(68, 21)
        Me.TXT6.TabIndex = 54
        Me.TXT6.Visible = False
        '
        'TXT5
        '
        Me.TXT5.FormattingEnabled = True
        Me.TXT5.Location = New System.Drawing.Point(370, 159)
        Me.TXT5.Name = "TXT5"
        Me.TXT5.Size = New System.Drawing.Size(68, 21)
        Me.TXT5.TabIndex = 53
        Me.TXT5.Visible = False
        '
        'TXT4
        '
        Me.TXT4.FormattingEnabled = True
        Me.TXT4.Location = New System.Drawing.Point(370, 135)
        Me.TXT4.Name = "TXT4"
        Me.TXT4.Size = New System.Drawing.Size(68, 21)
        Me.TXT4.TabIndex = 52
        Me.TXT4.Visible = False
        '
        'TXT9
        '
        Me.TXT9.FormattingEnabled = True
        Me.TXT9.Location = New System.Drawing.Point(370, 254)
        Me.TXT9.Name = "TXT9"
        Me.TXT9.Size = New System.Drawing.Size(68, 21)
        Me.TXT9.TabIndex = 57
        Me.TXT9.Visible = False
        '
        'TXT8
        '
        Me.TXT8.FormattingEnabled = True
        Me.TXT8.Location = New System.Drawing.Point(370, 230)
        Me.TXT8.Name = "TXT8"
        Me.TXT8.Size = New System.Drawing.Size(68, 21)
        Me.TXT8.TabIndex = 56
        Me.TXT8.Visible = False
        '
        'TXT7
        '
        Me.TXT7.FormattingEnabled = True
        Me.TXT7.Location = New System.Drawing.Point(370, 206)
        Me.TXT7.Name = "TXT7"
        Me.TXT7.Size = New System.Drawing.Size(68, 21)
        Me.TXT7.TabIndex = 55
        Me.TXT7.Visible = False
        '
        'TXT10
        '
        Me.TXT10.FormattingEnabled = True
        Me.TXT10.Location = New System.Drawing.Point(370, 277)
        Me.TXT10.Name = "TXT10"
        Me.TXT10.Size = New System.Drawing.Size(68, 21)
        Me.TXT10.TabIndex = 58
        Me.TXT10.Visible = False
        '
        'TXT15
        '
        Me.TXT15.FormattingEnabled = True
        Me.TXT15.Location = New System.Drawing.Point(567, 159)
        Me.TXT15.Name = "TXT15"
        Me.TXT15.Size = New System.Drawing.Size(68, 21)
        Me.TXT15.TabIndex = 63
        Me.TXT15.Visible = False
        '
        'TXT14
        '
        Me.TXT14.FormattingEnabled = True
        Me.TXT14.Location = New System.Drawing.Point(567, 135)
        Me.TXT14.Name = "TXT14"
        Me.TXT14.Size = New System.Drawing.Size(68, 21)
        Me.TXT14.TabIndex = 62
        Me.TXT14.Visible = False
        '
        'TXT13
        '
        Me.TXT13.FormattingEnabled = True
        Me.TXT13.Location = New System.Drawing.Point(567, 111)
        Me.TXT13.Name = "TXT13"
        Me.TXT13.Size = New System.Drawing.Size(68, 21)
        Me.TXT13.TabIndex = 61
        Me.TXT13.Visible = False
        '
        'TXT12
        '
        Me.TXT12.FormattingEnabled = True
        Me.TXT12.Location = New System.Drawing.Point(567, 87)
        Me.TXT12.Name = "TXT12"
        Me.TXT12.Size = New System.Drawing.Size(68, 21)
        Me.TXT12.TabIndex = 60
        Me.TXT12.Visible = False
        '
        'TXT11
        '
        Me.TXT11.FormattingEnabled = True
        Me.TXT11.Location = New System.Drawing.Point(567, 63)
        Me.TXT11.Name = "TXT11"
        Me.TXT11.Size = New System.Drawing.Size(68, 21)
        Me.TXT11.TabIndex = 59
        Me.TXT11.Visible = False
        '
        'frmImportAtt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(637, 374)
        Me.Controls.Add(Me.TXT15)
        Me.Controls.Add(Me.TXT14)
        Me.Controls.Add(Me.TXT13)
        Me.Controls.Add(Me.TXT12)
        Me.Controls.Add(Me.TXT11)
        Me.Controls.Add(Me.TXT10)
        Me.Controls.Add(Me.TXT9)
        Me.Controls.Add(Me.TXT8)
        Me.Controls.Add(Me.TXT7)
        Me.Controls.Add(Me.TXT6)
        Me.Controls.Add(Me.TXT5)
        Me.Controls.Add(Me.TXT4)
        Me.Controls.Add(Me.TXT3)
        Me.Controls.Add(Me.TXT2)
        Me.Controls.Add(Me.TXT1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LBL15)
        Me.Controls.Add(Me.LBL14)
        Me.Controls.Add(Me.LBL13)
        Me.Controls.Add(Me.LBL12)
        Me.Controls.Add(Me.LBL11)
        Me.Controls.Add(Me.LBL10)
        Me.Controls.Add(Me.LBL9)
        Me.Controls.Add(Me.LBL8)
        Me.Controls.Add(Me.LBL7)
        Me.Controls.Add(Me.LBL6)
        Me.Controls.Add(Me.LBL5)
        Me.Controls.Add(Me.LBL4)
        Me.Controls.Add(Me.LBL3)
        Me.Controls.Add(Me.LBL2)
        Me.Controls.Add(Me.LBL1)
        Me.Controls.Add(Me.lblTxtInfo)
        Me.Controls.Add(Me.gridAtt)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmImportAtt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importação de atributos..."
        CType(Me.gridAtt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label2 As Label
    Friend WithEvents btnClose As Button
    Friend WithEvents btnSave As Button
    Friend WithEvents gridAtt As DataGridView
    Friend WithEvents lblTxtInfo As Label
    Friend WithEvents LBL15 As Label
    Friend WithEvents LBL14 As Label
    Friend WithEvents LBL13 As Label
    Friend WithEvents LBL12 As Label
    Friend WithEvents LBL11 As Label
    Friend WithEvents LBL10 As Label
    Friend WithEvents LBL9 As Label
    Friend WithEvents LBL8 As Label
    Friend WithEvents LBL7 As Label
    Friend WithEvents LBL6 As Label
    Friend WithEvents LBL5 As Label
    Friend WithEvents LBL4 As Label
    Friend WithEvents LBL3 As Label
    Friend WithEvents LBL2 As Label
    Friend WithEvents LBL1 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TXT1 As ComboBox
    Friend WithEvents TXT2 As ComboBox
    Friend WithEvents TXT3 As ComboBox
    Friend WithEvents TXT6 As ComboBox
    Friend WithEvents TXT5 As ComboBox
    Friend WithEvents TXT4 As ComboBox
    Friend WithEvents TXT9 As ComboBox
    Friend WithEvents TXT8 As ComboBox
    Friend WithEvents TXT7 As ComboBox
    Friend WithEvents TXT10 As ComboBox
    Friend WithEvents TXT15 As ComboBox
    Friend WithEvents TXT14 As ComboBox
    Friend WithEvents TXT13 As ComboBox
    Friend WithEvents TXT12 As ComboBox
    Friend WithEvents TXT11 As ComboBox
End Class
