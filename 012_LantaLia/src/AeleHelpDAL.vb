' Reads and writes help entries in the AeleHelp table through the module-level ConnApower
' connection. Every method takes its values from Shared backing fields rather than arguments, so
' callers set the properties (IDHELP, and ID for a new entry) before calling a query or
' IU_sp_AeleHelp. IU_sp_AeleHelp first runs S_sp_AeleHelp_IdHelp to choose between an Insert and
' an Update, then binds the property values as positional parameters. Failures are logged through
' LibraryError and reach the caller as Nothing.
Imports System.Data.OleDb
Imports Galravan.Library.Log
Imports Galravan.Library.Db

Public Class AeleHelpDAL

#Region "Variaveis Class / Defaut"
    '***************************************************************************************************************************
    'ATENÇÃO : ALTERA PARA FICAR COM O NOME DE QUEM ESTA USANDO A CLASS !
    Private Shared LibraryError As LibraryError
    Private Shared mVar_NameApplication As String '*INSTANCIO AS VARIAVEIS INTERNAS
    Private Shared mVar_NameOwner As String
    'Nomeação para identificação de erro
    Private Shared mVar_NameClass As String = "AELEHELPDAL"
    '***************************************************************************************************************************

    Public _IDHELP As String = "IDHELP"
    Public _TXTTITULO As String = "TXTTITULO"
    Public _TXTHELP As String = "TXTHELP"
    Public _TXTIMAGE As String = "TXTIMAGE"
    Public _FIELD2 As String = "FIELD2"
    Public _FIELD1 As String = "FIELD1"
    Public _CODELE As String = "CODELE"
    Public _ID As String = "ID"

#End Region

#Region "Propertys"
    ''' <summary>
    ''' These are Shared, so all instances read and write the same values; one caller's settings
    ''' stay in place for the next caller's save.
    ''' </summary>
    Private Shared mVar_IDHELP As String
    Private Shared mVar_TXTTITULO As String
    Private Shared mVar_TXTHELP As String
    Private Shared mVar_TXTIMAGE As String
    Private Shared mVar_FIELD1 As String
    Private Shared mVar_FIELD2 As String
    Private Shared mVar_CODELE As String
    Private Shared mVar_ID As Integer


    ''' <summary>
    ''' Only the Insert branch of IU_sp_AeleHelp reads this, writing its Integer value into the SQL
    ''' text. An Update never changes ID.
    ''' </summary>
    Public Property ID As Integer
        Get
            Return mVar_ID
        End Get
        Set(value As Integer)
            mVar_ID = value
        End Set
    End Property

    Public Property FIELD1 As String
        Get
            Return mVar_FIELD1
        End Get
        Set(value As String)
            mVar_FIELD1 = value
        End Set
    End Property

    Public Property CODELE As String
        Get
            Return mVar_CODELE
        End Get
        Set(value As String)
            mVar_CODELE = value
        End Set
    End Property

    ''' <summary>
    ''' This is the key for S_sp_AeleHelp_IdHelp and for both branches of IU_sp_AeleHelp; Nothing is
    ''' treated as an empty string.
    ''' </summary>
    Public Property IDHELP As String
        Get
            Return mVar_IDHELP
        End Get
        Set(value As String)
            mVar_IDHELP = value
        End Set
    End Property

    Public Property TXTTITULO As String
        Get
            Return mVar_TXTTITULO
        End Get
        Set(value As String)
            mVar_TXTTITULO = value
        End Set
    End Property


    Public Property TXTHELP As String
        Get
            Return mVar_TXTHELP
        End Get
        Set(value As String)
            mVar_TXTHELP = value
        End Set
    End Property

    Public Property TXTIMAGE As String
        Get
            Return mVar_TXTIMAGE
        End Get
        Set(value As String)
            mVar_TXTIMAGE = value
        End Set
    End Property

    Public Property FIELD2 As String
        Get
            Return mVar_FIELD2
        End Get
        Set(value As String)
            mVar_FIELD2 = value
        End Set
    End Property
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Creates the Shared LibraryError and validates ConnApower once at construction; each method
    ''' validates it again before use.
    ''' </summary>
    Public Sub New()

        LibraryError = New LibraryError
        ValidateConnApower("APOWER")

    End Sub
#End Region

#Region "Consultas DB GERAL >> SELECT"

    ''' <summary>
    ''' Returns every help row ordered by IDHELP, or Nothing after logging a failure.
    ''' </summary>
    Public Function S_sp_AeleHelp()

        '*************************************************************************************************************
        'VARIAVEIS
        '******************************************
        'VARIAVEIS DATA
        Dim daGeral As OleDbDataAdapter
        Dim dtGeral As New DataTable
        '******************************************
        'PADRAO
        Dim sSql As String, sAux As String = ""


        Try

            '------------------------------------------------------------------------
            'COMANDO SQL ESPECIFICO
            sSql = "Select ID, IDHELP, TXTTITULO, TXTHELP, TXTIMAGE, FIELD1, FIELD2, CODELE "
            sSql &= " From AeleHelp "

            '------------------------------------------------------------------------
            'DEFAULT
            ValidateConnApower("APOWER")

            sAux &= " Order By " & _IDHELP & " ASC"

            daGeral = New OleDbDataAdapter(sSql & sAux, ConnApower)
            daGeral.Fill(dtGeral)
            Return dtGeral

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos ajuda do sistema - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEHELP0DAL01", False, "", "suportetecnico@suporte.example", False)
            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns the rows whose IDHELP equals the Shared IDHELP value, bound as the single positional
    ''' parameter. IU_sp_AeleHelp depends on this result: an empty table means the entry is new, and
    ''' Nothing means the check failed.
    ''' </summary>
    Public Function S_sp_AeleHelp_IdHelp()

        '*************************************************************************************************************
        'VARIAVEIS
        '******************************************
        'VARIAVEIS DATA
        Dim daGeral As OleDbDataAdapter
        Dim dtGeral As New DataTable
        '******************************************
        'PADRAO
        Dim sSql As String, sAux As String = ""


        Try

            '------------------------------------------------------------------------
            'COMANDO SQL ESPECIFICO
            sSql = "Select ID, IDHELP, TXTTITULO, TXTHELP, TXTIMAGE, FIELD1, FIELD2, CODELE "
            sSql &= " From AeleHelp "

            '------------------------------------------------------------------------
            'DEFAULT
            ValidateConnApower("APOWER")

            sAux &= " Where " & _IDHELP & " = ?"

            daGeral = New OleDbDataAdapter(sSql & sAux, ConnApower)
            daGeral.SelectCommand.Parameters.AddWithValue("@" & _IDHELP, If(mVar_IDHELP, ""))
            daGeral.Fill(dtGeral)
            Return dtGeral

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos ajuda do sistema - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEHELP0DAL02", False, "", "suportetecnico@suporte.example", False)
            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Saves the current property values as a help entry. It inserts when no row has this IDHELP
    ''' and otherwise updates every row that has it. It returns the row count from ExecuteNonQuery,
    ''' or Nothing when the existence check or the write fails.
    ''' </summary>
    Public Function IU_sp_AeleHelp()

        '*************************************************************************************************************
        'VARIAVEIS
        '******************************************
        'VARIAVEIS DATA
        Dim dtGeral As New DataTable
        '******************************************
        'PADRAO
        Dim sSql As String, sAux As String = ""
        Dim blnInsert As Boolean = False '1 = Insert | 0 = Update
        '******************************************
        'RESULTADO SAIDA
        Dim RowsAffected As Integer, SErr As String = ""

        ' This has to run before the command is chosen so that blnInsert matches the current
        ' IDHELP. A Nothing result ends the method before any write is tried.
        dtGeral = S_sp_AeleHelp_IdHelp() '<< Verifica se já existe o registro com o mesmo IdHelp
        If dtGeral Is Nothing Then Return Nothing

        If dtGeral.Rows.Count <= 0 Then blnInsert = True
        ' The Update has six Set placeholders followed by the Where placeholder, seven in all, so
        ' the Else branch adds IDHELP last.
        sSql = "Update AeleHelp Set " & _TXTTITULO & " = ?, " & _TXTHELP & " = ?, " & _TXTIMAGE & " = ?"
        sSql &= ", " & _FIELD1 & " = ?, " & _FIELD2 & " = ?, " & _CODELE & " = ?"
        sSql &= " Where " & _IDHELP & " = ?"
        ' ID is concatenated as a literal while the other seven columns use placeholders, so ID =
        ' 12 gives "Values (12, ?, ?, ?, ?, ?, ?, ?)". The Insert branch therefore adds IDHELP
        ' first, matching the column list.
        sAux = "Insert Into AeleHelp (" & _ID & ", " & _IDHELP & ", " & _TXTTITULO & "," & _TXTHELP & "," & _TXTIMAGE & "," & _FIELD1 & "," & _FIELD2 & "," & _CODELE & ") Values ("
        sAux &= mVar_ID & ", ?, ?, ?, ?"
        sAux &= ", ?, ?, ?)"

        Try

            '------------------------------------------------------------------------
            'PADRAO
            ValidateConnApower("APOWER")

            'MSG TELA
            '------------------------------------------------------------------------

            Dim OleCmd As OleDbCommand = New OleDbCommand()

            RowsAffected = 0
            With OleCmd

                .Connection = ConnApower
                .CommandType = CommandType.Text
                ' Parameters fill the ? marks in the order they are added. Swapping two
                ' AddWithValue lines would store values in the wrong columns without raising an
                ' error.
                If blnInsert Then
                    .CommandText = sAux
                    .Parameters.AddWithValue("@" & _IDHELP, If(mVar_IDHELP, ""))
                    .Parameters.AddWithValue("@" & _TXTTITULO, If(mVar_TXTTITULO, ""))
                    .Parameters.AddWithValue("@" & _TXTHELP, If(mVar_TXTHELP, ""))
                    .Parameters.AddWithValue("@" & _TXTIMAGE, If(mVar_TXTIMAGE, ""))
                    .Parameters.AddWithValue("@" & _FIELD1, If(mVar_FIELD1, ""))
                    .Parameters.AddWithValue("@" & _FIELD2, If(mVar_FIELD2, ""))
                    .Parameters.AddWithValue("@" & _CODELE, If(mVar_CODELE, ""))
                Else
                    .CommandText = sSql
                    .Parameters.AddWithValue("@" & _TXTTITULO, If(mVar_TXTTITULO, ""))
                    .Parameters.AddWithValue("@" & _TXTHELP, If(mVar_TXTHELP, ""))
                    .Parameters.AddWithValue("@" & _TXTIMAGE, If(mVar_TXTIMAGE, ""))
                    .Parameters.AddWithValue("@" & _FIELD1, If(mVar_FIELD1, ""))
                    .Parameters.AddWithValue("@" & _FIELD2, If(mVar_FIELD2, ""))
                    .Parameters.AddWithValue("@" & _CODELE, If(mVar_CODELE, ""))
                    .Parameters.AddWithValue("@" & _IDHELP, If(mVar_IDHELP, ""))
                End If
                ' ExecuteNonQuery gives the number of rows changed, which is kept in RowsAffected.
                RowsAffected = .ExecuteNonQuery
            End With
            OleCmd = Nothing
            ' An Insert normally reports 1. An Update reports how many rows share the IDHELP, so
            ' two matching rows give 2.
            Return RowsAffected

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos ajuda do sistema - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEHELP0DAL02", False, "", "suportetecnico@suporte.example", False)
            ' The function has no declared type, so this Nothing reaches the caller as a null
            ' Object rather than 0, which tells a failed write apart from zero rows changed.
            Return Nothing

        Finally
            '------------------------------------------------------------------------
            'PADRAO

        End Try

    End Function

#End Region

End Class
