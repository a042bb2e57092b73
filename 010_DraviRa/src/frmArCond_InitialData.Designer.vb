<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArCond_InitialData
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlUserControl = New System.Windows.Forms.Panel()
        Me.btnAmbient = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.btnDetalhes = New System.Windows.Forms.Button()
        Me.btnMemorial = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnCondExt = New System.Windows.Forms.Button()
        Me.btnConforto = New System.Windows.Forms.Button()
        Me.btnCobertura = New System.Windows.Forms.Button()
        Me.btnCalor = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LinkDratevio = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(238, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Dados iniciais - Cálculo de ar condicionado..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(789, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Informe abaixo os campos relacionados aos dados para o cálculo do sistema de ar co" & _
    "ndicionado. (Método simplificado...)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'pnlUserControl
        '
        Me.pnlUserControl.Location = New System.Drawing.Point(134, 109)
        Me.pnlUserControl.Name = "pnlUserControl"
        Me.pnlUserControl.Size = New System.Drawing.Size(660, 444)
        Me.pnlUserControl.TabIndex = 2
        '
        'btnAmbient
        '
        Me.btnAmbient.Location = New System.Drawing.Point(8, 130)
        Me.btnAmbient.Name = "btnAmbient"
        Me.btnAmbient.Size = New System.Drawing.Size(119, 23)
        Me.btnAmbient.TabIndex = 4
        Me.btnAmbient.Text = "&Dados Gerais"
        Me.btnAmbient.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(705, 563)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(89, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(5, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 18)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Estrutura: "
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(134, 81)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(537, 21)
        Me.ComboBox1.TabIndex = 9
        '
        'btnDetalhes
        '
        Me.btnDetalhes.Location = New System.Drawing.Point(7, 310)
        Me.btnDetalhes.Name = "btnDetalhes"
        Me.btnDetalhes.Size = New System.Drawing.Size(120, 23)
        Me.btnDetalhes.TabIndex = 10
        Me.btnDetalhes.Text = "&Detalhamento"
        Me.btnDetalhes.UseVisualStyleBackColor = True
        '
        'btnMemorial
        '
        Me.btnMemorial.Location = New System.Drawing.Point(7, 339)
        Me.btnMemorial.Name = "btnMemorial"
        Me.btnMemorial.Size = New System.Drawing.Size(120, 23)
        Me.btnMemorial.TabIndex = 11
        Me.btnMemorial.Text = "&Memorial"
        Me.btnMemorial.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 18)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Projeto:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(5, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 18)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Desenho:"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(131, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(565, 18)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "-"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(131, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(565, 18)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "-"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(675, 80)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(119, 23)
        Me.Button3.TabIndex = 16
        Me.Button3.Text = "&Estruturas"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btnCondExt
        '
        Me.btnCondExt.Location = New System.Drawing.Point(8, 159)
        Me.btnCondExt.Name = "btnCondExt"
        Me.btnCondExt.Size = New System.Drawing.Size(119, 23)
        Me.btnCondExt.TabIndex = 17
        Me.btnCondExt.Text = "&Condições Externas"
        Me.btnCondExt.UseVisualStyleBackColor = True
        '
        'btnConforto
        '
        Me.btnConforto.Location = New System.Drawing.Point(7, 187)
        Me.btnConforto.Name = "btnConforto"
        Me.btnConforto.Size = New System.Drawing.Size(119, 23)
        Me.btnConforto.TabIndex = 18
        Me.btnConforto.Text = "Condições Con&forto"
        Me.btnConforto.UseVisualStyleBackColor = True
        '
        'btnCobertura
        '
        Me.btnCobertura.Location = New System.Drawing.Point(7, 216)
        Me.btnCobertura.Name = "btnCobertura"
        Me.btnCobertura.Size = New System.Drawing.Size(119, 23)
        Me.btnCobertura.TabIndex = 19
        Me.btnCobertura.Text = "Cobertur&a"
        Me.btnCobertura.UseVisualStyleBackColor = True
        '
        'btnCalor
        '
        Me.btnCalor.Location = New System.Drawing.Point(7, 245)
        Me.btnCalor.Name = "btnCalor"
        Me.btnCalor.Size = New System.Drawing.Size(119, 23)
        Me.btnCalor.TabIndex = 20
        Me.btnCalor.Text = "Calor &Pessoas"
        Me.btnCalor.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 109)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 18)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Cadastro..."
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(5, 289)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 18)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Cálculo e Memorial..."
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(5, 574)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(208, 16)
        Me.Label10.TabIndex = 45
        Me.Label10.Text = "Ar Condicionado"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkDratevio
        '
        Me.LinkDratevio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkDratevio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LinkDratevio.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LinkDratevio.ForeColor = System.Drawing.Color.White
        Me.LinkDratevio.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkDratevio.LinkColor = System.Drawing.Color.White
        Me.LinkDratevio.Location = New System.Drawing.Point(5, 558)
        Me.LinkDratevio.Name = "LinkDratevio"
        Me.LinkDratevio.Size = New System.Drawing.Size(209, 15)
        Me.LinkDratevio.TabIndex = 46
        Me.LinkDratevio.TabStop = True
        Me.LinkDratevio.Text = "Dratevio - Soluções em softwares..."
        Me.LinkDratevio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmArCond_InitialData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(806, 592)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.LinkDratevio)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnCalor)
        Me.Controls.Add(Me.btnCobertura)
        Me.Controls.Add(Me.btnConforto)
        Me.Controls.Add(Me.btnCondExt)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnMemorial)
        Me.Controls.Add(Me.btnDetalhes)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnAmbient)
        Me.Controls.Add(Me.pnlUserControl)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmArCond_InitialData"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro inicial de informações "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlUserControl As System.Windows.Forms.Panel
    Friend WithEvents btnAmbient As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnDetalhes As System.Windows.Forms.Button
    Friend WithEvents btnMemorial As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnCondExt As System.Windows.Forms.Button
    Friend WithEvents btnConforto As System.Windows.Forms.Button
    Friend WithEvents btnCobertura As System.Windows.Forms.Button
    Friend WithEvents btnCalor As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LinkDratevio As System.Windows.Forms.LinkLabel
End Class
