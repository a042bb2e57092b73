' Business-layer wrapper for the APWRFOTOV_ECONMES table. Callers set ID_SIST and the value
' properties, then call the select, insert/update or delete method. Each method copies the values
' it needs onto the ApwrFotoV_EconMesDAL object and returns that call's result. Every backing
' field and the DAL reference are Shared, so values set through one instance are seen by all
' instances and stay until they are overwritten. Exceptions are caught and logged through
' LibraryError. Each method then returns a different failure value (Nothing, 0 or False), so
' callers must check the result rather than wait for an exception.
Imports System.Windows.Forms
Imports LantaLia.ApwrFotoV_EconMesDAL
Imports System.Enum
Imports Galravan.Library.Log
Imports Galravan.Library.Component


Public Class ApwrFotoV_EconMesBLL


#Region "ApwrFotoV_EconMesBLL Tabela - APWRFOTOV_ECONMES"

#Region "Constructor"
    ''' <summary>
    ''' Per-instance logger; the fields below are Shared and therefore common to every instance.
    ''' </summary>
    Private LibError As New LibraryError
    ''' <summary>
    ''' Passed unchanged to every CreateErrorGalravan call as the application and owner names.
    ''' </summary>
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared FormatoData As String
    ''' <summary>
    ''' Shared, so the constructor replaces this single DAL object each time any
    ''' ApwrFotoV_EconMesBLL is created.
    ''' </summary>
    Private Shared ApwrFotoV_EconMesDAL As LantaLia.ApwrFotoV_EconMesDAL

    Sub New()

        ApwrFotoV_EconMesDAL = New LantaLia.ApwrFotoV_EconMesDAL

    End Sub

#End Region

#Region "Mapping Fields TABLE"
    'Mapping Name TABLE DATABASE
    Public _TableName As String = "APWRFOTOV_ECONMES"

    'MAPPING NAME FIELD
    Public Property NUM_CONSUMO As Double
        Get
            Return mVar_NUM_CONSUMO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_CONSUMO = value
        End Set
    End Property


    ''' <summary>
    ''' Column-name strings for callers, for example to read columns from the DataTable that
    ''' S_sp_APWRFOTOV_ECONMES returns; nothing inside this class uses them.
    ''' </summary>
    Public _ID_SIST As String = "ID_SIST"
    Public _DES_MES As String = "DES_MES"
    Public _NUM_CONSUMO As String = "NUM_CONSUMO"
    Public _NUM_GERACAO As String = "NUM_GERACAO"
    Public _NUM_MEDIOCONS As String = "NUM_MEDIOCONS"

    'VARIABLES-MAPPING FIELDS
    Private Shared mVar_NameClass As String = "APWRFOTOV_ECONMESDAL"

    ''' <summary>
    ''' This key is sent by all three operations. It is Shared, so a value set for one call stays in
    ''' place for later calls from any instance.
    ''' </summary>
    Private Shared mVar_ID_SIST As Integer
    Public Property ID_SIST() As Integer
        Get
            Return mVar_ID_SIST
        End Get
        Set(ByVal value As Integer)
            mVar_ID_SIST = value
        End Set
    End Property


    Private Shared mVar_DES_MES As String
    Public Property DES_MES() As String
        Get
            Return mVar_DES_MES
        End Get
        Set(ByVal value As String)
            mVar_DES_MES = value
        End Set
    End Property


    Private Shared mVar_NUM_CONSUMO As Double


    Private Shared mVar_NUM_GERACAO As Double
    Public Property NUM_GERACAO() As Double
        Get
            Return mVar_NUM_GERACAO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_GERACAO = value
        End Set
    End Property


    Private Shared mVar_NUM_MEDIOCONS As Double
    Public Property NUM_MEDIOCONS() As Double
        Get
            Return mVar_NUM_MEDIOCONS
        End Get
        Set(ByVal value As Double)
            mVar_NUM_MEDIOCONS = value
        End Set
    End Property


#End Region


    ''' <summary>
    ''' Queries by ID_SIST only; the other properties are not sent. With no As clause the return
    ''' type is Object: the DAL's DataTable on success, or Nothing after logging.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_ECONMES()
        Dim dt_Econ_Mes As New DataTable

        Try

            ' Recreates the DAL if the shared reference is Nothing, so the With block always has
            ' an object to work on.
            If ApwrFotoV_EconMesDAL Is Nothing Then
                ApwrFotoV_EconMesDAL = New LantaLia.ApwrFotoV_EconMesDAL
            End If

            With ApwrFotoV_EconMesDAL

                .ID_SIST = mVar_ID_SIST
                dt_Econ_Mes = .S_sp_APWRFOTOV_ECONMES()

            End With

            Return (dt_Econ_Mes)

        Catch ex As Exception
            ' The code APWRFOTOV_ECONMESDAL001 identifies this failure in the log, and ex.Message
            ' is appended to the message text.
            LibError.CreateErrorGalravan(ex, _
                "Erro ao consultar as informações relacionadas à dados de economia no intervalo - " _
                & ex.Message, False, mVar_NameApplication, mVar_NameOwner, _
                mVar_NameClass, _
                "APWRFOTOV_ECONMESDAL001", _
                False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Sends all five properties and returns the DAL's IU result unchanged. On an exception it logs
    ''' and returns 0, so a failure cannot be told apart from a DAL result of 0.
    ''' </summary>
    Public Function IU_sp_APWRFOTOV_ECONMES()
        'Nome da Function tem que ser igual ao DAL  , porém iniciando o nome por:IU_sp_"TABELA"
        Dim rt As Object
        rt = Nothing

        Try

            '1 - Instanciar a classe que acessa a DAL
            If ApwrFotoV_EconMesDAL Is Nothing Then
                ApwrFotoV_EconMesDAL = New LantaLia.ApwrFotoV_EconMesDAL
            End If

            'Carregar as variáveis
            With ApwrFotoV_EconMesDAL

                .ID_SIST = mVar_ID_SIST
                .DES_MES = mVar_DES_MES
                .NUM_CONSUMO = mVar_NUM_CONSUMO
                .NUM_GERACAO = mVar_NUM_GERACAO
                .NUM_MEDIOCONS = mVar_NUM_MEDIOCONS

                rt = .IU_sp_APWRFOTOV_ECONMES()

            End With


            Return rt
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, _
                "Erro ao inserir e atualizar as informações relacionadas à dados de economia no intervalo - " _
                & ex.Message, False, mVar_NameApplication, mVar_NameOwner, _
                mVar_NameClass, _
                "APWRFOTOV_ECONMESDAL003", _
                False, "", "suporte@empresa.example", False)
            Return 0
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Deletes by ID_SIST only. Returns the DAL result, or False after logging; callers need
    ''' per-method checks because S_sp returns Nothing and IU_sp returns 0 on failure.
    ''' </summary>
    Public Function D_sp_APWRFOTOV_ECONMES()
        Dim rt As Object
        rt = Nothing

        Try

            '1 - Instanciar a classe que acessa a DAL
            If ApwrFotoV_EconMesDAL Is Nothing Then
                ApwrFotoV_EconMesDAL = New LantaLia.ApwrFotoV_EconMesDAL
            End If

            'Carregar as variáveis
            With ApwrFotoV_EconMesDAL

                .ID_SIST = mVar_ID_SIST
                rt = .D_sp_APWRFOTOV_ECONMES()

            End With

            Return rt
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, _
                "Erro ao excluir as informações relacionadas à dados de economia  no intervalo - " _
                & ex.Message, False, mVar_NameApplication, mVar_NameOwner, _
                mVar_NameClass, _
                "APWRFOTOV_ECONMESDAL005", _
                False, "", "suporte@empresa.example", False)
            Return False
        Finally
        End Try

    End Function

#End Region


End Class
