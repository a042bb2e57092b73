Partial Public Class LibraryVBA

    ''' <summary>
    ''' Totais das indicações da lista de materiais.
    ''' </summary>
    Public Function Load_ApwrLMat_Indicacao(ByVal Rbf As Object) As Object
        Throw New NotImplementedException()
    End Function

End Class
