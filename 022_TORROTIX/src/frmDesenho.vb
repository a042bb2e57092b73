''' <summary>
''' Shows a title and one of three diagram images, chosen by the IDDraw text that a caller must
''' assign before the form loads; the Load handler applies that choice and the button closes the
''' form.
''' </summary>
Friend Class frmDesenho
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Compared case-sensitively with "eletro", "frank" and "gaiola" in the Load handler.
	''' </summary>
	Public IDDraw As String
	
	
	Private Sub CommandButton1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		Me.Close()
		
	End Sub
	
    Private Sub frmDesenho_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' There is no Case Else, so any other value, including Nothing, leaves the label and
        ' images as the designer set them.
        Select Case IDDraw
            Case "eletro"
                Me.Label2.Text = "MÉTODO ELETROGEOMÉTRICO"

                Me.imgEletro.Visible = True
                Me.ImgFank.Visible = False
                Me.ImgGaiola.Visible = False

            Case "frank"

                Me.Label2.Text = "MÉTODO FRANKLING"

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
	
	Private Sub CommandButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton1.Click
		
		Me.DialogResult = DialogResult.Cancel
		' Disposing releases the form, so this instance cannot be shown again.
		Me.Dispose(True)
		
	End Sub
End Class
