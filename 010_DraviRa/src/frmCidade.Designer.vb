<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCidade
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

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtCidade = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboUf = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblSelected = New System.Windows.Forms.Label()
        Me.Trv = New System.Windows.Forms.TreeView()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.img_PR_SC_RS_ = New System.Windows.Forms.PictureBox()
        Me.img_AM_AC_RO_RR_PA_AP_TO_ = New System.Windows.Forms.PictureBox()
        Me.img_MA_CE_PI_BA_AL_SE_PE_PB_RN_ = New System.Windows.Forms.PictureBox()
        Me.img_MS_MT_GO_DF_ = New System.Windows.Forms.PictureBox()
        Me.img_brasil = New System.Windows.Forms.PictureBox()
        Me.btnFilter = New System.Windows.Forms.Button()
        Me.img_MG_SP_RJ_ES_ = New System.Windows.Forms.PictureBox()
        Me.chkDefault = New System.Windows.Forms.CheckBox()
        CType(Me.img_PR_SC_RS_, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_AM_AC_RO_RR_PA_AP_TO_, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_MA_CE_PI_BA_AL_SE_PE_PB_RN_, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_MS_MT_GO_DF_, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_brasil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.img_MG_SP_RJ_ES_, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtCidade
        '
        Me.txtCidade.Location = New System.Drawing.Point(111, 52)
        Me.txtCidade.Name = "txtCidade"
        Me.txtCidade.Size = New System.Drawing.Size(143, 22)
        Me.txtCidade.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Filtro por cidade : "
        '
        'cboUf
        '
        Me.cboUf.FormattingEnabled = True
        Me.cboUf.Location = New System.Drawing.Point(111, 27)
        Me.cboUf.Name = "cboUf"
        Me.cboUf.Size = New System.Drawing.Size(55, 21)
        Me.cboUf.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Filtro por estado : "
        '
        'lblSelected
        '
        Me.lblSelected.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelected.Location = New System.Drawing.Point(10, 593)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Size = New System.Drawing.Size(540, 50)
        Me.lblSelected.TabIndex = 30
        Me.lblSelected.Text = "-"
        '
        'Trv
        '
        Me.Trv.Location = New System.Drawing.Point(7, 78)
        Me.Trv.Name = "Trv"
        Me.Trv.Size = New System.Drawing.Size(281, 509)
        Me.Trv.TabIndex = 3
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(689, 616)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(86, 23)
        Me.btnSelect.TabIndex = 5
        Me.btnSelect.Text = "&Selecionar"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(781, 616)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(77, 23)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "&Fechar"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(638, 20)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Consulta de densidades de descargas. Informe abaixo a região e cidade desejada pa" & _
    "ra o cálculo do índice..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'img_PR_SC_RS_
        '
        Me.img_PR_SC_RS_.BackColor = System.Drawing.Color.White
        Me.img_PR_SC_RS_.Image = My.Resources.Resources.RegiaoSul_final
        Me.img_PR_SC_RS_.Location = New System.Drawing.Point(294, 23)
        Me.img_PR_SC_RS_.Name = "img_PR_SC_RS_"
        Me.img_PR_SC_RS_.Size = New System.Drawing.Size(564, 564)
        Me.img_PR_SC_RS_.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.img_PR_SC_RS_.TabIndex = 36
        Me.img_PR_SC_RS_.TabStop = False
        Me.img_PR_SC_RS_.Visible = False
        '
        'img_AM_AC_RO_RR_PA_AP_TO_
        '
        Me.img_AM_AC_RO_RR_PA_AP_TO_.BackColor = System.Drawing.Color.White
        Me.img_AM_AC_RO_RR_PA_AP_TO_.Image = My.Resources.Resources.RegiaoNorte_final
        Me.img_AM_AC_RO_RR_PA_AP_TO_.Location = New System.Drawing.Point(294, 23)
        Me.img_AM_AC_RO_RR_PA_AP_TO_.Name = "img_AM_AC_RO_RR_PA_AP_TO_"
        Me.img_AM_AC_RO_RR_PA_AP_TO_.Size = New System.Drawing.Size(564, 564)
        Me.img_AM_AC_RO_RR_PA_AP_TO_.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.img_AM_AC_RO_RR_PA_AP_TO_.TabIndex = 35
        Me.img_AM_AC_RO_RR_PA_AP_TO_.TabStop = False
        Me.img_AM_AC_RO_RR_PA_AP_TO_.Visible = False
        '
        'img_MA_CE_PI_BA_AL_SE_PE_PB_RN_
        '
        Me.img_MA_CE_PI_BA_AL_SE_PE_PB_RN_.BackColor = System.Drawing.Color.White
        Me.img_MA_CE_PI_BA_AL_SE_PE_PB_RN_.Image = My.Resources.Resources.Nordeste_final
        Me.img_MA_CE_PI_BA_AL_SE_PE_PB_RN_.Location = New System.Drawing.Point(294, 23)
        Me.img_MA_CE_PI_BA_AL_SE_PE_PB_RN_.Name = "img_MA_CE_PI_BA_AL_SE_PE_PB_RN_"
        Me.img_MA_CE_PI_BA_AL_SE_PE_PB_RN_.Size = New System.Drawing.Size(564, 564)
        Me.img_MA_CE_PI_BA_AL_SE_PE_PB_RN_.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.img_MA_CE_PI_BA_AL_SE_PE_PB_RN_.TabIndex = 34
        Me.img_MA_CE_PI_BA_AL_SE_PE_PB_RN_.TabStop = False
        Me.img_MA_CE_PI_BA_AL_SE_PE_PB_RN_.Visible = False
        '
        'img_MS_MT_GO_DF_
        '
        Me.img_MS_MT_GO_DF_.BackColor = System.Drawing.Color.White
        Me.img_MS_MT_GO_DF_.Image = My.Resources.Resources.CentroOeste_final
        Me.img_MS_MT_GO_DF_.Location = New System.Drawing.Point(294, 23)
        Me.img_MS_MT_GO_DF_.Name = "img_MS_MT_GO_DF_"
        Me.img_MS_MT_GO_DF_.Size = New System.Drawing.Size(564, 564)
        Me.img_MS_MT_GO_DF_.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.img_MS_MT_GO_DF_.TabIndex = 33
        Me.img_MS_MT_GO_DF_.TabStop = False
        Me.img_MS_MT_GO_DF_.Visible = False
        '
        'img_brasil
        '
        Me.img_brasil.BackColor = System.Drawing.Color.White
        Me.img_brasil.Image = My.Resources.Resources.Brasil_final
        Me.img_brasil.Location = New System.Drawing.Point(294, 23)
        Me.img_brasil.Name = "img_brasil"
        Me.img_brasil.Size = New System.Drawing.Size(564, 564)
        Me.img_brasil.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.img_brasil.TabIndex = 31
        Me.img_brasil.TabStop = False
        Me.img_brasil.Visible = False
        '
        'btnFilter
        '
        Me.btnFilter.Image = My.Resources.Resources.Find
        Me.btnFilter.Location = New System.Drawing.Point(263, 50)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(25, 23)
        Me.btnFilter.TabIndex = 2
        Me.btnFilter.UseVisualStyleBackColor = True
        '
        'img_MG_SP_RJ_ES_
        '
        Me.img_MG_SP_RJ_ES_.BackColor = System.Drawing.Color.White
        Me.img_MG_SP_RJ_ES_.Image = My.Resources.Resources.Sudeste_final
        Me.img_MG_SP_RJ_ES_.Location = New System.Drawing.Point(294, 23)
        Me.img_MG_SP_RJ_ES_.Name = "img_MG_SP_RJ_ES_"
        Me.img_MG_SP_RJ_ES_.Size = New System.Drawing.Size(564, 564)
        Me.img_MG_SP_RJ_ES_.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.img_MG_SP_RJ_ES_.TabIndex = 32
        Me.img_MG_SP_RJ_ES_.TabStop = False
        Me.img_MG_SP_RJ_ES_.Visible = False
        '
        'chkDefault
        '
        Me.chkDefault.AutoSize = True
        Me.chkDefault.Checked = True
        Me.chkDefault.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDefault.Location = New System.Drawing.Point(689, 593)
        Me.chkDefault.Name = "chkDefault"
        Me.chkDefault.Size = New System.Drawing.Size(164, 17)
        Me.chkDefault.TabIndex = 4
        Me.chkDefault.Text = "Salvar cidade como padrão"
        Me.chkDefault.UseVisualStyleBackColor = True
        '
        'frmCidade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(863, 647)
        Me.Controls.Add(Me.chkDefault)
        Me.Controls.Add(Me.img_PR_SC_RS_)
        Me.Controls.Add(Me.img_AM_AC_RO_RR_PA_AP_TO_)
        Me.Controls.Add(Me.img_MA_CE_PI_BA_AL_SE_PE_PB_RN_)
        Me.Controls.Add(Me.img_MS_MT_GO_DF_)
        Me.Controls.Add(Me.img_brasil)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnFilter)
        Me.Controls.Add(Me.txtCidade)
        Me.Controls.Add(Me.lblSelected)
        Me.Controls.Add(Me.cboUf)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Trv)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.img_MG_SP_RJ_ES_)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmCidade"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Densidade de descargas"
        Me.TopMost = True
        CType(Me.img_PR_SC_RS_, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_AM_AC_RO_RR_PA_AP_TO_, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_MA_CE_PI_BA_AL_SE_PE_PB_RN_, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_MS_MT_GO_DF_, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_brasil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.img_MG_SP_RJ_ES_, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtCidade As System.Windows.Forms.TextBox
    Friend WithEvents btnFilter As System.Windows.Forms.Button
    Friend WithEvents cboUf As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSelected As System.Windows.Forms.Label
    Friend WithEvents Trv As System.Windows.Forms.TreeView
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents img_brasil As System.Windows.Forms.PictureBox
    Friend WithEvents img_MG_SP_RJ_ES_ As System.Windows.Forms.PictureBox
    Friend WithEvents img_MS_MT_GO_DF_ As System.Windows.Forms.PictureBox
    Friend WithEvents img_MA_CE_PI_BA_AL_SE_PE_PB_RN_ As System.Windows.Forms.PictureBox
    Friend WithEvents img_AM_AC_RO_RR_PA_AP_TO_ As System.Windows.Forms.PictureBox
    Friend WithEvents img_PR_SC_RS_ As System.Windows.Forms.PictureBox
    Friend WithEvents chkDefault As System.Windows.Forms.CheckBox
End Class
