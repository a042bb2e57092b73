<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetAmbiente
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetAmbiente))
        Me.lstAmbiente = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblConfig = New System.Windows.Forms.Label()
        Me.txtTitulo = New System.Windows.Forms.TextBox()
        Me.RDados_Codigo = New System.Windows.Forms.RichTextBox()
        Me.optEntrada = New System.Windows.Forms.RadioButton()
        Me.optSaida = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PBar1 = New System.Windows.Forms.ProgressBar()
        Me.PEx = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnExportar = New System.Windows.Forms.Button()
        Me.pnlOrder = New System.Windows.Forms.Panel()
        Me.btnOkOrder = New System.Windows.Forms.Button()
        Me.rdoSub2 = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rdoSub1 = New System.Windows.Forms.RadioButton()
        Me.rdoTextNum = New System.Windows.Forms.RadioButton()
        Me.lblDestaque = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lstTSaida = New System.Windows.Forms.ListBox()
        Me.pnlOrder.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstAmbiente
        '
        Me.lstAmbiente.FormattingEnabled = True
        Me.lstAmbiente.Location = New System.Drawing.Point(28, 118)
        Me.lstAmbiente.Name = "lstAmbiente"
        Me.lstAmbiente.Size = New System.Drawing.Size(398, 121)
        Me.lstAmbiente.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(25, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(192, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Ambientes cadastrados"
        '
        'btnSelect
        '
        Me.btnSelect.ForeColor = System.Drawing.Color.Black
        Me.btnSelect.Image = My.Resources.Resources.Search32x32
        Me.btnSelect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelect.Location = New System.Drawing.Point(28, 64)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(398, 31)
        Me.btnSelect.TabIndex = 1
        Me.btnSelect.Text = "Adicionar objetos ao Ambiente"
        Me.btnSelect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(22, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(404, 41)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Selecione os objetos que serão relacionados ao ambiente desejado. Após informar o" & _
    "s ambientes, será possível exportar e imprimir as informações..."
        '
        'lblConfig
        '
        Me.lblConfig.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblConfig.ForeColor = System.Drawing.Color.Maroon
        Me.lblConfig.Location = New System.Drawing.Point(25, 276)
        Me.lblConfig.Name = "lblConfig"
        Me.lblConfig.Size = New System.Drawing.Size(113, 15)
        Me.lblConfig.TabIndex = 21
        Me.lblConfig.Text = "+ Definir ordenação"
        Me.lblConfig.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTitulo
        '
        Me.txtTitulo.Location = New System.Drawing.Point(141, 321)
        Me.txtTitulo.Name = "txtTitulo"
        Me.txtTitulo.Size = New System.Drawing.Size(285, 22)
        Me.txtTitulo.TabIndex = 4
        '
        'RDados_Codigo
        '
        Me.RDados_Codigo.Location = New System.Drawing.Point(330, 323)
        Me.RDados_Codigo.Name = "RDados_Codigo"
        Me.RDados_Codigo.Size = New System.Drawing.Size(34, 18)
        Me.RDados_Codigo.TabIndex = 6
        Me.RDados_Codigo.Text = ""
        Me.RDados_Codigo.Visible = False
        '
        'optEntrada
        '
        Me.optEntrada.AutoSize = True
        Me.optEntrada.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.optEntrada.ForeColor = System.Drawing.Color.Black
        Me.optEntrada.Location = New System.Drawing.Point(203, 299)
        Me.optEntrada.Name = "optEntrada"
        Me.optEntrada.Size = New System.Drawing.Size(186, 17)
        Me.optEntrada.TabIndex = 5
        Me.optEntrada.TabStop = True
        Me.optEntrada.Text = "Objetos relacionados a Entrada"
        Me.optEntrada.UseVisualStyleBackColor = True
        '
        'optSaida
        '
        Me.optSaida.AutoSize = True
        Me.optSaida.Checked = True
        Me.optSaida.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.optSaida.ForeColor = System.Drawing.Color.Black
        Me.optSaida.Location = New System.Drawing.Point(28, 299)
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
        Me.Label6.Location = New System.Drawing.Point(25, 323)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 19)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Título do relatório : "
        '
        'PBar1
        '
        Me.PBar1.Location = New System.Drawing.Point(7, 352)
        Me.PBar1.Name = "PBar1"
        Me.PBar1.Size = New System.Drawing.Size(124, 10)
        Me.PBar1.TabIndex = 5
        Me.PBar1.Visible = False
        '
        'PEx
        '
        Me.PEx.AutoSize = True
        Me.PEx.ForeColor = System.Drawing.Color.Maroon
        Me.PEx.Location = New System.Drawing.Point(7, 365)
        Me.PEx.Name = "PEx"
        Me.PEx.Size = New System.Drawing.Size(123, 13)
        Me.PEx.TabIndex = 6
        Me.PEx.Text = "Exportando.Aguarde..."
        Me.PEx.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.ForeColor = System.Drawing.Color.Maroon
        Me.lblInfo.Location = New System.Drawing.Point(7, 365)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(131, 13)
        Me.lblInfo.TabIndex = 7
        Me.lblInfo.Text = "Processando. Aguarde..."
        Me.lblInfo.Visible = False
        '
        'btnPrint
        '
        Me.btnPrint.ForeColor = System.Drawing.Color.Black
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(264, 352)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(83, 24)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "&Imprimir"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(353, 352)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(73, 24)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancelar"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnExportar
        '
        Me.btnExportar.ForeColor = System.Drawing.Color.Black
        Me.btnExportar.Image = CType(resources.GetObject("btnExportar.Image"), System.Drawing.Image)
        Me.btnExportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportar.Location = New System.Drawing.Point(172, 352)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(85, 24)
        Me.btnExportar.TabIndex = 4
        Me.btnExportar.Text = "&Exportar"
        Me.btnExportar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportar.UseVisualStyleBackColor = True
        '
        'pnlOrder
        '
        Me.pnlOrder.BackColor = System.Drawing.Color.Gray
        Me.pnlOrder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOrder.Controls.Add(Me.btnOkOrder)
        Me.pnlOrder.Controls.Add(Me.rdoSub2)
        Me.pnlOrder.Controls.Add(Me.Label9)
        Me.pnlOrder.Controls.Add(Me.rdoSub1)
        Me.pnlOrder.Controls.Add(Me.rdoTextNum)
        Me.pnlOrder.Location = New System.Drawing.Point(27, 117)
        Me.pnlOrder.Name = "pnlOrder"
        Me.pnlOrder.Size = New System.Drawing.Size(399, 158)
        Me.pnlOrder.TabIndex = 21
        Me.pnlOrder.Visible = False
        '
        'btnOkOrder
        '
        Me.btnOkOrder.BackColor = System.Drawing.Color.White
        Me.btnOkOrder.ForeColor = System.Drawing.Color.Black
        Me.btnOkOrder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOkOrder.Location = New System.Drawing.Point(340, 126)
        Me.btnOkOrder.Name = "btnOkOrder"
        Me.btnOkOrder.Size = New System.Drawing.Size(52, 23)
        Me.btnOkOrder.TabIndex = 7
        Me.btnOkOrder.Text = "&Ok"
        Me.btnOkOrder.UseVisualStyleBackColor = False
        '
        'rdoSub2
        '
        Me.rdoSub2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoSub2.ForeColor = System.Drawing.Color.White
        Me.rdoSub2.Location = New System.Drawing.Point(16, 85)
        Me.rdoSub2.Name = "rdoSub2"
        Me.rdoSub2.Size = New System.Drawing.Size(372, 34)
        Me.rdoSub2.TabIndex = 8
        Me.rdoSub2.Text = "Ordernar considerando o retorno com os dois primeiros caracteres sendo letras e r" & _
    "estante númericos. Ex : RT10"
        Me.rdoSub2.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(6, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(386, 15)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Tipo de ordenação de impressão (Campo de retorno):"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rdoSub1
        '
        Me.rdoSub1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoSub1.ForeColor = System.Drawing.Color.White
        Me.rdoSub1.Location = New System.Drawing.Point(16, 48)
        Me.rdoSub1.Name = "rdoSub1"
        Me.rdoSub1.Size = New System.Drawing.Size(372, 34)
        Me.rdoSub1.TabIndex = 5
        Me.rdoSub1.Text = "Ordernar considerando o retorno com o primeiro caracter uma letra e restante núme" & _
    "rico. Ex : R12"
        Me.rdoSub1.UseVisualStyleBackColor = True
        '
        'rdoTextNum
        '
        Me.rdoTextNum.AutoSize = True
        Me.rdoTextNum.Checked = True
        Me.rdoTextNum.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rdoTextNum.ForeColor = System.Drawing.Color.White
        Me.rdoTextNum.Location = New System.Drawing.Point(16, 24)
        Me.rdoTextNum.Name = "rdoTextNum"
        Me.rdoTextNum.Size = New System.Drawing.Size(217, 17)
        Me.rdoTextNum.TabIndex = 4
        Me.rdoTextNum.TabStop = True
        Me.rdoTextNum.Text = "Ordenar por números e depois textos"
        Me.rdoTextNum.UseVisualStyleBackColor = True
        '
        'lblDestaque
        '
        Me.lblDestaque.BackColor = System.Drawing.Color.Transparent
        Me.lblDestaque.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDestaque.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDestaque.ForeColor = System.Drawing.Color.Black
        Me.lblDestaque.Location = New System.Drawing.Point(7, 6)
        Me.lblDestaque.Name = "lblDestaque"
        Me.lblDestaque.Size = New System.Drawing.Size(109, 18)
        Me.lblDestaque.TabIndex = 35
        Me.lblDestaque.Text = "Seleção ambiente :"
        Me.lblDestaque.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(7, 250)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 18)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "Imprimir : "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstTSaida
        '
        Me.lstTSaida.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstTSaida.FormattingEnabled = True
        Me.lstTSaida.Location = New System.Drawing.Point(504, 23)
        Me.lstTSaida.Name = "lstTSaida"
        Me.lstTSaida.Size = New System.Drawing.Size(120, 91)
        Me.lstTSaida.TabIndex = 39
        Me.lstTSaida.Visible = False
        '
        'frmSetAmbiente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(432, 382)
        Me.Controls.Add(Me.lstTSaida)
        Me.Controls.Add(Me.pnlOrder)
        Me.Controls.Add(Me.lblConfig)
        Me.Controls.Add(Me.txtTitulo)
        Me.Controls.Add(Me.RDados_Codigo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.optEntrada)
        Me.Controls.Add(Me.lstAmbiente)
        Me.Controls.Add(Me.optSaida)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblDestaque)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.PEx)
        Me.Controls.Add(Me.PBar1)
        Me.Controls.Add(Me.btnExportar)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSetAmbiente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Autopower - Automação"
        Me.TopMost = True
        Me.pnlOrder.ResumeLayout(False)
        Me.pnlOrder.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstAmbiente As ListBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnSelect As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents optSaida As RadioButton
    Friend WithEvents Label6 As Label
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnPrint As Button
    Friend WithEvents btnExportar As Button
    Friend WithEvents txtTitulo As TextBox
    Friend WithEvents optEntrada As RadioButton
    Friend WithEvents PBar1 As ProgressBar
    Friend WithEvents PEx As Label
    Friend WithEvents lblInfo As Label
    Friend WithEvents RDados_Codigo As RichTextBox
    Friend WithEvents lblConfig As Label
    Friend WithEvents pnlOrder As Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents rdoSub1 As RadioButton
    Friend WithEvents rdoTextNum As RadioButton
    Friend WithEvents btnOkOrder As Button
    Friend WithEvents rdoSub2 As RadioButton
    Friend WithEvents lblDestaque As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents lstTSaida As ListBox
End Class
