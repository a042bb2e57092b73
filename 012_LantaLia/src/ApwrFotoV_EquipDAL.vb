' Lists, reads, numbers, saves and deletes equipment rows of the APWRFOTOV_EQUIP table through
' OleDb on ModFrameWorkDAL.ConnApower_. Values travel between caller and SQL through Shared fields
' behind the properties, so every instance shares one current record. Saving depends on ID_EQUIP:
' zero or below makes IU_sp_APWRFOTOV_EQUIP ask S_sp_APWRFOTOV_EQUIP_MaxIdEquip for the next
' number and insert, while a positive id updates that row, and the new id stays in the Shared
' field afterwards. The list query filters on IDT_PADRAO unless it is All. Errors are logged and
' turned into Nothing, 0 or False.
Imports Galravan.Library.Log

Public Class ApwrFotoV_EquipDAL
    Private LibError As New LibraryError
    Private Shared mVar_NameClass As String = "APWRFOTOV_EQUIPDAL"
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared FormatoData As String
    ''' <summary>
    ''' _DES_EQUIP names the sort column. _ID_EQUIP is used in the update and delete Where clauses
    ''' and to read the MAX result column.
    ''' </summary>
    Public _TableName As String = "APWRFOTOV_EQUIP"
    Public _ID_EQUIP As String = "ID_EQUIP"
    Public _DES_EQUIP As String = "DES_EQUIP"
    Public _NUM_POT As String = "NUM_POT"
    Public _NUM_QTDAP As String = "NUM_QTDAP"
    Public _NUM_HORASDIA As String = "NUM_HORASDIA"
    Public _NUM_USOMES As String = "NUM_USOMES"
    Public _NUM_CONSUMO As String = "NUM_CONSUMO"
    Public _NUM_VALORMES As String = "NUM_VALORMES"
    Public _NUM_TENSAO As String = "NUM_TENSAO"
    Public _IDT_PADRAO As String = "IDT_PADRAO"
    ''' <summary>
    ''' These fields are Shared, so a value set through any instance, including an id assigned
    ''' during a save, is seen by every instance.
    ''' </summary>
    Private Shared mVar_ID_EQUIP As Integer
    Private Shared mVar_DES_EQUIP As String
    Private Shared mVar_NUM_POT As Double
    Private Shared mVar_NUM_QTDAP As Double
    Private Shared mVar_NUM_HORASDIA As Double
    Private Shared mVar_NUM_USOMES As Double
    Private Shared mVar_NUM_CONSUMO As Double
    Private Shared mVar_NUM_VALORMES As Double
    Private Shared mVar_NUM_TENSAO As Double
    Private Shared mVar_IDT_PADRAO As String

    Public Property ID_EQUIP() As Integer
        Get
            ID_EQUIP = mVar_ID_EQUIP
        End Get
        Set(ByVal value As Integer)
            mVar_ID_EQUIP = value
        End Set
    End Property

    Public Property DES_EQUIP() As String
        Get
            DES_EQUIP = mVar_DES_EQUIP
        End Get
        Set(ByVal value As String)
            mVar_DES_EQUIP = value
        End Set
    End Property

    Public Property NUM_POT() As Double
        Get
            NUM_POT = mVar_NUM_POT
        End Get
        Set(ByVal value As Double)
            mVar_NUM_POT = value
        End Set
    End Property

    Public Property NUM_QTDAP() As Double
        Get
            NUM_QTDAP = mVar_NUM_QTDAP
        End Get
        Set(ByVal value As Double)
            mVar_NUM_QTDAP = value
        End Set
    End Property

    Public Property NUM_HORASDIA() As Double
        Get
            NUM_HORASDIA = mVar_NUM_HORASDIA
        End Get
        Set(ByVal value As Double)
            mVar_NUM_HORASDIA = value
        End Set
    End Property

    Public Property NUM_USOMES() As Double
        Get
            NUM_USOMES = mVar_NUM_USOMES
        End Get
        Set(ByVal value As Double)
            mVar_NUM_USOMES = value
        End Set
    End Property

    Public Property NUM_CONSUMO() As Double
        Get
            NUM_CONSUMO = mVar_NUM_CONSUMO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_CONSUMO = value
        End Set
    End Property

    Public Property NUM_VALORMES() As Double
        Get
            NUM_VALORMES = mVar_NUM_VALORMES
        End Get
        Set(ByVal value As Double)
            mVar_NUM_VALORMES = value
        End Set
    End Property

    Public Property NUM_TENSAO() As Double
        Get
            NUM_TENSAO = mVar_NUM_TENSAO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_TENSAO = value
        End Set
    End Property

    Public Property IDT_PADRAO() As String
        Get
            IDT_PADRAO = mVar_IDT_PADRAO
        End Get
        Set(ByVal value As String)
            mVar_IDT_PADRAO = value
        End Set
    End Property

    ''' <summary>
    ''' Calls ModFrameWorkDAL.ValidateConnApower for the APOWER_ connection when the object is
    ''' created.
    ''' </summary>
    Public Sub New()
        ModFrameWorkDAL.ValidateConnApower("APOWER_")
    End Sub


    ' Methods
    Public Function S_sp_APWRFOTOV_EQUIP()
        Dim DtFill As New DataTable
        Dim strSelect As String
        Dim objConsult As OleDb.OleDbDataAdapter
        strSelect = "Select ID_EQUIP, DES_EQUIP, NUM_POT, NUM_QTDAP, NUM_HORASDIA, NUM_USOMES, NUM_CONSUMO, NUM_VALORMES, NUM_TENSAO, IDT_PADRAO "
        Try
            ' An empty or Nothing IDT_PADRAO (VB compares Nothing as equal to "") becomes T. The T
            ' is written back into the Shared field, so later calls, including a save, see it too.
            If mVar_IDT_PADRAO = "" Then
                mVar_IDT_PADRAO = "T"
            End If
            strSelect = strSelect & " From ApwrFotoV_Equip "
            ' All is the only value that lists every row. Any other value, such as T, is bound to
            ' the single ? marker.
            If mVar_IDT_PADRAO <> "All" Then
                strSelect = strSelect & " Where Idt_Padrao = ?"
            End If
            ' Rows come back sorted by description in ascending order, with or without the filter.
            strSelect = strSelect & " Order By " & _DES_EQUIP & " ASC"

            objConsult = New OleDb.OleDbDataAdapter(strSelect, ModFrameWorkDAL.ConnApower_)
            ' The parameter is added under the same test as the Where clause, so the one marker
            ' gets exactly one value and the All query gets none.
            If mVar_IDT_PADRAO <> "All" Then
                objConsult.SelectCommand.Parameters.AddWithValue("@IDT_PADRAO", mVar_IDT_PADRAO)
            End If
            objConsult.Fill(DtFill)
            objConsult = Nothing
            Return DtFill
        Catch ex As Exception
            ' On failure the error is logged with code APWRFOTOV_EQUIPDAL001 and Nothing is
            ' returned instead of a table.
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de equipamentos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_EQUIPDAL001", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally

        End Try

    End Function

    Public Function S_sp_APWRFOTOV_EQUIP_ID_Equip()
        Dim DtFill As New DataTable
        Dim strSelect As String
        Dim objConsult As OleDb.OleDbDataAdapter
        strSelect = "Select ID_EQUIP, DES_EQUIP, NUM_POT, NUM_QTDAP, NUM_HORASDIA, NUM_USOMES, NUM_CONSUMO, NUM_VALORMES, NUM_TENSAO, IDT_PADRAO "
        Try
            strSelect = strSelect & " From ApwrFotoV_Equip "
            ' Filters on ID_EQUIP alone and ignores IDT_PADRAO. An id of 12 gives Where Id_Equip =
            ' 12, and an id with no row gives an empty table rather than Nothing.
            strSelect = strSelect & " Where Id_Equip = " & mVar_ID_EQUIP & ""
            strSelect = strSelect & " Order By " & _DES_EQUIP & " ASC"

            objConsult = New OleDb.OleDbDataAdapter(strSelect, ModFrameWorkDAL.ConnApower_)
            objConsult.Fill(DtFill)
            objConsult = Nothing
            Return DtFill
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de equipamentos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_EQUIPDAL002", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally

        End Try

    End Function

    Public Function S_sp_APWRFOTOV_EQUIP_MaxIdEquip()
        Dim objConsult As OleDb.OleDbDataAdapter
        Dim DatTable As New DataTable
        Dim strSelectSP As String
        Dim strSelect As String
        strSelectSP = ""
        ' Computes the next id as the current maximum plus one. With ids 3, 8 and 41 in the table
        ' the query returns 41 and the method returns 42. On an empty table MAX yields one row
        ' holding DBNull, which IsNumeric rejects, so the result is 1.
        strSelect = "Select MAX(ID_EQUIP) As ID_EQUIP From APWRFOTOV_EQUIP"
        Try
            ' Repeats the connection check made in the constructor before this query runs.
            ModFrameWorkDAL.ValidateConnApower("APOWER_")
            objConsult = New OleDb.OleDbDataAdapter(strSelect, ModFrameWorkDAL.ConnApower_)
            objConsult.Fill(DatTable)
            If DatTable Is Nothing Then
                Return 1
            End If
            If Not IsNumeric(DatTable.Rows(0)(_ID_EQUIP)) Then
                Return 1
            End If
            If DatTable.Rows.Count > 0 Then
                ' The result is a Double inside an Object. IU_sp_APWRFOTOV_EQUIP stores it in the
                ' Integer field through VB's implicit conversion.
                Return Double.Parse(DatTable.Rows(0)(_ID_EQUIP)) + 1
            Else
                Return 1
            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas ao próximo código de equipamento - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_EQUIPDAL004", False, "", "suporte@fornecedor.example", False)
            ' A failure returns 0 rather than 1. The logged message does not include ex.Message.
            Return 0
        Finally

        End Try
    End Function
    Public Function IU_sp_APWRFOTOV_EQUIP()
        Dim strInsert As String
        Dim strUpdate As String
        Dim objCommand As OleDb.OleDbCommand
        Dim ctrlInsert As Boolean
        IU_sp_APWRFOTOV_EQUIP = Nothing
        Try
            ctrlInsert = False
            ' Zero or a negative id means a new record, and the id is taken from
            ' S_sp_APWRFOTOV_EQUIP_MaxIdEquip and kept in the Shared field. With a maximum of 41
            ' the row is inserted as 42, and a second call without resetting ID_EQUIP updates row
            ' 42 instead of inserting again.
            If mVar_ID_EQUIP <= 0 Then
                mVar_ID_EQUIP = S_sp_APWRFOTOV_EQUIP_MaxIdEquip()
                ctrlInsert = True
            End If
            ' The insert lists no columns, so its ten positional markers must follow the table's
            ' column order, which is the order the parameters are added below.
            strInsert = "Insert Into " & _TableName & " Values (?, ?, ?, ?, ?, ?"
            strInsert = strInsert & ", ?, ?, ?, ?)"
            ' The update writes all ten columns, including ID_EQUIP set to its own value, so any
            ' property left unset overwrites the stored value with 0 or an empty string.
            strUpdate = "Update " & _TableName & " Set ID_EQUIP = ?, DES_EQUIP = ?, NUM_POT = ?, NUM_QTDAP = ?"
            strUpdate = strUpdate & ", NUM_HORASDIA = ?, NUM_USOMES = ?"
            strUpdate = strUpdate & ", NUM_CONSUMO = ?, NUM_VALORMES = ?, NUM_TENSAO = ?,  IDT_PADRAO = ? "
            ' The Where marker comes eleventh. For that reason an extra copy of the id is appended
            ' only when updating, after the ten Set values.
            strUpdate = strUpdate & " WHERE " & _ID_EQUIP & " = ?"
            objCommand = New OleDb.OleDbCommand
            With objCommand
                .Connection = ModFrameWorkDAL.ConnApower_
                If ctrlInsert Then
                    .CommandText = strInsert
                Else
                    .CommandText = strUpdate
                End If
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@ID_EQUIP", mVar_ID_EQUIP)
                .Parameters.AddWithValue("@DES_EQUIP", If(mVar_DES_EQUIP, ""))
                .Parameters.AddWithValue("@NUM_POT", mVar_NUM_POT)
                .Parameters.AddWithValue("@NUM_QTDAP", mVar_NUM_QTDAP)
                .Parameters.AddWithValue("@NUM_HORASDIA", mVar_NUM_HORASDIA)
                .Parameters.AddWithValue("@NUM_USOMES", mVar_NUM_USOMES)
                .Parameters.AddWithValue("@NUM_CONSUMO", mVar_NUM_CONSUMO)
                .Parameters.AddWithValue("@NUM_VALORMES", mVar_NUM_VALORMES)
                .Parameters.AddWithValue("@NUM_TENSAO", mVar_NUM_TENSAO)
                ' IDT_PADRAO is saved as it stands in the Shared field, which may be the T or All
                ' left there by S_sp_APWRFOTOV_EQUIP.
                .Parameters.AddWithValue("@IDT_PADRAO", If(mVar_IDT_PADRAO, ""))
                If Not ctrlInsert Then
                    .Parameters.AddWithValue("@ID_EQUIP_WHERE", mVar_ID_EQUIP)
                End If
                .ExecuteNonQuery()
            End With
            objCommand = Nothing
            ' Returns the id that was inserted or updated. An update whose id matches no row
            ' changes nothing and still returns that id, since the affected-row count is not read.
            Return mVar_ID_EQUIP
        Catch ex As Exception
            ' Exceptions are logged as APWRFOTOV_EQUIPDAL003 and the method returns 0, a value
            ' never used as an id by the numbering above.
            LibError.CreateErrorGalravan(ex, "Erro ao inserir e atualizar as informações relacionadas à dados de equipamentos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_EQUIPDAL003", False, "", "suporte@fornecedor.example", False)
            Return 0
        Finally

        End Try
    End Function

    Public Function D_sp_APWRFOTOV_EQUIP()
        Dim objCommand As OleDb.OleDbCommand
        Dim intReturnd As Integer
        Dim strDelete As String
        D_sp_APWRFOTOV_EQUIP = Nothing
        Dim confirmexclusao As Boolean = False
        Try
            strDelete = "Delete * From " & _TableName
            ' The id is concatenated into the text, so ID_EQUIP = 12 yields Delete * From
            ' APWRFOTOV_EQUIP WHERE ID_EQUIP = 12.
            strDelete = strDelete & " WHERE " & _ID_EQUIP & " = " & mVar_ID_EQUIP & ""
            objCommand = New OleDb.OleDbCommand
            intReturnd = 0
            With objCommand
                .Connection = ModFrameWorkDAL.ConnApower_
                .CommandText = strDelete
                .CommandType = CommandType.Text
                intReturnd = .ExecuteNonQuery
                ' Reports True only when at least one row was deleted. No match and a logged
                ' failure both give False.
                If intReturnd > 0 Then
                    confirmexclusao = True
                End If
            End With
            objCommand = Nothing
            Return confirmexclusao
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao excluir as informações relacionadas à dados de equipamentos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_EQUIPDAL005", False, "", "suporte@fornecedor.example", False)
            Return False
        Finally

        End Try
    End Function

End Class
