''' <summary>
''' Acts as a thin business layer over the APWRFOTOV_MEDCONS table. Callers set its properties and
''' then call one of the query, insert/update or delete functions, each of which copies the values
''' it needs onto a data-access object and returns what that object's matching member returns. Every
''' backing field and the data-access object are Shared, so all instances read and write one set of
''' values through one DAL, and a property set through one instance is what the next call through
''' any instance sends. The DAL is created on the first call to any function and reused after that.
''' Each function catches any exception, hands it to the Galravan logger with an error code and
''' returns a fallback instead of rethrowing: Nothing for queries, 0 for insert/update and False for
''' deletes.
''' </summary>
Public Class ApwrFotoV_MedConsBLL

    ''' <summary>
    ''' Class log de erro e inicio do LogError de Chamadas
    ''' </summary>
    Dim LibError As New Galravan.Library.Log.LibraryError

    ''' <summary>
    ''' Passed as the class name in every log call below.
    ''' </summary>
    Shared mVar_NameClass As String = "APWRFOTOV_MEDCONSBLL"
    ''' <summary>
    ''' mVar_NameApplication and mVar_NameOwner are private and never assigned in this class, so
    ''' each log call passes Nothing for the application and owner names.
    ''' </summary>
    Shared mVar_NameApplication As String
    Shared mVar_NameOwner As String
    Private Shared FormatoData As String
    ''' <summary>
    ''' Shared by all instances and created by whichever function runs first. Each function
    ''' overwrites only the DAL properties it needs before calling it.
    ''' </summary>
    Private Shared ApwrFotoV_MedConsDAL As LantaLia.ApwrFotoV_MedConsDAL

#Region "Variavéis da tabela APWRFOTOV_MEDCONS"

    ''' <summary>
    ''' Public column-name strings whose values are the literal column names, matching the
    ''' properties of the same name without the underscore.
    ''' </summary>
    Public _TableName As String = "APWRFOTOV_MEDCONS"
    Public _DES_MES As String = "DES_MES"
    Public _ID_FTV_SISTEMA As String = "ID_FTV_SISTEMA"
    Public _NUM_CONSUMO As String = "NUM_CONSUMO"
    Public _NUM_FIELD1 As String = "NUM_FIELD1"
    Public _DES_FIELD2 As String = "DES_FIELD2"
    Public _ID_MEDCONS As String = "ID_MEDCONS"

    ''' <summary>
    ''' Because these are Shared, a value set through one instance is seen by all of them. For
    ''' example, setting ID_MEDCONS = 5 through instance A and then calling D_sp_APWRFOTOV_MEDCONS
    ''' through instance B sends 5. Fields never set stay at 0 for numbers and Nothing for strings.
    ''' </summary>
    Private Shared mVar_DES_MES As String
    Private Shared mVar_ID_FTV_SISTEMA As Int32
    Private Shared mVar_NUM_CONSUMO As Double
    Private Shared mVar_NUM_FIELD1 As Double
    Private Shared mVar_DES_FIELD2 As String
    Private Shared mVar_ID_MEDCONS As Double

#End Region

    ''' <summary>
    ''' Held as a Double, unlike ID_FTV_SISTEMA. It is the only key D_sp_APWRFOTOV_MEDCONS sends.
    ''' </summary>
    Property ID_MEDCONS() As Double
        Get
            Return APWRFOTOV_MEDCONSBLL.mVar_ID_MEDCONS
        End Get
        Set(ByVal Value As Double)
            APWRFOTOV_MEDCONSBLL.mVar_ID_MEDCONS = Value
        End Set
    End Property

    ''' <summary>
    ''' Sent by every function except D_sp_APWRFOTOV_MEDCONS, and it is the only value the
    ''' system-wide delete sends.
    ''' </summary>
    Property ID_FTV_SISTEMA() As Integer
        Get
            Return APWRFOTOV_MEDCONSBLL.mVar_ID_FTV_SISTEMA
        End Get
        Set(ByVal Value As Integer)
            APWRFOTOV_MEDCONSBLL.mVar_ID_FTV_SISTEMA = Value
        End Set
    End Property

    ''' <summary>
    ''' Sent only by S_sp_APWRFOTOV_MEDCONS_DESMES and IU_sp_APWRFOTOV_MEDCONS.
    ''' </summary>
    Property DES_MES() As String
        Get
            Return APWRFOTOV_MEDCONSBLL.mVar_DES_MES
        End Get
        Set(ByVal Value As String)
            APWRFOTOV_MEDCONSBLL.mVar_DES_MES = Value
        End Set
    End Property

    Property DES_FIELD2() As String
        Get
            Return APWRFOTOV_MEDCONSBLL.mVar_DES_FIELD2
        End Get
        Set(ByVal Value As String)
            APWRFOTOV_MEDCONSBLL.mVar_DES_FIELD2 = Value
        End Set
    End Property

    ''' <summary>
    ''' NUM_CONSUMO, NUM_FIELD1 and DES_FIELD2 reach the DAL only through IU_sp_APWRFOTOV_MEDCONS.
    ''' No query or delete sends them.
    ''' </summary>
    Property NUM_CONSUMO() As Double
        Get
            Return APWRFOTOV_MEDCONSBLL.mVar_NUM_CONSUMO
        End Get
        Set(ByVal Value As Double)
            APWRFOTOV_MEDCONSBLL.mVar_NUM_CONSUMO = Value
        End Set
    End Property

    Property NUM_FIELD1() As Double
        Get
            Return APWRFOTOV_MEDCONSBLL.mVar_NUM_FIELD1
        End Get
        Set(ByVal Value As Double)
            APWRFOTOV_MEDCONSBLL.mVar_NUM_FIELD1 = Value
        End Set
    End Property

#Region "Consulta Médias de Consumo"
    ''' <summary>
    ''' Takes no arguments and reads the shared ID_FTV_SISTEMA and ID_MEDCONS at call time, so set
    ''' both first. With no declared return type it returns Object: the DAL's DataTable, or Nothing
    ''' after logging.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_MEDCONS_ID_CONSMED()

        Dim DTConsMeds As New DataTable

        Try

            ' The DAL is created inside the Try, so a failure while building it is logged and
            ' turned into Nothing like any other query error.
            If APWRFOTOV_MEDCONSDAL Is Nothing Then
                APWRFOTOV_MEDCONSDAL = New LantaLia.ApwrFotoV_MedConsDAL
            End If

            ' Parameters travel as properties on the DAL and must be assigned before the DAL
            ' member is invoked, or the call would use whatever the previous call left there.
            With APWRFOTOV_MEDCONSDAL
                .ID_FTV_SISTEMA = APWRFOTOV_MEDCONSBLL.mVar_ID_FTV_SISTEMA
                .ID_MEDCONS = APWRFOTOV_MEDCONSBLL.mVar_ID_MEDCONS
                DTConsMeds = .S_sp_APWRFOTOV_MEDCONS_ID_CONSMED
            End With

            Return DTConsMeds

        Catch ex As Exception

            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de médias de consumo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_MEDCONSDAL001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing

        End Try

    End Function
#End Region

    ''' <summary>
    ''' Sends the same two keys as the ID_CONSMED query but calls the DAL's
    ''' S_sp_APWRFOTOV_MEDCONS_ID_FTV_SISTEMA.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_MEDCONS_ID_FTV_SISTEMA()

        Dim DTConsMeds As New DataTable

        Try

            If APWRFOTOV_MEDCONSDAL Is Nothing Then
                APWRFOTOV_MEDCONSDAL = New LantaLia.ApwrFotoV_MedConsDAL
            End If

            With APWRFOTOV_MEDCONSDAL
                .ID_FTV_SISTEMA = APWRFOTOV_MEDCONSBLL.mVar_ID_FTV_SISTEMA
                .ID_MEDCONS = APWRFOTOV_MEDCONSBLL.mVar_ID_MEDCONS
                DTConsMeds = .S_sp_APWRFOTOV_MEDCONS_ID_FTV_SISTEMA
            End With

            Return DTConsMeds

        Catch ex As Exception

            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de médias de consumo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_MEDCONSDAL005", False, "", "suportetecnico@empresa.example", False)
            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Adds DES_MES to the two keys. If DES_MES was never set, the DAL receives Nothing for it.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_MEDCONS_DESMES()

        Dim DTConsMeds As New DataTable

        Try

            If APWRFOTOV_MEDCONSDAL Is Nothing Then
                APWRFOTOV_MEDCONSDAL = New LantaLia.ApwrFotoV_MedConsDAL
            End If

            With APWRFOTOV_MEDCONSDAL
                .ID_FTV_SISTEMA = APWRFOTOV_MEDCONSBLL.mVar_ID_FTV_SISTEMA
                .ID_MEDCONS = APWRFOTOV_MEDCONSBLL.mVar_ID_MEDCONS
                .DES_MES = APWRFOTOV_MEDCONSBLL.mVar_DES_MES
                DTConsMeds = .S_sp_APWRFOTOV_MEDCONS_DESMES
            End With

            Return DTConsMeds

        Catch ex As Exception

            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de médias de consumo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_MEDCONSDAL001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing

        End Try

    End Function

#Region "IUD APWRFOTOV_MEDCONS"
    ''' <summary>
    ''' Copies every shared value onto the DAL. On an exception it returns 0 rather than the False
    ''' used by the deletes, so a caller testing the outcome has to allow for both forms.
    ''' </summary>
    Public Function IU_sp_APWRFOTOV_MEDCONS()
        Dim Result As Object

        Try

            If APWRFOTOV_MEDCONSDAL Is Nothing Then
                APWRFOTOV_MEDCONSDAL = New LantaLia.ApwrFotoV_MedConsDAL
            End If

            With APWRFOTOV_MEDCONSDAL
                .ID_FTV_SISTEMA = APWRFOTOV_MEDCONSBLL.mVar_ID_FTV_SISTEMA
                .ID_MEDCONS = APWRFOTOV_MEDCONSBLL.mVar_ID_MEDCONS
                .DES_MES = APWRFOTOV_MEDCONSBLL.mVar_DES_MES
                .NUM_CONSUMO = APWRFOTOV_MEDCONSBLL.mVar_NUM_CONSUMO
                .NUM_FIELD1 = APWRFOTOV_MEDCONSBLL.mVar_NUM_FIELD1
                .DES_FIELD2 = APWRFOTOV_MEDCONSBLL.mVar_DES_FIELD2
                ' The DAL's return value passes through unchanged, and this layer does not inspect
                ' it.
                Result = .IU_sp_APWRFOTOV_MEDCONS
            End With

            Return Result

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao inserir e atualizar as informações relacionadas à dados de cidades - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_MEDCONSDAL003", False, "", "suportetecnico@empresa.example", False)
            Result = 0
            Return Result
        End Try

    End Function

    ''' <summary>
    ''' Copies only ID_MEDCONS. This call does not reassign the DAL's other properties.
    ''' </summary>
    Public Function D_sp_APWRFOTOV_MEDCONS()
        Dim Result As Object

        Try

            If APWRFOTOV_MEDCONSDAL Is Nothing Then
                APWRFOTOV_MEDCONSDAL = New LantaLia.ApwrFotoV_MedConsDAL
            End If

            With APWRFOTOV_MEDCONSDAL
                .ID_MEDCONS = APWRFOTOV_MEDCONSBLL.mVar_ID_MEDCONS
                Result = .D_sp_APWRFOTOV_MEDCONS
            End With

            Return Result

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao excluir as informações relacionadas à dados de consumo e dados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_MEDCONSDAL005", False, "", "suportetecnico@empresa.example", False)
            ' Both deletes signal failure with False.
            Result = False
            Return Result
        End Try

    End Function

    ''' <summary>
    ''' Copies only ID_FTV_SISTEMA, so set that property before calling.
    ''' </summary>
    Public Function D_sp_APWRFOTOV_MEDCONS_ID_FTV_SISTEMA()
        Dim Result As Object

        Try

            If APWRFOTOV_MEDCONSDAL Is Nothing Then
                APWRFOTOV_MEDCONSDAL = New LantaLia.ApwrFotoV_MedConsDAL
            End If

            With APWRFOTOV_MEDCONSDAL
                .ID_FTV_SISTEMA = APWRFOTOV_MEDCONSBLL.mVar_ID_FTV_SISTEMA
                Result = .D_sp_APWRFOTOV_MEDCONS_ID_FTV_SISTEMA
            End With

            Return Result

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao excluir as informações relacionadas à dados de consumo e dados (sistema) - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_MEDCONSDAL005", False, "", "suportetecnico@empresa.example", False)
            Result = False
            Return Result
        End Try

    End Function
#End Region

End Class
