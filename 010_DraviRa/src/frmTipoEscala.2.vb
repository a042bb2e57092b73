Partial Class frmTipoEscala

    Private Sub SelectObjectScale()
        Throw New NotImplementedException()
    End Sub

End Class
