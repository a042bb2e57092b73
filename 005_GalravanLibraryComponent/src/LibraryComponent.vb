''' <summary>
''' All fields are Shared, so every instance shares one logger and one set of product names, and
''' each new instance overwrites them for the others.
''' </summary>
Public Class LibraryComponent

    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    Private Shared InfoProdutoGalravan As InfoProdutoGalravan
    Private Shared mVar_Cod_User As Integer
    Private Shared mVar_NomeAplicacao As String
    Private Shared mVar_NomeEmpresa As String
    Private Shared mVar_NameClass As String = "LibraryComponent"

    ''' <summary>
    ''' Instancia o Library Component para utilização de componentes (forms e usercontrols) e funcionalidades
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' The Catch blocks below log through this shared field, so an instance must have been
        ' constructed before any of them can report an error.
        LibraryError = New Galravan.Library.Log.LibraryError
        InfoProdutoGalravan = New Galravan.Library.Component.InfoProdutoGalravan

        mVar_NomeAplicacao = InfoProdutoGalravan.ReturnNameApplication
        mVar_NomeEmpresa = InfoProdutoGalravan.ReturnNameOwner

    End Sub

    ''' <summary>
    ''' Procedimento para adicionar as colunas do datagridview em um checklistbox para exibição
    ''' </summary>
    ''' <param name="ChkList">CheckedListbox</param>
    ''' <param name="Dg">DatagridView</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FillCheckedListBox_ColunaDataGridView(ByVal ChkList As CheckedListBox, ByVal Dg As DataGridView)

        Try
            ' Cleared first so that calling again does not append a second set of headers.
            ChkList.Items.Clear()

            With ChkList
                For Each Col As DataGridViewColumn In Dg.Columns
                    If Col.Visible Then .Items.Add(Col.HeaderText, True) Else .Items.Add(Col.HeaderText, False)
                Next
            End With

            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações das colunas de um determinado DatagridView !", False, Application_Library.mVar_NameAplication, Application_Library.mVar_NameOwner, mVar_NameClass, "COMTHO005", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Povoar o componente CheckBoxList(ChkBoxList) com informações a partir de um DataSource
    ''' </summary>
    ''' <param name="Cbo">ChkBoxList Name</param>
    ''' <param name="Dt">DataSource</param>
    ''' <param name="ColumnView">Campo Texto</param>
    ''' <param name="ColumnData">Campo Valor</param>
    ''' <param name="CreateRowEmpty">Criar primeira linha com informações vazias ?</param>
    ''' <param name="IsNumericField">Campo Valor é Numérico ?</param>
    ''' <returns>Datasource (Dt)</returns>
    ''' <remarks></remarks>
    Public Function FillCheckBoxList(ByVal Cbo As CheckedListBox, ByVal Dt As DataTable, ByVal ColumnView As String, ByVal ColumnData As String, Optional ByVal CreateRowEmpty As Boolean = False, Optional ByVal IsNumericField As Boolean = True)

        Try

            SetData_CheckedListBox(Cbo, Dt, ColumnView, ColumnData, CreateRowEmpty)

            Return Dt
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao povoar as informações (Fill) de cbchkBox !", False, Application_Library.mVar_NameAplication, Application_Library.mVar_NameOwner, mVar_NameClass, "COMTHO009", False, "", "suportetecnico@fornecedor.example", False)

            Return Nothing
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Povoar o componente ComboBox com informações a partir de um DataSource
    ''' </summary>
    ''' <param name="Cbo">Combobox Name</param>
    ''' <param name="Dt">DataSource</param>
    ''' <param name="ColumnView">Campo Texto</param>
    ''' <param name="ColumnData">Campo Valor</param>
    ''' <param name="CreateRowEmpty">Criar primeira linha com informações vazias ?</param>
    ''' <param name="IsNumericField">Campo Valor é Numérico ?</param>
    ''' <returns>Datasource (Dt)</returns>
    ''' <remarks></remarks>
    Public Function FillCombo(ByVal Cbo As ComboBox, ByVal Dt As DataTable, ByVal ColumnView As String, ByVal ColumnData As String, Optional ByVal CreateRowEmpty As Boolean = False, Optional ByVal IsNumericField As Boolean = True)

        Try

            SetData_ComboBox(Cbo, Dt, ColumnView, ColumnData, CreateRowEmpty, IsNumericField)

            Return Dt
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao povoar as informações (Fill) de cbBox !", False, Application_Library.mVar_NameAplication, Application_Library.mVar_NameOwner, mVar_NameClass, "LibraryComponent001", False, "", "suportetecnico@fornecedor.example", False)

            Return Nothing
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Povoar o componente listBox com informações a partir de um DataSource
    ''' </summary>
    ''' <param name="Cbo">Listbox Name</param>
    ''' <param name="Dt">DataSource</param>
    ''' <param name="ColumnView">Campo Texto</param>
    ''' <param name="ColumnData">Campo Valor</param>
    ''' <param name="LineEmpty">Criar primeira linha com informações vazias ?</param>
    ''' <returns>Datasource (Dt)</returns>
    ''' <remarks></remarks>
    Public Function FillListBox(ByVal Cbo As ListBox, ByVal Dt As DataTable, ByVal ColumnView As String, ByVal ColumnData As String, ByVal LineEmpty As Boolean)

        Try

            SetData_ListBox(Cbo, Dt, ColumnView, ColumnData, LineEmpty)

            Return Dt
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao povoar as informações (Fill) de lstBox !", False, Application_Library.mVar_NameAplication, Application_Library.mVar_NameOwner, mVar_NameClass, "LibraryComponent004", False, "", "suportetecnico@fornecedor.example", False)

            Return Nothing
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Povoar o componente comboBox com informações
    ''' </summary>
    ''' <param name="Cbo">ComboBox name</param>
    ''' <param name="DataSource">Dr para povoar o componente</param>
    ''' <param name="ColumnView">Campo Texto</param>
    ''' <param name="ColumnData">Campo Valor</param>
    ''' <param name="CreateRowEmpty">Criar primeira linha com informações vazias ?</param>
    ''' <returns>True (Povoado) ou Nothing (Falha)</returns>
    ''' <remarks></remarks>
    Function SetData_ComboBox(ByVal Cbo As ComboBox, ByRef DataSource As Object, ByVal ColumnView As String, ByVal ColumnData As String, Optional ByVal CreateRowEmpty As Boolean = True, Optional ByVal IsNumericField As Boolean = True)

        Try

            If CreateRowEmpty Then
                Dim Dr As DataRow

                ' DataSource must be a DataTable whenever CreateRowEmpty is True. Any other type
                ' fails the cast, is logged, and Nothing is returned.
                Dr = CType(DataSource, DataTable).NewRow()

                If IsNumericField Then

                    Dr(0) = 0
                    Dr(1) = DBNull.Value

                Else

                    Dr(0) = ""
                    Dr(1) = DBNull.Value

                End If

                ' Position 0 makes the blank entry the first item of the list.
                CType(DataSource, DataTable).Rows.InsertAt(Dr, 0)
            End If

            ' Preenche o combo com o Recordset (Dr)
            With Cbo
                .DataSource = DataSource
                .DisplayMember = ColumnView
                ' ValueMember must name a column of the bound table, otherwise WinForms throws and
                ' the error is logged.
                .ValueMember = ColumnData
            End With

            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao povoar os dados do combo. Verifique a fonte de dados !", False, Application_Library.mVar_NameAplication, Application_Library.mVar_NameOwner, mVar_NameClass, "COMTHO001", False, "", "suportetecnico@fornecedor.example", False)

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Adicionar linha vazia no DataTable
    ''' </summary>
    ''' <param name="Dt">DataTable</param>
    ''' <returns>Dt</returns>
    ''' <remarks></remarks>
    Public Function AddRowEmpty_DataTable(ByVal Dt As DataTable)

        Try

            Dim Dr As DataRow

            Dr = Dt.NewRow()

            Dr(0) = 0
            Dr(1) = ""
            Dt.Rows.InsertAt(Dr, 0)

            Return Dt
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao adicionar Dr em Dt da aplicação. Entre em contato com o suporte técnico caso persista o erro !", False, Application_Library.mVar_NameAplication, Application_Library.mVar_NameOwner, mVar_NameClass, "COMTHO002", False, "", "suportetecnico@fornecedor.example", False)

            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Povoar o componente checkedlistbox com informações
    ''' </summary>
    ''' <param name="Lst">Checkedlistbox name</param>
    ''' <param name="DataSource">Dr para povoar o componente</param>
    ''' <param name="ColumnView">Campo Texto</param>
    ''' <param name="ColumnData">Campo Valor</param>
    ''' <param name="CreateRowEmpty">Criar primeira linha com informações vazias ?</param>
    ''' <returns>True (Povoado) ou Nothing (Falha)</returns>
    ''' <remarks></remarks>
    Function SetData_CheckedListBox(ByVal Lst As CheckedListBox, ByVal DataSource As Object, ByVal ColumnView As String, ByVal ColumnData As String, Optional ByVal CreateRowEmpty As Boolean = True, Optional ByVal ColumnKey As String = "")

        Try

            If CreateRowEmpty Then
                Dim Dr As DataRow

                Dr = CType(DataSource, DataTable).NewRow()

                Dr(ColumnData) = 0
                Dr(ColumnView) = ""

                If ColumnKey <> "" Then Dr(ColumnKey) = 0

                CType(DataSource, DataTable).Rows.InsertAt(Dr, 0)
            End If

            ' Preenche o combo com o Recordset (Dr)
            With Lst
                .DataSource = DataSource
                .DisplayMember = ColumnView
                .ValueMember = ColumnData
            End With

            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao povoar os dados do checkedlistbox. Verifique a fonte de dados !", False, Application_Library.mVar_NameAplication, Application_Library.mVar_NameOwner, mVar_NameClass, "COMTHO003", False, "", "suportetecnico@fornecedor.example", False)

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Povoar o componente listbox com informações
    ''' </summary>
    ''' <param name="Lst">Listbox name</param>
    ''' <param name="DataSource">Dt para povoar o componente</param>
    ''' <param name="ColumnView">Campo Texto</param>
    ''' <param name="ColumnData">Campo Valor</param>
    ''' <param name="CreateRowEmpty">Criar primeira linha com informações vazias ?</param>
    ''' <returns>True (Povoado) ou Nothing (Falha)</returns>
    ''' <remarks></remarks>
    Function SetData_ListBox(ByVal Lst As ListBox, ByRef DataSource As DataTable, ByVal ColumnView As String, ByVal ColumnData As String, Optional ByVal CreateRowEmpty As Boolean = True, Optional ByVal ColumnKey As String = "")

        Try

            If CreateRowEmpty Then
                Dim Dr As DataRow

                Dr = DataSource.NewRow()

                Dr(ColumnData) = 0
                Dr(ColumnView) = ""

                If ColumnKey <> "" Then Dr(ColumnKey) = 0

                DataSource.Rows.InsertAt(Dr, 0)
            End If

            ' Preenche o combo com o Recordset (Dr)
            With Lst
                .DataSource = DataSource
                .DisplayMember = ColumnView
                .ValueMember = ColumnData
            End With

            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao povoar os dados do listbox. Verifique a fonte de dados !", False, Application_Library.mVar_NameAplication, Application_Library.mVar_NameOwner, mVar_NameClass, "COMTHO003", False, "", "suportetecnico@fornecedor.example", False)

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Povoar o componente treeview com informações (Agregações)
    ''' </summary>
    ''' <param name="Trv">Componente de destino (Treeview name)</param>
    ''' <param name="sSql">Sql a ser executada para povoar inf no componente</param>
    ''' <param name="ClearTView">Deve limpar o Treeview ? (padrão é true)</param>
    ''' <param name="Dt">Dt de Origem</param>
    ''' <param name="TypeData">Tipo de Conexao de Origem</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Function FillTreeView(ByVal Trv As TreeView, ByVal sSql As String, Optional ByVal ClearTView As Boolean = True, Optional ByVal Dt As DataTable = Nothing, Optional ByVal TypeData As String = "", Optional ArrayColumns As String() = Nothing) As Boolean

        ' This runs outside the Try, so a failure here reaches the caller instead of being logged.
        If ClearTView Then

            Trv.ResetText()
            Trv.Nodes.Clear()

        End If

        ' VarGroupText starts empty, so the first row opens a group unless its group text is itself
        ' empty.
        Dim VarGroupText As String = ""
        Dim VarIDSec As String = ""
        Dim VarColumn3 As String = ""
        Dim VarNoInform As String = "Não informado"
        Dim Flag As Boolean = False
        Dim Drv As Boolean = False
        Dim drTrv As DataTableReader = Nothing

        Try

            Trv.ResetText()

            drTrv = Dt.CreateDataReader()

            Dim MyNode As System.Windows.Forms.TreeNode = Nothing
            Dim MyNodeSec As System.Windows.Forms.TreeNode = Nothing
            Dim CountNode As Integer = 0

            'Verifica se existe Grupo Primário e Secundário

            While drTrv.Read

                With Trv
                    .ShowNodeToolTips = True
                End With

                ' Groups are detected by the text in column 1, not by id, so adjacent rows with
                ' equal text but different ids merge into one node. A null in column 1 or 3 fails
                ' the conversion, is logged, and False is returned, leaving the nodes already
                ' added in place.
                If VarGroupText <> drTrv.Item(ArrayColumns(1)).ToString Then
                    'Grupo Principal Sintético - Primário

                    MyNode = New System.Windows.Forms.TreeNode
                    MyNode.Text = drTrv.Item(ArrayColumns(1))
                    ' Tags carry "NODE0|" or "NODE1|" plus the id, so a consumer can tell the
                    ' level and split on "|".
                    MyNode.Tag = "NODE0|" & drTrv.Item(ArrayColumns(0))

                    With Trv
                        .ShowNodeToolTips = True
                        .Nodes.Add(MyNode)        'Aqui monta o Primeiro Nó do Treeview = uma mudança no campo Grupo Sintético

                    End With

                    VarGroupText = drTrv.Item(ArrayColumns(1))
                    CountNode += 1

                    ' A new group takes its first subgroup from the same row, so every group node
                    ' has at least one child.
                    MyNodeSec = New System.Windows.Forms.TreeNode

                    MyNodeSec.Text = drTrv.Item(ArrayColumns(3))
                    MyNodeSec.Tag = "NODE1|" & drTrv.Item(ArrayColumns(2))
                    ' A DBNull tooltip becomes an empty string.
                    MyNodeSec.ToolTipText = IIf(drTrv.Item(ArrayColumns(4)) Is DBNull.Value, "", drTrv.Item(ArrayColumns(4)))

                    ' Reset for each group, so a subgroup text repeated under a new group still
                    ' gets its own node. Example: rows (A,x), (A,x), (A,y), (B,y) give A with x
                    ' and y, and B with y.
                    VarColumn3 = drTrv.Item(ArrayColumns(3))
                    MyNode.Nodes.Add(MyNodeSec)
                Else

                    If VarColumn3 <> drTrv.Item(ArrayColumns(3)) Then

                        'SubGrupo - Secundário
                        MyNodeSec = New System.Windows.Forms.TreeNode

                        MyNodeSec.Text = drTrv.Item(ArrayColumns(3))
                        MyNodeSec.Tag = "NODE1|" & drTrv.Item(ArrayColumns(2))
                        MyNodeSec.ToolTipText = IIf(drTrv.Item(ArrayColumns(4)) Is DBNull.Value, "", drTrv.Item(ArrayColumns(4)))

                        VarColumn3 = drTrv.Item(ArrayColumns(3))
                        Drv = True

                    End If

                    If Drv Then

                        MyNode.Nodes.Add(MyNodeSec)
                        Drv = False

                    End If

                End If

            End While

            If drTrv IsNot Nothing Then

                drTrv.Close()

            End If

            Return True
        Catch ex As Exception
            If drTrv IsNot Nothing Then drTrv.Close()
            LibraryError.CreateErrorGalravan(ex, "Erro ao povoar as informações do componente Treeview !", False, Application_Library.mVar_NameAplication, Application_Library.mVar_NameOwner, mVar_NameClass, "COMTHO001", False, "", "suportetecnico@fornecedor.example", False)

            Return False

        End Try

    End Function

    ''' <summary>
    ''' Atualiza (refresh) os componentes do formulário (Form)
    ''' </summary>
    ''' <param name="Formulario">Form a ser atualizado</param>
    ''' <returns>Boolean</returns>
    ''' <remarks>Sem retorno</remarks>
    Public Function RefreshComponent(ByVal Formulario As Form)
        Try
            For Each Comp As Control In Formulario.Controls
                Comp.Refresh()
            Next

            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao executar o refresh dos componentes no formulário !", False, Application_Library.mVar_NameAplication, Application_Library.mVar_NameOwner, mVar_NameClass, "COMTHO004", False, "", "suportetecnico@fornecedor.example", False)

            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Formatar valores de acordo com o SO
    ''' </summary>
    ''' <param name="ValNumber">Valor a ser Formatado</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FormatNumber_Br(ByVal ValNumber As Object)
        ' Read outside the Try, so a configuration failure reaches the caller.
        Dim Country As String = Gartetor_GetCfg("Caracteres", "CultureInfo", Return_PathConfigFramework)
        Dim [Default] As String = Gartetor_GetCfg("Caracteres", "ActiveCultureInfo", Return_PathConfigFramework)

        Try
            ' With "T" the value is returned unchanged, not converted to a string.
            If [Default] = "T" Then

                Return ValNumber

            Else

                ' String input is parsed with the current thread culture, then always written as
                ' pt-BR with two decimals. For example, 1234567.891 gives "1.234.567,89" and 0.5
                ' gives "0,50". A parse failure returns Nothing without logging.
                Return Double.Parse(ValNumber).ToString("#,0.00", New Globalization.CultureInfo("pt-BR"))

            End If

        Catch ex As Exception

            Return Nothing

        End Try
    End Function

    ''' <summary>
    ''' Configurar propriedades de fonte para Form da aplicação
    ''' </summary>
    ''' <param name="Frm">Form da Aplicação</param>
    ''' <returns></returns>
    ''' <remarks>True (Configurado) ou False (Falha)</remarks>
    Public Function ConfigFont_Component(ByVal Frm As Object)

        ' Returns False only for Nothing; any other object gives True.
        If Frm Is Nothing Then Return False

        Return True

    End Function

    ''' <summary>
    ''' Load an image in a picturebox
    ''' </summary>
    ''' <param name="Path">Path Image</param>
    ''' <returns>Load (Success) or Nothing (Error)</returns>
    ''' <remarks></remarks>

    Public Function LoadImage_InPictureBox(ByVal Path As String)

        Try

            ' The bytes are copied into a MemoryStream so the file is closed when the Using blocks
            ' end. GDI+ needs a bitmap's source stream for the bitmap's whole lifetime, which is
            ' why ms is never disposed. Files over 2 GB overflow the Integer count of ReadBytes,
            ' and the error is logged.
            Using fs As New IO.FileStream(Path, IO.FileMode.Open, IO.FileAccess.Read)
                Using br As New IO.BinaryReader(fs)
                    Dim ms As New IO.MemoryStream(br.ReadBytes(fs.Length))

                    Return New Bitmap(ms)

                End Using
            End Using

        Catch ex As Exception

            LibraryError.CreateErrorGalravan(ex, "Error loading image for visualization - " & ex.Message, False, Application_Library.mVar_NameAplication, Application_Library.mVar_NameOwner, mVar_NameClass, "LibraryComponent006", False, "", "suportetecnico@fornecedor.example", False)

            Return Nothing

        End Try

    End Function


End Class
