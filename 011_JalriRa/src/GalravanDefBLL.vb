' Passes project queries and a project transfer from the caller to GalravanDefDAL, with one filter
' per query: ID_USER, ID, ID_CLIENTE or PRJNOME. Each method copies the shared value it needs onto
' the shared DAL inside a With block and then calls the DAL, so the caller sets the property
' first. Because all fields are Shared, values set through one instance drive calls made through
' another. Queries return Nothing on failure and U_sp_TransferProj returns False, and both cases
' are logged through LibraryError.
Imports Galravan.Library.Log
Imports LantaLia
Public Class GalravanDefBLL
    Private Shared LibraryError As LibraryError
    ''' <summary>
    ''' The constructor of every instance replaces this shared DAL with a new one, so a value an
    ''' earlier call copied onto the old DAL is not on the new one.
    ''' </summary>
    Private Shared GalravanDefDAL As GalravanDefDAL
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    ''' <summary>
    ''' Class name sent with every log entry. The error codes AENGEDEFBLL001, 002, 005 and 007 are
    ''' what tell the methods apart.
    ''' </summary>
    Private Shared mVar_NameClass As String = "AENGEDEFBLL"
    Private Shared mVar_PRJNOME As String
    Private Shared mVar_PRJTIPO As String
    Private Shared mVar_PRJDWG As String
    Private Shared mVar_PRJDWGNOME As String
    Private Shared mVar_DTCAD As String
    Private Shared mVar_ID As String
    Private Shared mVar_ID_CLIENTE As Integer
    Private Shared mVar_ID_USER As Integer

    Sub New()
        LibraryError = New LibraryError
        GalravanDefDAL = New GalravanDefDAL
    End Sub

    ''' <summary>
    ''' Copies only ID_USER onto the DAL. This method does not change ID, ID_CLIENTE or PRJNOME on
    ''' the DAL.
    ''' </summary>
    Public Function S_sp_GalravanDef_IdUser() As Object
        Dim dt As New DataTable
        Try
            If GalravanDefDAL Is Nothing Then GalravanDefDAL = New GalravanDefDAL
            With GalravanDefDAL
                .ID_USER = mVar_ID_USER
                dt = CType(.S_sp_GalravanDef_IdUser(), Object)
            End With
            Return dt
        Catch ex As Exception
            ' Code AENGEDEFBLL007 is also used by S_sp_GalravanDes_ProjNome, so only the message
            ' text tells the two failures apart.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de projetos e desenhos (Perfil) - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDEFBLL007", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Sends ID, which is a String here even though ID_USER and ID_CLIENTE are Integer, so the
    ''' caller passes the id as text.
    ''' </summary>
    Public Function S_sp_GalravanDef() As Object
        Dim dt As New DataTable
        Try
            If GalravanDefDAL Is Nothing Then GalravanDefDAL = New GalravanDefDAL
            With GalravanDefDAL
                .ID = mVar_ID
                dt = CType(.S_sp_GalravanDef(), Object)
            End With
            Return dt
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de projetos e desenhos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDEFBLL001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' ID_CLIENTE is an Integer, so if it was never set it reaches the DAL as 0 rather than
    ''' Nothing.
    ''' </summary>
    Public Function S_sp_GalravanDef_Cliente() As Object
        Dim dt As New DataTable
        Try
            If GalravanDefDAL Is Nothing Then GalravanDefDAL = New GalravanDefDAL
            With GalravanDefDAL
                .ID_CLIENTE = mVar_ID_CLIENTE
                dt = CType(.S_sp_GalravanDef_Cliente(), Object)
            End With
            Return dt
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de projetos de clientes - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDEFBLL005", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Filters by PRJNOME. A name that was never set reaches the DAL as Nothing.
    ''' </summary>
    Public Function S_sp_GalravanDes_ProjNome() As Object
        Dim dt As New DataTable
        Try
            If GalravanDefDAL Is Nothing Then GalravanDefDAL = New GalravanDefDAL
            With GalravanDefDAL
                .PRJNOME = mVar_PRJNOME
                dt = CType(.S_sp_GalravanDes_ProjNome(), Object)
            End With
            Return dt
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a dados por nome do projeto - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDEFBLL007", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Sends both ID and ID_USER, so both must be set before the call. For example, ID "15" with
    ''' ID_USER 3 passes those two values together to the DAL's transfer. The DAL result is returned
    ''' as it comes, with no cast.
    ''' </summary>
    Public Function U_sp_TransferProj() As Object
        Dim Result As Object
        Try
            If GalravanDefDAL Is Nothing Then GalravanDefDAL = New GalravanDefDAL

            With GalravanDefDAL
                .ID = mVar_ID
                .ID_USER = mVar_ID_USER

                Result = .U_sp_TransferProj()

            End With
            Return Result
        Catch ex As Exception
            ' Like the queries, a failure here is logged. The caller gets False instead of
            ' Nothing.
            LibraryError.CreateErrorGalravan(ex, "Erro ao transferir o projeto - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDEFBLL002", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' An Integer with default 0 until set, shared by all instances. Read by
    ''' S_sp_GalravanDef_IdUser and U_sp_TransferProj.
    ''' </summary>
    Public Property ID_USER As Integer
        Get
            Return mVar_ID_USER
        End Get
        Set(value As Integer)
            mVar_ID_USER = value
        End Set
    End Property

    Public Property ID_CLIENTE As Integer
        Get
            Return mVar_ID_CLIENTE
        End Get
        Set(value As Integer)
            mVar_ID_CLIENTE = value
        End Set
    End Property

    Public Property PRJNOME As String
        Get
            Return mVar_PRJNOME
        End Get
        Set(value As String)
            mVar_PRJNOME = value
        End Set
    End Property

    Public Property PRJTIPO As String
        Get
            Return mVar_PRJTIPO
        End Get
        Set(value As String)
            mVar_PRJTIPO = value
        End Set
    End Property

    Public Property PRJDWG As String
        Get
            Return mVar_PRJDWG
        End Get
        Set(value As String)
            mVar_PRJDWG = value
        End Set
    End Property

    Public Property PRJDWGNOME As String
        Get
            Return mVar_PRJDWGNOME
        End Get
        Set(value As String)
            mVar_PRJDWGNOME = value
        End Set
    End Property

    Public Property DTCAD As String
        Get
            Return mVar_DTCAD
        End Get
        Set(value As String)
            mVar_DTCAD = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as a String and copied unchanged to the DAL's ID by S_sp_GalravanDef and
    ''' U_sp_TransferProj.
    ''' </summary>
    Public Property ID As String
        Get
            Return mVar_ID
        End Get
        Set(value As String)
            mVar_ID = value
        End Set
    End Property

    ''' <summary>
    ''' Each holds its own name as text. _CLOSED and _VERSION have no matching property in this
    ''' class.
    ''' </summary>
    Public _PRJNOME As String = "PRJNOME"
    Public _PRJTIPO As String = "PRJTIPO"
    Public _PRJDWG As String = "PRJDWG"
    Public _PRJDWGNOME As String = "PRJDWGNOME"
    Public _CLOSED As String = "CLOSED"
    Public _ID As String = "ID"
    Public _VERSION As String = "VERSION"
    Public _ID_CLIENTE As String = "ID_CLIENTE"
    Public _ID_USER As String = "ID_USER"
End Class
