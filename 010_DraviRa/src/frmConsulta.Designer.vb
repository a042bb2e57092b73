<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsulta
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.Trv = New System.Windows.Forms.TreeView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSelected = New System.Windows.Forms.Label()
        Me.pnlCidade = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.cboUf = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlCidade.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitulo
        '
        Me.lblTitulo.Location = New System.Drawing.Point(4, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(518, 30)
        Me.lblTitulo.TabIndex = 3
        Me.lblTitulo.Text = "Consulta de tabelas da norma 2015 SPDA - Selecione a informação abaixo e clique e" & _
    "m ""Selecionar"". Em caso de dúvidas entre em contato com nosso suporte técnico..." & _
    ""
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(445, 278)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(77, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(353, 278)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(86, 23)
        Me.btnSelect.TabIndex = 4
        Me.btnSelect.Text = "&Selecionar"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'Trv
        '
        Me.Trv.Location = New System.Drawing.Point(7, 37)
        Me.Trv.Name = "Trv"
        Me.Trv.Size = New System.Drawing.Size(515, 165)
        Me.Trv.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 208)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Item selecionado : "
        '
        'lblSelected
        '
        Me.lblSelected.Location = New System.Drawing.Point(4, 225)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Size = New System.Drawing.Size(517, 37)
        Me.lblSelected.TabIndex = 23
        Me.lblSelected.Text = "-"
        '
        'pnlCidade
        '
        Me.pnlCidade.Controls.Add(Me.Button1)
        Me.pnlCidade.Controls.Add(Me.txtCidade)
        Me.pnlCidade.Controls.Add(Me.cboUf)
        Me.pnlCidade.Controls.Add(Me.Label2)
        Me.pnlCidade.Location = New System.Drawing.Point(7, 269)
        Me.pnlCidade.Name = "pnlCidade"
        Me.pnlCidade.Size = New System.Drawing.Size(295, 31)
        Me.pnlCidade.TabIndex = 24
        Me.pnlCidade.Visible = False
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.Find
        Me.Button1.Location = New System.Drawing.Point(265, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(25, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtCidade
        '
        Me.txtCidade.Location = New System.Drawing.Point(109, 6)
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.Size = New System.Drawing.Size(150, 22)
        Me.txtCidade.TabIndex = 2
        '
        'cboUf
        '
        Me.cboUf.FormattingEnabled = True
        Me.cboUf.Location = New System.Drawing.Point(48, 5)
        Me.cboUf.Name = "cboUf"
        Me.cboUf.Size = New System.Drawing.Size(55, 21)
        Me.cboUf.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Filtro : "
        '
        'frmConsulta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(529, 307)
        Me.Controls.Add(Me.pnlCidade)
        Me.Controls.Add(Me.lblSelected)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Trv)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblTitulo)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmConsulta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Consulta de informações..."
        Me.TopMost = True
        Me.pnlCidade.ResumeLayout(False)
        Me.pnlCidade.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents Trv As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSelected As System.Windows.Forms.Label
    Friend WithEvents pnlCidade As System.Windows.Forms.Panel
    Friend WithEvents cboUf As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
End Class
