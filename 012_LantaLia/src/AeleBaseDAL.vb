' Reads element records from the AeleBase table, and the highest CODELE from TObj, over the OleDb
' connection ConnApower, and returns each result as a DataTable boxed in Object. Callers first set
' filters through the properties, then call one of the S_sp_ methods. That method reads the
' backing fields, builds the SQL text and binds list items as positional ? parameters. All backing
' fields are Shared, so a value set through one instance is seen by every other instance until it
' is overwritten. Each query calls ValidateConnApower("APOWER") before building its adapter. On
' any exception it reports through LibraryError and returns Nothing, or an empty string for the
' next-code lookup.
Imports Galravan.Library.Log

Public Class AeleBaseDAL

#Region "Instanciações Principais"

    ''' <summary>
    ''' Shared, so each constructor replaces the single logger that the catch blocks of every
    ''' instance use.
    ''' </summary>
    Private Shared LibraryError As LibraryError

#End Region


#Region "Variaveis Principais"

    ''' <summary>
    ''' Passed to CreateErrorGalravan as the class name in every error report raised here.
    ''' </summary>
    Private Shared mVar_NameClass As String = "AELEBASEDAL"
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String

#End Region


#Region "Propriedades da Class"



    'Campos da tabela
    Public _CODELE As String = "CODELE"
    ''' <summary>
    ''' Column-name strings for AeleBase. The queries splice these into their WHERE and ORDER BY
    ''' text, and _CODELE is also used to read the result column, so changing one changes the SQL
    ''' that is sent.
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

#End Region


#Region "Instanciações"

    ''' <summary>
    ''' Creates the shared logger and calls ValidateConn. Each query method also calls
    ''' ValidateConnApower("APOWER") itself before it touches ConnApower.
    ''' </summary>
    Public Sub New()

        LibraryError = New LibraryError

        ' Validando a conexão com o banco de dados
        ValidateConn()


    End Sub

#End Region


#Region "Propriedades da Tabela no Banco de Dados"

    ''' <summary>
    ''' Backing fields for the filter and record properties. Because they are Shared they hold one
    ''' value per process, not per instance, and they start as Nothing, False or 0 until set.
    ''' </summary>
    Private Shared mVar_CODCLAS As String
    Private Shared mVar_CODELE As String
    Private Shared mVar_ELEMENU As String
    Private Shared mVar_ELELEG As String
    Private Shared mVar_CODTUB As String
    Private Shared mVar_ERASED As Boolean
    Private Shared mVar_CODGRP As Integer
    Private Shared mVar_ELENOME As String

    Private Shared mVar_ID As String
    Private Shared mVar_CODLAY As String
    Private Shared mVar_ELECOR As String
    Private Shared mVar_ELEESC As String
    Private Shared mVar_ELELTYPE As String
    Private Shared mVar_ELELTWID As Double
    Private Shared mVar_ELEDLINE As Double

#End Region


#Region "Propriedades Intermediarias"

    ''' <summary>
    ''' Comma-separated code lists read by the two list queries, where each item becomes one bound
    ''' parameter.
    ''' </summary>
    Private Shared mVar_CODELELIST As String
    Private Shared mVar_CODCLASLIST As String

#End Region


#Region "Metodos de Propriedades"


    ''' <summary>
    ''' Must be non-Nothing before S_sp_AeleBase_ListCodClas runs, because that method splits it
    ''' with no null check.
    ''' </summary>
    Property CODCLASLIST() As String
        Get
            Return mVar_CODCLASLIST
        End Get
        Set(value As String)
            mVar_CODCLASLIST = value
        End Set
    End Property

    ''' <summary>
    ''' Split by both list queries. In S_sp_AeleBase_ListCodClas an empty string drops the Or CODELE
    ''' clause, but Nothing makes Split throw, and the query then returns Nothing.
    ''' </summary>
    Property CODELELIST() As String
        Get
            Return mVar_CODELELIST
        End Get
        Set(value As String)
            mVar_CODELELIST = value
        End Set
    End Property

    ''' <summary>
    ''' An Integer, so the group query can place its text straight into the SQL. It is 0 until set.
    ''' </summary>
    Property CODGRP() As Integer
        Get
            Return mVar_CODGRP
        End Get
        Set(value As Integer)
            mVar_CODGRP = value
        End Set
    End Property

    Property ERASED() As Boolean
        Get
            Return mVar_ERASED
        End Get
        Set(value As Boolean)
            mVar_ERASED = value
        End Set
    End Property

    Property ELEDLINE() As Double
        Get
            Return mVar_ELEDLINE
        End Get
        Set(value As Double)
            mVar_ELEDLINE = value
        End Set
    End Property

    Property ELENOME() As String
        Get
            Return mVar_ELENOME
        End Get
        Set(value As String)
            mVar_ELENOME = value
        End Set
    End Property

    Property CODLAY() As String
        Get
            Return mVar_CODLAY
        End Get
        Set(value As String)
            mVar_CODLAY = value
        End Set
    End Property

    Property ELECOR() As String
        Get
            Return mVar_ELECOR
        End Get
        Set(value As String)
            mVar_ELECOR = value
        End Set
    End Property

    Property ELEESC() As String
        Get
            Return mVar_ELEESC
        End Get
        Set(value As String)
            mVar_ELEESC = value
        End Set
    End Property

    Property ELELTYPE() As String
        Get
            Return mVar_ELELTYPE
        End Get
        Set(value As String)
            mVar_ELELTYPE = value
        End Set
    End Property

    ''' <summary>
    ''' The filter for S_sp_AeleBase_CodEle. S_sp_AeleBase_NextCodEle also overwrites it with the
    ''' next code it computes.
    ''' </summary>
    Property CODELE() As String
        Get
            Return mVar_CODELE
        End Get
        Set(value As String)
            mVar_CODELE = value
        End Set
    End Property

    ''' <summary>
    ''' Read as a single value by S_sp_AeleBase_CodClas, but as a comma-separated, optionally quoted
    ''' list by S_sp_AeleBase_ListEleNome_FotoVoltaico.
    ''' </summary>
    Property CODCLAS() As String
        Get
            Return mVar_CODCLAS
        End Get
        Set(value As String)
            mVar_CODCLAS = value
        End Set
    End Property

    Property ELEMENU() As String
        Get
            Return mVar_ELEMENU
        End Get
        Set(value As String)
            mVar_ELEMENU = value
        End Set
    End Property

    Property ELELEG() As String
        Get
            Return mVar_ELELEG
        End Get
        Set(value As String)
            mVar_ELELEG = value
        End Set
    End Property

    Property ELELTWID() As Double
        Get
            Return mVar_ELELTWID
        End Get
        Set(value As Double)
            mVar_ELELTWID = value
        End Set
    End Property

    Property CODTUB() As String
        Get
            Return mVar_CODTUB
        End Get
        Set(value As String)
            mVar_CODTUB = value
        End Set
    End Property

    Property ID() As String
        Get
            Return mVar_ID
        End Get
        Set(value As String)
            mVar_ID = value
        End Set
    End Property

#End Region


#Region "Metodos de Consultas - Atributos Específicos à Tabela"

    ''' <summary>
    ''' Computes the next element code as the largest CODELE in TObj plus one, stores it in the
    ''' shared CODELE and returns it. On error it returns an empty string rather than Nothing.
    ''' </summary>
    Public Function S_sp_AeleBase_NextCodEle() As Object

        Dim mDA As System.Data.OleDb.OleDbDataAdapter
        Dim mDT As New DataTable
        Dim mStrSqlCmnd As String
        ' The alias CodEle differs in case from _CODELE, but DataTable looks up column names
        ' without regard to case when only one column matches, so Item(_CODELE) still finds it.
        mStrSqlCmnd = "Select Max(CODELE) as CodEle "
        mStrSqlCmnd = mStrSqlCmnd & " From TObj "

        Try

            ValidateConnApower("APOWER")

            mDA = New System.Data.OleDb.OleDbDataAdapter(mStrSqlCmnd, ConnApower)

            mDA.Fill(mDT)

            ' MAX over an empty table yields one row holding NULL, so it is the DBNull test, not
            ' the row count, that sends an empty table to code 1.
            If mDT.Rows.Count > 0 AndAlso Not IsDBNull(mDT.Rows(0).Item(_CODELE)) Then
                ' The + 1 is late-bound on Object: a stored "000041" is converted to the number
                ' 41, giving 42, which CStr turns into "42" before CompleteString receives the
                ' length 6 and the fill "0".
                CODELE = CompleteString(CStr(mDT.Rows(0).Item(_CODELE) + 1), 6, "0", True)
            Else
                CODELE = CompleteString("1", 6, "0", True)
            End If

            Return CODELE

        Catch exception As Exception

            LibraryError.CreateErrorGalravan(exception, "Erro ao consultar as informações relacionadas aos objetos do banco de dados - Next codigo validate !", False, mVar_NameApplication, _
                                          mVar_NameOwner, mVar_NameClass, "AELEBASE001", False, "", "suporte@empresa.example", False)

            Return ""

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns every AeleBase row ordered by ELELEG and ignores all filter properties. The Where 1
    ''' = 1 prefix lets the ORDER BY be appended without a real condition.
    ''' </summary>
    Public Function S_sp_AeleBase() As Object

        Dim mDA As System.Data.OleDb.OleDbDataAdapter
        Dim mDT As New DataTable
        Dim mStrSqlCmnd As String
        Dim mStrSqlWhere As String = " Where 1 = 1 "
        mStrSqlCmnd = "Select ID, CODELE, CODCLAS, ELEMENU, ELELEG, ELENOME, CODLAY, ELECOR, ELEESC, ELELTYPE, ELELTWID, ELEDLINE, CODTUB, ERASED "
        mStrSqlCmnd = mStrSqlCmnd & " From AeleBase "

        Try

            ValidateConnApower("APOWER")

            'Ordena os elementos por sua busca de legenda
            mStrSqlWhere = mStrSqlWhere & " Order By " & _ELELEG & " ASC" 'ELELEG

            'Abre o DATAADAPTER de consulta para a solicitação do usuário
            mDA = New System.Data.OleDb.OleDbDataAdapter(mStrSqlCmnd & mStrSqlWhere, ConnApower)

            'Preenche o DATATABLE a ser retornado à aplicação que utiliza
            'o servidor IIS
            mDA.Fill(mDT)

            Return mDT

        Catch exception As Exception

            LibraryError.CreateErrorGalravan(exception, "Erro ao consultar as informações relacionadas aos objetos do banco de dados - dados gerais !", False, mVar_NameApplication, _
                                          mVar_NameOwner, mVar_NameClass, "AELEBASE001", False, "", "suporte@empresa.example", False)

            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns the AeleBase rows whose CODELE is in CODELELIST, ordered by ELELEG. Items are bound
    ''' exactly as split, with no trimming, so "000001,000002" yields IN (?,?) with those two values
    ''' in that order. An empty list still yields one marker, bound to an empty string.
    ''' </summary>
    Public Function S_sp_AeleBase_ListCodEle() As Object

        Dim mDA As System.Data.OleDb.OleDbDataAdapter
        Dim mDT As New DataTable
        Dim mStrSqlCmnd As String
        Dim mStrSqlWhere As String = ""

        mStrSqlCmnd = "Select ID, CODELE, CODCLAS, ELEMENU, ELELEG, ELENOME, CODLAY, ELECOR, ELEESC, ELELTYPE, ELELTWID, ELEDLINE, CODTUB, ERASED "
        mStrSqlCmnd = mStrSqlCmnd & " From AeleBase "

        Try

            Dim mArrayCode() As String
            Dim mStrCode As String
            Dim i As Integer
            Dim mStrCodeFull As String = ""

            mArrayCode = mVar_CODELELIST.Split(",")

            ' Builds one ? per item. This count must equal the number of parameters added below,
            ' because OleDb matches ? markers by position.
            For i = 0 To mArrayCode.Length - 1

                If mStrCodeFull = "" Then
                    mStrCodeFull = "?"
                Else
                    mStrCodeFull = mStrCodeFull & ",?"
                End If
            Next

            ValidateConnApower("APOWER")

            mStrSqlWhere = mStrSqlWhere & " Where " & _CODELE & " IN (" & mStrCodeFull & ") "

            'Ordena os elementos por sua busca de legenda
            mStrSqlWhere = mStrSqlWhere & " Order By " & _ELELEG & " ASC" 'ELELEG

            'Abre o DATAADAPTER de consulta para a solicitação do usuário
            mDA = New System.Data.OleDb.OleDbDataAdapter(mStrSqlCmnd & mStrSqlWhere, ConnApower)

            ' Parameters are added in list order because OleDb ignores the "?" name and binds by
            ' position.
            For i = 0 To mArrayCode.Length - 1
                mStrCode = mArrayCode(i)
                mDA.SelectCommand.Parameters.AddWithValue("?", mStrCode)
            Next

            'Preenche o DATATABLE a ser retornado à aplicação que utiliza
            'o servidor IIS
            mDA.Fill(mDT)

            Return mDT

        Catch exception As Exception

            LibraryError.CreateErrorGalravan(exception, "Erro ao consultar as informações relacionadas aos objetos do banco de dados - dados gerais !", False, mVar_NameApplication, _
                                          mVar_NameOwner, mVar_NameClass, "AELEBASE001", False, "", "suporte@empresa.example", False)

            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns AeleBase rows whose CODCLAS is in CODCLASLIST, or whose CODELE is in CODELELIST when
    ''' that list is not empty, ordered by ELELEG. Both properties must be non-Nothing, since both
    ''' are split before any check.
    ''' </summary>
    Public Function S_sp_AeleBase_ListCodClas() As Object

        Dim mDA As System.Data.OleDb.OleDbDataAdapter
        Dim mDT As New DataTable
        Dim mStrSqlCmnd As String
        Dim mStrSqlWhere As String = ""

        mStrSqlCmnd = "Select ID, CODELE, CODCLAS, ELEMENU, ELELEG, ELENOME, CODLAY, ELECOR, ELEESC, ELELTYPE, ELELTWID, ELEDLINE, CODTUB, ERASED "
        mStrSqlCmnd = mStrSqlCmnd & " From AeleBase "

        Try

            Dim mArrayCodeClas() As String
            Dim mArrayCodeEle() As String
            Dim mStrCodeClas As String
            Dim mStrCodeEle As String
            Dim i As Integer
            Dim mStrCodeClasFull As String = ""
            Dim mStrCodeEleFull As String = ""

            mArrayCodeClas = mVar_CODCLASLIST.Split(",")
            mArrayCodeEle = mVar_CODELELIST.Split(",")

            For i = 0 To mArrayCodeClas.Length - 1

                If mStrCodeClasFull = "" Then
                    mStrCodeClasFull = "?"
                Else
                    mStrCodeClasFull = mStrCodeClasFull & ",?"
                End If
            Next

            For i = 0 To mArrayCodeEle.Length - 1

                If mStrCodeEleFull = "" Then
                    mStrCodeEleFull = "?"
                Else
                    mStrCodeEleFull = mStrCodeEleFull & ",?"
                End If
            Next

            ValidateConnApower("APOWER")

            mStrSqlWhere = mStrSqlWhere & " Where " & _CODCLAS & " IN (" & mStrCodeClasFull & ") "

            ' When CODELELIST is empty, the Or clause is left out and the matching block below
            ' adds no element parameters, so the markers and parameters stay equal in number.
            If mVar_CODELELIST <> "" Then
                mStrSqlWhere = mStrSqlWhere & " Or " & _CODELE & " IN (" & mStrCodeEleFull & ") "
            End If

            'Ordena os elementos por sua busca de legenda
            mStrSqlWhere = mStrSqlWhere & " Order By " & _ELELEG & " ASC" 'ELELEG

            'Abre o DATAADAPTER de consulta para a solicitação do usuário
            mDA = New System.Data.OleDb.OleDbDataAdapter(mStrSqlCmnd & mStrSqlWhere, ConnApower)

            ' Class values are added first because their markers come first in the WHERE text, and
            ' the element values follow in the same order as their markers.
            For i = 0 To mArrayCodeClas.Length - 1
                mStrCodeClas = mArrayCodeClas(i)
                mDA.SelectCommand.Parameters.AddWithValue("?", mStrCodeClas)
            Next

            If mVar_CODELELIST <> "" Then
                For i = 0 To mArrayCodeEle.Length - 1
                    mStrCodeEle = mArrayCodeEle(i)
                    mDA.SelectCommand.Parameters.AddWithValue("?", mStrCodeEle)
                Next
            End If

            'Preenche o DATATABLE a ser retornado à aplicação que utiliza
            'o servidor IIS
            mDA.Fill(mDT)

            Return mDT

        Catch exception As Exception

            LibraryError.CreateErrorGalravan(exception, "Erro ao consultar as informações relacionadas aos objetos do banco de dados - classes - dados gerais !", False, mVar_NameApplication, _
                                          mVar_NameOwner, mVar_NameClass, "AELEBASE001", False, "", "suporte@empresa.example", False)

            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Joins AeleBase to AeleClas and AeleGrp through the WHERE conditions and keeps only the
    ''' classes of group CODGRP. It adds ClasDes, DesGrp and CodGrp to the columns and sorts by
    ''' group description, then class description, then EleMenu.
    ''' </summary>
    Public Function S_sp_AeleBase_Grupo() As Object

        Dim mDA As System.Data.OleDb.OleDbDataAdapter
        Dim mDT As New DataTable
        Dim mStrSqlCmnd As String
        Dim mStrSqlWhere As String = " Where AeleBase.CodClas = AeleClas.CodClas And AeleClas.CodGrp = AeleGrp.CodGrp"

        mStrSqlCmnd = "Select AeleBase.ID, AeleBase.CODELE, AeleBase.CODCLAS AS [CODCLAS], AeleBase.ELEMENU, AeleBase.ELELEG, AeleBase.ELENOME, AeleBase.CODLAY, AeleBase.ELECOR, AeleBase.ELEESC, AeleBase.ELELTYPE, AeleBase.ELELTWID, AeleBase.ELEDLINE, AeleBase.CODTUB, AeleBase.ERASED "
        mStrSqlCmnd = mStrSqlCmnd & ", AeleClas.ClasDes, AeleGrp.DesGrp, AeleClas.CodGrp From AeleBase, AeleClas, AeleGrp "

        Try

            ValidateConnApower("APOWER")

            ' CODGRP is an Integer, so its text is only digits. With CODGRP = 7 the clause reads
            ' And AeleClas.CodGrp = 7, and an unset property gives 0.
            mStrSqlWhere = mStrSqlWhere & " And AeleClas.CodGrp = " & mVar_CODGRP

            'Ordena os elementos por sua busca de legenda
            mStrSqlWhere = mStrSqlWhere & " Order By DesGrp ASC, ClasDes ASC, EleMenu ASC" 'ELELEG

            'Abre o DATAADAPTER de consulta para a solicitação do usuário
            mDA = New System.Data.OleDb.OleDbDataAdapter(mStrSqlCmnd & mStrSqlWhere, ConnApower)

            'Preenche o DATATABLE a ser retornado à aplicação que utiliza
            'o servidor IIS
            mDA.Fill(mDT)

            Return mDT

        Catch exception As Exception

            LibraryError.CreateErrorGalravan(exception, "Erro ao consultar as informações relacionadas aos objetos do banco de dados - busca por grupos de objetos!", False, mVar_NameApplication, _
                                          mVar_NameOwner, mVar_NameClass, "AELEBASE003", False, "", "suporte@empresa.example", False)

            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns the AeleBase rows whose CodEle equals the CODELE property, bound as one parameter.
    ''' </summary>
    Public Function S_sp_AeleBase_CodEle() As Object

        Dim mDA As System.Data.OleDb.OleDbDataAdapter
        Dim mDT As New DataTable
        Dim mStrSqlCmnd As String
        Dim mStrSqlWhere As String = "Where "

        mStrSqlCmnd = "Select ID, CODELE, CODCLAS, ELEMENU, ELELEG, ELENOME, CODLAY, ELECOR, ELEESC, ELELTYPE, ELELTWID, ELEDLINE, CODTUB, ERASED "
        mStrSqlCmnd = mStrSqlCmnd & " From AeleBase "

        Try

            ValidateConnApower("APOWER")

            'parametros de consulta por objeto 
            mStrSqlWhere = mStrSqlWhere & " CodEle = ?"

            'Ordena os elementos por sua busca de legenda
            mStrSqlWhere = mStrSqlWhere & " Order By " & _ELELEG & " ASC" 'ELELEG

            'Abre o DATAADAPTER de consulta para a solicitação do usuário
            mDA = New System.Data.OleDb.OleDbDataAdapter(mStrSqlCmnd & mStrSqlWhere, ConnApower)
            ' A Nothing CODELE is bound as an empty string, so the query still runs and matches
            ' rows whose code is empty.
            mDA.SelectCommand.Parameters.AddWithValue("?", If(mVar_CODELE, ""))

            'Preenche o DATATABLE a ser retornado à aplicação que utiliza
            'o servidor IIS
            mDA.Fill(mDT)

            Return mDT

        Catch exception As Exception

            LibraryError.CreateErrorGalravan(exception, "Erro ao consultar as informações relacionadas aos objetos do banco de dados - detalhamento de objetos !", False, mVar_NameApplication, _
                                          mVar_NameOwner, mVar_NameClass, "AELEBASE002", False, "", "suporte@empresa.example", False)

            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Works like S_sp_AeleBase_CodEle but filters on a single CODCLAS value.
    ''' </summary>
    Public Function S_sp_AeleBase_CodClas() As Object

        Dim mDA As System.Data.OleDb.OleDbDataAdapter
        Dim mDT As New DataTable
        Dim mStrSqlCmnd As String
        Dim mStrSqlWhere As String = "Where "

        mStrSqlCmnd = "Select ID, CODELE, CODCLAS, ELEMENU, ELELEG, ELENOME, CODLAY, ELECOR, ELEESC, ELELTYPE, ELELTWID, ELEDLINE, CODTUB, ERASED "
        mStrSqlCmnd = mStrSqlCmnd & " From AeleBase "

        Try

            ValidateConnApower("APOWER")

            'parametros de consulta por classe de objeto 
            mStrSqlWhere = mStrSqlWhere & _CODCLAS & " = ?"

            'Ordena os elementos por sua busca de legenda
            mStrSqlWhere = mStrSqlWhere & " Order By " & _ELELEG & " ASC" 'ELELEG

            'Abre o DATAADAPTER de consulta para a solicitação do usuário
            mDA = New System.Data.OleDb.OleDbDataAdapter(mStrSqlCmnd & mStrSqlWhere, ConnApower)
            mDA.SelectCommand.Parameters.AddWithValue("?", If(mVar_CODCLAS, ""))

            'Preenche o DATATABLE a ser retornado à aplicação que utiliza
            'o servidor IIS
            mDA.Fill(mDT)

            Return mDT

        Catch exception As Exception

            LibraryError.CreateErrorGalravan(exception, "Erro ao consultar as informações relacionadas aos objetos do banco de dados - consulta por classes !", False, mVar_NameApplication, _
                                          mVar_NameOwner, mVar_NameClass, "AELEBASE008", False, "", "suporte@empresa.example", False)

            Return Nothing

        Finally

        End Try

    End Function


    'função que busca elementos com base nos nomes das classes de objetos
    Public Function S_sp_AeleBase_ListEleNome_FotoVoltaico() As Object

        ' Returns the distinct ELENOME, CODCLAS and ELELEG combinations for the classes listed in
        ' CODCLAS, ordered by ELENOME. Each comma-separated item is trimmed and unquoted, so
        ' "'A1', 'B2'" binds A1 and B2.
        Dim mDA As System.Data.OleDb.OleDbDataAdapter
        Dim mDT As New DataTable
        Dim mStrSqlCmnd As String
        Dim mStrSqlWhere As String = "Where "

        'Todos os elementos ELENOME, são iguais aos nomes das Classes
        mStrSqlCmnd = "Select DISTINCT ELENOME, CODCLAS, ELELEG "
        mStrSqlCmnd = mStrSqlCmnd & " From AeleBase "

        Try

            ValidateConnApower("APOWER")

            Dim mArrayCodeClas() As String
            Dim i As Integer
            Dim mStrCodeClasFull As String = ""

            ' Nothing becomes "", which splits into one empty item, so the query still has one
            ' marker and matches CODCLAS = ''.
            mArrayCodeClas = If(mVar_CODCLAS, "").Split(",")

            For i = 0 To mArrayCodeClas.Length - 1

                If mStrCodeClasFull = "" Then
                    mStrCodeClasFull = "?"
                Else
                    mStrCodeClasFull = mStrCodeClasFull & ",?"
                End If
            Next

            'parametros de consulta por classe de objeto 
            mStrSqlWhere = mStrSqlWhere & _CODCLAS & " IN (" & mStrCodeClasFull & ")"

            'Ordena os elementos por sua busca de legenda
            mStrSqlWhere = mStrSqlWhere & " Order By " & _ELENOME & " ASC" 'ELELEG

            'Abre o DATAADAPTER de consulta para a solicitação do usuário
            mDA = New System.Data.OleDb.OleDbDataAdapter(mStrSqlCmnd & mStrSqlWhere, ConnApower)

            For i = 0 To mArrayCodeClas.Length - 1
                ' Quoting in the list is removed here, so callers may pass SQL-style quoted codes
                ' without the quotes being matched literally.
                mDA.SelectCommand.Parameters.AddWithValue("?", UnquoteCodeItem(mArrayCodeClas(i)))
            Next

            'Preenche o DATATABLE a ser retornado à aplicação que utiliza
            'o servidor IIS
            mDA.Fill(mDT)

            Return mDT

        Catch exception As Exception

            LibraryError.CreateErrorGalravan(exception, "Erro ao consultar as informações relacionadas aos objetos do banco de dados - consulta por classes de obj. Fotovoltaico !", False, mVar_NameApplication, _
                                          mVar_NameOwner, mVar_NameClass, "AELEBASE004", False, "", "suporte@empresa.example", False)

            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Trims the item. When it is wrapped in one matching pair of single or double quotes, it
    ''' strips that pair and collapses doubled inner quotes, so " 'O''B' " becomes O'B. Quotes that
    ''' do not match at both ends are returned trimmed but otherwise unchanged.
    ''' </summary>
    Private Shared Function UnquoteCodeItem(value As String) As String
        Dim mStr As String = value.Trim()
        ' The length test is needed because a lone ' both starts and ends with a quote, and
        ' Substring(1, -1) would then throw.
        If mStr.Length >= 2 AndAlso mStr.StartsWith("'") AndAlso mStr.EndsWith("'") Then
            mStr = mStr.Substring(1, mStr.Length - 2).Replace("''", "'")
        ElseIf mStr.Length >= 2 AndAlso mStr.StartsWith("""") AndAlso mStr.EndsWith("""") Then
            mStr = mStr.Substring(1, mStr.Length - 2).Replace("""""", """")
        End If
        Return mStr
    End Function

#End Region

End Class
