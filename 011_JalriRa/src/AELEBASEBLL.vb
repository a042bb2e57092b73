' Wraps the element queries of AeleBaseDAL. Each query function builds a fresh AeleBaseDAL, copies
' onto it the instance filter it needs (CODELE, CODCLAS, CODGRP or the two list strings), calls
' the matching DAL method and hands back its result. A caller must therefore set the filter
' property on the same instance before calling the query. None of the query methods reads a
' property backed by a Shared field. The functions have no As clause, so each one returns Object
' and callers must cast the result, for example to DataTable.
Imports LantaLia
Imports Galravan.Library.Log

''' <summary>
''' Business layer over AeleBaseDAL. The query filter fields belong to each instance; the other backing
''' fields are Shared while the properties are instance members. A value set in one of those through
''' one instance is therefore seen by all instances until it is overwritten. Each query copies its
''' filter into a new DAL and runs it. On failure it logs the
''' error and returns Nothing, so callers must test for Nothing.
''' </summary>
Public Class AeleBaseBLL
    '===============================
    ' Variáveis
    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    ''' <summary>
    ''' Every method declares a local variable with this same name, so inside those methods the name
    ''' refers to the local DAL and not to this Shared field.
    ''' </summary>
    Private Shared AELEBASEDAL As LantaLia.AeleBaseDAL
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    ''' <summary>
    ''' This value is passed as the class name to the logger in every catch block of this class.
    ''' </summary>
    Private Shared mVar_NameClass As String = "AELEBASEDAL"
    '==============================
    'Propriedades dos campos da tabela 
    Private mVar_CODCLAS As String
    ''' <summary>
    ''' CODELE, CODCLAS, CODGRP and the two list fields are per instance, and they are the only
    ''' backing fields the query methods read.
    ''' </summary>
    Private mVar_CODELE As String
    ''' <summary>
    ''' The Shared fields from here on only hold values set through their properties. They pass
    ''' values between callers and are never copied onto a DAL in this class.
    ''' </summary>
    Private Shared mVar_ELEMENU As String
    Private Shared mVar_ELELEG As String
    Private Shared mVar_CODTUB As String
    Private Shared mVar_ERASED As Boolean
    ''' <summary>
    ''' Defaults to 0 when it has not been set, and in that case 0 is the filter S_sp_AeleBase_Grupo
    ''' sends.
    ''' </summary>
    Private mVar_CODGRP As Integer
    Private Shared mVar_ELENOME As String
    Private Shared mVar_ID As String
    Private Shared mVar_CODLAY As String
    Private Shared mVar_ELECOR As String
    Private Shared mVar_ELEESC As String
    Private Shared mVar_ELELTYPE As String
    Private Shared mVar_ELELTWID As Double
    Private Shared mVar_ELEDLINE As Double
    ''' <summary>
    ''' Passed to the DAL unchanged, so the DAL decides its format. Both S_sp_AeleBase_ListCodEle
    ''' and S_sp_AeleBase_ListCodClas read it.
    ''' </summary>
    Private mVar_CODELELIST As String
    ''' <summary>
    ''' Only S_sp_AeleBase_ListCodClas reads this list.
    ''' </summary>
    Private mVar_CODCLASLIST As String
    'Propriedades da lista de nomes contidos na classe do database
    Public Property CODCLASLIST() As String
        Get
            Return mVar_CODCLASLIST
        End Get
        Set(ByVal value As String)
            mVar_CODCLASLIST = value
        End Set
    End Property

    Public Property CODELELIST() As String
        Get
            Return mVar_CODELELIST
        End Get
        Set(ByVal value As String)
            mVar_CODELELIST = value
        End Set
    End Property

    'Propriedades da lista de nomes contidos na tabela do database
    Public _CODELE As String = "CODELE"
    ''' <summary>
    ''' Public instance fields that hold table column names as text, for example _CODCLAS =
    ''' "CODCLAS", for callers that bind grids or combos. They are not constants, so any caller can
    ''' overwrite them on its own instance.
    ''' </summary>
    Public _CODCLAS As String = "CODCLAS"
    Public _ELEMENU As String = "ELEMENU"
    Public _ELELEG As String = "ELELEG"
    Public _ELELTWID As String = "ELELTWID"
    Public _CODTUB As String = "CODTUB"
    Public _ELEDLINE As String = "ELEDLINE"
    Public _ELENOME As String = "ELENOME"
    Public _ID As String = "ID"
    Public _CODLAY As String = "CODLAY"
    Public _ELECOR As String = "ELECOR"
    Public _ELEESC As String = "ELEESC"
    Public _ELELTYPE As String = "ELELTYPE"
    Public _ERASED As String = "ERASED"
    Public _CODGRP As String = "CODGRP"
    'Propriedades públicas para uso de todos os métodos no DAL	
    Public Property CODGRP() As Integer
        Get
            Return mVar_CODGRP
        End Get
        Set(ByVal value As Integer)
            mVar_CODGRP = value
        End Set
    End Property


    Public Property ERASED() As Boolean
        Get
            Return mVar_ERASED
        End Get
        Set(ByVal value As Boolean)
            mVar_ERASED = value
        End Set
    End Property

    Public Property ELEDLINE() As Double
        Get
            Return mVar_ELEDLINE
        End Get
        Set(ByVal value As Double)
            mVar_ELEDLINE = value
        End Set
    End Property

    Public Property ELENOME() As String
        Get
            Return mVar_ELENOME
        End Get
        Set(ByVal value As String)
            mVar_ELENOME = value
        End Set
    End Property


    Public Property CODLAY() As String
        Get
            Return mVar_CODLAY
        End Get
        Set(ByVal value As String)
            mVar_CODLAY = value
        End Set
    End Property


    Public Property ELECOR() As String
        Get
            Return mVar_ELECOR
        End Get
        Set(ByVal value As String)
            mVar_ELECOR = value
        End Set
    End Property


    Public Property ELEESC() As String
        Get
            Return mVar_ELEESC
        End Get
        Set(ByVal value As String)
            mVar_ELEESC = value
        End Set
    End Property


    Public Property ELELTYPE() As String
        Get
            Return mVar_ELELTYPE
        End Get
        Set(ByVal value As String)
            mVar_ELELTYPE = value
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

    Public Property CODCLAS() As String
        Get
            Return mVar_CODCLAS
        End Get
        Set(ByVal value As String)
            mVar_CODCLAS = value
        End Set
    End Property

    Public Property ELEMENU() As String
        Get
            Return mVar_ELEMENU
        End Get
        Set(ByVal value As String)
            mVar_ELEMENU = value
        End Set
    End Property

    Public Property ELELEG() As String
        Get
            Return mVar_ELELEG
        End Get
        Set(ByVal value As String)
            mVar_ELELEG = value
        End Set
    End Property


    Public Property ELELTWID() As Double
        Get
            Return mVar_ELELTWID
        End Get
        Set(ByVal value As Double)
            mVar_ELELTWID = value
        End Set
    End Property

    Public Property CODTUB() As String
        Get
            Return mVar_CODTUB
        End Get
        Set(ByVal value As String)
            mVar_CODTUB = value
        End Set
    End Property

    'Propriedades para uso no DAL
    Public Property ID() As String
        Get
            Return mVar_ID
        End Get
        Set(ByVal value As String)
            mVar_ID = value
        End Set
    End Property

    Public Sub New()
        ' Every new instance replaces the Shared logger, so all instances log through the one
        ' created most recently. The query methods are instance members, so a constructor has
        ' always run before a catch block uses it.
        LibraryError = New Galravan.Library.Log.LibraryError
    End Sub

    ''' <summary>
    ''' Consulta pelo próximo código elementar disponível
    ''' </summary>
    Public Function S_sp_AeleBase_NextCodEle()
        ' A fresh DAL is made on every call, so nothing set on a DAL in an earlier call carries
        ' over.
        Dim AELEBASEDAL As New LantaLia.AeleBaseDAL
        Dim NextCodEle As String
        Try
            ' The DAL result is assigned to a String and then returned as Object. If the DAL
            ' returns Nothing, the caller gets Nothing, the same value the catch block returns.
            NextCodEle = AELEBASEDAL.S_sp_AeleBase_NextCodEle
            Return NextCodEle  ' sucesso
        Catch ex As Exception
            ' The same error code is used by S_sp_AeleBase, so the code alone does not tell the
            ' two failures apart.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos objetos do banco de dados - Next CodEle !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEBASEBLL001", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally
            ' Finally runs after the Return value has been captured, so clearing the local does
            ' not change what the caller receives.
            AELEBASEDAL = Nothing
        End Try
    End Function


    Public Function S_sp_AeleBase()
        Dim AELEBASEDAL As New LantaLia.AeleBaseDAL
        ' On success this empty table is replaced by the object the DAL returns, so the caller
        ' never sees it.
        Dim Result As New DataTable
        Try
            ' No filter is copied here, so this is the unfiltered general query.
            Result = AELEBASEDAL.S_sp_AeleBase
            Return Result  ' sucesso
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos objetos do banco de dados - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEBASEBLL001", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally
            AELEBASEDAL = Nothing
        End Try
    End Function

    Public Function S_sp_AeleBase_ListCodEle()
        Dim AELEBASEDAL As New LantaLia.AeleBaseDAL
        Dim Result As New DataTable
        Try
            ' If CODELELIST was never set on this instance, Nothing is sent as the list.
            AELEBASEDAL.CODELELIST = mVar_CODELELIST
            Result = AELEBASEDAL.S_sp_AeleBase_ListCodEle
            Return Result  ' sucesso
        Catch ex As Exception
            ' AELEBASEBLL004 is shared by this method, S_sp_AeleBase_ListCodClas and
            ' S_sp_AeleBase_ListEleNome_FotoVoltaico.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos objetos para fotovolt personalizado - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEBASEBLL004", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally
            AELEBASEDAL = Nothing
        End Try
    End Function

    Public Function S_sp_AeleBase_ListCodClas()
        Dim AELEBASEDAL As New LantaLia.AeleBaseDAL
        Dim Result As New DataTable
        Try
            ' Both lists are copied before the call, and their order does not matter. Setting only
            ' CODCLASLIST still sends whatever CODELELIST this instance last held.
            AELEBASEDAL.CODCLASLIST = mVar_CODCLASLIST
            AELEBASEDAL.CODELELIST = mVar_CODELELIST
            Result = AELEBASEDAL.S_sp_AeleBase_ListCodClas
            Return Result  ' sucesso
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos objetos para fotovolt personalizado classes - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEBASEBLL004", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally
            AELEBASEDAL = Nothing
        End Try
    End Function

    Public Function S_sp_AeleBase_Grupo()
        Dim AELEBASEDAL As New LantaLia.AeleBaseDAL
        Dim Result As New DataTable
        Try
            ' An unset CODGRP sends 0.
            AELEBASEDAL.CODGRP = mVar_CODGRP
            Result = AELEBASEDAL.S_sp_AeleBase_Grupo
            Return Result  ' sucesso
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos objetos do banco de dados - busca por grupos de objetos!", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEBASEBLL003", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally
            AELEBASEDAL = Nothing
        End Try
    End Function

    Public Function S_sp_AeleBase_CodEle()
        Dim AELEBASEDAL As New LantaLia.AeleBaseDAL
        Dim Result As New DataTable
        Try
            ' Sends this instance's CODELE. Nothing is sent if the property was never set.
            AELEBASEDAL.CODELE = mVar_CODELE
            Result = AELEBASEDAL.S_sp_AeleBase_CodEle
            Return Result  ' sucesso
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos objetos do banco de dados - detalhamento de objetos !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEBASEBLL002", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally
            AELEBASEDAL = Nothing
        End Try
    End Function

    Public Function S_sp_AeleBase_CodClas()
        Dim AELEBASEDAL As New LantaLia.AeleBaseDAL
        Dim Result As New DataTable
        Try
            ' Sends this instance's CODCLAS. Nothing is sent if the property was never set.
            AELEBASEDAL.CODCLAS = mVar_CODCLAS
            Result = AELEBASEDAL.S_sp_AeleBase_CodClas
            Return Result  ' sucesso
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos objetos do banco de dados - consulta de classes !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEBASEBLL008", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally
            AELEBASEDAL = Nothing
        End Try
    End Function

    Public Function S_sp_AeleBase_ListEleNome_FotoVoltaico()
        Dim AELEBASEDAL As New LantaLia.AeleBaseDAL
        Dim Result As New DataTable
        Try
            ' This uses the same CODCLAS that S_sp_AeleBase_CodClas reads.
            AELEBASEDAL.CODCLAS = mVar_CODCLAS
            Result = AELEBASEDAL.S_sp_AeleBase_ListEleNome_FotoVoltaico
            Return Result  ' sucesso
        Catch ex As Exception
            ' Uses the same code, AELEBASEBLL004, as the two list queries.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos objetos do banco de dados - consulta de classes de objetos fotovoltaico !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEBASEBLL004", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally
            AELEBASEDAL = Nothing
        End Try
    End Function


End Class
