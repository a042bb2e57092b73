<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblConfig = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblSite = New System.Windows.Forms.Label()
        Me.lblCad = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblNameOwner = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblCadVer = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Pic2014 = New System.Windows.Forms.PictureBox()
        Me.pnlInfoLoad = New System.Windows.Forms.Panel()
        Me.lblInfoLoad = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic2014, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInfoLoad.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitulo
        '
        Me.lblTitulo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(12, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(267, 16)
        Me.lblTitulo.TabIndex = 0
        Me.lblTitulo.Text = "Configurando aplicação..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(15, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(451, 44)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Aguarde alguns instantes, a aplicação está sendo configurada. Carregando dados in" & _
    "ternos da aplicação e validando aplicação CAD...." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Veja mais produtos em :"
        '
        'lblConfig
        '
        Me.lblConfig.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblConfig.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblConfig.ForeColor = System.Drawing.Color.White
        Me.lblConfig.Location = New System.Drawing.Point(250, 132)
        Me.lblConfig.Name = "lblConfig"
        Me.lblConfig.Size = New System.Drawing.Size(218, 13)
        Me.lblConfig.TabIndex = 2
        Me.lblConfig.Text = "Carregando. Aguarde..."
        Me.lblConfig.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Versão : "
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Navy
        Me.lblVersion.Location = New System.Drawing.Point(111, 20)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(259, 17)
        Me.lblVersion.TabIndex = 5
        Me.lblVersion.Text = "-"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.lblSite)
        Me.Panel1.Controls.Add(Me.lblCad)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.lblNameOwner)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblCadVer)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblConfig)
        Me.Panel1.Controls.Add(Me.Pic2014)
        Me.Panel1.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(473, 152)
        Me.Panel1.TabIndex = 6
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(18, 137)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(17, 10)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'lblSite
        '
        Me.lblSite.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSite.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.lblSite.Location = New System.Drawing.Point(15, 121)
        Me.lblSite.Name = "lblSite"
        Me.lblSite.Size = New System.Drawing.Size(137, 17)
        Me.lblSite.TabIndex = 18
        Me.lblSite.Text = "www.cadsolutions.example"
        '
        'lblCad
        '
        Me.lblCad.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblCad.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblCad.ForeColor = System.Drawing.Color.White
        Me.lblCad.Location = New System.Drawing.Point(250, 116)
        Me.lblCad.Name = "lblCad"
        Me.lblCad.Size = New System.Drawing.Size(218, 15)
        Me.lblCad.TabIndex = 17
        Me.lblCad.Text = "Cad Application"
        Me.lblCad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel2.Location = New System.Drawing.Point(4, -5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2, 176)
        Me.Panel2.TabIndex = 14
        '
        'lblNameOwner
        '
        Me.lblNameOwner.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameOwner.ForeColor = System.Drawing.Color.Navy
        Me.lblNameOwner.Location = New System.Drawing.Point(109, 54)
        Me.lblNameOwner.Name = "lblNameOwner"
        Me.lblNameOwner.Size = New System.Drawing.Size(265, 17)
        Me.lblNameOwner.TabIndex = 13
        Me.lblNameOwner.Text = "-"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(15, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(318, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Licenciado para : "
        '
        'lblCadVer
        '
        Me.lblCadVer.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCadVer.ForeColor = System.Drawing.Color.Navy
        Me.lblCadVer.Location = New System.Drawing.Point(109, 36)
        Me.lblCadVer.Name = "lblCadVer"
        Me.lblCadVer.Size = New System.Drawing.Size(265, 17)
        Me.lblCadVer.TabIndex = 6
        Me.lblCadVer.Text = "-"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(15, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(318, 17)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Cad version :"
        '
        'Pic2014
        '
        Me.Pic2014.Image = CType(resources.GetObject("Pic2014.Image"), System.Drawing.Image)
        Me.Pic2014.Location = New System.Drawing.Point(406, 21)
        Me.Pic2014.Name = "Pic2014"
        Me.Pic2014.Size = New System.Drawing.Size(57, 55)
        Me.Pic2014.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic2014.TabIndex = 15
        Me.Pic2014.TabStop = False
        '
        'pnlInfoLoad
        '
        Me.pnlInfoLoad.Controls.Add(Me.lblInfoLoad)
        Me.pnlInfoLoad.Controls.Add(Me.Label1)
        Me.pnlInfoLoad.Location = New System.Drawing.Point(15, 21)
        Me.pnlInfoLoad.Name = "pnlInfoLoad"
        Me.pnlInfoLoad.Size = New System.Drawing.Size(387, 56)
        Me.pnlInfoLoad.TabIndex = 7
        Me.pnlInfoLoad.Visible = False
        '
        'lblInfoLoad
        '
        Me.lblInfoLoad.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoLoad.ForeColor = System.Drawing.Color.Navy
        Me.lblInfoLoad.Location = New System.Drawing.Point(20, 20)
        Me.lblInfoLoad.Name = "lblInfoLoad"
        Me.lblInfoLoad.Size = New System.Drawing.Size(359, 31)
        Me.lblInfoLoad.TabIndex = 3
        Me.lblInfoLoad.Text = "Carregando..."
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(371, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Inicializando conexão com o CAD. Aguarde um instante por favor.." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(473, 152)
        Me.Controls.Add(Me.pnlInfoLoad)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmConfig"
        Me.Opacity = 0.83R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurando aplicação. Aguarde..."
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic2014, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInfoLoad.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblConfig As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblCadVer As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblNameOwner As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlInfoLoad As System.Windows.Forms.Panel
    Friend WithEvents lblInfoLoad As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Pic2014 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblCad As System.Windows.Forms.Label
    Friend WithEvents lblSite As System.Windows.Forms.Label
End Class
