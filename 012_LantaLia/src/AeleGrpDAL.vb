' Reads group rows from the AeleGrp table over the module-level ConnApower connection. Callers set
' CODGRP or DESGRP first and then call the matching query, because each filtered query reads a
' backing field instead of taking an argument. The backing fields are Shared, so a value set
' through one instance is the value every other instance's queries see. Each query validates the
' connection, fills a DataTable through an OleDbDataAdapter, and on any exception logs through
' LibraryError and returns Nothing or 0 instead of throwing.
Imports System.Data.OleDb
Imports Galravan.Library.Log
Imports Galravan.Library.Db

Public Class AeleGrpDAL

#Region "Variaveis Class / Defaut"
    '***************************************************************************************************************************
    'ATENÇÃO : ALTERA PARA FICAR COM O NOME DE QUEM ESTA USANDO A CLASS !
    Private Shared LibraryError As LibraryError
    Private Shared mVar_NameApplication As String '*INSTANCIO AS VARIAVEIS INTERNAS
    Private Shared mVar_NameOwner As String
    'Nomeação para identificação de erro
    Private Shared mVar_NameClass As String = "AELEBASEDAL"
    '***************************************************************************************************************************

    Public _DESGRP As String = "DESGRP"
    Public _IDATIVO As String = "IDATIVO"
    Public _DESMENU As String = "DESMENU"
    Public _IDTMNU As String = "IDTMNU"
    Public _FIELD2 As String = "FIELD2"
    Public _FIELD1 As String = "FIELD1"
    ''' <summary>
    ''' _CODGRP and _DESGRP build the Where and Order By clauses, and _CODGRP also names the column
    ''' read back by S_sp_AeleBase_DesGrp. The Select lists are literal text, so renaming a column
    ''' means changing both places.
    ''' </summary>
    Public _CODGRP As String = "CODGRP"

#End Region

#Region "Propertys"
    ''' <summary>
    ''' Shared backing fields keep one copy for the whole application, not one per object, so two
    ''' AeleGrpDAL instances overwrite each other's filter values.
    ''' </summary>
    Private Shared mVar_CODGRP As Integer
    Private Shared mVar_DESGRP As String
    Private Shared mVar_IDATIVO As String
    Private Shared mVar_DESMENU As String
    Private Shared mVar_IDTMNU As String
    Private Shared mVar_FIELD1 As String
    Private Shared mVar_FIELD2 As String


    ''' <summary>
    ''' Filter value for S_sp_AeleBase_CodGrp; if nothing was set, the query filters on the Integer
    ''' default 0.
    ''' </summary>
    Public Property CODGRP As Integer
        Get
            Return mVar_CODGRP
        End Get
        Set(value As Integer)
            mVar_CODGRP = value
        End Set
    End Property
    
    ''' <summary>
    ''' Filter value for S_sp_AeleBase_DesGrp; a Nothing value is sent to the database as an empty
    ''' string.
    ''' </summary>
    Public Property DESGRP As String
        Get
            Return mVar_DESGRP
        End Get
        Set(value As String)
            mVar_DESGRP = value
        End Set
    End Property

    Public Property IDATIVO As String
        Get
            Return mVar_IDATIVO
        End Get
        Set(value As String)
            mVar_IDATIVO = value
        End Set
    End Property

    Public Property DESMENU As String
        Get
            Return mVar_DESMENU
        End Get
        Set(value As String)
            mVar_DESMENU = value
        End Set
    End Property

    Public Property IDTMNU As String
        Get
            Return mVar_IDTMNU
        End Get
        Set(value As String)
            mVar_IDTMNU = value
        End Set
    End Property


#End Region

#Region "Constructor"
    ''' <summary>
    ''' Creates the Shared LibraryError used by every Catch block and calls ValidateConn, which
    ''' opens ConnGalravan when it is missing or not Open. The queries use ConnApower, which each of
    ''' them validates separately on every call.
    ''' </summary>
    Public Sub New()

        LibraryError = New LibraryError
        ValidateConn()

    End Sub
#End Region

#Region "Consultas DB GERAL >> SELECT"

    ''' <summary>
    ''' Returns a DataTable of every AeleGrp row sorted by description. It returns Nothing, after
    ''' logging, when the fill fails. No return type is declared, so callers receive Object.
    ''' </summary>
    Public Function S_sp_AeleGrp()

        '*************************************************************************************************************
        'VARIAVEIS
        '******************************************
        'VARIAVEIS DATA
        Dim daGeral As OleDbDataAdapter
        Dim dtGeral As New DataTable
        '******************************************
        'PADRAO
        Dim sSql As String, sAux As String = ""


        Try

            '------------------------------------------------------------------------
            'COMANDO SQL ESPECIFICO
            sSql = "Select CODGRP, DESGRP, IDATIVO, DESMENU, IDTMNU, FIELD1, FIELD2 "
            sSql &= " From AeleGrp "

            '------------------------------------------------------------------------
            'DEFAULT
            ValidateConnApower("APOWER")

            sAux &= " Order By " & _DESGRP & " ASC"


            daGeral = New OleDbDataAdapter(sSql & sAux, ConnApower)
            daGeral.Fill(dtGeral)
            Return dtGeral

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos grupos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEGRP001", False, "", "suportetecnico@suporte.example", False)
            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns the AeleGrp rows whose CODGRP equals the Shared CODGRP value, sorted by description,
    ''' or Nothing after logging a failure.
    ''' </summary>
    Public Function S_sp_AeleBase_CodGrp()

        '*************************************************************************************************************
        'VARIAVEIS
        '******************************************
        'VARIAVEIS DATA
        Dim daGeral As OleDbDataAdapter
        Dim dtGeral As New DataTable
        '******************************************
        'PADRAO
        Dim sSql As String, sAux As String = ""


        Try

            '------------------------------------------------------------------------
            'COMANDO SQL ESPECIFICO
            sSql = "Select CODGRP, DESGRP, IDATIVO, DESMENU, IDTMNU, FIELD1, FIELD2 "
            sSql &= " From AeleGrp "

            '------------------------------------------------------------------------
            'DEFAULT
            ValidateConnApower("APOWER")

            ' The Integer is written straight into the SQL text: CODGRP = 7 gives " Where CODGRP =
            ' 7 Order By DESGRP ASC".
            sAux &= " Where " & _CODGRP & " = " & mVar_CODGRP
            sAux &= " Order By " & _DESGRP & " ASC"

            daGeral = New OleDbDataAdapter(sSql & sAux, ConnApower)
            daGeral.Fill(dtGeral)
            Return dtGeral

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a consulta de grupo selecionado - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEGRP003", False, "", "suportetecnico@suporte.example", False)
            Return Nothing

        Finally
            '------------------------------------------------------------------------
            'DEFAULT

        End Try

    End Function

    ''' <summary>
    ''' Looks up a group code by exact description and returns a single value, not a table. It gives
    ''' the CODGRP of the first matching row, or 0 both when no row matches and when the query
    ''' fails.
    ''' </summary>
    Public Function S_sp_AeleBase_DesGrp()

        '*************************************************************************************************************
        'VARIAVEIS
        '******************************************
        'VARIAVEIS DATA
        Dim daGeral As OleDbDataAdapter
        Dim dtGeral As New DataTable
        '******************************************
        'PADRAO
        Dim sSql As String, sAux As String = ""


        Try

            '------------------------------------------------------------------------
            'COMANDO SQL ESPECIFICO
            sSql = "Select CODGRP, DESGRP, IDATIVO, DESMENU, IDTMNU, FIELD1, FIELD2 "
            sSql &= " From AeleGrp "

            '------------------------------------------------------------------------
            'DEFAULT
            ValidateConnApower("APOWER")

            sAux &= " Where " & _DESGRP & " = ?"

            daGeral = New OleDbDataAdapter(sSql & sAux, ConnApower)
            ' OLE DB binds ? placeholders by position, not by name, so "@DESGRP" is only a label;
            ' this one parameter fills the one ? in the Where clause.
            daGeral.SelectCommand.Parameters.AddWithValue("@" & _DESGRP, If(mVar_DESGRP, ""))
            daGeral.Fill(dtGeral)

            ' There is no Order By, so when several rows share a description the database decides
            ' which one comes first.
            If dtGeral.Rows.Count > 0 Then
                Return dtGeral.Rows(0).Item(_CODGRP)
            Else
                Return 0
            End If

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a consulta de grupo selecionado - Descrição - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEGRP003", False, "", "suportetecnico@suporte.example", False)
            Return 0

        Finally
            '------------------------------------------------------------------------
            'DEFAULT

        End Try

    End Function

#End Region

End Class
