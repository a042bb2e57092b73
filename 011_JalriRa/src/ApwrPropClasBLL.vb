''' <summary>
''' Fetches DataTables from LantaLia.ApwrPropClasDAL, either with no input or after copying the
''' CODCLAS value onto the DAL. Any exception is passed to LibraryError.CreateErrorGalravan instead
''' of being thrown to the caller. Every backing field is Shared, so a CODCLAS set through one
''' instance is the value every instance later sends. Set CODCLAS first, then call
''' S_sp_ApwrPropClas_CodClas. Both query methods return Nothing on failure, so check the result
''' before using it.
''' </summary>
Public Class ApwrPropClasBLL

#Region "[DECLARAÇÃO DE OBJETOS]"
    ''' <summary>
    ''' Creating any instance replaces both shared objects, and all existing instances then use the
    ''' new ones.
    ''' </summary>
    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    Private Shared ApwrPropClasDAL As LantaLia.ApwrPropClasDAL
#End Region

#Region "[DECLARAÇÃO DE VARIAVEIS DA APLICAÇÃO]"
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared mVar_NameClass As String = "APWRPROPCLASBLL"
#End Region

#Region "[DECLARAÇÃO DE VARIAVEIS]"
    ''' <summary>
    ''' Shared backing fields, one value per process. A string left unset reaches the DAL as
    ''' Nothing.
    ''' </summary>
    Private Shared mVar_CODCLAS As String
    Private Shared mVar_DES_FIELD As String
    Private Shared mVar_DES_XDATA As String
    Private Shared mVar_DES_ATT As String
#End Region

#Region "[DECLARAÇÃO DE POPRIEDADES DE VARIAVEIS DA CLASSE]"
    Public Property CODCLAS() As String
        Get
            Return mVar_CODCLAS
        End Get
        Set(value As String)
            mVar_CODCLAS = value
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
    Public Property DES_XDATA() As String
        Get
            Return mVar_DES_XDATA
        End Get
        Set(value As String)
            mVar_DES_XDATA = value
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
    ''' The field names held as text in writable instance fields. Unlike the Shared values above,
    ''' each instance keeps its own copy.
    ''' </summary>
    Public _CODCLAS As String = "CODCLAS"
    Public _DES_FIELD As String = "DES_FIELD"
    Public _DES_XDATA As String = "DES_XDATA"
    Public _DES_ATT As String = "DES_ATT"
#End Region

#Region "[CONSTRUTOR DA CLASSE]"
    Public Sub New()
        LibraryError = New Galravan.Library.Log.LibraryError
        ApwrPropClasDAL = New LantaLia.ApwrPropClasDAL
    End Sub
#End Region

#Region "[CONSULTA DE REGISTROS PARA EXIBIÇÂO]"

    ''' <summary>
    ''' Has no As clause, so it returns Object. The caller gets the DAL's DataTable, or Nothing if
    ''' an exception was reported.
    ''' </summary>
    Public Function S_sp_ApwrPropClas()
        Dim mVar_DataTable As DataTable = New DataTable
        Try

            ' Recreates the shared DAL only if it is Nothing. After any constructor call it is
            ' already set.
            If ApwrPropClasDAL Is Nothing Then
                ApwrPropClasDAL = New LantaLia.ApwrPropClasDAL
            End If

            mVar_DataTable = ApwrPropClasDAL.S_sp_ApwrPropClas


            Return mVar_DataTable
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex,
                                          "Erro ao consultar as informações relacionadas as classes de objetos - dados gerais !",
                                          False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRPROPCLASDAL001",
                                          False, "", "suporte@support.example", False)
            ' No rethrow happens, so a caller sees a failure only as Nothing.
            Return Nothing
        Finally

        End Try
    End Function

    Public Function S_sp_ApwrPropClas_CodClas()
        Dim mVar_DataTable As DataTable = New DataTable
        Try

            If ApwrPropClasDAL Is Nothing Then
                ApwrPropClasDAL = New LantaLia.ApwrPropClasDAL
            End If

            ' The DAL method is called without arguments, so CODCLAS must be on the DAL before the
            ' call. The value sent is the last one assigned through any instance.
            ApwrPropClasDAL.CODCLAS = mVar_CODCLAS
            mVar_DataTable = ApwrPropClasDAL.S_sp_ApwrPropClas_CodClas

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
