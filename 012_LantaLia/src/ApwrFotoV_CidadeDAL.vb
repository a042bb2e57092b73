' Reads and writes city rows of the APWRFOTOV_CIDADE table through OleDb on the connection
' ConnApower_, with state kept in Shared backing fields common to every instance. Callers set the
' properties and then call a method that builds SQL from them: the two select methods list cities,
' all, one by ID or one country, sorted by name; IU_sp_APWRFOTOV_CIDADE inserts or updates one
' city, and D_sp_APWRFOTOV_CIDADE deletes one. An ID of zero or less marks a new city, for which
' IU_sp_APWRFOTOV_CIDADE takes MAX(ID_CIDADE) + 1 from S_sp_APWRFOTOV_CIDADE_MaxIdCidade and
' writes it back into ID_CIDADE. Each method logs failures through LibError and returns a fallback
' value rather than throwing.
Imports Galravan.Library.Db
Imports Galravan.Library.Log
Imports System.Data.OleDb
Public Class ApwrFotoV_CidadeDAL
    ''' <summary>
    ''' Logger used by every Catch block, each of which passes its own code from
    ''' APWRFOTOV_CIDADEDAL001 to APWRFOTOV_CIDADEDAL005 so the failing method can be told apart.
    ''' </summary>
    Private LibError As New Galravan.Library.Log.LibraryError
    ' Proriedades para manipular erros 
    Private Shared mVar_NameApplication As String
    ''' <summary>
    ''' Passed to every logger call together with mVar_NameClass.
    ''' </summary>
    Private Shared mVar_NameOwner As String
    Private Shared FormatoData As String
#Region " Variaveis de Memória "
    ''' <summary>
    ''' Table and column names; the insert, update and delete statements and the ORDER BY clauses
    ''' use these, while the select column lists are spelled out directly.
    ''' </summary>
    Public _TableName As String = "APWRFOTOV_CIDADE"
    Public _ID_CIDADE As String = "ID_CIDADE"
    Public _DES_CIDADE As String = "DES_CIDADE"
    Public _NUM_EFICIENCIA As String = "NUM_EFICIENCIA"
    Public _NUM_ANGSOL As String = "NUM_ANGSOL"
    Public _DES_PAIS As String = "DES_PAIS"
    Public _NUM_H As String = "NUM_H"
    Public _NUM_ALFA As String = "NUM_ALFA"
    Public _NUM_BREAL As String = "NUM_BREAL"
    Public _NUM_BIDEAL As String = "NUM_BIDEAL"
    Public _NUM_C As String = "NUM_C"
    Public _NUM_D1 As String = "NUM_D1"
    Public _NUM_D2 As String = "NUM_D2"
    Public _NUM_D As String = "NUM_D"
    Public _DES_ORIENT As String = "DES_ORIENT"
    Public _NUM_MEDIASOLAR As String = "NUM_MEDIASOLAR"
#End Region

#Region " Metodos e Variaveis "
    ' Variaveis para o escopo do modulo 
    Private Shared mVar_ID_CIDADE As Integer
    Private Shared mVar_DES_CIDADE As String
    Private Shared mVar_NUM_EFICIENCIA As Double
    Private Shared mVar_NUM_ANGSOL As Double
    Private Shared mVar_DES_PAIS As String
    ''' <summary>
    ''' NUM_H, NUM_ALFA, NUM_BREAL, NUM_C, NUM_D1, NUM_D2 and NUM_D live only in these Shared
    ''' fields: no SQL in this class reads or writes them.
    ''' </summary>
    Private Shared mVar_NUM_H As Double
    Private Shared mVar_NUM_ALFA As Double
    Private Shared mVar_NUM_BREAL As Double
    Private Shared mVar_NUM_BIDEAL As Double
    ''' <summary>
    ''' Declared as String, so it is bound to the insert and update as text and Nothing is sent as
    ''' an empty string, unlike the Double fields.
    ''' </summary>
    Private Shared mVar_NUM_MEDIASOLAR As String
    Private Shared mVar_NUM_C As Double
    Private Shared mVar_NUM_D1 As Double
    Private Shared mVar_NUM_D2 As Double
    Private Shared mVar_NUM_D As Double
    Private Shared mVar_DES_ORIENT As String
    ' Proriedades para manipular erros 
    Private Shared mVar_NameClass As String = "APWRFOTOV_CIDADEDAL"

    Public Property NUM_MEDIASOLAR() As String
        Get
            Return mVar_NUM_MEDIASOLAR
        End Get
        Set(ByVal Value As String)
            mVar_NUM_MEDIASOLAR = Value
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

    ''' <summary>
    ''' Zero or less marks a new city for IU_sp_APWRFOTOV_CIDADE and drops the ID filter from
    ''' S_sp_APWRFOTOV_CIDADE; after an insert it holds the newly assigned ID, so a second
    ''' IU_sp_APWRFOTOV_CIDADE call updates that city.
    ''' </summary>
    Public Property ID_CIDADE() As Integer
        Get
            Return mVar_ID_CIDADE
        End Get
        Set(ByVal Value As Integer)
            mVar_ID_CIDADE = Value
        End Set
    End Property

    Public Property NUM_H() As Double
        Get
            Return mVar_NUM_H
        End Get
        Set (ByVal Value As Double)
            mVar_NUM_H = Value
        End Set
    End Property
    Public Property NUM_ALFA() As Double
        Get
            Return mVar_NUM_ALFA
        End Get
        Set (ByVal Value As Double)
            mVar_NUM_ALFA = Value
        End Set
    End Property
    Public Property NUM_BREAL() As Double
        Get
            Return mVar_NUM_BREAL
        End Get
        Set (ByVal Value As Double)
            mVar_NUM_BREAL = Value
        End Set
    End Property
    ''' <summary>
    ''' The only coefficient property that is selected and inserted; the update statement does not
    ''' write it.
    ''' </summary>
    Public Property NUM_BIDEAL() As Double
        Get
            Return mVar_NUM_BIDEAL
        End Get
        Set (ByVal Value As Double)
            mVar_NUM_BIDEAL = Value
        End Set
    End Property
    Public Property NUM_C() As Double
        Get
            Return mVar_NUM_C
        End Get
        Set (ByVal Value As Double)
            mVar_NUM_C = Value
        End Set
    End Property

    Public Property NUM_D1() As Double
        Get
            Return mVar_NUM_D1
        End Get
        Set (ByVal Value As Double)
            mVar_NUM_D1 = Value
        End Set
    End Property


    Public Property NUM_D2() As Double
        Get
            Return mVar_NUM_D2
        End Get
        Set (ByVal Value As Double)
            mVar_NUM_D2 = Value
        End Set
    End Property


    Public Property NUM_D() As Double
        Get
            Return mVar_NUM_D
        End Get
        Set (ByVal Value As Double)
            mVar_NUM_D = Value
        End Set
    End Property

    Public Property DES_PAIS() As String
        Get
            Return mVar_DES_PAIS
        End Get
        Set(ByVal Value As String)
            mVar_DES_PAIS = Value
        End Set
    End Property

    Public Property DES_CIDADE() As String
        Get
            Return mVar_DES_CIDADE
        End Get
        Set(ByVal Value As String)
            mVar_DES_CIDADE = Value
        End Set
    End Property

    Public Property NUM_EFICIENCIA() As Double
        Get
            Return mVar_NUM_EFICIENCIA
        End Get
        Set(ByVal Value As Double)
            mVar_NUM_EFICIENCIA = Value
        End Set
    End Property

    Public Property NUM_ANGSOL() As Double
        Get
            Return mVar_NUM_ANGSOL
        End Get
        Set(ByVal Value As Double)
            mVar_NUM_ANGSOL = Value
        End Set
    End Property


    ' Definiçõa do Constructor para inicializar algumas variaveis do escopo do modulo 
    Public Sub New()
        ' Calls ValidateConnApower with the prefix "APOWER_" when the object is created, before
        ' any method here uses ConnApower_.
        Call ValidateConnApower("APOWER_")
    End Sub

    'Funcao rereorna a tabela 
    Public Function S_sp_APWRFOTOV_CIDADE()
        ' Variaveis e objetos para resolver a consulta
        Dim tDtbTable As New DataTable
        Dim tOleDbDtaAdapter As OleDbDataAdapter
        ' Montagem do SQL / SP
        Dim tStrSql As String = "Select ID_CIDADE, DES_CIDADE, NUM_EFICIENCIA, NUM_ANGSOL, DES_PAIS, DES_ORIENT , NUM_BIDEAL, NUM_MEDIASOLAR "
        Try
            tStrSql = tStrSql + " From ApwrFOTOV_CIDADE "
            ' A positive ID limits the list to that city, e.g. ID 5 gives ... Where ID_CIDADE = 5
            ' Order By DES_CIDADE ASC; otherwise every city is returned, still sorted by name.
            If mVar_ID_CIDADE > 0 Then
                tStrSql = tStrSql + " Where ID_CIDADE = " + CStr(mVar_ID_CIDADE)
            End If
            tStrSql = tStrSql + " Order By " + _DES_CIDADE + " ASC"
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
                                        "Erro ao consultar as informações relacionadas à dados de cidades - " + ex.Message, _
                                        False, _
                                        mVar_NameApplication, _
                                        mVar_NameOwner, _
                                        mVar_NameClass, _
                                        "APWRFOTOV_CIDADEDAL001", _
                                        False, _
                                        "", _
                                        "suporte@empresa.example", _
                                        False)
            ' Failure is logged and Nothing returned, so callers must check for Nothing before
            ' reading Rows.
            Return Nothing
        Finally
        End Try
    End Function


    '--------------------------------------------------------------------------------------
    ' Funcao rereorna a tabela 
    Public Function S_sp_APWRFOTOV_CIDADE_Des_Pais()
        ' Variaveis e objetos para resolver a consulta
        Dim tDtbTable As New DataTable
        Dim tOleDbDtaAdapter As OleDbDataAdapter
        ' Montagem do SQL / SP
        Dim tStrSql As String = "Select ID_CIDADE, DES_CIDADE, NUM_EFICIENCIA, NUM_ANGSOL, DES_PAIS, DES_ORIENT , NUM_BIDEAL, NUM_MEDIASOLAR "
        Try
            tStrSql = tStrSql + " From ApwrFOTOV_CIDADE "
            tStrSql = tStrSql + " Where DES_PAIS = ?"
            tStrSql = tStrSql + " Order By " + _DES_CIDADE + " ASC"
            ' Montar a query  
            tOleDbDtaAdapter = New OleDbDataAdapter(tStrSql, ConnApower_)
            ' The country is bound to the single ? placeholder; a Nothing country becomes an empty
            ' string and so matches only rows stored with an empty country.
            tOleDbDtaAdapter.SelectCommand.Parameters.AddWithValue("@DES_PAIS", If(mVar_DES_PAIS, ""))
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
                                        "APWRFOTOV_CIDADEDAL002", _
                                        False, _
                                        "", _
                                        "suporte@empresa.example", _
                                        False)
            Return Nothing
        Finally
        End Try
    End Function

    'Função para obter o próximo ID_CIDADE
    Public Function S_sp_APWRFOTOV_CIDADE_MaxIdCidade()
        ' Variaveis e objetos para resolver a consulta
        Dim tDtbTable As New DataTable
        ' Computes the next city ID as the current maximum plus one; IU_sp_APWRFOTOV_CIDADE calls
        ' it only for new cities.
        Dim tOleDbDtaAdapter As OleDbDataAdapter
        Dim tStrSql As String
        Dim tItem As String = ""
        ' An aggregate query without GROUP BY returns exactly one row, so Rows(0) below exists
        ' even on an empty table.
        tStrSql = "Select MAX(ID_CIDADE) As ID_CIDADE From APWRFOTOV_CIDADE"
        Try
            ' Validar a conexão  
            Call ValidateConnApower("APOWER_")
            ' Montar a query  
            tOleDbDtaAdapter = New OleDbDataAdapter(tStrSql, ConnApower_)
            ' Executar a query e encher a tabela 
            tOleDbDtaAdapter.Fill(tDtbTable)
            If tDtbTable Is Nothing Then
                Return 1
            End If
            ' On an empty table MAX yields DBNull, which IsNumeric rejects, so the first city gets
            ' ID 1.
            If IsNumeric(tDtbTable.Rows(0)(_ID_CIDADE)) = False Then
                Return 1
            End If

            If tDtbTable.Rows.Count > 0 Then
                ' E.g. a stored maximum of 41 returns 42; the sum is a Double returned through an
                ' untyped function, and IU_sp_APWRFOTOV_CIDADE converts it when assigning it to
                ' the Integer field.
                Return Double.Parse(tDtbTable.Rows(0)(_ID_CIDADE)) + 1
            Else
                Return 1
            End If
        Catch ex As Exception
            Call LibError.CreateErrorGalravan _
                                           (ex, _
                                            "Erro ao consultar as informações relacionadas ao próximo código de cidades - dados gerais !", _
                                            False, _
                                            mVar_NameApplication, _
                                            mVar_NameOwner, _
                                            mVar_NameClass, _
                                            "APWRFOTOV_CIDADEDAL004", _
                                            False, _
                                            "", _
                                            "suporte@empresa.example", _
                                            False)
            ' Returns 0 after logging; this log message does not include ex.Message.
            Return 0
        Finally
        End Try
    End Function


    '**************************************************************************************
    'Funções de Update, Insert e Excluir
    Public Function IU_sp_APWRFOTOV_CIDADE()
        Dim oReturno As Object = Nothing
        Dim tCmd As OleDbCommand
        Dim blnInsert As Boolean = False
        Dim StrSql_Ins As String
        Dim StrSql_Upd As String

        Try
            ' A non-positive ID selects INSERT with a fresh ID, stored back into the Shared field
            ' so the INSERT text, the ID_CIDADE property and the return value all carry it; a
            ' positive ID selects UPDATE of that city.
            If mVar_ID_CIDADE <= 0 Then
                mVar_ID_CIDADE = S_sp_APWRFOTOV_CIDADE_MaxIdCidade()
                blnInsert = True
            End If

            ' No column list, so the eight values must match the table's physical column order:
            ' ID_CIDADE, then DES_CIDADE, NUM_EFICIENCIA, NUM_ANGSOL, DES_PAIS, DES_ORIENT,
            ' NUM_BIDEAL and NUM_MEDIASOLAR as added below.
            StrSql_Ins = "Insert Into " + _TableName + " Values (" + _
            CStr(mVar_ID_CIDADE) + ", ?, ?, ?, ?, ?, ?, ?)"
            StrSql_Upd = "Update " + _TableName + " " + _
            "Set DES_CIDADE = ?, " + _
            "NUM_EFICIENCIA = ?, " + _
            "NUM_ANGSOL = ?"

            ' The update sets six columns but not NUM_BIDEAL, so that column keeps the value
            ' written by the insert.
            StrSql_Upd = StrSql_Upd + ", DES_PAIS = ?, " & _
            "NUM_MEDIASOLAR = ?, " & _
            "DES_ORIENT = ?"


            ' The WHERE clause carries the city ID as literal text and has no placeholder, so all
            ' six parameters fill the SET clause.
            StrSql_Upd &= " WHERE " _
            & _ID_CIDADE & " = " & mVar_ID_CIDADE


            tCmd = New OleDbCommand
            ' Associar com o Objeto Connection 
            With tCmd
                .Connection = ConnApower_
                If blnInsert = True Then
                    .CommandText = StrSql_Ins
                    ' OleDb binds by position: these seven additions must stay in the order of the
                    ' ? marks in StrSql_Ins.
                    .Parameters.AddWithValue("@DES_CIDADE", If(mVar_DES_CIDADE, ""))
                    .Parameters.AddWithValue("@NUM_EFICIENCIA", mVar_NUM_EFICIENCIA)
                    .Parameters.AddWithValue("@NUM_ANGSOL", mVar_NUM_ANGSOL)
                    .Parameters.AddWithValue("@DES_PAIS", If(mVar_DES_PAIS, ""))
                    .Parameters.AddWithValue("@DES_ORIENT", If(mVar_DES_ORIENT, ""))
                    .Parameters.AddWithValue("@NUM_BIDEAL", mVar_NUM_BIDEAL)
                    .Parameters.AddWithValue("@NUM_MEDIASOLAR", If(mVar_NUM_MEDIASOLAR, ""))
                Else
                    .CommandText = StrSql_Upd
                    ' The update order differs from the insert: NUM_MEDIASOLAR comes before
                    ' DES_ORIENT here, matching the SET clause.
                    .Parameters.AddWithValue("@DES_CIDADE", If(mVar_DES_CIDADE, ""))
                    .Parameters.AddWithValue("@NUM_EFICIENCIA", mVar_NUM_EFICIENCIA)
                    .Parameters.AddWithValue("@NUM_ANGSOL", mVar_NUM_ANGSOL)
                    .Parameters.AddWithValue("@DES_PAIS", If(mVar_DES_PAIS, ""))
                    .Parameters.AddWithValue("@NUM_MEDIASOLAR", If(mVar_NUM_MEDIASOLAR, ""))
                    .Parameters.AddWithValue("@DES_ORIENT", If(mVar_DES_ORIENT, ""))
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
                                            "APWRFOTOV_CIDADEDAL003", _
                                            False, _
                                            "", _
                                            "suporte@empresa.example", _
                                            False)
            ' Returns 0 after logging; on a new city the Shared ID may already hold the value
            ' taken from S_sp_APWRFOTOV_CIDADE_MaxIdCidade.
            Return 0
        Finally
        End Try
    End Function


    '----------------------------------------------------------------------------------------------------
    Public Function D_sp_APWRFOTOV_CIDADE()
        ' Deletes the city row matching ID_CIDADE and returns True if a row was removed; rows with
        ' the same ID in APWRFOTOV_CIDADERAD are not touched here.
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
            tCmd = New OleDbCommand
            ' Associar com o Objeto Connection 
            tRows = 0
            With tCmd
                .Connection = ConnApower_
                .CommandText = StrSql
                .CommandType = CommandType.Text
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
                                            "Erro ao excluir as informações relacionadas à dados de cidades - " + ex.Message, _
                                            False, _
                                            mVar_NameApplication, _
                                            mVar_NameOwner, _
                                            mVar_NameClass, _
                                            "APWRFOTOV_CIDADEDAL005", _
                                            False, _
                                            "", _
                                            "suporte@empresa.example", _
                                            False)
            ' Failure is logged and reported as False, the same result as when no row matched.
            Return False
        Finally
        End Try
    End Function

#End Region

End Class
