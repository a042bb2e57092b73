' Passes project-and-drawing queries from the caller to GalravanDesDAL: a full list, a list
' filtered by ID_CLIENTE, and a list filtered by ID. The constructor creates only the logger. The
' DAL is created on the first query and then kept in a Shared field, so later instances reuse it.
' All fields are Shared, so a property set through one instance is what the next query from any
' instance sends. Failures are logged through LibraryError and return Nothing.
Imports Galravan.Library.Log
Imports LantaLia
Public Class GalravanDesBLL
    Private Shared LibraryError As LibraryError
    ''' <summary>
    ''' Named LantaLia, like the imported namespace, but holding the GalravanDesDAL. The code here
    ''' uses the name as this DAL object.
    ''' </summary>
    Private Shared LantaLia As GalravanDesDAL
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    ''' <summary>
    ''' Class name for log entries. Codes AENGEDES001, 005 and 007 tell the methods apart, because
    ''' 005 and 007 share the same message text.
    ''' </summary>
    Private Shared mVar_NameClass As String = "AENGEDESBLL"
    Private Shared mVar_PRJNOME As String
    Private Shared mVar_PRJTIPO As String
    Private Shared mVar_PRJDWG As String
    Private Shared mVar_PRJDWGNOME As String
    Private Shared mVar_DTCAD As String
    Private Shared mVar_ID As String
    Private Shared mVar_ID_CLIENTE As Integer

    ''' <summary>
    ''' Does not touch the DAL, so an existing shared DAL keeps whatever values earlier calls set on
    ''' it.
    ''' </summary>
    Sub New()
        LibraryError = New LibraryError
    End Sub

    ''' <summary>
    ''' No property is copied to the DAL, so it runs its unfiltered list.
    ''' </summary>
    Public Function S_sp_GalravanDes() As Object
        Dim dt As New DataTable
        Try
            If LantaLia is nothing then LantaLia=New GalravanDesDAL
            dt = CType(LantaLia.S_sp_GalravanDes, Object)
            Return dt

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de projetos e desenhos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDES001", False, "", "suportetecnico@empresa.example", False)
            Return nothing
        Finally
        End Try
    End Function


    ''' <summary>
    ''' ID_CLIENTE is an Integer, so if it was never set it goes to the DAL as 0. The call inside
    ''' the With block names the field directly, which is the same object.
    ''' </summary>
    Public Function S_sp_GalravanDes_Cliente() As Object
        Dim dt As New DataTable
        Try
            If LantaLia is nothing then LantaLia=New GalravanDesDAL
            With LantaLia
                .ID_CLIENTE = mVar_ID_CLIENTE
                dt = CType(LantaLia.S_sp_GalravanDes_Cliente, Object)
            End With
            Return dt
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de projetos de clientes - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDES005", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Filters by the String ID. The logged text matches S_sp_GalravanDes_Cliente, so only the code
    ''' AENGEDES007 marks a failure as coming from this method.
    ''' </summary>
    Public Function S_sp_GalravanDes_IDProj() As Object
        Dim dt As New DataTable
        Try
            If LantaLia Is Nothing Then LantaLia = New GalravanDesDAL
            With LantaLia
                .ID = mVar_ID
                dt = CType(LantaLia.S_sp_GalravanDes_IDProj(), Object)
            End With
            Return dt
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de projetos de clientes - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEDES007", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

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

    Public Property ID As String
        Get
            Return mVar_ID
        End Get
        Set(value As String)
            mVar_ID = value
        End Set
    End Property

    ''' <summary>
    ''' Each holds the name of its matching property as text.
    ''' </summary>
    Public _PRJNOME As String = "PRJNOME"
    Public _PRJTIPO As String = "PRJTIPO"
    Public _PRJDWG As String = "PRJDWG"
    Public _PRJDWGNOME As String = "PRJDWGNOME"
    Public _DTCAD As String = "DTCAD"
    Public _ID As String = "ID"
    Public _ID_CLIENTE As String = "ID_CLIENTE"

End Class
