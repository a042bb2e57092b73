' Reads and writes the AeleConj table, which pairs a composition code with an input code and a
' quantity INSUQTE. The three selects return all pairs, the pairs of one composition, or the pair
' matching both codes. IU_sp_AeleConj reuses the last of these to choose between UPDATE and
' INSERT. Keys and quantity come from properties backed by Shared fields, so CODCOMP, CODINSU and
' INSUQTE must be set, on any instance, before the call. On an exception each method logs through
' LibraryError and returns Nothing.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Galravan.Library.Db

Public Class AeleConjDAL

#Region "Variáveis"
    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    Private Shared mAeleInsuDAL As AeleInsuDAL
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String

    Private Shared mVar_CODCOMP As String
    Private Shared mVar_CODINSU As String
    ''' <summary>
    ''' The quantity is kept as text. The INSUQTE property converts it with CStr on set and CDbl on
    ''' get, and IU_sp_AeleConj converts it back with CDbl for its parameter.
    ''' </summary>
    Private Shared mVar_INSUQTE As String

    ''' <summary>
    ''' The select methods use this table name, while the insert and update statements name AeleConj
    ''' directly.
    ''' </summary>
    Private Shared _Tabela As String = "AELECONJ"
    Private Shared mVar_NameClass As String = "AELEINSUDAL"

    Public _CODCOMP As String = "CODCOMP"
    Public _CODINSU As String = "CODINSU"
    Public _INSUQTE As String = "INSUQTE"


#End Region

#Region "Properties"

    Public Property INSUQTE() As Double
        Get
            Return CDbl(mVar_INSUQTE)
        End Get
        Set(ByVal Value As Double)
            mVar_INSUQTE = CStr(Value)
        End Set
    End Property

    Public Property CODCOMP() As String
        Get
            Return mVar_CODCOMP
        End Get
        Set(ByVal Value As String)
            mVar_CODCOMP = Value
        End Set
    End Property

    Public Property CODINSU() As String
        Get
            Return mVar_CODINSU
        End Get
        Set(ByVal Value As String)
            mVar_CODINSU = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Unlike the other two data classes in this document, this constructor does not check the
    ''' connection; each method calls ValidateConnApower itself.
    ''' </summary>
    Public Sub New()

        LibraryError = New Galravan.Library.Log.LibraryError

    End Sub

#Region "Select"

    ''' <summary>
    ''' Returns every row with no filter, since mWhere stays empty.
    ''' </summary>
    Public Function S_sp_AeleConj() As Object

        Dim mAppDataTable As New DataTable
        Dim mAppDataAdapter As OleDbDataAdapter
        Dim mSelectSQL As String
        Dim mWhere As String = ""

        'MONTANDO O SQL
        mSelectSQL = "Select CODCOMP, CODINSU, INSUQTE "
        mSelectSQL = mSelectSQL & " From " & _Tabela

        Try
            ValidateConnApower("APOWER")

            'RETORNO
            mAppDataAdapter = New OleDbDataAdapter(mSelectSQL & mWhere, ConnApower)
            mAppDataAdapter.Fill(mAppDataTable)
            Return mAppDataTable

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a conjuntos e insumos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECONJDAL001", False, "", "suporte@fornecedor.example", False)

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns the inputs and quantities of the composition in CODCOMP. A Nothing code is sent as
    ''' an empty string.
    ''' </summary>
    Public Function S_sp_AeleConj_CodComp() As Object

        Dim mAppDataTable As New DataTable
        Dim mAppDataAdapter As OleDbDataAdapter
        Dim mSelectSQL As String
        Dim mWhere As String = ""

        'MONTANDO O SQL
        mSelectSQL = "Select CODCOMP, CODINSU, INSUQTE "
        mSelectSQL = mSelectSQL & " From " & _Tabela

        Try
            ValidateConnApower("APOWER")

            'WHERE
            mWhere = mWhere & " Where " & _CODCOMP & " = ?"

            'RETORNO
            mAppDataAdapter = New OleDbDataAdapter(mSelectSQL & mWhere, ConnApower)
            mAppDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(mVar_CODCOMP, ""))
            mAppDataAdapter.Fill(mAppDataTable)
            Return mAppDataTable

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a insumos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECONJDAL001", False, "", "suporte@fornecedor.example", False)

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns the row for the pair CODCOMP and CODINSU. The two values are added in the order of
    ''' their ? marks because OleDb binds by position.
    ''' </summary>
    Public Function S_sp_AeleConj_CodCompInsu() As Object

        Dim mAppDataTable As New DataTable
        Dim mAppDataAdapter As OleDbDataAdapter
        Dim mSelectSQL As String
        Dim mWhere As String = ""

        'MONTANDO O SQL
        mSelectSQL = "Select CODCOMP, CODINSU, INSUQTE "
        mSelectSQL = mSelectSQL & " From " & _Tabela

        Try
            ValidateConnApower("APOWER")

            'WHERE
            mWhere = mWhere & " Where " & _CODCOMP & " = ? And "
            mWhere = mWhere & _CODINSU & " = ?"

            'RETORNO
            mAppDataAdapter = New OleDbDataAdapter(mSelectSQL & mWhere, ConnApower)
            mAppDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(mVar_CODCOMP, ""))
            mAppDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(mVar_CODINSU, ""))
            mAppDataAdapter.Fill(mAppDataTable)
            Return mAppDataTable

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a insumos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECONJDAL001", False, "", "suporte@fornecedor.example", False)

        Finally

        End Try

    End Function


#End Region

#Region "Insert/Update"

    ''' <summary>
    ''' Inserts or updates the pair given by CODCOMP and CODINSU with quantity INSUQTE. It returns
    ''' True when the statement touched at least one row, False when it touched none, and Nothing
    ''' after logging an error.
    ''' </summary>
    Public Function IU_sp_AeleConj() As Object

        Dim mAppDataCommand As New OleDbCommand
        Dim mAppDataTable As DataTable
        Dim mInsertSQL, mUpdateSQL, mWhere As String
        Dim mRowsAffected As Integer

        mWhere = ""
        mInsertSQL = "Insert Into AeleConj (CODCOMP, CODINSU, INSUQTE) Values "
        mUpdateSQL = "Update AeleConj Set INSUQTE = ?"
        mAppDataTable = New DataTable

        Try

            ValidateConnApower("APOWER")

            ' This existence check reads the same Shared fields as the write below, so the keys
            ' must not change between the lookup and the write.
            mAppDataTable = S_sp_AeleConj_CodCompInsu()
            mInsertSQL = mInsertSQL & " (?, ?, ?)"

            'WHERE
            mWhere = mWhere & " Where " & _CODCOMP & " = ? And "
            mWhere = mWhere & _CODINSU & " = ?"


            'INSERT, UPDATE
            mRowsAffected = 0
            With mAppDataCommand
                .Connection = ConnApower
                .CommandType = CommandType.Text
                ' The branches add parameters in different orders because UPDATE puts the quantity
                ' mark before the WHERE keys, while INSERT lists the keys first. Updating pair
                ' (000001, 000004) to 2.5 sends 2.5, 000001, 000004.
                If mAppDataTable.Rows.Count > 0 Then
                    .CommandText = mUpdateSQL & mWhere  'UPDATE
                    .Parameters.AddWithValue("?", CDbl(mVar_INSUQTE))
                    .Parameters.AddWithValue("?", If(mVar_CODCOMP, ""))
                    .Parameters.AddWithValue("?", If(mVar_CODINSU, ""))
                Else
                    .CommandText = mInsertSQL 'INSERT
                    .Parameters.AddWithValue("?", If(mVar_CODCOMP, ""))
                    .Parameters.AddWithValue("?", If(mVar_CODINSU, ""))
                    .Parameters.AddWithValue("?", CDbl(mVar_INSUQTE))
                End If

                mRowsAffected = .ExecuteNonQuery
            End With
            ' Setting the variable to Nothing after disposing keeps the Finally block from
            ' disposing it twice. On the exception path, Finally does the disposal.
            mAppDataCommand.Dispose()
            mAppDataCommand = Nothing

            If mRowsAffected <= 0 Then
                Return False
            End If
            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro de inserção de dados de conj - composições e inusmos!", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECONJDAL001", False, "", "suporte@fornecedor.example", False)

        Finally
            If mAppDataCommand IsNot Nothing Then mAppDataCommand.Dispose()

        End Try

    End Function

#End Region


End Class
