' Edits the luminous intensity per angle of incidence for one luminaire chosen in a combo box. On
' load, the whole TIntensidadeLuminosa table is read once into Dt_TIntensidadeLuminosa through
' Conn, the combo is bound to the shared DtAeleBase table, and the selection of frm_FatUtil is
' copied over. Each selection change rebuilds the grid from that cached table, filtered by
' luminaire code. Grid cells 0, 1 and 2 hold code, angle and intensity, and the table's columns
' are read and inserted in that same order. Saving replaces the luminaire's database rows with the
' grid rows and updates the cache to match.
Imports Galravan.Library.Component
Imports Galravan.Library.Log
Public Class frmIntensidadeLuminosa
    ''' <summary>
    ''' In-memory copy of every TIntensidadeLuminosa row, which SaveIntensidade keeps in step with
    ''' the database. Fill appends rows, so the table must be cleared before it is filled again, as
    ''' the restore path in SaveIntensidade does.
    ''' </summary>
    Dim Dt_TIntensidadeLuminosa As DataTable = New DataTable
    Dim LibError As LibraryError
    Public Property DtAeleBase() As DataTable
        Get
            Return mVar_DtAelebase
        End Get
        Set(ByVal value As DataTable)
            mVar_DtAelebase = value
        End Set
    End Property
#Region "Variables"
    ''' <summary>
    ''' Shared backing field, so a value set through any instance is seen by every instance. It must
    ''' be assigned before the form loads because FillCboLuminaria binds the combo to it.
    ''' </summary>
    Private Shared mVar_DtAelebase As DataTable
    Private Shared mVar_NameClass As String = "frmIntensidadeLuminosa"
#End Region

#Region "Initialize Form"
    Public Sub New()

        ' This call is required by the Windows Form Designer. 
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call. 
        LibError = New LibraryError
    End Sub
#End Region
#Region "Events"
    Private Sub cbdLuminaria_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbdLuminaria.SelectedValueChanged
        FillDG_IntensidadeLuminosa()
    End Sub

    Private Sub cbdLuminaria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbdLuminaria.KeyPress
        AutoComplete(cbdLuminaria, e, True, Nothing, False)
    End Sub

    Private Sub cbdLuminaria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbdLuminaria.SelectedIndexChanged

    End Sub

    Private Sub frmIntensidadeLuminosa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The cache is filled before the combo is bound and selected, so the grid rebuild raised
        ' by a selection change has data to filter.
        FillDt_IntensidadeLuminosa()
        FillCboLuminaria()
        ' Assigning SelectedValue raises SelectedValueChanged, which draws the grid for the
        ' luminaire already chosen on frm_FatUtil.
        If IsNumeric(frm_FatUtil.cbdLuminaria.SelectedValue) Then cbdLuminaria.SelectedValue = frm_FatUtil.cbdLuminaria.SelectedValue
    End Sub
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' With no numeric luminaire selected, no row is added.
        If Not IsNumeric(cbdLuminaria.SelectedValue) Then
        Else
            Dim LastValue As Integer = 0
            Try
                With dbgIntLuminosa
                    If .RowCount <= 0 Then
                        LastValue = 0
                    Else
                        ' The new angle continues the last row by 10: a last angle of 30 gives 40.
                        ' A non-numeric last angle leaves LastValue at 0.
                        If IsNumeric(.Rows(.RowCount - 1).Cells(1).Value) Then LastValue = .Rows(.RowCount - 1).Cells(1).Value + 10
                    End If
                    .Rows.Add(1)
                    .Rows(.RowCount - 1).Cells(0).Value = cbdLuminaria.SelectedValue
                    .Rows(.RowCount - 1).Cells(1).Value = LastValue
                    .Rows(.RowCount - 1).Cells(2).Value = 0
                End With
            Catch ex As Exception
                LibError.CreateErrorGalravan(ex, "Restrição ao carregar uma nova linha de inserção para Intensidade Luminosa - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmIntensidadeLuminosa001", False, "", "suporte@fornecedor.example", False)
            End Try
        End If
    End Sub
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveIntensidade()
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Dispose(True)
    End Sub

    Private Sub dbgIntLuminosa_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dbgIntLuminosa.CellContentClick

    End Sub

    Private Sub dbgIntLuminosa_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dbgIntLuminosa.CellValidating
        With dbgIntLuminosa
            If .CurrentRow Is Nothing Then Exit Sub
            If e.FormattedValue.ToString = "" Then Exit Sub
            ' The column index is shifted down by one, so case 0 checks grid column 1 (angle) and
            ' case 1 checks grid column 2 (intensity). Column 0 holds the hidden code.
            Select Case .CurrentCell.ColumnIndex - 1
                Case 0
                    If Not IsNumeric(e.FormattedValue) Then
                        MsgBox("Informe somente valores numéricos para o campo ângulo!", MsgBoxStyle.Information, "Campo inválido")
                        e.Cancel = True
                        .CurrentCell.Value = ""
                    ElseIf Not ValidaAngulo(Convert.ToString(.CurrentCell.Value), e.FormattedValue) Then
                        MsgBox("O ângulo informado já se encontra informado. Verifique por favor e informe um ângulo válido...", MsgBoxStyle.Information, "Ângulo inválido")
                        e.Cancel = True
                        .CurrentCell.Value = ""
                    End If
                Case 1
                    If Not IsNumeric(e.FormattedValue) Then
                        MsgBox("Informe somente valores numéricos para o campo ângulo!", MsgBoxStyle.Information, "Campo inválido")
                        e.Cancel = True
                        .CurrentCell.Value = ""
                    End If
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Fills a row the user starts typing into. Here the angle starts at 0, unlike btnNew, which
    ''' continues from the last angle.
    ''' </summary>
    Private Sub dbgIntLuminosa_DefaultValuesNeeded(sender As Object, e As DataGridViewRowEventArgs) Handles dbgIntLuminosa.DefaultValuesNeeded
        Dim LastValue As Integer = 0
        With e.Row
            .Cells("CODELE").Value = cbdLuminaria.SelectedValue
            .Cells("ANGINCIDENCIA").Value = LastValue
            .Cells("INTLUMINOSA").Value = 0
        End With
    End Sub
#End Region
#Region "Procedures"
    ''' <summary>
    ''' Returns the cached table on success and Nothing on error. A second call without Clear would
    ''' duplicate the rows.
    ''' </summary>
    Public Function FillDt_IntensidadeLuminosa() As DataTable
        Try
            Dim Da_TIntensidadeLuminosa As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter("Select * From TIntensidadeLuminosa", Conn)
            Da_TIntensidadeLuminosa.Fill(Dt_TIntensidadeLuminosa)
            Return Dt_TIntensidadeLuminosa
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações de Intensidade Luminosa - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmIntensidadeLuminosa001", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Declared without a return type, so it returns an Object holding True, or False when no
    ''' numeric luminaire is selected or an error occurs. The grid is cleared even in the False
    ''' cases.
    ''' </summary>
    Public Function FillDG_IntensidadeLuminosa()
        Try
            dbgIntLuminosa.Rows.Clear()
            If Not IsNumeric(cbdLuminaria.SelectedValue) Then Return False
            Dim DV_TIntensidadeLuminosa As DataView = New DataView(Dt_TIntensidadeLuminosa)
            ' The code is compared as a quoted string literal, relying on the numeric check above.
            DV_TIntensidadeLuminosa.RowFilter = "CodEle = '" & cbdLuminaria.SelectedValue & "'"
            Dim Qtd As Integer = DV_TIntensidadeLuminosa.ToTable.Rows.Count
            Dim Count As Integer = 0
            With dbgIntLuminosa
                ' Columns are created only on the first call; later calls only rebuild the rows.
                If .Columns.Count <= 0 Then
                    .Columns.Add("CodEle", "Concess.")
                    .Columns.Add("ANGINCIDENCIA", "Ãngulo de Incidência")
                    .Columns.Add("INTLUMINOSA", "Intensidade Luminosa / 100 Lumens")
                    .Columns.Item(0).Visible = False
                    .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                End If
                If Qtd <= 0 Then Return True
                ' All rows are added at once, then filled by index using the table's column
                ' ordinals 1 (angle) and 2 (intensity).
                .Rows.Add(Qtd)
                For Each Dr As DataRow In DV_TIntensidadeLuminosa.ToTable.Rows
                    .Rows(Count).Cells(0).Value = cbdLuminaria.SelectedValue
                    .Rows(Count).Cells(1).Value = Dr(1)
                    .Rows(Count).Cells(2).Value = Dr(2)
                    Count = Count + 1
                Next
            End With
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações de Intensidade para visualização - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmIntensidadeLuminosa002", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function
    Public Function FillCboLuminaria()
        Try
            Dim LbComp As LibraryComponent = New LibraryComponent

            With LbComp
                ' Binds the combo to the shared luminaire table using the ELELEG and CODELE
                ' columns.
                .FillCombo(cbdLuminaria, DtAeleBase, "ELELEG", "CODELE", False, True)
            End With

            LbComp = Nothing

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações de luminárias - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmIntensidadeLuminosa003", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Saves the grid as the full angle table of the selected luminaire. The old rows are renamed
    ''' to 'TMP' as a backup, the grid rows are inserted, and on an error after the rename the new
    ''' rows are deleted and the backup is renamed back. The Finally block deletes the 'TMP' rows
    ''' unless the restore fails, so it must run after the Catch restore.
    ''' </summary>
    Public Function SaveIntensidade() As Boolean
        Dim cod As String = cbdLuminaria.SelectedValue
        Dim angulo As Double = 0
        Dim Intensidade As Double = 0
        Dim Cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim IRow As Integer = 0
        Dim SQL As String = ""
        Dim Renamed As Boolean = False
        Dim KeepTmp As Boolean = False
        Try
            If Not IsNumeric(cbdLuminaria.SelectedValue) Then Return False
            If dbgIntLuminosa.Rows.Count <= 0 Then
                MsgBox("Informe valores válidos primeiro para os campos de ângulo de incidência e intensidade...", MsgBoxStyle.Information, "Campos inválidos")
                dbgIntLuminosa.Focus()
                Return False
            End If
            With Cmd
                .Connection = Conn
                .CommandType = CommandType.Text
                ' Leftover TMP rows are deleted only when the cache shows some, clearing the way
                ' for a fresh backup.
                If Dt_TIntensidadeLuminosa.Select("CodEle = 'TMP'").Length > 0 Then
                    .CommandText = "Delete * From TIntensidadeLuminosa Where CodEle = 'TMP'"
                    IRow = .ExecuteNonQuery
                End If
                .CommandText = "Update TIntensidadeLuminosa Set CodEle = 'TMP' Where CodEle = ?"
                .Parameters.Clear()
                .Parameters.AddWithValue("?", cod)
                IRow = .ExecuteNonQuery
                ' Marks that the old rows now sit under TMP, so the Catch block restores only
                ' after this point.
                Renamed = True
            End With
            Dim DR As DataRow
            ' Drops the luminaire's cached rows so the cache can be refilled from the grid
            ' alongside the inserts.
            For Each DR In Dt_TIntensidadeLuminosa.Select("CodEle = '" & cbdLuminaria.SelectedValue & "'")
                Dt_TIntensidadeLuminosa.Rows.Remove(DR)
            Next
            Dim DRow As DataRow
            With dbgIntLuminosa
                For G = 0 To .Rows.Count - 1
                    ' Saving stops at the first row without a code, such as the user's blank new
                    ' row. Rows after it are not saved.
                    If .Rows(G).Cells(0).Value Is Nothing Then Exit For
                    DRow = Dt_TIntensidadeLuminosa.NewRow
                    DRow("CODELE") = cbdLuminaria.SelectedValue
                    ' A non-numeric or empty angle is saved as 0, and the same rule applies to the
                    ' intensity below.
                    If IsNumeric(.Rows(G).Cells(1).Value.ToString) Then
                        angulo = .Rows(G).Cells(1).Value.ToString
                        DRow("ANGINCIDENCIA") = angulo
                    Else
                        angulo = 0
                        DRow("ANGINCIDENCIA") = angulo
                    End If
                    If IsNumeric(.Rows(G).Cells(2).Value.ToString) Then
                        Intensidade = .Rows(G).Cells(2).Value.ToString
                        DRow("INTLUMINOSA") = Intensidade
                    Else
                        Intensidade = 0
                        DRow("INTLUMINOSA") = Intensidade
                    End If
                    ' The positional insert depends on the table's column order being code, angle,
                    ' intensity.
                    SQL = "Insert Into TIntensidadeLuminosa Values (?, ?, ?)"
                    With Cmd
                        .CommandText = SQL
                        .Parameters.Clear()
                        .Parameters.AddWithValue("?", cod)
                        .Parameters.AddWithValue("?", angulo)
                        .Parameters.AddWithValue("?", Intensidade)
                        IRow = .ExecuteNonQuery
                        ' Sets the Update_GalravanDt3 flag whenever an insert affects a row.
                        If IRow > 0 Then Update_GalravanDt3 = True
                    End With
                    Dt_TIntensidadeLuminosa.Rows.Add(DRow)
                Next
            End With
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar as informações de ângulos e intensidades - " & ex.Message, False, "AFuti App", "Galravan Softwares", mVar_NameClass, "frmIntensidadeLuminosa004", False, "", "suporte@fornecedor.example", False)
            With Cmd
                .CommandType = CommandType.Text
                .Connection = Conn
                ' Restores only when a code exists and the rename ran. The single cod parameter
                ' serves both the delete and the update below.
                If Not cod = "" AndAlso Renamed Then
                    ' Set before the restore statements, so if either one throws, Finally keeps
                    ' the TMP backup rows instead of deleting them.
                    KeepTmp = True
                    .Parameters.Clear()
                    .Parameters.AddWithValue("?", cod)
                    .CommandText = "Delete * From TIntensidadeLuminosa Where CodEle = ?"
                    IRow = .ExecuteNonQuery
                    .CommandText = "Update TIntensidadeLuminosa Set CodEle = ? Where CodEle = 'TMP'"
                    IRow = .ExecuteNonQuery
                    KeepTmp = False
                    ' The cache no longer matches the database after a failed save, so it is
                    ' cleared and reloaded.
                    Dt_TIntensidadeLuminosa.Clear()
                    FillDt_IntensidadeLuminosa()
                End If
            End With
            Return False
        Finally
            With Cmd
                .CommandText = "Delete * From TIntensidadeLuminosa Where CodEle = 'TMP'"
                .Parameters.Clear()
                .CommandType = CommandType.Text
                .Connection = Conn
                If Not KeepTmp Then IRow = .ExecuteNonQuery
            End With
            Cmd = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Returns False when NovoAngulo would appear twice among the grid's angle cells. The angles
    ''' are joined as "||a||b||", and each match of "|angle|" is turned into "@". With angles 0, 10
    ''' and 20 and a cell changed from 10 to 20, the text "||0||10||20||20||" becomes "||0||10|@@|",
    ''' which splits into 3 parts and so returns False.
    ''' </summary>
    Public Function ValidaAngulo(Angulo As String, NovoAngulo As String) As Boolean
        Dim Cont As String() = {"||"}
        With dbgIntLuminosa
            For I = 0 To .Rows.Count - 1
                If .Rows(I) Is Nothing Then Exit For
                If IsNumeric(.Rows(I).Cells(1).Value) Then Cont(0) = Cont(0) & .Rows(I).Cells(1).Value.ToString & "||"
            Next
            ' The grid still holds the cell's old value, so the typed angle is added only when it
            ' differs. An unchanged angle is therefore counted once.
            If Not Angulo = NovoAngulo Then Cont(0) = Cont(0) & NovoAngulo & "||"
        End With
        ' An empty angle becomes "_" so the "||" separators alone cannot match it.
        If NovoAngulo = "" Then NovoAngulo = "_"
        Cont(0) = Cont(0).Replace("|" & NovoAngulo & "|", "@")
        ' Two parts mean one occurrence; more than two mean a duplicate.
        If Cont(0).Split("@").Length > 2 Then
            Return False
        End If
        Return True
    End Function
#End Region
   
End Class
