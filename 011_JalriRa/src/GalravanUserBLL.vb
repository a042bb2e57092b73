''' <summary>
''' Wraps GalravanUserDAL for user accounts. Every field is Shared, so a value set through one
''' instance is seen by all instances and is reused by later calls until it is overwritten.
''' </summary>
Public Class GalravanUserBLL

#Region "[DECLARAÇÃO DE OBJETOS]"
    ''' <summary>
    ''' Each New replaces the error object and the DAL for every instance, including instances
    ''' created before it.
    ''' </summary>
    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    Private Shared GalravanUserDAL As LantaLia.GalravanUserDAL
#End Region

#Region "[DECLARAÇÃO DE VARIAVEIS DA APLICAÇÃO]"
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared mVar_NameClass As String = "GalravanUserBLL"
#End Region

#Region "[DECLARAÇÃO DE VARIAVEIS]"
    ''' <summary>
    ''' ID_USER is a Double. As a Shared field it starts at 0 and stays 0 until some instance sets
    ''' it.
    ''' </summary>
    Private Shared mVar_ID_USER As Double
    Private Shared mVar_DES_USER As String
    Private Shared mVar_DES_PASS As String
    ''' <summary>
    ''' The query and insert/update methods copy this onto the DAL. D_sp_GalravanUser does not use
    ''' it.
    ''' </summary>
    Private Shared mVar_IDT_ATIVO As String
    Private Shared mVar_DES_OBS As String
    Private Shared mVar_DES_FIELD1 As String
    Private Shared mVar_DES_FIELD2 As String
#End Region

#Region "[DECLARAÇÃO DE POPRIEDADES DE VARIAVEIS DA CLASSE]"
    Public Property DES_USER() As String
        Get
            Return mVar_DES_USER
        End Get
        Set(value As String)
            mVar_DES_USER = value
        End Set
    End Property
    Public Property ID_USER() As Double
        Get
            Return mVar_ID_USER
        End Get
        Set(value As Double)
            mVar_ID_USER = value
        End Set
    End Property
    Public Property DES_PASS() As String
        Get
            Return mVar_DES_PASS
        End Get
        Set(value As String)
            mVar_DES_PASS = value
        End Set
    End Property
    Public Property DES_FIELD2() As String
        Get
            Return mVar_DES_FIELD2
        End Get
        Set(value As String)
            mVar_DES_FIELD2 = value
        End Set
    End Property
    Public Property DES_FIELD1() As String
        Get
            Return mVar_DES_FIELD1
        End Get
        Set(value As String)
            mVar_DES_FIELD1 = value
        End Set
    End Property
    Public Property DES_OBS() As String
        Get
            Return mVar_DES_OBS
        End Get
        Set(value As String)
            mVar_DES_OBS = value
        End Set
    End Property
    Public Property IDT_ATIVO() As String
        Get
            Return mVar_IDT_ATIVO
        End Get
        Set(value As String)
            mVar_IDT_ATIVO = value
        End Set
    End Property

#End Region

#Region "[DECLARAÇÃO DE NOMENCLATURA DE CAMPOS DA TABELA]"
    ''' <summary>
    ''' The field names held as text in writable instance fields. Each instance has its own copy,
    ''' unlike the Shared values above.
    ''' </summary>
    Public _ID_USER As String = "ID_USER"
    Public _DES_USER As String = "DES_USER"
    Public _DES_PASS As String = "DES_PASS"
    Public _IDT_ATIVO As String = "IDT_ATIVO"
    Public _DES_OBS As String = "DES_OBS"
    Public _DES_FIELD1 As String = "DES_FIELD1"
    Public _DES_FIELD2 As String = "DES_FIELD2"
#End Region

#Region "[CONSTRUTOR DA CLASSE]"
    Public Sub New()
        LibraryError = New Galravan.Library.Log.LibraryError
        GalravanUserDAL = New LantaLia.GalravanUserDAL
    End Sub
#End Region

#Region "[CONSULTA DE REGISTROS PARA EXIBIÇÂO]"

    ''' <summary>
    ''' Returns Object: the DataTable from the DAL, or Nothing if an exception was reported.
    ''' </summary>
    Public Function S_sp_GalravanUser()
        Dim mVar_DataTable As DataTable = New DataTable
        Try

            If GalravanUserDAL Is Nothing Then
                GalravanUserDAL = New LantaLia.GalravanUserDAL
            End If

            ' Only IDT_ATIVO is copied here, so any ID_USER an earlier call left on the shared DAL
            ' stays there. The DAL method takes no arguments, so its inputs can only be the
            ' properties set just before it.
            With GalravanUserDAL
                .IDT_ATIVO = mVar_IDT_ATIVO
                mVar_DataTable = .S_sp_GalravanUser
            End With

            Return mVar_DataTable
        Catch ex As Exception
            ' The exception goes to LibraryError.CreateErrorGalravan and is not rethrown.
            ' mVar_NameClass, "GalravanUserBLL", identifies the class in the report.
            LibraryError.CreateErrorGalravan(ex,
                                          "Erro ao consultar as informações relacionadas a lista de usuario/perfil - dados gerais !",
                                          False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEUSERDAL001",
                                          False, "", "suporte@support.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Sends both IDT_ATIVO and ID_USER, so set both (through any instance) before calling. An
    ''' ID_USER that was never set goes through as 0.
    ''' </summary>
    Public Function S_sp_GalravanUser_IdUser()
        Dim mVar_DataTable As DataTable = New DataTable
        Try

            If GalravanUserDAL Is Nothing Then
                GalravanUserDAL = New LantaLia.GalravanUserDAL
            End If

            With GalravanUserDAL
                .IDT_ATIVO = mVar_IDT_ATIVO
                .ID_USER = mVar_ID_USER
                mVar_DataTable = .S_sp_GalravanUser_IdUser
            End With

            Return mVar_DataTable
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex,
                                          "Erro ao consultar as informações relacionadas a lista de projetos de perfil/usuario - dados do usuario !",
                                          False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEUSERDAL005",
                                          False, "", "suporte@support.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Returns the DAL result as Object without conversion. On failure it returns 0 rather than
    ''' Nothing, unlike the other query methods.
    ''' </summary>
    Public Function S_sp_GalravanUser_MaxIdUser()
        Dim mVar_Retorno As Object
        Try

            If GalravanUserDAL Is Nothing Then
                GalravanUserDAL = New LantaLia.GalravanUserDAL
            End If

            With GalravanUserDAL
                .IDT_ATIVO = mVar_IDT_ATIVO
                mVar_Retorno = .S_sp_GalravanUser_MaxIdUser
            End With

            Return mVar_Retorno
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex,
                                          "Erro ao consultar as informações relacionadas a código de disponivel de usuario !",
                                          False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEUSERDAL001",
                                          False, "", "suporte@support.example", False)
            Return 0
        Finally

        End Try
    End Function

#End Region

#Region "[INSERT E UPDATE DE REGISTROS]"

    ''' <summary>
    ''' Copies all seven values onto the DAL and returns what IU_sp_GalravanUser gives back. Any
    ''' property not set since an earlier call still holds that call's value. For example, after
    ''' saving user 5 with DES_OBS "x", setting only ID_USER to 6 and DES_USER sends DES_OBS "x" for
    ''' user 6 as well.
    ''' </summary>
    Public Function IU_sp_GalravanUser()
        Dim mVar_Retorno As Object
        Try

            If GalravanUserDAL Is Nothing Then
                GalravanUserDAL = New LantaLia.GalravanUserDAL
            End If

            ' All seven assignments must come before the DAL call, because that call takes no
            ' arguments.
            With GalravanUserDAL
                .IDT_ATIVO = mVar_IDT_ATIVO
                .ID_USER = mVar_ID_USER
                .DES_USER = mVar_DES_USER
                .DES_PASS = mVar_DES_PASS
                .DES_OBS = mVar_DES_OBS
                .DES_FIELD1 = mVar_DES_FIELD1
                .DES_FIELD2 = mVar_DES_FIELD2

                mVar_Retorno = .IU_sp_GalravanUser
            End With

            Return mVar_Retorno
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex,
                                          "Restrição de atualização de dados de usuários - " & ex.Message,
                                          False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEUSERDAL002",
                                          False, "", "suporte@support.example", False)
            ' Returns Nothing on failure, whereas D_sp_GalravanUser returns False, so callers have
            ' to test each method's result differently.
            Return Nothing
        Finally

        End Try
    End Function

#End Region

#Region "[DELETE FÍSICO DE REGISTRO]"

    ''' <summary>
    ''' Sends ID_USER with IDT_ATIVO fixed to "F". The class's own IDT_ATIVO value is left
    ''' unchanged.
    ''' </summary>
    Public Function D_sp_GalravanUser()
        Dim mVar_Retorno As Object
        Try

            If GalravanUserDAL Is Nothing Then
                GalravanUserDAL = New LantaLia.GalravanUserDAL
            End If


            With GalravanUserDAL
                ' This writes "F" onto the shared DAL, where it stays until another method copies
                ' mVar_IDT_ATIVO over it. Every other method here does that before calling the
                ' DAL.
                .IDT_ATIVO = "F"
                .ID_USER = mVar_ID_USER
                mVar_Retorno = .D_sp_GalravanUser
            End With

            Return mVar_Retorno
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex,
                                          "Restrição de exclusão de dados de usuários - ",
                                          False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGEUSERDAL003",
                                          False, "", "suporte@support.example", False)
            ' On failure the result is False. On success it is the DAL's return value, passed back
            ' as Object.
            Return False
        Finally

        End Try
    End Function

#End Region

End Class
