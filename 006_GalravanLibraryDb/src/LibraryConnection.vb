
''' <summary>
''' Conexão com os bancos de dados da aplicação: o chamador informa o tipo do banco (TypeDb ou PathDb:
''' "APOWER", "APOWER_", "GALRAVAN", "GALRAVAN_") e recebe a conexão aberta, ou Nothing em caso de falha.
''' </summary>
Public Class LibraryConnection

    Private LibraryError As LibraryError = New LibraryError

    Private Shared mVar_NameApplication As String = My.Application.Info.ProductName
    Private Shared mVar_NameOwner As String = My.Application.Info.CompanyName
    Private Shared mVar_NameClass As String = "LibraryConnection"

    Public Property TypeDb As String = ""
    Public Property PathDb As String = ""

    ''' <summary>
    ''' Abre o banco de dados indicado em TypeDb
    ''' </summary>
    ''' <returns>OleDbConnection aberta ou Nothing</returns>
    Public Function Galravan_OpenConnectionDB() As Object
        Return OpenConnection(TypeDb)
    End Function

    ''' <summary>
    ''' Abre o banco de dados indicado em PathDb
    ''' </summary>
    ''' <returns>OleDbConnection aberta ou Nothing</returns>
    Public Function ReturnConn_DB_New() As Object
        Return OpenConnection(PathDb)
    End Function

    Private Function OpenConnection(ByVal Tipo As String) As Object
        Dim FileDb As String = ""

        Select Case UCase(Trim(Tipo))
            Case "APOWER", "APOWER_"
                FileDb = "APower.mdb"
            Case "GALRAVAN", "GALRAVAN_"
                FileDb = "GalraVan.mdb"
        End Select

        Try
            If FileDb = "" Then Throw New ArgumentException("Tipo de banco de dados desconhecido: " & Tipo)

            Dim Conn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & New DraviRa.LibraryReference().ReturnPathApplication() & FileDb & ";Persist Security Info=False")
            Conn.Open()
            Return Conn
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao conectar com o banco de dados da aplicação !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBDB001", False, "", "suporte@empresa.example")
            Return Nothing
        End Try
    End Function

End Class
