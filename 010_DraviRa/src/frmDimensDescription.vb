' A Windows form lists the electrical circuits (AeleCir rows) stored under the current Id_Tactual
' and lets the user edit their descriptions. DtCircuit is filled on load. GetData_Qdc builds the
' panel (CirQdc) combo from it, and GetData_Circuit reloads the table and binds it to the grid,
' filtered by the combo unless ChkAll is checked. A single description is written to the database
' as soon as its cell edit ends. For a bulk edit, btnSaveMult must run first: it packs the
' selected rows into ArraySelected. btnSaveDesc then splits that string into up to ten
' parameterized UPDATE batches and copies the new text into the selected grid rows.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.OleDb
Imports System.Collections.Generic
Imports Galravan.Library.Component
Imports Galravan.Library.Relato

Imports Microsoft.Reporting.WinForms
Imports Microsoft.VisualBasic.FileIO.FileSystem
Public Class frmDimensDescription
    ''' <summary>
    ''' Passed to the error reporter as the class name, so logged failures point to this form.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmDimensDescription"
    Private DtQdc As New DataTable
    ''' <summary>
    ''' Holds every circuit of the current Id. Load fills it once, GetData_Circuit clears and
    ''' refills it, and GetData_Qdc derives the panel list from it.
    ''' </summary>
    Private DtCircuit As New DataTable
    Private LibraryError As LibraryError
    ''' <summary>
    ''' Packed selection shared between btnSaveMult, which builds it, and btnSaveDesc, which reads
    ''' it. Each row adds a token "panel'circuit|"; for example, panel QD1 with circuit 3 gives
    ''' "QD1'3|".
    ''' </summary>
    Dim ArraySelected As String = ""

    ''' <summary>
    ''' The LibraryError instance created here is used by the cell-edit handler and by
    ''' GetData_Circuit to report failures instead of throwing.
    ''' </summary>
    Public Sub New()
        ' Esta chamada é exigida pelo designer.
        InitializeComponent()
        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        LibraryError = New LibraryError
    End Sub


    Private Sub GridCirc_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridCirc.CellContentClick

    End Sub


    ''' <summary>
    ''' Writes one edited description straight to AeleCir when a description cell loses edit mode.
    ''' The row is matched by Id, panel and circuit code, so no reload is needed.
    ''' </summary>
    Private Sub GridCirc_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridCirc.CellEndEdit
        Dim intRow As Integer = e.RowIndex
        Dim Codigo As String
        Dim Desc As String
        Dim Qdc As String
        Dim cmOleDb As OleDbCommand
        ' Column 3 is the only description column; GetData_Circuit makes columns 1 and 2 read-only
        ' and hides column 0.
        If e.ColumnIndex <> 3 Then Exit Sub
        Try
            With GridCirc
                If .Rows(intRow).Cells(e.ColumnIndex).ReadOnly = True Then Exit Sub
                ' The cells are read by column name. A DBNull value becomes an empty string
                ' through ToString.
                Qdc = .Rows(intRow).Cells("CirQdc").Value.ToString()
                Codigo = .Rows(intRow).Cells("CirCod").Value.ToString()
                Desc = .Rows(intRow).Cells("CirDesc").Value.ToString()
                cmOleDb = New OleDbCommand
                With cmOleDb
                    .Connection = ConnApower
                    .CommandType = CommandType.Text
                    ' OLE DB placeholders are positional, so the three AddWithValue calls must
                    ' stay in the same order as the ? marks: description, panel, code.
                    .CommandText = "Update AELECIR Set CirDesc = ? WHERE Id = " & Id_Tactual & " And CirQDC = ? AND CirCod = ?"
                    .Parameters.AddWithValue("@CirDesc", Desc)
                    .Parameters.AddWithValue("@CirQdc", Qdc)
                    .Parameters.AddWithValue("@CirCod", Codigo)
                    .ExecuteNonQuery()
                End With
                cmOleDb = Nothing
            End With
        Catch ex As Exception
            ' A failed update is only reported. The grid keeps the typed text even though the
            ' database row is unchanged.
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de atualização - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "GridCirc_CellEndEdit", False, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares a bulk edit. It packs the selected rows into ArraySelected, shows their count and
    ''' opens pnlDesc, but writes nothing to the database.
    ''' </summary>
    Private Sub btnSaveMult_Click(sender As Object, e As EventArgs) Handles btnSaveMult.Click
        Try
            With GridCirc
                ' Reset first so that rows selected for an earlier bulk edit are not carried into
                ' this one.
                ArraySelected = ""
                lblQtdSel.Text = ""

                ' With nothing selected, ArraySelected stays empty, so btnSaveDesc will refuse to
                ' run.
                If .SelectedRows.Count <= 0 Then
                    MsgBox("Selecione pelo menos um registro para que a atualização possa ser efetuada !", vbInformation, "Nenhum registro selecionado")
                    .Focus()
                    Exit Sub
                End If

                lblQtdSel.Text = .SelectedRows.Count.ToString

                pnlDesc.Visible = True

                Dim Item As Object
                Dim Qdc, Circ, Path As String
                For Each Item In .SelectedRows
                    ' Positions 1 and 2 are CirQdc and CirCod, following the column order of the
                    ' SELECT (Id, CirQdc, CirCod, CirDesc).
                    Qdc = CType(CType(Item, System.Windows.Forms.DataGridViewRow).Cells(1).Value, String)
                    Circ = CType(CType(Item, System.Windows.Forms.DataGridViewRow).Cells(2).Value, String)
                    ' The apostrophe separates panel from circuit and the pipe ends a token;
                    ' btnSaveDesc splits on both characters in that order.
                    Path = Qdc & "'" & Circ & "|"
                    ' A token already present in the string is not added again.
                    If Not ArraySelected.Contains(Path) Then ArraySelected += Path
                Next
                pnlDesc.Visible = True
            End With
        Catch ex As Exception
            MsgBox("Restrição de atualização de dados - " & ex.Message, MsgBoxStyle.Information, "Restrição")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Only hides the panel; ArraySelected is kept until the next btnSaveMult rebuilds it.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        pnlDesc.Visible = False
    End Sub


    ''' <summary>
    ''' Applies txtDesc to every circuit packed in ArraySelected. The steps are: guard, confirm,
    ''' group the pairs into batches, run each batch, then mirror the new text in the grid.
    ''' </summary>
    Private Sub btnSaveDesc_Click(sender As Object, e As EventArgs) Handles btnSaveDesc.Click
        ' Catches the case where btnSaveMult was never run, or found no selection.
        If ArraySelected.Trim = "" Then
            MsgBox("Selecione pelo menos um registro na lista de circuitos !", vbInformation, "Nenhu registro selecionado")
            GridCirc.Focus()
            Exit Sub
        End If

        If MsgBox("Deseja salvar a descrição " & txtDesc.Text & " para todos os circuitos selecionados na lista ?", MsgBoxStyle.YesNo, "Salvar descrição") = MsgBoxResult.No Then
            Exit Sub
        End If

        lblInfo.Visible = True
        ' Refresh paints lblInfo before the blocking database calls start.
        Me.Refresh()
        Try
            Dim Ok As Integer
            Dim Cont As Integer = 0
            Dim Comm As OleDbCommand

            ' Each batch has a statement head (UpdateDesc), an OR-joined clause body (UpdateQdc)
            ' and a flat list of its panel/code values (ValuesQdc), kept in the same order as the
            ' clauses.
            Dim UpdateDesc1, UpdateDesc2, UpdateDesc3, UpdateDesc4, UpdateDesc5, UpdateDesc6, UpdateDesc7, UpdateDesc8, UpdateDesc9, UpdateDesc10 As String
            Dim UpdateQdc1 As String = "", UpdateQdc2 As String = "", UpdateQdc3 As String = "", UpdateQdc4 As String = "", UpdateQdc5 As String = "", UpdateQdc6 As String = "", UpdateQdc7 As String = "", UpdateQdc8 As String = "", UpdateQdc9 As String = "", UpdateQdc10 As String = ""
            Dim ValuesQdc1 As New List(Of String), ValuesQdc2 As New List(Of String), ValuesQdc3 As New List(Of String), ValuesQdc4 As New List(Of String), ValuesQdc5 As New List(Of String), ValuesQdc6 As New List(Of String), ValuesQdc7 As New List(Of String), ValuesQdc8 As New List(Of String), ValuesQdc9 As New List(Of String), ValuesQdc10 As New List(Of String)

            ' Each head ends with an open parenthesis; the body and the closing parenthesis are
            ' appended just before the batch runs.
            UpdateDesc1 = "Update AeleCir Set CirDesc = ? Where Id = " & Id_Tactual & " And ("
            UpdateDesc2 = "Update AeleCir Set CirDesc = ? Where Id = " & Id_Tactual & " And ("
            UpdateDesc3 = "Update AeleCir Set CirDesc = ? Where Id = " & Id_Tactual & " And ("
            UpdateDesc4 = "Update AeleCir Set CirDesc = ? Where Id = " & Id_Tactual & " And ("
            UpdateDesc5 = "Update AeleCir Set CirDesc = ? Where Id = " & Id_Tactual & " And ("
            UpdateDesc6 = "Update AeleCir Set CirDesc = ? Where Id = " & Id_Tactual & " And ("
            UpdateDesc7 = "Update AeleCir Set CirDesc = ? Where Id = " & Id_Tactual & " And ("
            UpdateDesc8 = "Update AeleCir Set CirDesc = ? Where Id = " & Id_Tactual & " And ("
            UpdateDesc9 = "Update AeleCir Set CirDesc = ? Where Id = " & Id_Tactual & " And ("
            UpdateDesc10 = "Update AeleCir Set CirDesc = ? Where Id = " & Id_Tactual & " And ("

            ' The final pipe leaves an empty last element, which the filter below drops.
            Dim ExpresionQdc = ArraySelected.Split("|")

            Dim Obj As String
            For Each Obj In ExpresionQdc
                ' Requiring an apostrophe guarantees that Split("'")(1) exists.
                If Obj.Trim <> "" And Obj.Contains("'") Then
                    ' Each selected circuit adds one "(CirQdc = ? And CirCod = ?) OR " clause of
                    ' 31 characters to the current batch. A batch closes once it reaches 2000
                    ' characters, which happens after 65 pairs (65 × 31 = 2015). The tenth batch
                    ' takes every pair after the first 585.
                    Select Case Cont
                        Case 0
                            UpdateQdc1 += "(CirQdc = ? And CirCod = ?) OR "
                            ' Panel first, then code, to match the "CirQdc = ? And CirCod = ?"
                            ' order of the clause.
                            ValuesQdc1.Add(Obj.ToString.Split("'")(0))
                            ValuesQdc1.Add(Obj.ToString.Split("'")(1))
                            If UpdateQdc1.Length >= 2000 Then Cont += 1
                        Case 1
                            UpdateQdc2 += "(CirQdc = ? And CirCod = ?) OR "
                            ValuesQdc2.Add(Obj.ToString.Split("'")(0))
                            ValuesQdc2.Add(Obj.ToString.Split("'")(1))
                            If UpdateQdc2.Length >= 2000 Then Cont += 1
                        Case 2
                            UpdateQdc3 += "(CirQdc = ? And CirCod = ?) OR "
                            ValuesQdc3.Add(Obj.ToString.Split("'")(0))
                            ValuesQdc3.Add(Obj.ToString.Split("'")(1))
                            If UpdateQdc3.Length >= 2000 Then Cont += 1
                        Case 3
                            UpdateQdc4 += "(CirQdc = ? And CirCod = ?) OR "
                            ValuesQdc4.Add(Obj.ToString.Split("'")(0))
                            ValuesQdc4.Add(Obj.ToString.Split("'")(1))
                            If UpdateQdc4.Length >= 2000 Then Cont += 1
                        Case 4
                            UpdateQdc5 += "(CirQdc = ? And CirCod = ?) OR "
                            ValuesQdc5.Add(Obj.ToString.Split("'")(0))
                            ValuesQdc5.Add(Obj.ToString.Split("'")(1))
                            If UpdateQdc5.Length >= 2000 Then Cont += 1
                        Case 5
                            UpdateQdc6 += "(CirQdc = ? And CirCod = ?) OR "
                            ValuesQdc6.Add(Obj.ToString.Split("'")(0))
                            ValuesQdc6.Add(Obj.ToString.Split("'")(1))
                            If UpdateQdc6.Length >= 2000 Then Cont += 1
                        Case 6
                            UpdateQdc7 += "(CirQdc = ? And CirCod = ?) OR "
                            ValuesQdc7.Add(Obj.ToString.Split("'")(0))
                            ValuesQdc7.Add(Obj.ToString.Split("'")(1))
                            If UpdateQdc7.Length >= 2000 Then Cont += 1
                        Case 7
                            UpdateQdc8 += "(CirQdc = ? And CirCod = ?) OR "
                            ValuesQdc8.Add(Obj.ToString.Split("'")(0))
                            ValuesQdc8.Add(Obj.ToString.Split("'")(1))
                            If UpdateQdc8.Length >= 2000 Then Cont += 1
                        Case 8
                            UpdateQdc9 += "(CirQdc = ? And CirCod = ?) OR "
                            ValuesQdc9.Add(Obj.ToString.Split("'")(0))
                            ValuesQdc9.Add(Obj.ToString.Split("'")(1))
                            If UpdateQdc9.Length >= 2000 Then Cont += 1
                        Case Else
                            UpdateQdc10 += "(CirQdc = ? And CirCod = ?) OR "
                            ValuesQdc10.Add(Obj.ToString.Split("'")(0))
                            ValuesQdc10.Add(Obj.ToString.Split("'")(1))
                            If UpdateQdc10.Length >= 2000 Then Cont += 1
                    End Select
                End If
            Next

            ' One command is reused for every batch; SetUpdateParameters clears its parameters
            ' each time.
            Comm = New OleDbCommand
            With Comm
                .Connection = ConnApower
                ' Batch 1 always runs. When ArraySelected came from btnSaveMult, it holds at least
                ' one clause.
                SetUpdateParameters(Comm, txtDesc.Text, ValuesQdc1)
                UpdateDesc1 += UpdateQdc1
                UpdateDesc1 += ")"
                ' Removes the dangling OR. For one pair, "...And ((CirQdc = ? And CirCod = ?) OR
                ' )" becomes "...And ((CirQdc = ? And CirCod = ?))".
                UpdateDesc1 = UpdateDesc1.Replace(" OR )", ")")
                .CommandText = UpdateDesc1
                .CommandType = CommandType.Text
                ' Ok receives the number of rows the batch changed.
                Ok = .ExecuteNonQuery() ' 1 SE OK

                ' Batches 2 to 10 run only if they received at least one clause.
                If UpdateQdc2 <> "" Then
                    UpdateDesc2 += UpdateQdc2
                    UpdateDesc2 += ")"
                    UpdateDesc2 = UpdateDesc2.Replace(" OR )", ")")

                    SetUpdateParameters(Comm, txtDesc.Text, ValuesQdc2)
                    .CommandText = UpdateDesc2
                    Ok = .ExecuteNonQuery()
                End If

                If UpdateQdc3 <> "" Then
                    UpdateDesc3 += UpdateQdc3
                    UpdateDesc3 += ")"
                    UpdateDesc3 = UpdateDesc3.Replace(" OR )", ")")

                    SetUpdateParameters(Comm, txtDesc.Text, ValuesQdc3)
                    .CommandText = UpdateDesc3
                    Ok = .ExecuteNonQuery()
                End If

                If UpdateQdc4 <> "" Then
                    UpdateDesc4 += UpdateQdc4
                    UpdateDesc4 += ")"
                    UpdateDesc4 = UpdateDesc4.Replace(" OR )", ")")
                    SetUpdateParameters(Comm, txtDesc.Text, ValuesQdc4)
                    .CommandText = UpdateDesc4
                    Ok = .ExecuteNonQuery()
                End If

                If UpdateQdc5 <> "" Then
                    UpdateDesc5 += UpdateQdc5
                    UpdateDesc5 += ")"
                    UpdateDesc5 = UpdateDesc5.Replace(" OR )", ")")
                    SetUpdateParameters(Comm, txtDesc.Text, ValuesQdc5)
                    .CommandText = UpdateDesc5
                    Ok = .ExecuteNonQuery()
                End If

                If UpdateQdc6 <> "" Then
                    UpdateDesc6 += UpdateQdc6
                    UpdateDesc6 += ")"
                    UpdateDesc6 = UpdateDesc6.Replace(" OR )", ")")
                    SetUpdateParameters(Comm, txtDesc.Text, ValuesQdc6)
                    .CommandText = UpdateDesc6
                    Ok = .ExecuteNonQuery()
                End If

                If UpdateQdc7 <> "" Then
                    UpdateDesc7 += UpdateQdc7
                    UpdateDesc7 += ")"
                    UpdateDesc7 = UpdateDesc7.Replace(" OR )", ")")
                    SetUpdateParameters(Comm, txtDesc.Text, ValuesQdc7)
                    .CommandText = UpdateDesc7
                    Ok = .ExecuteNonQuery()
                End If

                If UpdateQdc8 <> "" Then
                    UpdateDesc8 += UpdateQdc8
                    UpdateDesc8 += ")"
                    UpdateDesc8 = UpdateDesc8.Replace(" OR )", ")")
                    SetUpdateParameters(Comm, txtDesc.Text, ValuesQdc8)
                    .CommandText = UpdateDesc8
                    Ok = .ExecuteNonQuery()
                End If

                If UpdateQdc9 <> "" Then
                    UpdateDesc9 += UpdateQdc9
                    UpdateDesc9 += ")"
                    UpdateDesc9 = UpdateDesc9.Replace(" OR )", ")")
                    SetUpdateParameters(Comm, txtDesc.Text, ValuesQdc9)
                    .CommandText = UpdateDesc9
                    Ok = .ExecuteNonQuery()
                End If

                If UpdateQdc10 <> "" Then
                    UpdateDesc10 += UpdateQdc10
                    UpdateDesc10 += ")"
                    UpdateDesc10 = UpdateDesc10.Replace(" OR )", ")")
                    SetUpdateParameters(Comm, txtDesc.Text, ValuesQdc10)
                    .CommandText = UpdateDesc10
                    Ok = .ExecuteNonQuery()
                End If

            End With

            Comm = Nothing

            ' Ok holds the count from the last batch run. When it is positive, the new text is
            ' copied into column 3 of the selected rows without reloading from the database.
            If Ok > 0 Then
                Dim itens As Object
                For Each itens In GridCirc.SelectedRows
                    If CType(itens, System.Windows.Forms.DataGridViewRow).Cells(0).RowIndex >= 0 Then
                        CType(itens, System.Windows.Forms.DataGridViewRow).Cells(3).Value() = txtDesc.Text
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("Restrição de atualização de registros - " & ex.Message, MsgBoxStyle.Information, "Restrição")
        Finally
            ' Runs whether or not the updates succeeded; ArraySelected is left as it was.
            pnlDesc.Visible = False
            lblInfo.Visible = False
            Me.Refresh()
        End Try

    End Sub

    Private Sub SetUpdateParameters(ByVal Comm As OleDbCommand, ByVal Desc As String, ByVal Values As List(Of String))
        ' Clearing is required because the same command carries the previous batch's values.
        Comm.Parameters.Clear()
        Comm.Parameters.AddWithValue("@CirDesc", Desc)
        For i As Integer = 0 To Values.Count - 2 Step 2
            Comm.Parameters.AddWithValue("@CirQdc" & i.ToString(), Values(i))
            Comm.Parameters.AddWithValue("@CirCod" & i.ToString(), Values(i + 1))
        Next
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Disposing raises Disposed, which clears frm_DimensDescription.
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' When checked, the combo is disabled and the grid shows every panel. GetData_Circuit still
    ''' receives the combo text and leaves the grid empty if that text is blank.
    ''' </summary>
    Private Sub ChkAll_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAll.CheckedChanged
        If ChkAll.Checked = True Then cboQdc.Enabled = False Else cboQdc.Enabled = True
        GetData_Circuit(cboQdc.Text)
    End Sub

    Private Sub frmDimensDescription_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Clears the frm_DimensDescription variable once this instance is gone.
        frm_DimensDescription = Nothing
    End Sub

    ''' <summary>
    ''' Makes sure a connection and a project Id exist, fills DtCircuit, and closes the form if
    ''' there is no data. It then fills the combo before the grid, because the grid filter uses the
    ''' combo text.
    ''' </summary>
    Private Sub frmDimensDescription_Load(sender As Object, e As EventArgs) Handles Me.Load
        If ConnApower Is Nothing Then ValidateConnection("all")
        ' When Id_Tactual is zero, the value is read from the AENGEPROJID entry in Dratevio.cfg
        ' under the install folder.
        If Id_Tactual = 0 Then Id_Tactual = Galravan_GetCfg("AppData", "AENGEPROJID",
                                                 GetAppInstall() & "Dratevio.cfg")
        Dim SqlString As String = "Select Id, CirQdc, CirCod, CirDesc From AeleCir Where Id = " & Id_Tactual & " Order By CirQdc ASC, CirDesc ASC"

        Dim dataAdapter As OleDbDataAdapter
        dataAdapter = New OleDbDataAdapter(SqlString, ConnApower)
        ' This first fill is used to test for data and to feed the combo; GetData_Circuit reloads
        ' the table afterwards.
        dataAdapter.Fill(DtCircuit)

        If DtCircuit.Rows.Count <= 0 Then
            MsgBox("Não foram calculados os dados dos quadros. Verifique se o dimensionamento de quadros foi feito corretamente. Em caso de dúvidas entre em contato com nosso suporte técnico ou consulte a documentação do sistema - Atualização de seções !", MsgBoxStyle.Information, "Dados não calculados")
            ' Exit Sub stops the combo and grid from being filled after Close.
            Me.Close()
            Exit Sub
        End If

        Call GetData_Qdc()
        Call GetData_Circuit(cboQdc.Text)
    End Sub

    Private Sub cboQdc_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboQdc.SelectedValueChanged
        ' Ignored while ChkAll is checked, since the grid already shows all panels.
        If ChkAll.Checked = False Then GetData_Circuit(cboQdc.Text)
    End Sub

    Private Sub cboQdc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboQdc.KeyPress
        AutoComplete(cboQdc, e, True, Nothing, False)
    End Sub

    Private Sub cboQdc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboQdc.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Fills cboQdc with the distinct, sorted panel codes in DtCircuit. ToTable(True, "CirQdc")
    ''' removes duplicates. The function returns True on success and False on any error; it has no
    ''' declared type, so the result is an Object.
    ''' </summary>
    Public Function GetData_Qdc()
        Dim Component As New LibraryComponent
        Try
            Dim Dv As New DataView(DtCircuit)
            Dv.Sort = "CirQdc ASC"
            With Component
                .FillCombo(cboQdc, Dv.ToTable(True, "CirQdc"), "CirQdc", "CirQdc", False, True)
            End With
            Return True
        Catch ex As Exception
            Return False
        Finally
            Component = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reloads DtCircuit, filters it to QdcCurrent unless ChkAll is checked, binds the result and
    ''' formats the columns. It returns True, or False on a blank panel or an error.
    ''' </summary>
    Public Function GetData_Circuit(ByVal QdcCurrent As String)
        Try
            GridCirc.DataSource = Nothing
            ' The grid was already unbound above, so a blank panel leaves it empty, even with
            ' ChkAll checked.
            If QdcCurrent.ToString.Trim = "" Then Return False

            ' The circuits are read again, so descriptions saved since the form opened show.
            DtCircuit.Clear()
            Dim Reload As New OleDbDataAdapter("Select Id, CirQdc, CirCod, CirDesc From AeleCir Where Id = ? Order By CirQdc ASC, CirDesc ASC", ConnApower)
            Reload.SelectCommand.Parameters.AddWithValue("@Id", Id_Tactual)
            Reload.Fill(DtCircuit)
            Dim Dv As New DataView(DtCircuit)
            ' Index is an offset added to every column position below; at 0 it leaves the SELECT
            ' column order unchanged.
            Dim Index As Byte = 0
            Dv.Sort = "CirQdc Asc, CirDesc Asc"
            ' The empty branch means no row filter, so all panels are shown.
            If ChkAll.Checked = True Then
            Else
                Dv.RowFilter = "CirQdc = '" & QdcCurrent & "'"
            End If
            ' ToTable copies the view into a new DataTable, so grid edits do not change DtCircuit.
            GridCirc.DataSource = Dv.ToTable
            With GridCirc
                ' Id is hidden. Panel and circuit are read-only, which leaves only column 3
                ' editable, matching the check in GridCirc_CellEndEdit.
                .Columns(0 + Index).Visible = False

                .Columns(1 + Index).HeaderText = "Quadro"
                .Columns(1 + Index).ReadOnly = True
                .Columns(1 + Index).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                .Columns(2 + Index).HeaderText = "Circuito"
                .Columns(2 + Index).ReadOnly = True
                .Columns(2 + Index).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                .Columns(3 + Index).Width = 300

                .Columns(3 + Index).HeaderText = "Descrição circuito"
            End With

            Return True
        Catch ex As Exception
            ' The error is reported, False is returned, and the grid may be left unbound.
            LibraryError.CreateErrorGalravan(Nothing, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "GetData_Circuit", True, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
    End Function


End Class
