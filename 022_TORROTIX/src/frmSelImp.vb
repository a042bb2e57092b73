''' <summary>
''' Print-selection dialog that opens the modal frmImp through the shared frm_Imp reference, and
''' disposes itself on close.
''' </summary>
Friend Class frmSelImp

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

        ' With no method box checked, the user must confirm before frmImp opens; No aborts.
        If CheckBox1.Checked = False And CheckBox2.Checked = False And CheckBox3.Checked = False Then
            If MsgBox("Não foi informado nenhum método para a impressão. Deseja continuar ?", MsgBoxStyle.YesNo, "Método não informado") = MsgBoxResult.No Then Exit Sub
        End If

        frm_Imp = New frmImp
        frm_Imp.ShowDialog()
        frm_Imp = Nothing

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub
End Class
