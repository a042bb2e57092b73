Partial Class frmTSaida

    Public Sub SetAllObjects_TSaida(ByVal TypeAction As String, ByVal CodValue As String, ByVal NameValue As String)
        Throw New NotImplementedException()
    End Sub

End Class
