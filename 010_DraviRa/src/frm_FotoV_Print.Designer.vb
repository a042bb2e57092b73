<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FotoV_Print
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GridPrint = New System.Windows.Forms.DataGridView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDraw = New System.Windows.Forms.Button()
        Me.gridPrincCab = New System.Windows.Forms.DataGridView()
        CType(Me.GridPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridPrincCab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(5, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(585, 35)
        Me.Label15.TabIndex = 127
        Me.Label15.Text = "Segue abaixo os resultados calculados para o sistema fotovoltaico do projeto. Cli" &
    "que em ""Desenhar"" para que as informações possam ser inseridas no DWG..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 13)
        Me.Label1.TabIndex = 126
        Me.Label1.Text = "Imprimir resultados"
        '
        'GridPrint
        '
        Me.GridPrint.AllowUserToAddRows = False
        Me.GridPrint.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GridPrint.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GridPrint.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridPrint.BackgroundColor = System.Drawing.Color.White
        Me.GridPrint.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridPrint.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridPrint.Location = New System.Drawing.Point(7, 360)
        Me.GridPrint.Name = "GridPrint"
        Me.GridPrint.Size = New System.Drawing.Size(582, 181)
        Me.GridPrint.TabIndex = 128
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(515, 549)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 129
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDraw
        '
        Me.btnDraw.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDraw.Location = New System.Drawing.Point(411, 549)
        Me.btnDraw.Name = "btnDraw"
        Me.btnDraw.Size = New System.Drawing.Size(98, 23)
        Me.btnDraw.TabIndex = 130
        Me.btnDraw.Text = "&Desenhar"
        Me.btnDraw.UseVisualStyleBackColor = True
        '
        'gridPrincCab
        '
        Me.gridPrincCab.AllowUserToAddRows = False
        Me.gridPrincCab.AllowUserToDeleteRows = False
        Me.gridPrincCab.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridPrincCab.BackgroundColor = System.Drawing.Color.White
        Me.gridPrincCab.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridPrincCab.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gridPrincCab.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPrincCab.Location = New System.Drawing.Point(7, 60)
        Me.gridPrincCab.Name = "gridPrincCab"
        Me.gridPrincCab.Size = New System.Drawing.Size(582, 300)
        Me.gridPrincCab.TabIndex = 131
        '
        'frm_FotoV_Print
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(597, 578)
        Me.Controls.Add(Me.gridPrincCab)
        Me.Controls.Add(Me.btnDraw)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GridPrint)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frm_FotoV_Print"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impressão de resultados - Sistema FotoVoltaico"
        CType(Me.GridPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridPrincCab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label15 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents GridPrint As DataGridView
    Friend WithEvents btnClose As Button
    Friend WithEvents btnDraw As Button
    Friend WithEvents gridPrincCab As DataGridView
End Class
