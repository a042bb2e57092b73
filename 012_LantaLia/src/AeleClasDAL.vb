' Reads class records from the AeleClas table and from the AelePConCon and AelePConCEE tables
' through OleDb, returning each result as a DataTable typed as Object. Filter values live in
' Shared fields behind instance properties, so every instance sees the same CODCLAS, CODGRP and
' CODGRPAdd. Callers set the relevant property first, then call the matching query. Each query
' calls ValidateConnApower("APOWER") before using ConnApower. On any failure the error is reported
' through LibraryError and Nothing is returned instead of a table.
Imports Galravan.Library.Log
Imports LantaLia.ModFrameWorkDAL
Imports System.Data.OleDb
Public Class AeleClasDAL

    ''' <summary>
    ''' Shared, so each new instance's constructor replaces this logger for all instances.
    ''' </summary>
    Private Shared LibraryError As LibraryError
    Private Shared mVar_NameClass As String = "AELEBASEDAL"
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String

    ''' <summary>
    ''' Every mVar_ field is Shared: a value set through one instance is seen by all of them and
    ''' stays set between calls.
    ''' </summary>
    Private Shared mVar_CODCLAS As String
    ''' <summary>
    ''' The Public underscore fields hold column names that are spliced into the SQL text, so
    ''' changing one changes the WHERE or ORDER BY clause of every query that uses it.
    ''' </summary>
    Public _CODCLAS As String = "CODCLAS"

    Private Shared mVar_CLASDES As String
    Public _CLASDES As String = "CLASDES"

    Private Shared mVar_CLASPCON As String
    Public _CLASPCON As String = "CLASPCON"

    Private Shared mVar_CLASCOMP As String
    Public _CLASCOMP As String = "CLASCOMP"

    Private Shared mVar_CLASFAMILY As String
    Public _CLASFAMILY As String = "CLASFAMILY"

    Private Shared mVar_CODGRP As Int32
    Public _CODGRP As String = "CODGRP"

    ''' <summary>
    ''' Optional second group for S_sp_AeleBase_CodGrp, where 0 means no second group. Because it is
    ''' Shared, it must be set back to 0 to stop it widening later group queries.
    ''' </summary>
    Private Shared mVar_CODGRPAdd As Int32

    Public Property CODGRPAdd() As Int32
        Get
            Return mVar_CODGRPAdd
        End Get
        Set(vValue As Int32)
            mVar_CODGRPAdd = vValue
        End Set
    End Property

    Public Property CLASFAMILY() As String
        Get
            Return mVar_CLASFAMILY
        End Get
        Set(vValue As String)
            mVar_CLASFAMILY = vValue
        End Set
    End Property

    Public Property CODGRP() As Int32
        Get
            Return mVar_CODGRP
        End Get
        Set(vValue As Int32)
            mVar_CODGRP = vValue
        End Set
    End Property

    Public Property CODCLAS() As String
        Get
            Return mVar_CODCLAS
        End Get
        Set(vValue As String)
            mVar_CODCLAS = vValue
        End Set
    End Property

    Public Property CLASDES() As String
        Get
            Return mVar_CLASDES
        End Get
        Set(vValue As String)
            mVar_CLASDES = vValue
        End Set
    End Property

    Public Property CLASPCON() As String
        Get
            Return mVar_CLASPCON
        End Get
        Set(vValue As String)
            mVar_CLASPCON = vValue
        End Set
    End Property

    Public Property CLASCOMP() As String
        Get
            Return mVar_CLASCOMP
        End Get
        Set(vValue As String)
            mVar_CLASCOMP = vValue
        End Set
    End Property

    ''' <summary>
    ''' Creates the shared error logger and validates the APOWER connection once at construction;
    ''' each query validates it again before running.
    ''' </summary>
    Public Sub New()
        LibraryError = New LibraryError()
        ValidateConnApower("APOWER")
    End Sub

    ''' <summary>
    ''' Returns every AeleClas row sorted by description ascending, or Nothing if the query fails.
    ''' </summary>
    Public Function S_sp_AeleClas() As Object
        'Criand objeto de DataTable
        Dim TblTemp As DataTable = New DataTable()
        Dim ComandoSQL As String
        Dim Filtro As String = ""
        Dim DaTmp As OleDbDataAdapter

        ComandoSQL = "Select CODCLAS, CLASDES, CLASPCON, CLASCOMP, CLASFAMILY, CODGRP "
        ComandoSQL += " From AeleClas "

        Try
            ValidateConnApower("APOWER")
            Filtro += " Order By " &
                        _CLASDES & " ASC"
            DaTmp = New OleDbDataAdapter(ComandoSQL & Filtro, ConnApower)
            DaTmp.Fill(TblTemp)
            ' The return type is Object, so callers cast it back to DataTable after checking for
            ' Nothing.
            Return TblTemp

        Catch ex As Exception
            ' The exception is logged, not rethrown, so a failed query shows up to callers only as
            ' a Nothing result.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos classes - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECLASDAL001", False, "", "helpdesk@vendor.example", False)
            Return Nothing

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Precondition: set CODCLAS before calling. Returns the AeleClas rows with that code, sorted
    ''' by description.
    ''' </summary>
    Public Function S_sp_AeleBase_CodClas() As Object
        'Criand objeto de DataTable
        Dim TblTemp As DataTable = New DataTable()
        Dim ComandoSQL As String
        Dim Filtro As String = ""
        Dim DaTmp As OleDbDataAdapter

        ComandoSQL = "Select CODCLAS, CLASDES, CLASPCON, CLASCOMP, CLASFAMILY, CODGRP "
        ComandoSQL += " From AeleClas "

        Try
            ValidateConnApower("APOWER")
            Filtro += " Where " &
                        _CODCLAS & " = ?"
            Filtro += " Order By " &
                        _CLASDES & " ASC"
            DaTmp = New OleDbDataAdapter(ComandoSQL & Filtro, ConnApower)
            ' OleDb binds parameters to the ? placeholder by position, so this name is not used
            ' for matching. A Nothing CODCLAS is sent as an empty string and matches only rows
            ' whose code is empty.
            DaTmp.SelectCommand.Parameters.AddWithValue("@" & _CODCLAS, If(mVar_CODCLAS, ""))
            DaTmp.Fill(TblTemp)
            Return TblTemp

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a consulta de classe selecionado - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECLASDAL003", False, "", "helpdesk@vendor.example", False)
            Return Nothing

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Precondition: set CODGRP, and CODGRPAdd if a second group is wanted, before calling.
    ''' </summary>
    Public Function S_sp_AeleBase_CodGrp() As Object
        'Criand objeto de DataTable
        Dim TblTemp As DataTable = New DataTable()
        Dim ComandoSQL As String
        Dim Filtro As String = ""
        Dim DaTmp As OleDbDataAdapter

        ComandoSQL = "Select CODCLAS, CLASDES, CLASPCON, CLASCOMP, CLASFAMILY, CODGRP "
        ComandoSQL += " From AeleClas "

        Try
            ValidateConnApower("APOWER")
            ' The integer is concatenated directly into the SQL text. For example, CODGRP = 3 with
            ' CODGRPAdd = 5 produces " Where CODGRP = 3 OR CODGRP = 5 Order By CLASDES ASC". With
            ' CODGRPAdd = 0, only the first condition is kept. An unset CODGRP is 0, so the query
            ' then filters on group 0.
            Filtro += " Where " &
                        _CODGRP & " = " &
                        mVar_CODGRP
            If mVar_CODGRPAdd <> 0 Then
                Filtro += " OR " &
                        _CODGRP & " = " &
                        mVar_CODGRPAdd
            End If

            Filtro += " Order By " &
                        _CLASDES & " ASC"
            DaTmp = New OleDbDataAdapter(ComandoSQL & Filtro, ConnApower)
            DaTmp.Fill(TblTemp)
            Return TblTemp

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a consulta de classe selecionado (seleção grupo) - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECLASDAL004", False, "", "helpdesk@vendor.example", False)
            Return Nothing

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Returns all AelePConCon rows with no filter and no ORDER BY. Filtro stays empty, so row
    ''' order is whatever the provider returns.
    ''' </summary>
    Public Function S_sp_AelePConCon() As Object
        'Criand objeto de DataTable
        Dim TblTemp As DataTable = New DataTable()
        Dim ComandoSQL As String
        Dim Filtro As String = ""
        Dim DaTmp As OleDbDataAdapter

        ComandoSQL = "Select ID, CODELE, CODCOMP, SECAO, NCOND, TIPO, DIAMETROEXT "
        ComandoSQL += " From AelePConCon "

        Try
            ValidateConnApower("APOWER")
            DaTmp = New OleDbDataAdapter(ComandoSQL & Filtro, ConnApower)
            DaTmp.Fill(TblTemp)
            Return TblTemp

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos classes (PCon) - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECLASDAL001", False, "", "helpdesk@vendor.example", False)
            Return Nothing

        Finally
        End Try

    End Function

    ''' <summary>
    ''' Follows the same pattern as S_sp_AelePConCon but reads the diameter and thickness columns of
    ''' AelePConCEE, also unfiltered and unordered.
    ''' </summary>
    Public Function S_sp_AelePConCEE() As Object
        'Criand objeto de DataTable
        Dim TblTemp As DataTable = New DataTable()
        Dim ComandoSQL As String
        Dim Filtro As String = ""
        Dim DaTmp As OleDbDataAdapter

        ComandoSQL = "Select ID, CODELE, CODCOMP, DIAMETRO, DIAMETROEXT, ESPESSURA "
        ComandoSQL += " From AelePConCEE "

        Try
            ValidateConnApower("APOWER")
            DaTmp = New OleDbDataAdapter(ComandoSQL & Filtro, ConnApower)
            DaTmp.Fill(TblTemp)
            Return TblTemp

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos classes (PCEE) - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECLASDAL004", False, "", "helpdesk@vendor.example", False)
            Return Nothing

        Finally
        End Try

    End Function

End Class
