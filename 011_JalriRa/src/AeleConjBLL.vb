' Passes requests about CODCOMP/CODINSU links from the caller to AeleConjDAL. The caller sets the
' properties, then calls a query or the insert/update, which copies the needed values onto the DAL
' object and returns the DAL's result. Every field is Shared, so all instances share one set of
' values and one DAL object, and each new instance replaces the shared logger and DAL. A failure
' is logged through LibraryError, and the caller gets Nothing instead of an exception.
Imports Galravan.Library.Log
Imports LantaLia
Public Class AeleConjBLL
    ''' <summary>
    ''' Shared like every field here, so constructing any instance replaces the logger that all
    ''' instances use.
    ''' </summary>
    Private Shared LibraryError As LibraryError
    Private Shared mVar_AeleConjDAL As AeleConjDAL
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    ''' <summary>
    ''' Sent as the class name with every log entry from this class. No code here assigns
    ''' mVar_NameApplication or mVar_NameOwner, so they are sent as Nothing beside it.
    ''' </summary>
    Private Shared mVar_NameClass As String = "AELECONJDAL"
    Private Shared mVar_CODCOMP As String
    Private Shared mVar_CODINSU As String
    ''' <summary>
    ''' Backs the Double property INSUQTE, so a value set there is stored as text and converted back
    ''' to Double when it is read.
    ''' </summary>
    Private Shared mVar_INSUQTE As String

    Sub New()
        LibraryError = New LibraryError
        mVar_AeleConjDAL = New AeleConjDAL
    End Sub


    ''' <summary>
    ''' Returns the DAL's table without setting any filter on it.
    ''' </summary>
    Public Function S_sp_AeleConj() As Object
        Dim dt As New DataTable
        Try
            If mVar_AeleConjDAL Is Nothing Then mVar_AeleConjDAL = New AeleConjDAL
            dt = CType(mVar_AeleConjDAL.S_sp_AeleConj, Object)
            Return dt
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a conjuntos e insumos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECONJDAL001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    Public Function S_sp_AeleConj_CodComp() As Object
        Dim dt As New DataTable
        Try
            If mVar_AeleConjDAL Is Nothing Then mVar_AeleConjDAL = New AeleConjDAL
            ' CODCOMP is handed over first, so the DAL lists only the links of that composition.
            mVar_AeleConjDAL.CODCOMP = mVar_CODCOMP
            dt = CType(mVar_AeleConjDAL.S_sp_AeleConj_CodComp, Object)
            Return dt
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a insumos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECONJDAL001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Copies all three shared values onto the DAL before the call, so CODCOMP, CODINSU and INSUQTE
    ''' must be set first. Any value left from earlier use of any instance is sent as it stands. The
    ''' DAL result is cast to Boolean, but a failure returns Nothing rather than False.
    ''' </summary>
    Public Function IU_sp_AeleConj() As Object
        Dim bl As Boolean = False
        Try
            If mVar_AeleConjDAL Is Nothing Then mVar_AeleConjDAL = New AeleConjDAL
            mVar_AeleConjDAL.CODCOMP = mVar_CODCOMP
            mVar_AeleConjDAL.CODINSU = mVar_CODINSU
            mVar_AeleConjDAL.INSUQTE = mVar_INSUQTE
            bl = CType(mVar_AeleConjDAL.IU_sp_AeleConj(), Boolean)
            Return bl

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro de inserção de dados de conj - composições e inusmos!", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECONJDAL001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Being Shared, a value written through one instance is the one every instance reads and
    ''' IU_sp_AeleConj sends.
    ''' </summary>
    Public Property INSUQTE As Double
        Get
            Return mVar_INSUQTE
        End Get
        Set(value As Double)
            mVar_INSUQTE = value
        End Set
    End Property

    Public Property CODCOMP As String
        Get
            Return mVar_CODCOMP
        End Get
        Set(value As String)
            mVar_CODCOMP = value
        End Set
    End Property

    Public Property CODINSU As String
        Get
            Return mVar_CODINSU
        End Get
        Set(value As String)
            mVar_CODINSU = value
        End Set
    End Property

    ''' <summary>
    ''' Each holds its own property name as text. Unlike the properties, these are per instance.
    ''' </summary>
    Public _CODCOMP As String = "CODCOMP"
    Public _CODINSU As String = "CODINSU"
    Public _INSUQTE As String = "INSUQTE"



End Class
