' Reads and writes per-city, per-month rows of the APWRFOTOV_CIDADERAD table through OleDb on the
' connection ConnApower_. Callers first set the properties, whose backing fields are Shared and so
' common to every instance, then call a method that builds its SQL from those fields. ID_CIDADE is
' concatenated into the SQL text, while the month and the measured values are bound as positional
' ? parameters. IU_sp_APWRFOTOV_CIDADERAD stores the input columns, inserting or updating after a
' lookup by city and month; U_sp_APWRFOTOV_CIDADERAD_RESULT then writes the generation total into
' that same row, and D_sp_APWRFOTOV_CIDADERAD removes rows. Each method logs failures through
' LibError and returns a fallback value instead of throwing.
Imports Galravan.Library.Db
Imports Galravan.Library.Log
Imports System.Data.OleDb
Public Class APWRFOTOV_CIDADERADDAL
    ''' <summary>
    ''' Logger used by every Catch block, which passes the exception, a message, the names below and
    ''' a code string that names the failing method.
    ''' </summary>
    Private LibError As New Galravan.Library.Log.LibraryError
    ' Proriedades para manipular erros 
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared FormatoData As String
#Region " Variaveis de Memória "
    ''' <summary>
    ''' Table and column names kept as public strings; the insert, update and delete statements take
    ''' their table and key names from these, so changing one changes those statements, while the
    ''' select statements spell most names out directly.
    ''' </summary>
    Public _TableName As String = "APWRFOTOV_CIDADERAD"
    Public _ID_CIDADE As String = "ID_CIDADE"
    Public _DES_MES As String = "DES_MES"
    Public _NUM_EFICIENCIA As String = "NUM_EFICIENCIA"
    Public _NUM_ANGULO As String = "NUM_ANGULO"
    Public _NUM_VALRAD As String = "NUM_VALRAD"
    Public _DES_ORIENT As String = "DES_ORIENT"
    Public _NUM_TOTALGERACAO As String = "NUM_TOTALGERACAO"
#End Region

#Region " Metodos e Variaveis "
    ' Variaveis para o escopo do modulo 
    Private Shared mVar_ID_CIDADE As Integer
    ''' <summary>
    ''' These backing fields are Shared, so a value set through one instance is seen by every
    ''' instance and every method; each SQL method reads them at call time, so all properties it
    ''' needs must be set before the call.
    ''' </summary>
    Private Shared mVar_DES_MES As String
    Private Shared mVar_NUM_EFICIENCIA As Double
    Private Shared mVar_NUM_VALRAD As Double
    Private Shared mVar_NUM_ANGULO As Double
    Private Shared mVar_DES_ORIENT As String
    Private Shared mVar_NUM_TOTALGERACAO As Double

    ' Proriedades para manipular erros 
    Private Shared mVar_NameClass As String = "APWRFOTOV_CIDADERADDAL"

    ''' <summary>
    ''' Written to the table only by the insert branch of IU_sp_APWRFOTOV_CIDADERAD and by
    ''' U_sp_APWRFOTOV_CIDADERAD_RESULT; the update branch of IU_sp_APWRFOTOV_CIDADERAD leaves the
    ''' stored total unchanged.
    ''' </summary>
    Public Property NUM_TOTALGERACAO() As Double
        Get
            Return mVar_NUM_TOTALGERACAO
        End Get
        Set(ByVal Value As Double)
            mVar_NUM_TOTALGERACAO = Value
        End Set
    End Property

    Public Property DES_ORIENT() As String
        Get
            Return mVar_DES_ORIENT
        End Get
        Set(ByVal Value As String)
            mVar_DES_ORIENT = Value
        End Set
    End Property


    Public Property ID_CIDADE() As Integer
        Get
            Return mVar_ID_CIDADE
        End Get
        Set(ByVal Value As Integer)
            mVar_ID_CIDADE = Value
        End Set
    End Property

    ''' <summary>
    ''' Month key that, together with ID_CIDADE, picks one row; the lookup and write methods send
    ''' Nothing as an empty string, and an empty or Nothing month makes D_sp_APWRFOTOV_CIDADERAD
    ''' delete every month of the city.
    ''' </summary>
    Public Property DES_MES() As String
        Get
            Return mVar_DES_MES
        End Get
        Set(ByVal Value As String)
            mVar_DES_MES = Value
        End Set
    End Property

    Public Property NUM_VALRAD() As Double
        Get
            Return mVar_NUM_VALRAD
        End Get
        Set (ByVal Value As Double)
            mVar_NUM_VALRAD = Value
        End Set
    End Property


    Public Property NUM_EFICIENCIA() As Double
        Get
            Return mVar_NUM_EFICIENCIA
        End Get
        Set (ByVal Value As Double)
            mVar_NUM_EFICIENCIA = Value
        End Set
    End Property

    Public Property NUM_ANGULO() As Double
        Get
            Return mVar_NUM_ANGULO
        End Get
        Set (ByVal Value As Double)
            mVar_NUM_ANGULO = Value
        End Set
    End Property

    ' Definiçõa do Constructor para inicializar algumas variaveis do escopo do modulo 
    Public Sub New()
        ' Calls ValidateConnApower with the prefix "APOWER_" when the object is created, before
        ' any method here uses ConnApower_.
        Call ValidateConnApower("APOWER_")
    End Sub

    'Funcao rereorna a tabela 
    Public Function S_sp_APWRFOTOV_CIDADERAD()
        ' Variaveis e objetos para resolver a consulta
        Dim tDtbTable As New DataTable
        Dim tOleDbDtaAdapter As OleDbDataAdapter
        ' Montagem do SQL / SP
        Dim tStrSql As String = "Select ID_CIDADE, NUM_ANGULO, DES_MES, NUM_VALRAD, NUM_EFICIENCIA, DES_ORIENT, NUM_TOTALGERACAO "
        Try
            tStrSql = tStrSql + " From APWRFOTOV_CIDADERAD "
            ' A positive ID restricts the result to that city, e.g. ID 7 appends Where ID_CIDADE =
            ' 7; an ID of zero or less adds no condition and returns every row of the table.
            If mVar_ID_CIDADE > 0 Then
                tStrSql = tStrSql + " Where ID_CIDADE = " + CStr(mVar_ID_CIDADE) + ""
            End If
            ' Montar a query  
            tOleDbDtaAdapter = New OleDbDataAdapter(tStrSql, ConnApower_)
            ' Executar a query e encher a tabela 
            tOleDbDtaAdapter.Fill(tDtbTable)
            tOleDbDtaAdapter = Nothing
            ' Retornar 
            Return tDtbTable
        Catch ex As Exception
            Call LibError.CreateErrorGalravan _
                                       (ex, _
                                        "Erro ao consultar as informações relacionadas à dados de radiações de cidades - " + ex.Message, _
                                        False, _
                                        mVar_NameApplication, _
                                        mVar_NameOwner, _
                                        mVar_NameClass, _
                                        "APWRFOTOV_CIDADERADDAL001", _
                                        False, _
                                        "", _
                                        "suporte@empresa.example", _
                                        False)
            ' On any failure the error is logged and Nothing is returned, so callers must check
            ' for Nothing before reading Rows.
            Return Nothing
        Finally
        End Try
    End Function

    '------------------------------------------------------------
    ' Retornar radiação por Mes(For all)
    Public Function S_sp_APWRFOTOV_CIDADERAD_Des_Mes()
        ' Variaveis e objetos para resolver a consulta
        Dim tDtbTable As New DataTable
        ' Unlike S_sp_APWRFOTOV_CIDADERAD, the city condition is always added here, so an ID of 0
        ' matches only rows stored with ID 0, never the whole table.
        Dim tOleDbDtaAdapter As OleDbDataAdapter
        ' Montagem do SQL / SP
        Dim tStrSql As String = "Select ID_CIDADE, NUM_ANGULO, DES_MES, NUM_VALRAD, NUM_EFICIENCIA, DES_ORIENT, NUM_TOTALGERACAO "
        Try
            tStrSql = tStrSql + " From APWRFOTOV_CIDADERAD "
            tStrSql = tStrSql + " Where DES_MES = ? And " + _
                _ID_CIDADE + " = " + CStr(mVar_ID_CIDADE)
            ' Montar a query  
            tOleDbDtaAdapter = New OleDbDataAdapter(tStrSql, ConnApower_)
            ' OleDb binds ? placeholders by position and ignores the parameter name, so this one
            ' parameter fills the DES_MES placeholder; a Nothing month is sent as an empty string.
            tOleDbDtaAdapter.SelectCommand.Parameters.AddWithValue("@DES_MES", If(mVar_DES_MES, ""))
            ' Executar a query e encher a tabela 
            tOleDbDtaAdapter.Fill(tDtbTable)
            tOleDbDtaAdapter = Nothing
            ' Retornar 
            Return tDtbTable
        Catch ex As Exception
            Call LibError.CreateErrorGalravan _
                                       (ex, _
                                        "Erro ao consultar as informações relacionadas à dados de cidades - " + ex.Message, _
                                        False, _
                                        mVar_NameApplication, _
                                        mVar_NameOwner, _
                                        mVar_NameClass, _
                                        "APWRFOTOV_CIDADERADDAL002", _
                                        False, _
                                        "", _
                                        "suporte@empresa.example", _
                                        False)
            ' Failure is logged and Nothing returned; IU_sp_APWRFOTOV_CIDADERAD relies on this
            ' method and reads Rows from its result.
            Return Nothing
        Finally
        End Try
    End Function


    '**************************************************************************************
    'Funções de Update, Insert e Excluir
    Public Function IU_sp_APWRFOTOV_CIDADERAD()
        ' Upsert keyed on city and month: the lookup below decides between INSERT and UPDATE, and
        ' the method returns the city ID on success or 0 after logging a failure.
        Dim oReturno As Object = Nothing
        Dim tCmd As OleDbCommand
        Dim blnInsert As Boolean = False
        Dim StrSql_Ins As String
        Dim StrSql_Upd As String
        Dim tDTbResult As New DataTable

        Try
            ' Any existing row for this city and month switches to UPDATE; if the lookup fails it
            ' returns Nothing, reading Rows then throws, and the Catch below returns 0 without
            ' writing.
            tDTbResult = S_sp_APWRFOTOV_CIDADERAD_Des_Mes()

            If tDTbResult.Rows.Count <= 0 Then
                blnInsert = True
            End If

            ' The INSERT lists no columns, so its seven values must follow the table's physical
            ' column order: ID_CIDADE, then the six parameters in the order added below
            ' (NUM_ANGULO, DES_MES, NUM_VALRAD, NUM_EFICIENCIA, DES_ORIENT, NUM_TOTALGERACAO).
            StrSql_Ins = "Insert Into " + _TableName + " Values (" + _
            CStr(mVar_ID_CIDADE) + ", ?, ?, ?,  ?, ?, ?)"
            ' The UPDATE has five placeholders, four in SET and the month in WHERE;
            ' NUM_TOTALGERACAO is not among them and keeps its stored value.
            StrSql_Upd = "Update " + _TableName + " " + _
            "Set NUM_ANGULO = ?, " + _
             "NUM_EFICIENCIA = ?, " + _
            "NUM_VALRAD = ?"

            StrSql_Upd &= ", DES_ORIENT = ?"
            ' The city ID goes in as text, e.g. ID 7 with month "JAN" gives WHERE ID_CIDADE = 7
            ' And DES_MES = ? with "JAN" bound to the last placeholder.
            StrSql_Upd &= " WHERE " & _ID_CIDADE & " = " & mVar_ID_CIDADE _
            & " And " & _DES_MES & " = ?"


            tCmd = New OleDbCommand
            ' Associar com o Objeto Connection 
            With tCmd
                .Connection = ConnApower_
                If blnInsert = True Then
                    .CommandText = StrSql_Ins
                    ' Parameters are added in placeholder order because OleDb ignores their names;
                    ' swapping two of these lines would store each value in the other's column.
                    .Parameters.AddWithValue("@NUM_ANGULO", mVar_NUM_ANGULO)
                    .Parameters.AddWithValue("@DES_MES", If(mVar_DES_MES, ""))
                    .Parameters.AddWithValue("@NUM_VALRAD", mVar_NUM_VALRAD)
                    .Parameters.AddWithValue("@NUM_EFICIENCIA", mVar_NUM_EFICIENCIA)
                    .Parameters.AddWithValue("@DES_ORIENT", If(mVar_DES_ORIENT, ""))
                    .Parameters.AddWithValue("@NUM_TOTALGERACAO", mVar_NUM_TOTALGERACAO)
                Else
                    .CommandText = StrSql_Upd
                    ' Same positional rule for the update: the four SET values first, in SET
                    ' order, then DES_MES last for the WHERE placeholder.
                    .Parameters.AddWithValue("@NUM_ANGULO", mVar_NUM_ANGULO)
                    .Parameters.AddWithValue("@NUM_EFICIENCIA", mVar_NUM_EFICIENCIA)
                    .Parameters.AddWithValue("@NUM_VALRAD", mVar_NUM_VALRAD)
                    .Parameters.AddWithValue("@DES_ORIENT", If(mVar_DES_ORIENT, ""))
                    .Parameters.AddWithValue("@DES_MES", If(mVar_DES_MES, ""))
                End If
                .CommandType = CommandType.Text
                .ExecuteNonQuery()

            End With
            ' Fecha recursos 
            tCmd = Nothing
            ' Retornar  
            Return mVar_ID_CIDADE
        Catch ex As Exception
            Call LibError.CreateErrorGalravan _
                                        (ex, _
                                            "Erro ao inserir e atualizar as informações relacionadas à dados de cidades - " + ex.Message, _
                                            False, _
                                            mVar_NameApplication, _
                                            mVar_NameOwner, _
                                            mVar_NameClass, _
                                            "APWRFOTOV_CIDADERADDAL003", _
                                            False, _
                                            "", _
                                            "suporte@empresa.example", _
                                            False)
            ' Returns 0 after logging, whether the lookup, the SQL build or the execution failed.
            Return 0
        Finally
        End Try
    End Function

    '---------------------------------------------------------------------------
    ' Funçãoo para gravar o resultado 
    Public Function U_sp_APWRFOTOV_CIDADERAD_RESULT()
        ' Updates only NUM_TOTALGERACAO in the row matching the current city and month; it never
        ' inserts, so if no row matches, zero rows change and the method returns False.
        Dim tResults As Object = Nothing
        Dim tCmd As OleDbCommand
        Dim StrSql_Upd As String
        Try
            StrSql_Upd = "Update " + _TableName + " Set " + _
            "NUM_TOTALGERACAO = ?"
            StrSql_Upd &= " WHERE " & _ID_CIDADE & " = " & mVar_ID_CIDADE _
              & " And " & _DES_MES & " = ?"
            tCmd = New OleDbCommand
            ' Associar com o Objeto Connection 
            With tCmd
                .Connection = ConnApower_
                .CommandText = StrSql_Upd
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@NUM_TOTALGERACAO", mVar_NUM_TOTALGERACAO)
                ' Placeholder order: the total for SET first, the month for WHERE second.
                .Parameters.AddWithValue("@DES_MES", If(mVar_DES_MES, ""))
                tResults = .ExecuteNonQuery()
            End With
            ' Fecha recursos 
            tCmd = Nothing
            ' Retornar  
            If tResults > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Call LibError.CreateErrorGalravan _
                                        (ex, _
                                            "Erro ao inserir e atualizar as informações relacionadas à dados de cidades (Dados de resultados) - " + ex.Message, _
                                            False, _
                                            mVar_NameApplication, _
                                            mVar_NameOwner, _
                                            mVar_NameClass, _
                                            "APWRFOTOV_CIDADERADDAL005", _
                                            False, _
                                            "", _
                                            "suporte@empresa.example", _
                                            False)
            ' The Catch returns the Integer 0 after logging, not the Boolean False returned when
            ' no row matches.
            Return 0
        Finally
        End Try
    End Function

    '----------------------------------------------------------------------------------------------------
    Public Function D_sp_APWRFOTOV_CIDADERAD()
        ' Starts as False and becomes True only when at least one row is deleted, so no match and
        ' a logged failure both yield False.
        Dim tReturno As Object = False
        ' variaveis e objetos 
        Dim tCmd As OleDbCommand
        Dim tRows As Integer
        Dim StrSql As String

        Try
            StrSql = "Delete * From " + _
                                _TableName
            StrSql &= " WHERE " _
            & _ID_CIDADE & " = " & mVar_ID_CIDADE

            ' In VB a Nothing string compares equal to "", so both Nothing and an empty month skip
            ' the month condition, e.g. ID 3 with no month removes all rows of city 3.
            If mVar_DES_MES <> "" Then
                StrSql &= " And " _
            & _DES_MES & " = ?"
            End If

            tCmd = New OleDbCommand
            ' Associar com o Objeto Connection 
            tRows = 0
            With tCmd
                .Connection = ConnApower_
                .CommandText = StrSql
                .CommandType = CommandType.Text
                ' The parameter is added only under the same condition that added the ?
                ' placeholder, keeping placeholders and parameters in step.
                If mVar_DES_MES <> "" Then
                    .Parameters.AddWithValue("@DES_MES", mVar_DES_MES)
                End If
                tRows = .ExecuteNonQuery()
                If tRows > 0 Then
                    tReturno = True
                End If
            End With
            ' Fecha recursos 
            tCmd = Nothing
            ' Retornar 
            Return tReturno
        Catch ex As Exception
            Call LibError.CreateErrorGalravan _
                                        (ex, _
                                            "Erro ao excluir as informações relacionadas à dados de radiação de cidades - " + ex.Message, _
                                            False, _
                                            mVar_NameApplication, _
                                            mVar_NameOwner, _
                                            mVar_NameClass, _
                                            "APWRFOTOV_CIDADERADDAL005", _
                                            False, _
                                            "", _
                                            "suporte@empresa.example", _
                                            False)
            Return False
        Finally
        End Try
    End Function

#End Region

End Class
