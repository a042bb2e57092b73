''' <summary>
''' Form whose close button disposes the form, which closes its window.
''' </summary>
Public Class frmInfoIndisp

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        Dispose(True)

    End Sub

End Class
