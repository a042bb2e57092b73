<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFilterSymbol
    Inherits System.Windows.Forms.Form

    'Form efetua a substituição do método Dispose para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkObj = New System.Windows.Forms.CheckBox()
        Me.chkAtt = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboAction = New System.Windows.Forms.ComboBox()
        Me.GridAtt = New System.Windows.Forms.DataGridView()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.cboAeleClas = New System.Windows.Forms.ComboBox()
        CType(Me.GridAtt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(470, 38)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Seleção e manipulação de objetos. Indique abaixo a funcionalidade que deseja efet" & _
    "uar em seu projeto. Execute filtros, exclusões, edições e outras funcionalidades" & _
    " de maneira rápida e prática..."
        '
        'chkObj
        '
        Me.chkObj.AutoSize = True
        Me.chkObj.Location = New System.Drawing.Point(11, 47)
        Me.chkObj.Name = "chkObj"
        Me.chkObj.Size = New System.Drawing.Size(117, 17)
        Me.chkObj.TabIndex = 1
        Me.chkObj.Text = "Filtrar por objeto:"
        Me.chkObj.UseVisualStyleBackColor = True
        '
        'chkAtt
        '
        Me.chkAtt.AutoSize = True
        Me.chkAtt.Location = New System.Drawing.Point(11, 70)
        Me.chkAtt.Name = "chkAtt"
        Me.chkAtt.Size = New System.Drawing.Size(125, 17)
        Me.chkAtt.TabIndex = 2
        Me.chkAtt.Text = "Filtrar por atributo:"
        Me.chkAtt.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 261)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Ação a ser executada:"
        '
        'cboAction
        '
        Me.cboAction.FormattingEnabled = True
        Me.cboAction.Location = New System.Drawing.Point(142, 259)
        Me.cboAction.Name = "cboAction"
        Me.cboAction.Size = New System.Drawing.Size(336, 21)
        Me.cboAction.TabIndex = 4
        '
        'GridAtt
        '
        Me.GridAtt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridAtt.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridAtt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridAtt.Location = New System.Drawing.Point(142, 74)
        Me.GridAtt.Name = "GridAtt"
        Me.GridAtt.Size = New System.Drawing.Size(336, 178)
        Me.GridAtt.TabIndex = 5
        '
        'btnclose
        '
        Me.btnclose.Location = New System.Drawing.Point(403, 291)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(75, 23)
        Me.btnclose.TabIndex = 6
        Me.btnclose.Text = "&Fechar"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'cboAeleClas
        '
        Me.cboAeleClas.FormattingEnabled = True
        Me.cboAeleClas.Location = New System.Drawing.Point(142, 47)
        Me.cboAeleClas.Name = "cboAeleClas"
        Me.cboAeleClas.Size = New System.Drawing.Size(336, 21)
        Me.cboAeleClas.TabIndex = 7
        '
        'frmFilterSymbol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(490, 326)
        Me.Controls.Add(Me.cboAeleClas)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.GridAtt)
        Me.Controls.Add(Me.cboAction)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkAtt)
        Me.Controls.Add(Me.chkObj)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmFilterSymbol"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleção e manipulação de objetos..."
        CType(Me.GridAtt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkObj As System.Windows.Forms.CheckBox
    Friend WithEvents chkAtt As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboAction As System.Windows.Forms.ComboBox
    Friend WithEvents GridAtt As System.Windows.Forms.DataGridView
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents cboAeleClas As System.Windows.Forms.ComboBox
End Class
