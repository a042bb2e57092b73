''' <summary>
''' Shows a status form that paints and pumps pending messages immediately on load.
''' </summary>
Public Class frmStatus

    Private Sub frmStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Refresh()
        Application.DoEvents()
    End Sub

End Class
