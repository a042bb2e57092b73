Namespace Global.DraviRa

    ''' <summary>
    ''' Informações do produto (nome da aplicação e do licenciante) para as aplicações DraviRa
    ''' </summary>
    Public Class LibraryProduct
        Inherits Galravan.Library.Component.InfoProdutoGalravan
    End Class

End Namespace
