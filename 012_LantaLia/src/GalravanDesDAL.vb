' Reads rows of the GalravanDes table, or of AENGEDES joined to AENGEDEF, over the shared OleDb
' connection from ModFrameWorkDAL. Callers set ID_CLIENTE or ID through the properties first. The
' query methods read those values from Shared fields common to every instance. Each query fills
' and returns a new DataTable sorted by PRJDWGNOME, or logs the exception through LibraryError and
' returns Nothing.
Imports Galravan.Library.Log

Public Class GalravanDesDAL
    'Especifica as variaveis
    Private Shared LibraryError As LibraryError
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String

    ''' <summary>
    ''' _PRJDWGNOME is spliced in as the sort column of S_sp_GalravanDes, so changing its value
    ''' changes that Order By.
    ''' </summary>
    Public _PRJNOME As String = "PRJNOME"
    Public _PRJTIPO As String = "PRJTIPO"
    Public _PRJDWG As String = "PRJDWG"
    Public _PRJDWGNOME As String = "PRJDWGNOME"
    Public _DTCAD As String = "DTCAD"
    Public _ID As String = "ID"
    Public _ID_CLIENTE As String = "ID_CLIENTE"

    ''' <summary>
    ''' Shared backing stores: a value set through any instance is the one every query here reads,
    ''' and mVar_ID_CLIENTE starts at 0 until assigned.
    ''' </summary>
    Private Shared mVar_PRJNOME As String
    Private Shared mVar_PRJTIPO As String
    Private Shared mVar_PRJDWG As String
    Private Shared mVar_PRJDWGNOME As String
    Private Shared mVar_DTCAD As String
    Private Shared mVar_ID As String
    Private Shared mVar_NameClass As String = "AENGEDESDAL"
    Private Shared mVar_ID_CLIENTE As Integer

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
        ' Replaces the Shared LibraryError for all instances and checks the connection before any
        ' query runs.
        LibraryError = New LibraryError
        Call ModFrameWorkDAL.ValidateConn()
    End Sub

    ''' <summary>
    ''' Lists every row with no filter, so the 1 = 1 clause is followed only by the sort, giving "
    ''' Where 1 = 1  Order By PRJDWGNOME ASC". The result is Object: the DataTable, or Nothing after
    ''' logging.
    ''' </summary>
    Public Function S_sp_GalravanDes()
        Dim _dataAdapter As OleDb.OleDbDataAdapter
        Dim _dataTableObj As New DataTable
        Dim _SQL_Str As String
        Dim _SQL_Where As String = " Where 1 = 1 "

        'Cria a coluna de seleção
        _SQL_Str = "Select PRJNOME, PRJTIPO, PRJDWG, PRJDWGNOME, DTCAD, ID"
        _SQL_Str = _SQL_Str + " From GalravanDes "

        Try
            'Verifica o objeto de conexão
            Call ModFrameWorkDAL.ValidateConn()
            _SQL_Where = _SQL_Where & " Order By " & _PRJDWGNOME & " ASC"

            'Popula o Data Adapeter
            _dataAdapter = New OleDb.OleDbDataAdapter(_SQL_Str & _SQL_Where, ModFrameWorkDAL.ConnGalravan)
            _dataAdapter.Fill(_dataTableObj)
            Return _dataTableObj

        Catch ex As Exception
            'Aciona o log de erros
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de projetos e desenhos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDES001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Joins each AENGEDES row to the AENGEDEF row with the same ID to add VERSION and ID_CLIENTE,
    ''' then keeps the rows of the client in ID_CLIENTE. Rows without a matching definition are
    ''' dropped by the INNER JOIN.
    ''' </summary>
    Public Function S_sp_GalravanDes_Cliente()

        Dim _dataAdapter As OleDb.OleDbDataAdapter
        Dim _SQL_Str As String = "SELECT AENGEDES.PRJNOME, AENGEDES.PRJTIPO, AENGEDES.PRJDWG, AENGEDES.PRJDWGNOME, AENGEDES.DTCAD, AENGEDES.ID, AENGEDEF.VERSION, AENGEDEF.ID_CLIENTE FROM AENGEDEF INNER JOIN AENGEDES ON AENGEDEF.ID = AENGEDES.ID "
        Dim _dataTableObj As New DataTable

        Try

            Call ModFrameWorkDAL.ValidateConn()
            ' The client number is written into the text; with ID_CLIENTE left unset the filter
            ' reads AENGEDEF.ID_CLIENTE = 0 and normally matches nothing.
            _SQL_Str = _SQL_Str & " WHERE AENGEDEF.ID_CLIENTE = " & mVar_ID_CLIENTE

            'Formata a ordem dos dados
            _SQL_Str = _SQL_Str & " Order By AENGEDES.PRJDWGNOME ASC"

            _dataAdapter = New OleDb.OleDbDataAdapter(_SQL_Str, ConnGalravan)
            _dataAdapter.Fill(_dataTableObj)
            Return _dataTableObj

        Catch ex As Exception
            'Aciona o log de erros
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de projetos de clientes - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDES005", False, "", "suportetecnico@empresa.example", False)
            Return Nothing

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Same join, narrowed to one AENGEDES.ID; a project with several AENGEDES rows returns all of
    ''' them in PRJDWGNOME order, and an ID with no definition row returns an empty table.
    ''' </summary>
    Public Function S_sp_GalravanDes_IDProj()

        Dim _dataAdapter As OleDb.OleDbDataAdapter
        Dim _SQL_Str As String = "SELECT AENGEDES.PRJNOME, AENGEDES.PRJTIPO, AENGEDES.PRJDWG, AENGEDES.PRJDWGNOME, AENGEDES.DTCAD, AENGEDES.ID, AENGEDEF.VERSION, AENGEDEF.ID_CLIENTE FROM AENGEDEF INNER JOIN AENGEDES ON AENGEDEF.ID = AENGEDES.ID "
        Dim _dataTableObj As New DataTable

        Try

            Call ModFrameWorkDAL.ValidateConn()
            _SQL_Str = _SQL_Str & " WHERE AENGEDES.ID = ?"

            'Formata a ordem dos dados
            _SQL_Str = _SQL_Str & " Order By AENGEDES.PRJDWGNOME ASC"

            _dataAdapter = New OleDb.OleDbDataAdapter(_SQL_Str, ConnGalravan)
            ' OleDb matches ? by position, so this one parameter fills the single placeholder in
            ' the WHERE clause with the ID property as it stands.
            _dataAdapter.SelectCommand.Parameters.AddWithValue("?", mVar_ID)
            _dataAdapter.Fill(_dataTableObj)
            Return _dataTableObj

        Catch ex As Exception
            'Aciona o log de erros
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de projetos de clientes - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDES007", False, "", "suportetecnico@empresa.example", False)
            Return Nothing

        Finally
        End Try

    End Function

End Class
