' Holds the column values of one AELECIR record as properties and runs three lookups through an
' AeleCirDAL object. Callers set CIRQDC and ID, and also CIRCOD for two of the lookups, then call
' a query method. Each query method copies those values onto the DAL object, calls the DAL method
' of the same name and returns the DataTable it gets back. Every property keeps its value in a
' Shared field, so all instances of the class read and write one common set of values. Failures
' are logged through LibraryError and returned as Nothing rather than thrown.
Imports System.Data.SqlClient

Imports LantaLia
Imports Galravan.Library.Log
Imports Galravan.Library.Component

''' <summary>
''' No constructor is declared, so creating an instance only runs the field initializers below. Each
''' new object therefore gets its own logger and its own DAL object, while the property values it
''' exposes are the same ones every other instance sees.
''' </summary>
Public Class AELECIRBLL

    '-- Object of LibraryError as Tipo de Log
    Private LibraryError As New Galravan.Library.Log.LibraryError
    '-- Dim mVar_NameApplication as Name of Application
    Private mVar_NameApplication As String
    '-- Dim mVar_NameOwner as Name of Assembly
    Private mVar_NameOwner As String

    Dim FormatoData As String

#Region "Property Tables"
    ''' <summary>
    ''' Public, writable instance field holding the name of the table that the column-name strings
    ''' below belong to. The query methods pass only property values to the DAL, not this name.
    ''' </summary>
    Public _TableName As String = "AELECIR"
    ''' <summary>
    ''' Public, so a caller may replace this object or set it to Nothing. Every query method checks
    ''' for Nothing and builds a new AeleCirDAL before its With block, so a cleared field does not
    ''' cause a null reference there.
    ''' </summary>
    Public AELECIRDAL As New AeleCirDAL
#End Region

#Region "Property Fields"
    ''' <summary>
    ''' Column name for the ID property. This field and every string after it in the region are
    ''' public instance fields whose value is their own name without the leading underscore; for
    ''' example, _CIRCOD holds "CIRCOD".
    ''' </summary>
    Public _ID As String = "ID" 'Original
    Public _CIRQDC As String = "CIRQDC" 'Original
    Public _CIRCOD As String = "CIRCOD" 'Original
    Public _CIRDESC As String = "CIRDESC" 'Original
    Public _CIRPOTW As String = "CIRPOTW" 'Original
    Public _CIRPOTVA As String = "CIRPOTVA" 'Original
    Public _CIRFP As String = "CIRFP" 'Original
    Public _CIRFD As String = "CIRFD" 'Original
    Public _CIRDEM As String = "CIRDEM" 'Original
    Public _CIRTEN As String = "CIRTEN" 'Original
    Public _CIRNFA As String = "CIRNFA" 'Original
    Public _CIRFAS As String = "CIRFAS" 'Original
    Public _CIRNNE As String = "CIRNNE" 'Original
    Public _CIRNEU As String = "CIRNEU" 'Original
    Public _CIRNTE As String = "CIRNTE" 'Original
    Public _CIRTER As String = "CIRTER" 'Original
    Public _CIRPROT As String = "CIRPROT" 'Original
    Public _CIRFA As String = "CIRFA" 'Original
    Public _CIRFB As String = "CIRFB" 'Original
    Public _CIRFC As String = "CIRFC" 'Original
    Public _CIRREP As String = "CIRREP" 'Original
    Public _CIRCOND As String = "CIRCOND" 'Original
    Public _CIRESQ As String = "CIRESQ" 'Original
    Public _CIRNCIR As String = "CIRNCIR" 'Original
    Public _CIRMAN As String = "CIRMAN" 'Original
    Public _CIRIP As String = "CIRIP" 'Original
    Public _CIRF1 As String = "CIRF1" 'Original
    Public _CIRF2 As String = "CIRF2" 'Original
    Public _CIRF3 As String = "CIRF3" 'Original
    Public _CIRORDBF As String = "CIRORDBF" 'Original
    Public _CIRESQTIPO As String = "CIRESQTIPO" 'Original
    Public _CIRINTER As String = "CIRINTER" 'Original
    Public _CIRLEN As String = "CIRLEN" 'Original
    Public _CIRQTMAX As String = "CIRQTMAX" 'Original
    Public _CIRSCRIT As String = "CIRSCRIT" 'Original
    Public _CIRCTESP As String = "CIRCTESP" 'Original
    Public _CIRESPAC As String = "CIRESPAC" 'Original
    Public _CIRDIST As String = "CIRDIST" 'Original
    Public _CIRDISPO As String = "CIRDISPO" 'Original
    Public _CIRCAMAD As String = "CIRCAMAD" 'Original
    Public _CIRNROCA As String = "CIRNROCA" 'Original
    Public _CIRTEMP As String = "CIRTEMP" 'Original
    Public _CIRMAG As String = "CIRMAG" 'Original
    Public _CIRSMIN As String = "CIRSMIN" 'Original
    Public _CIRSMCOD As String = "CIRSMCOD" 'Original
    Public _CIRNCIRPAR As String = "CIRNCIRPAR" 'Original
    Public _CIRTIPO As String = "CIRTIPO" 'Original
    Public _CIRNXFAS As String = "CIRNXFAS" 'Original
    Public _CIRNXNEU As String = "CIRNXNEU" 'Original
    Public _CIRNXTER As String = "CIRNXTER" 'Original
    Public _CIRFCORIN As String = "CIRFCORIN" 'Original
    Public _CIRCRITQT As String = "CIRCRITQT" 'Original
    Public _CIRCRITPS As String = "CIRCRITPS" 'Original
    Public _CIRCRITCC As String = "CIRCRITCC" 'Original
    Public _CIRCRITCI As String = "CIRCRITCI" 'Original
    Public _CIRSOCC As String = "CIRSOCC" 'Original
    Public _CIRLOCC As String = "CIRLOCC" 'Original
    Public _CIRIKOCC As String = "CIRIKOCC" 'Original
    Public _CIRVALCC As String = "CIRVALCC" 'Original
    Public _CIRMANCOD As String = "CIRMANCOD" 'Original
    Public _CIRCALCONS As String = "CIRCALCONS" 'Original
    Public _CIRCONSDEC As String = "CIRCONSDEC" 'Original
    Public _CIRNCARGAS As String = "CIRNCARGAS" 'Original
    Public _CIRMANCD As String = "CIRMANCD" 'Original
    Public _CIRMANREF As String = "CIRMANREF" 'Original
    Public _CIRNCIRPCAM As String = "CIRNCIRPCAM" 'Original
    Public _CIRNCAMHORIZ As String = "CIRNCAMHORIZ" 'Original
    Public _CIRRESISTTERM As String = "CIRRESISTTERM" 'Original
    Public _CIRQTESPAC As String = "CIRQTESPAC" 'Original
    Public _CIRESQATER As String = "CIRESQATER" 'Original
    Public _CIRHAR As String = "CIRHAR" 'Original
    Public _CIRDPKEY As String = "CIRDPKEY" 'Original
    Public _CIRDR As String = "CIRDR" 'Original
    Public _CIRDPS As String = "CIRDPS" 'Original

    ''' <summary>
    ''' _ESQDES and _CABO, like _DESCOND below, name columns that have no matching property in this
    ''' class. A caller can use these names only directly, for example to index a row, and not
    ''' through a typed property.
    ''' </summary>
    Public _ESQDES As String = "ESQDES" 'Original
    Public _CABO As String = "CABO" 'Original

    Public _DESCOND As String = "DESCOND" 'Original
#End Region

#Region "Property Set and Get"

    ''' <summary>
    ''' ID is the only Integer property. It is one of the inputs every query method sends to the
    ''' DAL. Left unset, it reads back as 0, so a query made before it is assigned sends ID = 0.
    ''' </summary>
    Public Property ID As Integer
        Get
            Return mVar_ID
        End Get
        Set(ByVal Value As Integer)
            mVar_ID = Value
        End Set
    End Property

    ''' <summary>
    ''' Backing field declared below its property. Like every mVar_ value field in this region it is
    ''' Shared, so it belongs to the class and not to an object. Two AELECIRBLL instances therefore
    ''' cannot hold different IDs at the same time.
    ''' </summary>
    Private Shared mVar_ID As Integer
    ''' <summary>
    ''' CIRQDC is sent to the DAL by all three query methods. As a String it starts as Nothing, so a
    ''' query made before it is assigned passes Nothing to the DAL's CIRQDC.
    ''' </summary>
    Public Property CIRQDC As String
        Get
            Return mVar_CIRQDC
        End Get
        Set(ByVal Value As String)
            mVar_CIRQDC = Value
        End Set
    End Property

    Private Shared mVar_CIRQDC As String

    ''' <summary>
    ''' Only S_sp_AeleCir_CirCod and S_sp_AeleCir_MemorialDimens read CIRCOD. Changing it has no
    ''' effect on what S_sp_AeleCir sends to the DAL.
    ''' </summary>
    Public Property CIRCOD As String
        Get
            Return mVar_CIRCOD
        End Get
        Set(ByVal Value As String)
            mVar_CIRCOD = Value
        End Set
    End Property

    Private Shared mVar_CIRCOD As String

    ''' <summary>
    ''' From this property on, the class only stores and returns values. None of the three query
    ''' methods copies them to the DAL, so assigning them does not change the input of any lookup
    ''' made here.
    ''' </summary>
    Public Property CIRDESC As String
        Get
            Return mVar_CIRDESC
        End Get
        Set(ByVal Value As String)
            mVar_CIRDESC = Value
        End Set
    End Property

    Private Shared mVar_CIRDESC As String

    ''' <summary>
    ''' Numeric columns are typed Double. An unassigned Double property reads back as 0 rather than
    ''' Nothing, so through the property alone a caller cannot tell an unset value from a stored
    ''' zero.
    ''' </summary>
    Public Property CIRPOTW As Double
        Get
            Return mVar_CIRPOTW
        End Get
        Set(ByVal Value As Double)
            mVar_CIRPOTW = Value
        End Set
    End Property

    Private Shared mVar_CIRPOTW As Double

    Public Property CIRPOTVA As Double
        Get
            Return mVar_CIRPOTVA
        End Get
        Set(ByVal Value As Double)
            mVar_CIRPOTVA = Value
        End Set
    End Property

    Private Shared mVar_CIRPOTVA As Double

    Public Property CIRFP As Double
        Get
            Return mVar_CIRFP
        End Get
        Set(ByVal Value As Double)
            mVar_CIRFP = Value
        End Set
    End Property

    Private Shared mVar_CIRFP As Double

    Public Property CIRFD As Double
        Get
            Return mVar_CIRFD
        End Get
        Set(ByVal Value As Double)
            mVar_CIRFD = Value
        End Set
    End Property

    Private Shared mVar_CIRFD As Double

    Public Property CIRDEM As Double
        Get
            Return mVar_CIRDEM
        End Get
        Set(ByVal Value As Double)
            mVar_CIRDEM = Value
        End Set
    End Property

    Private Shared mVar_CIRDEM As Double

    Public Property CIRTEN As Double
        Get
            Return mVar_CIRTEN
        End Get
        Set(ByVal Value As Double)
            mVar_CIRTEN = Value
        End Set
    End Property

    Private Shared mVar_CIRTEN As Double

    ''' <summary>
    ''' Count-like values such as this one are also held as Double, not Integer. Whatever is
    ''' assigned, for example 3.5, is stored and returned unchanged, with no rounding or range check
    ''' in the setter.
    ''' </summary>
    Public Property CIRNFA As Double
        Get
            Return mVar_CIRNFA
        End Get
        Set(ByVal Value As Double)
            mVar_CIRNFA = Value
        End Set
    End Property

    Private Shared mVar_CIRNFA As Double

    Public Property CIRFAS As Double
        Get
            Return mVar_CIRFAS
        End Get
        Set(ByVal Value As Double)
            mVar_CIRFAS = Value
        End Set
    End Property

    Private Shared mVar_CIRFAS As Double

    Public Property CIRNNE As Double
        Get
            Return mVar_CIRNNE
        End Get
        Set(ByVal Value As Double)
            mVar_CIRNNE = Value
        End Set
    End Property

    Private Shared mVar_CIRNNE As Double

    Public Property CIRNEU As Double
        Get
            Return mVar_CIRNEU
        End Get
        Set(ByVal Value As Double)
            mVar_CIRNEU = Value
        End Set
    End Property

    Private Shared mVar_CIRNEU As Double

    Public Property CIRNTE As Double
        Get
            Return mVar_CIRNTE
        End Get
        Set(ByVal Value As Double)
            mVar_CIRNTE = Value
        End Set
    End Property

    Private Shared mVar_CIRNTE As Double

    Public Property CIRTER As Double
        Get
            Return mVar_CIRTER
        End Get
        Set(ByVal Value As Double)
            mVar_CIRTER = Value
        End Set
    End Property

    Private Shared mVar_CIRTER As Double

    Public Property CIRPROT As Double
        Get
            Return mVar_CIRPROT
        End Get
        Set(ByVal Value As Double)
            mVar_CIRPROT = Value
        End Set
    End Property

    Private Shared mVar_CIRPROT As Double

    Public Property CIRFA As Double
        Get
            Return mVar_CIRFA
        End Get
        Set(ByVal Value As Double)
            mVar_CIRFA = Value
        End Set
    End Property

    Private Shared mVar_CIRFA As Double

    Public Property CIRFB As Double
        Get
            Return mVar_CIRFB
        End Get
        Set(ByVal Value As Double)
            mVar_CIRFB = Value
        End Set
    End Property

    Private Shared mVar_CIRFB As Double

    Public Property CIRFC As Double
        Get
            Return mVar_CIRFC
        End Get
        Set(ByVal Value As Double)
            mVar_CIRFC = Value
        End Set
    End Property

    Private Shared mVar_CIRFC As Double

    ''' <summary>
    ''' String properties such as this one start as Nothing until assigned, unlike the Double
    ''' properties, which start at 0. Code that concatenates or compares them has to allow for
    ''' Nothing.
    ''' </summary>
    Public Property CIRCOND As String
        Get
            Return mVar_CIRCOND
        End Get
        Set(ByVal Value As String)
            mVar_CIRCOND = Value
        End Set
    End Property

    Private Shared mVar_CIRCOND As String

    Public Property CIRESQ As String
        Get
            Return mVar_CIRESQ
        End Get
        Set(ByVal Value As String)
            mVar_CIRESQ = Value
        End Set
    End Property

    Private Shared mVar_CIRESQ As String

    ''' <summary>
    ''' Because the backing field is Shared, setting CIRNCIR = 3 through one instance means any
    ''' other instance also reads 3, until some instance assigns a new value.
    ''' </summary>
    Public Property CIRNCIR As Double
        Get
            Return mVar_CIRNCIR
        End Get
        Set(ByVal Value As Double)
            mVar_CIRNCIR = Value
        End Set
    End Property

    Private Shared mVar_CIRNCIR As Double

    Public Property CIRMAN As String
        Get
            Return mVar_CIRMAN
        End Get
        Set(ByVal Value As String)
            mVar_CIRMAN = Value
        End Set
    End Property

    Private Shared mVar_CIRMAN As String

    Public Property CIRIP As Double
        Get
            Return mVar_CIRIP
        End Get
        Set(ByVal Value As Double)
            mVar_CIRIP = Value
        End Set
    End Property

    Private Shared mVar_CIRIP As Double

    Public Property CIRF1 As Double
        Get
            Return mVar_CIRF1
        End Get
        Set(ByVal Value As Double)
            mVar_CIRF1 = Value
        End Set
    End Property

    Private Shared mVar_CIRF1 As Double

    Public Property CIRF2 As Double
        Get
            Return mVar_CIRF2
        End Get
        Set(ByVal Value As Double)
            mVar_CIRF2 = Value
        End Set
    End Property

    Private Shared mVar_CIRF2 As Double

    Public Property CIRF3 As Double
        Get
            Return mVar_CIRF3
        End Get
        Set(ByVal Value As Double)
            mVar_CIRF3 = Value
        End Set
    End Property

    Private Shared mVar_CIRF3 As Double

    Public Property CIRORDBF As String
        Get
            Return mVar_CIRORDBF
        End Get
        Set(ByVal Value As String)
            mVar_CIRORDBF = Value
        End Set
    End Property

    Private Shared mVar_CIRORDBF As String

    Public Property CIRESQTIPO As String
        Get
            Return mVar_CIRESQTIPO
        End Get
        Set(ByVal Value As String)
            mVar_CIRESQTIPO = Value
        End Set
    End Property

    Private Shared mVar_CIRESQTIPO As String

    Public Property CIRINTER As String
        Get
            Return mVar_CIRINTER
        End Get
        Set(ByVal Value As String)
            mVar_CIRINTER = Value
        End Set
    End Property

    Private Shared mVar_CIRINTER As String

    ''' <summary>
    ''' Setters do no validation or conversion. A negative or zero length is accepted and returned
    ''' exactly as given.
    ''' </summary>
    Public Property CIRLEN As Double
        Get
            Return mVar_CIRLEN
        End Get
        Set(ByVal Value As Double)
            mVar_CIRLEN = Value
        End Set
    End Property

    Private Shared mVar_CIRLEN As Double

    Public Property CIRQTMAX As Double
        Get
            Return mVar_CIRQTMAX
        End Get
        Set(ByVal Value As Double)
            mVar_CIRQTMAX = Value
        End Set
    End Property

    Private Shared mVar_CIRQTMAX As Double

    Public Property CIRSCRIT As String
        Get
            Return mVar_CIRSCRIT
        End Get
        Set(ByVal Value As String)
            mVar_CIRSCRIT = Value
        End Set
    End Property

    Private Shared mVar_CIRSCRIT As String

    Public Property CIRCTESP As String
        Get
            Return mVar_CIRCTESP
        End Get
        Set(ByVal Value As String)
            mVar_CIRCTESP = Value
        End Set
    End Property

    Private Shared mVar_CIRCTESP As String

    Public Property CIRESPAC As String
        Get
            Return mVar_CIRESPAC
        End Get
        Set(ByVal Value As String)
            mVar_CIRESPAC = Value
        End Set
    End Property

    Private Shared mVar_CIRESPAC As String

    Public Property CIRDIST As String
        Get
            Return mVar_CIRDIST
        End Get
        Set(ByVal Value As String)
            mVar_CIRDIST = Value
        End Set
    End Property

    Private Shared mVar_CIRDIST As String

    Public Property CIRDISPO As String
        Get
            Return mVar_CIRDISPO
        End Get
        Set(ByVal Value As String)
            mVar_CIRDISPO = Value
        End Set
    End Property

    Private Shared mVar_CIRDISPO As String

    Public Property CIRCAMAD As String
        Get
            Return mVar_CIRCAMAD
        End Get
        Set(ByVal Value As String)
            mVar_CIRCAMAD = Value
        End Set
    End Property

    Private Shared mVar_CIRCAMAD As String

    Public Property CIRNROCA As Double
        Get
            Return mVar_CIRNROCA
        End Get
        Set(ByVal Value As Double)
            mVar_CIRNROCA = Value
        End Set
    End Property

    Private Shared mVar_CIRNROCA As Double

    Public Property CIRTEMP As Double
        Get
            Return mVar_CIRTEMP
        End Get
        Set(ByVal Value As Double)
            mVar_CIRTEMP = Value
        End Set
    End Property

    Private Shared mVar_CIRTEMP As Double

    Public Property CIRMAG As String
        Get
            Return mVar_CIRMAG
        End Get
        Set(ByVal Value As String)
            mVar_CIRMAG = Value
        End Set
    End Property

    Private Shared mVar_CIRMAG As String

    Public Property CIRSMIN As Double
        Get
            Return mVar_CIRSMIN
        End Get
        Set(ByVal Value As Double)
            mVar_CIRSMIN = Value
        End Set
    End Property

    Private Shared mVar_CIRSMIN As Double

    Public Property CIRSMCOD As String
        Get
            Return mVar_CIRSMCOD
        End Get
        Set(ByVal Value As String)
            mVar_CIRSMCOD = Value
        End Set
    End Property

    Private Shared mVar_CIRSMCOD As String

    ''' <summary>
    ''' The setter writes straight to the Shared field, so two threads using separate instances
    ''' still write to the same storage, and the last assignment wins.
    ''' </summary>
    Public Property CIRNCIRPAR As Double
        Get
            Return mVar_CIRNCIRPAR
        End Get
        Set(ByVal Value As Double)
            mVar_CIRNCIRPAR = Value
        End Set
    End Property

    Private Shared mVar_CIRNCIRPAR As Double

    Public Property CIRTIPO As String
        Get
            Return mVar_CIRTIPO
        End Get
        Set(ByVal Value As String)
            mVar_CIRTIPO = Value
        End Set
    End Property

    Private Shared mVar_CIRTIPO As String

    Public Property CIRNXFAS As String
        Get
            Return mVar_CIRNXFAS
        End Get
        Set(ByVal Value As String)
            mVar_CIRNXFAS = Value
        End Set
    End Property

    Private Shared mVar_CIRNXFAS As String

    Public Property CIRNXNEU As String
        Get
            Return mVar_CIRNXNEU
        End Get
        Set(ByVal Value As String)
            mVar_CIRNXNEU = Value
        End Set
    End Property

    Private Shared mVar_CIRNXNEU As String

    Public Property CIRNXTER As String
        Get
            Return mVar_CIRNXTER
        End Get
        Set(ByVal Value As String)
            mVar_CIRNXTER = Value
        End Set
    End Property

    Private Shared mVar_CIRNXTER As String

    Public Property CIRFCORIN As Double
        Get
            Return mVar_CIRFCORIN
        End Get
        Set(ByVal Value As Double)
            mVar_CIRFCORIN = Value
        End Set
    End Property

    Private Shared mVar_CIRFCORIN As Double

    Public Property CIRCRITQT As Double
        Get
            Return mVar_CIRCRITQT
        End Get
        Set(ByVal Value As Double)
            mVar_CIRCRITQT = Value
        End Set
    End Property

    Private Shared mVar_CIRCRITQT As Double

    Public Property CIRCRITPS As Double
        Get
            Return mVar_CIRCRITPS
        End Get
        Set(ByVal Value As Double)
            mVar_CIRCRITPS = Value
        End Set
    End Property

    Private Shared mVar_CIRCRITPS As Double

    Public Property CIRCRITCC As Double
        Get
            Return mVar_CIRCRITCC
        End Get
        Set(ByVal Value As Double)
            mVar_CIRCRITCC = Value
        End Set
    End Property

    Private Shared mVar_CIRCRITCC As Double

    Public Property CIRCRITCI As Double
        Get
            Return mVar_CIRCRITCI
        End Get
        Set(ByVal Value As Double)
            mVar_CIRCRITCI = Value
        End Set
    End Property

    Private Shared mVar_CIRCRITCI As Double

    Public Property CIRSOCC As Double
        Get
            Return mVar_CIRSOCC
        End Get
        Set(ByVal Value As Double)
            mVar_CIRSOCC = Value
        End Set
    End Property

    Private Shared mVar_CIRSOCC As Double

    Public Property CIRLOCC As Double
        Get
            Return mVar_CIRLOCC
        End Get
        Set(ByVal Value As Double)
            mVar_CIRLOCC = Value
        End Set
    End Property

    Private Shared mVar_CIRLOCC As Double

    Public Property CIRIKOCC As Double
        Get
            Return mVar_CIRIKOCC
        End Get
        Set(ByVal Value As Double)
            mVar_CIRIKOCC = Value
        End Set
    End Property

    Private Shared mVar_CIRIKOCC As Double

    Public Property CIRVALCC As Double
        Get
            Return mVar_CIRVALCC
        End Get
        Set(ByVal Value As Double)
            mVar_CIRVALCC = Value
        End Set
    End Property

    Private Shared mVar_CIRVALCC As Double

    Public Property CIRMANCOD As String
        Get
            Return mVar_CIRMANCOD
        End Get
        Set(ByVal Value As String)
            mVar_CIRMANCOD = Value
        End Set
    End Property

    Private Shared mVar_CIRMANCOD As String

    Public Property CIRCALCONS As Double
        Get
            Return mVar_CIRCALCONS
        End Get
        Set(ByVal Value As Double)
            mVar_CIRCALCONS = Value
        End Set
    End Property

    Private Shared mVar_CIRCALCONS As Double

    Public Property CIRCONSDEC As String
        Get
            Return mVar_CIRCONSDEC
        End Get
        Set(ByVal Value As String)
            mVar_CIRCONSDEC = Value
        End Set
    End Property

    Private Shared mVar_CIRCONSDEC As String

    Public Property CIRNCARGAS As Double
        Get
            Return mVar_CIRNCARGAS
        End Get
        Set(ByVal Value As Double)
            mVar_CIRNCARGAS = Value
        End Set
    End Property

    Private Shared mVar_CIRNCARGAS As Double

    Public Property CIRMANCD As String
        Get
            Return mVar_CIRMANCD
        End Get
        Set(ByVal Value As String)
            mVar_CIRMANCD = Value
        End Set
    End Property

    Private Shared mVar_CIRMANCD As String

    Public Property CIRMANREF As String
        Get
            Return mVar_CIRMANREF
        End Get
        Set(ByVal Value As String)
            mVar_CIRMANREF = Value
        End Set
    End Property

    Private Shared mVar_CIRMANREF As String

    Public Property CIRNCIRPCAM As Double
        Get
            Return mVar_CIRNCIRPCAM
        End Get
        Set(ByVal Value As Double)
            mVar_CIRNCIRPCAM = Value
        End Set
    End Property

    Private Shared mVar_CIRNCIRPCAM As Double

    Public Property CIRNCAMHORIZ As Double
        Get
            Return mVar_CIRNCAMHORIZ
        End Get
        Set(ByVal Value As Double)
            mVar_CIRNCAMHORIZ = Value
        End Set
    End Property

    Private Shared mVar_CIRNCAMHORIZ As Double

    Public Property CIRRESISTTERM As String
        Get
            Return mVar_CIRRESISTTERM
        End Get
        Set(ByVal Value As String)
            mVar_CIRRESISTTERM = Value
        End Set
    End Property

    Private Shared mVar_CIRRESISTTERM As String

    Public Property CIRQTESPAC As String
        Get
            Return mVar_CIRQTESPAC
        End Get
        Set(ByVal Value As String)
            mVar_CIRQTESPAC = Value
        End Set
    End Property

    Private Shared mVar_CIRQTESPAC As String

    Public Property CIRESQATER As String
        Get
            Return mVar_CIRESQATER
        End Get
        Set(ByVal Value As String)
            mVar_CIRESQATER = Value
        End Set
    End Property

    Private Shared mVar_CIRESQATER As String

    Public Property CIRHAR As Double
        Get
            Return mVar_CIRHAR
        End Get
        Set(ByVal Value As Double)
            mVar_CIRHAR = Value
        End Set
    End Property

    Private Shared mVar_CIRHAR As Double

    ''' <summary>
    ''' Stored as a String, so any text is accepted. This class applies no key format or uniqueness
    ''' rule to it.
    ''' </summary>
    Public Property CIRDPKEY As String
        Get
            Return mVar_CIRDPKEY
        End Get
        Set(ByVal Value As String)
            mVar_CIRDPKEY = Value
        End Set
    End Property

    Private Shared mVar_CIRDPKEY As String

    Public Property CIRDR As Double
        Get
            Return mVar_CIRDR
        End Get
        Set(ByVal Value As Double)
            mVar_CIRDR = Value
        End Set
    End Property

    Private Shared mVar_CIRDR As Double

    ''' <summary>
    ''' Last property in the region. Like the others, its Shared field lives as long as the
    ''' application domain, so values survive from one use of the class to the next until
    ''' overwritten.
    ''' </summary>
    Public Property CIRDPS As String
        Get
            Return mVar_CIRDPS
        End Get
        Set(ByVal Value As String)
            mVar_CIRDPS = Value
        End Set
    End Property

    Private Shared mVar_CIRDPS As String

#End Region

    ''' <summary>
    ''' Looks up data by CIRQDC and ID: it copies those two Shared values onto the DAL object and
    ''' returns the DataTable produced by the DAL's S_sp_AeleCir. It is declared without As, so its
    ''' return type is Object and callers cast the result. On any exception it logs with code
    ''' AELECIRBLL007 and returns Nothing.
    ''' </summary>
    Public Function S_sp_AeleCir()
        ' Replaced by the DAL's result when the call succeeds. If an exception occurs, the method
        ' returns Nothing rather than this empty table.
        Dim _DataTable As New DataTable
        Try
            '-- Stored Procedure in the Data Access Layer (DAL)
            If AELECIRDAL Is Nothing Then
                ' A new DAL object is built only when the public field was cleared. Otherwise the
                ' one created with this instance is reused across calls.
                AELECIRDAL = New AeleCirDAL
            End If
            ' The DAL method is called with no arguments, so the lookup inputs travel through
            ' these property assignments. They have to come before the call on the same object.
            With AELECIRDAL
                .CIRQDC = mVar_CIRQDC
                .ID = mVar_ID
                _DataTable = .S_sp_AeleCir()
            End With
            ' Whatever the DAL returns is passed on as is, including an empty table when nothing
            ' matches.
            Return _DataTable
        Catch ex As Exception
            ' Logging happens before Return Nothing, and the exception is not rethrown. A caller
            ' learns of a failure only by checking the result for Nothing.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos dados de dimensionamento - dados gerais !" & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECIRBLL007", False, "", "suportetecnico@support.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Same flow as S_sp_AeleCir, with CIRCOD added to the values copied onto the DAL before
    ''' calling S_sp_AeleCir_CirCod. The return type is also Object, and failure also gives Nothing.
    ''' </summary>
    Public Function S_sp_AeleCir_CirCod()
        Dim _DataTable As New DataTable
        Try
            '-- Stored Procedure in the Data Access Layer (DAL)
            If AELECIRDAL Is Nothing Then
                AELECIRDAL = New AeleCirDAL
            End If
            With AELECIRDAL
                .CIRQDC = mVar_CIRQDC
                .ID = mVar_ID
                ' CIRCOD is the extra input for this lookup. If it was never assigned, Nothing is
                ' what the DAL receives.
                .CIRCOD = mVar_CIRCOD
                _DataTable = .S_sp_AeleCir_CirCod()
            End With
            Return _DataTable
        Catch ex As Exception
            ' Uses the same message text and the same code, AELECIRBLL007, as S_sp_AeleCir, so log
            ' entries from the two methods share both.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos dados de dimensionamento - dados gerais !" & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECIRBLL007", False, "", "suportetecnico@support.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Sends CIRQDC, CIRCOD and ID to the DAL and returns the table from its
    ''' S_sp_AeleCir_MemorialDimens. The inputs are the same as in S_sp_AeleCir_CirCod; only the DAL
    ''' method and the logging differ.
    ''' </summary>
    Public Function S_sp_AeleCir_MemorialDimens()
        Dim _DataTable As New DataTable
        Try
            '-- Stored Procedure in the Data Access Layer (DAL)
            If AELECIRDAL Is Nothing Then
                AELECIRDAL = New AeleCirDAL
            End If
            With AELECIRDAL
                .CIRQDC = mVar_CIRQDC
                .CIRCOD = mVar_CIRCOD
                .ID = mVar_ID
                _DataTable = .S_sp_AeleCir_MemorialDimens()
            End With
            Return _DataTable
        Catch ex As Exception
            ' This lookup logs its own message text and the code AELECIRBLL004, unlike the other
            ' two methods, which share AELECIRBLL007.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos dados de dimensionamento - consulta de memorial !" & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECIRBLL004", False, "", "suportetecnico@support.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Shared and given its value when the class is first used, so it already holds "AeleCirBLL"
    ''' when any Catch block above passes it to the logger, even though it is declared after the
    ''' methods.
    ''' </summary>
    Private Shared mVar_NameClass As String = "AeleCirBLL"
End Class
