' Business layer for project follow-up records, standing between callers and the data class
' LantaLia.GalravanACompDAL. A caller sets the properties, then calls a query, insert/update or
' delete method. That method creates the data object if needed, copies the relevant stored values
' onto it, runs the matching data call and passes its result back. Every backing field is Shared,
' so values set through one instance are seen by all instances until they are overwritten. Any
' exception is logged through LibraryError, and the method then returns Nothing, 0 or False
' instead of rethrowing.
Imports System.Data
Imports Galravan.Library.Log
Public Class GalravanACompBLL

#Region "Propriedades"
    ''' <summary>
    ''' Class name passed to every error log call, so logged errors can be traced to this layer.
    ''' </summary>
    Private Shared mVar_NameClass As String = "GalravanACompBLL"
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String

    ''' <summary>
    ''' Each new instance replaces the Shared logger and data object, so creating an instance resets
    ''' them for every other instance too.
    ''' </summary>
    Public Sub New()
        LibraryError = New Galravan.Library.Log.LibraryError
        GalravanACompDAL = New LantaLia.GalravanACompDAL
    End Sub
    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    Private Shared GalravanACompDAL As LantaLia.GalravanACompDAL
#End Region

    ''' <summary>
    ''' Column-name strings that match the property names, letting callers read fields from the
    ''' returned DataTable by the same names.
    ''' </summary>
    Public _ID_CLIENTE As String = "ID_CLIENTE"
    Public _ID_ACOMP As String = "ID_ACOMP"
    Public _DES_ACOMP As String = "DES_ACOMP"
    Public _DT_ACOMP As String = "DT_ACOMP"
    Public _DES_RESP As String = "DES_RESP"
    Public _NUM_HORAS As String = "NUM_HORAS"
    Public _DES_FIELD1 As String = "DES_FIELD1"
    Public _DES_FIELD2 As String = "DES_FIELD2"
    Public _PRJDWGNOME As String = "PRJDWGNOME"
    Public _ID As String = "ID"
    Public _IDT_ATIVO As String = "IDT_ATIVO"
    Public _DES_NOME As String = "DES_NOME"

    ''' <summary>
    ''' Stored as Double, but the only public setter takes an Integer, so the value is always whole
    ''' and the later CInt conversions are exact.
    ''' </summary>
    Private Shared mVar_ID_CLIENTE As Double

    ''' <summary>
    ''' Active-flag filter copied onto the data object by every query and by the save method.
    ''' </summary>
    Public Property IDT_ATIVO() As String
        Get
            Return mVar_IDT_ATIVO
        End Get
        Set(ByVal value As String)
            mVar_IDT_ATIVO = value
        End Set
    End Property

    ''' <summary>
    ''' The Integer getter and setter convert to and from the Double backing field; a stored 42.0
    ''' reads back as 42.
    ''' </summary>
    Public Property ID_CLIENTE() As Integer
        Get
            Return mVar_ID_CLIENTE
        End Get
        Set(ByVal value As Integer)
            mVar_ID_CLIENTE = value
        End Set
    End Property

    Private Shared mVar_ID_ACOMP As Double
    Public Property ID_ACOMP() As Double
        Get
            Return mVar_ID_ACOMP
        End Get
        Set(ByVal value As Double)
            mVar_ID_ACOMP = value
        End Set
    End Property


    Private Shared mVar_DES_ACOMP As String
    Public Property DES_ACOMP() As String
        Get
            Return mVar_DES_ACOMP
        End Get
        Set(ByVal value As String)
            mVar_DES_ACOMP = value
        End Set
    End Property


    Private Shared mVar_DT_ACOMP As String
    Public Property DT_ACOMP() As String
        Get
            Return mVar_DT_ACOMP
        End Get
        Set(ByVal value As String)
            mVar_DT_ACOMP = value
        End Set
    End Property


    Private Shared mVar_DES_RESP As String
    Public Property DES_RESP() As String
        Get
            Return mVar_DES_RESP
        End Get
        Set(ByVal value As String)
            mVar_DES_RESP = value
        End Set
    End Property


    Private Shared mVar_NUM_HORAS As Double
    Public Property NUM_HORAS() As Double
        Get
            Return mVar_NUM_HORAS
        End Get
        Set(ByVal value As Double)
            mVar_NUM_HORAS = value
        End Set

    End Property


    Private Shared mVar_DES_FIELD1 As String
    Public Property DES_FIELD1() As String
        Get
            Return mVar_DES_FIELD1
        End Get
        Set(ByVal value As String)
            mVar_DES_FIELD1 = value
        End Set
    End Property


    Private Shared mVar_DES_FIELD2 As String
    Public Property DES_FIELD2() As String
        Get
            Return mVar_DES_FIELD2
        End Get
        Set(ByVal value As String)
            mVar_DES_FIELD2 = value
        End Set
    End Property

    Private Shared mVar_PRJDWGNOME As String
    Public Property PRJDWGNOME() As String
        Get
            Return mVar_PRJDWGNOME
        End Get
        Set(ByVal value As String)
            mVar_PRJDWGNOME = value
        End Set
    End Property


    Private Shared mVar_ID As Integer
    Public Property ID() As Integer
        Get
            Return mVar_ID
        End Get
        Set(ByVal value As Integer)
            mVar_ID = value
        End Set
    End Property

    ''' <summary>
    ''' Backing field for IDT_ATIVO. It is never changed by D_sp_GalravanAComp, which sends its own
    ''' "F" flag to the data object instead.
    ''' </summary>
    Private Shared mVar_IDT_ATIVO As String
    ''' <summary>
    ''' Returns the general list, filtered only by the active flag. The DataTable created here is
    ''' replaced by whatever the data object returns.
    ''' </summary>
    Public Function S_sp_GalravanAComp() As Object
        Dim result As New DataTable

        Try
            ' The data object is created here if it is missing, so the query also works when the
            ' Shared reference was never set.
            If GalravanACompDAL Is Nothing Then
                GalravanACompDAL = New LantaLia.GalravanACompDAL
            End If
            With GalravanACompDAL
                .IDT_ATIVO = mVar_IDT_ATIVO
                result = .S_sp_GalravanAComp
            End With
            Return result

        Catch ex As Exception

            ' Logs the error with its own code and returns Nothing, so callers must check for
            ' Nothing rather than an empty table.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de acompanhamentos de projetos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEACOMP001", False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Same query pattern, narrowed by active flag, PRJDWGNOME and ID; all three must be set
    ''' beforehand, or the values left over from earlier calls are used.
    ''' </summary>
    Public Function S_sp_GalravanAComp_ProjDwg() As Object
        Dim result As New DataTable

        Try
            If GalravanACompDAL Is Nothing Then
                GalravanACompDAL = New LantaLia.GalravanACompDAL
            End If
            With GalravanACompDAL
                .IDT_ATIVO = mVar_IDT_ATIVO
                .PRJDWGNOME = mVar_PRJDWGNOME
                .ID = mVar_ID
                result = .S_sp_GalravanAComp_ProjDwg
            End With
            Return result

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de acompanhamentos de projetos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEACOMP002", False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Lists follow-ups for one client, filtered by the active flag and ID_CLIENTE.
    ''' </summary>
    Public Function S_sp_GalravanAComp_IDCliente() As Object
        Dim result As New DataTable

        Try
            If GalravanACompDAL Is Nothing Then
                GalravanACompDAL = New LantaLia.GalravanACompDAL
            End If
            With GalravanACompDAL
                .IDT_ATIVO = mVar_IDT_ATIVO
                ' The Double backing value is narrowed to Integer for the data object.
                .ID_CLIENTE = CInt(mVar_ID_CLIENTE)
                result = .S_sp_GalravanAComp_IDCliente
            End With
            Return result

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de acompanhamentos de projetos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEACOMP006", False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Fullest filter: active flag, client, ID and PRJDWGNOME are all copied before the data call.
    ''' </summary>
    Public Function S_sp_GalravanAComp_IDClienteCompleto() As Object
        Dim result As New DataTable

        Try
            If GalravanACompDAL Is Nothing Then
                GalravanACompDAL = New LantaLia.GalravanACompDAL
            End If
            With GalravanACompDAL
                .IDT_ATIVO = mVar_IDT_ATIVO
                .ID_CLIENTE = CInt(mVar_ID_CLIENTE)
                .ID = mVar_ID
                .PRJDWGNOME = mVar_PRJDWGNOME
                result = .S_sp_GalravanAComp_IDClienteCompleto
            End With
            Return result

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de acompanhamentos de projetos de clientes - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEACOMP006", False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Asks the data object for the highest existing follow-up id and returns a number. The parsed
    ''' value is returned as the data object gives it, without adding one.
    ''' </summary>
    Public Function S_sp_GalravanAcomp_MaxIdAcomp() As Object
        Try
            'Seta a classe de Data Access Layer
            If GalravanACompDAL Is Nothing Then
                GalravanACompDAL = New LantaLia.GalravanACompDAL
            End If

            Dim maxID As Object

            'Set as propriedades de acordo com as variáveis criadas
            With GalravanACompDAL
                maxID = .S_sp_GalravanAcomp_MaxIdAcomp()
            End With
            ' If the data object returns "57", the result is 57.0. If it returns Nothing or DBNull
            ' (for example when no rows exist), IsNumeric is False and the result is 1.
            If IsNumeric(maxID) Then
                Return Double.Parse(CStr(maxID))
            Else
                Return 1
            End If
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas ao próximo código de acompanhamento - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEACOMP003", False, "", "suporte@empresa.example", False)
            ' On failure it returns 0, which callers can tell apart from the 1 returned when there
            ' is no usable value.
            Return 0
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Insert/update: every stored field is copied to the data object. The data layer decides
    ''' whether to insert or update, presumably based on ID_ACOMP.
    ''' </summary>
    Public Function IU_sp_GalravanAcomp() As Object
        Try
            'Seta a classe de Data Access Layer
            If GalravanACompDAL Is Nothing Then
                GalravanACompDAL = New LantaLia.GalravanACompDAL
            End If

            'Set as propriedades de acordo com as variáveis criadas
            With GalravanACompDAL
                .ID_ACOMP = mVar_ID_ACOMP
                .DES_ACOMP = mVar_DES_ACOMP
                .DT_ACOMP = mVar_DT_ACOMP
                .DES_RESP = mVar_DES_RESP
                .NUM_HORAS = mVar_NUM_HORAS
                .ID = mVar_ID
                .DES_FIELD1 = mVar_DES_FIELD1
                .DES_FIELD2 = mVar_DES_FIELD2
                .PRJDWGNOME = mVar_PRJDWGNOME
                .IDT_ATIVO = mVar_IDT_ATIVO
                .ID_CLIENTE = CInt(mVar_ID_CLIENTE)
                ' Returns the data object's result directly from inside the With block. If an
                ' exception occurs, the Catch below runs instead and the result is Nothing.
                Return .IU_sp_GalravanAcomp
            End With

        Catch ex As Exception
            ' The exception message is appended to the logged text, so the logged error includes
            ' the underlying message.
            LibraryError.CreateErrorGalravan(ex, "Restrição de atualização de dados de acompanhamento - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEACOMP004", False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Removal by ID_ACOMP: the data object receives the inactive flag "F" along with the id, and
    ''' its delete routine is called.
    ''' </summary>
    Public Function D_sp_GalravanAComp() As Object
        Dim obj As Object = Nothing
        Try
            'Seta a classe de Data Access Layer
            If GalravanACompDAL Is Nothing Then
                GalravanACompDAL = New LantaLia.GalravanACompDAL
            End If

            'Set as propriedades de acordo com as variáveis criadas
            With GalravanACompDAL
                .ID_ACOMP = mVar_ID_ACOMP
                ' The "F" is set on the shared data object only, so mVar_IDT_ATIVO keeps its value
                ' for later queries.
                .IDT_ATIVO = "F"
                obj = .D_sp_GalravanCli
            End With

            ' The value returned by the data call is stored in obj but never examined; True means
            ' only that no exception was raised.
            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição de exclusão de dados de acompanhamento - ", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEACOMP006", False, "", "suporte@empresa.example", False)
            ' False is returned only when an exception was logged.
            Return False
        Finally

        End Try
    End Function

End Class
