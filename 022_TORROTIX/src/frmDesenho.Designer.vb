<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDesenho
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
  Public WithEvents imgEletro As System.Windows.Forms.PictureBox
  Public WithEvents ImgGaiola As System.Windows.Forms.PictureBox
  Public WithEvents ImgFank As System.Windows.Forms.PictureBox
  Public WithEvents Picture1 As System.Windows.Forms.Panel
  Public WithEvents Label2 As System.Windows.Forms.Label
  Public WithEvents Label1 As System.Windows.Forms.Label
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDesenho))
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.Picture1 = New System.Windows.Forms.Panel
    Me.imgEletro = New System.Windows.Forms.PictureBox
    Me.ImgGaiola = New System.Windows.Forms.PictureBox
    Me.ImgFank = New System.Windows.Forms.PictureBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.CommandButton1 = New System.Windows.Forms.Button
    Me.Picture1.SuspendLayout()
    CType(Me.imgEletro, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ImgGaiola, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ImgFank, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Picture1
    '
    Me.Picture1.BackColor = System.Drawing.SystemColors.Window
    Me.Picture1.Controls.Add(Me.imgEletro)
    Me.Picture1.Controls.Add(Me.ImgGaiola)
    Me.Picture1.Controls.Add(Me.ImgFank)
    Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Picture1.Location = New System.Drawing.Point(8, 32)
    Me.Picture1.Name = "Picture1"
    Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Picture1.Size = New System.Drawing.Size(457, 369)
    Me.Picture1.TabIndex = 1
    Me.Picture1.TabStop = True
    '
    'imgEletro
    '
    Me.imgEletro.Cursor = System.Windows.Forms.Cursors.Default
    Me.imgEletro.Image = CType(resources.GetObject("imgEletro.Image"), System.Drawing.Image)
    Me.imgEletro.Location = New System.Drawing.Point(16, 56)
    Me.imgEletro.Name = "imgEletro"
    Me.imgEletro.Size = New System.Drawing.Size(429, 247)
    Me.imgEletro.TabIndex = 0
    Me.imgEletro.TabStop = False
    Me.imgEletro.Visible = False
    '
    'ImgGaiola
    '
    Me.ImgGaiola.Cursor = System.Windows.Forms.Cursors.Default
    Me.ImgGaiola.Image = CType(resources.GetObject("ImgGaiola.Image"), System.Drawing.Image)
    Me.ImgGaiola.Location = New System.Drawing.Point(16, 16)
    Me.ImgGaiola.Name = "ImgGaiola"
    Me.ImgGaiola.Size = New System.Drawing.Size(429, 342)
    Me.ImgGaiola.TabIndex = 1
    Me.ImgGaiola.TabStop = False
    Me.ImgGaiola.Visible = False
    '
    'ImgFank
    '
    Me.ImgFank.Cursor = System.Windows.Forms.Cursors.Default
    Me.ImgFank.Image = CType(resources.GetObject("ImgFank.Image"), System.Drawing.Image)
    Me.ImgFank.Location = New System.Drawing.Point(16, 56)
    Me.ImgFank.Name = "ImgFank"
    Me.ImgFank.Size = New System.Drawing.Size(429, 236)
    Me.ImgFank.TabIndex = 2
    Me.ImgFank.TabStop = False
    Me.ImgFank.Visible = False
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.SystemColors.Control
    Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.Label2.Location = New System.Drawing.Point(62, 8)
    Me.Label2.Name = "Label2"
    Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label2.Size = New System.Drawing.Size(397, 17)
    Me.Label2.TabIndex = 3
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.SystemColors.Control
    Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(8, 8)
    Me.Label1.Name = "Label1"
    Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label1.Size = New System.Drawing.Size(63, 17)
    Me.Label1.TabIndex = 2
    Me.Label1.Text = "Metódo :"
    '
    'CommandButton1
    '
    Me.CommandButton1.ForeColor = System.Drawing.Color.Black
    Me.CommandButton1.Location = New System.Drawing.Point(374, 408)
    Me.CommandButton1.Name = "CommandButton1"
    Me.CommandButton1.Size = New System.Drawing.Size(91, 25)
    Me.CommandButton1.TabIndex = 269
    Me.CommandButton1.Text = "&Fechar"
    Me.CommandButton1.UseVisualStyleBackColor = True
    '
    'frmDesenho
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(472, 437)
    Me.Controls.Add(Me.CommandButton1)
    Me.Controls.Add(Me.Picture1)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.Location = New System.Drawing.Point(3, 22)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmDesenho"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Visualização - Exemplo"
    Me.Picture1.ResumeLayout(False)
    CType(Me.imgEletro, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ImgGaiola, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ImgFank, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents CommandButton1 As System.Windows.Forms.Button
#End Region
End Class
