' Keeps one APWRFOTOV_SIST record in shared fields behind properties, and builds OleDb SQL from
' those fields to read, insert, update and delete rows on ConnApower_. Callers set the properties
' first and then call a method. IU_sp_APWRFOTOV_SIST either inserts a full row, taking the next
' ID_SIST from S_sp_APWRFOTOV_SIST_MaxIdSist, or updates a core subset of columns. The U_ methods
' then write their own column groups for the same ID_SIST. Every backing field is Shared, so all
' instances and threads see one set of values, and a set-then-call sequence must not interleave
' with another. Query and U_ methods log failures through LibraryError and return a fallback
' value, while the insert/update and delete methods let exceptions reach the caller.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data
Imports Galravan.Library.Log
Imports Galravan.Library.Db

Public Class ApwrFotoV_SisDAL

#Region "Atributos Privados"
    ''' <summary>
    ''' Each method's Catch block passes failures to this logger with its own code, from
    ''' APWRFOTOV_SISTBLL001 to 006, so a logged code points back to one method.
    ''' </summary>
    Private LibError As New LibraryError
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    ''' <summary>
    ''' Passed as the class label in every error log entry; it names the table plus BLL rather than
    ''' this class.
    ''' </summary>
    Private Shared mVar_NameClass As String = "APWRFOTOV_SISTBLL"
    Private Shared FormatoData As String
#End Region

#Region "Atributos Publicos"
    ''' <summary>
    ''' Table name used to build every statement except the MAX query, which names the table
    ''' literally.
    ''' </summary>
    Public _TableName As String = "APWRFOTOV_SIST"
    ''' <summary>
    ''' These public strings hold the table's column names; _ID_SIST and _DES_SIST are spliced into
    ''' the WHERE and ORDER BY clauses below.
    ''' </summary>
    Public _ID_SIST As String = "ID_SIST"
    Public _DES_SIST As String = "DES_SIST"
    Public _IDT_ATIVO As String = "IDT_ATIVO"
    Public _ID_CIDADE As String = "ID_CIDADE"
    Public _NUM_CONSUMOMES As String = "NUM_CONSUMOMES"
    Public _NUM_CONSUMOANO As String = "NUM_CONSUMOANO"
    Public _NUM_PUS As String = "NUM_PUS"
    Public _NUM_PLACA As String = "NUM_PLACA"
    Public _NUM_PTOPAINEL As String = "NUM_PTOPAINEL"
    Public _NUM_ENERGANO As String = "NUM_ENERGANO"
    Public _NUM_POTSEL As String = "NUM_POTSEL"
    Public _NUM_VALOR As String = "NUM_VALOR"
    Public _NUM_KWP As String = "NUM_KWP"
    Public _NUM_SUPINCLINADA As String = "NUM_SUPINCLINADA"
    Public _NUM_SUPPLANO As String = "NUM_SUPPLANO"
    Public _DES_ORIDEAL As String = "DES_ORIDEAL"
    Public _DES_ORUSADA As String = "DES_ORUSADA"
    Public _NUM_INCLIDEAL As String = "NUM_INCLIDEAL"
    Public _NUM_PALT As String = "NUM_PALT"
    Public _NUM_PCOMP As String = "NUM_PCOMP"
    Public _NUM_PALFA As String = "NUM_PALFA"
    Public _NUM_PBETA As String = "NUM_PBETA"
    Public _NUM_PBETAUSO As String = "NUM_PBETAUSO"
    Public _NUM_PD As String = "NUM_PD"
    Public _NUM_PD1 As String = "NUM_PD1"
    Public _NUM_PD2 As String = "NUM_PD2"
    Public _ID As String = "ID"
    Public _NUM_CONSUMOVALTARIFA As String = "NUM_CONSUMOVALTARIFA"
    Public _NUM_VALORKWH As String = "NUM_VALORKWH"
    Public _NUM_DEMAISANO As String = "NUM_DEMAISANO"
    Public _NUM_REAJ1 As String = "NUM_REAJ1"
    Public _NUM_REAJ2 As String = "NUM_REAJ2"
    Public _NUM_BVERM As String = "NUM_BVERM"
    Public _NUM_PRECOPERW As String = "NUM_PRECOPERW"
    Public _NUM_VALCALC As String = "NUM_VALCALC"
    Public _NUM_PERDAEF As String = "NUM_PERDAEF"
    Public _NUM_TXAA As String = "NUM_TXAA"
    Public _NUM_VALCALGERACAO As String = "NUM_VALCALGERACAO"
    Public _NUM_POTKWP As String = "NUM_POTKWP"
    Public _IDT_TIPOMEDIA As String = "IDT_TIPOMEDIA"

#End Region

#Region "Campos publicos"
    ''' <summary>
    ''' Every backing field is Shared, so a value set through one instance is seen by all instances
    ''' and stays until overwritten; a field not reset before the next record keeps the previous
    ''' record's value.
    ''' </summary>
    Private Shared mVar_ID_SIST As Double
    Public Property ID_SIST() As Double
        Get
            Return mVar_ID_SIST
        End Get
        Set(value As Double)
            mVar_ID_SIST = value
        End Set
    End Property

    Private Shared mVar_DES_SIST As String
    Public Property DES_SIST() As String
        Get
            Return mVar_DES_SIST
        End Get
        Set(value As String)
            mVar_DES_SIST = value
        End Set
    End Property

    Private Shared mVar_IDT_ATIVO As String
    Public Property IDT_ATIVO() As String
        Get
            Return mVar_IDT_ATIVO
        End Get
        Set(value As String)
            mVar_IDT_ATIVO = value
        End Set
    End Property

    Private Shared mVar_ID_CIDADE As Double
    Public Property ID_CIDADE() As Double
        Get
            Return mVar_ID_CIDADE
        End Get
        Set(value As Double)
            mVar_ID_CIDADE = value
        End Set
    End Property

    Private Shared mVar_NUM_CONSUMOMES As Double
    Public Property NUM_CONSUMOMES() As Double
        Get
            Return mVar_NUM_CONSUMOMES
        End Get
        Set(value As Double)
            mVar_NUM_CONSUMOMES = value
        End Set
    End Property

    Private Shared mVar_NUM_CONSUMOANO As Double
    Public Property NUM_CONSUMOANO() As Double
        Get
            Return mVar_NUM_CONSUMOANO
        End Get
        Set(value As Double)
            mVar_NUM_CONSUMOANO = value
        End Set
    End Property

    Private Shared mVar_NUM_PUS As Double
    Public Property NUM_PUS() As Double
        Get
            Return mVar_NUM_PUS
        End Get
        Set(value As Double)
            mVar_NUM_PUS = value
        End Set
    End Property

    Private Shared mVar_NUM_PLACA As Double
    Public Property NUM_PLACA() As Double
        Get
            Return mVar_NUM_PLACA
        End Get
        Set(value As Double)
            mVar_NUM_PLACA = value
        End Set
    End Property

    Private Shared mVar_NUM_PTOPAINEL As Double
    Public Property NUM_PTOPAINEL() As Double
        Get
            Return mVar_NUM_PTOPAINEL
        End Get
        Set(value As Double)
            mVar_NUM_PTOPAINEL = value
        End Set
    End Property

    Private Shared mVar_NUM_ENERGANO As Double
    Public Property NUM_ENERGANO() As Double
        Get
            Return mVar_NUM_ENERGANO
        End Get
        Set(value As Double)
            mVar_NUM_ENERGANO = value
        End Set
    End Property

    Private Shared mVar_NUM_POTSEL As Double
    Public Property NUM_POTSEL() As Double
        Get
            Return mVar_NUM_POTSEL
        End Get
        Set(value As Double)
            mVar_NUM_POTSEL = value
        End Set
    End Property

    Private Shared mVar_NUM_VALOR As Double
    Public Property NUM_VALOR() As Double
        Get
            Return mVar_NUM_VALOR
        End Get
        Set(value As Double)
            mVar_NUM_VALOR = value
        End Set
    End Property

    Private Shared mVar_NUM_KWP As Double
    Public Property NUM_KWP() As Double
        Get
            Return mVar_NUM_KWP
        End Get
        Set(value As Double)
            mVar_NUM_KWP = value
        End Set
    End Property

    Private Shared mVar_NUM_SUPINCLINADA As Double
    Public Property NUM_SUPINCLINADA() As Double
        Get
            Return mVar_NUM_SUPINCLINADA
        End Get
        Set(value As Double)
            mVar_NUM_SUPINCLINADA = value
        End Set
    End Property

    Private Shared mVar_NUM_SUPPLANO As Double
    Public Property NUM_SUPPLANO() As Double
        Get
            Return mVar_NUM_SUPPLANO
        End Get
        Set(value As Double)
            mVar_NUM_SUPPLANO = value
        End Set
    End Property

    Private Shared mVar_DES_ORIDEAL As String
    Public Property DES_ORIDEAL() As String
        Get
            Return mVar_DES_ORIDEAL
        End Get
        Set(value As String)
            mVar_DES_ORIDEAL = value
        End Set
    End Property

    Private Shared mVar_DES_ORUSADA As String
    Public Property DES_ORUSADA() As String
        Get
            Return mVar_DES_ORUSADA
        End Get
        Set(value As String)
            mVar_DES_ORUSADA = value
        End Set
    End Property

    Private Shared mVar_NUM_INCLIDEAL As Double
    Public Property NUM_INCLIDEAL() As Double
        Get
            Return mVar_NUM_INCLIDEAL
        End Get
        Set(value As Double)
            mVar_NUM_INCLIDEAL = value
        End Set
    End Property

    Private Shared mVar_NUM_PALT As Double
    Public Property NUM_PALT() As Double
        Get
            Return mVar_NUM_PALT
        End Get
        Set(value As Double)
            mVar_NUM_PALT = value
        End Set
    End Property

    Private Shared mVar_NUM_PCOMP As Double
    Public Property NUM_PCOMP() As Double
        Get
            Return mVar_NUM_PCOMP
        End Get
        Set(value As Double)
            mVar_NUM_PCOMP = value
        End Set
    End Property

    Private Shared mVar_NUM_PALFA As Double
    Public Property NUM_PALFA() As Double
        Get
            Return mVar_NUM_PALFA
        End Get
        Set(value As Double)
            mVar_NUM_PALFA = value
        End Set
    End Property

    Private Shared mVar_NUM_PBETA As Double
    Public Property NUM_PBETA() As Double
        Get
            Return mVar_NUM_PBETA
        End Get
        Set(value As Double)
            mVar_NUM_PBETA = value
        End Set
    End Property

    Private Shared mVar_NUM_PBETAUSO As Double
    Public Property NUM_PBETAUSO() As Double
        Get
            Return mVar_NUM_PBETAUSO
        End Get
        Set(value As Double)
            mVar_NUM_PBETAUSO = value
        End Set
    End Property

    Private Shared mVar_NUM_PD As Double
    Public Property NUM_PD() As Double
        Get
            Return mVar_NUM_PD
        End Get
        Set(value As Double)
            mVar_NUM_PD = value
        End Set
    End Property

    Private Shared mVar_NUM_PD1 As Double
    Public Property NUM_PD1() As Double
        Get
            Return mVar_NUM_PD1
        End Get
        Set(value As Double)
            mVar_NUM_PD1 = value
        End Set
    End Property

    Private Shared mVar_NUM_PD2 As Double
    Public Property NUM_PD2() As Double
        Get
            Return mVar_NUM_PD2
        End Get
        Set(value As Double)
            mVar_NUM_PD2 = value
        End Set
    End Property

    ''' <summary>
    ''' Separate from ID_SIST: the select always filters on ID, the insert stores it as a column,
    ''' and no update or delete uses it.
    ''' </summary>
    Private Shared mVar_ID As Integer
    Public Property ID() As Integer
        Get
            Return mVar_ID
        End Get
        Set(value As Integer)
            mVar_ID = value
        End Set
    End Property

    Private Shared mVar_NUM_CONSUMOVALTARIFA As Double
    Public Property NUM_CONSUMOVALTARIFA() As Double
        Get
            Return mVar_NUM_CONSUMOVALTARIFA
        End Get
        Set(value As Double)
            mVar_NUM_CONSUMOVALTARIFA = value
        End Set
    End Property

    Private Shared mVar_NUM_VALORKWH As Double
    Public Property NUM_VALORKWH() As Double
        Get
            Return mVar_NUM_VALORKWH
        End Get
        Set(value As Double)
            mVar_NUM_VALORKWH = value
        End Set
    End Property

    Private Shared mVar_NUM_POTKWP As Double
    Public Property NUM_POTKWP() As Double
        Get
            Return mVar_NUM_POTKWP
        End Get
        Set(value As Double)
            mVar_NUM_POTKWP = value
        End Set
    End Property

    Private Shared mVar_NUM_REAJ1 As Double
    Public Property NUM_REAJ1() As Double
        Get
            Return mVar_NUM_REAJ1
        End Get
        Set(value As Double)
            mVar_NUM_REAJ1 = value
        End Set
    End Property

    Private Shared mVar_NUM_REAJ2 As Double
    Public Property NUM_REAJ2() As Double
        Get
            Return mVar_NUM_REAJ2
        End Get
        Set(value As Double)
            mVar_NUM_REAJ2 = value
        End Set
    End Property

    Private Shared mVar_NUM_BVERM As Double
    Public Property NUM_BVERM() As Double
        Get
            Return mVar_NUM_BVERM
        End Get
        Set(value As Double)
            mVar_NUM_BVERM = value
        End Set
    End Property

    Private Shared mVar_NUM_PRECOPERW As Double
    Public Property NUM_PRECOPERW() As Double
        Get
            Return mVar_NUM_PRECOPERW
        End Get
        Set(value As Double)
            mVar_NUM_PRECOPERW = value
        End Set
    End Property

    Private Shared mVar_NUM_DEMAISANO As Double
    Public Property NUM_DEMAISANO() As Double
        Get
            Return mVar_NUM_DEMAISANO
        End Get
        Set(value As Double)
            mVar_NUM_DEMAISANO = value
        End Set
    End Property

    Private Shared mVar_NUM_VALCALC As Double
    Public Property NUM_VALCALC() As Double
        Get
            Return mVar_NUM_VALCALC
        End Get
        Set(value As Double)
            mVar_NUM_VALCALC = value
        End Set
    End Property

    Private Shared mVar_NUM_PERDAEF As Double
    Public Property NUM_PERDAEF() As Double
        Get
            Return mVar_NUM_PERDAEF
        End Get
        Set(value As Double)
            mVar_NUM_PERDAEF = value
        End Set
    End Property

    Private Shared mVar_NUM_TXAA As Double
    Public Property NUM_TXAA() As Double
        Get
            Return mVar_NUM_TXAA
        End Get
        Set(value As Double)
            mVar_NUM_TXAA = value
        End Set
    End Property

    Private Shared mVar_NUM_VALCALGERACAO As Double
    Public Property NUM_VALCALGERACAO() As Double
        Get
            Return mVar_NUM_VALCALGERACAO
        End Get
        Set(value As Double)
            mVar_NUM_VALCALGERACAO = value
        End Set
    End Property

    ''' <summary>
    ''' IU_sp_APWRFOTOV_SIST turns an empty or unset value into "C", U_sp_APWRFOTOV_RESULTADO writes
    ''' whatever it holds, and U_sp_APWRFOTOV_CONSUMOCLIENTE ignores it and writes 'C'.
    ''' </summary>
    Private Shared mVar_IDT_TIPOMEDIA As String
    Public Property IDT_TIPOMEDIA() As String
        Get
            Return mVar_IDT_TIPOMEDIA
        End Get
        Set(value As String)
            mVar_IDT_TIPOMEDIA = value
        End Set
    End Property


#End Region

#Region "Construtores"
    ''' <summary>
    ''' Prepares ConnApower_ with the "APOWER_" prefix on construction, and the MAX query prepares
    ''' it again, so the later methods can use the connection directly.
    ''' </summary>
    Public Sub New()
        ValidateConnApower("APOWER_")
    End Sub
#End Region
#Region "Procedimentos das Tabelas"


    ''' <summary>
    ''' Returns the next ID_SIST to use as the table's current maximum plus one, with 1 as the start
    ''' value and 0 on failure. The return type is undeclared, so the caller gets an Object.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_SIST_MaxIdSist()
        Dim da As OleDbDataAdapter
        Dim dtr As New DataTable
        Dim Limite As String
        Dim sCriteria As String = ""

        ' An aggregate without GROUP BY always yields exactly one row, even on an empty table,
        ' where the value is NULL.
        Limite = "Select MAX(ID_SIST) As Proximo From APWRFOTOV_SIST"

        Try

            ' Runs before the adapter is built so that this method also works when called on its
            ' own, outside IU_sp_APWRFOTOV_SIST.
            ValidateConnApower("APOWER_")
            da = New OleDbDataAdapter(Limite, ConnApower_)
            da.Fill(dtr)

            If dtr Is Nothing Then Return 1

            ' On an empty table the MAX value is DBNull, IsNumeric returns False, and the first
            ' ID_SIST becomes 1.
            If IsNumeric(dtr.Rows(0).Item("Proximo")) = False Then Return 1
            If dtr.Rows.Count > 0 Then
                ' For example, a stored maximum of 41 gives 42. The result is a Double, which
                ' matches the Double type of the ID_SIST field it is assigned to.
                Return (Double.Parse(dtr.Rows(0).Item("Proximo"))) + 1
            Else
                Return 1

            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações do sistema - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_SISTBLL001", False, "", "suporte@fornecedor.example", False)
            ' 0 marks a failed lookup, since every successful path returns 1 or more.
            Return 0
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Returns a DataTable of every column for the current ID, optionally narrowed to one ID_SIST
    ''' and sorted by DES_SIST. It returns Nothing after a logged error, so callers must check for
    ''' Nothing before reading rows.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_SIST()
        Dim dtr As New DataTable
        Dim sSELECT As String = ""
        Dim sCriteria As String
        Dim sGroupBy As String
        Dim da As OleDbDataAdapter

        Try
            sSELECT = "Select ID_SIST, DES_SIST, IDT_ATIVO, ID_CIDADE, NUM_CONSUMOMES, NUM_CONSUMOANO, NUM_PUS, NUM_PLACA, NUM_PTOPAINEL, NUM_ENERGANO, NUM_POTSEL, NUM_VALOR, NUM_KWP, NUM_SUPINCLINADA, "
            sSELECT &= "NUM_SUPPLANO, DES_ORIDEAL, DES_ORUSADA, NUM_INCLIDEAL, NUM_PALT, NUM_PCOMP, NUM_PALFA, NUM_PBETA, NUM_PBETAUSO, NUM_PD, NUM_PD1, NUM_PD2, ID, NUM_CONSUMOVALTARIFA, NUM_VALORKWH, "
            sSELECT &= "NUM_REAJ1, NUM_REAJ2, NUM_BVERM, NUM_PRECOPERW, NUM_VALCALC, NUM_PERDAEF, NUM_TXAA, "
            sSELECT &= "NUM_VALCALGERACAO, NUM_DEMAISANO, NUM_POTKWP, IDT_TIPOMEDIA"
            sSELECT &= " From " & _TableName
            ' The ID filter is always applied, so with ID left at 0 only rows whose ID is 0 come
            ' back.
            sSELECT &= " Where Id = " & mVar_ID


            ' Comparing a Double with Nothing compares it with 0, so ID_SIST = 0 means no ID_SIST
            ' filter and all systems for that ID are listed.
            If mVar_ID_SIST <> Nothing Then
                sSELECT &= " And " & _ID_SIST & " = " & mVar_ID_SIST
            End If


            ' The column order in the SELECT above matches the positional VALUES list of the
            ' insert, which is what lets a row read here be written back in the same order.
            sSELECT &= " Order By " & _DES_SIST & " ASC"

            da = New OleDbDataAdapter(sSELECT, ConnApower_)
            da.Fill(dtr)

            ' Returns an empty table rather than Nothing when no row matches.
            Return dtr
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à APWRFOTOV_EQUIPSIS !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_SISTBLL002", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Saves the current record: ID_SIST of zero or less inserts a new row, while a positive
    ''' ID_SIST updates only the core columns of that row. Either way it returns the ID_SIST, and
    ''' the U_ methods then use that value to reach the same row.
    ''' </summary>
    Public Function IU_sp_APWRFOTOV_SIST()


        Dim command As OleDbCommand
        Dim blnNovo As Boolean = False
        Dim dtResult As Object = Nothing
        Dim dtr As New DataTable

        ' The new ID is written back into the shared field, so the returned value and every later
        ' U_ or D_ call refer to the inserted row. For example, if the current maximum is 41, a
        ' record with ID_SIST 0 is inserted as 42.
        If mVar_ID_SIST <= 0 Then
            mVar_ID_SIST = S_sp_APWRFOTOV_SIST_MaxIdSist()
            blnNovo = True
        End If

        ' In Visual Basic, Nothing = "" is True, so both an unset and an empty value become "C"
        ' before either statement is built.
        If mVar_IDT_TIPOMEDIA = "" Then mVar_IDT_TIPOMEDIA = "C"
        ' No column list is given, so the values must follow the table's physical column order,
        ' the same order as the SELECT in S_sp_APWRFOTOV_SIST. Numbers are written into the text
        ' with Str, which always writes a decimal point, whatever the culture. The five string
        ' columns go through ? placeholders instead.
        Dim sql As String = "Insert Into " & _TableName & " Values (" & mVar_ID_SIST &
        ", ?, ?, " & mVar_ID_CIDADE & ", " & Str(mVar_NUM_CONSUMOMES) & "," & Str(mVar_NUM_CONSUMOANO) &
        ", " & Str(mVar_NUM_PUS) & "," & Str(mVar_NUM_PLACA) & ", " & Str(mVar_NUM_PTOPAINEL) & ", " & Str(mVar_NUM_ENERGANO) & ", " & Str(mVar_NUM_POTSEL) & ", " & Str(mVar_NUM_VALOR) &
        ", " & Str(mVar_NUM_KWP) & ", " & Str(mVar_NUM_SUPINCLINADA) & "," &
        " " & Str(mVar_NUM_SUPPLANO) & ", ?, ?, " & Str(mVar_NUM_INCLIDEAL) & ", " & Str(mVar_NUM_PALT) &
        ", " & Str(mVar_NUM_PCOMP) & ", " & Str(mVar_NUM_PALFA) & "," &
        Str(mVar_NUM_PBETA) & ", " & Str(mVar_NUM_PBETAUSO) & ", " & Str(mVar_NUM_PD) & ", " & Str(mVar_NUM_PD1) &
        ", " & Str(mVar_NUM_PD2) & ", " & mVar_ID & ", " & Str(mVar_NUM_CONSUMOVALTARIFA) & ", " & Str(mVar_NUM_VALORKWH) & "," &
        Str(mVar_NUM_REAJ1) & "," & Str(mVar_NUM_REAJ2) & "," & Str(mVar_NUM_BVERM) & ", " & Str(mVar_NUM_PRECOPERW) & ", " & Str(mVar_NUM_VALCALC) &
        ", " & Str(mVar_NUM_PERDAEF) & ", " & Str(mVar_NUM_TXAA) & ", " &
        Str(mVar_NUM_VALCALGERACAO) & ", " & Str(mVar_NUM_DEMAISANO) & ", " & Str(mVar_NUM_POTKWP) & ", ?)"

        ' The update path rewrites only DES_SIST, ID_CIDADE, NUM_POTKWP, NUM_VALORKWH,
        ' IDT_TIPOMEDIA, NUM_KWP, NUM_CONSUMOMES and NUM_CONSUMOANO. The other columns keep their stored values
        ' and are written by the U_ methods below.
        Dim sqlA As String = "Update " & _TableName & " Set DES_SIST = ?, ID_CIDADE = " & mVar_ID_CIDADE &
            ", NUM_POTKWP = " & Str(mVar_NUM_POTKWP) & ", " &
            " NUM_VALORKWH = " & Str(mVar_NUM_VALORKWH) & ", IDT_TIPOMEDIA = ?, NUM_KWP = " & Str(mVar_NUM_KWP) &
            ", NUM_CONSUMOMES = " & Str(mVar_NUM_CONSUMOMES) & ", NUM_CONSUMOANO = " & Str(mVar_NUM_CONSUMOANO) & " Where " & _ID_SIST & " = " & mVar_ID_SIST


        ' There is no Try block here, so a failing ExecuteNonQuery raises to the caller instead of
        ' being logged as in the U_ methods.
        command = New OleDbCommand
        With command
            .Connection = ConnApower_
            ' OleDb binds ? placeholders by position, not by name, so the order of the
            ' AddWithValue calls must match the order of the ? marks in the SQL; the @ names are
            ' labels only.
            If blnNovo Then
                .CommandText = sql
                ' If(value, "") sends an empty string in place of Nothing, so each placeholder
                ' receives a value.
                .Parameters.AddWithValue("@DES_SIST", If(mVar_DES_SIST, ""))
                .Parameters.AddWithValue("@IDT_ATIVO", If(mVar_IDT_ATIVO, ""))
                .Parameters.AddWithValue("@DES_ORIDEAL", If(mVar_DES_ORIDEAL, ""))
                .Parameters.AddWithValue("@DES_ORUSADA", If(mVar_DES_ORUSADA, ""))
                .Parameters.AddWithValue("@IDT_TIPOMEDIA", If(mVar_IDT_TIPOMEDIA, ""))
            Else
                .CommandText = sqlA
                ' The update text has two placeholders, DES_SIST first and IDT_TIPOMEDIA second,
                ' and these calls follow that order.
                .Parameters.AddWithValue("@DES_SIST", If(mVar_DES_SIST, ""))
                .Parameters.AddWithValue("@IDT_TIPOMEDIA", If(mVar_IDT_TIPOMEDIA, ""))
            End If

            .CommandType = CommandType.Text
            ' The affected-row count is kept only in dtResult, so an update that matches no
            ' ID_SIST still returns normally.
            dtResult = .ExecuteNonQuery()
        End With

        command = Nothing
        ' Returns the new ID after an insert or the unchanged ID after an update, as an Object
        ' because the function declares no type.
        Return mVar_ID_SIST

    End Function

    ''' <summary>
    ''' Writes the computed result columns for the current ID_SIST and returns True only when at
    ''' least one row changed. It returns False when no row matched or after a logged error.
    ''' </summary>
    Public Function U_sp_APWRFOTOV_RESULTADO()
        Dim Resultado As Integer
        Try
            ' DES_ORIDEAL and IDT_TIPOMEDIA go through placeholders, in that order, and the
            ' numbers go through Str. For example, Str(12.5) gives " 12.5", and the leading space
            ' is harmless inside the SQL.
            Dim sSQL As String = "Update " & _TableName & " Set NUM_POTKWP = " & Str(mVar_NUM_POTKWP) &
                ", NUM_PLACA = " & Str(mVar_NUM_PLACA) & ", " &
                "NUM_SUPINCLINADA = " & Str(mVar_NUM_SUPINCLINADA) & ", " &
                " NUM_SUPPLANO = " & Str(mVar_NUM_SUPPLANO) & ", DES_ORIDEAL = ?" &
                ", NUM_INCLIDEAL = " & Str(mVar_NUM_INCLIDEAL) & ", NUM_VALORKWH = " & Str(mVar_NUM_VALORKWH) & ", " &
                " NUM_CONSUMOMES = " & Str(mVar_NUM_CONSUMOMES) & ", NUM_CONSUMOANO = " & Str(mVar_NUM_CONSUMOANO) & ", NUM_PUS = " & Str(mVar_NUM_PUS) &
                ", NUM_PTOPAINEL = " & Str(mVar_NUM_PTOPAINEL) & "," &
                " NUM_ENERGANO = " & Str(mVar_NUM_ENERGANO) & ", NUM_KWP = " & Str(mVar_NUM_KWP) & ", NUM_VALOR = " & Str(mVar_NUM_VALOR) &
                ", IDT_TIPOMEDIA = ?" &
                " Where " & _ID_SIST & " = " & mVar_ID_SIST
            Dim command As New OleDbCommand
            With command
                .Connection = ConnApower_
                .CommandText = sSQL
                ' These two parameters must stay in this order to match the two ? marks. Unlike
                ' the insert path, an empty IDT_TIPOMEDIA is written as "" and not defaulted to
                ' "C".
                .Parameters.AddWithValue("@DES_ORIDEAL", If(mVar_DES_ORIDEAL, ""))
                .Parameters.AddWithValue("@IDT_TIPOMEDIA", If(mVar_IDT_TIPOMEDIA, ""))
                .CommandType = CommandType.Text
                Resultado = .ExecuteNonQuery()
            End With
            command = Nothing

            ' ExecuteNonQuery counts the rows matched by the WHERE clause, so a nonexistent
            ' ID_SIST yields 0 and False.
            If Resultado > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Unlike the other handlers, this message appends the exception text.
            LibError.CreateErrorGalravan(ex, "Erro ao salvar as informações relacionadas aos resultados do sistema " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_SISTBLL006", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Writes only NUM_CONSUMOVALTARIFA for the current ID_SIST, returning True when a row changed
    ''' and False when none matched or on a logged error.
    ''' </summary>
    Public Function U_sp_APWRFOTOV_SIST_TARIFA()
        Dim Resultado As Integer

        Try
            Dim sSQL As String = "Update " & _TableName & " Set NUM_CONSUMOVALTARIFA = " & Str(mVar_NUM_CONSUMOVALTARIFA) &
                " Where " & _ID_SIST & " = " & mVar_ID_SIST
            Dim command As New OleDbCommand
            With command
                .Connection = ConnApower_
                .CommandText = sSQL
                .CommandType = CommandType.Text
                Resultado = .ExecuteNonQuery()
            End With
            command = Nothing

            If Resultado > 0 Then
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à APWRFOTOV_EQUIPSIS !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_SISTBLL004", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the consumption, tariff and cost inputs for the current ID_SIST and returns True when
    ''' at least one row changed.
    ''' </summary>
    Public Function U_sp_APWRFOTOV_CONSUMOCLIENTE()
        Dim Resultado As Integer

        Try
            ' The vbNewLine inside the text is only whitespace to the database. IDT_TIPOMEDIA is
            ' set to the literal 'C' whatever the property holds, so a call here undoes any other
            ' value written by IU_ or RESULTADO.
            Dim sSQL As String = "Update " & _TableName & " Set NUM_CONSUMOMES = " & Str(mVar_NUM_CONSUMOMES) & ", NUM_CONSUMOANO = " & Str(mVar_NUM_CONSUMOANO) &
                ", NUM_VALORKWH = " & Str(mVar_NUM_VALORKWH) & ", NUM_REAJ1 = " & Str(mVar_NUM_REAJ1) & ", " &
                "NUM_REAJ2 = " & Str(mVar_NUM_REAJ2) & ", NUM_BVERM = " & Str(mVar_NUM_BVERM) & ", " &
                " NUM_PRECOPERW = " & Str(mVar_NUM_PRECOPERW) & ", NUM_VALCALC = " & Str(mVar_NUM_VALCALC) & ", " &
                "NUM_PERDAEF = " & Str(mVar_NUM_PERDAEF) & ", NUM_TXAA = " & Str(mVar_NUM_TXAA) & vbNewLine &
                ", NUM_VALCALGERACAO = " & Str(mVar_NUM_VALCALGERACAO) & ", NUM_DEMAISANO = " & Str(mVar_NUM_DEMAISANO) & ", IDT_TIPOMEDIA = 'C'" &
                " Where " & _ID_SIST & " = " & mVar_ID_SIST
            Dim command As New OleDbCommand
            With command
                .Connection = ConnApower_
                .CommandText = sSQL
                .CommandType = CommandType.Text
                Resultado = .ExecuteNonQuery()
            End With
            command = Nothing

            If Resultado > 0 Then
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à APWRFOTOV_EQUIPSIS !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_SISTBLL005", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes every row with the current ID_SIST, whatever its ID. There is no Try block, so
    ''' database errors reach the caller.
    ''' </summary>
    Public Function D_sp_APWRFOTOV_SIST()


        Dim command As OleDbCommand
        Dim dtResult As Object

        ' An ID_SIST of 0 deletes any rows stored with ID_SIST 0.
        Dim sql As String = "Delete From " & _TableName & " Where ID_SIST = " & mVar_ID_SIST


        command = New OleDbCommand
        With command
            .Connection = ConnApower_
            .CommandText = sql
            .CommandType = CommandType.Text
            dtResult = .ExecuteNonQuery()
        End With

        command = Nothing
        ' Returns the affected-row count boxed in an Object: 0 when nothing matched and 1 for a
        ' single deleted system.
        Return dtResult
    End Function


#End Region
End Class
