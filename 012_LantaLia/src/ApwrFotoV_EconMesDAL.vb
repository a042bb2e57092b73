' Reads, appends and deletes rows of the APWRFOTOV_ECONMES table through OleDb on
' ModFrameWorkDAL.ConnApower_. The properties write to Shared fields, so one set of values is
' shared by every instance, and the methods read those fields when they build their commands. The
' caller sets ID_SIST before a select or delete, and all five values before an insert. Errors are
' logged through LibError and turned into Nothing, 0 or False.
Imports Galravan.Library.Log

Public Class ApwrFotoV_EconMesDAL
    Private LibError As New LibraryError
    Private Shared mVar_NameClass As String = "APWRFOTOV_ECONMESDAL"
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared FormatoData As String
    ''' <summary>
    ''' _TableName and _ID_SIST feed the insert and delete text. The select names the table and
    ''' columns directly.
    ''' </summary>
    Public _TableName As String = "APWRFOTOV_ECONMES"
    Public _ID_SIST As String = "ID_SIST"
    Public _DES_MES As String = "DES_MES"
    Public _NUM_CONSUMO As String = "NUM_CONSUMO"
    Public _NUM_GERACAO As String = "NUM_GERACAO"
    Public _NUM_MEDIOCONS As String = "NUM_MEDIOCONS"
    ''' <summary>
    ''' These fields are Shared, so setting DES_MES on one object changes what every other object of
    ''' this class will insert.
    ''' </summary>
    Private Shared mVar_ID_SIST As Integer
    Private Shared mVar_DES_MES As String
    Private Shared mVar_NUM_CONSUMO As Double
    Private Shared mVar_NUM_GERACAO As Double
    Private Shared mVar_NUM_MEDIOCONS As Double

    Public Property NUM_CONSUMO() As Double
        Get
            NUM_CONSUMO = mVar_NUM_CONSUMO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_CONSUMO = value
        End Set
    End Property

    Public Property ID_SIST() As Integer
        Get
            ID_SIST = mVar_ID_SIST
        End Get
        Set(ByVal value As Integer)
            mVar_ID_SIST = value
        End Set
    End Property

    Public Property DES_MES() As String
        Get
            DES_MES = mVar_DES_MES
        End Get
        Set(ByVal value As String)
            mVar_DES_MES = value
        End Set
    End Property

    Public Property NUM_GERACAO() As Double
        Get
            NUM_GERACAO = mVar_NUM_GERACAO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_GERACAO = value
        End Set
    End Property

    Public Property NUM_MEDIOCONS() As Double
        Get
            NUM_MEDIOCONS = mVar_NUM_MEDIOCONS
        End Get
        Set(ByVal value As Double)
            mVar_NUM_MEDIOCONS = value
        End Set
    End Property

    ''' <summary>
    ''' Runs ModFrameWorkDAL.ValidateConnApower for the APOWER_ connection before any method of the
    ''' object builds a command on it.
    ''' </summary>
    Public Sub New()
        ModFrameWorkDAL.ValidateConnApower("APOWER_")
    End Sub


    ' Methods
    Public Function S_sp_APWRFOTOV_ECONMES()
        ' Filled by the adapter, which opens and restores the connection on its own. The table has
        ' zero rows when the filter matches nothing.
        Dim DtFill As New DataTable
        Dim strSelect As String
        Dim objConsult As OleDb.OleDbDataAdapter
        strSelect = "Select ID_SIST, DES_MES, NUM_CONSUMO, NUM_GERACAO, NUM_MEDIOCONS "
        Try
            strSelect = strSelect & " From ApwrFotoV_ECONMES "
            ' ID_SIST above zero restricts the result, so 12 yields Where ID_SIST = 12. Zero, the
            ' default of an unset Integer, lists the whole table.
            If mVar_ID_SIST > 0 Then
                strSelect = strSelect & " Where ID_SIST = " & mVar_ID_SIST
            End If
            objConsult = New OleDb.OleDbDataAdapter(strSelect, ModFrameWorkDAL.ConnApower_)
            objConsult.Fill(DtFill)
            objConsult = Nothing
            Return DtFill
        Catch ex As Exception
            ' Logs code APWRFOTOV_ECONMESDAL001 and returns Nothing, so a caller cannot tell a
            ' failure from a success without that check.
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de economia no intervalo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_ECONMESDAL001", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally

        End Try

    End Function

    Public Function IU_sp_APWRFOTOV_ECONMES()
        Dim strInsert As String
        Dim objCommand As OleDb.OleDbCommand
        Dim intReturnd As Integer
        ' The return type is Object: True once ExecuteNonQuery completes, 0 if an exception was
        ' logged. The row count in intReturnd is not used for the result.
        IU_sp_APWRFOTOV_ECONMES = Nothing
        Try
            ' Values without a column list: the markers are bound in the order the parameters are
            ' added, which must match the table's column order. Calling it twice with the same
            ' values inserts twice.
            strInsert = "Insert Into " & _TableName & " Values (?, ?, ?, ?, ?)"
            objCommand = New OleDb.OleDbCommand
            intReturnd = 0
            With objCommand
                .Connection = ModFrameWorkDAL.ConnApower_
                .CommandText = strInsert
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@ID_SIST", mVar_ID_SIST)
                ' Nothing in DES_MES is replaced by an empty string before binding.
                .Parameters.AddWithValue("@DES_MES", If(mVar_DES_MES, ""))
                .Parameters.AddWithValue("@NUM_CONSUMO", mVar_NUM_CONSUMO)
                .Parameters.AddWithValue("@NUM_GERACAO", mVar_NUM_GERACAO)
                .Parameters.AddWithValue("@NUM_MEDIOCONS", mVar_NUM_MEDIOCONS)
                intReturnd = .ExecuteNonQuery
            End With
            objCommand = Nothing
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao inserir e atualizar as informações relacionadas à dados de economia no intervalo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_ECONMESDAL003", False, "", "suporte@fornecedor.example", False)
            Return 0
        Finally

        End Try
    End Function

    Public Function D_sp_APWRFOTOV_ECONMES()
        Dim objCommand As OleDb.OleDbCommand
        Dim intReturnd As Integer
        Dim strDelete As String
        D_sp_APWRFOTOV_ECONMES = Nothing
        Dim confirmexclusao As Boolean = False
        Try
            strDelete = "Delete * From " & _TableName
            ' Builds the delete by concatenation; ID_SIST = 12 produces Delete * From
            ' APWRFOTOV_ECONMES WHERE ID_SIST = 12, which removes every row carrying that id.
            strDelete = strDelete & " WHERE " & _ID_SIST & " = " & mVar_ID_SIST & ""
            objCommand = New OleDb.OleDbCommand
            intReturnd = 0
            With objCommand
                .Connection = ModFrameWorkDAL.ConnApower_
                .CommandText = strDelete
                .CommandType = CommandType.Text
                intReturnd = .ExecuteNonQuery
                ' True means at least one row was deleted. Both a missing id and a logged
                ' exception give False.
                If intReturnd > 0 Then
                    confirmexclusao = True
                End If
            End With
            objCommand = Nothing
            Return confirmexclusao
        Catch ex As Exception
            ' The logged code is APWRFOTOV_ECONMESDAL005, the exception message is appended, and
            ' the method returns False.
            LibError.CreateErrorGalravan(ex, "Erro ao excluir as informações relacionadas à dados de economia  no intervalo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_ECONMESDAL005", False, "", "suporte@fornecedor.example", False)
            Return False
        Finally

        End Try
    End Function

End Class
