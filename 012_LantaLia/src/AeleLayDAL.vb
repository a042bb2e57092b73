' Reads rows from the AeleLay table over ConnApower. It returns either all rows sorted by LAYNOME
' or those matching the CODLAY property. CODLAY lives in a Shared field, so it must be set before
' S_sp_AeleBase_CodLay runs, and every instance shares it. Both queries log failures through
' LibraryError and return Nothing instead of throwing.
Imports System.Data.OleDb
Imports Galravan.Library.Log
Imports Galravan.Library.Db

Public Class AeleLayDAL

#Region "Variaveis Class / Defaut"
    '***************************************************************************************************************************
    'ATENÇÃO : ALTERA PARA FICAR COM O NOME DE QUEM ESTA USANDO A CLASS !
    Private Shared LibraryError As LibraryError
    Private Shared mVar_NameApplication As String '*INSTANCIO AS VARIAVEIS INTERNAS
    Private Shared mVar_NameOwner As String
    'Nomeação para identificação de erro
    Private Shared mVar_NameClass As String = "AELELAYDAL"
    '***************************************************************************************************************************

    Public _CODLAY As String = "CODLAY"
    Public _LAYNOME As String = "LAYNOME"
    Public _LAYLTYPE As String = "LAYLTYPE"
    Public _LAYCOR As String = "LAYCOR"

#End Region

#Region "Propertys"
    ''' <summary>
    ''' mVa_CODLAY backs CODLAY and is a String, so the code is compared as text through a bound
    ''' parameter.
    ''' </summary>
    Private Shared mVa_CODLAY As String
    Private Shared mVar_LAYNOME As String
    Private Shared mVar_LAYLTYPE As String
    Private Shared mVar_LAYCOR As String

    ''' <summary>
    ''' Filter value for S_sp_AeleBase_CodLay, kept in the Shared mVa_CODLAY.
    ''' </summary>
    Public Property CODLAY As String
        Get
            Return mVa_CODLAY
        End Get
        Set(value As String)
            mVa_CODLAY = value
        End Set
    End Property

    Public Property LAYNOME As String
        Get
            Return mVar_LAYNOME
        End Get
        Set(value As String)
            mVar_LAYNOME = value
        End Set
    End Property

    Public Property LAYLTYPE As String
        Get
            Return mVar_LAYLTYPE
        End Get
        Set(value As String)
            mVar_LAYLTYPE = value
        End Set
    End Property

    Public Property LAYCOR As String
        Get
            Return mVar_LAYCOR
        End Get
        Set(value As String)
            mVar_LAYCOR = value
        End Set
    End Property

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Creates the Shared LibraryError and validates ConnApower at construction; both queries
    ''' validate it again before each use.
    ''' </summary>
    Public Sub New()

        LibraryError = New LibraryError
        ValidateConnApower("APOWER")

    End Sub
#End Region

#Region "Consultas DB GERAL >> SELECT"

    ''' <summary>
    ''' Returns every AeleLay row sorted by LAYNOME, or Nothing after logging a failure.
    ''' </summary>
    Public Function S_sp_AeleLay()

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
            sSql = "Select CODLAY, LAYNOME, LAYLTYPE, LAYCOR "
            sSql &= " From AeleLay "

            '------------------------------------------------------------------------
            'DEFAULT
            ValidateConnApower("APOWER")

            sAux &= " Order By " & _LAYNOME & " ASC"


            daGeral = New OleDbDataAdapter(sSql & sAux, ConnApower)
            daGeral.Fill(dtGeral)
            Return dtGeral

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos layers - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECLASDAL001", False, "", "suportetecnico@suporte.example", False)
            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns the AeleLay rows whose CODLAY equals the current CODLAY property, or Nothing after
    ''' logging a failure.
    ''' </summary>
    Public Function S_sp_AeleBase_CodLay()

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
            sSql = "Select CODLAY, LAYNOME, LAYLTYPE, LAYCOR "
            sSql &= " From AeleLay "

            '------------------------------------------------------------------------
            'DEFAULT
            ValidateConnApower("APOWER")

            sAux &= " Where " & _CODLAY & " = ?"

            daGeral = New OleDbDataAdapter(sSql & sAux, ConnApower)
            ' A Nothing CODLAY is sent as an empty string, so an unset property searches for an
            ' empty code.
            daGeral.SelectCommand.Parameters.AddWithValue("@" & _CODLAY, If(mVa_CODLAY, ""))
            daGeral.Fill(dtGeral)
            Return dtGeral

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a consulta de layers selecionado - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECLASDAL003", False, "", "suportetecnico@suporte.example", False)
            Return Nothing

        Finally

        End Try

    End Function

#End Region

End Class
