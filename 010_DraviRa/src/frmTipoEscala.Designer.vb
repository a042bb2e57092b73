<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTipoEscala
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTipoEscala))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboTypeEsc = New System.Windows.Forms.ComboBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblEleLeg = New System.Windows.Forms.Label()
        Me.lblEleEsc = New System.Windows.Forms.Label()
        Me.lstSymbol = New System.Windows.Forms.ListBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(667, 111)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(166, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Forma de desenhar símbolos : "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(268, 199)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(158, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Forma que será desenhada :  "
        '
        'cboTypeEsc
        '
        Me.cboTypeEsc.FormattingEnabled = True
        Me.cboTypeEsc.Items.AddRange(New Object() {"REAL", "PAPEL"})
        Me.cboTypeEsc.Location = New System.Drawing.Point(426, 199)
        Me.cboTypeEsc.Name = "cboTypeEsc"
        Me.cboTypeEsc.Size = New System.Drawing.Size(74, 21)
        Me.cboTypeEsc.TabIndex = 2
        Me.cboTypeEsc.Text = "REAL"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(596, 7)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Fechar"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(13, 7)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(249, 23)
        Me.btnSelect.TabIndex = 1
        Me.btnSelect.Text = "&Selecionar símbolos"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Dados do símbolo : "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(268, 159)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Símbolo selecionado : "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(268, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Tipo atual : "
        '
        'lblEleLeg
        '
        Me.lblEleLeg.ForeColor = System.Drawing.Color.Blue
        Me.lblEleLeg.Location = New System.Drawing.Point(392, 159)
        Me.lblEleLeg.Name = "lblEleLeg"
        Me.lblEleLeg.Size = New System.Drawing.Size(285, 13)
        Me.lblEleLeg.TabIndex = 9
        Me.lblEleLeg.Text = "-"
        '
        'lblEleEsc
        '
        Me.lblEleEsc.ForeColor = System.Drawing.Color.Blue
        Me.lblEleEsc.Location = New System.Drawing.Point(392, 179)
        Me.lblEleEsc.Name = "lblEleEsc"
        Me.lblEleEsc.Size = New System.Drawing.Size(122, 13)
        Me.lblEleEsc.TabIndex = 10
        Me.lblEleEsc.Text = "-"
        '
        'lstSymbol
        '
        Me.lstSymbol.FormattingEnabled = True
        Me.lstSymbol.Location = New System.Drawing.Point(13, 156)
        Me.lstSymbol.Name = "lstSymbol"
        Me.lstSymbol.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstSymbol.Size = New System.Drawing.Size(249, 160)
        Me.lstSymbol.TabIndex = 0
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(465, 7)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(125, 23)
        Me.btnUpdate.TabIndex = 3
        Me.btnUpdate.Text = "&Atualizar tipo"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(268, 232)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(409, 29)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Observação : Atenção, as alterações são feitas na próxima inserção do símbolo. Em" &
    " caso de dúvidas entre em contato com nosso suporte técnico...."
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.btnUpdate)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSelect)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 326)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(682, 37)
        Me.Panel1.TabIndex = 12
        '
        'frmTipoEscala
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 363)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lstSymbol)
        Me.Controls.Add(Me.lblEleEsc)
        Me.Controls.Add(Me.lblEleLeg)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboTypeEsc)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmTipoEscala"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Forma de inserir blocos..."
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cboTypeEsc As ComboBox
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnSelect As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents lblEleLeg As Label
    Friend WithEvents lblEleEsc As Label
    Friend WithEvents lstSymbol As ListBox
    Friend WithEvents btnUpdate As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel1 As Panel
End Class
