<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectCam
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectCam))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblTit = New System.Windows.Forms.Label()
        Me.lblSubTit = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblClass = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboObjeto = New System.Windows.Forms.ComboBox()
        Me.gridObjeto = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        CType(Me.gridObjeto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(12, 7)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(65, 25)
        Me.btnHelp.TabIndex = 42
        Me.btnHelp.Text = "&Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnAdd)
        Me.Panel1.Controls.Add(Me.btnHelp)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 405)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(596, 38)
        Me.Panel1.TabIndex = 44
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(447, 7)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(67, 25)
        Me.btnDelete.TabIndex = 54
        Me.btnDelete.Text = "&Excluir"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(354, 7)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(83, 25)
        Me.btnAdd.TabIndex = 53
        Me.btnAdd.Text = "&Adicionar"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(523, 7)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(67, 25)
        Me.btnClose.TabIndex = 43
        Me.btnClose.Text = "&Sair"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblTit
        '
        Me.lblTit.AutoSize = True
        Me.lblTit.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTit.Location = New System.Drawing.Point(7, 5)
        Me.lblTit.Name = "lblTit"
        Me.lblTit.Size = New System.Drawing.Size(276, 13)
        Me.lblTit.TabIndex = 46
        Me.lblTit.Text = "Seleção de objetos para seleção de campos de visão" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblSubTit
        '
        Me.lblSubTit.Location = New System.Drawing.Point(7, 26)
        Me.lblSubTit.Name = "lblSubTit"
        Me.lblSubTit.Size = New System.Drawing.Size(583, 57)
        Me.lblSubTit.TabIndex = 47
        Me.lblSubTit.Text = resources.GetString("lblSubTit.Text")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 13)
        Me.Label2.TabIndex = 48
        Me.Label2.Text = "Classes relacionadas : "
        '
        'lblClass
        '
        Me.lblClass.AutoSize = True
        Me.lblClass.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClass.Location = New System.Drawing.Point(129, 91)
        Me.lblClass.Name = "lblClass"
        Me.lblClass.Size = New System.Drawing.Size(136, 13)
        Me.lblClass.TabIndex = 49
        Me.lblClass.Text = "PONTOS DE CIRCUITO TV"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 50
        Me.Label5.Text = "Objetos : "
        '
        'cboObjeto
        '
        Me.cboObjeto.FormattingEnabled = True
        Me.cboObjeto.Location = New System.Drawing.Point(70, 111)
        Me.cboObjeto.Name = "cboObjeto"
        Me.cboObjeto.Size = New System.Drawing.Size(520, 21)
        Me.cboObjeto.TabIndex = 51
        '
        'gridObjeto
        '
        Me.gridObjeto.AllowUserToAddRows = False
        Me.gridObjeto.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Silver
        Me.gridObjeto.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridObjeto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridObjeto.BackgroundColor = System.Drawing.SystemColors.Control
        Me.gridObjeto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridObjeto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridObjeto.Location = New System.Drawing.Point(70, 138)
        Me.gridObjeto.Name = "gridObjeto"
        Me.gridObjeto.ReadOnly = True
        Me.gridObjeto.Size = New System.Drawing.Size(520, 261)
        Me.gridObjeto.TabIndex = 52
        '
        'frmSelectCam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(596, 443)
        Me.Controls.Add(Me.gridObjeto)
        Me.Controls.Add(Me.cboObjeto)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblClass)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblSubTit)
        Me.Controls.Add(Me.lblTit)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSelectCam"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleção de objetos para visualização de campos de abrangência"
        Me.Panel1.ResumeLayout(False)
        CType(Me.gridObjeto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTit As System.Windows.Forms.Label
    Friend WithEvents lblSubTit As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblClass As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboObjeto As System.Windows.Forms.ComboBox
    Friend WithEvents gridObjeto As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
End Class
