' Button and combo handlers for this form. The detail panel toggles only once a plan is entered.
' Two buttons open the same modal drawing dialog, each with a different IDDraw value. One button
' runs CalculeAllPlans. Printing goes through the print-selection dialog, with a warning first
' when CalculouAdicionais is False.
Imports Galravan.Library.Db.Access
Imports Galravan.Library.Db.OleDb

Partial Friend Class frmParaRaio
    Inherits System.Windows.Forms.Form

    Private Sub CommandButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton3.Click
        With Me

            ' An empty plan blocks the toggle, and focus returns to the combo so the user can fill
            ' it in.
            If .cboPlano.Text = "" Then
                MsgBox("Informe um plano válido primeiro !", MsgBoxStyle.Information, "Plano inválido")
                .cboPlano.Focus()
                Exit Sub
            End If

            If .PicDetalhe.Visible = True Then
                .PicDetalhe.Visible = False
            Else
                .PicDetalhe.Visible = True
                ' Each time the panel is shown, the material selection resets to the value "1",
                ' replacing any earlier choice.
                .cboMat.SelectedValue = CStr(1)
            End If

        End With
    End Sub

    Private Sub CommandButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton5.Click
        frm_Desenho = New frmDesenho
        ' IDDraw is set before ShowDialog because the modal call blocks until the dialog closes,
        ' and frm_Desenho is then cleared.
        With frm_Desenho
            .IDDraw = "eletro"
            .ShowDialog()
        End With
        frm_Desenho = Nothing
    End Sub

    Private Sub CommandButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton6.Click
        CalculeAllPlans()
    End Sub

    Private Sub CommandButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton7.Click
        frm_Desenho = New frmDesenho
        With frm_Desenho
            .IDDraw = "gaiola"
            .ShowDialog()
        End With
        frm_Desenho = Nothing
    End Sub

    Private Sub CommandButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommandButton8.Click

        ' Any runtime error from here on is skipped and execution carries on with the next
        ' statement.
        On Error Resume Next

        If CalculouAdicionais = False Then
            ' Answering No cancels printing; Yes opens the print-selection dialog anyway.
            If MsgBox("Os cálculos adicionais não foram feitos. Deseja continuar ?", MsgBoxStyle.YesNo, "Atenção") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        frm_SelImp = New frmSelImp
        frm_SelImp.ShowDialog()
        frm_SelImp = Nothing

    End Sub
    Private Sub cboPlano_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPlano.SelectedIndexChanged
    End Sub

    Private Sub cboMat_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboMat.KeyPress
        ' Keystrokes in the material combo are routed to AutoComplete.
        AutoComplete(Me.cboMat, e, True, Nothing, False)
    End Sub

    Private Sub cboMat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMat.SelectedIndexChanged
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        APWR_HELP.CallHelp()
    End Sub
End Class
