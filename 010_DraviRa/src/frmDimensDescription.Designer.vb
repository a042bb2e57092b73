<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDimensDescription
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDimensDescription))
        Me.ChkAll = New System.Windows.Forms.CheckBox()
        Me.cboQdc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GridCirc = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnSaveMult = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.pnlDesc = New System.Windows.Forms.Panel()
        Me.lblQtdSel = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnSaveDesc = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.GridCirc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlDesc.SuspendLayout()
        Me.SuspendLayout()
        '
        'ChkAll
        '
        Me.ChkAll.AutoSize = True
        Me.ChkAll.Checked = True
        Me.ChkAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAll.Location = New System.Drawing.Point(177, 40)
        Me.ChkAll.Name = "ChkAll"
        Me.ChkAll.Size = New System.Drawing.Size(111, 17)
        Me.ChkAll.TabIndex = 49
        Me.ChkAll.Text = "Todos os quadros"
        Me.ChkAll.UseVisualStyleBackColor = True
        '
        'cboQdc
        '
        Me.cboQdc.BackColor = System.Drawing.SystemColors.Window
        Me.cboQdc.Enabled = False
        Me.cboQdc.FormattingEnabled = True
        Me.cboQdc.Location = New System.Drawing.Point(66, 39)
        Me.cboQdc.Name = "cboQdc"
        Me.cboQdc.Size = New System.Drawing.Size(92, 21)
        Me.cboQdc.TabIndex = 48
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "Quadro : "
        '
        'GridCirc
        '
        Me.GridCirc.AllowUserToAddRows = False
        Me.GridCirc.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridCirc.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GridCirc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridCirc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridCirc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridCirc.Location = New System.Drawing.Point(8, 67)
        Me.GridCirc.Name = "GridCirc"
        Me.GridCirc.Size = New System.Drawing.Size(643, 397)
        Me.GridCirc.TabIndex = 46
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(643, 35)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.lblInfo)
        Me.Panel1.Controls.Add(Me.btnSaveMult)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnHelp)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 470)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(656, 34)
        Me.Panel1.TabIndex = 44
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.BackColor = System.Drawing.Color.Maroon
        Me.lblInfo.ForeColor = System.Drawing.Color.White
        Me.lblInfo.Location = New System.Drawing.Point(145, 11)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(247, 13)
        Me.lblInfo.TabIndex = 48
        Me.lblInfo.Text = "Aguarde enquanto o sistema configura os dados !!!"
        Me.lblInfo.Visible = False
        '
        'btnSaveMult
        '
        Me.btnSaveMult.Location = New System.Drawing.Point(427, 6)
        Me.btnSaveMult.Name = "btnSaveMult"
        Me.btnSaveMult.Size = New System.Drawing.Size(131, 23)
        Me.btnSaveMult.TabIndex = 37
        Me.btnSaveMult.Text = "&Salvar múltiplos..."
        Me.btnSaveMult.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(566, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(84, 23)
        Me.btnClose.TabIndex = 15
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(13, 6)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(84, 23)
        Me.btnHelp.TabIndex = 36
        Me.btnHelp.Text = "&Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'pnlDesc
        '
        Me.pnlDesc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDesc.BackColor = System.Drawing.Color.Wheat
        Me.pnlDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDesc.Controls.Add(Me.lblQtdSel)
        Me.pnlDesc.Controls.Add(Me.Label6)
        Me.pnlDesc.Controls.Add(Me.btnSaveDesc)
        Me.pnlDesc.Controls.Add(Me.btnCancel)
        Me.pnlDesc.Controls.Add(Me.txtDesc)
        Me.pnlDesc.Controls.Add(Me.Label5)
        Me.pnlDesc.Controls.Add(Me.Label4)
        Me.pnlDesc.Controls.Add(Me.Label3)
        Me.pnlDesc.Location = New System.Drawing.Point(277, 311)
        Me.pnlDesc.Name = "pnlDesc"
        Me.pnlDesc.Size = New System.Drawing.Size(347, 140)
        Me.pnlDesc.TabIndex = 50
        Me.pnlDesc.Visible = False
        '
        'lblQtdSel
        '
        Me.lblQtdSel.AutoSize = True
        Me.lblQtdSel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblQtdSel.Location = New System.Drawing.Point(143, 58)
        Me.lblQtdSel.Name = "lblQtdSel"
        Me.lblQtdSel.Size = New System.Drawing.Size(10, 13)
        Me.lblQtdSel.TabIndex = 55
        Me.lblQtdSel.Text = "-"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(131, 13)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "Quantidade selecionada : "
        '
        'btnSaveDesc
        '
        Me.btnSaveDesc.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSaveDesc.Location = New System.Drawing.Point(89, 109)
        Me.btnSaveDesc.Name = "btnSaveDesc"
        Me.btnSaveDesc.Size = New System.Drawing.Size(150, 23)
        Me.btnSaveDesc.TabIndex = 53
        Me.btnSaveDesc.Text = "&Salvar descrição"
        Me.btnSaveDesc.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnCancel.Location = New System.Drawing.Point(247, 109)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(84, 23)
        Me.btnCancel.TabIndex = 52
        Me.btnCancel.Text = "&Cancelar"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(89, 83)
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(242, 20)
        Me.txtDesc.TabIndex = 51
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "Descrição :"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(14, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(327, 28)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "Informe a nova descrição a ser atualizada nos registros de circuitos selecionados" & _
    " : "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 13)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "INFORME A DESCRIÇÃO : "
        '
        'frmDimensDescription
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(656, 504)
        Me.Controls.Add(Me.pnlDesc)
        Me.Controls.Add(Me.ChkAll)
        Me.Controls.Add(Me.cboQdc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GridCirc)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmDimensDescription"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Alteração de dados - Descrições de circuitos..."
        CType(Me.GridCirc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlDesc.ResumeLayout(False)
        Me.pnlDesc.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChkAll As System.Windows.Forms.CheckBox
    Friend WithEvents cboQdc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GridCirc As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnSaveMult As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents pnlDesc As System.Windows.Forms.Panel
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSaveDesc As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblQtdSel As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
