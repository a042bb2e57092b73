' Reads, writes and deletes city rows that carry solar parameters through a data-access object,
' and fills a ComboBox with the city list. Every row value lives in Shared backing fields, so all
' instances of this class read and overwrite the same values. A caller sets the properties and
' then calls a method, which copies those Shared values onto this instance's DAL object and
' invokes the DAL operation of the same name. Each method catches any exception, passes it to the
' logging library with a message and a distinct code, and returns Nothing, 0 or False instead of
' throwing.
Imports LantaLia
Imports System.Windows.Forms

Public Class ApwrFotoV_CidadeBLL
    ''' <summary>
    ''' Logging helper used by every catch block; it is created per instance, unlike the Shared
    ''' fields below.
    ''' </summary>
    Dim LibError As New Galravan.Library.Log.LibraryError
    Shared mVar_NameApplication As String
    Shared mVar_NameOwner As String
    Shared FormatoData As String
    Shared mVar_NameClass As String = "APWRFOTOV_CIDADEBLL"

    Public _TableName As String = "APWRFOTOV_CIDADE"

    ''' <summary>
    ''' Each BLL instance gets its own DAL object here, and every method recreates it if a caller
    ''' has set this public field to Nothing.
    ''' </summary>
    Public ApwrFotoV_CidadeDAL As ApwrFotoV_CidadeDAL = New ApwrFotoV_CidadeDAL

    ''' <summary>
    ''' These public fields hold column names, not values; FillCbo_Cidade passes _DES_CIDADE and
    ''' _ID_CIDADE to the combo filler, so changing their text changes which DataTable columns it is
    ''' given.
    ''' </summary>
    Public _ID_CIDADE As String = "ID_CIDADE"
    Public _DES_CIDADE As String = "DES_CIDADE"
    Public _NUM_EFICIENCIA As String = "NUM_EFICIENCIA"
    Public _NUM_ANGSOL As String = "NUM_ANGSOL"
    Public _DES_PAIS As String = "DES_PAIS"
    Public _NUM_H As String = "NUM_H"
    Public _NUM_ALFA As String = "NUM_ALFA"
    Public _NUM_BREAL As String = "NUM_BREAL"
    Public _NUM_BIDEAL As String = "NUM_BIDEAL"
    Public _NUM_C As String = "NUM_C"
    Public _NUM_D1 As String = "NUM_D1"
    Public _NUM_D2 As String = "NUM_D2"
    Public _NUM_D As String = "NUM_D"
    Public _DES_ORIENT As String = "DES_ORIENT"
    Public _NUM_MEDIASOLAR As String = "NUM_MEDIASOLAR"

    ''' <summary>
    ''' Shared backing fields: a value set through one instance's property is the value every other
    ''' instance reads and sends, so setting ID_CIDADE on object A and then calling
    ''' D_sp_APWRFOTOV_CIDADE on object B deletes A's city.
    ''' </summary>
    Shared mVar_ID_CIDADE As Integer
    Shared mVar_DES_CIDADE As String
    Shared mVar_NUM_EFICIENCIA As Double
    Shared mVar_NUM_ANGSOL As Double
    Shared mVar_DES_PAIS As String
    Shared mVar_NUM_H As Double
    Shared mVar_NUM_ALFA As Double
    Shared mVar_NUM_BREAL As Double
    Shared mVar_NUM_BIDEAL As Double
    ''' <summary>
    ''' NUM_MEDIASOLAR is kept as a String while the other NUM_ values are Double, so
    ''' IU_sp_APWRFOTOV_CIDADE hands it to the DAL as text.
    ''' </summary>
    Shared mVar_NUM_MEDIASOLAR As String
    Shared mVar_NUM_C As Double
    Shared mVar_NUM_D1 As Double
    Shared mVar_NUM_D2 As Double
    Shared mVar_NUM_D As Double
    Shared mVar_DES_ORIENT As String


    Public Property NUM_MEDIASOLAR() As String
        Get
            Return mVar_NUM_MEDIASOLAR
        End Get
        Set(ByVal value As String)
            mVar_NUM_MEDIASOLAR = value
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

    ''' <summary>
    ''' Key value: the select, insert-update and delete methods all send it, and FillCbo_Cidade
    ''' resets it.
    ''' </summary>
    Property ID_CIDADE() As Integer
        Get
            Return mVar_ID_CIDADE
        End Get
        Set(ByVal value As Integer)
            mVar_ID_CIDADE = value
        End Set
    End Property
    Property NUM_H() As Double
        Get
            Return mVar_NUM_H
        End Get
        Set(ByVal value As Double)
            mVar_NUM_H = value
        End Set
    End Property

    Property NUM_ALFA() As Double
        Get
            Return mVar_NUM_ALFA
        End Get
        Set(ByVal value As Double)
            mVar_NUM_ALFA = value
        End Set
    End Property
    Property NUM_BREAL() As Double
        Get
            Return mVar_NUM_BREAL
        End Get
        Set(ByVal value As Double)
            mVar_NUM_BREAL = value
        End Set
    End Property
    Property NUM_BIDEAL() As Double
        Get
            Return mVar_NUM_BIDEAL
        End Get
        Set(ByVal value As Double)
            mVar_NUM_BIDEAL = value
        End Set
    End Property
    Property NUM_C() As Double
        Get
            Return mVar_NUM_C
        End Get
        Set(ByVal value As Double)
            mVar_NUM_C = value
        End Set
    End Property

    Property NUM_D1() As Double
        Get
            Return mVar_NUM_D1
        End Get
        Set(ByVal value As Double)
            mVar_NUM_D1 = value
        End Set
    End Property
    Property NUM_D2() As Double
        Get
            Return mVar_NUM_D2
        End Get
        Set(ByVal value As Double)
            mVar_NUM_D2 = value
        End Set
    End Property
    Property NUM_D() As Double
        Get
            Return mVar_NUM_D
        End Get
        Set(ByVal value As Double)
            mVar_NUM_D = value
        End Set
    End Property


    Property DES_PAIS() As String
        Get
            Return mVar_DES_PAIS
        End Get
        Set(ByVal value As String)
            mVar_DES_PAIS = value
        End Set
    End Property
    Property DES_CIDADE() As String
        Get
            Return mVar_DES_CIDADE
        End Get
        Set(ByVal value As String)
            mVar_DES_CIDADE = value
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
    Property NUM_ANGSOL() As Double
        Get
            Return mVar_NUM_ANGSOL
        End Get
        Set(ByVal value As Double)
            mVar_NUM_ANGSOL = value
        End Set
    End Property

    ''' <summary>
    ''' Sends only ID_CIDADE and returns the DAL's DataTable. The return type is Object because none
    ''' is declared, and it is Nothing after a logged failure, so callers must check it before using
    ''' it as a table.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_CIDADE()
        Dim _DT As New DataTable
        Try
            If ApwrFotoV_CidadeDAL Is Nothing Then ApwrFotoV_CidadeDAL = New ApwrFotoV_CidadeDAL
            With ApwrFotoV_CidadeDAL
                .ID_CIDADE = mVar_ID_CIDADE
                _DT = .S_sp_APWRFOTOV_CIDADE
            End With
            Return _DT
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de cidades" + " - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_CIDADEDAL001", False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Follows the same steps as S_sp_APWRFOTOV_CIDADE but sends only DES_PAIS as the filter;
    ''' ID_CIDADE is not sent by this method.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_CIDADE_Des_Pais()
        Dim _DT As New DataTable
        Try
            If ApwrFotoV_CidadeDAL Is Nothing Then ApwrFotoV_CidadeDAL = New ApwrFotoV_CidadeDAL
            With ApwrFotoV_CidadeDAL
                .DES_PAIS = mVar_DES_PAIS
                _DT = .S_sp_APWRFOTOV_CIDADE_Des_Pais
            End With
            Return _DT
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de cidades" + " - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_CIDADEDAL002", False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Copies all fifteen Shared values onto the DAL, key first, then calls its insert-or-update.
    ''' Any value not set since its last use, even a value set by another instance, is written as it
    ''' stands. Returns the DAL's result, or 0 after a logged failure.
    ''' </summary>
    Public Function IU_sp_APWRFOTOV_CIDADE()
        Dim _Row = Nothing
        Try
            If ApwrFotoV_CidadeDAL Is Nothing Then ApwrFotoV_CidadeDAL = New ApwrFotoV_CidadeDAL
            With ApwrFotoV_CidadeDAL
                'Campos da Chave
                .ID_CIDADE = mVar_ID_CIDADE
                'Campos Obrigatórios
                .DES_CIDADE = mVar_DES_CIDADE
                .NUM_EFICIENCIA = mVar_NUM_EFICIENCIA
                .NUM_ANGSOL = mVar_NUM_ANGSOL
                .DES_PAIS = mVar_DES_PAIS
                .NUM_H = mVar_NUM_H
                .NUM_ALFA = mVar_NUM_ALFA
                .NUM_BREAL = mVar_NUM_BREAL
                .NUM_BIDEAL = mVar_NUM_BIDEAL
                .NUM_C = mVar_NUM_C
                .NUM_D1 = mVar_NUM_D1
                .NUM_D2 = mVar_NUM_D2
                .NUM_D = mVar_NUM_D
                .NUM_MEDIASOLAR = mVar_NUM_MEDIASOLAR
                .DES_ORIENT = mVar_DES_ORIENT
                _Row = .IU_sp_APWRFOTOV_CIDADE
            End With
            Return _Row
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao inserir e atualizar as informações relacionadas à dados de cidades" + " - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_CIDADEDAL003", False, "", "suporte@empresa.example", False)
            Return 0
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Sends only ID_CIDADE, so the row targeted is whichever ID was last stored in the Shared
    ''' field. Returns False on failure, where the insert-update method returns 0.
    ''' </summary>
    Public Function D_sp_APWRFOTOV_CIDADE()
        Dim _Row = Nothing
        Try
            If ApwrFotoV_CidadeDAL Is Nothing Then ApwrFotoV_CidadeDAL = New ApwrFotoV_CidadeDAL
            With ApwrFotoV_CidadeDAL
                'Campos da Chave
                .ID_CIDADE = mVar_ID_CIDADE
                _Row = .D_sp_APWRFOTOV_CIDADE
            End With
            Return _Row
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao excluir as informações relacionadas à dados de cidades" + " - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_CIDADEDAL005", False, "", "suporte@empresa.example", False)
            Return False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Loads the cities, binds them to the given ComboBox and returns the same DataTable, or
    ''' Nothing on failure; CreateRowEmpty is passed straight to the combo filler.
    ''' </summary>
    Public Function FillCbo_Cidade(ByVal Cbo As ComboBox, Optional ByVal CreateRowEmpty As Boolean = False)
        Try
            Dim LibComponent As New Galravan.Library.Component.LibraryComponent
            Dim DT As New DataTable

            ' Nothing assigned to an Integer becomes 0, so the query is sent with ID_CIDADE 0.
            ' Because the field is Shared, this also clears any ID another instance had set, and a
            ' later insert-update or delete that does not set ID_CIDADE again sends 0.
            mVar_ID_CIDADE = Nothing
            ' If this query fails, it logs the error and returns Nothing, and that Nothing is
            ' passed to FillCombo as the table.
            DT = S_sp_APWRFOTOV_CIDADE()
            With LibComponent
                .FillCombo(Cbo, DT, _DES_CIDADE, _ID_CIDADE, CreateRowEmpty, True)
            End With
            LibComponent = Nothing
            Return DT
        Catch ex As Exception
            ' Errors raised by the combo filler are logged here; errors from the query were
            ' already logged inside S_sp_APWRFOTOV_CIDADE.
            LibError.CreateErrorGalravan(ex, "Erro ao carregar as informações relacionadas ao cbo de cidades relacionadas no banco de dados" + " - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_CIDADEDAL004", False, "", "suporte@empresa.example", False)
            Return Nothing
        End Try
    End Function

End Class
