Partial Public Class LibraryArquiteture

    Public Shared Function GetAllObjects_Polygon(ByVal AreaPointCollection As Object, ByVal Filter As String, ByVal TypeObject As String) As Object
        Throw New NotImplementedException()
    End Function

End Class
