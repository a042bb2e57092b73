' Edits a per-luminaire grid of factors stored in AeleUtil: rows are keyed by a FatLocal index
' (ten defaults from 0.60 to 5.00), with one column per reflectance code from R853 to R311. Load
' reads the luminaire list and all of AeleUtil into memory. Picking a luminaire rebuilds the grid
' from that copy, and the reflectance checklist decides which columns show. Leaving an edited row
' inserts any missing default index rows, runs one UPDATE and mirrors it into the copy, but only
' while UpdateRowOk and TeveCelulaAlterada are both True. A successful write sets a shared flag
' that makes closing rebuild a pipe-delimited export of four tables.
Imports System.IO
Public Class frmFatUtil
#Region ":: OBJETOS"
    ''' <summary>
    ''' Error logger built in the constructor. Every catch block in the form reports through it,
    ''' passing the message, mVar_NameClass and a per-method code from frmFatUtil001 to
    ''' frmFatUtil007; the two table loaders share 001.
    ''' </summary>
    Dim LibError As Galravan.Library.Log.LibraryError

#End Region
#Region ":: DEFINED-VARIABLES"

    ''' <summary>
    ''' Class name handed to the logger with each error so entries show which form raised them.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmFatUtil"
    ''' <summary>
    ''' In-memory copy of the whole AeleUtil table, filled once at load. FillDgView_FUtil reads only
    ''' from it, so SaveLine_AeleUtil and RowValidated must append or edit its rows whenever they
    ''' write to the database, or the grid would show old values after the next luminaire change.
    ''' </summary>
    Private DatAeleUtil As New DataTable
    ''' <summary>
    ''' Gate for RowValidated. It is False while the grid is being rebuilt, so rows cleared or added
    ''' by FillDgView_FUtil are not written back. It is set True at the end of load and after each
    ''' rebuild.
    ''' </summary>
    Private UpdateRowOk As Boolean = False
    ''' <summary>
    ''' Dirty flag raised by any cell value change and cleared at the end of a save pass that threw
    ''' nothing, so leaving a row that was only visited writes nothing. The grid's own rebuild also
    ''' raises it, which is why UpdateRowOk is needed as well.
    ''' </summary>
    Private TeveCelulaAlterada As Boolean = False
    Private datLuminarias As New DataTable
    Private datIntLuminosa As New DataTable

#End Region
    ''' <summary>
    ''' Creating the logger here, before Load runs, lets failures inside the load routines be
    ''' logged.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        LibError = New Galravan.Library.Log.LibraryError
    End Sub
    ''' <summary>
    ''' Normalises every reflectance cell (columns from 3 on) to two decimals as the user leaves it;
    ''' columns 0 to 2 hold Id, CodEle and the index and are left alone. FormatNumber follows the
    ''' current culture, so 0.8 becomes "0.80" or "0,80", and RowValidated later turns the comma
    ''' into a dot. Anything non-numeric, such as an empty cell, becomes zero formatted the same
    ''' way.
    ''' </summary>
    Private Sub tdgFatUtil_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tdgFatUtil.CellLeave
        Select Case e.ColumnIndex
            Case 0, 1, 2
            Case Else
                If IsNumeric(tdgFatUtil.CurrentCell.Value) Then
                    tdgFatUtil.CurrentCell.Value = FormatNumber(tdgFatUtil.CurrentCell.Value, 2)
                Else
                    tdgFatUtil.CurrentCell.Value = FormatNumber(0, 2)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Rejects non-numeric input in reflectance columns: e.Cancel keeps the focus in the cell, and
    ''' the cell is emptied. IsNumeric("") is False, so clearing a cell by deleting its text is
    ''' refused as well.
    ''' </summary>
    Private Sub tdgFatUtil_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles tdgFatUtil.CellValidating
        Select Case e.ColumnIndex
            Case 0, 1, 2
            Case Else
                If Not IsNumeric(e.FormattedValue) Then
                    MsgBox("Informe somente valores numéricos para o campo!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Valor inválido")
                    e.Cancel = True
                    tdgFatUtil.CurrentCell.Value = ""
                End If
        End Select
    End Sub

    Private Sub tdgFatUtil_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tdgFatUtil.CellContentClick

    End Sub

    ''' <summary>
    ''' Any change counts, including values written in code by FillDgView_FUtil and
    ''' UpdateDG_Columns. The UpdateRowOk check in RowValidated covers the rebuild case.
    ''' </summary>
    Private Sub tdgFatUtil_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tdgFatUtil.CellValueChanged
        TeveCelulaAlterada = True
    End Sub
    ''' <summary>
    ''' Ensures AeleUtil has a row for one luminaire and index. When the cached copy has none, it
    ''' inserts (0, CodEle, FatLocal) and adds the same row to the cache, so repeated calls do not
    ''' insert again. Cmd is the caller's command, and its connection, text and parameters are
    ''' overwritten. Returns True both when the row already existed and when it was inserted, and
    ''' False only after logging an exception.
    ''' </summary>
    Public Function SaveLine_AeleUtil(ByVal CodEle As String, ByVal FatLocal As String, Optional ByVal Cmd As OleDb.OleDbCommand = Nothing) As Boolean
        Dim Lin As Integer
        Try
            With Cmd
                .Connection = Conn
                .CommandType = CommandType.Text
                ' The existence check looks only at the cache, not the database, so it depends on
                ' DatAeleUtil recording every insert made here.
                If DatAeleUtil.Select("Codele = '" & CodEle & "' And FatLocal = '" & FatLocal & "'").Length <= 0 Then
                    .CommandText = "Insert Into AeleUtil (Id, CodEle, FatLocal) Values (0, ?, ?)"
                    ' OleDb binds ? placeholders by position, so the parameters must be added as
                    ' CodEle then FatLocal; their names are not used for binding. If(x, "") passes
                    ' an empty string when an argument is Nothing.
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@CodEle", If(CodEle, ""))
                    .Parameters.AddWithValue("@FatLocal", If(FatLocal, ""))
                    Lin = .ExecuteNonQuery
                    ' AtualizaDataTable
                    Dim linAR As DataRow = DatAeleUtil.NewRow
                    linAR("Id") = 0
                    linAR("CodEle") = CodEle
                    linAR("FatLocal") = FatLocal
                    DatAeleUtil.Rows.Add(linAR)
                End If
            End With
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar os valores da luminária - Fator (" & FatLocal & ") - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmFatUtil006", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Saves the row the user is leaving. It skips unless both gate flags are set. It reads the
    ''' index and the 13 reflectance cells, turns empty or zero values into SQL NULL and makes sure
    ''' the default index rows exist for this luminaire. It then builds and runs one UPDATE keyed by
    ''' CodEle and the current index. The matching cached row, if any, is edited in step and
    ''' committed only when the UPDATE reports affected rows.
    ''' </summary>
    Private Sub tdgFatUtil_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tdgFatUtil.RowValidated
        If UpdateRowOk = False Or TeveCelulaAlterada = False Then Exit Sub

        Dim Sql As String = "Update AeleUtil Set "
        Dim UpdateInsert As Boolean = False
        Dim SqlInsert As String = "Insert Into AeleUtil Values (0, '" & cbdLuminaria.SelectedValue & "', "
        Dim datR As DataRow

        Dim FatLocal As String = ""

        ' Each value starts as 0 and is replaced by "0" & the cell text. An empty cell becomes
        ' "0", and "0,85" becomes "00,85"; the leading zero keeps Double.Parse below from failing
        ' on empty text.
        Dim u853 As String = 0
        Dim u851 As String = 0
        Dim u831 As String = 0
        Dim u753 As String = 0
        Dim u751 As String = 0
        Dim u733 As String = 0
        Dim u731 As String = 0
        Dim u711 As String = 0
        Dim u551 As String = 0
        Dim u531 As String = 0
        Dim u511 As String = 0
        Dim u331 As String = 0
        Dim u311 As String = 0
        Dim cmd As New OleDb.OleDbCommand
        Dim CodEle As String = cbdLuminaria.SelectedValue
        Dim IdAeleUtil As Integer = 0
        Dim Cols As String = ""
        Try

            'Criando controllers
            With cmd
                .Connection = Application_Library.Conn
                .CommandType = CommandType.Text
            End With

            'Recupera dados 
            With tdgFatUtil
                FatLocal = .CurrentRow.Cells("FatLocal").Value
                If Not .CurrentRow.Cells("R853").Value Is Nothing Then
                    u853 = "0" & .CurrentRow.Cells("R853").Value
                End If
                If Not .CurrentRow.Cells("R851").Value Is Nothing Then u851 = "0" & .CurrentRow.Cells("R851").Value
                If Not .CurrentRow.Cells("R831").Value Is Nothing Then
                    u831 = "0" & .CurrentRow.Cells("R831").Value
                End If
                If Not .CurrentRow.Cells("R753").Value Is Nothing Then
                    u753 = "0" & .CurrentRow.Cells("R753").Value
                End If
                If Not .CurrentRow.Cells("R751").Value Is Nothing Then u751 = "0" & .CurrentRow.Cells("R751").Value
                If Not .CurrentRow.Cells("R733").Value Is Nothing Then u733 = "0" & .CurrentRow.Cells("R733").Value
                If Not .CurrentRow.Cells("R731").Value Is Nothing Then u731 = "0" & .CurrentRow.Cells("R731").Value
                If Not .CurrentRow.Cells("R711").Value Is Nothing Then u711 = "0" & .CurrentRow.Cells("R711").Value
                If Not .CurrentRow.Cells("R551").Value Is Nothing Then u551 = "0" & .CurrentRow.Cells("R551").Value
                If Not .CurrentRow.Cells("R531").Value Is Nothing Then u531 = "0" & .CurrentRow.Cells("R531").Value
                If Not .CurrentRow.Cells("R511").Value Is Nothing Then u511 = "0" & .CurrentRow.Cells("R511").Value
                If Not .CurrentRow.Cells("R331").Value Is Nothing Then u331 = "0" & .CurrentRow.Cells("R331").Value
                If Not .CurrentRow.Cells("R311").Value Is Nothing Then u311 = "0" & .CurrentRow.Cells("R311").Value

                ' A value that parses to zero becomes the literal NULL, so both an empty cell and
                ' 0.00 are stored as NULL rather than 0. Non-numeric text would throw here and
                ' fall into the catch, skipping the whole save.
                If Double.Parse(u853) = 0 Then u853 = "NULL"
                If Double.Parse(u851) = 0 Then u851 = "NULL"
                If Double.Parse(u831) = 0 Then u831 = "NULL"
                If Double.Parse(u753) = 0 Then u753 = "NULL"
                If Double.Parse(u751) = 0 Then u751 = "NULL"
                If Double.Parse(u733) = 0 Then u733 = "NULL"
                If Double.Parse(u731) = 0 Then u731 = "NULL"
                If Double.Parse(u711) = 0 Then u711 = "NULL"
                If Double.Parse(u551) = 0 Then u551 = "NULL"
                If Double.Parse(u531) = 0 Then u531 = "NULL"
                If Double.Parse(u511) = 0 Then u511 = "NULL"
                If Double.Parse(u331) = 0 Then u331 = "NULL"
                If Double.Parse(u311) = 0 Then u311 = "NULL"

                ' True when at least one reflectance is still numeric after the NULL step, meaning
                ' the row carries some non-zero value. Only then are the ten default index rows
                ' made sure to exist, so an index from that set has a row for the UPDATE to
                ' change. A row of all zeros inserts nothing.
                If IsNumeric(u853) Or IsNumeric(u851) Or IsNumeric(u831) Or IsNumeric(u753) Or IsNumeric(u751) Or _
                     IsNumeric(u733) Or IsNumeric(u731) Or IsNumeric(u711) Or IsNumeric(u551) Or IsNumeric(u531) Or _
                      IsNumeric(u511) Or IsNumeric(u331) Or IsNumeric(u311) Then

                    ' These ten indices are the same ones FillDgView_FUtil puts in a new grid.
                    ' Each call reuses cmd and skips indices the cache already holds.
                    SaveLine_AeleUtil(CodEle, "0.60", cmd)
                    SaveLine_AeleUtil(CodEle, "0.80", cmd)
                    SaveLine_AeleUtil(CodEle, "1.00", cmd)
                    SaveLine_AeleUtil(CodEle, "1.25", cmd)
                    SaveLine_AeleUtil(CodEle, "1.50", cmd)
                    SaveLine_AeleUtil(CodEle, "2.00", cmd)
                    SaveLine_AeleUtil(CodEle, "2.50", cmd)
                    SaveLine_AeleUtil(CodEle, "3.00", cmd)
                    SaveLine_AeleUtil(CodEle, "4.00", cmd)
                    SaveLine_AeleUtil(CodEle, "5.00", cmd)
                End If

                ' The first placeholder sets FatLocal to the dotted form of the index, and the
                ' WHERE placeholders appended at the end take CodEle and the index. The parameters
                ' added at the execute step must follow this placeholder order.
                Sql = Sql & " Fatlocal = ?"
                SqlInsert = SqlInsert & "'" & FatLocal.ToString.Replace(",", ".") & "'"

                ' Id 0 marks values shared by all projects, and IdAtual ties them to the current
                ' project only. The cache lookup below ignores Id, as the UPDATE does, and the
                ' cached row takes this Id.
                If Not optUpdAllProject.Checked Then IdAeleUtil = IdAtual

                'pego ponteiros
                Dim Rows() As DataRow = DatAeleUtil.Select("FatLocal = '" & FatLocal & "' And CodEle = '" & CodEle & "'")
                ' BeginEdit holds the following assignments as a proposed version of the cached
                ' row, and EndEdit after the execute step commits them. When no cached row
                ' matches, datR is Nothing and only the database changes.
                If Rows.Length > 0 Then
                    datR = Rows(0)
                    datR.BeginEdit()
                    datR("Id") = IdAeleUtil
                Else
                    datR = Nothing
                End If

                If Not optUpdAllProject.Checked Then
                    Sql = Sql & ", Id = " & IdAtual
                Else
                    Sql = Sql & ", Id = 0"
                End If
                ' For each reflectance, a hidden column writes NULL to both database and cache. A
                ' visible one writes its value with any comma turned into a dot, or NULL as set
                ' above. Example: visible R853 with text "0,85" gives "00,85", then ", R853 =
                ' 00.85" in the SQL and the string "00.85" in the cached row.
                If .CurrentRow.Cells("R853").Visible = False Then
                    Sql = Sql & ", R853 = NULL"
                    SqlInsert = SqlInsert & ",NULL"
                    If Not datR Is Nothing Then datR("R853") = DBNull.Value
                Else
                    Sql = Sql & ", R853 = " & u853.ToString.Replace(",", ".")
                    SqlInsert = SqlInsert & "," & u853.ToString.Replace(",", ".")
                    Cols = Cols & "R853|"
                    If Not datR Is Nothing Then datR("R853") = IIf(IsNumeric(u853), u853.ToString.Replace(",", "."), DBNull.Value)
                End If
                If .CurrentRow.Cells("R851").Visible = False Then
                    Sql = Sql & ", R851 = NULL"
                    SqlInsert = SqlInsert & ",NULL"
                    If Not datR Is Nothing Then datR("R851") = DBNull.Value
                Else
                    Sql = Sql & ", R851 = " & u851.ToString.Replace(",", ".")
                    SqlInsert = SqlInsert & "," & u851.ToString.Replace(",", ".")
                    Cols = Cols & "R851|"
                    If Not datR Is Nothing Then datR("R851") = IIf(IsNumeric(u851), u851.ToString.Replace(",", "."), DBNull.Value)
                End If
                If .CurrentRow.Cells("R831").Visible = False Then
                    Sql = Sql & ", R831 = NULL"
                    SqlInsert = SqlInsert & ",NULL"
                    If Not datR Is Nothing Then datR("R831") = DBNull.Value
                Else
                    Sql = Sql & ", R831 = " & u831.ToString.Replace(",", ".")
                    SqlInsert = SqlInsert & "," & u831.ToString.Replace(",", ".")
                    Cols = Cols & "R831|"
                    If Not datR Is Nothing Then datR("R831") = IIf(IsNumeric(u831), u831.ToString.Replace(",", "."), DBNull.Value)
                End If
                If .CurrentRow.Cells("R753").Visible = False Then
                    Sql = Sql & ", R753 = NULL"
                    SqlInsert = SqlInsert & ",NULL"
                    If Not datR Is Nothing Then datR("R753") = DBNull.Value
                Else
                    Sql = Sql & ", R753 = " & u753.ToString.Replace(",", ".")
                    SqlInsert = SqlInsert & "," & u753.ToString.Replace(",", ".")
                    Cols = Cols & "R753|"
                    If Not datR Is Nothing Then datR("R753") = IIf(IsNumeric(u753), u753.ToString.Replace(",", "."), DBNull.Value)
                End If
                If .CurrentRow.Cells("R751").Visible = False Then
                    Sql = Sql & ", R751 = NULL"
                    SqlInsert = SqlInsert & ",NULL"
                    If Not datR Is Nothing Then datR("R751") = DBNull.Value
                Else
                    Sql = Sql & ", R751 = " & u751.ToString.Replace(",", ".")
                    SqlInsert = SqlInsert & "," & u751.ToString.Replace(",", ".")
                    Cols = Cols & "R751|"
                    If Not datR Is Nothing Then datR("R751") = IIf(IsNumeric(u751), u751.ToString.Replace(",", "."), DBNull.Value)
                End If
                If .CurrentRow.Cells("R733").Visible = False Then
                    Sql = Sql & ", R733 = NULL"
                    SqlInsert = SqlInsert & ",NULL"
                    If Not datR Is Nothing Then datR("R733") = DBNull.Value
                Else
                    Sql = Sql & ", R733 = " & u733.ToString.Replace(",", ".")
                    SqlInsert = SqlInsert & "," & u733.ToString.Replace(",", ".")
                    Cols = Cols & "R733|"
                    If Not datR Is Nothing Then datR("R733") = IIf(IsNumeric(u733), u733.ToString.Replace(",", "."), DBNull.Value)
                End If
                If .CurrentRow.Cells("R731").Visible = False Then
                    Sql = Sql & ", R731 = NULL"
                    SqlInsert = SqlInsert & ",NULL"
                    If Not datR Is Nothing Then datR("R731") = DBNull.Value
                Else
                    Sql = Sql & ", R731 = " & u731.ToString.Replace(",", ".")
                    SqlInsert = SqlInsert & "," & u731.ToString.Replace(",", ".")
                    Cols = Cols & "R731|"
                    If Not datR Is Nothing Then datR("R731") = IIf(IsNumeric(u731), u731.ToString.Replace(",", "."), DBNull.Value)
                End If
                If .CurrentRow.Cells("R711").Visible = False Then
                    Sql = Sql & ", R711 = NULL"
                    SqlInsert = SqlInsert & ",NULL"
                    If Not datR Is Nothing Then datR("R711") = DBNull.Value
                Else
                    Sql = Sql & ", R711 = " & u711.ToString.Replace(",", ".")
                    SqlInsert = SqlInsert & "," & u711.ToString.Replace(",", ".")
                    Cols = Cols & "R711|"
                    If Not datR Is Nothing Then datR("R711") = IIf(IsNumeric(u711), u711.ToString.Replace(",", "."), DBNull.Value)
                End If
                If .CurrentRow.Cells("R551").Visible = False Then
                    Sql = Sql & ", R551 = NULL"
                    SqlInsert = SqlInsert & ",NULL"
                    If Not datR Is Nothing Then datR("R551") = DBNull.Value
                Else
                    Sql = Sql & ", R551 = " & u551.ToString.Replace(",", ".")
                    SqlInsert = SqlInsert & "," & u551.ToString.Replace(",", ".")
                    Cols = Cols & "R551|"
                    If Not datR Is Nothing Then datR("R551") = IIf(IsNumeric(u551), u551.ToString.Replace(",", "."), DBNull.Value)
                End If
                If .CurrentRow.Cells("R531").Visible = False Then
                    Sql = Sql & ", R531 = NULL"
                    SqlInsert = SqlInsert & ",NULL"
                    If Not datR Is Nothing Then datR("R531") = DBNull.Value
                Else
                    Sql = Sql & ", R531 = " & u531.ToString.Replace(",", ".")
                    SqlInsert = SqlInsert & "," & u531.ToString.Replace(",", ".")
                    Cols = Cols & "R531|"
                    If Not datR Is Nothing Then datR("R531") = IIf(IsNumeric(u531), u531.ToString.Replace(",", "."), DBNull.Value)
                End If
                If .CurrentRow.Cells("R511").Visible = False Then
                    Sql = Sql & ", R511 = NULL"
                    SqlInsert = SqlInsert & ",NULL"
                    If Not datR Is Nothing Then datR("R511") = DBNull.Value
                Else
                    Sql = Sql & ", R511 = " & u511.ToString.Replace(",", ".")
                    SqlInsert = SqlInsert & "," & u511.ToString.Replace(",", ".")
                    Cols = Cols & "R511|"
                    If Not datR Is Nothing Then datR("R511") = IIf(IsNumeric(u511), u511.ToString.Replace(",", "."), DBNull.Value)
                End If
                If .CurrentRow.Cells("R331").Visible = False Then
                    Sql = Sql & ", R331 = NULL"
                    SqlInsert = SqlInsert & ",NULL"
                    If Not datR Is Nothing Then datR("R331") = DBNull.Value
                Else
                    Sql = Sql & ", R331 = " & u331.ToString.Replace(",", ".")
                    SqlInsert = SqlInsert & "," & u331.ToString.Replace(",", ".")
                    Cols = Cols & "R331|"
                    If Not datR Is Nothing Then datR("R331") = IIf(IsNumeric(u331), u331.ToString.Replace(",", "."), DBNull.Value)
                End If
                If .CurrentRow.Cells("R311").Visible = False Then
                    Sql = Sql & ", R311 = NULL"
                    SqlInsert = SqlInsert & ",NULL"
                    If Not datR Is Nothing Then datR("R311") = DBNull.Value
                Else
                    Sql = Sql & ", R311 = " & u311.ToString.Replace(",", ".")
                    SqlInsert = SqlInsert & "," & u311.ToString.Replace(",", ".")
                    Cols = Cols & "R311|"
                    If Not datR Is Nothing Then datR("R311") = IIf(IsNumeric(u311), u311.ToString.Replace(",", "."), DBNull.Value)
                End If

                Sql += " Where CodEle = ? And FatLocal = ?"
                SqlInsert += ")"
            End With

            Dim Lin As Integer = 0
            With cmd
                .CommandText = Sql
                .Parameters.Clear()
                ' OleDb binds these by position, not by name: the new FatLocal, then CodEle, then
                ' FatLocal for the WHERE. Reordering these lines would update the wrong row or
                ' none.
                .Parameters.AddWithValue("@FatLocalNovo", FatLocal.ToString.Replace(",", "."))
                .Parameters.AddWithValue("@CodEle", Convert.ToString(cbdLuminaria.SelectedValue))
                .Parameters.AddWithValue("@FatLocal", FatLocal.ToString)
                Lin = .ExecuteNonQuery
                'Comitando alterações do data table
                If Lin > 0 Then
                    Application_Library.Update_GalravanDt3 = True
                    If Not datR Is Nothing Then datR.EndEdit()
                End If

            End With
            cmd = Nothing

            ' Reached only when nothing threw above. Leaving a row raises both RowLeave and
            ' RowValidated, and the second of the two calls exits at the guard.
            TeveCelulaAlterada = False

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao atualizar os valores da luminária - Fator (" & FatLocal & ") - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmFatUtil005", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same save on RowLeave. With RowValidated also handled, one row change can trigger
    ''' two calls, and TeveCelulaAlterada keeps the second one from writing again.
    ''' </summary>
    Private Sub tdgFatUtil_RowLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tdgFatUtil.RowLeave
        tdgFatUtil_RowValidated(sender, e)
    End Sub

    ''' <summary>
    ''' UpdateRowOk is dropped while the grid is rebuilt, so any row events raised by clearing and
    ''' refilling it save nothing.
    ''' </summary>
    Private Sub cbdLuminaria_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbdLuminaria.SelectedValueChanged
        UpdateRowOk = False
        FillDgView_FUtil()
        UpdateRowOk = True
    End Sub

    Private Sub cbdLuminaria_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbdLuminaria.KeyPress
        AutoComplete(cbdLuminaria, e, True, Nothing, False)
    End Sub

    Private Sub cbdLuminaria_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbdLuminaria.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Shows frmFluxoLuminoso modally through the shared frm_FluxoLuminoso reference, which is
    ''' cleared once the dialog closes.
    ''' </summary>
    Private Sub cmsFluxoLum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsFluxoLum.Click
        frm_FluxoLuminoso = New frmFluxoLuminoso
        frm_FluxoLuminoso.ShowDialog()
        frm_FluxoLuminoso = Nothing
    End Sub

    Private Sub cmsIntLum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsIntLum.Click

        ' The dialog receives the same datAeleBase table that fills the luminaire combo. It is set
        ' before ShowDialog so it is available while the dialog runs.
        frm_IntensidadeLuminosa = New frmIntensidadeLuminosa
        With frm_IntensidadeLuminosa
            .DtAeleBase = datAeleBase
            .ShowDialog()
        End With
        frm_IntensidadeLuminosa = Nothing
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The export is rebuilt only when a save changed the database since the last export. The
        ' flag is cleared only if the export succeeds, so a failed export is tried again at the
        ' next close. The form is disposed either way.
        If Update_GalravanDt3 Then
            If CreateFile_GalravanDt3() Then Update_GalravanDt3 = False
        End If
        Me.Dispose(True)
    End Sub
#Region "Carrega os objetos do Windows"


    ''' <summary>
    ''' Shows or hides the grid column for the reflectance selected in lisReflec according to its
    ''' check state. It exits when nothing is selected or the grid has at most one column. That is
    ''' the case while FillDgView_FUtil checks items before creating the columns.
    ''' </summary>
    Private Sub UpdateDG_Columns()
        If lisReflec.SelectedItem Is Nothing Then Exit Sub
        If Me.tdgFatUtil.Columns.Count <= 1 Then Exit Sub
        Try

            Dim Val As Object = lisReflec.SelectedItem.ToString
            Dim Pos As Integer = 0

            If Val = "" Then Exit Sub
            ' Maps the reflectance text to its checklist position; for example, "733" gives 5.
            ' This order must match both the list items and the indexes used in
            ' ConfigureChkList_Reflectancia. Any other text ends the method.
            Select Case Val
                Case "853" : Pos = 0
                Case "851" : Pos = 1
                Case "831" : Pos = 2
                Case "753" : Pos = 3
                Case "751" : Pos = 4
                Case "733" : Pos = 5
                Case "731" : Pos = 6
                Case "711" : Pos = 7
                Case "551" : Pos = 8
                Case "531" : Pos = 9
                Case "511" : Pos = 10
                Case "331" : Pos = 11
                Case "311" : Pos = 12
                Case Else : Pos = -1 : Exit Sub
            End Select

            'Status Visible
            Dim CheckStatus As Boolean = lisReflec.GetItemChecked(Pos)

            'Ocultando/ exibindo coluna
            tdgFatUtil.Columns.Item("R" & Val).Visible = Not CheckStatus

            'verificando todas as linhas, caso já não tenha tido valor    
            If tdgFatUtil.Columns.Item("R" & Val).Visible = True Then
                ' A column being shown gets "0.00" in every empty cell, so the numeric checks in
                ' CellValidating and RowValidated accept every row.
                For I As Integer = 0 To tdgFatUtil.RowCount - 1
                    If tdgFatUtil.Rows(I).Cells.Item("R" & Val).Value Is Nothing Then
                        tdgFatUtil.Rows(I).Cells.Item("R" & Val).Value = "0.00"
                    End If
                    If tdgFatUtil.Rows(I).Cells.Item("R" & Val).Value.ToString = "" Then
                        tdgFatUtil.Rows(I).Cells.Item("R" & Val).Value = "0.00"
                    End If
                Next
            Else
                ' A column being hidden has its "0.00" cells blanked while other values stay.
                ' RowValidated writes NULL for hidden columns in any case.
                For I As Integer = 0 To tdgFatUtil.RowCount - 1
                    If Not tdgFatUtil.Rows(I).Cells.Item("R" & Val).Value Is Nothing Then
                        If tdgFatUtil.Rows(I).Cells.Item("R" & Val).Value.ToString = "0.00" Then
                            tdgFatUtil.Rows(I).Cells.Item("R" & Val).Value = ""
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição de visualização de colunas de reflectâncias - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmFatUtil004", False, "", "suporte@fornecedor.example", False)
        End Try

    End Sub


    ''' <summary>
    ''' ItemCheck is raised before the new state is stored, so GetItemChecked in UpdateDG_Columns
    ''' still returns the old state, and its negation is the state being applied. When the changed
    ''' item is the selected one, checking it shows its column.
    ''' </summary>
    Private Sub lisReflec_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lisReflec.ItemCheck
        UpdateDG_Columns()
    End Sub

    Private Sub lisReflec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lisReflec.Click

    End Sub

    Private Sub lisReflec_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lisReflec.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Load order matters: the luminaire table feeds the combo, and the factor cache must be filled
    ''' before the grid is built from it.
    ''' </summary>
    Private Sub frmFatUtil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TeveCelulaAlterada = False
        'Povoar grid de luminárias
        FillDataTable_AeleBase()
        'Povoar grid de luminárias
        FillDataTable_AeleUtil()

        'Povoar combo de luminarias
        FillCbo_Luminaria()
        ' Binding the combo raises no SelectedValueChanged under Mono, so the first luminaire's factors are shown here.
        Call cbdLuminaria_SelectedValueChanged(cbdLuminaria, EventArgs.Empty)
        UpdateRowOk = True
    End Sub

#End Region
    ''' <summary>
    ''' Sets the 13 checklist items from a list such as "FatLocal|R853|R731|". All items are
    ''' unchecked first, then each item whose code appears in the text is checked, so that example
    ''' checks positions 0 and 6. An empty list returns False and leaves everything unchecked.
    ''' Positions follow the same order as in UpdateDG_Columns.
    ''' </summary>
    Public Function ConfigureChkList_Reflectancia(ByVal ListReflec As String)
        Dim Lin As Integer = 0
        Try
            lisReflec.SetItemChecked(0, False)
            lisReflec.SetItemChecked(1, False)
            lisReflec.SetItemChecked(2, False)
            lisReflec.SetItemChecked(3, False)
            lisReflec.SetItemChecked(4, False)
            lisReflec.SetItemChecked(5, False)
            lisReflec.SetItemChecked(6, False)
            lisReflec.SetItemChecked(7, False)
            lisReflec.SetItemChecked(8, False)
            lisReflec.SetItemChecked(9, False)
            lisReflec.SetItemChecked(10, False)
            lisReflec.SetItemChecked(11, False)
            lisReflec.SetItemChecked(12, False)

            If ListReflec = "" Then Return False

            If ListReflec.Contains("R853") Then lisReflec.SetItemChecked(0, True)
            If ListReflec.Contains("R851") Then lisReflec.SetItemChecked(1, True)
            If ListReflec.Contains("R831") Then lisReflec.SetItemChecked(2, True)
            If ListReflec.Contains("R753") Then lisReflec.SetItemChecked(3, True)
            If ListReflec.Contains("R751") Then lisReflec.SetItemChecked(4, True)
            If ListReflec.Contains("R733") Then lisReflec.SetItemChecked(5, True)
            If ListReflec.Contains("R731") Then lisReflec.SetItemChecked(6, True)
            If ListReflec.Contains("R711") Then lisReflec.SetItemChecked(7, True)
            If ListReflec.Contains("R551") Then lisReflec.SetItemChecked(8, True)
            If ListReflec.Contains("R531") Then lisReflec.SetItemChecked(9, True)
            If ListReflec.Contains("R511") Then lisReflec.SetItemChecked(10, True)
            If ListReflec.Contains("R331") Then lisReflec.SetItemChecked(11, True)
            If ListReflec.Contains("R311") Then lisReflec.SetItemChecked(12, True)
            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao setar os valores padrões - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmFatUtil003", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Rebuilds the grid for the luminaire in the combo from the cached AeleUtil rows. Returns
    ''' Nothing when the combo value is not numeric, leaving the grid empty; otherwise it returns
    ''' True on success or False after logging. Callers drop UpdateRowOk around it because the rows
    ''' and values written here raise the grid's change events.
    ''' </summary>
    Public Function FillDgView_FUtil()
        Try
            With Me.tdgFatUtil
                .Rows.Clear()
                .Columns.Clear()
            End With

            If Not IsNumeric(cbdLuminaria.SelectedValue) Then Return Nothing


            Dim Lst As String = ""
            Dim haValores As Boolean = False
            Dim dvUtil As New DataView(DatAeleUtil)
            Dim dtLinha As DataRow
            Dim ItColuna As Integer = 2
            With dvUtil
                .RowFilter = "CodEle = '" & cbdLuminaria.SelectedValue & "'"

                'verificando quais colunas possuem dados para serem exibidos
                If .ToTable.Rows.Count > 0 Then
                    dtLinha = .ToTable.Rows(0)
                    For Each Coluna As DataColumn In .ToTable.Columns
                        Select Case Coluna.ColumnName
                            Case "ID", "CODELE"
                            Case Else
                                If dtLinha(ItColuna).ToString <> "" Then
                                    Lst &= Coluna.ColumnName & "|"
                                End If
                                ItColuna = ItColuna + 1
                        End Select
                    Next
                End If

                'configurando o checklistBox
                ConfigureChkList_Reflectancia(Lst)


                'Criando cabeçalho
                Dim LinhaAtivas As Integer = 0
                Dim LinhaAtual As Integer = 0

                'verificando se a quantidade de linhas ativa para o meio termo.
                LinhaAtivas = .ToTable.Rows.Count

                ' Column layout: Id, CodEle and FatLocal at positions 0 to 2, then one reflectance
                ' column per checklist item in list order, so reflectances start at 3.
                With tdgFatUtil
                    If .Columns.Count <= 0 Then
                        'id, codEle, fatLocal, R??? (demais reflectâncias)
                        .Columns.Add("Id", "Concess.")
                        .Columns.Add("CodEle", "Concess.")
                        .Columns.Add("FatLocal", "Índice")
                        ' Each item becomes a column named "R" plus its text, so item 853 gives
                        ' R853, the name that RowValidated and UpdateDG_Columns look up.
                        For Each Ref As Object In lisReflec.Items
                            .Columns.Add("R" & Ref, Ref.ToString.Replace("R", ""))
                        Next

                        'id
                        .Columns(0).Visible = False
                        'codELE
                        .Columns(1).Visible = False
                        'fatlocal
                        .Columns(2).Visible = True
                        'reflectancias
                        For I As Integer = 3 To 9
                            .Columns(I).Visible = False
                        Next

                        'Ajustando coluna pela lar dos dados.
                        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                    End If

                    ' With no cached rows, ten empty rows are added and filled with defaults
                    ' further down. Otherwise there is one grid row per cached row in cache order,
                    ' with values copied as text, so DBNull becomes "".
                    If LinhaAtivas <= 0 Then
                        .Rows.Add(10) ' São 10 linhas default
                        haValores = True
                    Else
                        'Quantidade Padrão de pontos calculados (fator....)
                        .Rows.Add(LinhaAtivas)
                        For Each linha As DataRow In dvUtil.ToTable.Rows
                            .Rows(LinhaAtual).Cells(0).Value = "0"
                            .Rows(LinhaAtual).Cells(1).Value = cbdLuminaria.SelectedValue
                            .Rows(LinhaAtual).Cells("FatLocal").Value = linha("FatLocal")
                            .Rows(LinhaAtual).Cells("R853").Value = linha("R853").ToString
                            .Rows(LinhaAtual).Cells("R851").Value = linha("R851").ToString
                            .Rows(LinhaAtual).Cells("R831").Value = linha("R831").ToString
                            .Rows(LinhaAtual).Cells("R753").Value = linha("R753").ToString
                            .Rows(LinhaAtual).Cells("R751").Value = linha("R751").ToString
                            .Rows(LinhaAtual).Cells("R733").Value = linha("R733").ToString
                            .Rows(LinhaAtual).Cells("R731").Value = linha("R731").ToString
                            .Rows(LinhaAtual).Cells("R711").Value = linha("R711").ToString
                            .Rows(LinhaAtual).Cells("R551").Value = linha("R551").ToString
                            .Rows(LinhaAtual).Cells("R531").Value = linha("R531").ToString
                            .Rows(LinhaAtual).Cells("R511").Value = linha("R511").ToString
                            .Rows(LinhaAtual).Cells("R331").Value = linha("R331").ToString
                            .Rows(LinhaAtual).Cells("R311").Value = linha("R311").ToString
                            LinhaAtual = LinhaAtual + 1
                        Next
                    End If

                    'conforme listado no checked 
                    For I As Integer = 3 To .Columns.Count - 1
                        If Lst.Contains(.Columns(I).Name.ToString & "|") Then
                            .Columns(I).Visible = True
                        Else
                            .Columns(I).Visible = False
                        End If
                    Next

                    ' Fills the ten new rows with Id 0, the luminaire code and one index each,
                    ' from 0.60 to 5.00; RowValidated makes sure the same ten exist. With no
                    ' cached rows Lst is empty, so every reflectance column is hidden here and
                    ' none of the "0.00" lines apply. Checking a reflectance later fills its cells
                    ' through UpdateDG_Columns.
                    If haValores Then
                        For I As Integer = 0 To 9
                            'Codigo do ilunominado inicial
                            .Rows(I).Cells(0).Value = "0"
                            'Codigo do luminaria
                            .Rows(I).Cells(1).Value = cbdLuminaria.SelectedValue
                            If .Columns.Item("R853").Visible Then .Rows(I).Cells("R853").Value = "0.00"
                            If .Columns.Item("R851").Visible Then .Rows(I).Cells("R851").Value = "0.00"
                            If .Columns.Item("R831").Visible Then .Rows(I).Cells("R831").Value = "0.00"
                            If .Columns.Item("R753").Visible Then .Rows(I).Cells("R753").Value = "0.00"
                            If .Columns.Item("R751").Visible Then .Rows(I).Cells("R751").Value = "0.00"
                            If .Columns.Item("R733").Visible Then .Rows(I).Cells("R733").Value = "0.00"
                            If .Columns.Item("R731").Visible Then .Rows(I).Cells("R731").Value = "0.00"
                            If .Columns.Item("R711").Visible Then .Rows(I).Cells("R711").Value = "0.00"
                            If .Columns.Item("R551").Visible Then .Rows(I).Cells("R551").Value = "0.00"
                            If .Columns.Item("R531").Visible Then .Rows(I).Cells("R531").Value = "0.00"
                            If .Columns.Item("R511").Visible Then .Rows(I).Cells("R511").Value = "0.00"
                            If .Columns.Item("R331").Visible Then .Rows(I).Cells("R331").Value = "0.00"
                            If .Columns.Item("R311").Visible Then .Rows(I).Cells("R311").Value = "0.00"

                            'Codigo do fator de local "Índice "
                            Select Case I
                                Case 0
                                    .Rows(I).Cells(2).Value = "0.60"
                                Case 1
                                    .Rows(I).Cells(2).Value = "0.80"
                                Case 2
                                    .Rows(I).Cells(2).Value = "1.00"
                                Case 3
                                    .Rows(I).Cells(2).Value = "1.25"
                                Case 4
                                    .Rows(I).Cells(2).Value = "1.50"
                                Case 5
                                    .Rows(I).Cells(2).Value = "2.00"
                                Case 6
                                    .Rows(I).Cells(2).Value = "2.50"
                                Case 7
                                    .Rows(I).Cells(2).Value = "3.00"
                                Case 8
                                    .Rows(I).Cells(2).Value = "4.00"
                                Case 9
                                    .Rows(I).Cells(2).Value = "5.00"
                            End Select
                        Next
                    End If
                End With
            End With

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição que povoa os dados relacionados às luminárias - Fatores de utilização - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmFatUtil002", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Binds the combo to datAeleBase, showing EleLeg and using CodEle as the value that
    ''' FillDgView_FUtil filters on and RowValidated writes.
    ''' </summary>
    Public Function FillCbo_Luminaria()
        With New Galravan.Library.Component.LibraryComponent
            .FillCombo(cbdLuminaria, datAeleBase, "EleLeg", "CodEle", False, True)
        End With
        Return True
    End Function

    Public Function FillDataTable_AeleUtil()
        Try
            ' Loads the whole AeleUtil table once, at form load. Later edits keep this copy in
            ' step instead of reloading it. RowValidated hands it the factors as text with a dot,
            ' which the invariant culture reads as the decimal mark.
            DatAeleUtil.Locale = System.Globalization.CultureInfo.InvariantCulture
            With New OleDb.OleDbDataAdapter("Select * From AeleUtil", Conn)
                .Fill(DatAeleUtil)
            End With
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição que povoa os dados relacionados às luminárias - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmFatUtil001", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function
    Public Function FillDataTable_AeleBase()
        Try
            Dim Listluminar As String = ""
            Dim ListGroups As String = ""
            Dim Itens() As String
            Dim Item As String

            ' The luminaire groups come from the ListLuminaria entry of the FATORUTILIZACAO
            ' section in the application's settings file. When that entry is empty, "33" is
            ' written back and used, so later runs read it from the file.
            Listluminar = Galravan_GetCfg("FATORUTILIZACAO", "ListLuminaria", Diretorio & My.Settings.FileIniApp)
            If Listluminar = "" Then
                Galravan_SetCfg("FATORUTILIZACAO", "ListLuminaria", "33", Diretorio & My.Settings.FileIniApp)
                Listluminar = "33"
            End If

            ' A setting like "33|35" becomes "33,35", and the query then ends in CodGrp In
            ' (33,35), keeping only luminaires whose class belongs to one of those groups.
            Itens = Listluminar.Split("|")

            For Each Item In Itens
                If Not ListGroups = "" Then ListGroups += ","
                ListGroups += Item
            Next


            Dim comm As New OleDb.OleDbDataAdapter("Select AeleBase.* From AeleBase, AeleClas Where AeleClas.CodClas = AeleBase.CodClas And AeleClas.CodGrp In (" & ListGroups & ")", Conn)
            ' Fill adds the rows to the shared datAeleBase, which both the combo and the intensity
            ' dialog read.
            comm.Fill(datAeleBase)

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição que povoa os dados relacionados às luminárias - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmFatUtil001", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

#Region "Atualizar barra de progresso do File Dt3, caso este seja atualiado"
    ''' <summary>
    ''' Draws "NN% text. Aguarde..." in white directly on the progress bar. The percentage uses
    ''' integer division: Value 37 of Maximum 150 gives 3700 \ 150 = 24. During an export Maximum is
    ''' at least 2, so the division is never by zero there. Text drawn this way is not kept by the
    ''' control and is redrawn after every step.
    ''' </summary>
    Private Sub UpdateLabel(ByVal TextoCompl As String)
        Dim Percentual As String = ((pBar.Value * 100) \ (pBar.Maximum)).ToString

        Percentual = Percentual & "% " & TextoCompl & ". Aguarde..."
        Dim Pbg As Graphics = pBar.CreateGraphics()
        Using fnt As New Font("Microsoft Sans Serif", 8, FontStyle.Regular), br As New SolidBrush(Drawing.Color.White)
            Pbg.DrawString(Percentual, fnt, br, 90, 4)
        End Using
        Pbg.Dispose()
    End Sub
#End Region

#Region "Criação do arquivo Aengedt3.dll "
    ''' <summary>
    ''' Dumps four tables to the export file in the install folder, each under its own header line:
    ''' [TAB_AELELUX] sorted by CodLux, then [TAB_AELEUTIL], [TAB_LUMINOSO] and [TAB_INTENSIDADE],
    ''' in that order. Each row becomes its column values joined by "|", so a row 1, 200, 300 gives
    ''' "1|200|300". The text is built up in txtExport and then written in one step. Returns True on
    ''' success and False after logging.
    ''' </summary>
    Public Function CreateFile_GalravanDt3() As Boolean
        Try

            ' The bar is shown and repainted before the queries so it is visible while they run.
            pBar.Visible = True
            pBar.Refresh()
            Me.Refresh()

            Dim maxReg As Double
            Dim comm As OleDb.OleDbDataAdapter
            Dim datalux As New DataTable '1
            Dim datautil As New DataTable '2
            Dim datLum As New DataTable '3
            Dim datInt As New DataTable
            Dim Cont As Integer = 0
            Dim Registro As String
            Dim sql As String = "SELECT * FROM AELELUX ORDER BY CodLux ASC"

            comm = New OleDb.OleDbDataAdapter(sql, Conn)
            comm.Fill(datalux)

            ' The factors are read again from the database rather than from DatAeleUtil, so the
            ' export contains what the saves actually wrote.
            sql = "SELECT * FROM AELEUTIL"
            comm = Nothing
            comm = New OleDb.OleDbDataAdapter(sql, Conn)
            comm.Fill(datautil)

            sql = "SELECT * FROM TFLUXOLUMINOSO"
            comm = Nothing
            comm = New OleDb.OleDbDataAdapter(sql, Conn)
            comm.Fill(datLum)

            sql = "SELECT * FROM TINTENSIDADELUMINOSA"
            comm = Nothing
            comm = New OleDb.OleDbDataAdapter(sql, Conn)
            comm.Fill(datInt)

            'Configurando maxima dimensão do progressbar - total de registros
            maxReg = datalux.Rows.Count + datautil.Rows.Count + datLum.Rows.Count + datInt.Rows.Count
            ' The maximum is the total row count of the four tables plus 2, and each exported row
            ' advances the bar by one.
            pBar.Maximum = maxReg + 2
            pBar.Value = 0

            With datalux
                txtExport.Text = "[TAB_AELELUX]" & vbCrLf
                For Each linha As DataRow In datalux.Rows
                    Registro = ""
                    'lux1, LUX2, LUX3, LUX4, LUX5
                    For Cont = 0 To datalux.Columns.Count - 1
                        If Registro = "" Then
                            Registro = linha.Item(Cont)
                        Else
                            Registro = Registro & "|" & linha.Item(Cont)
                        End If
                    Next
                    pBar.Value += 1
                    UpdateLabel("Configurando Lux")
                    txtExport.Text += Registro & vbCrLf
                Next

                Registro = ""
                Cont = 0

                txtExport.Text += "[TAB_AELEUTIL]" & vbCrLf
                For Each linha As DataRow In datautil.Rows
                    Registro = ""

                    'id,CodEle,FatLocal,R853, R851, R831, R753, R751, R733, R731, R711, R551, R531, R511, R331, R311
                    For Cont = 0 To datautil.Columns.Count - 1
                        If Registro = "" Then
                            Registro = linha.Item(Cont)
                        Else
                            Registro = Registro & "|" & linha.Item(Cont)
                        End If
                    Next
                    pBar.Value += 1
                    UpdateLabel("Configurando Fatores")
                    txtExport.Text += Registro & vbCrLf
                Next
                Registro = ""
                Cont = 0

                txtExport.Text += "[TAB_LUMINOSO]" & vbCrLf
                For Each linha As DataRow In datLum.Rows
                    Registro = ""

                    For Cont = 0 To datLum.Columns.Count - 1
                        If Registro = "" Then
                            Registro = linha.Item(Cont)
                        Else
                            Registro = Registro & "|" & linha.Item(Cont)
                        End If
                    Next
                    pBar.Value += 1
                    UpdateLabel("Configurando Fluxo Luminoso")
                    txtExport.Text += Registro & vbCrLf
                Next
                Registro = ""
                Cont = 0
                txtExport.Text += "[TAB_INTENSIDADE]" & vbCrLf
                For Each linha As DataRow In datInt.Rows
                    Registro = ""

                    For Cont = 0 To datInt.Columns.Count - 1
                        If Registro = "" Then
                            Registro = linha.Item(Cont)
                        Else
                            Registro = Registro & "|" & linha.Item(Cont)
                        End If
                    Next
                    pBar.Value += 1
                    UpdateLabel("Configurando Intensidades")
                    txtExport.Text += Registro & vbCrLf
                Next

                Dim strNome As String = "Aengedt3.dll"
                ' The file name is appended to the folder from GetAppInstall() with no separator
                ' added.
                Dim arq As String = GetAppInstall() & strNome
                Dim filenum As Long = FreeFile()

                ' The second argument False overwrites, so each export replaces the file with
                ' one full set of sections.
                Dim Writer As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(arq, False)
                Writer.WriteLine(txtExport.Text)
                Writer.Close()
                Writer = Nothing
            End With

            'up - 10/05/2012
            'Limpando dados
            datInt = Nothing
            datLum = Nothing
            datautil = Nothing
            datalux = Nothing
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na atualização dos dados de fluxos, intensidades e outras informações (" & pBar.Value & ") - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmFatUtil007", False, "", "suporte@fornecedor.example", False)
            Return False
        Finally
            ' Runs on success and failure alike, so the bar is hidden again after every export
            ' attempt.
            pBar.Visible = False
            pBar.Refresh()
            Me.Refresh()
        End Try
    End Function
#End Region
End Class
