<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalcDem
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.opcQuadros = New System.Windows.Forms.RadioButton
        Me.opcArea = New System.Windows.Forms.RadioButton
        Me.fraQuadros = New System.Windows.Forms.GroupBox
        Me.lstQuadros = New System.Windows.Forms.ListBox
        Me.cmdAdicionar = New System.Windows.Forms.Button
        Me.cmdRemover = New System.Windows.Forms.Button
        Me.lstQuadrosEscolhidos = New System.Windows.Forms.ListBox
        Me.lstPOTVA = New System.Windows.Forms.ListBox
        Me.lstFD = New System.Windows.Forms.ListBox
        Me.lstCargas = New System.Windows.Forms.ListBox
        Me.labFator1Cargas = New System.Windows.Forms.Label
        Me.txtFator1Cargas = New System.Windows.Forms.TextBox
        Me.fraAptos = New System.Windows.Forms.GroupBox
        Me.dgvAptos = New System.Windows.Forms.DataGridView
        Me.labFator1Area = New System.Windows.Forms.Label
        Me.txtFator1Area = New System.Windows.Forms.TextBox
        Me.labFator2 = New System.Windows.Forms.Label
        Me.txtFator2 = New System.Windows.Forms.TextBox
        Me.labDemCondominio = New System.Windows.Forms.Label
        Me.txtDemCondominio = New System.Windows.Forms.TextBox
        Me.lblDemanda = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.cmdCalcular = New System.Windows.Forms.Button
        Me.cmdDesenho = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.fraQuadros.SuspendLayout()
        Me.fraAptos.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvAptos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'opcQuadros
        '
        Me.opcQuadros.Location = New System.Drawing.Point(12, 8)
        Me.opcQuadros.Name = "opcQuadros"
        Me.opcQuadros.Size = New System.Drawing.Size(200, 20)
        Me.opcQuadros.Text = "Pelos &quadros de distribuição"
        '
        'opcArea
        '
        Me.opcArea.Location = New System.Drawing.Point(220, 8)
        Me.opcArea.Name = "opcArea"
        Me.opcArea.Size = New System.Drawing.Size(220, 20)
        Me.opcArea.Text = "Pela &área dos apartamentos"
        '
        'fraQuadros
        '
        Me.fraQuadros.Controls.Add(Me.lstQuadros)
        Me.fraQuadros.Controls.Add(Me.cmdAdicionar)
        Me.fraQuadros.Controls.Add(Me.cmdRemover)
        Me.fraQuadros.Controls.Add(Me.lstQuadrosEscolhidos)
        Me.fraQuadros.Controls.Add(Me.lstPOTVA)
        Me.fraQuadros.Controls.Add(Me.lstFD)
        Me.fraQuadros.Controls.Add(Me.lstCargas)
        Me.fraQuadros.Controls.Add(Me.labFator1Cargas)
        Me.fraQuadros.Controls.Add(Me.txtFator1Cargas)
        Me.fraQuadros.Location = New System.Drawing.Point(8, 32)
        Me.fraQuadros.Name = "fraQuadros"
        Me.fraQuadros.Size = New System.Drawing.Size(520, 200)
        Me.fraQuadros.Text = "Quadros"
        '
        'lstQuadros
        '
        Me.lstQuadros.Location = New System.Drawing.Point(10, 20)
        Me.lstQuadros.Name = "lstQuadros"
        Me.lstQuadros.Size = New System.Drawing.Size(150, 134)
        '
        'cmdAdicionar
        '
        Me.cmdAdicionar.Location = New System.Drawing.Point(168, 50)
        Me.cmdAdicionar.Name = "cmdAdicionar"
        Me.cmdAdicionar.Size = New System.Drawing.Size(40, 23)
        Me.cmdAdicionar.Text = ">"
        Me.cmdAdicionar.UseVisualStyleBackColor = True
        '
        'cmdRemover
        '
        Me.cmdRemover.Location = New System.Drawing.Point(168, 80)
        Me.cmdRemover.Name = "cmdRemover"
        Me.cmdRemover.Size = New System.Drawing.Size(40, 23)
        Me.cmdRemover.Text = "<"
        Me.cmdRemover.UseVisualStyleBackColor = True
        '
        'lstQuadrosEscolhidos
        '
        Me.lstQuadrosEscolhidos.Location = New System.Drawing.Point(216, 20)
        Me.lstQuadrosEscolhidos.Name = "lstQuadrosEscolhidos"
        Me.lstQuadrosEscolhidos.Size = New System.Drawing.Size(110, 134)
        '
        'lstPOTVA
        '
        Me.lstPOTVA.Location = New System.Drawing.Point(330, 20)
        Me.lstPOTVA.Name = "lstPOTVA"
        Me.lstPOTVA.Size = New System.Drawing.Size(60, 134)
        '
        'lstFD
        '
        Me.lstFD.Location = New System.Drawing.Point(394, 20)
        Me.lstFD.Name = "lstFD"
        Me.lstFD.Size = New System.Drawing.Size(50, 134)
        '
        'lstCargas
        '
        Me.lstCargas.Location = New System.Drawing.Point(448, 20)
        Me.lstCargas.Name = "lstCargas"
        Me.lstCargas.Size = New System.Drawing.Size(62, 134)
        '
        'labFator1Cargas
        '
        Me.labFator1Cargas.Location = New System.Drawing.Point(10, 166)
        Me.labFator1Cargas.Name = "labFator1Cargas"
        Me.labFator1Cargas.Size = New System.Drawing.Size(130, 16)
        Me.labFator1Cargas.Text = "Fator de diversidade :"
        '
        'txtFator1Cargas
        '
        Me.txtFator1Cargas.Location = New System.Drawing.Point(146, 163)
        Me.txtFator1Cargas.Name = "txtFator1Cargas"
        Me.txtFator1Cargas.Size = New System.Drawing.Size(60, 20)
        '
        'fraAptos
        '
        Me.fraAptos.Controls.Add(Me.dgvAptos)
        Me.fraAptos.Controls.Add(Me.labFator1Area)
        Me.fraAptos.Controls.Add(Me.txtFator1Area)
        Me.fraAptos.Controls.Add(Me.labFator2)
        Me.fraAptos.Controls.Add(Me.txtFator2)
        Me.fraAptos.Controls.Add(Me.labDemCondominio)
        Me.fraAptos.Controls.Add(Me.txtDemCondominio)
        Me.fraAptos.Location = New System.Drawing.Point(8, 238)
        Me.fraAptos.Name = "fraAptos"
        Me.fraAptos.Size = New System.Drawing.Size(520, 200)
        Me.fraAptos.Text = "Apartamentos"
        '
        'dgvAptos
        '
        Me.dgvAptos.Location = New System.Drawing.Point(10, 20)
        Me.dgvAptos.Name = "dgvAptos"
        Me.dgvAptos.Size = New System.Drawing.Size(500, 110)
        Me.dgvAptos.AllowUserToAddRows = False
        Me.dgvAptos.AllowUserToDeleteRows = False
        '
        'labFator1Area
        '
        Me.labFator1Area.Location = New System.Drawing.Point(10, 140)
        Me.labFator1Area.Name = "labFator1Area"
        Me.labFator1Area.Size = New System.Drawing.Size(140, 16)
        Me.labFator1Area.Text = "Fator de segurança (Fs) :"
        '
        'txtFator1Area
        '
        Me.txtFator1Area.Location = New System.Drawing.Point(156, 137)
        Me.txtFator1Area.Name = "txtFator1Area"
        Me.txtFator1Area.Size = New System.Drawing.Size(60, 20)
        '
        'labFator2
        '
        Me.labFator2.Location = New System.Drawing.Point(10, 166)
        Me.labFator2.Name = "labFator2"
        Me.labFator2.Size = New System.Drawing.Size(140, 16)
        Me.labFator2.Text = "Fator do condomínio (Fc) :"
        '
        'txtFator2
        '
        Me.txtFator2.Location = New System.Drawing.Point(156, 163)
        Me.txtFator2.Name = "txtFator2"
        Me.txtFator2.Size = New System.Drawing.Size(60, 20)
        '
        'labDemCondominio
        '
        Me.labDemCondominio.Location = New System.Drawing.Point(240, 140)
        Me.labDemCondominio.Name = "labDemCondominio"
        Me.labDemCondominio.Size = New System.Drawing.Size(170, 16)
        Me.labDemCondominio.Text = "Demanda do condomínio (kVA) :"
        '
        'txtDemCondominio
        '
        Me.txtDemCondominio.Location = New System.Drawing.Point(414, 137)
        Me.txtDemCondominio.Name = "txtDemCondominio"
        Me.txtDemCondominio.Size = New System.Drawing.Size(60, 20)
        '
        'lblDemanda
        '
        Me.lblDemanda.Location = New System.Drawing.Point(12, 448)
        Me.lblDemanda.Name = "lblDemanda"
        Me.lblDemanda.Size = New System.Drawing.Size(300, 16)
        Me.lblDemanda.Text = ""
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdHelp)
        Me.Panel1.Controls.Add(Me.cmdCalcular)
        Me.Panel1.Controls.Add(Me.cmdDesenho)
        Me.Panel1.Controls.Add(Me.cmdCancelar)
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(536, 36)
        '
        'cmdHelp
        '
        Me.cmdHelp.Location = New System.Drawing.Point(8, 7)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(71, 23)
        Me.cmdHelp.Text = "&Ajuda"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        'cmdCalcular
        '
        Me.cmdCalcular.Location = New System.Drawing.Point(250, 7)
        Me.cmdCalcular.Name = "cmdCalcular"
        Me.cmdCalcular.Size = New System.Drawing.Size(80, 23)
        Me.cmdCalcular.Text = "&Calcular"
        Me.cmdCalcular.UseVisualStyleBackColor = True
        '
        'cmdDesenho
        '
        Me.cmdDesenho.Location = New System.Drawing.Point(338, 7)
        Me.cmdDesenho.Name = "cmdDesenho"
        Me.cmdDesenho.Size = New System.Drawing.Size(102, 23)
        Me.cmdDesenho.Text = "&Tabela..."
        Me.cmdDesenho.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(450, 7)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(71, 23)
        Me.cmdCancelar.Text = "&Sair"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'frmCalcDem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 508)
        Me.Controls.Add(Me.opcQuadros)
        Me.Controls.Add(Me.opcArea)
        Me.Controls.Add(Me.fraQuadros)
        Me.Controls.Add(Me.fraAptos)
        Me.Controls.Add(Me.lblDemanda)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalcDem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cálculo da Demanda"
        CType(Me.dgvAptos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraQuadros.ResumeLayout(False)
        Me.fraAptos.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents opcQuadros As System.Windows.Forms.RadioButton
    Friend WithEvents opcArea As System.Windows.Forms.RadioButton
    Friend WithEvents fraQuadros As System.Windows.Forms.GroupBox
    Friend WithEvents lstQuadros As System.Windows.Forms.ListBox
    Friend WithEvents cmdAdicionar As System.Windows.Forms.Button
    Friend WithEvents cmdRemover As System.Windows.Forms.Button
    Friend WithEvents lstQuadrosEscolhidos As System.Windows.Forms.ListBox
    Friend WithEvents lstPOTVA As System.Windows.Forms.ListBox
    Friend WithEvents lstFD As System.Windows.Forms.ListBox
    Friend WithEvents lstCargas As System.Windows.Forms.ListBox
    Friend WithEvents labFator1Cargas As System.Windows.Forms.Label
    Friend WithEvents txtFator1Cargas As System.Windows.Forms.TextBox
    Friend WithEvents fraAptos As System.Windows.Forms.GroupBox
    Friend WithEvents dgvAptos As System.Windows.Forms.DataGridView
    Friend WithEvents labFator1Area As System.Windows.Forms.Label
    Friend WithEvents txtFator1Area As System.Windows.Forms.TextBox
    Friend WithEvents labFator2 As System.Windows.Forms.Label
    Friend WithEvents txtFator2 As System.Windows.Forms.TextBox
    Friend WithEvents labDemCondominio As System.Windows.Forms.Label
    Friend WithEvents txtDemCondominio As System.Windows.Forms.TextBox
    Friend WithEvents lblDemanda As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents cmdCalcular As System.Windows.Forms.Button
    Friend WithEvents cmdDesenho As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
End Class
