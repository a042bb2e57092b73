' Asks for confirmation when no print method is checked, then opens the print form modally.
Imports DraviRa.ModSpda
Friend Class frmSelImp

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click

        ' When all four boxes are unchecked the user must confirm; answering No returns without
        ' opening the print form.
        If Not CheckBox1.Checked And Not CheckBox2.Checked And Not CheckBox3.Checked And Not CheckBox4.Checked Then
            If MsgBox("Não foi informado nenhum método para a impressão. Deseja continuar ?", MsgBoxStyle.YesNo, "Método não informado") = MsgBoxResult.No Then
                Exit Sub
            End If

        End If
        ' frmImp is shown modally through the shared ModSpda.frm_Imp, which is reset to Nothing
        ' once the dialog closes.
        ModSpda.frm_Imp = New frmImp
        ModSpda.frm_Imp.ShowDialog()
        ModSpda.frm_Imp = Nothing

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

End Class
