<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.lblCadApplication = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblNameApplication = New System.Windows.Forms.Label()
        Me.Version = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.Copyright = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblTit = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblCadApplication
        '
        Me.lblCadApplication.BackColor = System.Drawing.Color.Transparent
        Me.lblCadApplication.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCadApplication.ForeColor = System.Drawing.Color.DarkSeaGreen
        Me.lblCadApplication.Location = New System.Drawing.Point(19, 20)
        Me.lblCadApplication.Name = "lblCadApplication"
        Me.lblCadApplication.Size = New System.Drawing.Size(465, 15)
        Me.lblCadApplication.TabIndex = 20
        Me.lblCadApplication.Text = "Cad application"
        Me.lblCadApplication.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'lblNameApplication
        '
        Me.lblNameApplication.BackColor = System.Drawing.Color.Transparent
        Me.lblNameApplication.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNameApplication.ForeColor = System.Drawing.Color.Black
        Me.lblNameApplication.Location = New System.Drawing.Point(19, 206)
        Me.lblNameApplication.Name = "lblNameApplication"
        Me.lblNameApplication.Size = New System.Drawing.Size(465, 28)
        Me.lblNameApplication.TabIndex = 19
        Me.lblNameApplication.Text = "DRATEVIO - ENGENHARIA CUSTOMIZADA"
        Me.lblNameApplication.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Version
        '
        Me.Version.BackColor = System.Drawing.Color.Transparent
        Me.Version.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Version.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Version.Location = New System.Drawing.Point(21, 157)
        Me.Version.Name = "Version"
        Me.Version.Size = New System.Drawing.Size(463, 12)
        Me.Version.TabIndex = 15
        Me.Version.Text = "Version {0}.{1:00}"
        Me.Version.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.lblInfo.Location = New System.Drawing.Point(21, 191)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(463, 13)
        Me.lblInfo.TabIndex = 18
        Me.lblInfo.Text = "Carregando. Aguarde..."
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Copyright
        '
        Me.Copyright.BackColor = System.Drawing.Color.Transparent
        Me.Copyright.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copyright.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Copyright.Location = New System.Drawing.Point(21, 174)
        Me.Copyright.Name = "Copyright"
        Me.Copyright.Size = New System.Drawing.Size(464, 17)
        Me.Copyright.TabIndex = 16
        Me.Copyright.Text = "Copyright"
        Me.Copyright.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Location = New System.Drawing.Point(3, -12)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2, 293)
        Me.Panel2.TabIndex = 21
        '
        'lblTit
        '
        Me.lblTit.BackColor = System.Drawing.Color.Transparent
        Me.lblTit.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTit.ForeColor = System.Drawing.Color.DarkSeaGreen
        Me.lblTit.Location = New System.Drawing.Point(19, 4)
        Me.lblTit.Name = "lblTit"
        Me.lblTit.Size = New System.Drawing.Size(465, 15)
        Me.lblTit.TabIndex = 22
        Me.lblTit.Text = "Cad application"
        Me.lblTit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(491, 244)
        Me.Controls.Add(Me.lblTit)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lblCadApplication)
        Me.Controls.Add(Me.lblNameApplication)
        Me.Controls.Add(Me.Version)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.Copyright)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmSplash"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dratevio"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblCadApplication As Windows.Forms.Label
    Friend WithEvents Timer1 As Windows.Forms.Timer
    Friend WithEvents lblNameApplication As Windows.Forms.Label
    Friend WithEvents Version As Windows.Forms.Label
    Friend WithEvents lblInfo As Windows.Forms.Label
    Friend WithEvents Copyright As Windows.Forms.Label
    Friend WithEvents Panel2 As Windows.Forms.Panel
    Friend WithEvents lblTit As Windows.Forms.Label
End Class
