' Reads rows of the AeleCir table over OLE DB into DataTables, filtered by values set on the same
' object beforehand. A caller sets ID and, if wanted, CIRQDC and CIRCOD through the properties,
' then calls one of three query functions. Each function builds SQL text from a fixed column list
' plus a Where clause, binds the text filters as positional parameters and fills a new DataTable.
' Results come back only as tables; the functions never copy row values into the properties. Every
' query calls ValidateConnApower before it uses ConnApower, and on any exception it logs through
' LibraryError and returns Nothing instead of a table.
Imports System.Data.OleDb

''' <summary>
''' Each instance carries its own filter values and its own logger. A reused instance keeps the ID,
''' CIRQDC and CIRCOD of the previous call until they are set again, so a stale value can silently
''' narrow the next query.
''' </summary>
Public Class AeleCirDAL

#Region " Criação Classe de Log de Erro - LibraryError "

    '''''''  Instanciando e Criando Objeto responsável pelo Tratamento de LOG de Erro - LibraryError
    Dim LibraryError As New Galravan.Library.Log.LibraryError
    ''' <summary>
    ''' Handed to the error logger as the application argument whenever a query fails.
    ''' </summary>
    Dim mVar_NameApplication As String
    ''' <summary>
    ''' Passed next to the application name in the same error call, as the owner argument.
    ''' </summary>
    Dim mVar_NameOwner As String
    'declarando variável responsável por obter o formato da data que se encontra no web.config  " FormatoData"
    Dim FormatoData As String

    ' Constantes para Popular banco de dados
    Public _TableName As String = "AELECIR"

    ''' <summary>
    ''' These Public fields are ordinary instance fields holding column names, not constants. The
    ''' queries read _CIRQDC and _CIRCOD to write the filter text, so reassigning either one on an
    ''' instance changes the column that instance filters on. Each value equals its field name
    ''' without the underscore; for example, _CIRQDC holds "CIRQDC".
    ''' </summary>
    Public _ID As String = "ID"
    Public _CIRQDC As String = "CIRQDC"
    ''' <summary>
    ''' Second of the two column names spliced into filter text; only S_sp_AeleCir_CirCod and
    ''' S_sp_AeleCir_MemorialDimens use it.
    ''' </summary>
    Public _CIRCOD As String = "CIRCOD"
    Public _CIRDESC As String = "CIRDESC"
    Public _CIRPOTW As String = "CIRPOTW"
    Public _CIRPOTVA As String = "CIRPOTVA"
    Public _CIRFP As String = "CIRFP"
    Public _CIRFD As String = "CIRFD"
    Public _CIRDEM As String = "CIRDEM"
    Public _CIRTEN As String = "CIRTEN"
    Public _CIRNFA As String = "CIRNFA"
    Public _CIRFAS As String = "CIRFAS"
    Public _CIRNNE As String = "CIRNNE"
    Public _CIRNEU As String = "CIRNEU"
    Public _CIRNTE As String = "CIRNTE"
    Public _CIRTER As String = "CIRTER"
    Public _CIRPROT As String = "CIRPROT"
    Public _CIRFA As String = "CIRFA"
    Public _CIRFB As String = "CIRFB"
    Public _CIRFC As String = "CIRFC"
    Public _CIRCOND As String = "CIRCOND"
    Public _CIRESQ As String = "CIRESQ"
    Public _CIRNCIR As String = "CIRNCIR"
    Public _CIRMAN As String = "CIRMAN"
    Public _CIRIP As String = "CIRIP"
    Public _CIRF1 As String = "CIRF1"
    Public _CIRF2 As String = "CIRF2"
    Public _CIRF3 As String = "CIRF3"
    Public _CIRORDBF As String = "CIRORDBF"
    Public _CIRESQTIPO As String = "CIRESQTIPO"
    Public _CIRINTER As String = "CIRINTER"
    Public _CIRLEN As String = "CIRLEN"
    Public _CIRQTMAX As String = "CIRQTMAX"
    Public _CIRSCRIT As String = "CIRSCRIT"
    Public _CIRCTESP As String = "CIRCTESP"
    Public _CIRESPAC As String = "CIRESPAC"
    Public _CIRDIST As String = "CIRDIST"
    Public _CIRDISPO As String = "CIRDISPO"
    Public _CIRCAMAD As String = "CIRCAMAD"
    Public _CIRNROCA As String = "CIRNROCA"
    Public _CIRTEMP As String = "CIRTEMP"
    Public _CIRMAG As String = "CIRMAG"
    Public _CIRSMIN As String = "CIRSMIN"
    Public _CIRSMCOD As String = "CIRSMCOD"
    Public _CIRNCIRPAR As String = "CIRNCIRPAR"
    Public _CIRTIPO As String = "CIRTIPO"
    Public _CIRNXFAS As String = "CIRNXFAS"
    Public _CIRNXNEU As String = "CIRNXNEU"
    Public _CIRNXTER As String = "CIRNXTER"
    Public _CIRFCORIN As String = "CIRFCORIN"
    Public _CIRCRITQT As String = "CIRCRITQT"
    Public _CIRCRITPS As String = "CIRCRITPS"
    Public _CIRCRITCC As String = "CIRCRITCC"
    Public _CIRCRITCI As String = "CIRCRITCI"
    Public _CIRSOCC As String = "CIRSOCC"
    Public _CIRLOCC As String = "CIRLOCC"
    Public _CIRIKOCC As String = "CIRIKOCC"
    Public _CIRVALCC As String = "CIRVALCC"
    Public _CIRMANCOD As String = "CIRMANCOD"
    Public _CIRCALCONS As String = "CIRCALCONS"
    Public _CIRCONSDEC As String = "CIRCONSDEC"
    Public _CIRNCARGAS As String = "CIRNCARGAS"
    Public _CIRMANCD As String = "CIRMANCD"
    Public _CIRMANREF As String = "CIRMANREF"
    Public _CIRNCIRPCAM As String = "CIRNCIRPCAM"
    Public _CIRNCAMHORIZ As String = "CIRNCAMHORIZ"
    Public _CIRRESISTTERM As String = "CIRRESISTTERM"
    Public _CIRQTESPAC As String = "CIRQTESPAC"
    Public _CIRESQATER As String = "CIRESQATER"
    Public _CIRHAR As String = "CIRHAR"
    Public _CIRDPKEY As String = "CIRDPKEY"
    Public _CIRDR As String = "CIRDR"
    Public _CIRDPS As String = "CIRDPS"

    ''' <summary>
    ''' These fields belong to each instance of AeleCirDAL, so every instance keeps its own values.
    ''' Setting ID or CIRQDC on one instance changes only the filter used by queries on that
    ''' instance. Values persist between calls until overwritten. Numeric fields start at 0 and
    ''' strings at Nothing.
    ''' </summary>
    Private mVar_ID As Integer
    ''' <summary>
    ''' The tests on this value use VB's &lt;&gt; with "", which treats Nothing as equal to an empty
    ''' string, so an unset CIRQDC and an empty one behave the same.
    ''' </summary>
    Private mVar_CIRQDC As String
    Private mVar_CIRCOD As String
    Private mVar_CIRDESC As String
    ''' <summary>
    ''' From here on the fields only carry values for callers and no query reads them. A Double that
    ''' was never set reads back as 0, which cannot be told apart from a real zero.
    ''' </summary>
    Private mVar_CIRPOTW As Double
    Private mVar_CIRPOTVA As Double
    Private mVar_CIRFP As Double
    Private mVar_CIRFD As Double
    Private mVar_CIRDEM As Double
    Private mVar_CIRTEN As Double
    Private mVar_CIRNFA As Double
    Private mVar_CIRFAS As Double
    Private mVar_CIRNNE As Double
    Private mVar_CIRNEU As Double
    Private mVar_CIRNTE As Double
    Private mVar_CIRTER As Double
    Private mVar_CIRPROT As Double
    Private mVar_CIRFA As Double
    Private mVar_CIRFB As Double
    Private mVar_CIRFC As Double
    Private mVar_CIRCOND As String
    Private mVar_CIRESQ As String
    Private mVar_CIRNCIR As Double
    Private mVar_CIRMAN As String
    Private mVar_CIRIP As Double
    Private mVar_CIRF1 As Double
    Private mVar_CIRF2 As Double
    Private mVar_CIRF3 As Double
    Private mVar_CIRORDBF As String
    Private mVar_CIRESQTIPO As String
    Private mVar_CIRINTER As String
    Private mVar_CIRLEN As Double
    Private mVar_CIRQTMAX As Double
    Private mVar_CIRSCRIT As String
    Private mVar_CIRCTESP As String
    Private mVar_CIRESPAC As String
    Private mVar_CIRDIST As String
    Private mVar_CIRDISPO As String
    Private mVar_CIRCAMAD As String
    Private mVar_CIRNROCA As Double
    Private mVar_CIRTEMP As Double
    Private mVar_CIRMAG As String
    Private mVar_CIRSMIN As Double
    Private mVar_CIRSMCOD As String
    Private mVar_CIRNCIRPAR As Double
    Private mVar_CIRTIPO As String
    Private mVar_CIRNXFAS As String
    Private mVar_CIRNXNEU As String
    Private mVar_CIRNXTER As String
    Private mVar_CIRFCORIN As Double
    Private mVar_CIRCRITQT As Double
    Private mVar_CIRCRITPS As Double
    Private mVar_CIRCRITCC As Double
    Private mVar_CIRCRITCI As Double
    Private mVar_CIRSOCC As Double
    Private mVar_CIRLOCC As Double
    Private mVar_CIRIKOCC As Double
    Private mVar_CIRVALCC As Double
    Private mVar_CIRMANCOD As String
    Private mVar_CIRCALCONS As Double
    Private mVar_CIRCONSDEC As String
    Private mVar_CIRNCARGAS As Double
    Private mVar_CIRMANCD As String
    Private mVar_CIRMANREF As String
    Private mVar_CIRNCIRPCAM As Double
    Private mVar_CIRNCAMHORIZ As Double
    Private mVar_CIRRESISTTERM As String
    Private mVar_CIRQTESPAC As String
    Private mVar_CIRESQATER As String
    Private mVar_CIRHAR As Double
    Private mVar_CIRDPKEY As String
    Private mVar_CIRDR As Double
    Private mVar_CIRDPS As String

    ''' <summary>
    ''' Shared, so every instance reports the same class name in its error calls.
    ''' </summary>
    Private Shared mVar_NameClass As String = "AeleCirDAL"

    ''' <summary>
    ''' Each property reads or writes its instance field directly, with no checks. The queries use
    ''' only ID, CIRQDC and CIRCOD from these values.
    ''' </summary>
    Public Property ID() As Integer
        Get
            Return mVar_ID
        End Get
        Set(Value As Integer)
            mVar_ID = Value
        End Set
    End Property

    ''' <summary>
    ''' An empty or Nothing CIRQDC drops the CIRQDC filter from S_sp_AeleCir and from the memorial
    ''' query. S_sp_AeleCir_CirCod still compares the column with an empty string.
    ''' </summary>
    Public Property CIRQDC() As String
        Get
            Return mVar_CIRQDC
        End Get
        Set(Value As String)
            mVar_CIRQDC = Value
        End Set
    End Property

    ''' <summary>
    ''' Read only by the two queries that filter by circuit code. S_sp_AeleCir ignores it, so a code
    ''' left on the instance does not narrow that query.
    ''' </summary>
    Public Property CIRCOD() As String
        Get
            Return mVar_CIRCOD
        End Get
        Set(Value As String)
            mVar_CIRCOD = Value
        End Set
    End Property

    Public Property CIRDESC() As String
        Get
            Return mVar_CIRDESC
        End Get
        Set(Value As String)
            mVar_CIRDESC = Value
        End Set
    End Property

    Public Property CIRPOTW() As Double
        Get
            Return mVar_CIRPOTW
        End Get
        Set(Value As Double)
            mVar_CIRPOTW = Value
        End Set
    End Property

    Public Property CIRPOTVA() As Double
        Get
            Return mVar_CIRPOTVA
        End Get
        Set(Value As Double)
            mVar_CIRPOTVA = Value
        End Set
    End Property

    Public Property CIRFP() As Double
        Get
            Return mVar_CIRFP
        End Get
        Set(Value As Double)
            mVar_CIRFP = Value
        End Set
    End Property

    Public Property CIRFD() As Double
        Get
            Return mVar_CIRFD
        End Get
        Set(Value As Double)
            mVar_CIRFD = Value
        End Set
    End Property

    Public Property CIRDEM() As Double
        Get
            Return mVar_CIRDEM
        End Get
        Set(Value As Double)
            mVar_CIRDEM = Value
        End Set
    End Property

    Public Property CIRTEN() As Double
        Get
            Return mVar_CIRTEN
        End Get
        Set(Value As Double)
            mVar_CIRTEN = Value
        End Set
    End Property

    Public Property CIRNFA() As Double
        Get
            Return mVar_CIRNFA
        End Get
        Set(Value As Double)
            mVar_CIRNFA = Value
        End Set
    End Property

    Public Property CIRFAS() As Double
        Get
            Return mVar_CIRFAS
        End Get
        Set(Value As Double)
            mVar_CIRFAS = Value
        End Set
    End Property

    Public Property CIRNNE() As Double
        Get
            Return mVar_CIRNNE
        End Get
        Set(Value As Double)
            mVar_CIRNNE = Value
        End Set
    End Property

    Public Property CIRNEU() As Double
        Get
            Return mVar_CIRNEU
        End Get
        Set(Value As Double)
            mVar_CIRNEU = Value
        End Set
    End Property

    Public Property CIRNTE() As Double
        Get
            Return mVar_CIRNTE
        End Get
        Set(Value As Double)
            mVar_CIRNTE = Value
        End Set
    End Property

    Public Property CIRTER() As Double
        Get
            Return mVar_CIRTER
        End Get
        Set(Value As Double)
            mVar_CIRTER = Value
        End Set
    End Property

    Public Property CIRPROT() As Double
        Get
            Return mVar_CIRPROT
        End Get
        Set(Value As Double)
            mVar_CIRPROT = Value
        End Set
    End Property

    Public Property CIRFA() As Double
        Get
            Return mVar_CIRFA
        End Get
        Set(Value As Double)
            mVar_CIRFA = Value
        End Set
    End Property

    Public Property CIRFB() As Double
        Get
            Return mVar_CIRFB
        End Get
        Set(Value As Double)
            mVar_CIRFB = Value
        End Set
    End Property

    Public Property CIRFC() As Double
        Get
            Return mVar_CIRFC
        End Get
        Set(Value As Double)
            mVar_CIRFC = Value
        End Set
    End Property

    Public Property CIRCOND() As String
        Get
            Return mVar_CIRCOND
        End Get
        Set(Value As String)
            mVar_CIRCOND = Value
        End Set
    End Property

    Public Property CIRESQ() As String
        Get
            Return mVar_CIRESQ
        End Get
        Set(Value As String)
            mVar_CIRESQ = Value
        End Set
    End Property

    Public Property CIRNCIR() As Double
        Get
            Return mVar_CIRNCIR
        End Get
        Set(Value As Double)
            mVar_CIRNCIR = Value
        End Set
    End Property

    Public Property CIRMAN() As String
        Get
            Return mVar_CIRMAN
        End Get
        Set(Value As String)
            mVar_CIRMAN = Value
        End Set
    End Property

    Public Property CIRIP() As Double
        Get
            Return mVar_CIRIP
        End Get
        Set(Value As Double)
            mVar_CIRIP = Value
        End Set
    End Property

    Public Property CIRF1() As Double
        Get
            Return mVar_CIRF1
        End Get
        Set(Value As Double)
            mVar_CIRF1 = Value
        End Set
    End Property

    Public Property CIRF2() As Double
        Get
            Return mVar_CIRF2
        End Get
        Set(Value As Double)
            mVar_CIRF2 = Value
        End Set
    End Property

    Public Property CIRF3() As Double
        Get
            Return mVar_CIRF3
        End Get
        Set(Value As Double)
            mVar_CIRF3 = Value
        End Set
    End Property

    Public Property CIRORDBF() As String
        Get
            Return mVar_CIRORDBF
        End Get
        Set(Value As String)
            mVar_CIRORDBF = Value
        End Set
    End Property

    Public Property CIRESQTIPO() As String
        Get
            Return mVar_CIRESQTIPO
        End Get
        Set(Value As String)
            mVar_CIRESQTIPO = Value
        End Set
    End Property

    Public Property CIRINTER() As String
        Get
            Return mVar_CIRINTER
        End Get
        Set(Value As String)
            mVar_CIRINTER = Value
        End Set
    End Property

    Public Property CIRLEN() As Double
        Get
            Return mVar_CIRLEN
        End Get
        Set(Value As Double)
            mVar_CIRLEN = Value
        End Set
    End Property

    Public Property CIRQTMAX() As Double
        Get
            Return mVar_CIRQTMAX
        End Get
        Set(Value As Double)
            mVar_CIRQTMAX = Value
        End Set
    End Property

    Public Property CIRSCRIT() As String
        Get
            Return mVar_CIRSCRIT
        End Get
        Set(Value As String)
            mVar_CIRSCRIT = Value
        End Set
    End Property

    Public Property CIRCTESP() As String
        Get
            Return mVar_CIRCTESP
        End Get
        Set(Value As String)
            mVar_CIRCTESP = Value
        End Set
    End Property

    Public Property CIRESPAC() As String
        Get
            Return mVar_CIRESPAC
        End Get
        Set(Value As String)
            mVar_CIRESPAC = Value
        End Set
    End Property

    Public Property CIRDIST() As String
        Get
            Return mVar_CIRDIST
        End Get
        Set(Value As String)
            mVar_CIRDIST = Value
        End Set
    End Property

    Public Property CIRDISPO() As String
        Get
            Return mVar_CIRDISPO
        End Get
        Set(Value As String)
            mVar_CIRDISPO = Value
        End Set
    End Property

    Public Property CIRCAMAD() As String
        Get
            Return mVar_CIRCAMAD
        End Get
        Set(Value As String)
            mVar_CIRCAMAD = Value
        End Set
    End Property

    Public Property CIRNROCA() As Double
        Get
            Return mVar_CIRNROCA
        End Get
        Set(Value As Double)
            mVar_CIRNROCA = Value
        End Set
    End Property

    Public Property CIRTEMP() As Double
        Get
            Return mVar_CIRTEMP
        End Get
        Set(Value As Double)
            mVar_CIRTEMP = Value
        End Set
    End Property

    Public Property CIRMAG() As String
        Get
            Return mVar_CIRMAG
        End Get
        Set(Value As String)
            mVar_CIRMAG = Value
        End Set
    End Property

    Public Property CIRSMIN() As Double
        Get
            Return mVar_CIRSMIN
        End Get
        Set(Value As Double)
            mVar_CIRSMIN = Value
        End Set
    End Property

    Public Property CIRSMCOD() As String
        Get
            Return mVar_CIRSMCOD
        End Get
        Set(Value As String)
            mVar_CIRSMCOD = Value
        End Set
    End Property

    Public Property CIRNCIRPAR() As Double
        Get
            Return mVar_CIRNCIRPAR
        End Get
        Set(Value As Double)
            mVar_CIRNCIRPAR = Value
        End Set
    End Property

    Public Property CIRTIPO() As String
        Get
            Return mVar_CIRTIPO
        End Get
        Set(Value As String)
            mVar_CIRTIPO = Value
        End Set
    End Property

    Public Property CIRNXFAS() As String
        Get
            Return mVar_CIRNXFAS
        End Get
        Set(Value As String)
            mVar_CIRNXFAS = Value
        End Set
    End Property

    Public Property CIRNXNEU() As String
        Get
            Return mVar_CIRNXNEU
        End Get
        Set(Value As String)
            mVar_CIRNXNEU = Value
        End Set
    End Property

    Public Property CIRNXTER() As String
        Get
            Return mVar_CIRNXTER
        End Get
        Set(Value As String)
            mVar_CIRNXTER = Value
        End Set
    End Property

    Public Property CIRFCORIN() As Double
        Get
            Return mVar_CIRFCORIN
        End Get
        Set(Value As Double)
            mVar_CIRFCORIN = Value
        End Set
    End Property

    Public Property CIRCRITQT() As Double
        Get
            Return mVar_CIRCRITQT
        End Get
        Set(Value As Double)
            mVar_CIRCRITQT = Value
        End Set
    End Property

    Public Property CIRCRITPS() As Double
        Get
            Return mVar_CIRCRITPS
        End Get
        Set(Value As Double)
            mVar_CIRCRITPS = Value
        End Set
    End Property

    Public Property CIRCRITCC() As Double
        Get
            Return mVar_CIRCRITCC
        End Get
        Set(Value As Double)
            mVar_CIRCRITCC = Value
        End Set
    End Property

    Public Property CIRCRITCI() As Double
        Get
            Return mVar_CIRCRITCI
        End Get
        Set(Value As Double)
            mVar_CIRCRITCI = Value
        End Set
    End Property

    Public Property CIRSOCC() As Double
        Get
            Return mVar_CIRSOCC
        End Get
        Set(Value As Double)
            mVar_CIRSOCC = Value
        End Set
    End Property

    Public Property CIRLOCC() As Double
        Get
            Return mVar_CIRLOCC
        End Get
        Set(Value As Double)
            mVar_CIRLOCC = Value
        End Set
    End Property

    Public Property CIRIKOCC() As Double
        Get
            Return mVar_CIRIKOCC
        End Get
        Set(Value As Double)
            mVar_CIRIKOCC = Value
        End Set
    End Property

    Public Property CIRVALCC() As Double
        Get
            Return mVar_CIRVALCC
        End Get
        Set(Value As Double)
            mVar_CIRVALCC = Value
        End Set
    End Property

    Public Property CIRMANCOD() As String
        Get
            Return mVar_CIRMANCOD
        End Get
        Set(Value As String)
            mVar_CIRMANCOD = Value
        End Set
    End Property

    Public Property CIRCALCONS() As Double
        Get
            Return mVar_CIRCALCONS
        End Get
        Set(Value As Double)
            mVar_CIRCALCONS = Value
        End Set
    End Property

    Public Property CIRCONSDEC() As String
        Get
            Return mVar_CIRCONSDEC
        End Get
        Set(Value As String)
            mVar_CIRCONSDEC = Value
        End Set
    End Property

    Public Property CIRNCARGAS() As Double
        Get
            Return mVar_CIRNCARGAS
        End Get
        Set(Value As Double)
            mVar_CIRNCARGAS = Value
        End Set
    End Property

    Public Property CIRMANCD() As String
        Get
            Return mVar_CIRMANCD
        End Get
        Set(Value As String)
            mVar_CIRMANCD = Value
        End Set
    End Property

    Public Property CIRMANREF() As String
        Get
            Return mVar_CIRMANREF
        End Get
        Set(Value As String)
            mVar_CIRMANREF = Value
        End Set
    End Property

    Public Property CIRNCIRPCAM() As Double
        Get
            Return mVar_CIRNCIRPCAM
        End Get
        Set(Value As Double)
            mVar_CIRNCIRPCAM = Value
        End Set
    End Property

    Public Property CIRNCAMHORIZ() As Double
        Get
            Return mVar_CIRNCAMHORIZ
        End Get
        Set(Value As Double)
            mVar_CIRNCAMHORIZ = Value
        End Set
    End Property

    Public Property CIRRESISTTERM() As String
        Get
            Return mVar_CIRRESISTTERM
        End Get
        Set(Value As String)
            mVar_CIRRESISTTERM = Value
        End Set
    End Property

    Public Property CIRQTESPAC() As String
        Get
            Return mVar_CIRQTESPAC
        End Get
        Set(Value As String)
            mVar_CIRQTESPAC = Value
        End Set
    End Property

    Public Property CIRESQATER() As String
        Get
            Return mVar_CIRESQATER
        End Get
        Set(Value As String)
            mVar_CIRESQATER = Value
        End Set
    End Property

    Public Property CIRHAR() As Double
        Get
            Return mVar_CIRHAR
        End Get
        Set(Value As Double)
            mVar_CIRHAR = Value
        End Set
    End Property

    Public Property CIRDPKEY() As String
        Get
            Return mVar_CIRDPKEY
        End Get
        Set(Value As String)
            mVar_CIRDPKEY = Value
        End Set
    End Property

    Public Property CIRDR() As Double
        Get
            Return mVar_CIRDR
        End Get
        Set(Value As Double)
            mVar_CIRDR = Value
        End Set
    End Property

    Public Property CIRDPS() As String
        Get
            Return mVar_CIRDPS
        End Get
        Set(Value As String)
            mVar_CIRDPS = Value
        End Set
    End Property

#End Region

#Region "Funções QUERY"

    ''' <summary>
    ''' Returns every AeleCir column for the rows with the current ID, narrowed to the current
    ''' CIRQDC when one is set. With no As clause it returns Object: a DataTable on success, with
    ''' zero rows if nothing matches, or Nothing after a logged failure. Callers must test for
    ''' Nothing before reading Rows.
    ''' </summary>
    Function S_sp_AeleCir()
        Dim DaTabela As OleDbDataAdapter, DtTabela As New DataTable, RETORNO
        'CONDIÇÃO PARA UNIR O TEXTO NA STRING SQL_Condicao
        Dim ALinha, SQL_Condicao, SQL_Principal As String

        ' ID is an Integer written straight into the text rather than bound as a parameter. For
        ' example, ID 12 gives " Where Id = 12", and an ID never set gives " Where Id = 0".
        SQL_Condicao = " Where Id = " & mVar_ID

        ' The same column list, in the same order as the properties, is written out in all three
        ' queries. A column added to the class must be added to each list separately.
        SQL_Principal = "Select ID, CIRQDC, CIRCOD, CIRDESC, CIRPOTW, CIRPOTVA, CIRFP, CIRFD, " _
                                       & "CIRDEM, CIRTEN, CIRNFA, CIRFAS, CIRNNE, CIRNEU, CIRNTE, CIRTER, " _
                                       & "CIRPROT, CIRFA, CIRFB, CIRFC, CIRCOND, CIRESQ, CIRNCIR, CIRMAN, " _
                                       & "CIRIP, CIRF1, CIRF2, CIRF3, CIRORDBF, CIRESQTIPO, CIRINTER, CIRLEN, " _
                                       & "CIRQTMAX, CIRSCRIT, CIRCTESP, CIRESPAC, CIRDIST, CIRDISPO, CIRCAMAD, CIRNROCA, " _
                                       & "CIRTEMP, CIRMAG, CIRSMIN, CIRSMCOD, CIRNCIRPAR, CIRTIPO, CIRNXFAS, " _
                                       & "CIRNXNEU, CIRNXTER, CIRFCORIN, CIRCRITQT, CIRCRITPS, CIRCRITCC, CIRCRITCI, " _
                                       & "CIRSOCC, CIRLOCC, CIRIKOCC, CIRVALCC, CIRMANCOD, CIRCALCONS, CIRCONSDEC, CIRNCARGAS, " _
                                       & "CIRMANCD, CIRMANREF, CIRNCIRPCAM, CIRNCAMHORIZ, CIRRESISTTERM, CIRQTESPAC, " _
                                       & "CIRESQATER, CIRHAR, CIRDPKEY, CIRDR, CIRDPS"
        ' The spaces around the table name keep it from fusing with the last column and with the
        ' Where clause appended after it.
        SQL_Principal += " From AeleCir "

        ' The Try covers the connection step as well as the fill, so a failure in
        ' ValidateConnApower is also logged and turned into Nothing.
        Try
            '---------------------------------------------------------
            'Sub - S_sp_AeleCir - Consultar Dados Gerais 
            'Objetivo - Realizar consulta na tabela AeleCir para retornar resultado na execução de cálculos
            '---------------------------------------------------------
            'Ativando Conexão com o Banco de Dados
            ValidateConnApower("APOWER")

            'Função para Devolver o Número do Item que Será Pesquisado
            If mVar_CIRQDC <> "" Then
                ' The ? is an OLE DB positional placeholder; its value is attached below as a
                ' parameter, not written into the text. Example: ID 12 and CIRQDC "Q1" give "
                ' Where Id = 12 And CIRQDC = ?" with the single parameter "Q1".
                SQL_Condicao += " And " & _CIRQDC & " = ?"
            End If

            ' The adapter takes ConnApower only after ValidateConnApower has run, the same order
            ' all three queries keep.
            DaTabela = New OleDb.OleDbDataAdapter(SQL_Principal & SQL_Condicao, ConnApower)
            ' Repeats the test used when building the SQL so that the one ? mark always has
            ' exactly one value. If the two tests differed, the command would run with a parameter
            ' missing or extra.
            If mVar_CIRQDC <> "" Then
                ' OleDb binds parameters by their position, so the name _CIRQDC given here serves
                ' only as a label.
                DaTabela.SelectCommand.Parameters.AddWithValue(_CIRQDC, mVar_CIRQDC)
            End If
            ' Fill opens ConnApower if it is closed and closes it again afterwards, but leaves an
            ' already open connection open. Rows go into DtTabela, which is created fresh on every
            ' call.
            DaTabela.Fill(DtTabela)

            Return DtTabela
        Catch ex As Exception
            ' Any exception, from the connection step or from the fill, is logged with a fixed
            ' Portuguese message followed by ex.Message. The code AELECIRBLL007 identifies this
            ' query in the log.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos dados de dimensionamento - dados gerais !" & ex.Message, False, mVar_NameApplication, mVar_NameOwner,
                                          mVar_NameClass, "AELECIRBLL007", False, "", "suporte@empresa.example", False)
            ' Failure is marked by Nothing rather than an empty table, so a caller can tell an
            ' error from a query that matched no rows.
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Same column list as S_sp_AeleCir, but both the CIRQDC and CIRCOD filters are always applied
    ''' on top of the ID. The return is an Object holding a DataTable, or Nothing after a logged
    ''' failure.
    ''' </summary>
    Function S_sp_AeleCir_CirCod()
        Dim DaTabela As OleDbDataAdapter, DtTabela As New DataTable, RETORNO
        'CONDIÇÃO PARA UNIR O TEXTO NA STRING SQL_Condicao
        Dim ALinha, SQL_Condicao, SQL_Principal As String

        ' Same ID filter as S_sp_AeleCir: the Integer is written into the text, so ID 7 gives "
        ' Where Id = 7".
        SQL_Condicao = " Where Id = " & mVar_ID

        SQL_Principal = "Select ID, CIRQDC, CIRCOD, CIRDESC, CIRPOTW, CIRPOTVA, CIRFP, CIRFD, " _
                                       & "CIRDEM, CIRTEN, CIRNFA, CIRFAS, CIRNNE, CIRNEU, CIRNTE, CIRTER, " _
                                       & "CIRPROT, CIRFA, CIRFB, CIRFC, CIRCOND, CIRESQ, CIRNCIR, CIRMAN, " _
                                       & "CIRIP, CIRF1, CIRF2, CIRF3, CIRORDBF, CIRESQTIPO, CIRINTER, CIRLEN, " _
                                       & "CIRQTMAX, CIRSCRIT, CIRCTESP, CIRESPAC, CIRDIST, CIRDISPO, CIRCAMAD, CIRNROCA, " _
                                       & "CIRTEMP, CIRMAG, CIRSMIN, CIRSMCOD, CIRNCIRPAR, CIRTIPO, CIRNXFAS, " _
                                       & "CIRNXNEU, CIRNXTER, CIRFCORIN, CIRCRITQT, CIRCRITPS, CIRCRITCC, CIRCRITCI, " _
                                       & "CIRSOCC, CIRLOCC, CIRIKOCC, CIRVALCC, CIRMANCOD, CIRCALCONS, CIRCONSDEC, CIRNCARGAS, " _
                                       & "CIRMANCD, CIRMANREF, CIRNCIRPCAM, CIRNCAMHORIZ, CIRRESISTTERM, CIRQTESPAC, " _
                                       & "CIRESQATER, CIRHAR, CIRDPKEY, CIRDR, CIRDPS"
        SQL_Principal += " From AeleCir "

        Try
            '---------------------------------------------------------
            'Sub - S_sp_AeleCir_CirCod - Consultar Dados do Circuito 
            'Objetivo - Realizar consulta na tabela AeleCir para retornar resultado na execução de cálculos
            '---------------------------------------------------------
            'Ativando Conexão com o Banco de Dados
            ValidateConnApower("APOWER")

            'Função para Devolver o Número do Item que Será Pesquisado
            SQL_Condicao += " And " & _CIRQDC & " = ? And " & _CIRCOD & " = ?"

            ' Unlike the other two queries, there is no If around the filters here. Both ? marks
            ' are always present, so both parameters below are always added, in the same order as
            ' the marks.
            DaTabela = New OleDb.OleDbDataAdapter(SQL_Principal & SQL_Condicao, ConnApower)
            ' If(x, "") turns Nothing into an empty string so the parameter always has a value.
            ' The query then compares CIRQDC with "", which matches rows holding an empty string
            ' but not rows where the column is null.
            DaTabela.SelectCommand.Parameters.AddWithValue(_CIRQDC, If(mVar_CIRQDC, ""))
            ' This line must stay after the CIRQDC parameter, because OleDb binds by position.
            ' Example: CIRQDC "Q1" and CIRCOD "C3" bind "Q1" to the first ? and "C3" to the
            ' second; swapping the two lines would compare each column with the other's value.
            DaTabela.SelectCommand.Parameters.AddWithValue(_CIRCOD, If(mVar_CIRCOD, ""))
            ' An empty table here means no row has that ID together with exactly that CIRQDC and
            ' CIRCOD.
            DaTabela.Fill(DtTabela)

            Return DtTabela
        Catch ex As Exception
            ' Logged with code AELECIRBLL005, which sets this query apart from the other two in
            ' the log.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos dados de dimensionamento - dados do circuito !" & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECIRBLL005", False, "", "suporte@empresa.example", False)
            ' As in S_sp_AeleCir, a failure returns Nothing instead of a table.
            Return Nothing
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Returns the AeleCir columns for the current ID plus looked-up descriptions: EsqDes for the
    ''' CirEsq code from AeleEsq, and EleLeg for the CirCond and CirInter codes from two copies of
    ''' AeleBase. CIRQDC and CIRCOD narrow the result only when set. The return is an Object holding
    ''' a DataTable, or Nothing after a logged failure.
    ''' </summary>
    Function S_sp_AeleCir_MemorialDimens()
        Dim DaTabela As OleDbDataAdapter, DtTabela As New DataTable, RETORNO
        'CONDIÇÃO PARA UNIR O TEXTO NA STRING SQL_Condicao
        Dim ALinha, SQL_Condicao, SQL_Principal As String

        ' Starts empty because the Where keyword already sits in SQL_Principal with the join
        ' conditions, so every filter added later begins with And.
        SQL_Condicao = ""

        ' ID is qualified with AeleCir so that it names the circuit table's column among the
        ' joined tables. The trailing comma carries the list on into the joined columns appended
        ' next.
        SQL_Principal = "Select AeleCir.ID, CIRQDC, CIRCOD, CIRDESC, CIRPOTW, CIRPOTVA, CIRFP, CIRFD, " _
                                       & "CIRDEM, CIRTEN, CIRNFA, CIRFAS, CIRNNE, CIRNEU, CIRNTE, CIRTER, " _
                                       & "CIRPROT, CIRFA, CIRFB, CIRFC, CIRCOND, CIRESQ, CIRNCIR, CIRMAN, " _
                                       & "CIRIP, CIRF1, CIRF2, CIRF3, CIRORDBF, CIRESQTIPO, CIRINTER, CIRLEN, " _
                                       & "CIRQTMAX, CIRSCRIT, CIRCTESP, CIRESPAC, CIRDIST, CIRDISPO, CIRCAMAD, CIRNROCA, " _
                                       & "CIRTEMP, CIRMAG, CIRSMIN, CIRSMCOD, CIRNCIRPAR, CIRTIPO, CIRNXFAS, " _
                                       & "CIRNXNEU, CIRNXTER, CIRFCORIN, CIRCRITQT, CIRCRITPS, CIRCRITCC, CIRCRITCI, " _
                                       & "CIRSOCC, CIRLOCC, CIRIKOCC, CIRVALCC, CIRMANCOD, CIRCALCONS, CIRCONSDEC, CIRNCARGAS, " _
                                       & "CIRMANCD, CIRMANREF, CIRNCIRPCAM, CIRNCAMHORIZ, CIRRESISTTERM, CIRQTESPAC, " _
                                       & "CIRESQATER, CIRHAR, CIRDPKEY, CIRDR, CIRDPS, "
        ' ABase1.EleLeg is returned as DESCOND and ABase2.EleLeg as CABO. The aliases let the two
        ' AeleBase lookups be told apart in the result table.
        SQL_Principal += "AeleEsq.EsqDes, ABase1.EleLeg As DESCOND, ABase2.EleLeg AS CABO,  AELEESQ.ESQDES "
        ' The tables are listed in From and matched in Where, which works as an inner join. A
        ' circuit whose CirCond or CirInter has no matching CodEle in AeleBase is left out of the
        ' result entirely, rather than returned with empty descriptions.
        SQL_Principal += " From AeleCir, AeleEsq, AeleBase As ABase1, AeleBase As ABase2 Where ABase1.CodEle = AeleCir.CirCond And ABase2.CodEle = AeleCir.CirInter "
        ' The same applies to the scheme lookup: a CirEsq with no matching CodEsq in AeleEsq drops
        ' the circuit from the result.
        SQL_Principal += " And AeleEsq.CodEsq = AeleCir.CirEsq "

        Try
            '---------------------------------------------------------
            'Sub - S_sp_AeleCir_MemorialDimens - Consulta para Elaboração do Dimensionamento - Memorial
            'Objetivo - Realizar consulta na tabela AeleCir para retornar resultado na execução de cálculos
            '---------------------------------------------------------
            'Ativando Conexão com o Banco de Dados
            ValidateConnApower("APOWER")

            'Função para Devolver o Número do Item que Será Pesquisado
            SQL_Condicao = SQL_Condicao & " And Aelecir.Id = " & mVar_ID
            ' The ID condition just added is always present; each optional filter is added only
            ' when its value is neither Nothing nor "". Example: ID 12, CIRQDC "Q1" and CIRCOD ""
            ' give "... And Aelecir.Id = 12 And CIRQDC = ?" with one parameter.
            If mVar_CIRQDC <> "" Then
                SQL_Condicao = SQL_Condicao & " And " & _CIRQDC & " = ?"
            End If
            ' CIRCOD is tested after CIRQDC, so when both are set its ? always comes second in the
            ' text.
            If mVar_CIRCOD <> "" Then
                SQL_Condicao = SQL_Condicao & " And " & _CIRCOD & " = ?"
            End If

            ' The text runs SQL_Principal then SQL_Condicao, so the filters follow the join
            ' conditions inside the one Where clause.
            DaTabela = New OleDb.OleDbDataAdapter(SQL_Principal & SQL_Condicao, ConnApower)
            ' These tests repeat the two above in the same order, which keeps the parameters
            ' aligned with the ? marks. When only CIRCOD is set, its value becomes the only
            ' parameter and binds to the only ?.
            If mVar_CIRQDC <> "" Then
                DaTabela.SelectCommand.Parameters.AddWithValue(_CIRQDC, mVar_CIRQDC)
            End If
            If mVar_CIRCOD <> "" Then
                DaTabela.SelectCommand.Parameters.AddWithValue(_CIRCOD, mVar_CIRCOD)
            End If
            ' An empty table can mean either no matching circuit, or a circuit whose lookup codes
            ' found no match in AeleEsq or AeleBase.
            DaTabela.Fill(DtTabela)

            Return DtTabela
        Catch ex As Exception
            ' Logged with code AELECIRBLL004; the fixed message names the memorial query.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos dados de dimensionamento - consulta de memorial !" & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECIRBLL004", False, "", "suporte@empresa.example", False)
            ' Nothing again marks failure, distinct from an empty table.
            Return Nothing
        Finally

        End Try
    End Function

#End Region

End Class
