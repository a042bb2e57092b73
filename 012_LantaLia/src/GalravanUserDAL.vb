Imports System.Data.OleDb
Imports Galravan.Library.Log

''' <summary>
''' Data access for the GalravanUser table over OleDb. Every method reads its inputs from the shared
''' fields set through the properties, so callers set ID_USER and the other values first and then
''' call a query or write method.
''' </summary>
Public Class GalravanUserDAL

#Region "Variáveis Privadas"
    ''' <summary>
    ''' Error logger shared by all instances; each constructor call replaces it with a new one.
    ''' </summary>
    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
#End Region

#Region " Nomes dos Campos"
    ''' <summary>
    ''' Column names used to build SQL text and to name command parameters; as public instance
    ''' fields they can be reassigned, which changes the generated statements.
    ''' </summary>
    Public _ID_USER As String = "ID_USER"
    Public _DES_USER As String = "DES_USER"
    Public _DES_PASS As String = "DES_PASS"
    Public _IDT_ATIVO As String = "IDT_ATIVO"
    Public _DES_OBS As String = "DES_OBS"
    Public _DES_FIELD1 As String = "DES_FIELD1"
    Public _DES_FIELD2 As String = "DES_FIELD2"
#End Region

#Region "Declaração Variável Privadas Publicas"
    ''' <summary>
    ''' These backing fields are Shared, so a value set through any instance's property is seen by
    ''' every instance and stays until overwritten.
    ''' </summary>
    Private Shared mVar_ID_USER As Double
    Private Shared mVar_DES_USER As String
    Private Shared mVar_DES_PASS As String
    Private Shared mVar_IDT_ATIVO As String
    Private Shared mVar_DES_OBS As String
    Private Shared mVar_DES_FIELD1 As String
    Private Shared mVar_DES_FIELD2 As String
    Private Shared mVar_NameClass As String = "GalravanUserBLL"
#End Region

#Region "Get And Set"
    Public Property DES_USER() As String
        Get
            Return mVar_DES_USER
        End Get
        Set(value As String)
            mVar_DES_USER = value
        End Set
    End Property

    Public Property ID_USER() As Double
        Get
            Return mVar_ID_USER
        End Get
        Set(value As Double)
            mVar_ID_USER = value
        End Set
    End Property

    Public Property DES_PASS() As String
        Get
            Return mVar_DES_PASS
        End Get
        Set(value As String)
            mVar_DES_PASS = value
        End Set
    End Property

    Public Property DES_FIELD2() As String
        Get
            Return mVar_DES_FIELD2
        End Get
        Set(value As String)
            mVar_DES_FIELD2 = value
        End Set
    End Property

    Public Property DES_FIELD1() As String
        Get
            Return mVar_DES_FIELD1
        End Get
        Set(value As String)
            mVar_DES_FIELD1 = value
        End Set
    End Property

    Public Property DES_OBS() As String
        Get
            Return mVar_DES_OBS
        End Get
        Set(value As String)
            mVar_DES_OBS = value
        End Set
    End Property

    ''' <summary>
    ''' IDT_ATIVO serves both as the listing filter for S_sp_GalravanUser ("S" active, "N" inactive,
    ''' anything else all) and as the flag value stored by IU_sp_GalravanUser.
    ''' </summary>
    Public Property IDT_ATIVO() As String
        Get
            Return mVar_IDT_ATIVO
        End Get
        Set(value As String)
            mVar_IDT_ATIVO = value
        End Set
    End Property
#End Region

#Region " Construtor "
    ''' <summary>
    ''' ValidateConn runs here and again at the start of every method, before each use of
    ''' ConnGalravan.
    ''' </summary>
    Public Sub New()
        LibraryError = New Galravan.Library.Log.LibraryError
        ValidateConn()
    End Sub
#End Region

#Region "S - sp_GalravanUser "
    ''' <summary>
    ''' Lists users ordered by name, optionally filtered by the active flag; returns a DataTable, or
    ''' Nothing after logging a failure.
    ''' </summary>
    Public Function S_sp_GalravanUser()

        Dim Adp As OleDbDataAdapter
        Dim Table As New DataTable
        ' "1 = 1" lets each optional filter be appended uniformly with " And ".
        Dim Where As String = " Where 1 = 1 "
        Dim Command As String

        '------------------------------------------------------------------------------
        Command = "Select ID_USER, DES_USER, DES_PASS, IDT_ATIVO, DES_OBS, DES_FIELD1, DES_FIELD2"
        Command += " From GalravanUser "

        Try
            ValidateConn()

            ' An empty or Nothing flag (VB compares Nothing as equal to "") becomes "T", which
            ' falls into Case Else and returns all users; the "T" stays in the shared field for
            ' later calls, including saves.
            If mVar_IDT_ATIVO = "" Then
                mVar_IDT_ATIVO = "T"
            End If

            ' The caller's "S"/"N" codes map to the stored 'T'/'F' values; for example "N" yields
            ' Where 1 = 1 And IDT_ATIVO = 'F'.
            Select Case mVar_IDT_ATIVO
                Case "S"
                    Where &= " And " & _IDT_ATIVO & " = 'T' "
                Case "N"
                    Where &= " And " & _IDT_ATIVO & " = 'F' "
                Case Else

            End Select

            Where &= " Order By DES_USER ASC"

            Adp = New OleDbDataAdapter(Command & Where, ConnGalravan)
            Adp.Fill(Table)

            Return Table

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de usuario/perfil - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEUSERDAL001", False, "", "suportetecnico@suporte.example", False)
            Return Nothing
        Finally

        End Try

    End Function
#End Region

#Region "S - sp_GalravanUser_IdUser "
    ''' <summary>
    ''' Loads the row whose ID_USER equals the shared ID; an unknown ID gives an empty table, not
    ''' Nothing.
    ''' </summary>
    Public Function S_sp_GalravanUser_IdUser()

        Dim Adp As OleDbDataAdapter
        Dim Command As String
        Dim Table As DataTable

        '------------------------------------------------------------------------------
        Command = "Select ID_USER, DES_USER, DES_PASS, IDT_ATIVO, DES_OBS, DES_FIELD1, DES_FIELD2"
        Command += " From GalravanUser "

        Table = New DataTable

        Try
            ValidateConn()

            ' The numeric ID is concatenated as text, so 42 produces Where ID_USER = 42.
            Command += " Where ID_USER = " & mVar_ID_USER

            Adp = New OleDbDataAdapter(Command, ConnGalravan)
            Adp.Fill(Table)

            Return Table

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de projetos de perfil/usuario - dados do usuario !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEUSERDAL005", False, "", "suportetecnico@suporte.example", False)
            Return Nothing
        Finally

        End Try

    End Function
#End Region

#Region "S - sp_GalravanUser_MaxIdUser "
    ''' <summary>
    ''' Computes the next free user ID: the highest existing ID plus one, 1 when no ID exists, 0
    ''' when the query fails.
    ''' </summary>
    Public Function S_sp_GalravanUser_MaxIdUser()

        Dim Adp As OleDbDataAdapter
        Dim Table As New DataTable
        Dim Where As String = ""
        Dim Command As String

        '------------------------------------------------------------------------------
        Command = "Select MAX(ID_USER) As ID_USER From GalravanUser"

        Try
            ValidateConn()

            Adp = New OleDbDataAdapter(Command, ConnGalravan)
            Adp.Fill(Table)

            ' MAX over an empty table returns one row holding NULL, hence the IsDBNull check; with
            ' a maximum of 41 the result is 42.
            If Table.Rows.Count > 0 AndAlso Not IsDBNull(Table.Rows(0).Item(_ID_USER)) Then
                Return Double.Parse(Table.Rows(0).Item(_ID_USER)) + 1
            Else
                Return 1
            End If

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a código de disponivel de usuario !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEUSERDAL001", False, "", "suportetecnico@suporte.example", False)
            ' Zero signals failure to IU_sp_GalravanUser, which treats any value of zero or less
            ' as an error.
            Return 0
        Finally

        End Try

    End Function
#End Region

#Region "IU - sp_GalravanUser "
    ''' <summary>
    ''' Inserts when the shared ID is zero or less and otherwise updates that row; returns the ID
    ''' written, or Nothing on failure.
    ''' </summary>
    Public Function IU_sp_GalravanUser()

        Dim Table As New DataTable
        Dim strInsert As String = ""
        Dim Insert As Boolean = True
        Dim strUpdate As String = ""
        ' Built before any new ID is assigned, but only used on the update path, where the ID is
        ' unchanged.
        Dim Where As String = " Where " & _ID_USER & " = " & mVar_ID_USER

        Try
            ValidateConn()

            If mVar_ID_USER > 0 Then
                Insert = False
            Else
                ' The new ID is stored back into the shared field, so after an insert later calls
                ' on any instance address the new row.
                mVar_ID_USER = S_sp_GalravanUser_MaxIdUser()
                If mVar_ID_USER <= 0 Then
                    Return Nothing
                End If
            End If

            '------------------------------------------------------------------------------
            strInsert = "Insert into GalravanUser Values (?, ?, ?, ?, ?, ?, ?)"
            '------------------------------------------------------------------------------
            strUpdate = "Update GalravanUser Set "
            strUpdate &= "DES_USER = ?, "
            strUpdate &= "DES_PASS = ?, "
            strUpdate &= "IDT_ATIVO = ?, "
            strUpdate &= "DES_OBS = ?, "
            strUpdate &= "DES_FIELD1 = ?, "
            strUpdate &= "DES_FIELD2 = ?"
            '------------------------------------------------------------------------------

            Dim Command As New OleDbCommand
            With Command
                .Connection = ConnGalravan
                .CommandType = CommandType.Text

                ' OleDb binds ? placeholders by position, not by name, so parameters must be added
                ' in column order: on insert the ID fills the first of the seven placeholders, and
                ' on update the ID sits in the Where text and only the six values follow.
                If Insert Then
                    .CommandText = strInsert
                    .Parameters.AddWithValue(_ID_USER, mVar_ID_USER)
                Else
                    .CommandText = strUpdate & Where
                End If

                ' Nothing strings are saved as empty text rather than NULL.
                .Parameters.AddWithValue(_DES_USER, If(mVar_DES_USER, ""))
                .Parameters.AddWithValue(_DES_PASS, If(mVar_DES_PASS, ""))
                .Parameters.AddWithValue(_IDT_ATIVO, If(mVar_IDT_ATIVO, ""))
                .Parameters.AddWithValue(_DES_OBS, If(mVar_DES_OBS, ""))
                .Parameters.AddWithValue(_DES_FIELD1, If(mVar_DES_FIELD1, ""))
                .Parameters.AddWithValue(_DES_FIELD2, If(mVar_DES_FIELD2, ""))

                ' The affected row count is not checked, so an update whose ID matches no row
                ' still returns that ID.
                .ExecuteNonQuery()

            End With

            Return mVar_ID_USER

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição de atualização de dados de usuários - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEUSERDAL002", False, "", "suportetecnico@suporte.example", False)
            Return Nothing
        Finally

        End Try

    End Function
#End Region

#Region "D - sp_GalravanUser "
    ''' <summary>
    ''' Marks the user inactive by setting IDT_ATIVO to 'F' instead of removing the row, so the user
    ''' still appears in S_sp_GalravanUser except under the "S" filter.
    ''' </summary>
    Public Function D_sp_GalravanUser()

        Dim Command As String
        Dim Table As New DataTable

        Try
            ValidateConn()

            '------------------------------------------------------------------------------
            Command = "Update GalravanUser Set " & _IDT_ATIVO & " = 'F' Where " & _ID_USER & " = " & mVar_ID_USER
            '------------------------------------------------------------------------------

            Dim Command2 As New OleDbCommand
            With Command2
                .Connection = ConnGalravan
                .CommandType = CommandType.Text
                .CommandText = Command
                .ExecuteNonQuery()
            End With

            ' True is returned whenever the statement runs, even if no row has that ID; False only
            ' after a logged exception.
            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição de exclusão de dados de usuários - ", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEUSERDAL003", False, "", "suportetecnico@suporte.example", False)
            Return False
        Finally

        End Try

    End Function
#End Region

End Class
