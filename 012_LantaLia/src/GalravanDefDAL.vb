' Reads and updates project-definition rows over the shared OleDb connection held by
' ModFrameWorkDAL. Callers set filter values through the properties and then call a query or the
' update method, which reads those values back from Shared fields. Because the fields are Shared,
' every instance sees the same values and the last assignment wins. Each query builds its SQL,
' fills a new DataTable and returns it. On an exception it hands the error to LibraryError and
' returns Nothing, while the update returns True or False.
Imports Galravan.Library.Log

Public Class GalravanDefDAL
    'Especifica as variaveis
    Private Shared LibraryError As LibraryError
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String

    ''' <summary>
    ''' Column names kept as instance strings; _PRJNOME, _ID_USER and _ID are spliced into the SQL
    ''' text below, so changing one of these values changes the column the generated statements
    ''' refer to.
    ''' </summary>
    Public _PRJNOME As String = "PRJNOME"
    Public _PRJTIPO As String = "PRJTIPO"
    Public _PRJDWG As String = "PRJDWG"
    Public _PRJDWGNOME As String = "PRJDWGNOME"
    Public _CLOSED As String = "CLOSED"
    Public _ID As String = "ID"
    Public _VERSION As String = "VERSION"
    Public _ID_CLIENTE As String = "ID_CLIENTE"
    Public _ID_USER As String = "ID_USER"

    ''' <summary>
    ''' Backing stores for the properties are Shared, so a value set through one instance is what
    ''' the methods of every other instance read until it is overwritten.
    ''' </summary>
    Private Shared mVar_PRJNOME As String
    Private Shared mVar_PRJTIPO As String
    Private Shared mVar_PRJDWG As String
    Private Shared mVar_PRJDWGNOME As String
    Private Shared mVar_DTCAD As String
    Private Shared mVar_ID As String
    ''' <summary>
    ''' Passed with every logged error together with the application and owner names.
    ''' </summary>
    Private Shared mVar_NameClass As String = "AENGEDEFDAL"
    ''' <summary>
    ''' Integer fields default to 0, so a query run before ID_CLIENTE or ID_USER is set filters on
    ''' the value 0.
    ''' </summary>
    Private Shared mVar_ID_CLIENTE As Integer
    Private Shared mVar_ID_USER As Integer

    Public Property ID_USER() As Integer
        Get
            Return mVar_ID_USER
        End Get
        Set(ByVal value As Integer)
            mVar_ID_USER = value
        End Set
    End Property

    Public Property ID_CLIENTE() As Integer
        Get
            Return mVar_ID_CLIENTE
        End Get
        Set(ByVal value As Integer)
            mVar_ID_CLIENTE = value
        End Set
    End Property

    Public Property PRJNOME() As String
        Get
            Return mVar_PRJNOME
        End Get
        Set(ByVal value As String)
            mVar_PRJNOME = value
        End Set
    End Property

    Public Property PRJTIPO() As String
        Get
            Return mVar_PRJTIPO
        End Get
        Set(ByVal value As String)
            mVar_PRJTIPO = value
        End Set
    End Property

    Public Property PRJDWG() As String
        Get
            Return mVar_PRJDWG
        End Get
        Set(ByVal value As String)
            mVar_PRJDWG = value
        End Set
    End Property

    Public Property PRJDWGNOME() As String
        Get
            Return mVar_PRJDWGNOME
        End Get
        Set(ByVal value As String)
            mVar_PRJDWGNOME = value
        End Set
    End Property

    Public Property DTCAD() As String
        Get
            Return mVar_DTCAD
        End Get
        Set(ByVal value As String)
            mVar_DTCAD = value
        End Set
    End Property

    Public Property ID() As String
        Get
            Return mVar_ID
        End Get
        Set(ByVal value As String)
            mVar_ID = value
        End Set
    End Property

    'Construtor da classe
    Public Sub New()
        ' Each new instance replaces the Shared LibraryError used by all Catch blocks, and checks
        ' the connection once at construction; every method checks it again before use.
        LibraryError = New LibraryError
        Call ModFrameWorkDAL.ValidateConn()
    End Sub

    ''' <summary>
    ''' No return type is declared, so the result is Object: the filled DataTable, or Nothing after
    ''' the error is logged. Lists definition rows owned by ID_USER with no Order By, so row order
    ''' is whatever the database returns.
    ''' </summary>
    Public Function S_sp_GalravanDef_IdUser()
        Dim _dataAdapter As OleDb.OleDbDataAdapter
        Dim _dataTableObj As New DataTable
        Dim _SQL_Str As String
        ' The always-true 1 = 1 lets each filter be appended with a leading AND without checking
        ' whether it is the first condition.
        Dim _SQL_Where As String = " Where 1 = 1 "

        'Cria a coluna de seleção
        _SQL_Str = "Select PRJTIPO, PRJNOME, ID, VERSION, CLOSED, ID_CLIENTE, ID_USER"
        _SQL_Str = _SQL_Str + " From GalravanDef "

        Try
            'Verifica o objeto de conexão
            Call ModFrameWorkDAL.ValidateConn()

            ' The user number is written into the text, e.g. ID_USER = 7 gives " Where 1 = 1  AND
            ' ID_USER = 7".
            _SQL_Where = _SQL_Where & " AND ID_USER = " & mVar_ID_USER

            'Popula o Data Adapeter
            _dataAdapter = New OleDb.OleDbDataAdapter(_SQL_Str & _SQL_Where, ModFrameWorkDAL.ConnGalravan)
            _dataAdapter.Fill(_dataTableObj)
            Return _dataTableObj

        Catch ex As Exception
            'Aciona o log de erros
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de projetos e desenhos (Perfil) - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDEF001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Lists definition rows sorted by PRJNOME, narrowed to one ID only when ID holds something
    ''' other than zero; returns the DataTable or Nothing after logging.
    ''' </summary>
    Public Function S_sp_GalravanDef()
        Dim _dataAdapter As OleDb.OleDbDataAdapter
        Dim _dataTableObj As New DataTable
        Dim _SQL_Str As String
        Dim _SQL_Where As String = " Where 1 = 1 "

        'Cria a coluna de seleção
        _SQL_Str = "Select PRJTIPO, PRJNOME, ID, VERSION, CLOSED, ID_CLIENTE, ID_USER"
        _SQL_Str = _SQL_Str + " From GalravanDef "

        Try
            'Verifica o objeto de conexão
            Call ModFrameWorkDAL.ValidateConn()

            ' ID is a String compared with the number 0, so VB compares them numerically: "0"
            ' leaves the filter off and returns every row, "15" adds " AND ID = ?" and binds "15".
            ' A non-numeric ID throws here inside the Try, so the error is logged and Nothing is
            ' returned.
            Dim _filterById As Boolean = (mVar_ID <> 0)
            If _filterById Then
                _SQL_Where = _SQL_Where & " AND ID = ?"
            End If
            ' The Order By is appended after the optional filter because it has to follow the
            ' whole WHERE clause.
            _SQL_Where = _SQL_Where & " Order By " & _PRJNOME & " ASC"

            'Popula o Data Adapeter
            _dataAdapter = New OleDb.OleDbDataAdapter(_SQL_Str & _SQL_Where, ModFrameWorkDAL.ConnGalravan)
            If _filterById Then
                ' OleDb binds ? placeholders by position, so the parameter is added only when the
                ' placeholder was written, keeping their counts equal.
                _dataAdapter.SelectCommand.Parameters.AddWithValue("?", mVar_ID)
            End If
            _dataAdapter.Fill(_dataTableObj)
            Return _dataTableObj

        Catch ex As Exception
            'Aciona o log de erros
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de projetos e desenhos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDEF001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Lists the rows of AENGEDEF for the client in ID_CLIENTE, with the number written into the
    ''' WHERE clause, e.g. an unset client gives WHERE ID_CLIENTE = 0; no Order By is applied.
    ''' </summary>
    Public Function S_sp_GalravanDef_Cliente()

        Dim _dataAdapter As OleDb.OleDbDataAdapter
        Dim _SQL_Str As String = "SELECT PRJTIPO, PRJNOME, ID, VERSION, CLOSED, ID_CLIENTE, ID_USER  FROM AENGEDEF "
        Dim _dataTableObj As New DataTable

        Try

            Call ModFrameWorkDAL.ValidateConn()
            _SQL_Str = _SQL_Str & " WHERE ID_CLIENTE = " & mVar_ID_CLIENTE
            _dataAdapter = New OleDb.OleDbDataAdapter(_SQL_Str, ConnGalravan)

            _dataAdapter.Fill(_dataTableObj)

            Return _dataTableObj

        Catch ex As Exception
            'Aciona o log de erros
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de projetos de clientes - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDEF005", False, "", "suportetecnico@empresa.example", False)
            Return Nothing

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Finds the definition rows whose PRJNOME equals the PRJNOME property, passed as the single
    ''' positional parameter.
    ''' </summary>
    Public Function S_sp_GalravanDes_ProjNome()
        Dim _dataAdapter As OleDb.OleDbDataAdapter
        Dim _SQL_Str As String = "SELECT PRJTIPO, PRJNOME, ID, VERSION, CLOSED, ID_CLIENTE, ID_USER  FROM AENGEDEF "
        Dim _dataTableObj As New DataTable

        Try
            Call ModFrameWorkDAL.ValidateConn()

            _SQL_Str = _SQL_Str & " WHERE PRJNOME = ?"
            _dataAdapter = New OleDb.OleDbDataAdapter(_SQL_Str, ConnGalravan)
            ' A Nothing name is sent as an empty string, so it matches only rows whose PRJNOME is
            ' empty.
            _dataAdapter.SelectCommand.Parameters.AddWithValue("?", If(mVar_PRJNOME, ""))
            _dataAdapter.Fill(_dataTableObj)

            Return _dataTableObj

        Catch ex As Exception

            'Aciona o log de erros
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a dados por nome do projeto - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDEF007", False, "", "suportetecnico@empresa.example", False)
            Return Nothing

        Finally
        End Try
    End Function

    ''' <summary>
    ''' Reassigns the project in ID to the user in ID_USER; returns a boxed Boolean, True when at
    ''' least one row changed and False when none matched or an error was logged.
    ''' </summary>
    Public Function U_sp_TransferProj()

        Dim _SQL_Str As String
        Dim _objCmd As Data.OleDb.OleDbCommand
        Dim _recordsaffec As Integer
        Try

            _SQL_Str = ""
            Call ModFrameWorkDAL.ValidateConn()

            'Constroi as strings do SQL
            _SQL_Str = "Update GalravanDEF Set " & _ID_USER & " = " & mVar_ID_USER & " Where " & _ID & " = ?"

            _objCmd = New Data.OleDb.OleDbCommand
            _recordsaffec = 0

            With _objCmd
                .Connection = ModFrameWorkDAL.ConnGalravan
                .CommandText = _SQL_Str
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("?", mVar_ID)
                ' ExecuteNonQuery returns the number of affected rows, which alone decides the
                ' result below.
                _recordsaffec = .ExecuteNonQuery
            End With

            If _recordsaffec > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception

            'Aciona o log de erros
            LibraryError.CreateErrorGalravan(ex, "Erro ao atualizar a transferÇencia de projetos (Perfil) - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDEF007", False, "", "suportetecnico@empresa.example", False)
            Return False

        End Try

    End Function

End Class
