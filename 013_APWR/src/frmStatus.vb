''' <summary>
''' Status dialog: the title, body and CAD lines are set by the caller before ShowDialog.
''' </summary>
Public Class frmStatus

    Private Sub frmStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Refresh()
        Application.DoEvents()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Dispose(True)
    End Sub

End Class
