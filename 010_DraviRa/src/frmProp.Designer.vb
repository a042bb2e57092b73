<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProp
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbo2 = New System.Windows.Forms.ComboBox()
        Me.cbo1 = New System.Windows.Forms.ComboBox()
        Me.Txt11 = New System.Windows.Forms.TextBox()
        Me.Txt10 = New System.Windows.Forms.TextBox()
        Me.Txt9 = New System.Windows.Forms.TextBox()
        Me.Txt8 = New System.Windows.Forms.TextBox()
        Me.Txt7 = New System.Windows.Forms.TextBox()
        Me.Txt6 = New System.Windows.Forms.TextBox()
        Me.Txt5 = New System.Windows.Forms.TextBox()
        Me.Txt4 = New System.Windows.Forms.TextBox()
        Me.Txt3 = New System.Windows.Forms.TextBox()
        Me.Txt2 = New System.Windows.Forms.TextBox()
        Me.Txt1 = New System.Windows.Forms.TextBox()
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DgQdc = New System.Windows.Forms.DataGridView()
        Me.lblInfoCompl = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblLayer = New System.Windows.Forms.Label()
        Me.LblObjeto = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Txt12 = New System.Windows.Forms.TextBox()
        Me.LBL12 = New System.Windows.Forms.Label()
        Me.Txt13 = New System.Windows.Forms.TextBox()
        Me.LBL13 = New System.Windows.Forms.Label()
        Me.Txt14 = New System.Windows.Forms.TextBox()
        Me.LBL14 = New System.Windows.Forms.Label()
        Me.Txt15 = New System.Windows.Forms.TextBox()
        Me.LBL15 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DgQdc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Txt15)
        Me.GroupBox1.Controls.Add(Me.LBL15)
        Me.GroupBox1.Controls.Add(Me.Txt14)
        Me.GroupBox1.Controls.Add(Me.LBL14)
        Me.GroupBox1.Controls.Add(Me.Txt13)
        Me.GroupBox1.Controls.Add(Me.LBL13)
        Me.GroupBox1.Controls.Add(Me.Txt12)
        Me.GroupBox1.Controls.Add(Me.LBL12)
        Me.GroupBox1.Controls.Add(Me.cbo2)
        Me.GroupBox1.Controls.Add(Me.cbo1)
        Me.GroupBox1.Controls.Add(Me.Txt11)
        Me.GroupBox1.Controls.Add(Me.Txt10)
        Me.GroupBox1.Controls.Add(Me.Txt9)
        Me.GroupBox1.Controls.Add(Me.Txt8)
        Me.GroupBox1.Controls.Add(Me.Txt7)
        Me.GroupBox1.Controls.Add(Me.Txt6)
        Me.GroupBox1.Controls.Add(Me.Txt5)
        Me.GroupBox1.Controls.Add(Me.Txt4)
        Me.GroupBox1.Controls.Add(Me.Txt3)
        Me.GroupBox1.Controls.Add(Me.Txt2)
        Me.GroupBox1.Controls.Add(Me.Txt1)
        Me.GroupBox1.Controls.Add(Me.LBL11)
        Me.GroupBox1.Controls.Add(Me.LBL10)
        Me.GroupBox1.Controls.Add(Me.LBL9)
        Me.GroupBox1.Controls.Add(Me.LBL8)
        Me.GroupBox1.Controls.Add(Me.LBL7)
        Me.GroupBox1.Controls.Add(Me.LBL6)
        Me.GroupBox1.Controls.Add(Me.LBL5)
        Me.GroupBox1.Controls.Add(Me.LBL4)
        Me.GroupBox1.Controls.Add(Me.LBL3)
        Me.GroupBox1.Controls.Add(Me.LBL2)
        Me.GroupBox1.Controls.Add(Me.LBL1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 412)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cbo2
        '
        Me.cbo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo2.FormattingEnabled = True
        Me.cbo2.Location = New System.Drawing.Point(265, 38)
        Me.cbo2.Name = "cbo2"
        Me.cbo2.Size = New System.Drawing.Size(94, 21)
        Me.cbo2.TabIndex = 23
        Me.cbo2.Visible = False
        '
        'cbo1
        '
        Me.cbo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo1.FormattingEnabled = True
        Me.cbo1.Location = New System.Drawing.Point(265, 13)
        Me.cbo1.Name = "cbo1"
        Me.cbo1.Size = New System.Drawing.Size(94, 21)
        Me.cbo1.TabIndex = 22
        Me.cbo1.Visible = False
        '
        'Txt11
        '
        Me.Txt11.Location = New System.Drawing.Point(192, 272)
        Me.Txt11.Name = "Txt11"
        Me.Txt11.Size = New System.Drawing.Size(167, 22)
        Me.Txt11.TabIndex = 21
        Me.Txt11.Visible = False
        '
        'Txt10
        '
        Me.Txt10.Location = New System.Drawing.Point(192, 246)
        Me.Txt10.Name = "Txt10"
        Me.Txt10.Size = New System.Drawing.Size(167, 22)
        Me.Txt10.TabIndex = 20
        Me.Txt10.Visible = False
        '
        'Txt9
        '
        Me.Txt9.Location = New System.Drawing.Point(192, 220)
        Me.Txt9.Name = "Txt9"
        Me.Txt9.Size = New System.Drawing.Size(167, 22)
        Me.Txt9.TabIndex = 19
        Me.Txt9.Visible = False
        '
        'Txt8
        '
        Me.Txt8.Location = New System.Drawing.Point(192, 194)
        Me.Txt8.Name = "Txt8"
        Me.Txt8.Size = New System.Drawing.Size(167, 22)
        Me.Txt8.TabIndex = 18
        Me.Txt8.Visible = False
        '
        'Txt7
        '
        Me.Txt7.Location = New System.Drawing.Point(192, 168)
        Me.Txt7.Name = "Txt7"
        Me.Txt7.Size = New System.Drawing.Size(167, 22)
        Me.Txt7.TabIndex = 17
        Me.Txt7.Visible = False
        '
        'Txt6
        '
        Me.Txt6.Location = New System.Drawing.Point(192, 142)
        Me.Txt6.Name = "Txt6"
        Me.Txt6.Size = New System.Drawing.Size(167, 22)
        Me.Txt6.TabIndex = 16
        Me.Txt6.Visible = False
        '
        'Txt5
        '
        Me.Txt5.Location = New System.Drawing.Point(192, 116)
        Me.Txt5.Name = "Txt5"
        Me.Txt5.Size = New System.Drawing.Size(167, 22)
        Me.Txt5.TabIndex = 15
        Me.Txt5.Visible = False
        '
        'Txt4
        '
        Me.Txt4.Location = New System.Drawing.Point(192, 90)
        Me.Txt4.Name = "Txt4"
        Me.Txt4.Size = New System.Drawing.Size(167, 22)
        Me.Txt4.TabIndex = 14
        Me.Txt4.Visible = False
        '
        'Txt3
        '
        Me.Txt3.Location = New System.Drawing.Point(192, 64)
        Me.Txt3.Name = "Txt3"
        Me.Txt3.Size = New System.Drawing.Size(167, 22)
        Me.Txt3.TabIndex = 13
        Me.Txt3.Visible = False
        '
        'Txt2
        '
        Me.Txt2.Location = New System.Drawing.Point(192, 39)
        Me.Txt2.Name = "Txt2"
        Me.Txt2.Size = New System.Drawing.Size(67, 22)
        Me.Txt2.TabIndex = 12
        Me.Txt2.Visible = False
        '
        'Txt1
        '
        Me.Txt1.Location = New System.Drawing.Point(192, 13)
        Me.Txt1.Name = "Txt1"
        Me.Txt1.Size = New System.Drawing.Size(67, 22)
        Me.Txt1.TabIndex = 11
        Me.Txt1.Visible = False
        '
        'LBL11
        '
        Me.LBL11.AutoSize = True
        Me.LBL11.Location = New System.Drawing.Point(5, 272)
        Me.LBL11.Name = "LBL11"
        Me.LBL11.Size = New System.Drawing.Size(36, 13)
        Me.LBL11.TabIndex = 10
        Me.LBL11.Text = "LBL11"
        Me.LBL11.Visible = False
        '
        'LBL10
        '
        Me.LBL10.AutoSize = True
        Me.LBL10.Location = New System.Drawing.Point(5, 246)
        Me.LBL10.Name = "LBL10"
        Me.LBL10.Size = New System.Drawing.Size(36, 13)
        Me.LBL10.TabIndex = 9
        Me.LBL10.Text = "LBL10"
        Me.LBL10.Visible = False
        '
        'LBL9
        '
        Me.LBL9.AutoSize = True
        Me.LBL9.Location = New System.Drawing.Point(5, 220)
        Me.LBL9.Name = "LBL9"
        Me.LBL9.Size = New System.Drawing.Size(30, 13)
        Me.LBL9.TabIndex = 8
        Me.LBL9.Text = "LBL9"
        Me.LBL9.Visible = False
        '
        'LBL8
        '
        Me.LBL8.AutoSize = True
        Me.LBL8.Location = New System.Drawing.Point(5, 194)
        Me.LBL8.Name = "LBL8"
        Me.LBL8.Size = New System.Drawing.Size(30, 13)
        Me.LBL8.TabIndex = 7
        Me.LBL8.Text = "LBL8"
        Me.LBL8.Visible = False
        '
        'LBL7
        '
        Me.LBL7.AutoSize = True
        Me.LBL7.Location = New System.Drawing.Point(5, 168)
        Me.LBL7.Name = "LBL7"
        Me.LBL7.Size = New System.Drawing.Size(30, 13)
        Me.LBL7.TabIndex = 6
        Me.LBL7.Text = "LBL7"
        Me.LBL7.Visible = False
        '
        'LBL6
        '
        Me.LBL6.AutoSize = True
        Me.LBL6.Location = New System.Drawing.Point(5, 142)
        Me.LBL6.Name = "LBL6"
        Me.LBL6.Size = New System.Drawing.Size(30, 13)
        Me.LBL6.TabIndex = 5
        Me.LBL6.Text = "LBL6"
        Me.LBL6.Visible = False
        '
        'LBL5
        '
        Me.LBL5.AutoSize = True
        Me.LBL5.Location = New System.Drawing.Point(5, 116)
        Me.LBL5.Name = "LBL5"
        Me.LBL5.Size = New System.Drawing.Size(30, 13)
        Me.LBL5.TabIndex = 4
        Me.LBL5.Text = "LBL5"
        Me.LBL5.Visible = False
        '
        'LBL4
        '
        Me.LBL4.AutoSize = True
        Me.LBL4.Location = New System.Drawing.Point(5, 90)
        Me.LBL4.Name = "LBL4"
        Me.LBL4.Size = New System.Drawing.Size(30, 13)
        Me.LBL4.TabIndex = 3
        Me.LBL4.Text = "LBL4"
        Me.LBL4.Visible = False
        '
        'LBL3
        '
        Me.LBL3.AutoSize = True
        Me.LBL3.Location = New System.Drawing.Point(5, 64)
        Me.LBL3.Name = "LBL3"
        Me.LBL3.Size = New System.Drawing.Size(30, 13)
        Me.LBL3.TabIndex = 2
        Me.LBL3.Text = "LBL3"
        Me.LBL3.Visible = False
        '
        'LBL2
        '
        Me.LBL2.AutoSize = True
        Me.LBL2.Location = New System.Drawing.Point(5, 39)
        Me.LBL2.Name = "LBL2"
        Me.LBL2.Size = New System.Drawing.Size(30, 13)
        Me.LBL2.TabIndex = 1
        Me.LBL2.Text = "LBL2"
        Me.LBL2.Visible = False
        '
        'LBL1
        '
        Me.LBL1.AutoSize = True
        Me.LBL1.Location = New System.Drawing.Point(5, 13)
        Me.LBL1.Name = "LBL1"
        Me.LBL1.Size = New System.Drawing.Size(30, 13)
        Me.LBL1.TabIndex = 0
        Me.LBL1.Text = "LBL1"
        Me.LBL1.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DgQdc)
        Me.GroupBox2.Controls.Add(Me.lblInfoCompl)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 494)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(368, 100)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'DgQdc
        '
        Me.DgQdc.AllowUserToAddRows = False
        Me.DgQdc.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DgQdc.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DgQdc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgQdc.BackgroundColor = System.Drawing.Color.White
        Me.DgQdc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DgQdc.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DgQdc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgQdc.Location = New System.Drawing.Point(6, 10)
        Me.DgQdc.Name = "DgQdc"
        Me.DgQdc.ReadOnly = True
        Me.DgQdc.Size = New System.Drawing.Size(356, 85)
        Me.DgQdc.TabIndex = 0
        '
        'lblInfoCompl
        '
        Me.lblInfoCompl.Location = New System.Drawing.Point(13, 35)
        Me.lblInfoCompl.Name = "lblInfoCompl"
        Me.lblInfoCompl.Size = New System.Drawing.Size(340, 54)
        Me.lblInfoCompl.TabIndex = 9
        Me.lblInfoCompl.Text = "-"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(13, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(201, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Informações relacionadas ao objeto..."
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(9, 600)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "&Inserir"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(220, 600)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "&Cancelar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(301, 600)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "&Ajuda"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(371, 30)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Autopower - Informe abaixo os parâmetros do objeto que vai ser inserido em seu de" & _
    "senho..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Objeto : "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Layer : "
        '
        'lblLayer
        '
        Me.lblLayer.Location = New System.Drawing.Point(54, 67)
        Me.lblLayer.Name = "lblLayer"
        Me.lblLayer.Size = New System.Drawing.Size(322, 13)
        Me.lblLayer.TabIndex = 9
        '
        'LblObjeto
        '
        Me.LblObjeto.Location = New System.Drawing.Point(54, 48)
        Me.LblObjeto.Name = "LblObjeto"
        Me.LblObjeto.Size = New System.Drawing.Size(322, 13)
        Me.LblObjeto.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(371, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Inserção de objetos..."
        '
        'Txt12
        '
        Me.Txt12.Location = New System.Drawing.Point(192, 299)
        Me.Txt12.Name = "Txt12"
        Me.Txt12.Size = New System.Drawing.Size(167, 22)
        Me.Txt12.TabIndex = 25
        Me.Txt12.Visible = False
        '
        'LBL12
        '
        Me.LBL12.AutoSize = True
        Me.LBL12.Location = New System.Drawing.Point(5, 299)
        Me.LBL12.Name = "LBL12"
        Me.LBL12.Size = New System.Drawing.Size(36, 13)
        Me.LBL12.TabIndex = 24
        Me.LBL12.Text = "LBL12"
        Me.LBL12.Visible = False
        '
        'Txt13
        '
        Me.Txt13.Location = New System.Drawing.Point(192, 326)
        Me.Txt13.Name = "Txt13"
        Me.Txt13.Size = New System.Drawing.Size(167, 22)
        Me.Txt13.TabIndex = 27
        Me.Txt13.Visible = False
        '
        'LBL13
        '
        Me.LBL13.AutoSize = True
        Me.LBL13.Location = New System.Drawing.Point(5, 326)
        Me.LBL13.Name = "LBL13"
        Me.LBL13.Size = New System.Drawing.Size(36, 13)
        Me.LBL13.TabIndex = 26
        Me.LBL13.Text = "LBL13"
        Me.LBL13.Visible = False
        '
        'Txt14
        '
        Me.Txt14.Location = New System.Drawing.Point(192, 353)
        Me.Txt14.Name = "Txt14"
        Me.Txt14.Size = New System.Drawing.Size(167, 22)
        Me.Txt14.TabIndex = 29
        Me.Txt14.Visible = False
        '
        'LBL14
        '
        Me.LBL14.AutoSize = True
        Me.LBL14.Location = New System.Drawing.Point(5, 353)
        Me.LBL14.Name = "LBL14"
        Me.LBL14.Size = New System.Drawing.Size(36, 13)
        Me.LBL14.TabIndex = 28
        Me.LBL14.Text = "LBL14"
        Me.LBL14.Visible = False
        '
        'Txt15
        '
        Me.Txt15.Location = New System.Drawing.Point(192, 380)
        Me.Txt15.Name = "Txt15"
        Me.Txt15.Size = New System.Drawing.Size(167, 22)
        Me.Txt15.TabIndex = 31
        Me.Txt15.Visible = False
        '
        'LBL15
        '
        Me.LBL15.AutoSize = True
        Me.LBL15.Location = New System.Drawing.Point(5, 380)
        Me.LBL15.Name = "LBL15"
        Me.LBL15.Size = New System.Drawing.Size(36, 13)
        Me.LBL15.TabIndex = 30
        Me.LBL15.Text = "LBL15"
        Me.LBL15.Visible = False
        '
        'frmProp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(383, 628)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblLayer)
        Me.Controls.Add(Me.LblObjeto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmProp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Autopower - parâmetros"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DgQdc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents LBL11 As System.Windows.Forms.Label
    Friend WithEvents LBL10 As System.Windows.Forms.Label
    Friend WithEvents LBL9 As System.Windows.Forms.Label
    Friend WithEvents LBL8 As System.Windows.Forms.Label
    Friend WithEvents LBL7 As System.Windows.Forms.Label
    Friend WithEvents LBL6 As System.Windows.Forms.Label
    Friend WithEvents LBL5 As System.Windows.Forms.Label
    Friend WithEvents LBL4 As System.Windows.Forms.Label
    Friend WithEvents LBL3 As System.Windows.Forms.Label
    Friend WithEvents LBL2 As System.Windows.Forms.Label
    Friend WithEvents LBL1 As System.Windows.Forms.Label
    Friend WithEvents Txt11 As System.Windows.Forms.TextBox
    Friend WithEvents Txt10 As System.Windows.Forms.TextBox
    Friend WithEvents Txt9 As System.Windows.Forms.TextBox
    Friend WithEvents Txt8 As System.Windows.Forms.TextBox
    Friend WithEvents Txt7 As System.Windows.Forms.TextBox
    Friend WithEvents Txt6 As System.Windows.Forms.TextBox
    Friend WithEvents Txt5 As System.Windows.Forms.TextBox
    Friend WithEvents Txt4 As System.Windows.Forms.TextBox
    Friend WithEvents Txt3 As System.Windows.Forms.TextBox
    Friend WithEvents Txt2 As System.Windows.Forms.TextBox
    Friend WithEvents Txt1 As System.Windows.Forms.TextBox
    Friend WithEvents cbo2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblLayer As System.Windows.Forms.Label
    Friend WithEvents LblObjeto As System.Windows.Forms.Label
    Friend WithEvents DgQdc As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblInfoCompl As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Txt15 As System.Windows.Forms.TextBox
    Friend WithEvents LBL15 As System.Windows.Forms.Label
    Friend WithEvents Txt14 As System.Windows.Forms.TextBox
    Friend WithEvents LBL14 As System.Windows.Forms.Label
    Friend WithEvents Txt13 As System.Windows.Forms.TextBox
    Friend WithEvents LBL13 As System.Windows.Forms.Label
    Friend WithEvents Txt12 As System.Windows.Forms.TextBox
    Friend WithEvents LBL12 As System.Windows.Forms.Label
End Class
