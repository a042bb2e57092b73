Partial Class frmProp

    Private Sub ConfigureAelePVal_ValueDefault()
        Throw New NotImplementedException()
    End Sub

End Class
