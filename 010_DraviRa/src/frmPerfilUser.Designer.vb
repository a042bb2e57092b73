<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPerfilUser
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPerfilUser))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtID_USER = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtDES_USER = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDES_PASS = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkIDT_ATIVO = New System.Windows.Forms.CheckBox()
        Me.txtDES_OBS = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.gridPerfil = New System.Windows.Forms.DataGridView()
        Me.btnSelect = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnConfigTransfer = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LinkDratevio = New System.Windows.Forms.LinkLabel()
        Me.pnlTransfer = New System.Windows.Forms.Panel()
        Me.btnCancelTranfer = New System.Windows.Forms.Button()
        Me.btnTransfer = New System.Windows.Forms.Button()
        Me.chkList_Destino = New System.Windows.Forms.CheckedListBox()
        Me.chkList_Origem = New System.Windows.Forms.CheckedListBox()
        Me.cboDestino = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cboOrigem = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        CType(Me.gridPerfil, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTransfer.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(5, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(577, 46)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "O Autopower possui ferramentas para que você possa filtrar projetos e criar um pe" & _
    "rfil personalizado protegido por senha se necessário. Gerencie seus projetos de " & _
    "forma simples e ordenada..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(241, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Cadastro e manutenção de Perfil e usuários..."
        '
        'txtID_USER
        '
        Me.txtID_USER.Enabled = False
        Me.txtID_USER.Location = New System.Drawing.Point(73, 79)
        Me.txtID_USER.Name = "txtID_USER"
        Me.txtID_USER.Size = New System.Drawing.Size(31, 22)
        Me.txtID_USER.TabIndex = 56
        Me.txtID_USER.TabStop = False
        Me.txtID_USER.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(5, 80)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(88, 18)
        Me.Label24.TabIndex = 55
        Me.Label24.Text = "Id do perfil: "
        '
        'txtDES_USER
        '
        Me.txtDES_USER.Location = New System.Drawing.Point(187, 79)
        Me.txtDES_USER.Name = "txtDES_USER"
        Me.txtDES_USER.Size = New System.Drawing.Size(395, 22)
        Me.txtDES_USER.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(110, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 18)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "Descrição:"
        '
        'txtDES_PASS
        '
        Me.txtDES_PASS.Location = New System.Drawing.Point(187, 103)
        Me.txtDES_PASS.Name = "txtDES_PASS"
        Me.txtDES_PASS.Size = New System.Drawing.Size(90, 22)
        Me.txtDES_PASS.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(110, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 18)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "Senha:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(283, 104)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(204, 18)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "(Não é obrigatório o uso de senhas...)"
        '
        'chkIDT_ATIVO
        '
        Me.chkIDT_ATIVO.AutoSize = True
        Me.chkIDT_ATIVO.Checked = True
        Me.chkIDT_ATIVO.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIDT_ATIVO.Location = New System.Drawing.Point(206, 131)
        Me.chkIDT_ATIVO.Name = "chkIDT_ATIVO"
        Me.chkIDT_ATIVO.Size = New System.Drawing.Size(124, 17)
        Me.chkIDT_ATIVO.TabIndex = 2
        Me.chkIDT_ATIVO.Text = "Perfil/Usuário ativo"
        Me.chkIDT_ATIVO.UseVisualStyleBackColor = True
        '
        'txtDES_OBS
        '
        Me.txtDES_OBS.Location = New System.Drawing.Point(187, 154)
        Me.txtDES_OBS.Multiline = True
        Me.txtDES_OBS.Name = "txtDES_OBS"
        Me.txtDES_OBS.Size = New System.Drawing.Size(395, 64)
        Me.txtDES_OBS.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(110, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 18)
        Me.Label6.TabIndex = 63
        Me.Label6.Text = "Observações:"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(5, 265)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(482, 18)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "Perfil/Usuário cadastro no sistema - Lista de consulta..."
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(482, 18)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "Informações sobre o Perfil/Usuário..."
        '
        'gridPerfil
        '
        Me.gridPerfil.AllowUserToAddRows = False
        Me.gridPerfil.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        Me.gridPerfil.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridPerfil.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridPerfil.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPerfil.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.btnSelect})
        Me.gridPerfil.Location = New System.Drawing.Point(8, 286)
        Me.gridPerfil.Name = "gridPerfil"
        Me.gridPerfil.Size = New System.Drawing.Size(574, 142)
        Me.gridPerfil.TabIndex = 7
        '
        'btnSelect
        '
        Me.btnSelect.HeaderText = ""
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Text = "Selecionar"
        Me.btnSelect.ToolTipText = "Selecionar registro na linha"
        Me.btnSelect.UseColumnTextForButtonValue = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(507, 559)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(187, 224)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(75, 23)
        Me.btnNew.TabIndex = 4
        Me.btnNew.Text = "&Novo"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(268, 224)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "&Salvar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(349, 224)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 6
        Me.btnDelete.Text = "&Excluir"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnConfigTransfer
        '
        Me.btnConfigTransfer.Location = New System.Drawing.Point(8, 513)
        Me.btnConfigTransfer.Name = "btnConfigTransfer"
        Me.btnConfigTransfer.Size = New System.Drawing.Size(237, 23)
        Me.btnConfigTransfer.TabIndex = 73
        Me.btnConfigTransfer.Text = "&Transferência de Perfil..."
        Me.btnConfigTransfer.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 458)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(482, 18)
        Me.Label10.TabIndex = 74
        Me.Label10.Text = "Transferência de perfil/usuário..."
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(5, 431)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(529, 17)
        Me.Label9.TabIndex = 72
        Me.Label9.Text = "Para editar um Perfil/Usuário, clique em selecionar e edite os dados nos campos a" & _
    "cima..."
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(4, 478)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(578, 31)
        Me.Label11.TabIndex = 75
        Me.Label11.Text = "Você pode transferir Projetos e Desenhos para outros perfis já cadastrados. Clique" & _
    " em ""Transferência de perfil"" para configurar a transferência desejada..."
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(7, 566)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(238, 16)
        Me.Label12.TabIndex = 76
        Me.Label12.Text = "Perfil/Usuário..."
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkDratevio
        '
        Me.LinkDratevio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkDratevio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LinkDratevio.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LinkDratevio.ForeColor = System.Drawing.Color.White
        Me.LinkDratevio.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkDratevio.LinkColor = System.Drawing.Color.White
        Me.LinkDratevio.Location = New System.Drawing.Point(7, 550)
        Me.LinkDratevio.Name = "LinkDratevio"
        Me.LinkDratevio.Size = New System.Drawing.Size(239, 15)
        Me.LinkDratevio.TabIndex = 77
        Me.LinkDratevio.TabStop = True
        Me.LinkDratevio.Text = "Dratevio - Soluções em softwares..."
        Me.LinkDratevio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlTransfer
        '
        Me.pnlTransfer.BackColor = System.Drawing.Color.White
        Me.pnlTransfer.Controls.Add(Me.btnCancelTranfer)
        Me.pnlTransfer.Controls.Add(Me.btnTransfer)
        Me.pnlTransfer.Controls.Add(Me.chkList_Destino)
        Me.pnlTransfer.Controls.Add(Me.chkList_Origem)
        Me.pnlTransfer.Controls.Add(Me.cboDestino)
        Me.pnlTransfer.Controls.Add(Me.Label16)
        Me.pnlTransfer.Controls.Add(Me.cboOrigem)
        Me.pnlTransfer.Controls.Add(Me.Label15)
        Me.pnlTransfer.Controls.Add(Me.Label13)
        Me.pnlTransfer.Controls.Add(Me.Label14)
        Me.pnlTransfer.Location = New System.Drawing.Point(7, 103)
        Me.pnlTransfer.Name = "pnlTransfer"
        Me.pnlTransfer.Size = New System.Drawing.Size(575, 405)
        Me.pnlTransfer.TabIndex = 78
        Me.pnlTransfer.Visible = False
        '
        'btnCancelTranfer
        '
        Me.btnCancelTranfer.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancelTranfer.Location = New System.Drawing.Point(399, 375)
        Me.btnCancelTranfer.Name = "btnCancelTranfer"
        Me.btnCancelTranfer.Size = New System.Drawing.Size(162, 23)
        Me.btnCancelTranfer.TabIndex = 85
        Me.btnCancelTranfer.Text = "&Cancelar transferência..."
        Me.btnCancelTranfer.UseVisualStyleBackColor = False
        '
        'btnTransfer
        '
        Me.btnTransfer.BackColor = System.Drawing.SystemColors.Control
        Me.btnTransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTransfer.Location = New System.Drawing.Point(260, 215)
        Me.btnTransfer.Name = "btnTransfer"
        Me.btnTransfer.Size = New System.Drawing.Size(51, 32)
        Me.btnTransfer.TabIndex = 84
        Me.btnTransfer.Text = ">>"
        Me.btnTransfer.UseVisualStyleBackColor = False
        '
        'chkList_Destino
        '
        Me.chkList_Destino.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chkList_Destino.FormattingEnabled = True
        Me.chkList_Destino.Location = New System.Drawing.Point(318, 93)
        Me.chkList_Destino.Name = "chkList_Destino"
        Me.chkList_Destino.Size = New System.Drawing.Size(243, 272)
        Me.chkList_Destino.TabIndex = 83
        '
        'chkList_Origem
        '
        Me.chkList_Origem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.chkList_Origem.FormattingEnabled = True
        Me.chkList_Origem.Location = New System.Drawing.Point(11, 93)
        Me.chkList_Origem.Name = "chkList_Origem"
        Me.chkList_Origem.Size = New System.Drawing.Size(243, 272)
        Me.chkList_Origem.TabIndex = 82
        '
        'cboDestino
        '
        Me.cboDestino.FormattingEnabled = True
        Me.cboDestino.Location = New System.Drawing.Point(399, 66)
        Me.cboDestino.Name = "cboDestino"
        Me.cboDestino.Size = New System.Drawing.Size(162, 21)
        Me.cboDestino.TabIndex = 81
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(313, 67)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 18)
        Me.Label16.TabIndex = 80
        Me.Label16.Text = "Perfil Destino:"
        '
        'cboOrigem
        '
        Me.cboOrigem.FormattingEnabled = True
        Me.cboOrigem.Location = New System.Drawing.Point(92, 65)
        Me.cboOrigem.Name = "cboOrigem"
        Me.cboOrigem.Size = New System.Drawing.Size(162, 21)
        Me.cboOrigem.TabIndex = 79
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 66)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 18)
        Me.Label15.TabIndex = 78
        Me.Label15.Text = "Perfil Origem:"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(5, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(556, 41)
        Me.Label13.TabIndex = 77
        Me.Label13.Text = resources.GetString("Label13.Text")
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 4)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(564, 18)
        Me.Label14.TabIndex = 76
        Me.Label14.Text = "Transferência de perfil/usuário..."
        '
        'frmPerfilUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(594, 587)
        Me.Controls.Add(Me.pnlTransfer)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LinkDratevio)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnConfigTransfer)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.gridPerfil)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtDES_OBS)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chkIDT_ATIVO)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtDES_PASS)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDES_USER)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtID_USER)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPerfilUser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Perfil / Usuários..."
        CType(Me.gridPerfil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTransfer.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtID_USER As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtDES_USER As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDES_PASS As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkIDT_ATIVO As System.Windows.Forms.CheckBox
    Friend WithEvents txtDES_OBS As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents gridPerfil As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents btnConfigTransfer As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LinkDratevio As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlTransfer As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboDestino As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboOrigem As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnTransfer As System.Windows.Forms.Button
    Friend WithEvents chkList_Destino As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkList_Origem As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnCancelTranfer As System.Windows.Forms.Button
End Class
