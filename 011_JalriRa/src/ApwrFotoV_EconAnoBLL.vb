Imports LantaLia
Imports System.Windows.Forms

''' <summary>
''' Yearly savings per system. Backing fields and the DAL instance belong to each instance, so every
''' instance uses its own values and its own DAL object.
''' </summary>
Public Class ApwrFotoV_EconAnoBLL
    Dim LibError As New Galravan.Library.Log.LibraryError
    Shared mVar_NameApplication As String
    Shared mVar_NameOwner As String
    Shared FormatoData As String
    Shared mVar_NameClass As String = "APWRFOTOV_ECONANODAL"
    ''' <summary>
    ''' One DAL object per instance.
    ''' </summary>
    Dim ApwrFotoV_EconAnoDAL As ApwrFotoV_EconAnoDAL
    Public _TableName As String = "APWRFOTOV_ECONANO"

    Public _ID_SIST As String = "ID_SIST"
    Public _DES_ANO As String = "DES_ANO"
    Public _NUM_POUP As String = "NUM_POUP"
    Public _NUM_VALOR As String = "NUM_VALOR"
    Public _NUM_VALORINV As String = "NUM_VALORINV"

    Dim mVar_ID_SIST As Integer
    Dim mVar_DES_ANO As String
    Dim mVar_NUM_POUP As Double
    Dim mVar_NUM_VALOR As Double
    Dim mVar_NUM_VALORINV As Double

    ''' <summary>
    ''' Each New creates the DAL for this instance only.
    ''' </summary>
    Public Sub New()
        ApwrFotoV_EconAnoDAL = New ApwrFotoV_EconAnoDAL
    End Sub

    Property NUM_VALORINV() As Double
        Get
            Return mVar_NUM_VALORINV
        End Get
        Set(ByVal value As Double)
            mVar_NUM_VALORINV = value
        End Set
    End Property

    Property ID_SIST() As Integer
        Get
            Return mVar_ID_SIST
        End Get
        Set(ByVal value As Integer)
            mVar_ID_SIST = value
        End Set
    End Property
    Property DES_ANO() As String
        Get
            Return mVar_DES_ANO
        End Get
        Set(ByVal value As String)
            mVar_DES_ANO = value
        End Set
    End Property
    Property NUM_POUP() As Double
        Get
            Return mVar_NUM_POUP
        End Get
        Set(ByVal value As Double)
            mVar_NUM_POUP = value
        End Set
    End Property
    Property NUM_VALOR() As Double
        Get
            Return mVar_NUM_VALOR
        End Get
        Set(ByVal value As Double)
            mVar_NUM_VALOR = value
        End Set
    End Property

    ''' <summary>
    ''' Filters by ID_SIST; DES_ANO is not sent. Returns Nothing after logging a failure.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_ECONANO()
        Dim _DT As New DataTable
        Try
            ' Guards the case where the DAL object was never assigned.
            If ApwrFotoV_EconAnoDAL Is Nothing Then ApwrFotoV_EconAnoDAL = New ApwrFotoV_EconAnoDAL
            With ApwrFotoV_EconAnoDAL
                .ID_SIST = mVar_ID_SIST
                _DT = .S_sp_APWRFOTOV_ECONANO
            End With
            Return _DT
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de economia e poupança no intervalo" + " - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_ECONANODAL001", False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' The key is ID_SIST plus DES_ANO. All values of this instance are copied, so stale ones from an
    ''' earlier call on it are written too. Returns 0 on failure.
    ''' </summary>
    Public Function IU_sp_APWRFOTOV_ECONANO()
        Dim _Row = Nothing
        Try
            If ApwrFotoV_EconAnoDAL Is Nothing Then ApwrFotoV_EconAnoDAL = New ApwrFotoV_EconAnoDAL
            With ApwrFotoV_EconAnoDAL
                'Campos da Chave
                .ID_SIST = mVar_ID_SIST
                .DES_ANO = mVar_DES_ANO
                'Campos Obrigatórios
                .NUM_POUP = mVar_NUM_POUP
                .NUM_VALOR = mVar_NUM_VALOR
                .NUM_VALORINV = mVar_NUM_VALORINV
                _Row = .IU_sp_APWRFOTOV_ECONANO
            End With
            Return _Row
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao inserir e atualizar as informações relacionadas à dados de economia e poupança no intervalo" + " - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_ECONANODAL003", False, "", "suporte@empresa.example", False)
            Return 0
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Sends only ID_SIST, not DES_ANO, although DES_ANO is part of the insert key. Returns False
    ''' on failure, not 0.
    ''' </summary>
    Public Function D_sp_APWRFOTOV_ECONANO()
        Dim _Row = Nothing
        Try
            If ApwrFotoV_EconAnoDAL Is Nothing Then ApwrFotoV_EconAnoDAL = New ApwrFotoV_EconAnoDAL
            With ApwrFotoV_EconAnoDAL
                'Campos da Chave
                .ID_SIST = mVar_ID_SIST
                _Row = .D_sp_APWRFOTOV_ECONANO
            End With
            Return _Row
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao excluir as informações relacionadas à dados de economia e poupança no intervalo" + " - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_ECONANODAL005", False, "", "suporte@empresa.example", False)
            Return False
        Finally
        End Try
    End Function

End Class
