''' <summary>
''' Lets the user review and edit the phase, neutral, earth section and protection values of the
''' current project's circuits, save them to the AeleCir table and pack them into an AutoCAD
''' ResultBuffer. On load, every circuit row for the project Id is read once into DtCircuit.
''' GetData_Qdc fills the panel combo from that table, and GetData_Circuit rebuilds the grid from a
''' sorted, filtered view whenever the panel or the show-all box changes. The cell events keep the
''' editable numeric columns numeric and colour values of zero or less. btnUpdate_Click calls
''' SeTData_Objects to write the flagged rows and leaves the buffer in ResultBf_Bitola before
''' disposing the form; the buffer is Nothing when nothing was produced or the user closed the form.
''' </summary>
Public Class frmUpdateBitola

    Dim DtQdc As New DataTable
    ''' <summary>
    ''' Holds every circuit of the project, loaded once in the Load handler; the combo and each grid
    ''' rebuild read views of it rather than re-querying the database.
    ''' </summary>
    Dim DtCircuit As New DataTable
    Dim LibraryError As LibraryError
    ''' <summary>
    ''' Passed as the class name when SeTData_Objects reports an exception.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmUpdateBitola"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LibraryError = New LibraryError
    End Sub

    Private Sub GridCirc_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridCirc.CellContentClick

    End Sub

    ''' <summary>
    ''' Runs after an edit is committed to one of the editable numeric cells (indices 4, 7, 9 and
    ''' 10: phase, neutral and earth sections and protection, shifted by the leading flag column).
    ''' It re-applies the colour rule from GetData_Circuit, so a corrected cell stops being
    ''' highlighted.
    ''' </summary>
    Private Sub GridCirc_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GridCirc.CellEndEdit
        Dim RowCurrent As Integer = e.RowIndex
        With GridCirc
            If e.ColumnIndex <> 4 And e.ColumnIndex <> 7 And e.ColumnIndex <> 9 And e.ColumnIndex <> 10 Then
            Else
                ' Sections forced to read-only by GetData_Circuit (count of zero) keep their grey
                ' colour and are not recoloured.
                If .Rows(RowCurrent).Cells(e.ColumnIndex).ReadOnly = True Then
                    Exit Sub
                End If
                If IsNumeric(.Rows(RowCurrent).Cells(e.ColumnIndex).Value) = False Then
                    MsgBox("Informe somente caracteres númericos para o campo !", vbInformation, "Valor inválido")
                    ' Non-numeric input is replaced by 0, which is then left without a recolour
                    ' until the next edit.
                    .Rows(RowCurrent).Cells(e.ColumnIndex).Value = 0
                Else
                    ' The value has already passed IsNumeric, so it converts directly.
                    If CDbl(.Rows(RowCurrent).Cells(e.ColumnIndex).Value) > 0 Then
                        .Rows(RowCurrent).Cells(e.ColumnIndex).Style.BackColor = Color.White
                    Else
                        ' Zero or negative values get the same salmon warning as at load time; for
                        ' example, 0 turns salmon and 2.5 turns white.
                        .Rows(RowCurrent).Cells(e.ColumnIndex).Style.BackColor = Color.Salmon
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Validating fires before CellEndEdit, so most non-numeric text is caught here first.
    ''' Cancelling keeps the user in the cell instead of letting the edit commit.
    ''' </summary>
    Private Sub GridCirc_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles GridCirc.CellValidating
        If e.ColumnIndex = 4 Or e.ColumnIndex = 7 Or e.ColumnIndex = 9 Or e.ColumnIndex = 10 Then
            If IsNumeric(e.FormattedValue) = False Then
                MsgBox("Informe somente valores numéricos para o campo em questão !", vbInformation, "Valor inválido")
                e.Cancel = True
                GridCirc.CurrentCell.Value = 0
            End If
        End If
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        ' The buffer is rebuilt on every click, so any result from an earlier attempt cannot leak
        ' through.
        ResultBf_Bitola = Nothing
        ResultBf_Bitola = New Autodesk.AutoCAD.DatabaseServices.ResultBuffer
        ResultBf_Bitola = SeTData_Objects()
        If ResultBf_Bitola IsNot Nothing Then
            ' The comparison reads as (Length > 0) = False, so an empty buffer is also reported to
            ' the caller as Nothing.
            If ResultBf_Bitola.AsArray.Length > 0 = False Then
                ResultBf_Bitola = Nothing
            End If
        End If
        ' Disposing ends the form after the result has been stored, whether or not anything was
        ' saved.
        Dispose(True)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Closing without saving signals "no result" by leaving ResultBf_Bitola as Nothing.
        ResultBf_Bitola = Nothing
        Dispose(True)
    End Sub

    Private Sub ChkAll_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAll.CheckedChanged
        ' With all panels shown, the combo cannot narrow the grid, so it is disabled. The grid is
        ' still reloaded with the combo text, which must be non-empty.
        If ChkAll.Checked = True Then
            cboQdc.Enabled = False
        Else
            cboQdc.Enabled = True
        End If
        GetData_Circuit(cboQdc.Text)
    End Sub

    Private Sub frmUpdateBitola_Load(sender As Object, e As EventArgs) Handles Me.Load
        If ConnApower Is Nothing Then
            ValidateConnection("all")
        End If

        ' Takes the project Id from the configuration file only when none has been set yet.
        If Id_Tactual = Nothing Then
            Id_Tactual = CInt(Galravan_GetCfg("AppData", "AENGEPROJID", GetAppInstall() & "Dratevio.cfg"))
        End If

        DtCircuit = Nothing
        DtCircuit = New DataTable
        Dim CommandText As String = "Select Id, CirQdc, CirCod, CirFas, CirNFA, CirNNe, CirNeu, CirnTe, CirTer, CirProt, CirDesc From AeleCir Where Id = " & Id_Tactual
        Dim OleDbDataAdapter As New OleDb.OleDbDataAdapter(CommandText, ConnApower)
        OleDbDataAdapter.Fill(DtCircuit)
        ' No circuit rows means the panels have not been calculated, so the form closes instead of
        ' showing an empty grid.
        If DtCircuit.Rows.Count <= 0 Then
            MsgBox("Não foram calculados os dados dos quadros. Verifique se o dimensionamento de quadros foram feitos corretamente. Em caso de dúvidas entre em contato com nosso suporte técnico ou consulte a documentação do sistema - Atualização de seções !", vbInformation, "Dados não calculados")
            Me.Close()
        Else
            ' The combo must be filled first because GetData_Circuit reads its current text.
            GetData_Qdc()
            GetData_Circuit(cboQdc.Text)
        End If
    End Sub

    Private Sub cboQdc_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboQdc.SelectedValueChanged
        ' When all panels are shown, changing the panel would not change the grid, so no reload is
        ' done.
        If ChkAll.Checked = False Then
            GetData_Circuit(cboQdc.Text)
        End If
    End Sub

    Private Sub cboQdc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboQdc.KeyPress
        AutoComplete(cboQdc, e, True, Nothing, False)
    End Sub

    Private Sub cboQdc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboQdc.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Fills the panel combo with the distinct CirQdc values of DtCircuit in ascending order. It
    ''' returns True on success and False on any exception.
    ''' </summary>
    Public Function GetData_Qdc()
        Dim LibraryComponent As New Galravan.Library.Component.LibraryComponent
        Try
            Dim dv As DataView
            dv = New DataView(DtCircuit)
            dv.Sort = "CirQdc ASC"
            ' ToTable(True, "CirQdc") keeps one row per panel, so a panel with ten circuits
            ' appears once.
            LibraryComponent.FillCombo(Me.cboQdc, dv.ToTable(True, "CirQdc"), "CirQdc", "CirQdc", False, True)
            Return True
        Catch ex As Exception
            Return False
        Finally
            LibraryComponent = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Rebinds the grid to the circuits of QdcCurrent, or of all panels when ChkAll is checked. It
    ''' then sets headers and marks each section cell as editable, warning or disabled. An empty or
    ''' blank panel name clears the grid and returns False; any exception returns False.
    ''' </summary>
    Public Function GetData_Circuit(ByVal QdcCurrent As String)

        Try
            GridCirc.DataSource = Nothing
            If QdcCurrent.ToString.Trim = "" Then
                Return False
            End If
            Dim Dv As DataView
            Dv = New DataView(DtCircuit)
            ' Offset for the grid's column 0, which holds the per-row flag, so data column n is
            ' grid column n + 1.
            Dim Acrs As Byte = 1
            Dv.Sort = "CirQdc Asc, CirCod Asc"

            If ChkAll.Checked = True Then
            Else
                ' The panel name is placed in single quotes inside the filter expression.
                Dv.RowFilter = "CirQdc = '" & QdcCurrent & "'"
            End If

            GridCirc.DataSource = Dv.ToTable
            With GridCirc
                ' Grid column 1 is the Id and stays hidden. The CirNFA, CirNNe and CirnTe counts
                ' (columns 5, 6 and 8) are hidden below; they only decide which section cells are
                ' editable.
                .Columns(0 + Acrs).Visible = False
                .Columns(1 + Acrs).HeaderText = "Quadro"
                .Columns(1 + Acrs).ReadOnly = True
                .Columns(1 + Acrs).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                .Columns(2 + Acrs).HeaderText = "Circuito"
                .Columns(2 + Acrs).ReadOnly = True
                .Columns(2 + Acrs).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


                .Columns(3 + Acrs).HeaderText = "Seção fase"
                .Columns(3 + Acrs).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                .Columns(4 + Acrs).Visible = False
                .Columns(5 + Acrs).Visible = False

                .Columns(6 + Acrs).HeaderText = "Neutro"
                .Columns(6 + Acrs).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(7 + Acrs).Visible = False

                .Columns(8 + Acrs).HeaderText = "Terra"
                .Columns(8 + Acrs).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                .Columns(9 + Acrs).HeaderText = "Proteção"
                .Columns(9 + Acrs).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                .Columns(10 + Acrs).HeaderText = "Descrição"
                .Columns(10 + Acrs).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                For idx As Int16 = 0 To .Rows.Count - 1
                    ' Every row starts flagged, so SeTData_Objects processes all shown rows unless
                    ' the user clears a flag.
                    .Rows(idx).Cells(0).Value = True
                    ' The "0" prefix lets an empty count parse as 0 and leaves real numbers
                    ' unchanged; for example, "3" becomes "03", which parses to 3.
                    If IsNumeric(.Rows(idx).Cells("CirNFa").Value) = True And Int32.Parse("0" & .Rows(idx).Cells("CirNFa").Value.ToString) > 0 Then
                        .Rows(idx).Cells("CirFas").ReadOnly = False
                        ' An editable section whose value is 0 or less is highlighted in salmon to
                        ' show it still needs a value.
                        If Double.Parse(CStr(.Rows(idx).Cells("CirFas").Value)) <= 0 Then
                            .Rows(idx).Cells("CirFas").Style.BackColor = Color.Salmon
                        End If
                    Else
                        ' A circuit with no phase conductors gets a phase section of 0, locked and
                        ' greyed. Neutral and earth below follow the same rule with their own
                        ' counts.
                        .Rows(idx).Cells("CirFas").Value = 0
                        .Rows(idx).Cells("CirFas").ReadOnly = True
                        .Rows(idx).Cells("CirFas").Style.BackColor = Color.DimGray
                    End If
                    If IsNumeric(.Rows(idx).Cells("CirNne").Value) = True And Int32.Parse("0" & .Rows(idx).Cells("CirNne").Value.ToString) > 0 Then
                        .Rows(idx).Cells("CirNeu").ReadOnly = False
                        If Double.Parse(CStr(.Rows(idx).Cells("CirNeu").Value)) <= 0 Then
                            .Rows(idx).Cells("CirNeu").Style.BackColor = Color.Salmon
                        End If
                    Else
                        .Rows(idx).Cells("CirNeu").Value = 0
                        .Rows(idx).Cells("CirNeu").ReadOnly = True
                        .Rows(idx).Cells("CirNeu").Style.BackColor = Color.DimGray
                    End If
                    If IsNumeric(.Rows(idx).Cells("CirNTe").Value) = True And Int32.Parse("0" & .Rows(idx).Cells("CirNTe").Value.ToString) > 0 Then
                        .Rows(idx).Cells("CirTer").ReadOnly = False
                        If Double.Parse(CStr(.Rows(idx).Cells("CirTer").Value)) <= 0 Then
                            .Rows(idx).Cells("CirTer").Style.BackColor = Color.Salmon
                        End If
                    Else
                        .Rows(idx).Cells("CirTer").Value = 0
                        .Rows(idx).Cells("CirTer").ReadOnly = True
                        .Rows(idx).Cells("CirTer").Style.BackColor = Color.DimGray
                    End If
                Next
            End With
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Walks the grid and, for each flagged row, either skips it and lists it in a message or saves
    ''' it. A saved row is appended to the returned buffer and, when its panel and circuit are
    ''' known, written back to AeleCir. On an exception the error is reported and Nothing is
    ''' returned.
    ''' </summary>
    Public Function SeTData_Objects()
        Dim ResultBf As New Autodesk.AutoCAD.DatabaseServices.ResultBuffer
        Dim MessageText As String = ""
        Dim Current_mdb As New OleDb.OleDbCommand
        With Current_mdb
            .Connection = ConnApower
            .CommandType = CommandType.Text
        End With


        Try
            With GridCirc
                For idx As Int16 = 0 To .Rows.Count - 1
                    ' A row counts as flagged only if column 0 holds a value whose text is "true"
                    ' in any letter case.
                    If .Rows(idx).Cells(0).Value IsNot Nothing Then
                        If .Rows(idx).Cells(0).Value.ToString.ToLower = "True".ToLower Then
                            ' Cell 4 is CirFas; a non-numeric phase section skips the whole row.
                            If IsNumeric(.Rows(idx).Cells(4).Value) = False Then
                                If MessageText = "" Then
                                    ' The explanatory header is added only before the first
                                    ' skipped row; each later skipped row adds just its panel and
                                    ' circuit line.
                                    MessageText = MessageText + "Os circuitos abaixos foram desconsiderados pois foram informados seções inválidas para os mesmos na atualização. (Somente caracteres numéricos devem ser informados e com número de fase, neutro ou terra válidos !) " & vbCr & vbCr
                                    MessageText += ("Quadro : " & .Rows(idx).Cells("CirQdc").Value & " - Circuito : " & .Rows(idx).Cells("CirCod").Value) & vbCr
                                Else
                                    MessageText += ("Quadro : " & .Rows(idx).Cells("CirQdc").Value & " - Circuito : " & .Rows(idx).Cells("CirCod").Value) & vbCr
                                End If
                            Else
                                ' A row whose three sections are all "0" has nothing valid to save
                                ' and is skipped. The comparison is on text, so a value such as
                                ' "0.0" is not treated as zero.
                                If GridCirc.Rows(idx).Cells("CirFas").Value.ToString = "0" And GridCirc.Rows(idx).Cells("CirNeu").Value.ToString = "0" And GridCirc.Rows(idx).Cells("CirTer").Value.ToString = "0" Then
                                    If MessageText = "" Then
                                        MessageText = MessageText + "Os circuitos abaixos foram desconsiderados pois foram informados seções inválidas para os mesmos na atualização. (Somente caracteres numéricos devem ser informados e com número de fase, neutro ou terra válidos !) " & vbCr & vbCr
                                        MessageText += ("Quadro : " & .Rows(idx).Cells("CirQdc").Value & " - Circuito : " & .Rows(idx).Cells("CirCod").Value) & vbCr
                                    Else
                                        MessageText += ("Quadro : " & .Rows(idx).Cells("CirQdc").Value & " - Circuito : " & .Rows(idx).Cells("CirCod").Value) & vbCr
                                    End If
                                Else
                                    With ResultBf
                                        ' Each saved row adds six typed values: an opening code,
                                        ' the "panel*circuit" key, the phase, neutral and earth
                                        ' sections, and a closing code. The consumer of
                                        ' ResultBf_Bitola depends on this order.
                                        .Add(New Autodesk.AutoCAD.DatabaseServices.TypedValue(5016))
                                        ' The circuit code is trimmed but the panel name is not.
                                        ' For panel "Q1" and circuit " 5 ", the key is "Q1*5".
                                        .Add(New Autodesk.AutoCAD.DatabaseServices.TypedValue(5005, GridCirc.Rows(idx).Cells("CirQdc").Value.ToString & "*" & GridCirc.Rows(idx).Cells("CirCod").Value.ToString.Trim))
                                        .Add(New Autodesk.AutoCAD.DatabaseServices.TypedValue(5005, GridCirc.Rows(idx).Cells("CirFas").Value))
                                        .Add(New Autodesk.AutoCAD.DatabaseServices.TypedValue(5005, GridCirc.Rows(idx).Cells("CirNeu").Value))
                                        .Add(New Autodesk.AutoCAD.DatabaseServices.TypedValue(5005, GridCirc.Rows(idx).Cells("CirTer").Value))
                                        .Add(New Autodesk.AutoCAD.DatabaseServices.TypedValue(5017))
                                    End With

                                    If GridCirc.Rows(idx).Cells("CirQdc").Value.ToString <> "" And GridCirc.Rows(idx).Cells("CirCod").Value.ToString <> "" Then
                                        Dim CommandText As String = "Update AeleCir "
                                        CommandText = CommandText &
                                        " Set CirFas = ?, CirNeu = ?, CirTer = ?" &
                                        " , CirDesc = ?, CirProt = ?"
                                        CommandText += " Where Id = " & Id_Tactual
                                        ' Only the project Id is concatenated into the text; the
                                        ' other values use ? placeholders.
                                        CommandText += " And CirQdc = ? And CirCod = ?"

                                        With Current_mdb
                                            .CommandText = CommandText
                                            ' OleDb matches parameters to ? by position, not by
                                            ' name, so the order below must follow the
                                            ' placeholders: five SET values, then panel, then
                                            ' circuit.
                                            .Parameters.Clear()
                                            .Parameters.AddWithValue("@CirFas", CellToDouble(GridCirc.Rows(idx).Cells("CirFas").Value))
                                            .Parameters.AddWithValue("@CirNeu", CellToDouble(GridCirc.Rows(idx).Cells("CirNeu").Value))
                                            .Parameters.AddWithValue("@CirTer", CellToDouble(GridCirc.Rows(idx).Cells("CirTer").Value))
                                            ' Commas in the description become dots and
                                            ' apostrophes become an acute accent before storing.
                                            .Parameters.AddWithValue("@CirDesc", GridCirc.Rows(idx).Cells("CirDesc").Value.ToString.Replace(",", ".").Replace("'", "´"))
                                            .Parameters.AddWithValue("@CirProt", CellToDouble(GridCirc.Rows(idx).Cells("CirProt").Value))
                                            .Parameters.AddWithValue("@CirQdc", GridCirc.Rows(idx).Cells("CirQdc").Value.ToString)
                                            .Parameters.AddWithValue("@CirCod", GridCirc.Rows(idx).Cells("CirCod").Value.ToString)
                                            ' Each row is executed at once with no transaction, so
                                            ' rows written before an exception stay written even
                                            ' though Nothing is returned.
                                            .ExecuteNonQuery()
                                        End With
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End With
            If MessageText <> "" Then
                ' One message lists every skipped circuit after the loop, instead of one dialog
                ' per row.
                MsgBox(MessageText, vbInformation, "Valor inválido")
            End If
            Return ResultBf
        Catch ex As Exception
            ' The failure is reported through LibraryError. Returning Nothing makes
            ' btnUpdate_Click store no buffer.
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "SetData_Objects", True, "", "suporte@fornecedor.example", ConnApower_)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Converts a grid cell to Double for the update parameters. Numeric values convert directly.
    ''' An empty value becomes "0" and so 0. Other text, such as "abc", becomes "0abc", which throws
    ''' and sends SeTData_Objects to its Catch.
    ''' </summary>
    Private Shared Function CellToDouble(ByVal Value As Object) As Double
        If IsNumeric(Value) Then
            Return CDbl(Value)
        End If
        Return CDbl("0" & Value)
    End Function
End Class
