' Reads the AeleComp table through OleDb on the ConnApower connection. It lists all compositions,
' proposes the next composition code from the current maximum, and lists the compositions tied to
' one element. The element lookup chains three queries. AeleBaseDAL gives the element's
' classification, AeleClasDAL gives that classification's table suffix, and the AelePCon table
' with that suffix gives the composition codes that filter AeleComp. Inputs come from properties
' backed by Shared fields, so every instance sees the same values, and CODELE must be set before
' the element lookup runs. On any exception a method logs through LibraryError and returns
' Nothing.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Galravan.Library.Db

Public Class AeleCompDAL

#Region "Variáveis"
    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    Private Shared mVar_NameClass As String = "AELEBASEDAL"
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String

    ''' <summary>
    ''' These backing fields are Shared. A value set through a property on one instance is read by
    ''' every other instance of this class until it is overwritten.
    ''' </summary>
    Private Shared mVar_CODCOMP As String
    Private Shared mVar_COMPDES As String
    Private Shared mVar_COMPVOL As String
    Private Shared mVar_COMPVOLF As String
    Private Shared mVar_COMPUSER As String

    Private Shared mVar_CODELE As String

    ''' <summary>
    ''' These instance fields hold column names that are spliced into SQL text and used as keys when
    ''' reading DataRow items, so each must match the real column name.
    ''' </summary>
    Public _CODCOMP As String = "CODCOMP"
    Public _COMPDES As String = "COMPDES"
    Public _COMPVOL As String = "COMPVOL"
    Public _COMPVOLF As String = "COMPVOLF"
    Public _COMPUSER As String = "COMPUSER"
    Public _CODGRP As String = "CODGRP"
    Public _CODELE As String = "CODELE"
#End Region

#Region "Properties"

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

    Public Property COMPDES() As String
        Get
            Return mVar_COMPDES
        End Get
        Set(ByVal Value As String)
            mVar_COMPDES = Value
        End Set
    End Property

    Public Property COMPVOL() As String
        Get
            Return mVar_COMPVOL
        End Get
        Set(ByVal Value As String)
            mVar_COMPVOL = Value
        End Set
    End Property

    Public Property COMPUSER() As String
        Get
            Return mVar_COMPUSER
        End Get
        Set(ByVal Value As String)
            mVar_COMPUSER = Value
        End Set
    End Property

    Public Property COMPVOLF() As String
        Get
            Return mVar_COMPVOLF
        End Get
        Set(ByVal Value As String)
            mVar_COMPVOLF = Value
        End Set
    End Property

#End Region

    Public Sub New()
        LibraryError = New Galravan.Library.Log.LibraryError
        ValidateConnApower("APOWER")
    End Sub

#Region "Select"

    ''' <summary>
    ''' Returns the string CompleteString builds from one more than the highest CODCOMP, or from "1"
    ''' when there is no code yet.
    ''' </summary>
    Public Function S_sp_AeleComp_NextCodComp() As Object
        Dim mAppDataAdapter As OleDbDataAdapter
        Dim mAppDataTable As New DataTable
        Dim mSQL As String
        Dim mWhere As String = ""
        Dim mNextCodComp As String = ""

        'MONTANDO O SQL
        mSQL = "Select MAX(CODCOMP) AS " & _CODCOMP
        mSQL = mSQL & " From AeleComp "

        Try
            'VALIDA
            ValidateConnApower("APOWER")

            'RETORNO
            mAppDataAdapter = New OleDbDataAdapter(mSQL, ConnApower)
            mAppDataAdapter.Fill(mAppDataTable)
            If mAppDataTable.Rows.Count > 0 AndAlso Not IsDBNull(mAppDataTable.Rows(0).Item(_CODCOMP)) Then
                ' The stored code is read as text and converted with CDbl, so it must be numeric.
                ' For a maximum of "000041" this passes 42 to CompleteString with the arguments 6,
                ' "0", True.
                mNextCodComp = CompleteString(CDbl(mAppDataTable.Rows(0).Item(_CODCOMP).ToString) + 1, 6, "0", True)
            Else
                mNextCodComp = CompleteString("1", 6, "0", True)
            End If

            Return mNextCodComp

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a composição - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECOMPDAL001", False, "", "suporte@fornecedor.example", False)

        Finally

        End Try

    End Function

    Public Function S_sp_AeleComp() As Object

        Dim mAppDataAdapter As OleDbDataAdapter
        Dim mAppDataTable As New DataTable
        Dim mSQL As String
        Dim mWhere As String = ""

        'MONTANDO O SQL
        mSQL = "Select CODCOMP, COMPDES, COMPVOL, COMPVOLF, COMPUSER "
        mSQL = mSQL & " From AeleComp "

        Try
            'VALIDA
            ValidateConnApower("APOWER")

            'CLASSIFICAÇÃO
            mWhere = mWhere & " Order By " & _COMPDES & " ASC"

            'RETORNO
            mAppDataAdapter = New OleDbDataAdapter(mSQL & mWhere, ConnApower)
            mAppDataAdapter.Fill(mAppDataTable)
            Return mAppDataTable

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a composição - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECOMPDAL001", False, "", "suporte@fornecedor.example", False)

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns the AeleComp rows whose codes are linked to the element in CODELE. It returns
    ''' Nothing when the element, its classification or its linked codes are not found. Only the
    ''' first row of each lookup is used.
    ''' </summary>
    Public Function S_sp_AeleComp_AeleBase() As Object

        Dim mAppDataTable As New DataTable
        Dim mAppDataTable2 As DataTable
        Dim mAeleBaseDAL As AeleBaseDAL
        Dim mAeleClasDAL As AeleClasDAL
        Dim mAppDataAdapter As OleDbDataAdapter

        Dim mtrPCon As String
        Dim mCodClas As String
        Dim mAppDataTable3 As DataTable
        Dim mWhereCodComp As String = "Where "
        Dim mSQLCodComp As String
        Dim mCodCompList As New List(Of String)

        mAppDataTable2 = New DataTable
        mAeleBaseDAL = New AeleBaseDAL
        mAeleClasDAL = New AeleClasDAL

        Try

            mAeleBaseDAL.CODELE = mVar_CODELE
            mAppDataTable2 = mAeleBaseDAL.S_sp_AeleBase_CodEle()

            If mAppDataTable2.Rows.Count <= 0 Then
                Return Nothing
            End If

            mCodClas = CStr(mAppDataTable2.Rows(0).Item(mAeleBaseDAL._CODCLAS))

            'BUSCA A CLASSIFICAÇÃO PARA SABER QUAL A TARBELA TR_PCON
            mAppDataTable3 = New DataTable
            mAeleClasDAL.CODCLAS = mCodClas
            mAppDataTable3 = mAeleClasDAL.S_sp_AeleBase_CodClas

            If mAppDataTable3.Rows.Count <= 0 Then
                Return Nothing
            End If

            mtrPCon = mAppDataTable3.Rows(0).Item(mAeleClasDAL._CLASPCON).ToString

            mSQLCodComp = "Select CODCOMP "
            ' The suffix is concatenated into the table name because an OleDb parameter can only
            ' stand for a value, not an identifier. A suffix of "02" makes the query read
            ' AelePCon02.
            mSQLCodComp = mSQLCodComp & " From AelePCon" & mtrPCon
            mSQLCodComp = mSQLCodComp & " Where CodEle = ?"

            Dim mAppDataTable4 As DataTable = New DataTable
            mAppDataAdapter = New OleDbDataAdapter(mSQLCodComp, ConnApower)
            mAppDataAdapter.SelectCommand.Parameters.AddWithValue("?", If(mVar_CODELE, ""))
            mAppDataAdapter.Fill(mAppDataTable4)
            If mAppDataTable4 Is Nothing Then
                Return Nothing
            ElseIf mAppDataTable4.Rows.Count <= 0 Then
                Return Nothing
            End If

            ' Adds one placeholder per linked code and records the codes in the same order. The
            ' seed "Where " trims to "Where" only before the first clause, so with codes 000003
            ' and 000007 the clause becomes Where (CODCOMP = ?) Or (CODCOMP = ?).
            For Each dr As DataRow In mAppDataTable4.Rows
                If mWhereCodComp.Trim = "Where" Then
                    mWhereCodComp = mWhereCodComp & "(" & _CODCOMP & " = ?)"
                Else
                    mWhereCodComp = mWhereCodComp & " Or (" & _CODCOMP & " = ?)"
                End If
                mCodCompList.Add(dr.Item(_CODCOMP).ToString)
            Next

            'MONTANDO O SQL
            mSQLCodComp = "Select " & _CODCOMP & ", " & _COMPDES & " , " & _COMPVOL & ", " & _COMPVOLF & ", " & _COMPUSER & ""
            mSQLCodComp = mSQLCodComp & " From AeleComp "

            'VALIDA
            ValidateConnApower("APOWER")

            'RETORNO
            mAppDataAdapter = New OleDbDataAdapter(mSQLCodComp & mWhereCodComp, ConnApower)
            ' OleDb binds ? marks by position, so the values are added in list order to line up
            ' with the loop above.
            For Each mCodCompValue As String In mCodCompList
                mAppDataAdapter.SelectCommand.Parameters.AddWithValue("?", mCodCompValue)
            Next
            mAppDataAdapter.Fill(mAppDataTable)
            Return mAppDataTable

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a consulta de composição de elementos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECOMPDAL003", False, "", "suporte@fornecedor.example", False)

        Finally

        End Try


    End Function
#End Region

End Class
