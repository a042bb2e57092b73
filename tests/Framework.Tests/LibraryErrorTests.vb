Imports Xunit

Public Class LibraryErrorTests

    <Fact>
    Public Sub CreateErrorGalravan_RecordsTheErrorInTheLog()
        Dim lib1 As New Galravan.Library.Log.LibraryError
        lib1.CreateErrorGalravan(New InvalidOperationException("falha"), "Erro de teste", False, "APWR", "Galravan", "Teste", "TST001")
        Assert.Contains("TST001", IO.File.ReadAllText(Galravan.Library.Log.LibraryError.LogFile))
    End Sub

End Class
