''' <summary>
''' Shows one of three lightning-protection method diagrams with a matching title, chosen by the
''' IDDraw string. A caller must set IDDraw before the form loads. The load handler reads IDDraw,
''' and clicking CommandButton1 closes the form.
''' </summary>
Friend Class frmDesenho
    Public IDDraw As String
    Private Sub CommandButton1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandButton1.Click
        Me.Close()
    End Sub
    Private Sub frmDesenho_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Each recognised value shows exactly one image. Any other value, including Nothing,
        ' leaves the title and image visibility as they were designed.
        Select Case IDDraw
            Case "eletro"
                Me.Label2.Text = "MÉTODO ELETROGEOMÉTRICO"
                Me.imgEletro.Visible = True
                Me.ImgFank.Visible = False
                Me.ImgGaiola.Visible = False
            Case "frank"
                Me.Label2.Text = "MÉTODO FRANKLIN"
                Me.imgEletro.Visible = False
                Me.ImgFank.Visible = True
                Me.ImgGaiola.Visible = False
            Case "gaiola"
                Me.Label2.Text = "MÉTODO DA GAIOLA DE FARADAY"
                Me.imgEletro.Visible = False
                Me.ImgFank.Visible = False
                Me.ImgGaiola.Visible = True

        End Select
    End Sub
    Private Sub Image1_Click()

    End Sub

    Private Sub CommandButton1_Click(sender As Object, e As EventArgs) Handles CommandButton1.Click
        ' Setting Cancel means a caller that opened this form with ShowDialog receives Cancel as
        ' the result.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub
End Class
