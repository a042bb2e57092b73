''' <summary>
''' Each Return function gives a fixed string, and its Catch fallback is another fixed string, so
''' callers always receive a non-empty result.
''' </summary>
Public Class InfoProdutoGalravan

    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    ''' <summary>
    ''' A Shared initializer, read once when the type is first used and shared by all instances.
    ''' </summary>
    Private Shared mVar_NomeAplicacao As String = My.Application.Info.ProductName
    Private Shared mVar_NameClass As String = "InfoProdutoGalravan"

    ''' <summary>
    ''' Retornar o nome do Produto Galravan
    ''' </summary>
    ''' <value>Nome do Produto Galravan</value>
    ''' <returns>String</returns>
    ''' <remarks></remarks>

    Public ReadOnly Property NomeAplicacao() As String
        Get
            Return mVar_NomeAplicacao
        End Get
    End Property

    ''' <summary>
    ''' Instanciar a classe InfoProdutoGalravan
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' Replaces the shared logger on every construction. The Catch blocks need at least one
        ' instance to have been created.
        LibraryError = New Galravan.Library.Log.LibraryError

    End Sub

    ''' <summary>
    ''' Retornar a versão corrente da Aplicação
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function ReturnNameApplication() As String

        Dim Retorno As String = ""

        Try

            Retorno = "Galravan Applications"

            Return Retorno
        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao obter as informações do produto !", False, Application_Library.mVar_NameAplication, Application_Library.mVar_NameOwner, mVar_NameClass, "IPRTHO001", False, "", "suportetecnico@fornecedor.example", False)

            Return "Fornecedor Modelo S/A"

        End Try

    End Function

    ''' <summary>
    ''' Retornar a versão corrente da Aplicação
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function ReturnVersionApplication() As String

        Dim Retorno As String = ""

        Try

            Retorno = "2.0"

            Return Retorno
        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao obter as informações da versão produto !", False, Application_Library.mVar_NameAplication, Application_Library.mVar_NameOwner, mVar_NameClass, "IPRTHO002", False, "", "suportetecnico@fornecedor.example", False)

            Return "1.0.0.0"

        End Try

    End Function

    ''' <summary>
    ''' Retornar o nome do licenciante do Produto Galravan (Dono)
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Function ReturnNameOwner() As String

        Dim Retorno As String = ""

        Try

            Retorno = "Titular Modelo"

            Return Retorno
        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao obter as informações sobre a empresa licenciada !", False, Application_Library.mVar_NameAplication, Application_Library.mVar_NameOwner, mVar_NameClass, "IPRTHO003", False, "", "suportetecnico@fornecedor.example", False)

            Return "1.0.0.0"

        End Try

    End Function

End Class
