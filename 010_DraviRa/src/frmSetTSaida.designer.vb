<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetTSaida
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetTSaida))
        Me.optEntrada = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.PEx = New System.Windows.Forms.Label()
        Me.PBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.RDados_Codigo = New System.Windows.Forms.RichTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lstAmbiente = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.optSaida = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnSelectTSaida = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnExportar = New System.Windows.Forms.Button()
        Me.lblDestaque = New System.Windows.Forms.Label()
        Me.lstTSaida = New System.Windows.Forms.ListBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'optEntrada
        '
        Me.optEntrada.AutoSize = True
        Me.optEntrada.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.optEntrada.ForeColor = System.Drawing.Color.Black
        Me.optEntrada.Location = New System.Drawing.Point(231, 17)
        Me.optEntrada.Name = "optEntrada"
        Me.optEntrada.Size = New System.Drawing.Size(186, 17)
        Me.optEntrada.TabIndex = 5
        Me.optEntrada.TabStop = True
        Me.optEntrada.Text = "Objetos relacionados a Entrada"
        Me.optEntrada.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkGray
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(9, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(232, 17)
        Me.Panel1.TabIndex = 31
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(158, 14)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Seleção ambiente :"
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.ForeColor = System.Drawing.Color.Maroon
        Me.lblInfo.Location = New System.Drawing.Point(23, 159)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(131, 13)
        Me.lblInfo.TabIndex = 30
        Me.lblInfo.Text = "Processando. Aguarde..."
        Me.lblInfo.Visible = False
        '
        'PEx
        '
        Me.PEx.AutoSize = True
        Me.PEx.ForeColor = System.Drawing.Color.Maroon
        Me.PEx.Location = New System.Drawing.Point(23, 159)
        Me.PEx.Name = "PEx"
        Me.PEx.Size = New System.Drawing.Size(126, 13)
        Me.PEx.TabIndex = 29
        Me.PEx.Text = "Exportando. Aguarde..."
        Me.PEx.Visible = False
        '
        'PBar1
        '
        Me.PBar1.Location = New System.Drawing.Point(23, 146)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(221, 10)
        Me.PBar1.TabIndex = 28
        Me.PBar1.Visible = False
        '
        'btnPrint
        '
        Me.btnPrint.ForeColor = System.Drawing.Color.Black
        Me.btnPrint.Location = New System.Drawing.Point(159, 253)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(80, 24)
        Me.btnPrint.TabIndex = 26
        Me.btnPrint.Text = "&Imprimir"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'RDados_Codigo
        '
        Me.RDados_Codigo.Location = New System.Drawing.Point(416, 16)
        Me.RDados_Codigo.Name = "RDados_Codigo"
        Me.RDados_Codigo.Size = New System.Drawing.Size(34, 18)
        Me.RDados_Codigo.TabIndex = 6
        Me.RDados_Codigo.Text = ""
        Me.RDados_Codigo.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lstAmbiente)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.btnSelect)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(17, 298)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(38, 13)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Seleção - Ambiente"
        Me.GroupBox1.Visible = False
        '
        'lstAmbiente
        '
        Me.lstAmbiente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstAmbiente.FormattingEnabled = True
        Me.lstAmbiente.Location = New System.Drawing.Point(10, 109)
        Me.lstAmbiente.Name = "lstAmbiente"
        Me.lstAmbiente.Size = New System.Drawing.Size(213, 93)
        Me.lstAmbiente.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(6, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(192, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ambientes cadastrados"
        '
        'btnSelect
        '
        Me.btnSelect.ForeColor = System.Drawing.Color.Black
        Me.btnSelect.Image = CType(resources.GetObject("btnSelect.Image"), System.Drawing.Image)
        Me.btnSelect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelect.Location = New System.Drawing.Point(10, 50)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(213, 31)
        Me.btnSelect.TabIndex = 1
        Me.btnSelect.Text = "Adicionar objetos ao Ambiente"
        Me.btnSelect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(4, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(223, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Selecione os objetos que serão relacionados ao ambiente em questão..."
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RDados_Codigo)
        Me.GroupBox3.Controls.Add(Me.optEntrada)
        Me.GroupBox3.Controls.Add(Me.txtTitulo)
        Me.GroupBox3.Controls.Add(Me.optSaida)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(14, 253)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(48, 13)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Impressão"
        Me.GroupBox3.Visible = False
        '
        'txtTitulo
        '
        Me.txtTitulo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTitulo.Location = New System.Drawing.Point(110, 41)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(355, 22)
        Me.txtTitulo.TabIndex = 4
        '
        'optSaida
        '
        Me.optSaida.AutoSize = True
        Me.optSaida.Checked = True
        Me.optSaida.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.optSaida.ForeColor = System.Drawing.Color.Black
        Me.optSaida.Location = New System.Drawing.Point(10, 17)
        Me.optSaida.Name = "optSaida"
        Me.optSaida.Size = New System.Drawing.Size(174, 17)
        Me.optSaida.TabIndex = 3
        Me.optSaida.TabStop = True
        Me.optSaida.Text = "Objetos relacionados a Saída"
        Me.optSaida.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(7, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 19)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Título do relatório : "
        '
        'btnSelectTSaida
        '
        Me.btnSelectTSaida.ForeColor = System.Drawing.Color.Black
        Me.btnSelectTSaida.Image = My.Resources.Resources.Search32x32
        Me.btnSelectTSaida.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelectTSaida.Location = New System.Drawing.Point(24, 96)
        Me.btnSelectTSaida.Name = "btnSelectTSaida"
        Me.btnSelectTSaida.Size = New System.Drawing.Size(308, 38)
        Me.btnSelectTSaida.TabIndex = 1
        Me.btnSelectTSaida.Text = "Adicionar objetos ao tipo de saída"
        Me.btnSelectTSaida.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSelectTSaida.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(21, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(311, 55)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Selecione os objetos que serão relacionados ao tipo de saída. Após selecionar os " & _
    "objetos, irá abrir uma tela para o usuário selecionar os tipos de saidas cadastra" & _
    "dos no sistema..."
        '
        'btnCancel
        '
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(257, 148)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 24)
        Me.btnCancel.TabIndex = 23
        Me.btnCancel.Text = "&Cancelar"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnExportar
        '
        Me.btnExportar.ForeColor = System.Drawing.Color.Black
        Me.btnExportar.Image = CType(resources.GetObject("btnExportar.Image"), System.Drawing.Image)
        Me.btnExportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportar.Location = New System.Drawing.Point(68, 253)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(85, 24)
        Me.btnExportar.TabIndex = 27
        Me.btnExportar.Text = "&Exportar"
        Me.btnExportar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportar.UseVisualStyleBackColor = True
        '
        'lblDestaque
        '
        Me.lblDestaque.BackColor = System.Drawing.Color.Transparent
        Me.lblDestaque.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDestaque.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestaque.ForeColor = System.Drawing.Color.Black
        Me.lblDestaque.Location = New System.Drawing.Point(7, 5)
        Me.lblDestaque.Name = "lblDestaque"
        Me.lblDestaque.Size = New System.Drawing.Size(126, 18)
        Me.lblDestaque.TabIndex = 33
        Me.lblDestaque.Text = "Seleção tipo de saida :"
        Me.lblDestaque.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstTSaida
        '
        Me.lstTSaida.BackColor = System.Drawing.SystemColors.Control
        Me.lstTSaida.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstTSaida.FormattingEnabled = True
        Me.lstTSaida.Location = New System.Drawing.Point(26, 203)
        Me.lstTSaida.Name = "lstTSaida"
        Me.lstTSaida.Size = New System.Drawing.Size(254, 39)
        Me.lstTSaida.TabIndex = 40
        Me.lstTSaida.Visible = False
        '
        'frmSetTSaida
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(343, 181)
        Me.Controls.Add(Me.lstTSaida)
        Me.Controls.Add(Me.lblDestaque)
        Me.Controls.Add(Me.btnSelectTSaida)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PEx)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.btnExportar)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSetTSaida"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Autopower - Automação"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optEntrada As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents PEx As System.Windows.Forms.Label
    Friend WithEvents PBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnExportar As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents RDados_Codigo As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lstAmbiente As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTitulo As System.Windows.Forms.TextBox
    Friend WithEvents optSaida As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSelectTSaida As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDestaque As System.Windows.Forms.Label
    Friend WithEvents lstTSaida As System.Windows.Forms.ListBox
End Class
