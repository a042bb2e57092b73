<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLMatDetalhe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLMatDetalhe))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTitOn = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescricao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboInsumo = New System.Windows.Forms.ComboBox()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.DGridLista = New System.Windows.Forms.DataGridView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtQtdObj = New System.Windows.Forms.TextBox()
        Me.lblQtd = New System.Windows.Forms.Label()
        Me.btnInsumo = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDesNota = New System.Windows.Forms.TextBox()
        CType(Me.DGridLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(711, 42)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'lblTitOn
        '
        Me.lblTitOn.AutoSize = True
        Me.lblTitOn.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitOn.Location = New System.Drawing.Point(7, 51)
        Me.lblTitOn.Name = "lblTitOn"
        Me.lblTitOn.Size = New System.Drawing.Size(193, 13)
        Me.lblTitOn.TabIndex = 1
        Me.lblTitOn.Text = "Informações do objeto selecionado:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Descrição: "
        '
        'txtDescricao
        '
        Me.txtDescricao.BackColor = System.Drawing.SystemColors.Control
        Me.txtDescricao.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDescricao.Location = New System.Drawing.Point(74, 81)
        Me.txtDescricao.Name = "txtDescricao"
        Me.txtDescricao.Size = New System.Drawing.Size(639, 15)
        Me.txtDescricao.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Material:"
        '
        'cboInsumo
        '
        Me.cboInsumo.FormattingEnabled = True
        Me.cboInsumo.Location = New System.Drawing.Point(74, 102)
        Me.cboInsumo.Name = "cboInsumo"
        Me.cboInsumo.Size = New System.Drawing.Size(482, 21)
        Me.cboInsumo.TabIndex = 0
        '
        'btnDel
        '
        Me.btnDel.Location = New System.Drawing.Point(171, 374)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(91, 23)
        Me.btnDel.TabIndex = 5
        Me.btnDel.Text = "&Retirar"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(74, 374)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(91, 23)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.Text = "&Adicionar"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'DGridLista
        '
        Me.DGridLista.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGridLista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGridLista.Location = New System.Drawing.Point(74, 199)
        Me.DGridLista.Name = "DGridLista"
        Me.DGridLista.ReadOnly = True
        Me.DGridLista.Size = New System.Drawing.Size(639, 167)
        Me.DGridLista.TabIndex = 3
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(627, 374)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(86, 23)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtQtdObj
        '
        Me.txtQtdObj.Location = New System.Drawing.Point(644, 103)
        Me.txtQtdObj.Name = "txtQtdObj"
        Me.txtQtdObj.Size = New System.Drawing.Size(69, 22)
        Me.txtQtdObj.TabIndex = 1
        '
        'lblQtd
        '
        Me.lblQtd.AutoSize = True
        Me.lblQtd.Location = New System.Drawing.Point(567, 105)
        Me.lblQtd.Name = "lblQtd"
        Me.lblQtd.Size = New System.Drawing.Size(72, 13)
        Me.lblQtd.TabIndex = 10
        Me.lblQtd.Text = "Quantidade:"
        '
        'btnInsumo
        '
        Me.btnInsumo.Location = New System.Drawing.Point(269, 374)
        Me.btnInsumo.Name = "btnInsumo"
        Me.btnInsumo.Size = New System.Drawing.Size(137, 23)
        Me.btnInsumo.TabIndex = 6
        Me.btnInsumo.Text = "&Gerenciar materiais..."
        Me.btnInsumo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Notas:"
        '
        'txtDesNota
        '
        Me.txtDesNota.Location = New System.Drawing.Point(74, 129)
        Me.txtDesNota.Multiline = True
        Me.txtDesNota.Name = "txtDesNota"
        Me.txtDesNota.Size = New System.Drawing.Size(639, 64)
        Me.txtDesNota.TabIndex = 2
        '
        'frmLMatDetalhe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(730, 406)
        Me.Controls.Add(Me.txtDesNota)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnInsumo)
        Me.Controls.Add(Me.txtQtdObj)
        Me.Controls.Add(Me.lblQtd)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.DGridLista)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.cboInsumo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDescricao)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblTitOn)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmLMatDetalhe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lista de materiais - Detalhamento e anexos..."
        CType(Me.DGridLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTitOn As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDescricao As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboInsumo As System.Windows.Forms.ComboBox
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents DGridLista As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtQtdObj As System.Windows.Forms.TextBox
    Friend WithEvents lblQtd As System.Windows.Forms.Label
    Friend WithEvents btnInsumo As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDesNota As System.Windows.Forms.TextBox
End Class
