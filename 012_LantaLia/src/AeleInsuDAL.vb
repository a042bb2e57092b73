' Reads the AeleInsu table of inputs, with description, volume, unit code and price. It proposes
' the next input code from the current maximum, lists all inputs sorted by description, and
' fetches one input by CODINSU. It also joins AeleInsu with AeleConj to list the inputs of one
' composition with their quantities. Filters come from properties backed by Shared fields, so a
' value set on any instance is what every instance's next query uses. On an exception each method
' logs through LibraryError and returns Nothing.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Galravan.Library.Db

Public Class AeleInsuDAL

#Region "Variáveis"
    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    Private Shared mVar_NameClass As String = "AELEINSUDAL"
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String

    Private Shared mVar_CODINSU As String
    Private Shared mVar_INSUDES As String
    Private Shared mVar_INSUVOL As String
    Private Shared mVar_CODUNIT As String
    ''' <summary>
    ''' Unlike the other fields, the price is held as a Double, so its property needs no conversion.
    ''' </summary>
    Private Shared mVar_INSUPREC As Double
    Private Shared mVar_CODELE As String
    Private Shared mVar_CODCOMP As String

    ''' <summary>
    ''' These column names are spliced into SQL and used as DataRow keys, so each must match the
    ''' real column.
    ''' </summary>
    Public _CODINSU As String = "CODINSU"
    Public _INSUDES As String = "INSUDES"
    Public _INSUVOL As String = "INSUVOL"
    Public _CODUNIT As String = "CODUNIT"
    Public _INSUPREC As String = "INSUPREC"
    Public _CODGRP As String = "CODGRP"
    Public _CODELE As String = "CODELE"
    Public _CODCOMP As String = "CODCOMP"


#End Region

#Region "Properties"

    Public Property INSUPREC() As Double
        Get
            Return mVar_INSUPREC
        End Get
        Set(ByVal Value As Double)
            mVar_INSUPREC = Value
        End Set
    End Property

    Public Property CODELE() As String

        Get
            Return mVar_CODELE
        End Get
        Set(ByVal Value As String)
            mVar_CODELE = Value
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

    Public Property INSUDES() As String
        Get
            Return mVar_INSUDES
        End Get
        Set(ByVal Value As String)
            mVar_INSUDES = Value
        End Set
    End Property

    Public Property INSUVOL() As String
        Get
            Return mVar_INSUVOL
        End Get
        Set(ByVal Value As String)
            mVar_INSUVOL = Value
        End Set
    End Property

    Public Property CODUNIT() As String
        Get
            Return mVar_CODUNIT
        End Get
        Set(ByVal Value As String)
            mVar_CODUNIT = Value
        End Set
    End Property

#End Region

    Public Sub New()
        LibraryError = New Galravan.Library.Log.LibraryError
        ValidateConnApower("APOWER")
    End Sub

#Region "Select"

    ''' <summary>
    ''' Uses the same scheme as the composition code. CDbl of the highest CODINSU plus one is passed
    ''' to CompleteString with 6, "0", True, and "1" is used when no code exists.
    ''' </summary>
    Public Function S_sp_AeleInsu_NextCod_CodInsu() As Object
        Dim mAppDataAdapter As OleDbDataAdapter
        Dim mAppDataTable As New DataTable
        Dim mSQL As String
        Dim mWhere As String = ""
        Dim mNextCodInsu As String

        'MONTANDO O SQL
        mSQL = "Select Max(CODINSU) AS " & _CODINSU
        mSQL = mSQL & " From AeleInsu "

        Try
            'VALIDA
            ValidateConnApower("APOWER")

            'RETORNO
            mAppDataAdapter = New OleDbDataAdapter(mSQL, ConnApower)
            mAppDataAdapter.Fill(mAppDataTable)
            ' MAX over an empty table returns one DBNull row, so the DBNull test catches the empty
            ' case. A maximum of "000119" passes 120 to CompleteString.
            If mAppDataTable.Rows.Count > 0 AndAlso Not IsDBNull(mAppDataTable.Rows(0).Item(_CODINSU)) Then
                mNextCodInsu = CompleteString(CDbl(mAppDataTable.Rows(0).Item(_CODINSU).ToString) + 1, 6, "0", True)
            Else
                mNextCodInsu = CompleteString("1", 6, "0", True)
            End If

            Return mNextCodInsu

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a insumos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEINSUBLL001", False, "", "suporte@fornecedor.example", False)

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns every input with its five columns, sorted by INSUDES ascending.
    ''' </summary>
    Public Function S_sp_AeleInsu() As Object

        Dim mAppDataAdapter As OleDbDataAdapter
        Dim mAppDataTable As New DataTable
        Dim mSQL As String
        Dim mWhere As String = ""

        'MONTANDO O SQL
        mSQL = "Select CODINSU, INSUDES, INSUVOL, CODUNIT, INSUPREC "
        mSQL = mSQL & " From AeleInsu "

        Try
            'VALIDA
            ValidateConnApower("APOWER")

            'CLASSIFICAÇÃO
            mWhere = mWhere & " Order By " & _INSUDES & " ASC"

            'RETORNO
            mAppDataAdapter = New OleDbDataAdapter(mSQL & mWhere, ConnApower)
            mAppDataAdapter.Fill(mAppDataTable)
            Return mAppDataTable

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a insumos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEINSUBLL001", False, "", "suporte@fornecedor.example", False)

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns the rows whose code equals CODINSU, sorted by description. A Nothing code is sent as
    ''' an empty string.
    ''' </summary>
    Public Function S_sp_AeleInsu_CodInsu() As Object

        Dim mAppDataAdapter As OleDbDataAdapter
        Dim mAppDataTable As New DataTable
        Dim mSQL As String
        Dim mWhere As String = ""

        'MONTANDO O SQL
        mSQL = "Select CODINSU, INSUDES, INSUVOL, CODUNIT, INSUPREC "
        mSQL = mSQL & " From AeleInsu "

        Try
            'VALIDA
            ValidateConnApower("APOWER")

            'WHERE
            mWhere = mWhere & " Where " & _CODINSU & " = ?"

            'CLASSIFICAÇÃO
            mWhere = mWhere & " Order By " & _INSUDES & " ASC"

            'RETORNO
            mAppDataAdapter = New OleDbDataAdapter(mSQL & mWhere, ConnApower)
            mAppDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(mVar_CODINSU, ""))
            mAppDataAdapter.Fill(mAppDataTable)
            Return mAppDataTable

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a insumos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEINSUBLL001", False, "", "suporte@fornecedor.example", False)

        Finally

        End Try

    End Function

    ''' <summary>
    ''' For the composition in CODCOMP, returns each linked input's fields plus its INSUQTE from
    ''' AeleConj. The join leaves out inputs that have no AeleConj row for that composition.
    ''' </summary>
    Public Function S_sp_AeleInsu_Comp() As Object

        Dim mAppDataTable As New DataTable
        Dim mAppDataTable2 As DataTable
        Dim mAppDataAdapter As OleDbDataAdapter
        Dim mWhere As String = "Where "
        mAppDataTable2 = New DataTable

        Try
            'VALIDA
            ValidateConnApower("APOWER")

            'MONTANDO O SQL
            Dim mSQL As String = "SELECT AELEINSU.CODINSU, INSUDES, INSUVOL, CODUNIT, INSUPREC, AELECONJ.INSUQTE "
            mSQL = mSQL & " FROM AELEINSU, AELECONJ "
            ' The join condition sits in the WHERE clause, next to the single ? that takes the
            ' composition code.
            mSQL = mSQL & " WHERE AELEINSU.CODINSU = AELECONJ.CODINSU AND AELECONJ.CODCOMP = ?"

            'RETORNO
            mAppDataAdapter = New OleDbDataAdapter(mSQL, ConnApower)
            mAppDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(mVar_CODCOMP, ""))
            mAppDataAdapter.Fill(mAppDataTable)
            Return mAppDataTable

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a consulta de insumos de elementos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEINSUBLL003", False, "", "suporte@fornecedor.example", False)

        Finally

        End Try


    End Function

#End Region

End Class
