<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmView
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Static myDispose As Boolean
		If Disposing Then
			If Not myDispose Then
				myDispose = True
			End If
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public dlgHelpOpen As System.Windows.Forms.OpenFileDialog
	Public dlgHelpSave As System.Windows.Forms.SaveFileDialog
	Public dlgHelpFont As System.Windows.Forms.FontDialog
	Public dlgHelpColor As System.Windows.Forms.ColorDialog
	Public dlgHelpPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lstQuadro As System.Windows.Forms.ListBox
    Friend WithEvents tdgComp As System.Windows.Forms.DataGridView
    Friend WithEvents tdgQuadros As System.Windows.Forms.DataGridView
    Friend WithEvents cmdDetalhes As System.Windows.Forms.Button
    Friend WithEvents lblDestaque As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmView))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgHelpOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgHelpSave = New System.Windows.Forms.SaveFileDialog
        Me.dlgHelpFont = New System.Windows.Forms.FontDialog
        Me.dlgHelpColor = New System.Windows.Forms.ColorDialog
        Me.dlgHelpPrint = New System.Windows.Forms.PrintDialog
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lstQuadro = New System.Windows.Forms.ListBox
        Me.tdgComp = New System.Windows.Forms.DataGridView
        Me.tdgQuadros = New System.Windows.Forms.DataGridView
        Me.cmdDetalhes = New System.Windows.Forms.Button
        Me.lblDestaque = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.tdgComp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdgQuadros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dlgHelpFont
        '
        Me.dlgHelpFont.Color = System.Drawing.SystemColors.ControlText
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(13, 413)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(122, 23)
        Me.btnHelp.TabIndex = 9
        Me.btnHelp.Text = "Ajuda"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(596, 413)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(81, 23)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "Sair"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lstQuadro
        '
        Me.lstQuadro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstQuadro.FormattingEnabled = True
        Me.lstQuadro.Location = New System.Drawing.Point(13, 60)
        Me.lstQuadro.Name = "lstQuadro"
        Me.lstQuadro.Size = New System.Drawing.Size(122, 312)
        Me.lstQuadro.TabIndex = 11
        '
        'tdgComp
        '
        Me.tdgComp.AllowUserToAddRows = False
        Me.tdgComp.AllowUserToDeleteRows = False
        Me.tdgComp.BackgroundColor = System.Drawing.Color.White
        Me.tdgComp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tdgComp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tdgComp.GridColor = System.Drawing.Color.Gainsboro
        Me.tdgComp.Location = New System.Drawing.Point(141, 60)
        Me.tdgComp.Name = "tdgComp"
        Me.tdgComp.ReadOnly = True
        Me.tdgComp.Size = New System.Drawing.Size(536, 312)
        Me.tdgComp.TabIndex = 12
        '
        'tdgQuadros
        '
        Me.tdgQuadros.AllowUserToAddRows = False
        Me.tdgQuadros.AllowUserToDeleteRows = False
        Me.tdgQuadros.BackgroundColor = System.Drawing.Color.White
        Me.tdgQuadros.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tdgQuadros.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.tdgQuadros.GridColor = System.Drawing.Color.Gainsboro
        Me.tdgQuadros.Location = New System.Drawing.Point(141, 60)
        Me.tdgQuadros.Name = "tdgQuadros"
        Me.tdgQuadros.ReadOnly = True
        Me.tdgQuadros.Size = New System.Drawing.Size(536, 312)
        Me.tdgQuadros.TabIndex = 13
        '
        'cmdDetalhes
        '
        Me.cmdDetalhes.Location = New System.Drawing.Point(13, 386)
        Me.cmdDetalhes.Name = "cmdDetalhes"
        Me.cmdDetalhes.Size = New System.Drawing.Size(122, 23)
        Me.cmdDetalhes.TabIndex = 14
        Me.cmdDetalhes.Text = "+ Detalhes"
        Me.cmdDetalhes.UseVisualStyleBackColor = True
        '
        'lblDestaque
        '
        Me.lblDestaque.BackColor = System.Drawing.SystemColors.Control
        Me.lblDestaque.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDestaque.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestaque.ForeColor = System.Drawing.Color.Black
        Me.lblDestaque.Location = New System.Drawing.Point(10, 1)
        Me.lblDestaque.Name = "lblDestaque"
        Me.lblDestaque.Size = New System.Drawing.Size(142, 16)
        Me.lblDestaque.TabIndex = 16
        Me.lblDestaque.Text = "Visualização de quadros"
        Me.lblDestaque.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(10, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(665, 33)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Para visualizar mais detalhes sobre os quadros abaixo, clique em ""+ Detalhes"" par" & _
            "a carregar os dados mais detalhados dos mesmos."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(689, 442)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDestaque)
        Me.Controls.Add(Me.cmdDetalhes)
        Me.Controls.Add(Me.lstQuadro)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.tdgComp)
        Me.Controls.Add(Me.tdgQuadros)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 58)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmView"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dratevio - cálculos elétrica"
        CType(Me.tdgComp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdgQuadros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
