' Reads, saves and deactivates project follow-up records through OleDb, building each SQL
' statement as text from the current property values. Callers set properties first, then call a
' query or write method. The properties are backed by Shared fields, so every instance of the
' class reads and writes one common set of values. Query methods return a filled DataTable, or
' Nothing after logging through LibraryError. IU_sp_GalravanAcomp calls the ID_ACOMP lookup to
' choose between update and insert, and for a new record it takes its key from the max-plus-one
' method.
Imports Galravan.Library.Log
Imports System.Data.OleDb
Imports LantaLia.ModFrameWorkDAL

Public Class GalravanACompDAL

#Region "MODULE CLASS"
    Private Shared mVar_NameClass As String = "GalravanACompDAL"
#End Region
#Region "OBJECT LOG"
    ''' <summary>
    ''' Shared error logger, replaced by a new LibraryError each time an instance is constructed;
    ''' every method's Catch block logs through it.
    ''' </summary>
    Private Shared LibraryError As LibraryError
#End Region
#Region "VARIABLES APPLICATION"  'Linha indicativa das variaveis de execução
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
#End Region
#Region "VARIABLES PUBLIC"  'Linha indicativa das variaveis pública - pode ser acessada por todos do sistema
    ''' <summary>
    ''' Column names kept as strings so the WHERE and ORDER BY clauses can be assembled from them,
    ''' e.g. " And " &amp; _IDT_ATIVO &amp; " = 'T' " becomes " And IDT_ATIVO = 'T' ".
    ''' </summary>
    Public _ID_CLIENTE As String = "ID_CLIENTE"
    Public _ID_ACOMP As String = "ID_ACOMP"
    Public _DES_ACOMP As String = "DES_ACOMP"
    Public _DT_ACOMP As String = "DT_ACOMP"
    Public _DES_RESP As String = "DES_RESP"
    Public _NUM_HORAS As String = "NUM_HORAS"
    Public _DES_FIELD1 As String = "DES_FIELD1"
    Public _DES_FIELD2 As String = "DES_FIELD2"
    Public _PRJDWGNOME As String = "PRJDWGNOME"
    Public _ID As String = "ID"
    Public _IDT_ATIVO As String = "IDT_ATIVO"

#End Region
#Region "VARIABLES PRIVATE"  'Linha indicativa das variaveis privadas - somente visivel dentro deste Arquivo
    ''' <summary>
    ''' Shared backing store for the properties below: a value set through one instance is seen by
    ''' all instances and persists between calls until overwritten.
    ''' </summary>
    Private Shared mVar_ID_CLIENTE As Double
    Private Shared mVar_ID_ACOMP As Double
    Private Shared mVar_DES_ACOMP As String
    Private Shared mVar_DT_ACOMP As String
    Private Shared mVar_DES_RESP As String
    Private Shared mVar_NUM_HORAS As Double
    Private Shared mVar_DES_FIELD1 As String
    Private Shared mVar_DES_FIELD2 As String
    Private Shared mVar_PRJDWGNOME As String
    Private Shared mVar_ID As Integer
    Private Shared mVar_IDT_ATIVO As String
#End Region

#Region "DEFINITION PROPERTY"  'Linha indicativa das variaveis de definição de proprieadades
    Public Property IDT_ATIVO As String
        Get
            Return mVar_IDT_ATIVO
        End Get
        Set(ByVal value As String)
            mVar_IDT_ATIVO = value
        End Set
    End Property
    ''' <summary>
    ''' Exposes the Double field as Integer, so reads and writes go through an implicit numeric
    ''' conversion.
    ''' </summary>
    Public Property ID_CLIENTE As Integer
        Get
            Return mVar_ID_CLIENTE
        End Get
        Set(ByVal value As Integer)
            mVar_ID_CLIENTE = value
        End Set
    End Property

    Public Property ID_ACOMP As Double
        Get
            Return mVar_ID_ACOMP
        End Get
        Set(ByVal value As Double)
            mVar_ID_ACOMP = value
        End Set
    End Property

    Public Property DES_ACOMP As String
        Get
            Return mVar_DES_ACOMP
        End Get
        Set(ByVal value As String)
            mVar_DES_ACOMP = value
        End Set
    End Property
    Public Property DT_ACOMP As String
        Get
            Return mVar_DT_ACOMP
        End Get
        Set(ByVal value As String)
            mVar_DT_ACOMP = value
        End Set
    End Property
    Public Property DES_RESP As String
        Get
            Return mVar_DES_RESP
        End Get
        Set(ByVal value As String)
            mVar_DES_RESP = value
        End Set
    End Property

    Public Property NUM_HORAS As Double
        Get
            Return mVar_NUM_HORAS
        End Get
        Set(ByVal value As Double)
            mVar_NUM_HORAS = value
        End Set
    End Property
    Public Property DES_FIELD1 As String
        Get
            Return mVar_DES_FIELD1
        End Get
        Set(ByVal value As String)
            mVar_DES_FIELD1 = value
        End Set
    End Property
    Public Property DES_FIELD2 As String
        Get
            Return mVar_DES_FIELD2
        End Get
        Set(ByVal value As String)
            mVar_DES_FIELD2 = value
        End Set
    End Property
    Public Property PRJDWGNOME As String
        Get
            Return mVar_PRJDWGNOME
        End Get
        Set(ByVal value As String)
            mVar_PRJDWGNOME = value
        End Set
    End Property
    Public Property ID As Integer
        Get
            Return mVar_ID
        End Get
        Set(ByVal value As Integer)
            mVar_ID = value
        End Set
    End Property

#End Region
#Region "SUB NEW - RECEBE PARAMETROS OBRIGATÓRIOS PARA O DAL"

    ''' <summary>
    ''' Sets up the shared logger and calls ValidateConn before any query runs; each method calls
    ''' ValidateConn again before touching ConnGalravan.
    ''' </summary>
    Public Sub New()
        LibraryError = New LibraryError
        ValidateConn()
    End Sub


#End Region
#Region "SUB CHECK EXIST"

#End Region
#Region "STORE PROCEDURE SELECT"


#Region "TABELA DE ACOMPANHAMENTO PROJETOS"

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a '...' SQL literal, e.g. d'agua
    ''' becomes d''agua; Nothing passes through, and concatenating Nothing yields an empty literal
    ''' ''.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return Nothing
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Fetches the record whose ID_ACOMP equals the shared ID_ACOMP value, with no active-flag
    ''' filter; IU_sp_GalravanAcomp relies on its row count to decide between update and insert.
    ''' </summary>
    Public Function S_sp_GalravanAComp_IdAcomp()
        Dim ds As OleDbDataAdapter
        Dim Tabela As New DataTable
        Dim sSql As String
        Dim sSelect As String
        sSelect = " Where ID_ACOMP = " & mVar_ID_ACOMP

        sSql = "SELECT AENGEACOMP.ID_ACOMP, AENGEACOMP.DES_ACOMP, AENGEACOMP.DT_ACOMP, AENGEACOMP.DES_RESP, " & _
        "AENGEACOMP.NUM_HORAS, AENGEACOMP.ID, AENGEACOMP.DES_FIELD1, AENGEACOMP.DES_FIELD2, " & _
        "AENGEACOMP.PRJDWGNOME, AENGEACOMP.IDT_ATIVO FROM AENGEACOMP "

        Try
            ValidateConn()
            ds = New OleDbDataAdapter(sSql & sSelect, ConnGalravan)
            ds.Fill(Tabela)
            Return Tabela
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas ao registro de acompanhamento - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEACOMP007", False, "", "suporte@helpdesk.example", False)
            Return Nothing
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Lists every follow-up record, newest date first and then by description.
    ''' </summary>
    Public Function S_sp_GalravanAComp()

        'Select para Retorno dos dados gerais
        Dim ds As OleDbDataAdapter
        Dim Tabela As New DataTable
        Dim sSql As String
        Dim sSelect As String
        sSelect = " Where 1 = 1 "

        sSql = "SELECT AENGEACOMP.ID_ACOMP, AENGEACOMP.DES_ACOMP, AENGEACOMP.DT_ACOMP, AENGEACOMP.DES_RESP, " & _
        "AENGEACOMP.NUM_HORAS, AENGEACOMP.ID, AENGEACOMP.DES_FIELD1, AENGEACOMP.DES_FIELD2, " & _
        "AENGEACOMP.PRJDWGNOME, AENGEACOMP.IDT_ATIVO FROM AENGEACOMP "

        Try
            ValidateConn()

            ' Only "T" or "F" adds an active-flag filter; any other value, including empty,
            ' returns both active and inactive rows.
            Select Case mVar_IDT_ATIVO
                Case "T"
                    sSelect = sSelect & " And " & _IDT_ATIVO & " = 'T' "
                Case "F"
                    sSelect = sSelect & " And " & _IDT_ATIVO & " = 'F' "
                Case Else

            End Select
            sSelect = sSelect & " Order By DT_ACOMP DESC, DES_ACOMP ASC "

            ds = New OleDbDataAdapter(sSql & sSelect, ConnGalravan)
            ds.Fill(Tabela)
            Return Tabela

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de acompanhamentos de projetos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEACOMP001", False, "", "suporte@helpdesk.example", False)
            Return Nothing
        Finally
        End Try
    End Function

#Region "TABELA DE PROGECTS DRAWING"

    ''' <summary>
    ''' Lists records filtered by active flag, and optionally by ID and PRJDWGNOME.
    ''' </summary>
    Public Function S_sp_GalravanAComp_ProjDwg()

        'Select para Retorno dos dados gerais
        Dim ds As OleDbDataAdapter
        Dim Tabela As New DataTable
        Dim sSql As String
        Dim sSelect As String
        sSelect = " Where 1 = 1 "

        sSql = "SELECT AENGEACOMP.ID_ACOMP, AENGEACOMP.DES_ACOMP, AENGEACOMP.DT_ACOMP, AENGEACOMP.DES_RESP, " & _
        "AENGEACOMP.NUM_HORAS, AENGEACOMP.ID, " & _
        " AENGEACOMP.DES_FIELD1, AENGEACOMP.DES_FIELD2, " & _
        "AENGEACOMP.PRJDWGNOME, AENGEACOMP.IDT_ATIVO FROM AENGEACOMP "

        Try
            ValidateConn()
            ' An empty or Nothing flag defaults to "T", and the default is written back to the
            ' shared field, so later calls that read IDT_ATIVO also see "T".
            If mVar_IDT_ATIVO = "" Then mVar_IDT_ATIVO = "T"

            sSelect = sSelect & " And " & _IDT_ATIVO & " = '" & EscapeSql(mVar_IDT_ATIVO) & "' "

            ' ID 0 or negative means no ID filter; e.g. ID = 12 adds " And ID = 12".
            If mVar_ID > 0 Then sSelect = sSelect & " And " & _ID & " = " & mVar_ID

            ' Trim treats Nothing and all-blank values as empty, so only a non-blank drawing name
            ' narrows the result.
            If Trim(mVar_PRJDWGNOME) <> "" Then sSelect = sSelect & " And " & _PRJDWGNOME & " = '" & EscapeSql(mVar_PRJDWGNOME) & "'"

            sSelect = sSelect & " Order By " & _DT_ACOMP & " DESC, " & _DES_ACOMP & " ASC "
            ds = New OleDbDataAdapter(sSql & sSelect, ConnGalravan)
            ds.Fill(Tabela)
            Return Tabela

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de acompanhamentos de projetos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEACOMP002", False, "", "suporte@helpdesk.example", False)
            Return Nothing
        Finally
        End Try
    End Function

#End Region
#Region "TABELA DE PROGECTS AENGEACOMP POR CLIENTE"

    ''' <summary>
    ''' Joins each follow-up record to AENGEDEF on ID to expose the owning ID_CLIENTE, then filters
    ''' by active flag and optionally by client.
    ''' </summary>
    Public Function S_sp_GalravanAComp_IDCliente()
        Dim ds As OleDbDataAdapter
        Dim Tabela As New DataTable
        Dim sSql As String
        Dim sSelect As String
        sSelect = " Where 1 = 1 "

        sSql = "SELECT AENGEACOMP.ID_ACOMP, AENGEACOMP.DES_ACOMP, AENGEACOMP.DT_ACOMP, AENGEACOMP.DES_RESP, " & _
        "AENGEACOMP.NUM_HORAS, " & _
        " AENGEACOMP.ID, AENGEACOMP.DES_FIELD1, AENGEACOMP.DES_FIELD2, " & _
        "AENGEACOMP.PRJDWGNOME, AENGEACOMP.IDT_ATIVO, AENGEDEF.ID_CLIENTE " & _
        "FROM AENGEDEF " & _
        "INNER JOIN AENGEACOMP ON AENGEDEF.ID = AENGEACOMP.ID "

        Try
            ValidateConn()
            If mVar_IDT_ATIVO = "" Then mVar_IDT_ATIVO = "T"

            sSelect = sSelect & " And " & _IDT_ATIVO & " = '" & EscapeSql(mVar_IDT_ATIVO) & "' "
            ' The client filter is qualified with AENGEDEF because the selected ID_CLIENTE column
            ' comes from that table.
            If mVar_ID_CLIENTE > 0 Then sSelect = sSelect & " And AENGEDEF." & _ID_CLIENTE & " = " & mVar_ID_CLIENTE

            sSelect = sSelect & " Order By " & _DT_ACOMP & " DESC, " & _DES_ACOMP & " ASC "
            ds = New OleDbDataAdapter(sSql & sSelect, ConnGalravan)
            ds.Fill(Tabela)
            Return Tabela

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de acompanhamentos de projetos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEACOMP006", False, "", "suporte@helpdesk.example", False)
            Return Nothing
        Finally
        End Try
    End Function

#End Region
#Region "TABELA DE PROGECTS AENGEACOMP PARA TODOS OS CLIENTES"

    ''' <summary>
    ''' Lists follow-up records with their client id and client name (DES_NOME) for the current ID,
    ''' optionally narrowed by drawing name and client.
    ''' </summary>
    Public Function S_sp_GalravanAComp_IDClienteCompleto()
        Dim ds As OleDbDataAdapter
        Dim Tabela As New DataTable
        Dim sSql As String
        Dim sSelect As String
        ' The base query already ends in a WHERE clause, so every condition appended here starts
        ' with AND instead of building from "Where 1 = 1".
        sSelect = " "

        sSql = "SELECT AENGEACOMP.ID_ACOMP, AENGEACOMP.DES_ACOMP, AENGEACOMP.DT_ACOMP, AENGEACOMP.DES_RESP, " & _
        "AENGEACOMP.NUM_HORAS, " & _
        " AENGEACOMP.ID, AENGEACOMP.DES_FIELD1, AENGEACOMP.DES_FIELD2, " & _
        "AENGEACOMP.PRJDWGNOME, AENGEACOMP.IDT_ATIVO, " & _
        "AENGEDEF.ID_CLIENTE, AENGECLI.DES_NOME  " & _
        "FROM AENGEACOMP, AENGEDEF, AENGECLI " & _
        "WHERE AENGEDEF.ID = AENGEACOMP.ID AND AENGEDEF.ID_CLIENTE = AENGECLI.ID_CLIENTE "

        Try
            ValidateConn()
            If mVar_IDT_ATIVO = "" Then mVar_IDT_ATIVO = "T"

            sSelect = sSelect & " AND AENGEACOMP." & _IDT_ATIVO & " = '" & EscapeSql(mVar_IDT_ATIVO) & "' "
            ' Always added, unlike the other filters, so an unset ID of 0 matches only rows whose
            ' ID is 0.
            sSelect = sSelect & " AND AENGEACOMP.ID = " & mVar_ID

            ' Unlike the ProjDwg query there is no Trim here: a value of spaces still filters,
            ' while Nothing compares equal to "" and adds no filter.
            If mVar_PRJDWGNOME <> "" Then sSelect = sSelect & " And AENGEACOMP.PRJDWGNOME = '" & EscapeSql(mVar_PRJDWGNOME) & "'"

            If mVar_ID_CLIENTE > 0 Then sSelect = sSelect & " And AENGEDEF." & _ID_CLIENTE & " = " & mVar_ID_CLIENTE

            sSelect = sSelect & " Order By " & _DT_ACOMP & " DESC, " & _DES_ACOMP & " ASC "
            ds = New OleDbDataAdapter(sSql & sSelect, ConnGalravan)
            ds.Fill(Tabela)
            Return Tabela

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de acompanhamentos de projetos relacionados a clientes - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEACOMP006", False, "", "suporte@helpdesk.example", False)
            Return Nothing
        Finally
        End Try
    End Function

#End Region

#End Region

    ''' <summary>
    ''' Returns the next free ID_ACOMP as the highest stored value plus one, e.g. a maximum of 41
    ''' gives 42; returns 1 when the maximum is not numeric and 0 when the query fails.
    ''' </summary>
    Public Function S_sp_GalravanAcomp_MaxIdAcomp()
        Dim ds As OleDbDataAdapter
        Dim Tabela As New DataTable
        Dim sSql As String
        Dim sSelect As String
        sSelect = ""
        sSql = "Select MAX(ID_ACOMP) As ID_ACOMP From GalravanAcomp "
        Try
            ValidateConn()
            ds = New OleDbDataAdapter(sSql, ConnGalravan)
            ds.Fill(Tabela)

            If Tabela Is Nothing Then
                Return 1
            Else

            End If

            ' MAX over an empty table yields DBNull, which IsNumeric rejects, so the first key
            ' issued is 1.
            If Not IsNumeric(Tabela.Rows(0)(_ID_ACOMP)) Then
                Return 1
            End If

            If Tabela.Rows.Count > 0 Then
                Return Double.Parse(Tabela.Rows(0)(_ID_ACOMP)) + 1
            Else
                Return 1
            End If

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas ao próximo código de acompanhamento - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEACOMP003", False, "", "suporte@helpdesk.example", False)
            Return 0
        Finally
        End Try
    End Function


#End Region
#Region "FUNCTION INSERT/UPDATE"

#Region "User Acess "
    ''' <summary>
    ''' Saves the current property values, updating when a record with ID_ACOMP already exists and
    ''' inserting otherwise; returns the ID_ACOMP used, or Nothing when no key could be obtained or
    ''' the command failed.
    ''' </summary>
    Public Function IU_sp_GalravanAcomp()

        Dim cmd As OleDbCommand
        Dim Tabela As New DataTable
        Dim Inserir As String = ""
        Dim vInserir As Boolean = True
        Dim Alterar As String = ""
        Dim Where As String = " Where " & _ID_ACOMP & " = " & mVar_ID_ACOMP

        Try
            ValidateConn()

            Dim TabCheckActive As New DataTable
            ' If this lookup fails and returns Nothing, reading Rows raises an exception, which
            ' the Catch block below turns into a Nothing result.
            TabCheckActive = S_sp_GalravanAComp_IdAcomp()
            If TabCheckActive.Rows.Count > 0 Then

                vInserir = False

            Else
                ' The new key is written into the shared field, so ID_ACOMP reads back the
                ' inserted record's key after the call.
                mVar_ID_ACOMP = S_sp_GalravanAcomp_MaxIdAcomp()
                ' A result of 0 means the max-plus-one query failed, so no statement is executed.
                If mVar_ID_ACOMP <= 0 Then
                    Return Nothing
                End If

            End If

            ' A positional insert with no column list, so the table's column order must match:
            ' ID_ACOMP, DES_ACOMP, DT_ACOMP, DES_RESP, NUM_HORAS, ID, DES_FIELD1, DES_FIELD2,
            ' PRJDWGNOME, IDT_ATIVO, ID_CLIENTE. Str always writes a period as the decimal
            ' separator, e.g. 2.5 becomes " 2.5", whatever the culture setting.
            Inserir = "Insert into GalravanAcomp Values (" _
            & mVar_ID_ACOMP & ", " _
            & "'" & EscapeSql(mVar_DES_ACOMP) & "', " _
            & "'" & EscapeSql(mVar_DT_ACOMP) & "', " _
            & "'" & EscapeSql(mVar_DES_RESP) & "', " _
            & Str(mVar_NUM_HORAS) & ", " _
            & mVar_ID & " ," _
            & "'" & EscapeSql(mVar_DES_FIELD1) & "', " _
            & "'" & EscapeSql(mVar_DES_FIELD2) & "', " _
            & "'" & EscapeSql(mVar_PRJDWGNOME) & "', " _
            & "'" & EscapeSql(mVar_IDT_ATIVO) & "'," _
            & mVar_ID_CLIENTE & ")"

            ' The update leaves ID_ACOMP and ID unchanged; Where is appended only when this
            ' statement is the one executed.
            Alterar = "Update GalravanAcomp Set " _
            & "DES_ACOMP = '" & EscapeSql(mVar_DES_ACOMP) & "', " _
            & "DT_ACOMP = '" & EscapeSql(mVar_DT_ACOMP) & "', " _
            & "DES_RESP = '" & EscapeSql(mVar_DES_RESP) & "', " _
            & "NUM_HORAS = '" & Str(mVar_NUM_HORAS) & "', " _
            & "DES_FIELD1 = '" & EscapeSql(mVar_DES_FIELD1) & "', " _
            & _ID_CLIENTE & "=" & mVar_ID_CLIENTE & " ," _
            & "DES_FIELD2 = '" & EscapeSql(mVar_DES_FIELD2) & "', " _
            & "PRJDWGNOME = '" & EscapeSql(mVar_PRJDWGNOME) & "' , " _
            & _IDT_ATIVO & " = '" & EscapeSql(mVar_IDT_ATIVO) & "'"

            cmd = New OleDbCommand
            With cmd
                .Connection = ConnGalravan
                .CommandType = CommandType.Text
                ' Both statements are built on every call, but only the one chosen by the earlier
                ' lookup is run.
                If vInserir Then .CommandText = Inserir Else .CommandText = Alterar & Where
                .ExecuteNonQuery()
            End With

            Return mVar_ID_ACOMP
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição de atualização de dados de acompanhamento - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEACOMP004", False, "", "suporte@helpdesk.example", False)
            Return Nothing
        Finally
        End Try
    End Function
#End Region

#End Region
#Region "FUNCTION DELETE"

#Region "TABELA Aengecli"

    ''' <summary>
    ''' Soft-deletes the current ID_ACOMP by setting IDT_ATIVO to 'F'; the row stays in the table
    ''' and is excluded by the queries that default to active records.
    ''' </summary>
    Public Function D_sp_GalravanCli()

        Dim cmd As OleDbCommand
        Dim Tabela As New DataTable
        Dim Desativar As String
        Try
            ValidateConn()
            Desativar = "Update GalravanAComp Set " & _IDT_ATIVO & " = 'F' Where " & _ID_ACOMP & " = " & mVar_ID_ACOMP

            cmd = New OleDbCommand
            With cmd
                .Connection = ConnGalravan
                .CommandType = CommandType.Text
                .CommandText = Desativar
                .ExecuteNonQuery()
            End With
            ' True means the command executed without an exception; it is also returned when no
            ' row matched ID_ACOMP.
            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição de exclusão de dados de acompanhamento - ", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEACOMP006", False, "", "suporte@helpdesk.example", False)
            Return False
        Finally
        End Try
    End Function

#End Region

#End Region
#Region "FUNCTION WEB CHECK USER"

#End Region

End Class
