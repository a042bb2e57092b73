' Moves help-text records between callers and AeleHelpDAL through two reads and one
' insert-or-update. The reads are all entries and one entry by IDHELP. The insert-or-update copies
' all eight values onto the DAL. Every backing field here is Shared, so what one instance sets is
' what any instance sends next. Each instance keeps its own DAL object, created in the constructor
' and reused by every call, so values copied onto it by one call stay on it for later calls.
' Failures are logged and return Nothing.
Imports LantaLia
Imports Galravan.Library.Log

Public Class AeleHelpBLL
    '===============================
    ' Variáveis
    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared mVar_NameClass As String = "AELEHELPDAL"
    '==============================

    'Propriedades dos campos da tabela
    Private Shared mVar_IDHELP As String
    ''' <summary>
    ''' The backing fields are Shared while the properties are instance members. A value set through
    ''' one instance is seen and sent by all instances until it is overwritten.
    ''' </summary>
    Private Shared mVar_TXTTITULO As String
    Private Shared mVar_TXTHELP As String
    Private Shared mVar_TXTIMAGE As String
    Private Shared mVar_FIELD1 As String
    Private Shared mVar_FIELD2 As String
    Private Shared mVar_CODELE As String
    ''' <summary>
    ''' Integer key that reads 0 until set. IU_sp_AeleHelp always sends it, set or not.
    ''' </summary>
    Private Shared mVar_ID As Integer

    'Propriedades dos campos de include names dos componentes
    Public _IDHELP As String = "IDHELP"
    ''' <summary>
    ''' Column names as text for binding. These are plain instance fields, not constants.
    ''' </summary>
    Public _TXTTITULO As String = "TXTTITULO"
    Public _TXTHELP As String = "TXTHELP"
    Public _TXTIMAGE As String = "TXTIMAGE"
    Public _FIELD2 As String = "FIELD2"
    Public _FIELD1 As String = "FIELD1"
    Public _CODELE As String = "CODELE"
    Public _ID As String = "ID"

    'Propriedades dos campos da tabela
    Public Property ID() As Integer
        Get
            Return mVar_ID
        End Get
        Set(ByVal value As Integer)
            mVar_ID = value
        End Set
    End Property
    Public Property FIELD1() As String
        Get
            Return mVar_FIELD1
        End Get
        Set(ByVal value As String)
            mVar_FIELD1 = value
        End Set
    End Property
    Public Property CODELE() As String
        Get
            Return mVar_CODELE
        End Get
        Set(ByVal value As String)
            mVar_CODELE = value
        End Set
    End Property
    Public Property IDHELP() As String
        Get
            Return mVar_IDHELP
        End Get
        Set(ByVal value As String)
            mVar_IDHELP = value
        End Set
    End Property
    Public Property TXTTITULO() As String
        Get
            Return mVar_TXTTITULO
        End Get
        Set(ByVal value As String)
            mVar_TXTTITULO = value
        End Set
    End Property
    Public Property TXTHELP() As String
        Get
            Return mVar_TXTHELP
        End Get
        Set(ByVal value As String)
            mVar_TXTHELP = value
        End Set
    End Property
    Public Property TXTIMAGE() As String
        Get
            Return mVar_TXTIMAGE
        End Get
        Set(ByVal value As String)
            mVar_TXTIMAGE = value
        End Set
    End Property
    Public Property FIELD2() As String
        Get
            Return mVar_FIELD2
        End Get
        Set(ByVal value As String)
            mVar_FIELD2 = value
        End Set
    End Property

    'Propriedades para uso no DAL
    Dim AeleHelpDAL As AeleHelpDAL

    Public Sub New()
        ' Replaces the Shared logger for all instances and gives this instance its own DAL.
        LibraryError = New Galravan.Library.Log.LibraryError
        AeleHelpDAL = New LantaLia.AeleHelpDAL
    End Sub

    ''' <summary>
    ''' Retorna todos as ajudas ao sistema disponíveis
    ''' </summary>
    Public Function S_sp_AeleHelp()
        Dim Result As New DataTable
        Try
            ' The constructor already creates the DAL, so this guard only rebuilds it if the field
            ' is Nothing at call time.
            If AeleHelpDAL Is Nothing Then
                AeleHelpDAL = New AeleHelpDAL
            End If
            ' No filter is copied, so all help entries are requested.
            Result = AeleHelpDAL.S_sp_AeleHelp

            Return Result  ' sucesso
        Catch ex As Exception
            ' The error code AELEHELP0BLL01 belongs to this read. The keyed read and the
            ' insert-or-update share AELEHELP0BLL02.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos ajuda do sistema - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEHELP0BLL01", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' retorna uma ajuda de elemento baseado na chave do mesmo
    ''' </summary>
    Public Function S_sp_AeleHelp_IdHelp()
        Dim Result As New DataTable
        Try
            If AeleHelpDAL Is Nothing Then
                AeleHelpDAL = New AeleHelpDAL
            End If
            ' Reads the Shared IDHELP, so another instance's most recent setting is what gets
            ' sent.
            AeleHelpDAL.IDHELP = mVar_IDHELP
            Result = AeleHelpDAL.S_sp_AeleHelp_IdHelp

            Return Result  ' sucesso
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos ajuda do sistema - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEHELP0BLL02", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Retorna os dados relacionados a uma ajudas ao sistema conforme parâmetros fornecidos - procedimento de Inserção e Update
    ''' </summary>
    Public Function IU_sp_AeleHelp()
        ' Declared as Object so the DAL's return passes through without conversion.
        Dim result As Object
        Try
            If AeleHelpDAL Is Nothing Then
                AeleHelpDAL = New AeleHelpDAL
            End If
            With AeleHelpDAL
                ' All eight values are copied on every call, including ones never set (Nothing, or
                ' 0 for ID), and they may hold values left by another instance. Set every field
                ' before calling.
                .ID = mVar_ID
                .IDHELP = mVar_IDHELP
                .TXTTITULO = mVar_TXTTITULO
                .TXTHELP = mVar_TXTHELP
                .TXTIMAGE = mVar_TXTIMAGE
                .FIELD1 = mVar_FIELD1
                .FIELD2 = mVar_FIELD2
                .CODELE = mVar_CODELE
                ' Whether the record is inserted or updated is decided by the DAL, not here.
                result = .IU_sp_AeleHelp
            End With
            Return result  ' sucesso
        Catch ex As Exception
            ' Uses the same message and code as S_sp_AeleHelp_IdHelp, so a logged failure does not
            ' show whether a read or a write failed.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos ajuda do sistema - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEHELP0BLL02", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally

        End Try
    End Function

End Class
