Partial Class frmAmbiente

    Public Sub SetAllObjects_Ambiente(ByVal TypeAction As String, ByVal CodValue As String, ByVal NameValue As String)
        Throw New NotImplementedException()
    End Sub

End Class
