' Reads and writes client records through OleDb, with the current record kept in shared fields
' that callers fill through the properties before calling a query or save method. The S_sp_
' functions build SELECT text from those fields, fill a DataTable on the ConnGalravan connection
' and return it, or return a fallback value after logging through LibraryError. IU_sp_GalravanCli
' inserts when ID_CLIENTE is not positive, taking the next key from S_sp_GalravanCli_MaxIdCliente,
' and otherwise updates. D_sp_GalravanCli only flags a row inactive. Every method calls
' ValidateConn before touching ConnGalravan.
Imports Galravan.Library.Log
Imports System.Data.OleDb

Public Class GalravanCliDAL

    ''' <summary>
    ''' Passed as the application and owner arguments to every CreateErrorGalravan call in this
    ''' class.
    ''' </summary>
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String

#Region "Variáveis relacionadas a DataSource - Cliente"
    'Variáveis relacionadas a DataSource - Cliente
    Private Shared LibraryError As LibraryError

    ''' <summary>
    ''' Column names used to build WHERE clauses and to read result columns. These are per-instance
    ''' public fields, so changing one alters the SQL text built by that instance.
    ''' </summary>
    Public _ID_CLIENTE As String = "ID_CLIENTE"
    Public _DES_NOME As String = "DES_NOME"
    Public _DES_FANTASIA As String = "DES_FANTASIA"
    Public _DES_SEXO As String = "DES_SEXO"
    Public _ID_USER As String = "ID_USER"
    Public _DES_CPFCNPJ As String = "DES_CPFCNPJ"
    Public _DES_ENDERECO As String = "DES_ENDERECO"
    Public _DES_NUM As String = "DES_NUM"
    Public _DES_COMPL As String = "DES_COMPL"
    Public _ID As String = "ID"
    Public _NUM_CEP As String = "NUM_CEP"
    Public _DES_BAIRRO As String = "DES_BAIRRO"
    Public _DES_CIDADE As String = "DES_CIDADE"
    Public _DES_ESTADO As String = "DES_ESTADO"
    Public _DES_PAIS As String = "DES_PAIS"
    Public _NUM_DDDRES As String = "NUM_DDDRES"
    Public _NUM_TELRES As String = "NUM_TELRES"
    Public _NUM_DDDCOM As String = "NUM_DDDCOM"
    Public _NUM_TELCOM As String = "NUM_TELCOM"
    Public _NUM_DDDCEL As String = "NUM_DDDCEL"
    Public _NUM_TELCEL As String = "NUM_TELCEL"
    Public _DES_EMAIL As String = "DES_EMAIL"
    Public _DES_OBS As String = "DES_OBS"
    Public _IDT_ATIVO As String = "IDT_ATIVO"
    Public _IDT_PADRAO As String = "IDT_PADRAO"
#End Region

#Region "Variáveis de Classes - Cliente"

    ''' <summary>
    ''' These backing fields are Shared, so every instance of the class reads and writes the same
    ''' record. A property set on one instance is seen by all the others and by every query that
    ''' follows.
    ''' </summary>
    Private Shared mVar_ID_CLIENTE As Double
    Private Shared mVar_DES_NOME As String
    Private Shared mVar_DES_FANTASIA As String
    Private Shared mVar_DES_SEXO As String
    Private Shared mVar_ID_USER As Double
    Private Shared mVar_DES_CPFCNPJ As String
    Private Shared mVar_DES_ENDERECO As String
    Private Shared mVar_DES_NUM As String
    Private Shared mVar_DES_COMPL As String
    ''' <summary>
    ''' Declared Integer although the ID property that sets it is Double, so a value assigned
    ''' through ID is converted on the way in.
    ''' </summary>
    Private Shared mVar_ID As Integer
    Private Shared mVar_NUM_CEP As String
    Private Shared mVar_DES_BAIRRO As String
    Private Shared mVar_DES_CIDADE As String
    Private Shared mVar_DES_ESTADO As String
    Private Shared mVar_DES_PAIS As String
    Private Shared mVar_NUM_DDDRES As String
    Private Shared mVar_NUM_TELRES As String
    Private Shared mVar_NUM_DDDCOM As String
    Private Shared mVar_NUM_TELCOM As String
    Private Shared mVar_NUM_DDDCEL As String
    Private Shared mVar_NUM_TELCEL As String
    Private Shared mVar_DES_EMAIL As String
    Private Shared mVar_DES_OBS As String
    Private Shared mVar_IDT_ATIVO As String
    Private Shared mVar_IDT_PADRAO As String

    ''' <summary>
    ''' Sent to the error log as the class name for every failure in this class.
    ''' </summary>
    Private Shared mVar_NameClass As String = "GalravanCliBLL"
#End Region

#Region "Propriedades de Classes - Cliente"


    ''' <summary>
    ''' Stores into an Integer field, so an assigned Double is rounded to even. For example, 2.5
    ''' becomes 2 and 3.5 becomes 4. A value outside the Integer range throws on assignment.
    ''' S_sp_GalravanCli_NomeCliente filters on this value.
    ''' </summary>
    Public Property ID() As Double
        Get
            Return mVar_ID
        End Get
        Set(ByVal Value As Double)
            mVar_ID = Value
        End Set
    End Property


    ''' <summary>
    ''' A value above zero restricts S_sp_GalravanCli_ProjCliente to projects of that user. Zero or
    ''' less applies no user filter. The save methods do not write this value.
    ''' </summary>
    Public Property ID_USER() As Double
        Get
            Return mVar_ID_USER
        End Get
        Set(ByVal Value As Double)
            mVar_ID_USER = Value
        End Set
    End Property

    Public Property DES_PAIS() As String
        Get
            Return mVar_DES_PAIS
        End Get
        Set(ByVal Value As String)
            mVar_DES_PAIS = Value
        End Set
    End Property

    Public Property NUM_DDDRES() As String
        Get
            Return mVar_NUM_DDDRES
        End Get
        Set(ByVal Value As String)
            mVar_NUM_DDDRES = Value
        End Set
    End Property

    Public Property NUM_TELRES() As String
        Get
            Return mVar_NUM_TELRES
        End Get
        Set(ByVal Value As String)
            mVar_NUM_TELRES = Value
        End Set
    End Property

    Public Property NUM_DDDCOM() As String
        Get
            Return mVar_NUM_DDDCOM
        End Get
        Set(ByVal Value As String)
            mVar_NUM_DDDCOM = Value
        End Set
    End Property

    Public Property NUM_TELCOM() As String
        Get
            Return mVar_NUM_TELCOM
        End Get
        Set(ByVal Value As String)
            mVar_NUM_TELCOM = Value
        End Set
    End Property

    Public Property NUM_DDDCEL() As String
        Get
            Return mVar_NUM_DDDCEL
        End Get
        Set(ByVal Value As String)
            mVar_NUM_DDDCEL = Value
        End Set
    End Property

    Public Property NUM_TELCEL() As String
        Get
            Return mVar_NUM_TELCEL
        End Get
        Set(ByVal Value As String)
            mVar_NUM_TELCEL = Value
        End Set
    End Property

    Public Property DES_EMAIL() As String
        Get
            Return mVar_DES_EMAIL
        End Get
        Set(ByVal Value As String)
            mVar_DES_EMAIL = Value
        End Set
    End Property

    Public Property DES_OBS() As String
        Get
            Return mVar_DES_OBS
        End Get
        Set(ByVal Value As String)
            mVar_DES_OBS = Value
        End Set
    End Property

    Public Property IDT_PADRAO() As String
        Get
            Return mVar_IDT_PADRAO
        End Get
        Set(ByVal Value As String)
            mVar_IDT_PADRAO = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Integer over a Double field. Reading rounds the stored Double, and writing widens
    ''' the Integer. A value above zero makes IU_sp_GalravanCli update instead of insert, and also
    ''' filters the lookups and the deactivation.
    ''' </summary>
    Public Property ID_CLIENTE() As Integer
        Get
            Return mVar_ID_CLIENTE
        End Get
        Set(ByVal Value As Integer)
            mVar_ID_CLIENTE = Value
        End Set
    End Property

    ''' <summary>
    ''' Has two meanings depending on the caller. S_sp_GalravanCli reads it as "S"/"N" to choose a
    ''' filter. The save method and S_sp_GalravanCli_ProjCliente send it to the database as the
    ''' stored flag.
    ''' </summary>
    Public Property IDT_ATIVO() As String
        Get
            Return mVar_IDT_ATIVO
        End Get
        Set(ByVal Value As String)
            mVar_IDT_ATIVO = Value
        End Set
    End Property

    Public Property DES_NOME() As String
        Get
            Return mVar_DES_NOME
        End Get
        Set(ByVal Value As String)
            mVar_DES_NOME = Value
        End Set
    End Property

    Public Property DES_FANTASIA() As String
        Get
            Return mVar_DES_FANTASIA
        End Get
        Set(ByVal Value As String)
            mVar_DES_FANTASIA = Value
        End Set
    End Property

    Public Property DES_SEXO() As String
        Get
            Return mVar_DES_SEXO
        End Get
        Set(ByVal Value As String)
            mVar_DES_SEXO = Value
        End Set
    End Property

    Public Property DES_CPFCNPJ() As String
        Get
            Return mVar_DES_CPFCNPJ
        End Get
        Set(ByVal Value As String)
            mVar_DES_CPFCNPJ = Value
        End Set
    End Property

    Public Property DES_ENDERECO() As String
        Get
            Return mVar_DES_ENDERECO
        End Get
        Set(ByVal Value As String)
            mVar_DES_ENDERECO = Value
        End Set
    End Property

    Public Property DES_NUM() As String
        Get
            Return mVar_DES_NUM
        End Get
        Set(ByVal Value As String)
            mVar_DES_NUM = Value
        End Set
    End Property

    Public Property DES_COMPL() As String
        Get
            Return mVar_DES_COMPL
        End Get
        Set(ByVal Value As String)
            mVar_DES_COMPL = Value
        End Set
    End Property

    Public Property NUM_CEP() As String
        Get
            Return mVar_NUM_CEP
        End Get
        Set(ByVal Value As String)
            mVar_NUM_CEP = Value
        End Set
    End Property

    Public Property DES_BAIRRO() As String
        Get
            Return mVar_DES_BAIRRO
        End Get
        Set(ByVal Value As String)
            mVar_DES_BAIRRO = Value
        End Set
    End Property

    Public Property DES_CIDADE() As String
        Get
            Return mVar_DES_CIDADE
        End Get
        Set(ByVal Value As String)
            mVar_DES_CIDADE = Value
        End Set
    End Property

    Public Property DES_ESTADO() As String
        Get
            Return mVar_DES_ESTADO
        End Get
        Set(ByVal Value As String)
            mVar_DES_ESTADO = Value
        End Set
    End Property


#End Region

    ''' <summary>
    ''' Each new instance replaces the shared LibraryError object used by all instances, then calls
    ''' ValidateConn before any query runs.
    ''' </summary>
    Public Sub New()
        LibraryError = New LibraryError
        Call ValidateConn()
    End Sub
    ''' <summary>
    ''' Returns the client list as a DataTable ordered by name, filtered by the activity choice held
    ''' in IDT_ATIVO. On any exception it logs the error and returns Nothing, so callers must check
    ''' for Nothing before using the table.
    ''' </summary>
    Public Function S_sp_GalravanCli() As Object
        Dim mDataAdapter As OleDbDataAdapter
        Dim mDataTable As New DataTable
        Dim mErrorMessage As String
        Dim mSqlCmdSelect As String
        ' The always-true condition lets each optional filter start with "And" without tracking
        ' whether it is the first one.
        Dim mSqlCmdWhere As String = " Where 1 = 1 "

        mSqlCmdSelect = "Select ID_CLIENTE, DES_NOME, DES_FANTASIA, DES_SEXO, DES_CPFCNPJ, DES_ENDERECO, DES_NUM, DES_COMPL, NUM_CEP, DES_BAIRRO, DES_CIDADE, "
        mSqlCmdSelect &= "DES_ESTADO, DES_PAIS, NUM_DDDRES, NUM_TELRES, NUM_DDDCOM, NUM_TELCOM, NUM_DDDCEL, NUM_TELCEL, DES_EMAIL, DES_OBS, IDT_ATIVO, IDT_PADRAO "
        mSqlCmdSelect &= " From GalravanCli "

        Try

            Call ValidateConn()

            ' Verificar a ordem dos clientes SE ATIVOS OU SE INATIVOS
            Select Case mVar_IDT_ATIVO
                ' "S" keeps only rows stored with 'T', and "N" keeps only rows stored with 'F'.
                Case "S"
                    mSqlCmdWhere &= " And " & _IDT_ATIVO & " = 'T' "
                Case "N"
                    mSqlCmdWhere &= " And " & _IDT_ATIVO & " = 'F' "
                ' Any other value, including Nothing or "", adds no filter, so both active and
                ' inactive clients are returned.
                Case Else
            End Select

            mSqlCmdWhere &= " Order By DES_NOME ASC"

            ' The adapter opens and closes ConnGalravan around Fill if it is closed, and leaves it
            ' open if it was already open.
            mDataAdapter = New OleDbDataAdapter(mSqlCmdSelect & mSqlCmdWhere, ConnGalravan)
            mDataAdapter.Fill(mDataTable)

            Return mDataTable

        Catch mErr As Exception

            mErrorMessage = "Erro ao consultar as informações relacionadas a lista de clientes - dados gerais !"

            ' Executa o script para criar a aba de log dentro do sistema Galravan...
            LibraryError.CreateErrorGalravan(mErr, mErrorMessage, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGECLI001", False, "", "suporte@fornecedor.example", False)

            ' Logged under code AENGECLI001, the same code used by the ID lookup and the next-key
            ' method.
            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Lists client projects by joining AENGECLI to AENGEDEF on ID_CLIENTE and AENGEDEF to AENGEDES
    ''' on ID. Only clients whose stored flag equals IDT_ATIVO are included. Rows are ordered by
    ''' client name, then drawing name.
    ''' </summary>
    Public Function S_sp_GalravanCli_ProjCliente() As Object
        Dim mDataAdapter As OleDbDataAdapter
        Dim mDataTable As DataTable
        Dim mErrorMessage As String

        Dim mSqlCmdSelect As String = "SELECT AENGEDES.PRJNOME, AENGEDES.PRJTIPO, AENGEDES.PRJDWG, AENGEDES.PRJDWGNOME, AENGEDEF.VERSION, AENGEDES.ID, AENGEDEF.ID_CLIENTE, AENGECLI.DES_NOME FROM (AENGECLI INNER JOIN AENGEDEF ON AENGECLI.ID_CLIENTE = AENGEDEF.ID_CLIENTE) INNER JOIN AENGEDES ON AENGEDEF.ID = AENGEDES.ID"
        ' OleDb binds "?" placeholders by position, not by name, so this must stay the only
        ' placeholder in the text.
        mSqlCmdSelect &= " Where AENGECLI.IDT_ATIVO = ? "

        mDataTable = New DataTable

        Try

            Call ValidateConn()

            ' Filtro se ID_CLIENTE > 0 ENTÃO Filtra por ID_CLIENTE
            If mVar_ID_CLIENTE > 0 Then
                ' The value is concatenated into the SQL rather than bound. For example, a client
                ' ID of 7 yields "AND AENGECLI.ID_CLIENTE = 7".
                mSqlCmdSelect &= " AND AENGECLI.ID_CLIENTE = " & mVar_ID_CLIENTE
            End If

            ' Filtro se ID_USER > 0 ENTÃO Filtra por ID_USER
            If mVar_ID_USER > 0 Then
                ' Filters on the user stored with the project definition, not on the client table.
                mSqlCmdSelect &= " AND AENGEDEF.ID_USER = " & mVar_ID_USER
            End If

            mSqlCmdSelect &= " Order By AENGECLI.DES_NOME ASC, AENGEDES.PRJDWGNOME ASC"

            mDataAdapter = New OleDbDataAdapter(mSqlCmdSelect, ConnGalravan)
            ' This value goes to the database as is, so here IDT_ATIVO must hold the stored flag
            ' such as 'T' or 'F', not the "S"/"N" choice read by S_sp_GalravanCli. An unset value
            ' is sent as an empty string.
            mDataAdapter.SelectCommand.Parameters.AddWithValue("@IDT_ATIVO", If(mVar_IDT_ATIVO, ""))
            ' An empty result, for example when no client has the given flag, returns an empty
            ' table rather than Nothing.
            mDataAdapter.Fill(mDataTable)

            Return mDataTable

        Catch mErr As Exception

            mErrorMessage = "Erro ao consultar as informações relacionadas a lista de projetos de clientes - dados gerais !"

            ' Executa o script para criar a aba de log dentro do sistema Galravan...
            LibraryError.CreateErrorGalravan(mErr, mErrorMessage, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGECLI005", False, "", "suporte@fornecedor.example", False)

            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Looks up a project definition by the value in ID and returns the DES_NOME of the first
    ''' joined row. It returns "" when nothing matches and Nothing after an error, so callers can
    ''' tell a missing project from a failed query.
    ''' </summary>
    Public Function S_sp_GalravanCli_NomeCliente() As String
        Dim mDataAdapter As OleDbDataAdapter
        Dim mDataTable As DataTable
        Dim mErrorMessage As String

        Dim mSqlCmdSelect As String = "SELECT AENGEDES.PRJNOME, AENGEDES.PRJTIPO, AENGEDES.PRJDWG, AENGEDES.PRJDWGNOME, AENGEDEF.VERSION, AENGEDES.ID, AENGEDEF.ID_CLIENTE, AENGECLI.DES_NOME FROM (AENGECLI INNER JOIN AENGEDEF ON AENGECLI.ID_CLIENTE = AENGEDEF.ID_CLIENTE) INNER JOIN AENGEDES ON AENGEDEF.ID = AENGEDES.ID"

        mDataTable = New DataTable

        Try

            Call ValidateConn()

            ' The filter is on the project definition ID, not the client ID. The client name is
            ' reached through the join.
            mSqlCmdSelect &= " Where AENGEDEF.ID = " & mVar_ID

            mDataAdapter = New OleDbDataAdapter(mSqlCmdSelect, ConnGalravan)
            mDataAdapter.Fill(mDataTable)

            ' If several drawings belong to the definition, they all carry the same client name,
            ' so taking row 0 is enough.
            If mDataTable.Rows.Count > 0 Then
                Return mDataTable.Rows(0)(_DES_NOME).ToString
            Else
                Return ""
            End If

        Catch mErr As Exception

            mErrorMessage = "Erro ao consultar as informações relacionadas ao nome do cliente - dados gerais !"

            ' Executa o script para criar a aba de log dentro do sistema Galravan...
            LibraryError.CreateErrorGalravan(mErr, mErrorMessage, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGECLI008", False, "", "suporte@fornecedor.example", False)

            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Loads the full row for the client in ID_CLIENTE. Unlike the list query, no activity filter
    ''' is applied, so inactive clients are found too. An unmatched ID gives an empty table.
    ''' </summary>
    Public Function S_sp_GalravanCli_IdCliente() As Object
        Dim mDataAdapter As OleDbDataAdapter
        Dim mDataTable As New DataTable
        Dim mErrorMessage As String
        Dim mSqlCmdSelect As String
        Dim mSqlCmdWhere As String = ""

        mSqlCmdSelect = "Select ID_CLIENTE, DES_NOME, DES_FANTASIA, DES_SEXO, DES_CPFCNPJ, DES_ENDERECO, DES_NUM, DES_COMPL, NUM_CEP, DES_BAIRRO, DES_CIDADE, "
        mSqlCmdSelect &= "DES_ESTADO, DES_PAIS, NUM_DDDRES, NUM_TELRES, NUM_DDDCOM, NUM_TELCOM, NUM_DDDCEL, NUM_TELCEL, DES_EMAIL, DES_OBS, IDT_ATIVO, IDT_PADRAO "
        mSqlCmdSelect &= " From GalravanCli "

        Try

            Call ValidateConn()

            ' With ID_CLIENTE at 0, this becomes "Where ID_CLIENTE = 0".
            mSqlCmdWhere &= " Where " & _ID_CLIENTE & " = " & mVar_ID_CLIENTE

            mDataAdapter = New OleDbDataAdapter(mSqlCmdSelect & mSqlCmdWhere, ConnGalravan)
            mDataAdapter.Fill(mDataTable)

            Return mDataTable

        Catch mErr As Exception

            mErrorMessage = "Erro ao consultar as informações relacionadas a lista de clientes - dados gerais !"

            ' Executa o script para criar a aba de log dentro do sistema Galravan...
            LibraryError.CreateErrorGalravan(mErr, mErrorMessage, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGECLI001", False, "", "suporte@fornecedor.example", False)

            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Computes the next client key as the highest stored ID_CLIENTE plus one, for the insert path
    ''' of IU_sp_GalravanCli. It returns 0 after an error, which the caller treats as a failure.
    ''' </summary>
    Public Function S_sp_GalravanCli_MaxIdCliente() As Object
        Dim mDataAdapter As OleDbDataAdapter
        Dim mDataTable As New DataTable
        Dim mErrorMessage As String
        Dim mSqlCmdSelect As String
        Dim mSqlCmdWhere As String = ""

        ' MAX over an empty table still returns one row, holding NULL, which the check below turns
        ' into a first key of 1.
        mSqlCmdSelect = "Select MAX(ID_CLIENTE) As ID_Cliente From GalravanCli"

        Try

            Call ValidateConn()

            mDataAdapter = New OleDbDataAdapter(mSqlCmdSelect, ConnGalravan)
            mDataAdapter.Fill(mDataTable)

            ' The alias is ID_Cliente but the lookup uses ID_CLIENTE. DataTable column lookup
            ' falls back to a case-insensitive match, so this finds the column.
            If mDataTable.Rows.Count > 0 AndAlso Not IsDBNull(mDataTable.Rows(0).Item(_ID_CLIENTE)) Then
                ' Example: if the highest stored key is 41, this returns 42.
                Return Double.Parse(CStr(mDataTable.Rows(0).Item(_ID_CLIENTE))) + 1
            Else
                Return 1
            End If

        Catch mErr As Exception

            mErrorMessage = "Erro ao consultar as informações relacionadas a lista de clientes - dados gerais !"

            ' Executa o script para criar a aba de log dentro do sistema Galravan...
            LibraryError.CreateErrorGalravan(mErr, mErrorMessage, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGECLI001", False, "", "suporte@fornecedor.example", False)

            Return 0

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Saves the record in the shared fields and returns its client ID as Object, or Nothing on
    ''' failure. A positive ID_CLIENTE updates that row. Otherwise a new key is drawn and the row is
    ''' inserted. ID and ID_USER are not written.
    ''' </summary>
    Public Function IU_sp_GalravanCli() As Object
        Dim mCommand As OleDbCommand
        Dim mDataTable As New DataTable
        Dim vSQLCmdInsert As String = ""
        Dim vSQLCmdUpdate As String = ""
        ' Built before the key is chosen, but it is only used on the update path, where ID_CLIENTE
        ' is already positive.
        Dim vSQLCmdWhere As String = " Where " & _ID_CLIENTE & " = " & mVar_ID_CLIENTE
        Dim mInsert As Boolean

        mInsert = True

        Try

            Call ValidateConn()

            ' On the insert path, the new key is written back to the shared field. The caller's
            ' record then carries it, and a second call updates that row instead of inserting
            ' again.
            If mVar_ID_CLIENTE > 0 Then
                mInsert = False
            Else
                mVar_ID_CLIENTE = S_sp_GalravanCli_MaxIdCliente()
                ' A zero from S_sp_GalravanCli_MaxIdCliente means the key lookup failed and was
                ' already logged, so no insert is attempted.
                If mVar_ID_CLIENTE <= 0 Then
                    Return Nothing
                End If
            End If

            ' No column list is given, so the values must follow the table's physical column
            ' order: the key first, then the 22 bound fields in the order they are added below.
            vSQLCmdInsert = "Insert into GalravanCli Values (" & mVar_ID_CLIENTE & ", ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

            ' Columns are listed in the same order as the parameters below, because OleDb matches
            ' "?" markers by position.
            vSQLCmdUpdate = "Update GalravanCli Set "
            vSQLCmdUpdate &= "Des_Nome = ?, "
            vSQLCmdUpdate &= "Des_Fantasia = ?, "
            vSQLCmdUpdate &= "Des_Sexo = ?, "
            vSQLCmdUpdate &= "Des_CpfCnpj = ?, "
            vSQLCmdUpdate &= "Des_Endereco = ?, "
            vSQLCmdUpdate &= "Des_Num = ?, "
            vSQLCmdUpdate &= "Des_Compl = ?, "
            vSQLCmdUpdate &= "Num_Cep = ?, "
            vSQLCmdUpdate &= "Des_Bairro = ?, "
            vSQLCmdUpdate &= "Des_Cidade = ?, "
            vSQLCmdUpdate &= "Des_Estado = ?, "
            vSQLCmdUpdate &= "Des_Pais = ?, "
            vSQLCmdUpdate &= "Num_DddRes = ?, "
            vSQLCmdUpdate &= "Num_TelRes = ?, "
            vSQLCmdUpdate &= "Num_DddCom = ?, "
            vSQLCmdUpdate &= "Num_TelCom = ?, "
            vSQLCmdUpdate &= "Num_DddCel = ?, "
            vSQLCmdUpdate &= "Num_TelCel = ?, "
            vSQLCmdUpdate &= "Des_Email = ?, "
            vSQLCmdUpdate &= "Des_Obs = ?, "
            vSQLCmdUpdate &= "Idt_Ativo = ?, "
            vSQLCmdUpdate &= "Idt_Padrao = ?"

            mCommand = New OleDbCommand
            With mCommand
                .Connection = ConnGalravan
                .CommandType = CommandType.Text
                ' One parameter list serves both statements, which works only because the INSERT
                ' placeholders and the UPDATE SET list share the same order.
                If mInsert Then
                    .CommandText = vSQLCmdInsert
                Else
                    .CommandText = vSQLCmdUpdate & vSQLCmdWhere
                End If

                ' Each Nothing string is sent as "", so unset fields are stored as empty text
                ' rather than NULL.
                .Parameters.AddWithValue("@DES_NOME", If(mVar_DES_NOME, ""))
                .Parameters.AddWithValue("@DES_FANTASIA", If(mVar_DES_FANTASIA, ""))
                .Parameters.AddWithValue("@DES_SEXO", If(mVar_DES_SEXO, ""))
                .Parameters.AddWithValue("@DES_CPFCNPJ", If(mVar_DES_CPFCNPJ, ""))
                .Parameters.AddWithValue("@DES_ENDERECO", If(mVar_DES_ENDERECO, ""))
                .Parameters.AddWithValue("@DES_NUM", If(mVar_DES_NUM, ""))
                .Parameters.AddWithValue("@DES_COMPL", If(mVar_DES_COMPL, ""))
                .Parameters.AddWithValue("@NUM_CEP", If(mVar_NUM_CEP, ""))
                .Parameters.AddWithValue("@DES_BAIRRO", If(mVar_DES_BAIRRO, ""))
                .Parameters.AddWithValue("@DES_CIDADE", If(mVar_DES_CIDADE, ""))
                .Parameters.AddWithValue("@DES_ESTADO", If(mVar_DES_ESTADO, ""))
                .Parameters.AddWithValue("@DES_PAIS", If(mVar_DES_PAIS, ""))
                .Parameters.AddWithValue("@NUM_DDDRES", If(mVar_NUM_DDDRES, ""))
                .Parameters.AddWithValue("@NUM_TELRES", If(mVar_NUM_TELRES, ""))
                .Parameters.AddWithValue("@NUM_DDDCOM", If(mVar_NUM_DDDCOM, ""))
                .Parameters.AddWithValue("@NUM_TELCOM", If(mVar_NUM_TELCOM, ""))
                .Parameters.AddWithValue("@NUM_DDDCEL", If(mVar_NUM_DDDCEL, ""))
                .Parameters.AddWithValue("@NUM_TELCEL", If(mVar_NUM_TELCEL, ""))
                .Parameters.AddWithValue("@DES_EMAIL", If(mVar_DES_EMAIL, ""))
                .Parameters.AddWithValue("@DES_OBS", If(mVar_DES_OBS, ""))
                .Parameters.AddWithValue("@IDT_ATIVO", If(mVar_IDT_ATIVO, ""))
                .Parameters.AddWithValue("@IDT_PADRAO", If(mVar_IDT_PADRAO, ""))

                ' An update whose WHERE matches no row raises no error and still falls through to
                ' return the ID.
                .ExecuteNonQuery()
            End With

            ' Returned boxed as a Double, for example 42 after inserting with the key computed
            ' above.
            Return mVar_ID_CLIENTE

        Catch mErr As Exception

            ' The error text includes the provider's exception message, for example a constraint
            ' violation, and is logged under AENGECLI002.
            LibraryError.CreateErrorGalravan(mErr, "Restrição de atualização de dados de clientes - " & mErr.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGECLI002", False, "", "suporte@fornecedor.example", False)

            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Deactivates the client in ID_CLIENTE instead of deleting it, by storing 'F' in IDT_ATIVO.
    ''' The row then drops out of S_sp_GalravanCli when "S" is chosen, but it is still returned by
    ''' the ID lookup.
    ''' </summary>
    Public Function D_sp_GalravanCli() As Object
        Dim mSqlExecute As String
        Dim mDataTable As New DataTable
        Dim mCommand As OleDbCommand

        Try

            Call ValidateConn()

            ' The key is concatenated into the text. With ID_CLIENTE at 0, the statement targets
            ' "ID_CLIENTE = 0".
            mSqlExecute = "Update GalravanCli Set " & _IDT_ATIVO & " = 'F' Where " & _ID_CLIENTE & " = " & mVar_ID_CLIENTE

            mCommand = New OleDbCommand

            With mCommand
                .Connection = ConnGalravan
                .CommandType = CommandType.Text
                .CommandText = mSqlExecute
                .ExecuteNonQuery()
            End With

            ' The affected row count is not checked, so True is returned even when no row had that
            ' key.
            Return True

        Catch mErr As Exception

            LibraryError.CreateErrorGalravan(mErr, "Restrição de exclusão de dados de clientes - ", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGECLI003", False, "", "suporte@fornecedor.example", False)

            Return False

        Finally

        End Try

    End Function

End Class
