' Edits in the properties grid are written back to the AeleDp table through a parameterized OleDb
' update, and the same values are copied into the cached DtAELEDPpropriedades table so it matches
' the database without a reload. Choosing a device refills the tension list and the properties
' grid. Choosing a tension refills the grid again and copies its text into mskCodten. Buttons open
' and close the curve and device panels, and first check that a device, a tension and a grid row
' with a numeric DpIn are chosen. Deleting a device runs four deletes on one shared command after
' two confirmations, trims each cached table as it goes, then refills the lists and grids.
Imports System.Data.OleDb
Imports Galravan.Library.Relato


Partial Public Class frmDR
    Inherits System.Windows.Forms.Form


    Private Sub tdgPropriedades_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles tdgPropriedades.CellEndEdit
        With tdgPropriedades
            ' Cells 0 to 2 form the key used both in the WHERE clause and in the cached-table
            ' filter. Cells 3 to 6 hold the editable values.
            Dim codele As String = .CurrentRow.Cells(0).Value.ToString
            ' Invariant conversion keeps a decimal point in the tension and current text, because
            ' both are joined into a DataTable filter expression, which reads numbers with a dot.
            ' For example, 13.8 stays "13.8" and does not become "13,8".
            Dim dpten As String = Convert.ToString(.CurrentRow.Cells(1).Value, System.Globalization.CultureInfo.InvariantCulture)
            Dim dpin As String = Convert.ToString(.CurrentRow.Cells(2).Value, System.Globalization.CultureInfo.InvariantCulture)
            ' Commas are swapped for dots so that a value typed as "2,5" becomes "2.5". The
            ' invariant Double.Parse calls below then read it as 2.5.
            Dim dpIRup As String = .CurrentRow.Cells(3).Value.ToString.Replace(",", ".")
            Dim dpIt5s As String = .CurrentRow.Cells(4).Value.ToString.Replace(",", ".")
            Dim dpAlfa As String = .CurrentRow.Cells(5).Value.ToString.Replace(",", ".")
            Dim dpdr As String = .CurrentRow.Cells(6).Value.ToString.Replace(",", ".")

            ' Only the column that was just edited is checked. A non-numeric entry shows a message
            ' and exits before the update, so neither the database nor the cached row changes.
            Select Case e.ColumnIndex
                Case 3
                    If Not IsNumeric(.CurrentRow.Cells(3).Value) Then
                        MsgBox("Informe somente valores numéricos para o campo de corrente de ruptura ! A atualização do campo não foi efetuada !", MsgBoxStyle.Information, "Campo inválido")
                        Exit Sub
                    End If
                Case 4
                    If Not IsNumeric(.CurrentRow.Cells(4).Value) Then
                        MsgBox("Informe somente valores numéricos para o campo de corrente p/5 seg ! A atualização do campo não foi efetuada !", MsgBoxStyle.Information, "Campo inválido")
                        Exit Sub
                    End If
                Case 5
                    If Not IsNumeric(.CurrentRow.Cells(5).Value) Then
                        MsgBox("Informe somente valores numéricos para o campo de fator caracteristico ! A atualização do campo não foi efetuada !", MsgBoxStyle.Information, "Campo inválido")
                        Exit Sub
                    End If
                Case 6
                    ' The DpDr column is the only one that may be left empty. An empty entry
                    ' passes this check.
                    If Not IsNumeric(.CurrentRow.Cells(6).Value) And .CurrentRow.Cells(6).Value.ToString <> "" Then
                        MsgBox("Informe somente valores numéricos para o campo de dispositivo DR ! A atualização do campo não foi efetuada !", MsgBoxStyle.Information, "Campo inválido")
                        Exit Sub
                    End If
                    ' An empty DpDr is carried forward as the text "NULL". Later, this text makes
                    ' the parameter DBNull and the cached value DBNull.
                    If .CurrentRow.Cells(6).Value.ToString = "" Then
                        dpdr = "NULL"
                    End If
            End Select
            ' This catches an empty DpDr even when some other column was edited, so the update
            ' never tries to parse an empty string.
            If dpdr = "" Then dpdr = "NULL"
            Dim oCmd As OleDb.OleDbCommand = New OleDbCommand
            ' OleDb matches ? placeholders by position, not by parameter name. The AddWithValue
            ' calls below must keep this order: the four SET values, then DpCod, DpTen and DpIn.
            Dim strSql As String = "Update AeleDp Set DpIRup = ?, DpIt5S = ?, DpAlfa = ?, DpDr = ? Where DpCod = ? and DpTen = ? And DpIn = ?"
            ' The key cells are passed as their raw cell objects, not the invariant strings built
            ' above, so the WHERE comparison receives the grid's own values.
            Dim valTen As Object = .CurrentRow.Cells(1).Value
            Dim valIn As Object = .CurrentRow.Cells(2).Value
            With oCmd
                .CommandText = strSql
                .CommandType = CommandType.Text
                .Connection = Component_Library.ConnApower
                .Parameters.AddWithValue("DpIRup", Double.Parse(dpIRup, System.Globalization.CultureInfo.InvariantCulture))
                .Parameters.AddWithValue("DpIt5S", Double.Parse(dpIt5s, System.Globalization.CultureInfo.InvariantCulture))
                .Parameters.AddWithValue("DpAlfa", Double.Parse(dpAlfa, System.Globalization.CultureInfo.InvariantCulture))
                ' The "NULL" marker becomes DBNull.Value, which writes a database NULL. Any other
                ' text is parsed as a number.
                If dpdr = "NULL" Then
                    .Parameters.AddWithValue("DpDr", DBNull.Value)
                Else
                    .Parameters.AddWithValue("DpDr", Double.Parse(dpdr, System.Globalization.CultureInfo.InvariantCulture))
                End If
                .Parameters.AddWithValue("DpCod", codele)
                .Parameters.AddWithValue("DpTen", valTen)
                .Parameters.AddWithValue("DpIn", valIn)
                Dim count As Integer = .ExecuteNonQuery()
            End With
            oCmd = Nothing
            ' Turning the marker into Nothing lets the cached-row update test with Is Nothing
            ' instead of comparing text.
            If dpdr = "NULL" Then dpdr = Nothing
            ' The same key is looked up in the cached table. For example, device "12", tension
            ' 13.8 and current 100 give the filter DpCod = '12' and DpTen = 13.8 And DpIn = 100.
            ' If no cached row matches, only the database changes.
            If DtAELEDPpropriedades.Select("DpCod = '" & codele & "' and DpTen = " & dpten & " And DpIn = " & dpin & "").Length > 0 Then
                Dim dRow As DataRow = DtAELEDPpropriedades.Select("DpCod = '" & codele & "' and DpTen = " & dpten & " And DpIn = " & dpin & "")(0)
                ' BeginEdit and EndEdit group the four assignments into one edit. Change events
                ' and validation are held until EndEdit instead of running for each column.
                dRow.BeginEdit()
                dRow("DpIRup") = Double.Parse(dpIRup, System.Globalization.CultureInfo.InvariantCulture)
                dRow("DpIt5S") = Double.Parse(dpIt5s, System.Globalization.CultureInfo.InvariantCulture)
                dRow("DpAlfa") = Double.Parse(dpAlfa, System.Globalization.CultureInfo.InvariantCulture)
                If dpdr Is Nothing Then
                    dRow("DpDr") = DBNull.Value
                Else
                    dRow("DpDr") = Double.Parse(dpdr, System.Globalization.CultureInfo.InvariantCulture)
                End If
                dRow.EndEdit()
            End If
        End With
    End Sub

    Private Sub tdgPropriedades_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles tdgPropriedades.CellLeave

    End Sub



    Private Sub txtCodele_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodele.TextChanged

    End Sub

    ''' <summary>
    ''' Every numeric text box below passes the same six Trata_Keypress flags. Only mskCodten
    ''' differs.
    ''' </summary>
    Private Sub txtTensao_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTensao.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txtTensao_TextChanged(sender As Object, e As System.EventArgs) Handles txtTensao.TextChanged

    End Sub


    Private Sub txtCapacidade_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCapacidade.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txtCapacidade_TextChanged(sender As Object, e As System.EventArgs) Handles txtCapacidade.TextChanged

    End Sub

    Private Sub txtRuptura_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRuptura.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txtRuptura_TextChanged(sender As Object, e As System.EventArgs) Handles txtRuptura.TextChanged

    End Sub

    Private Sub txt5seg_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt5seg.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txt5seg_TextChanged(sender As Object, e As System.EventArgs) Handles txt5seg.TextChanged

    End Sub

    Private Sub txtFatorCaract_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFatorCaract.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txtFatorCaract_TextChanged(sender As Object, e As System.EventArgs) Handles txtFatorCaract.TextChanged

    End Sub

    Private Sub txtDispDr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDispDr.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txtDispDr_TextChanged(sender As Object, e As System.EventArgs) Handles txtDispDr.TextChanged

    End Sub

    Private Sub txtCorrente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCorrente.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txtCorrente_TextChanged(sender As Object, e As System.EventArgs) Handles txtCorrente.TextChanged

    End Sub

    Private Sub txtDisj_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDisj.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txtDisj_TextChanged(sender As Object, e As System.EventArgs) Handles txtDisj.TextChanged

    End Sub

    Private Sub txtDpIn_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDpIn.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txtDpIn_TextChanged(sender As Object, e As System.EventArgs) Handles txtDpIn.TextChanged

    End Sub

    Private Sub txtDpIrup_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDpIrup.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txtDpIrup_TextChanged(sender As Object, e As System.EventArgs) Handles txtDpIrup.TextChanged

    End Sub

    Private Sub txtDpIt5s_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDpIt5s.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txtDpIt5s_TextChanged(sender As Object, e As System.EventArgs) Handles txtDpIt5s.TextChanged

    End Sub

    Private Sub txtDpDr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDpDr.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txtDpDr_TextChanged(sender As Object, e As System.EventArgs) Handles txtDpDr.TextChanged

    End Sub

    Private Sub txtDpAlfa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDpAlfa.KeyPress
        Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txtDpAlfa_TextChanged(sender As Object, e As System.EventArgs) Handles txtDpAlfa.TextChanged


    End Sub

    ''' <summary>
    ''' Unlike the other boxes, this one passes False as the second flag.
    ''' </summary>
    Private Sub mskCodten_KeyPress(sender As Object, e As KeyPressEventArgs) Handles mskCodten.KeyPress
        Trata_Keypress(e, True, False, True, False, False, False)
    End Sub

    Private Sub mskCodten_TextChanged(sender As Object, e As System.EventArgs) Handles mskCodten.TextChanged

    End Sub


    ''' <summary>
    ''' Toggles the curve panel. Opening it requires a device, a tension and a grid row with a
    ''' numeric DpIn. Closing it needs no checks. pnlProp is hidden on every click, even when a
    ''' check fails and the method exits.
    ''' </summary>
    Private Sub btnNewCurve_Click(sender As Object, e As EventArgs) Handles btnNewCurve.Click
        pnlProp.Visible = False
        ' The checks run only when the panel is about to open.
        If pnlCurve.Visible = False Then

            If Not IsNumeric(cbdDispositivos.SelectedValue) Then
                MsgBox("Informe um dispositivo válido primeiro, pois é necessário para a consulta das curvas !", MsgBoxStyle.Information, "Dispositivo inválido")
                cbdDispositivos.Focus()
                Exit Sub
            End If
            If lbdTensoes.Text = "" Then
                MsgBox("Informe uma tensão válida primeiro, pois é necessário para a consulta das curvas !", MsgBoxStyle.Information, "Tensão inválido")
                lbdTensoes.Focus()
                Exit Sub
            End If
            ' CurrentRow is tested for Nothing before the next check reads its DpIn cell, which
            ' would throw on an empty selection.
            If tdgPropriedades.CurrentRow Is Nothing Then
                MsgBox("Informe uma capacidade de corrente válida primeiro na lista de propriedades. Será necessário para a consulta das curvas !", MsgBoxStyle.Information, "Capacidade de corrente inválida")
                tdgPropriedades.Focus()
                Exit Sub
            End If
            If Not IsNumeric(tdgPropriedades.CurrentRow.Cells("DpIn").Value) Then
                MsgBox("Informe uma capacidade de corrente válida primeiro na lista de propriedades. Será necessário para a consulta das curvas !", MsgBoxStyle.Information, "Capacidade de corrente inválida")
                tdgPropriedades.Focus()
                Exit Sub
            End If
        End If
        ' The chosen device, tension and DpIn are copied into the curve panel's text boxes before
        ' the panel becomes visible.
        If pnlCurve.Visible = False Then
            txtDispSelCurva.Text = cbdDispositivos.Text
            txtTensaoSelCurva.Text = lbdTensoes.Text
            txtDpInCurva.Text = tdgPropriedades.CurrentRow.Cells("DpIn").Value
        End If
        ' The curve panel is toggled and the device panel hidden. After any click that gets this
        ' far, neither the properties panel nor the device panel is shown.
        pnlCurve.Visible = Not pnlCurve.Visible
        pnlDisp.Visible = False
    End Sub


    Private Sub btnDeleteCurve_Click(sender As Object, e As EventArgs) Handles btnDeleteCurve.Click
        DeleteCurve()
    End Sub

    Private Sub btnSaveCurve_Click(sender As Object, e As EventArgs) Handles btnSaveCurve.Click
        SaveCurve()
    End Sub

    Private Sub btnCancelCurve_Click(sender As Object, e As EventArgs) Handles btnCancelCurve.Click
        pnlCurve.Visible = False
    End Sub



    Private Sub cbdDispositivos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cbdDispositivos.KeyPress
        ' Key presses in the device combo go through the form's AutoComplete routine.
        AutoComplete(cbdDispositivos, e, True, Nothing, False)
    End Sub

    Private Sub cbdDispositivos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbdDispositivos.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' A device change refills the tension list first and the properties grid second.
    ''' </summary>
    Private Sub cbdDispositivos_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbdDispositivos.SelectedValueChanged
        FillLstTensao()
        FillDtGrid_Prop()
    End Sub

    ''' <summary>
    ''' A tension change refills the properties grid.
    ''' </summary>
    Private Sub lbdTensoes_SelectedValueChanged(sender As Object, e As EventArgs) Handles lbdTensoes.SelectedValueChanged
        FillDtGrid_Prop()
    End Sub

    ''' <summary>
    ''' A separate event mirrors the tension text into mskCodten.
    ''' </summary>
    Private Sub lbdTensoes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbdTensoes.SelectedIndexChanged
        mskCodten.Text = lbdTensoes.Text
    End Sub

    ''' <summary>
    ''' Requires a numeric device code above zero. For example, "0" passes IsNumeric but fails the
    ''' second test. The button toggles pnlDisp, and the setup below runs only when the panel opens.
    ''' </summary>
    Private Sub btnNewTensao_Click(sender As Object, e As EventArgs) Handles btnNewTensao.Click
        If Not IsNumeric(cbdDispositivos.SelectedValue) Then
            MsgBox("Informe um dispositivo válido primeiro para que se possa criar a nova tensão !", MsgBoxStyle.Information, "Dispositivo inválido")
            cbdDispositivos.Focus()
            Exit Sub
        End If
        If Double.Parse(cbdDispositivos.SelectedValue) <= 0 Then
            MsgBox("Informe um dispositivo válido primeiro para que se possa criar a nova tensão !", MsgBoxStyle.Information, "Dispositivo inválido")
            cbdDispositivos.Focus()
            Exit Sub
        End If
        pnlDisp.Visible = Not pnlDisp.Visible
        If pnlDisp.Visible = True Then
            MsgBox("Atenção : Para cadastrar uma nova tensão será necessário informar as propriedades como capacidade de corrente, corrente de ruptura... Informe os dados a seguir. ", MsgBoxStyle.Information, "Nova tensão")

            ' The code and name come from the selected device. The name box and the type list are
            ' locked, so only tension data is left to fill in. pnlDisp.Tag is set to "tensao" on
            ' this path.
            FillLstTipos()
            txtCodele.Text = cbdDispositivos.SelectedValue
            txtDispositivo.Text = cbdDispositivos.Text
            txtDispositivo.Enabled = False
            pnlInfo.Visible = True
            lstTipoDisp.Enabled = False
            pnlDisp.Tag = "tensao"
            txtTensao.Focus()
        End If
    End Sub


    ''' <summary>
    ''' The device combo must hold a numeric value and show non-empty text before any deletion
    ''' starts.
    ''' </summary>
    Private Sub btnDeleteDisp_Click(sender As Object, e As EventArgs) Handles btnDeleteDisp.Click
        If Not IsNumeric(cbdDispositivos.SelectedValue) Or cbdDispositivos.Text = "" Then
            MsgBox("Para efetuar exclusões de dispositivos é necessário possuir que se tenha selecionado um registro válido na lista. Verifique por favor !", vbInformation, "Excluir dispositivo")
            cbdDispositivos.Focus()
            Exit Sub
        End If
        ' The first confirmation names the device and shows how many entries the tension list
        ' currently holds.
        Dim ResponseMsgCrCt As String = ""
        ResponseMsgCrCt = "ATENÇÃO : EXCLUSÃO DE DISPOSITIVO !!!!" & vbCr & vbCr
        ResponseMsgCrCt &= "Cuidado - A exclusão de dispositivos irá excluir todas as informações relacionadas ao registro em questão, assim como propriedades de tensões e curvas existentes para o dispositivo. Será necessário confirmar novamente "
        ResponseMsgCrCt &= "a exclusão do mesmo. Confirme os dados abaixo que serão excluídos do sistema : " & vbCr
        ResponseMsgCrCt &= "Dispositivo selecionado : " & cbdDispositivos.Text & vbCr
        ResponseMsgCrCt &= "Quantidade de tensões relacionadas ao dispositivo : " & lbdTensoes.Items.Count
        If MsgBox(ResponseMsgCrCt, MsgBoxStyle.YesNo, "Exclusão de DISPOSITIVOS") = MsgBoxResult.No Then
            Exit Sub
        Else
            ' A second confirmation follows, so only two Yes answers reach the deletes.
            If MsgBox("Deseja realmente EXCLUIR o dispositivo " & cbdDispositivos.Text & " ? Este procedimento não poderá ser desfeito após sua execução !", MsgBoxStyle.YesNo, "CUIDADO - Exclusão de dispositivo") = MsgBoxResult.No Then
                Exit Sub
            Else
                ' One command object is reused for all four deletes. The Connection and
                ' CommandType set in the first With carry over, and Parameters.Clear before each
                ' statement leaves exactly one positional parameter.
                Dim oCmd As OleDb.OleDbCommand = New OleDbCommand
                Dim strSql As String
                Dim Result As Integer = 0
                Try
                    ' Rows are removed in this order: AeleDpI2t and AeleDp by DpCod, then AeleBase
                    ' and TObj by CodEle. No transaction is opened here, so if a later statement
                    ' throws, the deletions already executed are not undone.
                    strSql = "Delete * From AeleDpI2t where DpCod = ?"
                    With oCmd
                        .CommandText = strSql
                        .CommandType = CommandType.Text
                        .Connection = Component_Library.ConnApower
                        .Parameters.Clear()
                        .Parameters.AddWithValue("DpCod", CStr(cbdDispositivos.SelectedValue))
                        Result = .ExecuteNonQuery()
                    End With

                    ' A cached table is trimmed only when the database reported deleted rows and
                    ' the table is loaded. Select returns a separate array, so calling Delete
                    ' inside the loop does not disturb the iteration. Delete marks rows loaded
                    ' from the database as Deleted rather than removing them.
                    If Result > 0 And DtAELEDPI2T IsNot Nothing Then
                        If DtAELEDPI2T.Select("DpCod = '" & cbdDispositivos.SelectedValue & "'").Length > 0 Then
                            Dim aAreaRows As DataRow() = DtAELEDPI2T.Select("DpCod = '" & cbdDispositivos.SelectedValue & "'")
                            For Each dRow As DataRow In aAreaRows
                                dRow.Delete()
                            Next
                        End If
                    End If
                    Result = 0

                    strSql = "Delete * From AeleDp Where DpCod = ?"
                    With oCmd
                        .CommandText = strSql
                        .Parameters.Clear()
                        .Parameters.AddWithValue("DpCod", CStr(cbdDispositivos.SelectedValue))
                        Result = .ExecuteNonQuery()
                    End With
                    ' The same pattern applies to the cached properties table, keyed by DpCod.
                    If Result > 0 And DtAELEDPpropriedades IsNot Nothing Then
                        If DtAELEDPpropriedades.Select("DpCod = '" & cbdDispositivos.SelectedValue & "'").Length > 0 Then
                            Dim aAreaRows As DataRow() = DtAELEDPpropriedades.Select("DpCod = '" & cbdDispositivos.SelectedValue & "'")
                            For Each dRow As DataRow In aAreaRows
                                dRow.Delete()
                            Next
                        End If
                    End If
                    ' AeleBase is keyed by CodEle instead of DpCod, and the same device code is
                    ' passed.
                    strSql = "Delete * From AeleBase Where CodEle = ?"
                    With oCmd
                        .CommandText = strSql
                        .Parameters.Clear()
                        .Parameters.AddWithValue("CodEle", CStr(cbdDispositivos.SelectedValue))
                        Result = .ExecuteNonQuery()
                    End With
                    If Result > 0 And DtAeleBase IsNot Nothing Then
                        If DtAeleBase.Select("CodEle = '" & cbdDispositivos.SelectedValue & "'").Length > 0 Then
                            Dim aAreaRows As DataRow() = DtAeleBase.Select("CodEle = '" & cbdDispositivos.SelectedValue & "'")
                            For Each dRow As DataRow In aAreaRows
                                dRow.Delete()
                            Next
                        End If
                    End If
                    ' TObj rows are mirrored in DtDr, which is also filtered by CodEle.
                    strSql = "Delete * From TObj Where CodEle = ?"
                    With oCmd
                        .CommandText = strSql
                        .Parameters.Clear()
                        .Parameters.AddWithValue("CodEle", CStr(cbdDispositivos.SelectedValue))
                        Result = .ExecuteNonQuery()
                    End With
                    If Result > 0 And DtDr IsNot Nothing Then
                        If DtDr.Select("CodEle = '" & cbdDispositivos.SelectedValue & "'").Length > 0 Then
                            Dim aAreaRows As DataRow() = DtDr.Select("CodEle = '" & cbdDispositivos.SelectedValue & "'")
                            For Each dRow As DataRow In aAreaRows
                                dRow.Delete()
                            Next
                        End If
                    End If
                    ' The success message appears only after all four statements run. The device
                    ' list and both grids are then refilled, and all three panels are closed.
                    MsgBox("O registro e suas informações foram excluidas com sucesso !", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Exclusão de registro")
                    Call fillLstDr()
                    FillDtGrid_Prop()
                    FillDtGrid_Curva()
                    pnlCurve.Visible = False
                    pnlDisp.Visible = False
                    pnlProp.Visible = False
                Catch ex As Exception
                    ' Any exception from the deletes, cache updates or refills is passed to the
                    ' library error routine with this method's name, and the success message is
                    ' skipped.
                    LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "BtnDeleteDisp_Click", True, "", "suporte@fornecedor.example", Component_Library.ConnApower_)
                Finally
                    ' Runs whether or not an exception occurred and drops the reference to the
                    ' shared command.
                    oCmd = Nothing
                End Try
            End If
        End If
    End Sub
End Class
