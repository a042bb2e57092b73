''' <summary>
''' Fetches DataTables from LantaLia.ApwrPropDAL, either with no input or after copying the DES_ATT
''' value onto the DAL. Any exception is passed to LibraryError.CreateErrorGalravan instead of
''' reaching the caller. Every backing field is Shared, so a DES_ATT set on one instance is what
''' every instance later sends. Set DES_ATT first, then call S_sp_ApwrPropClas_DesAtt. Both query
''' methods return Nothing on failure, so check the result before using it.
''' </summary>
Public Class ApwrPropBLL

#Region "[DECLARAÇÃO DE OBJETOS]"
    ''' <summary>
    ''' Each call to New replaces this object and the DAL below for all instances, including
    ''' instances created earlier.
    ''' </summary>
    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    Private Shared ApwrPropDAL As LantaLia.ApwrPropDAL
#End Region

#Region "[DECLARAÇÃO DE VARIAVEIS DA APLICAÇÃO]"
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared mVar_NameClass As String = "APWRPROPBLL"
#End Region

#Region "[DECLARAÇÃO DE VARIAVEIS]"
    ''' <summary>
    ''' These back the properties below. Being Shared, they hold one value for the whole process,
    ''' not one per instance.
    ''' </summary>
    Private Shared mVar_DES_DESCRIPTION As String
    Private Shared mVar_DES_FIELD As String
    Private Shared mVar_DES_DEFAULTVALUE As String
    Private Shared mVar_DES_ATT As String
#End Region

#Region "[DECLARAÇÃO DE POPRIEDADES DE VARIAVEIS DA CLASSE]"
    Public Property DES_DESCRIPTION() As String
        Get
            Return mVar_DES_DESCRIPTION
        End Get
        Set(value As String)
            mVar_DES_DESCRIPTION = value
        End Set
    End Property
    Public Property DES_FIELD() As String
        Get
            Return mVar_DES_FIELD
        End Get
        Set(value As String)
            mVar_DES_FIELD = value
        End Set
    End Property
    Public Property DES_DEFAULTVALUE() As String
        Get
            Return mVar_DES_DEFAULTVALUE
        End Get
        Set(value As String)
            mVar_DES_DEFAULTVALUE = value
        End Set
    End Property
    Public Property DES_ATT() As String
        Get
            Return mVar_DES_ATT
        End Get
        Set(value As String)
            mVar_DES_ATT = value
        End Set
    End Property
#End Region

#Region "[DECLARAÇÃO DE NOMENCLATURA DE CAMPOS DA TABELA]"
    ''' <summary>
    ''' These hold the field names as text. They are instance fields and not ReadOnly, so each
    ''' instance has its own copy and a caller may overwrite it.
    ''' </summary>
    Public _DES_DESCRIPTION As String = "DES_DESCRIPTION"
    Public _DES_FIELD As String = "DES_FIELD"
    Public _DES_DEFAULTVALUE As String = "DES_DEFAULTVALUE"
    Public _DES_ATT As String = "DES_ATT"
#End Region

#Region "[CONSTRUTOR DA CLASSE]"
    Public Sub New()
        LibraryError = New Galravan.Library.Log.LibraryError
        ApwrPropDAL = New LantaLia.ApwrPropDAL
    End Sub
#End Region

#Region "[CONSULTA DE REGISTROS PARA EXIBIÇÂO]"

    ''' <summary>
    ''' Declared without As, so it returns Object: the DAL's DataTable on success, or Nothing after
    ''' a failure.
    ''' </summary>
    Public Function S_sp_ApwrProp()
        Dim mVar_DataTable As DataTable = New DataTable
        Try

            ' Rebuilds the shared DAL only when it is Nothing. The constructor normally sets it
            ' already.
            If ApwrPropDAL Is Nothing Then
                ApwrPropDAL = New LantaLia.ApwrPropDAL
            End If

            mVar_DataTable = ApwrPropDAL.S_sp_ApwrProp


            Return mVar_DataTable
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex,
                                          "Erro ao consultar as informações relacionadas as classes de objetos - dados gerais !",
                                          False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRPROPCLASDAL001",
                                          False, "", "suporte@support.example", False)
            ' The exception is not rethrown, so Nothing is the only failure signal the caller
            ' gets.
            Return Nothing
        Finally

        End Try
    End Function

    Public Function S_sp_ApwrPropClas_DesAtt()
        Dim mVar_DataTable As DataTable = New DataTable
        Try

            If ApwrPropDAL Is Nothing Then
                ApwrPropDAL = New LantaLia.ApwrPropDAL
            End If

            ' The DAL method takes no arguments, so its input has to be copied onto the DAL before
            ' the call. The value is whatever DES_ATT was last set to on any instance, or Nothing
            ' if it was never set.
            ApwrPropDAL.DES_ATT = mVar_DES_ATT
            mVar_DataTable = ApwrPropDAL.S_sp_ApwrProp_DesAtt

            Return mVar_DataTable
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex,
                                         "Erro ao consultar as informações relacionadas a consulta de classes de objetos selecionado - " + ex.Message,
                                         False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRPROPCLASDAL003",
                                         False, "", "suporte@support.example", False)
            Return Nothing
        Finally

        End Try
    End Function

#End Region

End Class
