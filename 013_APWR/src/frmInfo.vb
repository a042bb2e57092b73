''' <summary>
''' Form whose close button disposes it, and whose disposal then clears the frm_Info reference.
''' </summary>
Public Class frmInfo

    Private Sub lblTitle_Click(sender As Object, e As EventArgs) Handles lblTitle.Click


    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Disposing raises the Disposed event, which runs frmInfo_Disposed below.
        Me.Dispose()
    End Sub

    Private Sub frmInfo_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        frm_Info = Nothing
    End Sub

    Private Sub frmInfo_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
