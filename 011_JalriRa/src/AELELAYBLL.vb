' Reads layer records through AeleLayDAL: one call returns all layers, the other returns the layer
' matching CODLAY. All backing fields and the DAL itself are Shared. Each new instance replaces
' that one DAL, and a value set on any instance applies to every instance. LAYNOME, LAYLTYPE and
' LAYCOR are only stored, and neither query sends them. Failures are logged and return Nothing.
Imports LantaLia
Imports Galravan.Library.Log
Imports Galravan.Library.Component

Public Class AeleLayBLL
    '===============================
    ' Variáveis
    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared mVar_NameClass As String = "AELELAYBLL"
    '==============================
    'Propriedades dos campos da tabela - Usados apenas para consulta
    Private Shared mVa_CODLAY As String
    Private Shared mVar_LAYNOME As String
    Private Shared mVar_LAYLTYPE As String
    Private Shared mVar_LAYCOR As String

    ''' <summary>
    ''' Backed by the Shared mVa_CODLAY, the only value a query here sends to the DAL.
    ''' </summary>
    Public Property CODLAY() As String
        Get
            Return mVa_CODLAY
        End Get
        Set(ByVal value As String)
            mVa_CODLAY = value
        End Set
    End Property

    Public Property LAYNOME() As String
        Get
            Return mVar_LAYNOME
        End Get
        Set(ByVal value As String)
            mVar_LAYNOME = value
        End Set
    End Property

    Public Property LAYLTYPE() As String
        Get
            Return mVar_LAYLTYPE
        End Get
        Set(ByVal value As String)
            mVar_LAYLTYPE = value
        End Set
    End Property

    Public Property LAYCOR() As String
        Get
            Return mVar_LAYCOR
        End Get
        Set(ByVal value As String)
            mVar_LAYCOR = value
        End Set
    End Property


    'Propriedades dos campos de include names da tabela
    Public _CODLAY As String = "CODLAY"
    ''' <summary>
    ''' Column names as text for binding. These are ordinary instance fields, not constants.
    ''' </summary>
    Public _LAYNOME As String = "LAYNOME"
    Public _LAYLTYPE As String = "LAYLTYPE"
    Public _LAYCOR As String = "LAYCOR"

    ''' <summary>
    ''' One DAL serves all instances, and each constructor replaces it, so every instance uses the
    ''' DAL made most recently.
    ''' </summary>
    Private Shared AeleLayDAL As LantaLia.AeleLayDAL

    Public Sub New()
        LibraryError = New Galravan.Library.Log.LibraryError
        AeleLayDAL = New LantaLia.AeleLayDAL
    End Sub

    ''' <summary>
    ''' Retorna todos os layers
    ''' </summary>
    Public Function S_sp_AeleLay()
        Dim Result As New DataTable
        ' The guard runs before the Try, so an exception while creating the DAL here reaches the
        ' caller instead of being logged and turned into Nothing.
        If AeleLayDAL Is Nothing Then
            AeleLayDAL = New LantaLia.AeleLayDAL
        End If

        Try
            Result = AeleLayDAL.S_sp_AeleLay
            Return Result  ' sucesso
        Catch Ex As Exception
            LibraryError.CreateErrorGalravan(Ex, "Erro ao consultar as informações relacionadas aos layers - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECLASDAL001", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Busca pelo layer selecionado
    ''' </summary>
    Public Function S_sp_AeleBase_CodLay()
        Dim Result As New DataTable
        If AeleLayDAL Is Nothing Then
            AeleLayDAL = New LantaLia.AeleLayDAL
        End If

        Try
            ' Sends the Shared CODLAY, which is whatever any instance set last.
            AeleLayDAL.CODLAY = mVa_CODLAY
            Result = AeleLayDAL.S_sp_AeleBase_CodLay
            Return Result  ' sucesso
        Catch ex As Exception
            ' The exception message is added to the logged text, while S_sp_AeleLay logs only a
            ' fixed message.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a consulta de layers selecionado - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECLASDAL003", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally

        End Try
    End Function

End Class
