' Lets the user attach a material and a quantity to the drawing object picked before the dialog
' opens. A caller stores the pick in ArrayResult. Load then reads the handle, object id and
' element code from it, fills the material combo, shows the element legend and loads the rows
' already linked for that element, handle and project into a grid. Adding a material asks the user
' to confirm, then inserts a new link row or updates the quantity and note of an existing one. It
' mirrors the change into the bound DataTable and rebinds the grid. Because the pick lives in
' Shared fields, ArrayResult must be set before the form loads.
Imports Galravan.Library.Component
Imports Autodesk.AutoCAD.DatabaseServices

''' <summary>
''' Dialog that links materials from AeleInsu to one drawing object through AeleLMtsC rows keyed by
''' element code, object handle and current project. The selection state is kept in Shared fields,
''' which each pick sets anew.
''' </summary>
Public Class frmLMatDetalhe
    ''' <summary>
    ''' Class name passed to the error logger with every reported failure, alongside a per-site tag.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmLMatDetalhe"
    'vetor com parametros retorno do objeto selecionado
    Shared mVar_ArrayResult As ArrayList

    Private LibComponent As LibraryComponent
    ''' <summary>
    ''' Materials with a non-blank description, sorted by it; it backs the combo and supplies
    ''' description and unit code when a newly inserted row is mirrored locally.
    ''' </summary>
    Private mVar_DtAeleInsu As New DataTable
    Private DtAeleBase As New DataTable
    ''' <summary>
    ''' Bound to the grid; it holds the join result of ValidateTables_LMatDetalhe plus the rows that
    ''' SaveRegister mirrors after each successful write.
    ''' </summary>
    Private DtAeleLMtsC As New DataTable
    ''' <summary>
    ''' Loaded once per form instance on first use with every AeleInsu row; Nothing means not yet
    ''' loaded.
    ''' </summary>
    Private DtAeleInsu As DataTable = Nothing
    ''' <summary>
    ''' Loaded once like the field above, then searched by CodUnit in SaveRegister to fill UnitDes
    ''' and UnitBase of a new row, so the grid shows them without querying again.
    ''' </summary>
    Private DtAeleUnit As DataTable = Nothing

    ''' <summary>
    ''' Set by FillDataTable_AeleBase on each pick and read by the query and save methods; being
    ''' Shared, every open instance sees the same values.
    ''' </summary>
    Private Shared mVar_CodEle As String = ""
    Private Shared mVar_HandleObject As String = ""
    Private Shared mVar_ObjectId As String = ""

    'Erros
    Private LibError As LibraryError

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        LibError = New LibraryError
        LibComponent = New LibraryComponent
    End Sub

#Region "Properties..."

    ''' <summary>
    ''' Shared storage behind an instance property: setting it on any instance changes the pick for
    ''' all, and it must be set before Load runs FillDataTable_AeleBase.
    ''' </summary>
    Property ArrayResult() As ArrayList
        Get
            Return mVar_ArrayResult
        End Get
        Set(ByVal value As ArrayList)
            mVar_ArrayResult = value
        End Set
    End Property

#End Region

#Region "Eventos..."

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        SaveRegister()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Disposing raises the Disposed handler below, which drops the module reference so the
        ' next opening builds a fresh form.
        Me.Dispose(True)
    End Sub

    Private Sub btnInsumo_Click(sender As Object, e As EventArgs) Handles btnInsumo.Click
        If ModFramework2017.frm_Insumo Is Nothing Then
            ' The material manager is shown modally, then disposed and its reference dropped. The
            ' combo here is filled only in Load, so materials added there appear after this dialog
            ' is reopened.
            ModFramework2017.frm_Insumo = New frmInsumo
        End If
        With ModFramework2017.frm_Insumo
            .ShowDialog()
            .Dispose()
        End With
        ModFramework2017.frm_Insumo = Nothing
    End Sub

    Private Sub frmLMatDetalhe_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ModFramework2017.frm_LmatDetalhe = Nothing
    End Sub

    Private Sub frmLMatDetalhe_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try

            'Carrega materiais existentes...
            Dim DtAeleInsu As New OleDb.OleDbDataAdapter("Select * From AeleInsu Where TRIM(InsuDes) <> '' Order By InsuDes ASC", Component_Library.ConnApower)
            ' Clearing first keeps a repeated Load from doubling the combo entries, since Fill
            ' appends to an existing table.
            mVar_DtAeleInsu.Clear()
            DtAeleInsu.Fill(mVar_DtAeleInsu)

            ' Carrega combo com materiais...
            LibComponent.FillCombo(Me.cboInsumo, mVar_DtAeleInsu, "InsuDes", "CodInsu", False, True)

            'Carrega dados a partir da seleção do objeto e processamento desses dados
            FillDataTable_AeleBase()

            'Carrega dados tabela AeleLMtsC
            If mVar_CodEle <> "" Then
                ' The element code is known only after FillDataTable_AeleBase, so this check must
                ' follow it; an empty code means the pick lacked a fourth item or its buffer held
                ' fewer than three values.
                ValidateTables_LMatDetalhe(mVar_CodEle)
            Else
                MsgBox("O objeto selecionado não é válido. Verifique se foi selecionado um objeto correspondente ao projeto...", MsgBoxStyle.Information, "Objeto inválido")
                ' Closing inside Load ends the dialog before it is shown to the user.
                Me.Close()
                Exit Sub
            End If

        Catch ex As Exception
            ' Failures go to the library's error logger with a site tag, and the form stays open
            ' with whatever was loaded before the exception.
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações relacionadas ao formulário - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, Me.mVar_NameClass, "frmLMatDetalhe002", False, "", "suporte@fornecedor.example", Nothing)
        End Try
    End Sub

    Private Sub cboInsumo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboInsumo.KeyPress
        AutoComplete(cboInsumo, e, True, Nothing, False)
    End Sub

    Private Sub cboInsumo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboInsumo.SelectedIndexChanged

    End Sub

#End Region

#Region "Métodos..."

    ''' <summary>
    ''' Parses the shared pick, caches the material and unit tables, and looks up the element's
    ''' legend. Returns DtAeleBase, or Nothing when no pick was stored or a step throws. When no
    ''' pick is stored it returns before clearing the shared fields, so they keep the previous
    ''' pick's values.
    ''' </summary>
    Public Function FillDataTable_AeleBase()
        Dim AeleInsu As OleDb.OleDbDataAdapter
        Dim ResultBlock As ResultBuffer = Nothing

        Dim blnAnexos As Boolean = False
        Dim dr As DataRow

        Try
            ' Placeholder that stays unless an AeleBase row for the element is found below.
            Me.txtDescricao.Text = "Não informado..."
            If Me.mVar_ArrayResult Is Nothing Then Return Nothing

            If Me.DtAeleInsu Is Nothing Then
                Me.DtAeleInsu = New DataTable
                AeleInsu = New OleDb.OleDbDataAdapter("Select * From AeleInsu", Component_Library.ConnApower)
                AeleInsu.Fill(Me.DtAeleInsu)
            End If

            If Me.DtAeleUnit Is Nothing Then
                Me.DtAeleUnit = New DataTable
                AeleInsu = New OleDb.OleDbDataAdapter("Select * From AeleUnit", Component_Library.ConnApower)
                AeleInsu.Fill(Me.DtAeleUnit)
            End If

            ' Each pick starts with no handle, id or code; with fewer than four items they stay empty.
            mVar_HandleObject = "" : mVar_ObjectId = "" : mVar_CodEle = ""
            If mVar_ArrayResult.Count >= 4 Then
                mVar_HandleObject = Me.mVar_ArrayResult(0)
                mVar_ObjectId = Me.mVar_ArrayResult(1)

                ResultBlock = Me.mVar_ArrayResult(3)
                ' Example: a buffer holding three values yields its third value as the code; with
                ' only two values the code stays empty and Load rejects the pick.
                If ResultBlock.AsArray.Count >= 3 Then
                    mVar_CodEle = ResultBlock.AsArray(2).Value.ToString
                End If

            End If

            'Carrego...
            AeleInsu = Nothing
            ' OleDb binds parameters by position, not by name, so the single placeholder takes the
            ' one value added next.
            AeleInsu = New OleDb.OleDbDataAdapter("Select * From AeleBase Where CodEle = ?", Component_Library.ConnApower)
            AeleInsu.SelectCommand.Parameters.AddWithValue("@CodEle", mVar_CodEle)
            AeleInsu.Fill(Me.DtAeleBase)
            If Me.DtAeleBase.Rows.Count <> 0 Then
                ' Only the first matching row supplies the legend; a null EleLeg cannot convert to
                ' text and would end in the Catch below.
                dr = Me.DtAeleBase.Rows(0)
                Me.txtDescricao.Text = dr("EleLeg")
            End If

            Return Me.DtAeleBase

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações do objeto - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, Me.mVar_NameClass, "frmLMatDetalhe001", False, "", "suporte@fornecedor.example", Nothing)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Loads the materials already linked to this element, object handle and current project,
    ''' joined to their material description and unit, then binds them to the grid. Links whose
    ''' material or unit has no matching row drop out of the join. Returns the table, or Nothing on
    ''' failure.
    ''' </summary>
    Public Function ValidateTables_LMatDetalhe(CodEle As String)
        Dim AeleInsu As OleDb.OleDbDataAdapter
        Dim Cmd As String
        Try
            ' Column order here fixes the grid indexes used in FillDataGrid_AeleLMtsc: 0 CodEle, 1
            ' CodInsu, 2 InsuDes, 3 QtdObj, 4 UnitDes, 5 UnitBase, 6 DesNota, 7 Field1, 8 Field2,
            ' 9 Des_Handle, 10 Id_Proj.
            Cmd = "Select AeleLMtsC.CodEle, AeleLMtsC.CodInsu, AeleInsu.InsuDes, AeleLMtsC.QtdObj, AeleUnit.UnitDes, AeleUnit.UnitBase, "
            Cmd += "AeleLMtsC.DesNota, AeleLMtsC.Field1, AeleLMtsC.Field2, AeleLMtsC.Des_Handle, "
            Cmd += " AeleLMtsC.Id_Proj "
            Cmd += " From AeleLMtsC, AeleUnit, AeleInsu "
            Cmd += " Where AeleLMtsC.CodInsu = AeleInsu.CodInsu And AeleInsu.CodUnit = AeleUnit.CodUnit"
            Cmd += " And AeleLMtsC.CodEle = ?"
            Cmd += " And AeleLMtsC.Des_Handle = ?"
            Cmd += " And Id_Proj = ?"

            AeleInsu = New OleDb.OleDbDataAdapter(Cmd, Component_Library.ConnApower)
            ' Values are added in the order of the three placeholders, which positional OleDb
            ' binding requires.
            AeleInsu.SelectCommand.Parameters.AddWithValue("@CodEle", CodEle)
            AeleInsu.SelectCommand.Parameters.AddWithValue("@Des_Handle", mVar_HandleObject)
            AeleInsu.SelectCommand.Parameters.AddWithValue("@Id_Proj", Component_Library.Id_Tactual)
            AeleInsu.Fill(Me.DtAeleLMtsC)

            'Carrega a datatable na grid para visualização...
            FillDataGrid_AeleLMtsc()

            Return Me.DtAeleLMtsC

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na validação de dados e deposito de registros - Create Validation - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, Me.mVar_NameClass, "frmLMatDetalhe003", False, "", "suporte@fornecedor.example", Nothing)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Rebinds the grid to DtAeleLMtsC and restyles it by column index; returns True, or False
    ''' after logging a failure.
    ''' </summary>
    Public Function FillDataGrid_AeleLMtsc()
        Try
            'Carrega dados tabela AeleLMtsC
            ' Mono's grid throws when it is re-bound while its columns size to their cells.
            Me.DGridLista.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            ' Clearing and then setting the source rebuilds the columns, so the index-based
            ' settings below are applied afresh each time.
            Me.DGridLista.DataSource = Nothing
            Me.DGridLista.DataSource = Me.DtAeleLMtsC

            'Ajusta as colunas para visualização...
            With Me.DGridLista
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

                'Oculta colunas...
                .Columns(0).Visible = False
                .Columns(1).Visible = False

                'Dá visibilidade para colunas...
                .Columns(2).HeaderText = "Descrição do material"
                .Columns(3).HeaderText = "Quantidade"
                .Columns(4).HeaderText = "Medida"
                .Columns(5).HeaderText = "Unidade"
                .Columns(6).HeaderText = "Nota adicional"
                .Columns(7).Visible = False
                .Columns(8).Visible = False
                .Columns(9).Visible = False
                .Columns(10).Visible = False

            End With
            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao povoar os dados relacionados a complementos de lista de materiais - Grid - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, Me.mVar_NameClass, "", False, "", "suporte@fornecedor.example", Nothing)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Validates input, asks for confirmation, then writes one AeleLMtsC link for the chosen
    ''' material and mirrors it into DtAeleLMtsC before rebinding the grid. Returns False when
    ''' validation fails, the user declines or an error is logged; True otherwise, even if the write
    ''' touched no row.
    ''' </summary>
    Public Function SaveRegister() As Boolean
        Try
            Dim Mensagem As String
            Dim Cmd As OleDb.OleDbCommand
            Dim Cmd_Insert As String
            Dim Cmd_Update As String
            Dim blnInsert As Boolean
            Dim QtdRowsAffected As Integer
            Dim drow As DataRow

            'Valida itens...
            If Not ValidateFields() Then Return False

            Mensagem = "Deseja salvar as informações do objeto " & Me.cboInsumo.Text & " relacionando o mesmo com o objeto " & Me.txtDescricao.Text & "?"
            If MsgBox(Mensagem, MsgBoxStyle.YesNo, "Relacionar objetos") = MsgBoxResult.No Then Return False


            'Se o objeto ainda nao estiver relacionado, o nome da chave dos campos das tabelas estará com numero 1, sendo que se este estiver com numeração 2
            'ele estará relacionado e devera ser efetuado um update.
            Cmd_Insert = "INSERT INTO AeleLMtsc (CodEle, CodInsu, QtdObj, DesNota, Field1, Des_Handle,Id_Proj, Field2) "
            Cmd_Insert += "Values("
            Cmd_Update = "UPDATE AeleLMtsC "
            Cmd_Update += "Set "

            blnInsert = True
            'Parte INSERT... deve alimentar a tabela fonte para depois efetuar os lançamentos necessários
            'na coluna Values.
            If Me.DtAeleLMtsC.Select("CodEle = '" & mVar_CodEle & "' And CodInsu = '" & cboInsumo.SelectedValue & "' And Des_Handle = '" & mVar_HandleObject & "' And Id_Proj = " & Component_Library.Id_Tactual).Length > 0 Then
                blnInsert = False
            End If

            'Carrega o vetor a partir do comando INSERT....
            Cmd_Insert += "?, ?, ?, ?, ?, ?, ?, ?)"


            'Carrega parte UPDATE ...
            Cmd_Update += " QtdObj = ?, DesNota = ?"
            ' The first two placeholders take the new values and the remaining five the keys,
            ' matching the order in which the update branch adds parameters.
            Cmd_Update += " Where CodEle = ? And CodInsu = ? And Des_Handle = ?" &
                " And Id_Proj = ? And Field2 = ?"

            Cmd = New OleDb.OleDbCommand
            QtdRowsAffected = 0
            With Cmd
                .Connection = Component_Library.ConnApower
                .CommandType = CommandType.Text
                If blnInsert Then
                    .CommandText = Cmd_Insert
                    .Parameters.AddWithValue("@CodEle", mVar_CodEle)
                    .Parameters.AddWithValue("@CodInsu", CStr(cboInsumo.SelectedValue))
                    ' ValidateFields has already required this text to pass IsNumeric before the
                    ' conversion.
                    .Parameters.AddWithValue("@QtdObj", CDbl(txtQtdObj.Text))
                    .Parameters.AddWithValue("@DesNota", txtDesNota.Text)
                    .Parameters.AddWithValue("@Field1", mVar_ObjectId)
                    .Parameters.AddWithValue("@Des_Handle", mVar_HandleObject)
                    .Parameters.AddWithValue("@Id_Proj", Component_Library.Id_Tactual)
                    .Parameters.AddWithValue("@Field2", mVar_NameDgwTactual)
                Else
                    .CommandText = Cmd_Update
                    .Parameters.AddWithValue("@QtdObj", CDbl(Me.txtQtdObj.Text))
                    .Parameters.AddWithValue("@DesNota", txtDesNota.Text)
                    .Parameters.AddWithValue("@CodEle", Me.mVar_CodEle)
                    .Parameters.AddWithValue("@CodInsu", CStr(cboInsumo.SelectedValue))
                    .Parameters.AddWithValue("@Des_Handle", mVar_HandleObject)
                    .Parameters.AddWithValue("@Id_Proj", Component_Library.Id_Tactual)
                    .Parameters.AddWithValue("@Field2", mVar_NameDgwTactual)
                End If
                QtdRowsAffected = .ExecuteNonQuery
            End With

            ' The local table changes only when the database reported an affected row, so the grid
            ' shows no link that was not written.
            If QtdRowsAffected > 0 Then

                If blnInsert Then
                    'Insere um registro na tabela no segundo nivel (DtAeleLMtsC)...
                    drow = Me.DtAeleLMtsC.NewRow
                    drow("CodEle") = Me.mVar_CodEle
                    drow("CodInsu") = Me.cboInsumo.SelectedValue
                    drow("Des_Handle") = mVar_HandleObject
                    drow("Field1") = mVar_ObjectId
                    drow("Field2") = mVar_NameDgwTactual
                    drow("Id_Proj") = Component_Library.Id_Tactual
                    Dim insuRows() As DataRow = mVar_DtAeleInsu.Select("CodInsu = '" & cboInsumo.SelectedValue & "'")
                    If insuRows.Length > 0 Then
                        drow("InsuDes") = insuRows(0)("InsuDes")
                        If Me.DtAeleUnit IsNot Nothing Then
                            Dim unitRows() As DataRow = Me.DtAeleUnit.Select("CodUnit = '" & insuRows(0)("CodUnit").ToString & "'")
                            If unitRows.Length > 0 Then
                                drow("UnitDes") = unitRows(0)("UnitDes")
                                drow("UnitBase") = unitRows(0)("UnitBase")
                            End If
                        End If
                    End If
                Else
                    drow = Me.DtAeleLMtsC.Select("CodEle = '" & mVar_CodEle & "' And CodInsu = '" & cboInsumo.SelectedValue & "' And Des_Handle = '" &
                                                 mVar_HandleObject & "' And Id_Proj = " & Component_Library.Id_Tactual & " And Field2 = '" & mVar_NameDgwTactual & "'")(0)
                    ' The matching row is edited in place between BeginEdit and EndEdit, so the
                    ' bound grid sees a single change.
                    drow.BeginEdit()
                End If
                ' Text is assigned directly; the DataColumn converts it to the column's type.
                drow("QtdObj") = Me.txtQtdObj.Text
                drow("DesNota") = Me.txtDesNota.Text

                If blnInsert Then
                    Me.DtAeleLMtsC.Rows.Add(drow)
                Else
                    drow.EndEdit()
                End If
            End If

            'cria ou atualiza registro na tabela....
            FillDataGrid_AeleLMtsc()

            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao relacionar o insumo (material) ao objeto selecionado - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, Me.mVar_NameClass, "frmLMatDetalhe004", False, "", "suporte@fornecedor.example", Nothing)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Checks run in the order material, quantity, object; the first failure shows a message,
    ''' focuses its field where there is one, and stops the save.
    ''' </summary>
    Public Function ValidateFields() As Boolean
        ' A material counts as chosen only when its CodInsu value is numeric, so typed text that
        ' matches no item fails here.
        If Not IsNumeric(Me.cboInsumo.SelectedValue) Then
            MsgBox("Informe o material a ser relacionado primeiro !", vbInformation + vbOKOnly, "Material não informado")
            Me.cboInsumo.Focus()
            Return False
        End If

        If Not IsNumeric(Me.txtQtdObj.Text) Then
            MsgBox("Informe a quantidade de material a ser relacionada primeiro !", vbInformation + vbOKOnly, "Quantidade não informada")
            Me.txtQtdObj.Focus()
            Return False
        End If

        'Se algum objeto possuir restrições na captação do handle e objectid, nao permitir que o mesmo seja
        'relacionado ao ambiente.... (Pode ser um texto, uma linha...)
        If mVar_ObjectId.ToString.Trim = "" Then
            ' Field1 stores this id, so a link is never written without one.
            MsgBox("O objeto selecionado pelo usuário possue restrições na seleção. Selecione novamente o objeto!", MsgBoxStyle.Information, "Objeto inválido")
            Return False
        End If

        Return True

    End Function

#End Region

End Class
