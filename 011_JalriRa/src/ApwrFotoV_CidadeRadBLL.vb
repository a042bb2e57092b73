' Reads, writes and deletes monthly radiation and generation values per city through a DAL object
' that each instance owns. A caller fills the properties and then calls one method, which copies
' onto the DAL only the fields that operation needs and returns the DAL's result. There are two
' write paths under the same city-and-month key. IU_sp_APWRFOTOV_CIDADERAD writes the angle,
' efficiency, radiation and orientation values. U_sp_APWRFOTOV_CIDADERAD_RESULT writes only the
' generation total. Failures are logged with a message and a code and turned into Nothing, 0 or
' False.
Imports LantaLia
Imports System.Windows.Forms

''' <summary>
''' Monthly radiation rows. Each instance holds its own row values in its backing fields. The key is
''' ID_CIDADE plus DES_MES.
''' </summary>
Public Class ApwrFotoV_CidadeRadBLL
    Dim LibError As New Galravan.Library.Log.LibraryError
    Shared mVar_NameApplication As String
    Shared mVar_NameOwner As String
    Shared FormatoData As String
    Shared mVar_NameClass As String = "APWRFOTOV_CIDADERADBLL"

    Public _TableName As String = "APWRFOTOV_CIDADERAD"

    ''' <summary>
    ''' Created with each instance; every method recreates it if a caller sets this public field to
    ''' Nothing.
    ''' </summary>
    Public ApwrFotoV_CidadeRadDAL As APWRFOTOV_CIDADERADDAL = New APWRFOTOV_CIDADERADDAL

    Public _ID_CIDADE As String = "ID_CIDADE"
    Public _DES_MES As String = "DES_MES"
    Public _NUM_EFICIENCIA As String = "NUM_EFICIENCIA"
    Public _NUM_ANGULO As String = "NUM_ANGULO"
    Public _NUM_VALRAD As String = "NUM_VALRAD"
    Public _DES_ORIENT As String = "DES_ORIENT"
    Public _NUM_TOTALGERACAO As String = "NUM_TOTALGERACAO"

    ''' <summary>
    ''' These are instance fields, unlike the Shared fields of ApwrFotoV_CidadeBLL, so two instances
    ''' can hold different rows at the same time.
    ''' </summary>
    Dim mVar_ID_CIDADE As Integer
    Dim mVar_DES_MES As String
    Dim mVar_NUM_EFICIENCIA As Double
    Dim mVar_NUM_VALRAD As Double
    Dim mVar_NUM_ANGULO As Double
    Dim mVar_DES_ORIENT As String
    Dim mVar_NUM_TOTALGERACAO As Double

    ''' <summary>
    ''' The property is named NUM_TOTALGERADO, but it reads and writes mVar_NUM_TOTALGERACAO, which
    ''' U_sp_APWRFOTOV_CIDADERAD_RESULT sends to the DAL as NUM_TOTALGERACAO.
    ''' </summary>
    Property NUM_TOTALGERADO() As Double
        Get
            Return mVar_NUM_TOTALGERACAO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_TOTALGERACAO = value
        End Set
    End Property

    Property DES_ORIENT() As String
        Get
            Return mVar_DES_ORIENT
        End Get
        Set(ByVal value As String)
            mVar_DES_ORIENT = value
        End Set
    End Property
    Property ID_CIDADE() As Integer
        Get
            Return mVar_ID_CIDADE
        End Get
        Set(ByVal value As Integer)
            mVar_ID_CIDADE = value
        End Set
    End Property
    Property DES_MES() As String
        Get
            Return mVar_DES_MES
        End Get
        Set(ByVal value As String)
            mVar_DES_MES = value
        End Set
    End Property
    Property NUM_VALRAD() As Double
        Get
            Return mVar_NUM_VALRAD
        End Get
        Set(ByVal value As Double)
            mVar_NUM_VALRAD = value
        End Set
    End Property
    Property NUM_EFICIENCIA() As Double
        Get
            Return mVar_NUM_EFICIENCIA
        End Get
        Set(ByVal value As Double)
            mVar_NUM_EFICIENCIA = value
        End Set
    End Property
    Property NUM_ANGULO() As Double
        Get
            Return mVar_NUM_ANGULO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_ANGULO = value
        End Set
    End Property
    ''' <summary>
    ''' Sends only ID_CIDADE, so DES_MES plays no part in this query; returns the DAL's DataTable,
    ''' or Nothing after a logged failure.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_CIDADERAD()
        Dim _DT As New DataTable
        Try
            If ApwrFotoV_CidadeRadDAL Is Nothing Then ApwrFotoV_CidadeRadDAL = New APWRFOTOV_CIDADERADDAL
            With ApwrFotoV_CidadeRadDAL
                .ID_CIDADE = mVar_ID_CIDADE
                _DT = .S_sp_APWRFOTOV_CIDADERAD
            End With
            Return _DT
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de radiações de cidades" + " - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_CIDADERADDAL001", False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Filters by both key parts, so DES_MES must be set as well as ID_CIDADE.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_CIDADERAD_Des_Mes()
        Dim _DT As New DataTable
        Try
            If ApwrFotoV_CidadeRadDAL Is Nothing Then ApwrFotoV_CidadeRadDAL = New APWRFOTOV_CIDADERADDAL
            With ApwrFotoV_CidadeRadDAL
                .ID_CIDADE = mVar_ID_CIDADE
                .DES_MES = mVar_DES_MES
                _DT = .S_sp_APWRFOTOV_CIDADERAD_Des_Mes
            End With
            Return _DT
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de cidades" + " - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_CIDADERADDAL002", False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Sends the key and the total only, so the angle, efficiency, radiation and orientation values
    ''' on this instance are ignored here. Returns the DAL's result directly from inside the With
    ''' block, or 0 if the call throws.
    ''' </summary>
    Public Function U_sp_APWRFOTOV_CIDADERAD_RESULT()
        Try
            If ApwrFotoV_CidadeRadDAL Is Nothing Then ApwrFotoV_CidadeRadDAL = New APWRFOTOV_CIDADERADDAL
            With ApwrFotoV_CidadeRadDAL
                .ID_CIDADE = mVar_ID_CIDADE
                .DES_MES = mVar_DES_MES
                .NUM_TOTALGERACAO = mVar_NUM_TOTALGERACAO
                Return .U_sp_APWRFOTOV_CIDADERAD_RESULT
            End With
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao inserir e atualizar as informações relacionadas à dados de cidades (Resultados)" + " - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_CIDADERADDAL005", False, "", "suporte@empresa.example", False)
            Return 0
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Sends the key and four measured values but not the total, so setting NUM_TOTALGERADO before
    ''' this call has no effect; that column is written only by U_sp_APWRFOTOV_CIDADERAD_RESULT.
    ''' Returns 0 on failure.
    ''' </summary>
    Public Function IU_sp_APWRFOTOV_CIDADERAD()
        Try
            If ApwrFotoV_CidadeRadDAL Is Nothing Then ApwrFotoV_CidadeRadDAL = New APWRFOTOV_CIDADERADDAL
            With ApwrFotoV_CidadeRadDAL
                'Campos da Chave
                .ID_CIDADE = mVar_ID_CIDADE
                ' On a fresh instance DES_MES is still Nothing, the String default, and that
                ' Nothing is sent as the month unless the caller sets it first.
                .DES_MES = mVar_DES_MES
                'Campos Obrigatórios
                .NUM_ANGULO = mVar_NUM_ANGULO
                .NUM_EFICIENCIA = mVar_NUM_EFICIENCIA
                .NUM_VALRAD = mVar_NUM_VALRAD
                .DES_ORIENT = mVar_DES_ORIENT
                Return .IU_sp_APWRFOTOV_CIDADERAD
            End With
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao inserir e atualizar as informações relacionadas à dados de cidades" + " - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_CIDADERADDAL003", False, "", "suporte@empresa.example", False)
            Return 0
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Deletes by city and month, so both key fields must hold the intended row. Returns
    ''' False on failure.
    ''' </summary>
    Public Function D_sp_APWRFOTOV_CIDADERAD()
        Try
            If ApwrFotoV_CidadeRadDAL Is Nothing Then ApwrFotoV_CidadeRadDAL = New APWRFOTOV_CIDADERADDAL
            With ApwrFotoV_CidadeRadDAL
                'Campos da Chave
                .ID_CIDADE = mVar_ID_CIDADE
                .DES_MES = mVar_DES_MES
                Return .D_sp_APWRFOTOV_CIDADERAD
            End With
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao excluir as informações relacionadas à dados de radiação de cidades" + " - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_CIDADERADDAL005", False, "", "suporte@empresa.example", False)
            Return False
        Finally
        End Try
    End Function

End Class
