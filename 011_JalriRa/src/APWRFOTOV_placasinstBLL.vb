''' <summary>
''' Wraps the APWRFOTOV_placasinst table for the business layer. A caller fills an instance's
''' properties and its six public fields, then calls the query, insert/update or delete function,
''' which copies values onto this instance's data-access object and returns what that object
''' returns. Unlike the consumption-averages class, values and the DAL live per instance, so two
''' instances can hold different rows at once, and only the logging names are Shared. The query and
''' the delete send ID_SIST alone, while the insert/update also copies the measurement values.
''' Exceptions are caught, logged through the Galravan logger with a BLL error code, and replaced by
''' Nothing, 0 or False.
''' </summary>
Public Class ApwrFotoV_PlacasInstBLL

    ''' <summary>
    ''' Class log de erro e inicio do LogError de Chamadas
    ''' </summary>
    Dim LibError As New Galravan.Library.Log.LibraryError

    ''' <summary>
    ''' Shared class name passed to each log call. mVar_NameApplication and mVar_NameOwner below are
    ''' private and never assigned here, so the logger receives Nothing for them.
    ''' </summary>
    Shared mVar_NameClass As String = "APWRFOTOV_PLACASINSTBLL"
    Shared mVar_NameApplication As String
    Shared mVar_NameOwner As String
    Private Shared FormatoData As String
    ''' <summary>
    ''' Each instance holds its own DAL object. The constructor below creates it each time a BLL
    ''' is created.
    ''' </summary>
    Private ApwrFotoV_PlacasInstDAL As LantaLia.ApwrFotoV_PlacaInstDAL

#Region "Variavéis da tabela APWRFOTOV_placasinst"

    ''' <summary>
    ''' Column-name strings, one for each stored value including the six public fields, each equal
    ''' to its column name. Unlike the consumption class, there is no table-name field.
    ''' </summary>
    Public _ID_SIST As String = "ID_SIST"
    Public _NUM_SECAOSTRING As String = "NUM_SECAOSTRING"
    Public _NUM_SECAOINV As String = "NUM_SECAOINV"
    Public _NUM_H As String = "NUM_H"
    Public _NUM_ALFA As String = "NUM_ALFA"
    Public _NUM_BREAL As String = "NUM_BREAL"
    Public _NUM_PLACASTRING As String = "NUM_PLACASTRING"
    Public _NUM_STRINGINV As String = "NUM_STRINGINV"
    Public _NUM_INVERSOR As String = "NUM_INVERSOR"
    Public _NUM_QT2 As String = "NUM_QT2"
    Public _NUM_QT1 As String = "NUM_QT1"
    Public _NUM_C As String = "NUM_C"
    Public _NUM_D1 As String = "NUM_D1"
    Public _NUM_D2 As String = "NUM_D2"
    Public _NUM_D As String = "NUM_D"
    Public _DES_ORIENT As String = "DES_ORIENT"
    Public _NUM_POTPAINEL As String = "NUM_POTPAINEL"
    Public _NUM_POTGERADO As String = "NUM_POTGERADO"
    Public _NUM_TPLACA As String = "NUM_TPLACA"
    Public _NUM_FIELD1 As String = "NUM_FIELD1"
    Public _NUM_FIELD2 As String = "NUM_FIELD2"
    Public _NUM_FIELD3 As String = "NUM_FIELD3"
    Public _NUM_QTENSAOSTRING As String = "NUM_QTENSAOSTRING"
    Public _NUM_QTENSAOINV As String = "NUM_QTENSAOINV"
    Public _NUM_DISTSTRING As String = "NUM_DISTSTRING"
    Public _NUM_DISTINV As String = "NUM_DISTINV"
    Public _COD_CABOSTRING As String = "COD_CABOSTRING"
    Public _COD_CABOINV As String = "COD_CABOINV"

    ''' <summary>
    ''' Per-instance backing fields. Setting a property on one instance changes only what that
    ''' instance sends in its next insert/update.
    ''' </summary>
    Private mVar_ID_SIST As Int32
    Private mVar_NUM_SECAOINV As Double
    Private mVar_NUM_SECAOSTRING As Double
    Private mVar_NUM_QT1 As Double
    Private mVar_NUM_QT2 As Double
    Private mVar_NUM_H As Double
    Private mVar_NUM_ALFA As Double
    Private mVar_NUM_BREAL As Double
    Private mVar_NUM_POTGERADO As Double
    Private mVar_NUM_POTPAINEL As Double
    Private mVar_NUM_C As Double
    Private mVar_NUM_D1 As Double
    Private mVar_NUM_D2 As Double
    Private mVar_NUM_D As Double
    Private mVar_DES_ORIENT As String
    Private mVar_NUM_FIELD1 As Double
    Private mVar_NUM_TPLACA As Double
    ''' <summary>
    ''' NUM_FIELD2 and NUM_FIELD3 are strings despite the NUM_ prefix, and their properties are
    ''' String-typed too. If never set, they go to the DAL as Nothing.
    ''' </summary>
    Private mVar_NUM_FIELD2 As String
    Private mVar_NUM_FIELD3 As String
    Private mVar_NUM_PLACASTRING As Double
    Private mVar_NUM_STRINGINV As Double
    Private mVar_NUM_INVERSOR As Double
    ''' <summary>
    ''' Unlike the fields above, these six are public fields with no property wrapper.
    ''' Callers assign them directly.
    ''' </summary>
    Public mVar_NUM_QTENSAOSTRING As Double
    Public mVar_NUM_QTENSAOINV As Double
    Public mVar_NUM_DISTSTRING As Double
    Public mVar_NUM_DISTINV As Double
    ''' <summary>
    ''' The two COD_ fields are strings and the other four are Doubles. If a caller never assigns
    ''' them, they reach the DAL as Nothing and 0.
    ''' </summary>
    Public mVar_COD_CABOSTRING As String
    Public mVar_COD_CABOINV As String

#End Region

    ''' <summary>
    ''' Every new instance creates its own DAL. After construction the Nothing checks in the
    ''' methods find the DAL already set.
    ''' </summary>
    Public Sub New()
        ' This runs outside any Try, so if the DAL constructor throws, the exception escapes New
        ' instead of being logged.
        ApwrFotoV_PlacasInstDAL = New LantaLia.ApwrFotoV_PlacaInstDAL
    End Sub

    ''' <summary>
    ''' The properties below only read and write the backing fields. There is no range or sign check,
    ''' and 0 and negative values pass through to the DAL.
    ''' </summary>
    Property NUM_QT2() As Double
        Get
            Return Me.mVar_NUM_QT2
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_QT2 = Value
        End Set
    End Property

    Property NUM_QT1() As Double
        Get
            Return Me.mVar_NUM_QT1
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_QT1 = Value
        End Set
    End Property

    Property NUM_SECAOINV() As Double
        Get
            Return Me.mVar_NUM_SECAOINV
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_SECAOINV = Value
        End Set
    End Property

    Property NUM_SECAOSTRING() As Double
        Get
            Return Me.mVar_NUM_SECAOSTRING
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_SECAOSTRING = Value
        End Set
    End Property

    Property NUM_PLACASTRING() As Double
        Get
            Return Me.mVar_NUM_PLACASTRING
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_PLACASTRING = Value
        End Set
    End Property

    Property NUM_STRINGINV() As Double
        Get
            Return Me.mVar_NUM_STRINGINV
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_STRINGINV = Value
        End Set
    End Property

    Property NUM_INVERSOR() As Double
        Get
            Return Me.mVar_NUM_INVERSOR
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_INVERSOR = Value
        End Set
    End Property

    Property NUM_TPLACA() As Double
        Get
            Return Me.mVar_NUM_TPLACA
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_TPLACA = Value
        End Set
    End Property

    Property NUM_FIELD1() As Double
        Get
            Return Me.mVar_NUM_FIELD1
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_FIELD1 = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds text even though the NUM_ prefix elsewhere marks Doubles.
    ''' </summary>
    Property NUM_FIELD2() As String
        Get
            Return Me.mVar_NUM_FIELD2
        End Get
        Set(ByVal Value As String)
            Me.mVar_NUM_FIELD2 = Value
        End Set
    End Property

    Property NUM_FIELD3() As String
        Get
            Return Me.mVar_NUM_FIELD3
        End Get
        Set(ByVal Value As String)
            Me.mVar_NUM_FIELD3 = Value
        End Set
    End Property

    Property NUM_POTGERADO() As Double
        Get
            Return Me.mVar_NUM_POTGERADO
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_POTGERADO = Value
        End Set
    End Property

    Property NUM_POTPAINEL() As Double
        Get
            Return Me.mVar_NUM_POTPAINEL
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_POTPAINEL = Value
        End Set
    End Property

    Property DES_ORIENT() As String
        Get
            Return Me.mVar_DES_ORIENT
        End Get
        Set(ByVal Value As String)
            Me.mVar_DES_ORIENT = Value
        End Set
    End Property

    ''' <summary>
    ''' ID_SIST is the only value the query and delete send, so set it before either. If left unset
    ''' it is 0, and that 0 is what reaches the DAL.
    ''' </summary>
    Property ID_SIST() As Integer
        Get
            Return Me.mVar_ID_SIST
        End Get
        Set(ByVal Value As Integer)
            Me.mVar_ID_SIST = Value
        End Set
    End Property


    Property NUM_H() As Double
        Get
            Return Me.mVar_NUM_H
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_H = Value
        End Set
    End Property

    Property NUM_ALFA() As Double
        Get
            Return Me.mVar_NUM_ALFA
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_ALFA = Value
        End Set
    End Property

    Property NUM_BREAL() As Double
        Get
            Return Me.mVar_NUM_BREAL
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_BREAL = Value
        End Set
    End Property

    Property NUM_C() As Double
        Get
            Return Me.mVar_NUM_C
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_C = Value
        End Set
    End Property

    Property NUM_D1() As Double
        Get
            Return Me.mVar_NUM_D1
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_D1 = Value
        End Set
    End Property

    Property NUM_D2() As Double
        Get
            Return Me.mVar_NUM_D2
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_D2 = Value
        End Set
    End Property

    Property NUM_D() As Double
        Get
            Return Me.mVar_NUM_D
        End Get
        Set(ByVal Value As Double)
            Me.mVar_NUM_D = Value
        End Set
    End Property

#Region "Consulta Placas e Produção"
    ''' <summary>
    ''' Reads this instance's ID_SIST and returns Object: the DAL's DataTable on success, or Nothing
    ''' after logging on any exception, including one from creating the DAL.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_PLACASINST()

        Dim DTPlacasInst As New DataTable

        Try

            If APWRFOTOV_PLACASINSTDAL Is Nothing Then
                APWRFOTOV_PLACASINSTDAL = New LantaLia.ApwrFotoV_PlacaInstDAL
            End If

            With APWRFOTOV_PLACASINSTDAL
                .ID_SIST = Me.mVar_ID_SIST
                DTPlacasInst = .S_sp_APWRFOTOV_PLACASINST
            End With

            Return DTPlacasInst

        Catch ex As Exception

            ' Because the fallback is Nothing, callers need to test for it before reading rows.
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de placas e produção - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_PLACASINSTBLL001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing

        End Try

    End Function
#End Region

#Region "IUD APWRFOTOV_placasinst"
    ''' <summary>
    ''' Returns the DAL's result as an Object on success and 0 after logging on failure. The
    ''' delete's fallback is False, so a caller comparing outcomes must handle both forms.
    ''' </summary>
    Public Function IU_sp_APWRFOTOV_PLACASINST()
        Dim Result As Object = False

        Try

            Dim DTReturn As New DataTable

            If APWRFOTOV_PLACASINSTDAL Is Nothing Then
                APWRFOTOV_PLACASINSTDAL = New LantaLia.ApwrFotoV_PlacaInstDAL
            End If

            ' Every value is copied before the single IU_sp_APWRFOTOV_PLACASINST call, so the DAL
            ' receives this instance's current values together.
            With APWRFOTOV_PLACASINSTDAL
                .ID_SIST = Me.mVar_ID_SIST
                .NUM_H = Me.mVar_NUM_H
                .NUM_ALFA = Me.mVar_NUM_ALFA
                .NUM_BREAL = Me.mVar_NUM_BREAL
                .NUM_C = Me.mVar_NUM_C
                .NUM_D1 = Me.mVar_NUM_D1
                .NUM_D2 = Me.mVar_NUM_D2
                .NUM_D = Me.mVar_NUM_D
                .NUM_POTPAINEL = Me.mVar_NUM_POTPAINEL
                .NUM_POTGERADO = Me.mVar_NUM_POTGERADO
                .NUM_TPLACA = Me.mVar_NUM_TPLACA
                .NUM_FIELD1 = Me.mVar_NUM_FIELD1
                .NUM_FIELD2 = Me.mVar_NUM_FIELD2
                .NUM_FIELD3 = Me.mVar_NUM_FIELD3
                .NUM_INVERSOR = Me.mVar_NUM_INVERSOR
                .NUM_PLACASTRING = Me.mVar_NUM_PLACASTRING
                .NUM_STRINGINV = Me.mVar_NUM_STRINGINV
                ' These public fields are read without Me. but still belong to this instance.
                ' Whatever a caller assigned directly is sent as given, with no check.
                .NUM_QTENSAOSTRING = mVar_NUM_QTENSAOSTRING
                .NUM_QTENSAOINV = mVar_NUM_QTENSAOINV
                .NUM_DISTSTRING = mVar_NUM_DISTSTRING
                .NUM_DISTINV = mVar_NUM_DISTINV
                .COD_CABOSTRING = mVar_COD_CABOSTRING
                .COD_CABOINV = mVar_COD_CABOINV
                .NUM_SECAOINV = Me.mVar_NUM_SECAOINV
                .NUM_SECAOSTRING = Me.mVar_NUM_SECAOSTRING
                .NUM_QT1 = Me.mVar_NUM_QT1
                .NUM_QT2 = Me.mVar_NUM_QT2

                ' The DAL's return value passes through unchanged.
                Result = .IU_sp_APWRFOTOV_PLACASINST

            End With

            Return Result

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao inserir e atualizar as informações relacionadas à dados de placas e producao - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_PLACASINSTBLL003", False, "", "suportetecnico@empresa.example", False)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Sends only ID_SIST and returns the DAL's result, or False after logging if anything throws.
    ''' </summary>
    Public Function D_sp_APWRFOTOV_PLACASINST()
        Dim Del As Object = False
        Try

            If APWRFOTOV_PLACASINSTDAL Is Nothing Then
                APWRFOTOV_PLACASINSTDAL = New LantaLia.ApwrFotoV_PlacaInstDAL
            End If

            With APWRFOTOV_PLACASINSTDAL
                .ID_SIST = Me.mVar_ID_SIST

                Del = .D_sp_APWRFOTOV_PLACASINST

            End With

            Return Del

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao excluir as informações relacionadas à dados de placas e producao - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_PLACASINSTBLL005", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try

    End Function
#End Region

End Class
