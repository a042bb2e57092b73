<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintQuad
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
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintQuad))
        Me.lblSubTit = New System.Windows.Forms.Label()
        Me.LinkDratevio = New System.Windows.Forms.LinkLabel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.lblBody = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboQdc = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.lblTitPrint = New System.Windows.Forms.Label()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.txtQuadro = New System.Windows.Forms.TextBox()
        Me.lblLoad = New System.Windows.Forms.LinkLabel()
        Me.lblPb = New System.Windows.Forms.Label()
        Me.Pb = New System.Windows.Forms.ProgressBar()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSubTit
        '
        Me.lblSubTit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSubTit.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.lblSubTit.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTit.ForeColor = System.Drawing.Color.White
        Me.lblSubTit.Location = New System.Drawing.Point(12, 236)
        Me.lblSubTit.Name = "lblSubTit"
        Me.lblSubTit.Size = New System.Drawing.Size(230, 16)
        Me.lblSubTit.TabIndex = 45
        Me.lblSubTit.Text = "Impressão de Quadros..."
        Me.lblSubTit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkDratevio
        '
        Me.LinkDratevio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkDratevio.BackColor = System.Drawing.Color.LightSteelBlue
        Me.LinkDratevio.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LinkDratevio.ForeColor = System.Drawing.Color.White
        Me.LinkDratevio.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkDratevio.LinkColor = System.Drawing.Color.White
        Me.LinkDratevio.Location = New System.Drawing.Point(12, 219)
        Me.LinkDratevio.Name = "LinkDratevio"
        Me.LinkDratevio.Size = New System.Drawing.Size(230, 15)
        Me.LinkDratevio.TabIndex = 46
        Me.LinkDratevio.TabStop = True
        Me.LinkDratevio.Text = "Dratevio - Soluções em softwares..."
        Me.LinkDratevio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(90, 2)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(191, 13)
        Me.lblTitulo.TabIndex = 47
        Me.lblTitulo.Text = "Impressão de quadros - Autopower"
        '
        'lblBody
        '
        Me.lblBody.Location = New System.Drawing.Point(89, 21)
        Me.lblBody.Name = "lblBody"
        Me.lblBody.Size = New System.Drawing.Size(366, 78)
        Me.lblBody.TabIndex = 48
        Me.lblBody.Text = resources.GetString("lblBody.Text")
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(260, 227)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(97, 23)
        Me.btnPrint.TabIndex = 49
        Me.btnPrint.Text = "&Imprimir"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.Location = New System.Drawing.Point(363, 227)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(92, 23)
        Me.btnCancelar.TabIndex = 50
        Me.btnCancelar.Text = "&Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(90, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "Quadro:"
        '
        'cboQdc
        '
        Me.cboQdc.FormattingEnabled = True
        Me.cboQdc.Location = New System.Drawing.Point(146, 105)
        Me.cboQdc.Name = "cboQdc"
        Me.cboQdc.Size = New System.Drawing.Size(148, 21)
        Me.cboQdc.TabIndex = 52
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(71, 41)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 53
        Me.PictureBox1.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 273)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(443, 402)
        Me.DataGridView1.TabIndex = 54
        Me.DataGridView1.Visible = False
        '
        'lblTitPrint
        '
        Me.lblTitPrint.AutoSize = True
        Me.lblTitPrint.Location = New System.Drawing.Point(90, 137)
        Me.lblTitPrint.Name = "lblTitPrint"
        Me.lblTitPrint.Size = New System.Drawing.Size(39, 13)
        Me.lblTitPrint.TabIndex = 55
        Me.lblTitPrint.Text = "Título:"
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New System.Drawing.Point(146, 134)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(211, 22)
        Me.txtTitulo.TabIndex = 56
        '
        'txtQuadro
        '
        Me.txtQuadro.Location = New System.Drawing.Point(363, 134)
        Me.txtQuadro.Name = "txtQuadro"
        Me.txtQuadro.Size = New System.Drawing.Size(92, 22)
        Me.txtQuadro.TabIndex = 57
        '
        'lblLoad
        '
        Me.lblLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblLoad.BackColor = System.Drawing.Color.IndianRed
        Me.lblLoad.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lblLoad.ForeColor = System.Drawing.Color.White
        Me.lblLoad.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblLoad.LinkColor = System.Drawing.Color.White
        Me.lblLoad.Location = New System.Drawing.Point(12, 199)
        Me.lblLoad.Name = "lblLoad"
        Me.lblLoad.Size = New System.Drawing.Size(230, 18)
        Me.lblLoad.TabIndex = 58
        Me.lblLoad.TabStop = True
        Me.lblLoad.Text = "Visualizando memorial de cálculos..."
        Me.lblLoad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLoad.Visible = False
        '
        'lblPb
        '
        Me.lblPb.AutoSize = True
        Me.lblPb.Location = New System.Drawing.Point(146, 160)
        Me.lblPb.Name = "lblPb"
        Me.lblPb.Size = New System.Drawing.Size(283, 13)
        Me.lblPb.TabIndex = 59
        Me.lblPb.Text = "Carregando informações para visualização. Aguarde..."
        '
        'Pb
        '
        Me.Pb.Location = New System.Drawing.Point(148, 177)
        Me.Pb.Name = "Pb"
        Me.Pb.Size = New System.Drawing.Size(307, 9)
        Me.Pb.TabIndex = 60
        '
        'frmPrintQuad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 260)
        Me.Controls.Add(Me.Pb)
        Me.Controls.Add(Me.lblPb)
        Me.Controls.Add(Me.lblLoad)
        Me.Controls.Add(Me.txtQuadro)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.lblTitPrint)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cboQdc)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.lblBody)
        Me.Controls.Add(Me.lblTitulo)
        Me.Controls.Add(Me.lblSubTit)
        Me.Controls.Add(Me.LinkDratevio)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPrintQuad"
        Me.Opacity = 0.85R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Impressão de quadros"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSubTit As System.Windows.Forms.Label
    Friend WithEvents LinkDratevio As System.Windows.Forms.LinkLabel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents lblBody As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboQdc As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblTitPrint As System.Windows.Forms.Label
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents txtQuadro As System.Windows.Forms.TextBox
    Friend WithEvents lblLoad As System.Windows.Forms.LinkLabel
    Friend WithEvents lblPb As System.Windows.Forms.Label
    Friend WithEvents Pb As System.Windows.Forms.ProgressBar
End Class
