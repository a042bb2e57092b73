' Reads, numbers, saves and deletes rows of the APWRFOTOV_MEDCONS table over the OLE DB connection
' ConnApower_. Callers set the public properties first, because every query takes its filter and
' its values from the Shared backing fields, and then call a method. Each method returns a
' DataTable, a new id or a success flag, typed as Object. IU_sp_APWRFOTOV_MEDCONS chains the
' others: it looks up rows for the current system, asks S_sp_APWRFOTOV_MEDCONS_MaxIdMedCons for
' the next id when it takes the insert path, and then runs either the insert or the update.
' Exceptions are caught and passed to LibraryError.CreateErrorGalravan, and the method returns
' Nothing, 0 or False instead of throwing.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Galravan.Library.Db
Imports Galravan.Library.Log

''' <summary>
''' Every property reads and writes a Shared field, so all instances of this class see the same
''' values. A value set through one instance is the one used by the next call on any other instance.
''' </summary>
Public Class ApwrFotoV_MedConsDAL
    ''' <summary>
    ''' Receives every exception caught below, together with a distinct code string per method, so a
    ''' logged error can be traced to the query that raised it.
    ''' </summary>
    Dim LibError As New LibraryError

    ''' <summary>
    ''' Table and column names that are spliced into the SQL text. Changing one of these strings
    ''' changes the ORDER BY and WHERE clauses built from it.
    ''' </summary>
    Public _TableName As String = "APWRFOTOV_MEDCONS"
    Public _DES_MES As String = "DES_MES"
    Public _ID_FTV_SISTEMA As String = "ID_FTV_SISTEMA"
    Public _NUM_CONSUMO As String = "NUM_CONSUMO"
    Public _NUM_FIELD1 As String = "NUM_FIELD1"
    Public _DES_FIELD2 As String = "DES_FIELD2"
    Public _ID_MEDCONS As String = "ID_MEDCONS"

    ''' <summary>
    ''' Passed unchanged to each error log call as the application, owner and class identifiers.
    ''' </summary>
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared mVar_NameClass As String = "APWRFOTOV_MEDCONSDAL"
    Private Shared FormatoData As String

    ''' <summary>
    ''' Current record values shared by the whole class. They serve as query filters for the reads
    ''' and deletes, and as column values for the insert and update.
    ''' </summary>
    Private Shared mVar_DES_MES As String
    Private Shared mVar_ID_FTV_SISTEMA As Integer
    Private Shared mVar_NUM_CONSUMO As Double
    Private Shared mVar_NUM_FIELD1 As Double
    Private Shared mVar_DES_FIELD2 As String
    Private Shared mVar_ID_MEDCONS As Double


    Public Property ID_MEDCONS() As Double
        Get
            Return mVar_ID_MEDCONS
        End Get

        Set(ByVal value As Double)
            mVar_ID_MEDCONS = value
        End Set
    End Property

    Public Property ID_FTV_SISTEMA() As Integer
        Get
            Return mVar_ID_FTV_SISTEMA
        End Get

        Set(ByVal value As Integer)
            mVar_ID_FTV_SISTEMA = value
        End Set
    End Property

    Public Property DES_MES() As String
        Get
            Return mVar_DES_MES
        End Get

        Set(ByVal value As String)
            mVar_DES_MES = value
        End Set
    End Property

    Public Property DES_FIELD2() As String
        Get
            Return mVar_DES_FIELD2
        End Get

        Set(ByVal value As String)
            mVar_DES_FIELD2 = value
        End Set
    End Property

    Public Property NUM_CONSUMO() As Double
        Get
            Return mVar_NUM_CONSUMO
        End Get

        Set(ByVal value As Double)
            mVar_NUM_CONSUMO = value
        End Set
    End Property

    Public Property NUM_FIELD1() As Double
        Get
            Return mVar_NUM_FIELD1
        End Get

        Set(ByVal value As Double)
            mVar_NUM_FIELD1 = value
        End Set
    End Property

    ''' <summary>
    ''' Calls ValidateConnApower with the prefix before any method uses ConnApower_.
    ''' S_sp_APWRFOTOV_MEDCONS_MaxIdMedCons makes the same call again before its own query.
    ''' </summary>
    Public Sub New()
        ValidateConnApower("APOWER_")
    End Sub


    'Consulta informações de médias de consumo vinculadas ao seu respectivo id
    Public Function S_sp_APWRFOTOV_MEDCONS_ID_CONSMED()
        Dim objDataAdapter As OleDbDataAdapter
        Dim dt1 As DataTable
        Dim strSQL As String
        dt1 = New DataTable()
        strSQL = "Select ID_MEDCONS, ID_FTV_SISTEMA, DES_MES, NUM_CONSUMO, NUM_FIELD1, DES_FIELD2 "
        Try
            strSQL = strSQL & " From ApwrFOTOV_MEDCONS "
            strSQL = strSQL & " Where ID_MEDCONS = ?"
            objDataAdapter = New OleDbDataAdapter(strSQL, ConnApower_)
            ' OLE DB binds ? placeholders by position, not by name, so the order of AddWithValue
            ' calls must match the order of the ? marks in strSQL.
            objDataAdapter.SelectCommand.Parameters.AddWithValue("ID_MEDCONS", mVar_ID_MEDCONS)
            objDataAdapter.Fill(dt1)
            objDataAdapter = Nothing
            Return dt1
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de médias de consumo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_MEDCONSDAL001", False, "", "suporte@exemplo.example", False)
            Return Nothing
        End Try
    End Function

    'Consulta informações de médias de consumo vinculadas ao respectivo sistema
    Public Function S_sp_APWRFOTOV_MEDCONS_ID_FTV_SISTEMA()
        Dim objDataAdapter As OleDbDataAdapter
        Dim dt1 As DataTable
        Dim strSQL As String
        dt1 = New DataTable()
        strSQL = "Select ID_MEDCONS, ID_FTV_SISTEMA, DES_MES, NUM_CONSUMO, NUM_FIELD1, DES_FIELD2 "
        Try
            strSQL = strSQL & " From ApwrFOTOV_MEDCONS "
            strSQL = strSQL & " Where ID_FTV_SISTEMA = ?"
            ' Sorting by ID_MEDCONS returns the months of one system in the order their rows were
            ' numbered.
            strSQL = strSQL & " Order By " & _ID_MEDCONS & " ASC"
            objDataAdapter = New OleDbDataAdapter(strSQL, ConnApower_)
            ' Filters on the shared ID_FTV_SISTEMA. IU_sp_APWRFOTOV_MEDCONS calls this method to
            ' decide between insert and update.
            objDataAdapter.SelectCommand.Parameters.AddWithValue("ID_FTV_SISTEMA", mVar_ID_FTV_SISTEMA)
            objDataAdapter.Fill(dt1)
            objDataAdapter = Nothing
            Return dt1
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de médias de consumo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_MEDCONSDAL005", False, "", "suporte@exemplo.example", False)
            Return Nothing
        End Try

    End Function

    'Consulta informações de médias de consumo vinculadas ao seu respectivo mes
    Public Function S_sp_APWRFOTOV_MEDCONS_DESMES()
        Dim objDataAdapter As OleDbDataAdapter
        Dim dt1 As DataTable
        Dim strSQL As String
        dt1 = New DataTable()
        strSQL = "Select ID_MEDCONS, ID_FTV_SISTEMA, DES_MES, NUM_CONSUMO, NUM_FIELD1, DES_FIELD2 "
        Try
            strSQL = strSQL & " From ApwrFOTOV_MEDCONS "
            ' Each filter is added only when it is set. With system 3 and month "JAN" the text
            ' ends "Where ID_FTV_SISTEMA = ? And DES_MES = ?". With only "JAN" set it ends "Where
            ' DES_MES = ?". With neither set, every row is returned.
            If mVar_ID_FTV_SISTEMA > 0 Then
                strSQL = strSQL & " Where ID_FTV_SISTEMA = ?"
            End If
            If mVar_DES_MES <> "" Then
                If mVar_ID_FTV_SISTEMA > 0 Then
                    strSQL = strSQL & " And DES_MES = ?"
                Else
                    strSQL = strSQL & " Where DES_MES = ?"
                End If
            End If
            objDataAdapter = New OleDbDataAdapter(strSQL, ConnApower_)
            ' Parameters are added under the same two tests, in the same order as the
            ' placeholders, so the count and position of ? marks and values always agree.
            If mVar_ID_FTV_SISTEMA > 0 Then
                objDataAdapter.SelectCommand.Parameters.AddWithValue("ID_FTV_SISTEMA", mVar_ID_FTV_SISTEMA)
            End If
            If mVar_DES_MES <> "" Then
                objDataAdapter.SelectCommand.Parameters.AddWithValue("DES_MES", mVar_DES_MES)
            End If
            objDataAdapter.Fill(dt1)
            objDataAdapter = Nothing
            Return dt1
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de médias de consumo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_MEDCONSDAL001", False, "", "suporte@exemplo.example", False)
            Return Nothing
        End Try

    End Function

    'Consulta o próximo id disponível de médias de consumo
    Public Function S_sp_APWRFOTOV_MEDCONS_MaxIdMedCons()
        Dim objDataAdapter As OleDbDataAdapter
        Dim dt1 As DataTable
        Dim DBcmdText As String
        Dim strSQL As String = ""
        dt1 = New DataTable()
        ' Descending order puts the largest id in row 0. That value plus one becomes the next free
        ' id.
        DBcmdText = "Select ID_MEDCONS From APWRFOTOV_MEDCONS ORDER BY " & _ID_MEDCONS & " DESC"

        Try
            ValidateConnApower("APOWER_")
            objDataAdapter = New OleDbDataAdapter(DBcmdText, ConnApower_)
            objDataAdapter.Fill(dt1)

            If dt1 Is Nothing Then Return 1
            ' An empty table, or a first id that is not numeric, yields 1. A top id of 41 yields
            ' 42.
            If dt1.Rows.Count <= 0 Then Return 1
            If Not IsNumeric(dt1.Rows(0).Item(_ID_MEDCONS)) Then Return 1
            If dt1.Rows.Count > 0 Then
                Return (Double.Parse(dt1.Rows(0).Item(_ID_MEDCONS)) + 1)
            Else
                Return 1
            End If
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações do sistema - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_MEDCONSDAL004", False, "", "suporte@exemplo.example", False)
            ' 0 marks failure. The insert path in IU_sp_APWRFOTOV_MEDCONS stops on it.
            Return 0
        End Try
    End Function

    'Atualiza ou insere informações de médias de consumo
    Public Function IU_sp_APWRFOTOV_MEDCONS()
        Dim cmd As OleDbCommand = Nothing
        Dim dt1 As New DataTable()
        Dim blnUpdate As Boolean = False
        Dim intRecordsAffected As Integer = 0
        Dim SQLIns As String
        Dim SQLAlt As String
        Try
            blnUpdate = False
            ' If the lookup fails it returns Nothing, and reading Rows then throws into the Catch
            ' below, which returns 0.
            dt1 = CType(S_sp_APWRFOTOV_MEDCONS_ID_FTV_SISTEMA(), DataTable)

            ' blnUpdate True selects the insert text. This happens when the system has no rows yet
            ' or no id was set. Because Or evaluates both sides, a zero id always takes this path.
            If dt1.Rows.Count <= 0 Or mVar_ID_MEDCONS = 0 Then
                blnUpdate = True
                ' The caller's id is replaced by the next free one. The Shared field keeps the new
                ' value after the call.
                mVar_ID_MEDCONS = S_sp_APWRFOTOV_MEDCONS_MaxIdMedCons()
                If mVar_ID_MEDCONS = 0 Then Return 0
            End If

            ' The column list is omitted, so the six values must follow the table's own column
            ' order. The parameters below are added in that order.
            SQLIns = "Insert Into " & _TableName & " Values (?, "
            SQLIns = SQLIns & "?, ?, ?, ?, ?)"

            ' The update matches on both the id and the system. A row whose id exists under a
            ' different system is left unchanged, and the method then returns 0.
            SQLAlt = "Update " & _TableName & " Set ID_FTV_SISTEMA = ?, NUM_CONSUMO = ?, NUM_FIELD1 = ?"
            SQLAlt = SQLAlt & ", DES_MES = ?, DES_FIELD2 = ?"
            SQLAlt = SQLAlt & " WHERE " & _ID_MEDCONS & " = ? AND " & _ID_FTV_SISTEMA & " = ?"

            cmd = New OleDbCommand
            With cmd
                .Connection = ConnApower_
                If blnUpdate = True Then
                    .CommandText = SQLIns
                    .Parameters.AddWithValue("ID_MEDCONS", mVar_ID_MEDCONS)
                    .Parameters.AddWithValue("ID_FTV_SISTEMA", mVar_ID_FTV_SISTEMA)
                    ' A Nothing string is sent as "" rather than as a null parameter value.
                    .Parameters.AddWithValue("DES_MES", If(mVar_DES_MES, ""))
                    .Parameters.AddWithValue("NUM_CONSUMO", mVar_NUM_CONSUMO)
                    .Parameters.AddWithValue("NUM_FIELD1", mVar_NUM_FIELD1)
                    .Parameters.AddWithValue("DES_FIELD2", If(mVar_DES_FIELD2, ""))
                Else
                    .CommandText = SQLAlt
                    ' Update parameters follow the placeholder order: the five SET columns, then
                    ' the two WHERE keys. That is why ID_FTV_SISTEMA is added twice.
                    .Parameters.AddWithValue("ID_FTV_SISTEMA", mVar_ID_FTV_SISTEMA)
                    .Parameters.AddWithValue("NUM_CONSUMO", mVar_NUM_CONSUMO)
                    .Parameters.AddWithValue("NUM_FIELD1", mVar_NUM_FIELD1)
                    .Parameters.AddWithValue("DES_MES", If(mVar_DES_MES, ""))
                    .Parameters.AddWithValue("DES_FIELD2", If(mVar_DES_FIELD2, ""))
                    .Parameters.AddWithValue("ID_MEDCONS", mVar_ID_MEDCONS)
                    .Parameters.AddWithValue("ID_FTV_SISTEMA", mVar_ID_FTV_SISTEMA)
                End If
                .CommandType = CommandType.Text
                intRecordsAffected = .ExecuteNonQuery()
            End With
            cmd = Nothing
            ' Returns the saved id on success, so a caller that passed 0 learns the number that
            ' was assigned. Returns 0 if no row changed.
            If intRecordsAffected <= 0 Then Return 0
            Return mVar_ID_MEDCONS
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao inserir e atualizar as informações relacionadas à dados de cidades - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_MEDCONSDAL003", False, "", "suporte@exemplo.example", False)
            Return 0
        End Try
    End Function

    'Exclui informações de consumo
    Public Function D_sp_APWRFOTOV_MEDCONS()
        Dim cmd As OleDbCommand = Nothing
        Dim intRecordsAffected As Integer = 0
        Dim SQLDel As String
        Dim Status As Boolean = False
        Try
            ' Removes the single row whose ID_MEDCONS equals the shared id. It returns True only
            ' if at least one row was deleted, so an id that does not exist gives False.
            SQLDel = "Delete * From " & _TableName
            SQLDel = SQLDel & " WHERE " & _ID_MEDCONS & " = ?"
            cmd = New OleDbCommand
            intRecordsAffected = 0

            With cmd
                .Connection = ConnApower_
                .CommandText = SQLDel
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("ID_MEDCONS", mVar_ID_MEDCONS)
                intRecordsAffected = .ExecuteNonQuery()
            End With
            If intRecordsAffected > 0 Then
                Status = True
            End If
            cmd = Nothing

            Return Status

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao excluir as informações relacionadas à dados de consumo e dados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_MEDCONSDAL005", False, "", "suporte@exemplo.example", False)
            Return False
        End Try
    End Function

    'Exclui informações de consumo
    Public Function D_sp_APWRFOTOV_MEDCONS_ID_FTV_SISTEMA()
        Dim cmd As OleDbCommand = Nothing
        Dim intRecordsAffected As Integer = 0
        Dim SQLDel As String
        Dim Status As Boolean = False
        Try
            SQLDel = "Delete * From " & _TableName
            ' Removes every month row of the current system in one statement.
            SQLDel = SQLDel & " WHERE " & _ID_FTV_SISTEMA & " = ?"
            cmd = New OleDbCommand
            intRecordsAffected = 0

            With cmd
                .Connection = ConnApower_
                .CommandText = SQLDel
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("ID_FTV_SISTEMA", mVar_ID_FTV_SISTEMA)
                intRecordsAffected = .ExecuteNonQuery()
            End With
            If intRecordsAffected > 0 Then
                Status = True
            End If
            cmd = Nothing

            ' True when one or more rows were deleted. False when none matched or when an
            ' exception was logged.
            Return Status

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao excluir as informações relacionadas à dados de consumo e dados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_MEDCONSDAL005", False, "", "suporte@exemplo.example", False)
            Return False
        End Try
    End Function

End Class
