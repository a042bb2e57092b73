' Maintains insumo records in the AeleInsu table through a Windows form. It loads insumos and
' AeleUnit units into combo boxes, shows one record's fields when its code is entered, and
' inserts, updates or deletes that record over the shared OleDb connection. The insumo DataTable
' is shared by all instances, so a table supplied through DtAeleInsu before Load is reused and
' only queried when missing or empty. Each save or delete writes to the database first and then
' mirrors the change into that cached table. Changing txtCodInsu drives GetFieldsInsu, and in
' "insumodetalhe" mode the form also acts as a picker returning "code|description".
Imports JalriRa
Imports Galravan.Library.Component
Imports Galravan.Library.Log
Public Class frmInsumo

    ''' <summary>
    ''' Shared cache of insumo rows: every instance and every caller of DtAeleInsu sees the same
    ''' table, and saves and deletes keep it in step with the database.
    ''' </summary>
    Private Shared mVar_DtAeleInsu As DataTable
    ''' <summary>
    ''' Shared mode flag read at Load; only the value "insumodetalhe" changes behaviour, by showing
    ''' the select button.
    ''' </summary>
    Private Shared mVar_Id_Formatacao As String
    Private LibComponent As LibraryComponent
    Private LibError As LibraryError
    ''' <summary>
    ''' Per-instance unit list, filled from AeleUnit on Load and filled again after the unit dialog
    ''' closes.
    ''' </summary>
    Private DtAeleUnit As New DataTable
    Private Shared mVar_NameClass As String = "frmInsumo"
    Private Shared mVar_StrTable As String = ""

    ''' <summary>
    ''' Because the backing field is shared, a table assigned here before the form loads replaces
    ''' the database query in Load when it has rows.
    ''' </summary>
    Public Property DtAeleInsu() As DataTable
        Get
            Return mVar_DtAeleInsu
        End Get
        Set(ByVal value As DataTable)
            mVar_DtAeleInsu = value
        End Set
    End Property

    Public Property StrTable() As String
        Get
            Return mVar_StrTable
        End Get
        Set(ByVal value As String)
            mVar_StrTable = value
        End Set
    End Property

    Public Property Id_Formatacao() As String
        Get
            Return mVar_Id_Formatacao
        End Get
        Set(ByVal value As String)
            mVar_Id_Formatacao = value
        End Set
    End Property

    ''' <summary>
    ''' Creates the helpers used for combo filling and error logging; Load, GetFieldsInsu and the
    ''' save and delete paths rely on them existing.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LibComponent = New LibraryComponent
        LibError = New LibraryError

    End Sub

    Private Sub cboCodUnit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCodUnit.KeyPress
        ModFramework.AutoComplete(cboCodUnit, e, True, Nothing, False)
    End Sub

    Private Sub cboCodUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCodUnit.SelectedIndexChanged

    End Sub

    Private Sub cboInsu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboInsu.KeyPress
        ModFramework.AutoComplete(cboInsu, e, True, Nothing, False)
    End Sub

    Private Sub cboInsu_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInsu.SelectedIndexChanged

    End Sub

    Private Sub frmInsumo_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        ' Clears the module-level reference so other code stops using the disposed form.
        ModFramework2017.frm_Insumo = Nothing
    End Sub

    ''' <summary>
    ''' Always loads the unit list, but queries insumos only when the shared table is missing or
    ''' empty; for example, a supplied table with 12 rows skips the insumo query. Failures are
    ''' logged under code "frmInsumo001" and the form stays open with whatever was loaded.
    ''' </summary>
    Private Sub frmInsumo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim blnNew As Boolean = False

        Try

            If Id_Formatacao = "insumodetalhe" Then
                btnSelectInsumo.Visible = True
            End If
            If mVar_DtAeleInsu Is Nothing Then
                blnNew = True
            ElseIf mVar_DtAeleInsu.Rows.Count <= 0 Then
                blnNew = True
            End If

            Dim OleDb As New System.Data.OleDb.OleDbDataAdapter("Select * From AeleUnit Order By UnitDes ASC", Component_Library.ConnApower)
            OleDb.Fill(DtAeleUnit)

            If blnNew Then
                OleDb = Nothing
                OleDb = New System.Data.OleDb.OleDbDataAdapter("Select * From AeleInsu Order By InsuDes ASC", Component_Library.ConnApower)
                ' An existing empty table is filled in place rather than replaced, so any
                ' reference a caller still holds sees the loaded rows.
                If mVar_DtAeleInsu Is Nothing Then
                    mVar_DtAeleInsu = New DataTable
                End If
                OleDb.Fill(mVar_DtAeleInsu)
            End If

            ' Binds InsuDes as the display text and CodInsu as the value; btnSelect reads that
            ' value back.
            LibComponent.FillCombo(cboInsu, DtAeleInsu, "InsuDes", "CodInsu", False, True)

            'Carrega a combobox de unidade...
            LibComponent.FillCombo(cboCodUnit, DtAeleUnit, "UnitDes", "CodUnit", False, True)

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações do formulário de insumos - " & ex.Message, _
                                      False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, _
                                      mVar_NameClass, "frmInsumo001", False, "", _
                                      "suportetecnico@empresa.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' In picker mode, returns the current record as "code|description" through ValorSelecionado.
    ''' The dialog result is Cancel either way, so callers must read ValorSelecionado rather than
    ''' DialogResult. With no code, ValorSelecionado is set to Nothing and the form stays open.
    ''' </summary>
    Private Sub btnSelectInsumo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectInsumo.Click

        If txtCodInsu.Text = "" Then
            MsgBox("Informe um insumo desejado primeiro!", MsgBoxStyle.Information, "Insumo não informado")
            ModFramework2017.ValorSelecionado = Nothing
            Exit Sub
        End If
        ModFramework2017.ValorSelecionado = String.Concat(txtCodInsu.Text, "|", txtInsuDes.Text)

        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' Opens the unit maintenance dialog modally, then reloads the unit list because units may have
    ''' changed there. The previous selection is restored by value when it was non-empty.
    ''' </summary>
    Private Sub btnUnidade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnidade.Click

        ModFramework2017.frm_Unit = New frmUnit
        ModFramework2017.frm_Unit.ShowDialog()
        ModFramework2017.frm_Unit = Nothing

        ' Captured before unbinding, because clearing DataSource loses the current selection.
        Dim strCodUnit As String = cboCodUnit.SelectedValue
        cboCodUnit.DataSource = Nothing
        cboCodUnit.Items.Clear()

        'Carrega a combobox de unidade...
        Dim OleDb As New System.Data.OleDb.OleDbDataAdapter("Select * From AeleUnit Order By UnitDes ASC", Component_Library.ConnApower)
        DtAeleUnit = Nothing
        DtAeleUnit = New DataTable
        OleDb.Fill(DtAeleUnit)

        If LibComponent Is Nothing Then
            LibComponent = New LibraryComponent
        End If
        LibComponent.FillCombo(cboCodUnit, DtAeleUnit, "UnitDes", "CodUnit", False, True)

        If strCodUnit <> "" Then cboCodUnit.SelectedValue = strCodUnit

    End Sub

    ''' <summary>
    ''' Clearing the code fires txtCodInsu_TextChanged, which clears the fields too. An empty code
    ''' makes the next save an insert.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        txtCodInsu.Text = ""
        ClearFieldsInsu()
        txtInsuDes.Focus()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteFields()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveFields()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Toggles the search panel; BringToFront draws it above sibling controls whenever it is
        ' shown.
        pnlConsult.Visible = Not pnlConsult.Visible
        If pnlConsult.Visible Then
            pnlConsult.BringToFront()
        End If
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' Only a numeric selected value is accepted. Copying it into txtCodInsu loads the record
        ' through TextChanged.
        If Not IsNumeric(cboInsu.SelectedValue) Then
            MsgBox("Selecione um registro válido de composição primeiro !", MsgBoxStyle.Information, "Registro inválido")
            cboInsu.Focus()
        Else
            txtCodInsu.Text = cboInsu.SelectedValue
            pnlConsult.Visible = False
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        pnlConsult.Visible = False
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' Runs on every change to the code text, including each keystroke and each assignment made by
    ''' the code, so the fields always reflect the current code.
    ''' </summary>
    Private Sub txtCodInsu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodInsu.TextChanged
        GetFieldsInsu()
    End Sub

    ''' <summary>
    ''' Clears the fields, then finds the cached row whose CodInsu matches the code text and copies
    ''' its description, price, volume and unit into the controls. Returns True only when a row is
    ''' found. lblEdit is shown only in that case, marking that a save will update rather than
    ''' insert. Errors are logged and return False.
    ''' </summary>
    Public Function GetFieldsInsu() As Boolean

        Try
            lblEdit.Visible = False

            Call ClearFieldsInsu()

            If txtCodInsu.Text = "" Then
                Return False
            End If

            If DtAeleInsu.Select("CodInsu = '" & txtCodInsu.Text & "'").Length <= 0 Then
                GetFieldsInsu = False
                Exit Function
            End If

            Dim dRw As DataRow = DtAeleInsu.Select("CodInsu = '" & txtCodInsu.Text & "'")(0)

            txtInsuDes.Text = dRw("InsuDes").ToString
            txtInsuPrec.Text = dRw("InsuPrec").ToString
            txtInsuVol.Text = dRw("InsuVol").ToString
            ' The unit is applied only when it is numeric; otherwise the first-item default set by
            ' ClearFieldsInsu stays.
            If IsNumeric(dRw("CodUnit").ToString) Then cboCodUnit.SelectedValue = dRw("CodUnit").ToString

            If txtCodInsu.Text <> "" Then lblEdit.Visible = True

            GetFieldsInsu = True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição de consulta de dados da composição - " & ex.Message, _
                                      False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, _
                                      mVar_NameClass, "GetFieldsComp", False, "", _
                                      "suportetecnico@empresa.example", False)
            Return False
        End Try

    End Function

    Private Sub ClearFieldsInsu()
        lblEdit.Visible = False
        txtInsuDes.Text = ""
        txtInsuPrec.Text = ""
        txtInsuVol.Text = ""
        ' Defaults to the first unit, which requires the unit combo to hold at least one item,
        ' since setting index 0 on an empty list throws.
        cboCodUnit.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Requires a code that exists in the cache and a Yes confirmation. It then deletes the row
    ''' from AeleInsu, removes the cached row and clears the form, returning True only after all of
    ''' these succeed.
    ''' </summary>
    Public Function DeleteFields() As Boolean

        Try

            If txtCodInsu.Text = "" Then
                MsgBox("Informe um insumo válido primeiro!", MsgBoxStyle.Information, "Registro inválido")
                Return False
            End If

            If DtAeleInsu.Select("CodInsu = '" & txtCodInsu.Text & "'").Length <= 0 Then
                MsgBox("Informe um insumo válido primeiro a ser excluido!", MsgBoxStyle.Information, "Insumo inválido")
                Return False
            End If

            Dim dRw As DataRow = DtAeleInsu.Select("CodInsu = '" & txtCodInsu.Text & "'")(0)
            If MsgBox("Deseja realmente excluir o registro de Insumo?" & vbCr & vbCr & _
                 "ATENÇÃO: Ao excluir um insumo, serão excluídos todos os relacionamentos existentes entre este insumo selecionado e composições relacionadas." & _
                 " Confirme as informações antes da exclusão...", MsgBoxStyle.YesNo, "Exclusão de registro") = MsgBoxResult.No Then Return False

            Dim OleDbCmm As New OleDb.OleDbCommand
            With OleDbCmm
                ' OleDb binds ? placeholders by position, so the parameter name is ignored and
                ' only the order matters.
                .CommandText = "Delete From AeleInsu Where CodInsu = ?"
                .Parameters.AddWithValue("@CodInsu", txtCodInsu.Text)
                .CommandType = CommandType.Text
                .Connection = Component_Library.ConnApower
                .ExecuteNonQuery()
            End With
            OleDbCmm = Nothing

            ' The cached row is removed only after the database delete succeeds, so a failed
            ' ExecuteNonQuery leaves the cache unchanged.
            DtAeleInsu.Rows.Remove(dRw)

            ' Clearing the code triggers GetFieldsInsu, which clears the fields and returns early.
            txtCodInsu.Text = ""

            ClearFieldsInsu()

            txtInsuDes.Focus()

            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao excluir o registro de insumos - " & ex.Message, _
                                          False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, _
                                          mVar_NameClass, "frmInsumo002", False, "", _
                                          "suportetecnico@empresa.example", False)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Validates the price, asks for confirmation, and either inserts a record with a newly
    ''' generated six-digit code or updates the record named by txtCodInsu. It then mirrors the
    ''' values into the cached table. Returns True only when both the database write and the cache
    ''' update succeed; failures are logged under "frmInsumo003".
    ''' </summary>
    Public Function SaveFields() As Boolean
        Dim strID As String = ""
        Dim strFormula As String = ""
        Dim strDes As String = ""
        Dim strPrec As String
        Dim strVol As String
        Dim strUnit As String
        Dim strSql As String

        ' An empty price becomes a formatted zero (for example "0,00" or "0.00" depending on
        ' culture), so it passes the numeric check below.
        If txtInsuPrec.Text = "" Then txtInsuPrec.Text = FormatNumber("0", 2)

        If Not IsNumeric(txtInsuPrec.Text) Then
            MsgBox("Informe apenas caracteres numéricos para o campo preço !", MsgBoxStyle.Information, "Campo inválido")
            txtInsuPrec.Focus()
            Return False
        End If
        Try
            strID = ""
            strFormula = ""
            ' The description has apostrophes changed to backticks and commas to dots before it is
            ' used in the quoted DataTable filter and in the saved data; the volume only has
            ' commas changed to dots.
            strDes = txtInsuDes.Text.Replace("'", "`").Replace(",", ".")
            strVol = txtInsuVol.Text.Replace(",", ".")
            strPrec = txtInsuPrec.Text
            strUnit = cboCodUnit.SelectedValue
            Dim blnNew As Boolean

            ' The duplicate-description check applies only to new records.
            If txtCodInsu.Text = "" Then
                If DtAeleInsu.Select("InsuDes = '" & strDes & "'").Length > 0 Then
                    If MsgBox("Já existe cadastrado um registro com a descrição '" & strDes & _
                          "' no banco de dados." & vbCr & "Atenção - Duplicações serão visualizadas na lista de insumos caso salve descrições já" & _
                          " existentes. Confirme por favor a descrição antes de salvar...", MsgBoxStyle.Information, "Descrição existente") = MsgBoxResult.No Then
                        SaveFields = False
                        Exit Function
                    End If
                End If
            End If

            ' Decided from the code text before the code is assigned further down, which keeps the
            ' later branch between adding a row and editing one correct.
            blnNew = True
            If txtCodInsu.Text <> "" Then blnNew = False

            If MsgBox("Deseja salvar os dados da composição?", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then
                SaveFields = False
                Exit Function
            End If

            If txtCodInsu.Text = "" Then
                Dim OleDb As New System.Data.OleDb.OleDbDataAdapter("Select CODINSU as Codigo From AeleInsu Order By CODINSU DESC", Component_Library.ConnApower)
                Dim DtTemp = New DataTable
                OleDb.Fill(DtTemp)
                ' Next code is the highest existing code plus one, because the query sorts
                ' descending. E.g. "000041" gives 42 and is padded to "000042". With no rows,
                ' the first code is "000001".
                Dim dblCod As Double = If(DtTemp.Rows.Count = 0, 0, Double.Parse(DtTemp.Rows(0)("Codigo"))) + 1
                strID = dblCod.ToString
                ' Left-pads with zeros to six characters; a code that is already longer is left
                ' unchanged.
                Do While (strID.Length < 6)
                    strID = "0" & strID
                Loop
            Else
                strID = txtCodInsu.Text
            End If

            ' An empty volume is stored as "-".
            If strVol = "" Then strVol = "-"

            ' The price is inlined rather than passed as a parameter. CDbl parses it in the
            ' current culture and commas become dots, so "12,5" in a comma culture becomes 12.5
            ' and is written as "12.5". The insert depends on AeleInsu's columns being in the
            ' order code, description, volume, unit, price.
            strSql = "Insert Into AeleInsu Values (?,?,?,?, " & CDbl(strPrec).ToString.Replace(",", ".") & ")"

            Dim OleDbCmm As New OleDb.OleDbCommand
            ' Parameters are added in the order their ? markers appear in each statement, so the
            ' update ends with the code used in WHERE.
            If txtCodInsu.Text <> "" Then
                strSql = "Update AeleInsu Set InsuDes = ?,INSUVOL = ?,CODUNIT = ?, INSUPREC = " & CDbl(strPrec).ToString.Replace(",", ".") & " Where CODINSU = ?"
                OleDbCmm.Parameters.AddWithValue("@InsuDes", strDes)
                OleDbCmm.Parameters.AddWithValue("@InsuVol", strVol)
                ' A missing unit selection is sent as an empty string.
                OleDbCmm.Parameters.AddWithValue("@CodUnit", If(strUnit, ""))
                OleDbCmm.Parameters.AddWithValue("@CodInsu", strID)
            Else
                OleDbCmm.Parameters.AddWithValue("@CodInsu", strID)
                OleDbCmm.Parameters.AddWithValue("@InsuDes", strDes)
                OleDbCmm.Parameters.AddWithValue("@InsuVol", strVol)
                OleDbCmm.Parameters.AddWithValue("@CodUnit", If(strUnit, ""))
            End If

            With OleDbCmm
                .Connection = Component_Library.ConnApower
                .CommandType = CommandType.Text
                .CommandText = strSql
                .ExecuteNonQuery()
            End With
            OleDbCmm = Nothing

            Dim DtRw As DataRow

            ' The cache is updated only after the database write succeeds, with a new row for
            ' inserts and an in-place edit for updates.
            If blnNew Then
                DtRw = DtAeleInsu.NewRow
                DtRw("CODINSU") = strID
            Else
                DtRw = DtAeleInsu.Select("CODINSU = '" & strID & "'")(0)
                DtRw.BeginEdit()
            End If
            DtRw("INSUDES") = strDes
            DtRw("INSUVOL") = strVol
            DtRw("CODUNIT") = strUnit
            ' The cached price keeps the text as typed, not the dot-normalised value written to
            ' the database.
            DtRw("INSUPREC") = strPrec

            If blnNew Then
                DtAeleInsu.Rows.Add(DtRw)
                ' Setting the new code triggers GetFieldsInsu, which reloads the fields from the
                ' row just added and shows lblEdit, so a second save becomes an update.
                txtCodInsu.Text = strID
            Else
                DtRw.EndEdit()
            End If

            SaveFields = True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar o registro de insumo - " & ex.Message, _
                                          False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, _
                                          mVar_NameClass, "frmInsumo003", False, "", _
                                          "suportetecnico@empresa.example", False)
            Return False
        End Try
    End Function
End Class
