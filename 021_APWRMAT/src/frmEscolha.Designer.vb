<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEscolha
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEscolha))
        Me.lstInicial = New System.Windows.Forms.ListBox()
        Me.lblTit = New System.Windows.Forms.Label()
        Me.lstOrdem = New System.Windows.Forms.ListBox()
        Me.btnAddItem = New System.Windows.Forms.Button()
        Me.btnDelItem = New System.Windows.Forms.Button()
        Me.lblSubtit1 = New System.Windows.Forms.Label()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.lblSubTit = New System.Windows.Forms.Label()
        Me.btnReport = New System.Windows.Forms.Button()
        Me.btnExportExcel = New System.Windows.Forms.Button()
        Me.btnInsertTable = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.rDados_Codigo = New System.Windows.Forms.RichTextBox()
        Me.pnlExport = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GridView = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlExport.SuspendLayout()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstInicial
        '
        Me.lstInicial.FormattingEnabled = True
        Me.lstInicial.Location = New System.Drawing.Point(12, 54)
        Me.lstInicial.Name = "lstInicial"
        Me.lstInicial.Size = New System.Drawing.Size(192, 173)
        Me.lstInicial.TabIndex = 0
        '
        'lblTit
        '
        Me.lblTit.Location = New System.Drawing.Point(9, 2)
        Me.lblTit.Name = "lblTit"
        Me.lblTit.Size = New System.Drawing.Size(454, 27)
        Me.lblTit.TabIndex = 1
        Me.lblTit.Text = "Selecione abaixo as colunas que deseja visualizar na impressão da sua lista de ma" &
    "teriais..."
        '
        'lstOrdem
        '
        Me.lstOrdem.FormattingEnabled = True
        Me.lstOrdem.Location = New System.Drawing.Point(266, 54)
        Me.lstOrdem.Name = "lstOrdem"
        Me.lstOrdem.Size = New System.Drawing.Size(192, 173)
        Me.lstOrdem.TabIndex = 3
        '
        'btnAddItem
        '
        Me.btnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddItem.Location = New System.Drawing.Point(215, 96)
        Me.btnAddItem.Name = "btnAddItem"
        Me.btnAddItem.Size = New System.Drawing.Size(38, 34)
        Me.btnAddItem.TabIndex = 1
        Me.btnAddItem.Text = ">>"
        Me.btnAddItem.UseVisualStyleBackColor = True
        '
        'btnDelItem
        '
        Me.btnDelItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelItem.Location = New System.Drawing.Point(215, 145)
        Me.btnDelItem.Name = "btnDelItem"
        Me.btnDelItem.Size = New System.Drawing.Size(38, 34)
        Me.btnDelItem.TabIndex = 2
        Me.btnDelItem.Text = "<<"
        Me.btnDelItem.UseVisualStyleBackColor = True
        '
        'lblSubtit1
        '
        Me.lblSubtit1.AutoSize = True
        Me.lblSubtit1.Location = New System.Drawing.Point(9, 236)
        Me.lblSubtit1.Name = "lblSubtit1"
        Me.lblSubtit1.Size = New System.Drawing.Size(90, 13)
        Me.lblSubtit1.TabIndex = 5
        Me.lblSubtit1.Text = "Título da tabela:"
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New System.Drawing.Point(12, 255)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(448, 22)
        Me.txtTitulo.TabIndex = 4
        '
        'lblSubTit
        '
        Me.lblSubTit.Location = New System.Drawing.Point(9, 284)
        Me.lblSubTit.Name = "lblSubTit"
        Me.lblSubTit.Size = New System.Drawing.Size(451, 32)
        Me.lblSubTit.TabIndex = 7
        Me.lblSubTit.Text = "A tabela segue o formato de tabelas do CAD. Você poderá alterar o estilo da tabela" &
    " de acordo com sua necessidade após a impressão..."
        '
        'btnReport
        '
        Me.btnReport.Location = New System.Drawing.Point(12, 323)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(106, 23)
        Me.btnReport.TabIndex = 5
        Me.btnReport.Text = "Gerar &Relatório"
        Me.btnReport.UseVisualStyleBackColor = True
        '
        'btnExportExcel
        '
        Me.btnExportExcel.Location = New System.Drawing.Point(126, 323)
        Me.btnExportExcel.Name = "btnExportExcel"
        Me.btnExportExcel.Size = New System.Drawing.Size(108, 23)
        Me.btnExportExcel.TabIndex = 6
        Me.btnExportExcel.Text = "&Exportar Excel"
        Me.btnExportExcel.UseVisualStyleBackColor = True
        '
        'btnInsertTable
        '
        Me.btnInsertTable.Location = New System.Drawing.Point(243, 323)
        Me.btnInsertTable.Name = "btnInsertTable"
        Me.btnInsertTable.Size = New System.Drawing.Size(133, 23)
        Me.btnInsertTable.TabIndex = 7
        Me.btnInsertTable.Text = "&Inserir tabela"
        Me.btnInsertTable.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(382, 323)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(81, 23)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'rDados_Codigo
        '
        Me.rDados_Codigo.Location = New System.Drawing.Point(483, 4)
        Me.rDados_Codigo.Name = "rDados_Codigo"
        Me.rDados_Codigo.Size = New System.Drawing.Size(31, 17)
        Me.rDados_Codigo.TabIndex = 9
        Me.rDados_Codigo.Text = ""
        Me.rDados_Codigo.Visible = False
        '
        'pnlExport
        '
        Me.pnlExport.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.pnlExport.Controls.Add(Me.Label2)
        Me.pnlExport.Controls.Add(Me.Label1)
        Me.pnlExport.Location = New System.Drawing.Point(11, 236)
        Me.pnlExport.Name = "pnlExport"
        Me.pnlExport.Size = New System.Drawing.Size(452, 77)
        Me.pnlExport.TabIndex = 10
        Me.pnlExport.Visible = False
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(5, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(441, 47)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label1.Location = New System.Drawing.Point(5, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(441, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Exportando. Aguarde por favor..."
        '
        'GridView
        '
        Me.GridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridView.Location = New System.Drawing.Point(483, 27)
        Me.GridView.Name = "GridView"
        Me.GridView.Size = New System.Drawing.Size(534, 292)
        Me.GridView.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(9, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(193, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Selecione as colunas:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(263, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(193, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Ordem de impressão:"
        '
        'frmEscolha
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 354)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GridView)
        Me.Controls.Add(Me.pnlExport)
        Me.Controls.Add(Me.rDados_Codigo)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnInsertTable)
        Me.Controls.Add(Me.btnExportExcel)
        Me.Controls.Add(Me.btnReport)
        Me.Controls.Add(Me.lblSubTit)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.lblSubtit1)
        Me.Controls.Add(Me.btnDelItem)
        Me.Controls.Add(Me.btnAddItem)
        Me.Controls.Add(Me.lstOrdem)
        Me.Controls.Add(Me.lblTit)
        Me.Controls.Add(Me.lstInicial)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmEscolha"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleção de colunas "
        Me.pnlExport.ResumeLayout(False)
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstInicial As System.Windows.Forms.ListBox
    Friend WithEvents lblTit As System.Windows.Forms.Label
    Friend WithEvents lstOrdem As System.Windows.Forms.ListBox
    Friend WithEvents btnAddItem As System.Windows.Forms.Button
    Friend WithEvents btnDelItem As System.Windows.Forms.Button
    Friend WithEvents lblSubtit1 As System.Windows.Forms.Label
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents lblSubTit As System.Windows.Forms.Label
    Friend WithEvents btnReport As System.Windows.Forms.Button
    Friend WithEvents btnExportExcel As System.Windows.Forms.Button
    Friend WithEvents btnInsertTable As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents rDados_Codigo As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlExport As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GridView As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
