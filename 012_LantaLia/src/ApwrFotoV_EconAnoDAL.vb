' Reads, appends and deletes rows of the APWRFOTOV_ECONANO table through OleDb, on the connection
' held in ModFrameWorkDAL.ConnApower_. Callers set the properties first and then call a method,
' which reads the values from Shared fields. Because the fields are Shared, all instances see the
' same values, and a value set through one instance is used by the next call on any other. ID_SIST
' drives the select filter and the delete, and all five values feed the insert. Failures go to
' LibError and come back as Nothing, 0 or False instead of being thrown.
Imports Galravan.Library.Log

Public Class ApwrFotoV_EconAnoDAL
    Private LibError As New LibraryError
    Private Shared mVar_NameClass As String = "APWRFOTOV_ECONANODAL"
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared FormatoData As String
    ''' <summary>
    ''' Table and column names are kept as public strings. The insert and delete build their SQL
    ''' from _TableName and _ID_SIST, while the select spells out its own table and column names.
    ''' </summary>
    Public _TableName As String = "APWRFOTOV_ECONANO"
    Public _ID_SIST As String = "ID_SIST"
    Public _DES_ANO As String = "DES_ANO"
    Public _NUM_POUP As String = "NUM_POUP"
    Public _NUM_VALOR As String = "NUM_VALOR"
    Public _NUM_VALORINV As String = "NUM_VALORINV"
    ''' <summary>
    ''' These backing fields belong to the type, not to an instance, so two objects of this class
    ''' cannot hold different rows at the same time.
    ''' </summary>
    Private Shared mVar_ID_SIST As Integer
    Private Shared mVar_DES_ANO As String
    Private Shared mVar_NUM_POUP As Double
    Private Shared mVar_NUM_VALOR As Double
    Private Shared mVar_NUM_VALORINV As Double

    Public Property NUM_VALORINV() As Double
        Get
            NUM_VALORINV = mVar_NUM_VALORINV
        End Get
        Set(ByVal value As Double)
            mVar_NUM_VALORINV = value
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

    Public Property DES_ANO() As String
        Get
            DES_ANO = mVar_DES_ANO
        End Get
        Set(ByVal value As String)
            mVar_DES_ANO = value
        End Set
    End Property

    Public Property NUM_POUP() As Double
        Get
            NUM_POUP = mVar_NUM_POUP
        End Get
        Set(ByVal value As Double)
            mVar_NUM_POUP = value
        End Set
    End Property

    Public Property NUM_VALOR() As Double
        Get
            NUM_VALOR = mVar_NUM_VALOR
        End Get
        Set(ByVal value As Double)
            mVar_NUM_VALOR = value
        End Set
    End Property

    ''' <summary>
    ''' Calls ModFrameWorkDAL.ValidateConnApower with the APOWER_ prefix when the object is created,
    ''' before any method here uses ConnApower_.
    ''' </summary>
    Public Sub New()
        ModFrameWorkDAL.ValidateConnApower("APOWER_")
    End Sub


    ' Methods
    Public Function S_sp_APWRFOTOV_ECONANO()
        ' The adapter's Fill opens the connection itself if it is closed and returns it to its
        ' earlier state. The filled table may be empty when nothing matches.
        Dim DtFill As New DataTable
        Dim strSelect As String
        Dim objConsult As OleDb.OleDbDataAdapter
        strSelect = "Select ID_SIST, DES_ANO, NUM_POUP, NUM_VALOR, NUM_VALORINV "
        Try
            strSelect = strSelect & " From ApwrFotoV_ECONANO "
            ' Only a positive ID_SIST filters. An ID_SIST of 7 appends Where ID_SIST = 7, while 0
            ' or a negative value returns every row of the table.
            If mVar_ID_SIST > 0 Then
                strSelect = strSelect & " Where ID_SIST = " & mVar_ID_SIST & ""
            End If
            objConsult = New OleDb.OleDbDataAdapter(strSelect, ModFrameWorkDAL.ConnApower_)
            objConsult.Fill(DtFill)
            objConsult = Nothing
            Return DtFill
        Catch ex As Exception
            ' On any failure the error is logged under code APWRFOTOV_ECONANODAL001 and Nothing is
            ' returned, so callers must check for Nothing before reading rows.
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de economia e poupança no intervalo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_ECONANODAL001", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally

        End Try

    End Function

    Public Function IU_sp_APWRFOTOV_ECONANO()
        Dim strInsert As String
        Dim objCommand As OleDb.OleDbCommand
        Dim intReturnd As Integer
        ' The function has no declared type, so it returns Object: True after the insert runs and
        ' 0 after a logged failure.
        IU_sp_APWRFOTOV_ECONANO = Nothing
        Try
            ' This is always an insert, never an update. The five ? markers are filled by
            ' position, so the parameters below must be added in the table's column order; the @
            ' names play no part in matching.
            strInsert = "Insert Into " & _TableName & " Values (?, ?, ?, ?, ?)"
            objCommand = New OleDb.OleDbCommand
            intReturnd = 0
            With objCommand
                .Connection = ModFrameWorkDAL.ConnApower_
                .CommandText = strInsert
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@ID_SIST", mVar_ID_SIST)
                ' A Nothing DES_ANO is sent as an empty string rather than as a missing value.
                .Parameters.AddWithValue("@DES_ANO", If(mVar_DES_ANO, ""))
                .Parameters.AddWithValue("@NUM_POUP", mVar_NUM_POUP)
                .Parameters.AddWithValue("@NUM_VALOR", mVar_NUM_VALOR)
                .Parameters.AddWithValue("@NUM_VALORINV", mVar_NUM_VALORINV)
                intReturnd = .ExecuteNonQuery
            End With
            objCommand = Nothing
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao inserir e atualizar as informações relacionadas à dados de economia e poupança no intervalo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_ECONANODAL003", False, "", "suporte@fornecedor.example", False)
            Return 0
        Finally

        End Try
    End Function

    Public Function D_sp_APWRFOTOV_ECONANO()
        Dim objCommand As OleDb.OleDbCommand
        Dim intReturnd As Integer
        Dim strDelete As String
        D_sp_APWRFOTOV_ECONANO = Nothing
        Dim confirmexclusao As Boolean = False
        Try
            strDelete = "Delete * From " & _TableName
            ' The id is concatenated into the SQL, so ID_SIST = 7 gives Delete * From
            ' APWRFOTOV_ECONANO WHERE ID_SIST = 7. An id of 0 deletes only rows whose ID_SIST is
            ' 0.
            strDelete = strDelete & " WHERE " & _ID_SIST & " = " & mVar_ID_SIST & ""
            objCommand = New OleDb.OleDbCommand
            intReturnd = 0
            With objCommand
                .Connection = ModFrameWorkDAL.ConnApower_
                .CommandText = strDelete
                .CommandType = CommandType.Text
                intReturnd = .ExecuteNonQuery
                ' Returns True only when at least one row was removed. An id with no match returns
                ' False, the same value a logged failure returns.
                If intReturnd > 0 Then
                    confirmexclusao = True
                End If
            End With
            objCommand = Nothing
            Return confirmexclusao
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao excluir as informações relacionadas à dados de economia e poupança no intervalo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_ECONANODAL005", False, "", "suporte@fornecedor.example", False)
            Return False
        Finally

        End Try
    End Function

End Class
