Partial Public Class LibraryTubulacao

    ''' <summary>
    ''' Tabela completa das tubulações do desenho (mVar_DtTubulacao_FULL).
    ''' </summary>
    Public Function ACAD_ReturnList_InfoTubulacao(ByVal QuadroCirc As String) As Object
        Throw New NotImplementedException()
    End Function

End Class
