' Handles the events of two grids on the form: it checks cell entries in tdgPropriedades and
' tdgJaule, writes an edited tdgJaule value back to the AeleDpI2t table, and calls
' FillDtGrid_Curva when tdgPropriedades is clicked or a key is released in it. Saving takes two
' steps: a parameterized OleDb update on the shared connection, then the same change applied to
' the matching row of DtAELEDPI2T. Cell validation runs before CellEndEdit, so an entry cancelled
' there never reaches the update.
Imports System.Data.OleDb
Imports Galravan.Library.Component
Partial Public Class frmDR
    Inherits System.Windows.Forms.Form

    Private Shared mvar_NameClass As String = "frmDr"

    ''' <summary>
    ''' The LibraryError instance is created only after InitializeComponent has built the designer
    ''' controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.LibraryError = New LibraryError
    End Sub

    Dim LibraryComp As New LibraryComponent


    Private Sub tdgPropriedades_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles tdgPropriedades.CellValidating
        Dim dg As DataGridView = Me.tdgPropriedades
        Dim cel As String = dg.CurrentCell.Value.ToString
        ' Columns 3 to 5 must hold a number. Column 6 may also be left empty. Setting e.Cancel
        ' keeps the user in the cell until the entry is fixed, so typing "abc" in column 4 shows
        ' the message and the cell stays in edit mode.
        Select Case e.ColumnIndex
            Case 3
                If Not IsNumeric(e.FormattedValue) Then
                    MsgBox("Informe somente valores numéricos para o campo de corrente de ruptura ! A atualização do campo não foi efetuada !", MsgBoxStyle.Information, "Campo inválido")
                    e.Cancel = True
                    Exit Sub
                End If
            Case 4
                If Not IsNumeric(e.FormattedValue) Then
                    MsgBox("Informe somente valores numéricos para o campo de corrente p/5 seg ! A atualização do campo não foi efetuada !", MsgBoxStyle.Information, "Campo inválido")
                    e.Cancel = True
                    Exit Sub
                End If
            Case 5
                If Not IsNumeric(e.FormattedValue) Then
                    MsgBox("Informe somente valores numéricos para o campo de fator caracteristico ! A atualização do campo não foi efetuada !", MsgBoxStyle.Information, "Campo inválido")
                    e.Cancel = True
                    Exit Sub
                End If
            Case 6
                If Not IsNumeric(e.FormattedValue) And e.FormattedValue.ToString <> "" Then
                    MsgBox("Informe somente valores numéricos para o campo de dispositivo DR ! A atualização do campo não foi efetuada !", MsgBoxStyle.Information, "Campo inválido")
                    e.Cancel = True
                    ' Besides cancelling the edit, this column also clears the cell's stored value
                    ' to DBNull.
                    dg.CurrentCell.Value = DBNull.Value
                    Exit Sub
                End If
        End Select
        dg = Nothing
    End Sub

    Private Sub tdgJaule_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles tdgJaule.CellValidating
        Dim dg As DataGridView = Me.tdgJaule
        Dim cel As String = dg.CurrentCell.Value.ToString
        ' Any column of this grid accepts a number or an empty entry. An empty entry passes here
        ' but is stopped by the numeric check in CellEndEdit, so it is never saved.
        If Not IsNumeric(e.FormattedValue) And e.FormattedValue.ToString <> "" Then
            MsgBox("Informe somente valores numéricos para o campo ! A atualização do campo não foi efetuada !", MsgBoxStyle.Information, "Campo inválido")
            e.Cancel = True
            dg.CurrentCell.Value = DBNull.Value
            Exit Sub
        End If
        dg = Nothing
    End Sub


    ''' <summary>
    ''' This runs after every key release in the grid, not only after a value changes.
    ''' </summary>
    Private Sub tdgPropriedades_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tdgPropriedades.KeyUp
        Call FillDtGrid_Curva()
    End Sub


    Private Sub tdgPropriedades_RowLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles tdgPropriedades.RowLeave

    End Sub

    Private Sub tdgJaule_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tdgJaule.CellContentClick

    End Sub

    Private Sub tdgJaule_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles tdgJaule.CellEndEdit
        Dim dpi2t As Object = 0
        With Me.tdgJaule
            ' A non-numeric value, such as an emptied cell, stops the save before any database or
            ' in-memory change.
            If Not IsNumeric(.CurrentRow.Cells(e.ColumnIndex).Value) Then
                MsgBox("Informe somente valores numéricos para o campo. A atualização do campo não foi efetuada !", MsgBoxStyle.Information, "Campo inválido")
                Exit Sub
            End If
            ' The value of whichever cell was just edited is the one written as DpI2t.
            dpi2t = .CurrentRow.Cells(e.ColumnIndex).Value
            Dim str_Icc, str_Cod, str_Ten, str_In, str_Key As String
            ' The grid's first five columns must hold key, code, voltage, In and Icc in this
            ' order, because both the update and the in-memory lookup use these positions.
            With .CurrentRow.Cells
                str_Key = .Item(0).Value.ToString
                str_Cod = .Item(1).Value.ToString
                str_Ten = .Item(2).Value.ToString
                str_In = .Item(3).Value.ToString
                str_Icc = .Item(4).Value.ToString
            End With
            Dim cmd As New OleDbCommand
            ' OleDb binds "?" markers by position and ignores parameter names. The AddWithValue
            ' calls below must therefore follow the order of the markers.
            Dim strSqlUpdate As String = "Update AeleDpI2t Set DpI2t = ? Where DpKey = ? and DpCod = ? and DpTen = ? And DpIn = ? And DpIcc = ?"
            With cmd
                .CommandText = strSqlUpdate
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@DpI2t", CDbl(dpi2t))
                .Parameters.AddWithValue("@DpKey", str_Key)
                .Parameters.AddWithValue("@DpCod", str_Cod)
                .Parameters.AddWithValue("@DpTen", CDbl(str_Ten))
                .Parameters.AddWithValue("@DpIn", CDbl(str_In))
                .Parameters.AddWithValue("@DpIcc", CDbl(str_Icc))
                ' The connection must already be open, since nothing here opens it before
                ' ExecuteNonQuery.
                .Connection = Component_Library.ConnApower
                Dim ris As Integer = .ExecuteNonQuery
            End With
            cmd = Nothing
            ' This copies the saved value into the in-memory table, so the table matches the
            ' database without a reload. In the filter the text keys are quoted and the numeric
            ' keys are not, the same split as in the update. The numbers go into the filter
            ' written with a dot, whatever the decimal separator of the user's settings.
            str_Ten = Convert.ToString(CDbl(str_Ten), System.Globalization.CultureInfo.InvariantCulture)
            str_In = Convert.ToString(CDbl(str_In), System.Globalization.CultureInfo.InvariantCulture)
            str_Icc = Convert.ToString(CDbl(str_Icc), System.Globalization.CultureInfo.InvariantCulture)
            ' With key "A", code "B", voltage 220, In 10 and Icc 4.5, the filter reads: DpKey =
            ' 'A' and DpCod = 'B' and DpTen = 220 And DpIn = 10 And DpIcc = 4.5. If several rows
            ' match, only the first is changed.
            If DtAELEDPI2T.Select("DpKey = '" & str_Key & "' and DpCod = '" & str_Cod & "' and DpTen = " & str_Ten & " And DpIn = " & str_In & " And DpIcc = " & str_Icc & "").Length > 0 Then
                Dim dr As DataRow = DtAELEDPI2T.Select("DpKey = '" & str_Key & "' and DpCod = '" & str_Cod & "' and DpTen = " & str_Ten & " And DpIn = " & str_In & " And DpIcc = " & str_Icc & "")(0)
                dr.BeginEdit()
                dr("DpI2t") = dpi2t
                dr.EndEdit()
            End If
        End With
    End Sub

    ''' <summary>
    ''' A single click on any cell, even one that is not edited, calls FillDtGrid_Curva.
    ''' </summary>
    Private Sub tdgPropriedades_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tdgPropriedades.CellClick
        Call FillDtGrid_Curva()

    End Sub

    Private Sub tdgPropriedades_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles tdgPropriedades.CellContentClick

    End Sub


End Class
