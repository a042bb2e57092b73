' Handlers for the dimensioning form that turn combo choices and text entries into values on the
' shared circuit row Frm_Dimens.DrAeleCir, then rerun VerificaBDeCalcula when IsVerBDeCalc is set.
' Most text boxes follow one cycle. GotFocus stores the current number in OldValue, and any key
' other than Enter sets OldValue to -1. Enter, or leaving the box, runs a commit routine that
' defaults or validates the text, writes the column, and recalculates only when the text differs
' from OldValue. Combo handlers look up the selected code in a lookup DataTable, keep the matching
' row in a form field and copy values from it. OldValue is a single field shared by every box, so
' it only holds meaning for the box that last received focus.
Imports Galravan.CadSolution
Imports Galravan.Library.Component
Imports System.Data.Odbc
Imports Galravan.Library

Partial Public Class frmDimension
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Maps the layer combo index to CIRNROCA: index 1 gives 2, index 2 gives 3, index 3 gives -1,
    ''' and index 0 or anything else gives 1. The else branch also catches -1 when nothing is
    ''' selected. Nothing is written unless Repos is set, and exceptions go to the shared error
    ''' reporter with code frmDimension0021.
    ''' </summary>
    Private Sub cmbCamadas_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbCamadas.SelectedIndexChanged
        Dim Val As Integer
        Try

            If Repos Then
                If cmbCamadas.SelectedIndex = 2 Then
                    Val = 3
                ElseIf cmbCamadas.SelectedIndex = 1 Then
                    Val = 2
                ElseIf cmbCamadas.SelectedIndex = 3 Then
                    Val = -1
                Else
                    Val = 1
                End If

                ' BeginEdit and EndEdit bracket the write, so the proposed value is committed to
                ' the row before VerificaBDeCalcula reads it.
                Frm_Dimens.DrAeleCir.BeginEdit()
                Frm_Dimens.DrAeleCir("CIRNROCA") = Val
                Frm_Dimens.DrAeleCir.EndEdit()

                ' IsVerBDeCalc lets code that sets several controls at once suppress these
                ' per-control recalculations. The conductor handler below turns it off while it
                ' repositions.
                If IsVerBDeCalc Then VerificaBDeCalcula()
            End If

        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição na consulta de alteração de index - Camadas - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0021", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Each combo's KeyPress is passed to AutoComplete with the same arguments, so typing in the
    ''' list behaves the same across these combos.
    ''' </summary>
    Private Sub cbdProtecao_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cbdProtecao.KeyPress
        AutoComplete(cbdProtecao, e, True, , False)
    End Sub

    Private Sub cbdProtecao_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbdProtecao.SelectedIndexChanged
        Dim strSQL As String
        Try

            ' Skips the lookup when SelectedValue is not numeric, for example when nothing is
            ' selected, so the filter below is only built from a code.
            If Not IsNumeric(cbdProtecao.SelectedValue) Then Exit Sub

            ' tabAeleBaseProt_Reposition runs before the lookup, so the Select below reads the
            ' table as that routine leaves it.
            tabAeleBaseProt_Reposition()

            ' The code is wrapped in single quotes, so a selected value of 12 gives the filter
            ' CODELE = '12'.
            strSQL = "CODELE = '" + cbdProtecao.SelectedValue + "'"
            ' The filter runs twice, and the first run only checks that a match exists. With no
            ' match, DrAeleBaseProt keeps its previous row and no recalculation happens.
            If tabAeleBaseProt.Select(strSQL).Length > 0 Then
                DrAeleBaseProt = tabAeleBaseProt.Select(strSQL)(0)

                If IsVerBDeCalc Then VerificaBDeCalcula()

            End If

        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição na consulta de cbdProtecao - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0020", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

    Private Sub cmbQTensao_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbQTensao.KeyPress
        AutoComplete(cmbQTensao, e, True, , False)
    End Sub

    Private Sub cmbQTensao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbQTensao.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Index 0 writes 4 to CIRQTMAX and any other index writes 7. The same value goes to the
    ''' circuit row, to Dr when it is set, and into txtQTensao. Unlike the layer combo, this handler
    ''' is not gated by Repos.
    ''' </summary>
    Private Sub cmbQTensao_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmbQTensao.SelectedValueChanged
        Dim val As Double

        If cmbQTensao.SelectedIndex = 0 Then
            val = 4
        Else
            val = 7
        End If

        Frm_Dimens.DrAeleCir.BeginEdit()
        Frm_Dimens.DrAeleCir("CIRQTMAX") = val
        Frm_Dimens.DrAeleCir.EndEdit()

        ' Dr is optional here; it is only updated when it has been assigned.
        If Not Dr Is Nothing Then
            Dr.BeginEdit()
            Dr("CIRQTMAX") = val
            Dr.EndEdit()
        End If

        ' Setting the text here does not run txtQTensao's commit routine, because that only runs
        ' on Enter or focus loss; the row was already written above.
        txtQTensao.Text = val

        If IsVerBDeCalc Then VerificaBDeCalcula()
    End Sub

    Private Sub cbdSMin_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cbdSMin.KeyPress
        AutoComplete(cbdSMin, e, True, , False)
    End Sub

    Private Sub cbdSMin_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbdSMin.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Clears txtSMin first, so the box stays empty whenever the selection is not numeric or the
    ''' lookup table is missing or has no rows.
    ''' </summary>
    Private Sub cbdSMin_SelectedValueChanged(sender As Object, e As EventArgs) Handles cbdSMin.SelectedValueChanged
        Dim SMinCod As String
        txtSMin.Text = ""

        If Not IsNumeric(cbdSMin.SelectedValue) Then Exit Sub

        If Not tabAeleSMin_Original Is Nothing Then
            If tabAeleSMin_Original.Rows.Count > 0 Then
                SMinCod = "SMINCOD = '" + cbdSMin.SelectedValue + "'"
                ' Select returns the matching rows and (0) takes the first, so the selected
                ' SMINCOD must exist in tabAeleSMin_Original; the row is kept in DrAeleSMin and
                ' its SMINVAL is shown.
                DrAeleSMin = tabAeleSMin_Original.Select(SMinCod)(0)
                txtSMin.Text = DrAeleSMin("SMINVAL").ToString
            End If
        End If
    End Sub


    Private Sub cbdESQUEMA_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cbdESQUEMA.KeyPress
        AutoComplete(cbdESQUEMA, e, True, , False)
    End Sub

    Private Sub cbdESQUEMA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbdESQUEMA.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Every value change goes straight to CalculaEsquema, with no numeric guard, no Repos check
    ''' and no IsVerBDeCalc check.
    ''' </summary>
    Private Sub cbdESQUEMA_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cbdESQUEMA.SelectedValueChanged
        CalculaEsquema()
    End Sub

    Private Sub cbdMAN_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cbdMAN.KeyPress
        AutoComplete(cbdMAN, e, True, , False)
    End Sub

    Private Sub cbdMAN_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbdMAN.SelectedIndexChanged
    End Sub

    Private Sub cbdMAN_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cbdMAN.SelectedValueChanged

        Dim ManCod As String

        ' Acts only when Repos is set and the selection is a numeric code.
        If Not Repos Then Exit Sub

        If Not IsNumeric(cbdMAN.SelectedValue) Then Exit Sub

        If Not tabAeleMan Is Nothing Then
            ' The row count is checked on tabAeleMan.ToTable, while the lookup reads
            ' TabAeleMan_Original, so the selected CODMAN must be present in the latter.
            If tabAeleMan.ToTable.Rows.Count > 0 Then
                ManCod = "CODMAN = '" + cbdMAN.SelectedValue + "'"
                DrAeleMan = TabAeleMan_Original.Select(ManCod)(0)

                tabAeleMan_Reposition()

                ' LimpaAgrupamentos runs after the new row is chosen and repositioned, and before
                ' its values are copied onto the circuit row.
                LimpaAgrupamentos()

                With Frm_Dimens
                    .DrAeleCir.BeginEdit()
                    ' Copies MANCAT, MANREF and CODMAN from the chosen row into CIRMANCD,
                    ' CIRMANREF and CIRMANCOD in one edit.
                    .DrAeleCir("CIRMANCD") = DrAeleMan("MANCAT")
                    .DrAeleCir("CIRMANREF") = DrAeleMan("MANREF")
                    .DrAeleCir("CIRMANCOD") = DrAeleMan("CODMAN")
                    .DrAeleCir.EndEdit()

                End With

            End If

            ' The recalculation runs whenever tabAeleMan exists, even when it has no rows and
            ' nothing was copied.
            If IsVerBDeCalc Then VerificaBDeCalcula()
        End If

    End Sub

    Private Sub cbdCONDUTOR_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cbdCONDUTOR.KeyPress
        AutoComplete(cbdCONDUTOR, e, True, , False)
    End Sub

    Private Sub cbdCONDUTOR_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbdCONDUTOR.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Changing the conductor always recalculates, whatever IsVerBDeCalc was before; the selected
    ''' CODELE must exist in tabAeleBase for the (0) index.
    ''' </summary>
    Private Sub cbdCONDUTOR_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cbdCONDUTOR.SelectedValueChanged
        Dim EleCod As String = ""

        If Not IsNumeric(cbdCONDUTOR.SelectedValue) Then Exit Sub

        EleCod = "CODELE = '" + cbdCONDUTOR.SelectedValue + "'"
        DrAeleBase = tabAeleBase.Select(EleCod)(0)

        ' The flag is turned off so that any handler reached while tabAeleBase_Reposition runs
        ' skips its own recalculation; one explicit call follows instead.
        IsVerBDeCalc = False

        tabAeleBase_Reposition()

        VerificaBDeCalcula()

        ' The flag is restored to True unconditionally, even if it was False before this handler
        ' ran.
        IsVerBDeCalc = True

    End Sub

    ''' <summary>
    ''' Clamps the text to 0 through 100 before writing CIRHAR. For example, "120" becomes 100, "-5"
    ''' becomes 0 and an empty box becomes 0. Here it is reached from the Enter key path.
    ''' </summary>
    Private Sub txtHarmonicas_LostFocus1()
        ' OrElse keeps an empty string from reaching the numeric comparison, where it would not
        ' convert to a number.
        If txtHarmonicas.Text = "" OrElse txtHarmonicas.Text < 0 Then
            txtHarmonicas.Text = 0
        ElseIf txtHarmonicas.Text > 100 Then
            txtHarmonicas.Text = 100
        End If

        Frm_Dimens.DrAeleCir.BeginEdit()
        Frm_Dimens.DrAeleCir("CIRHAR") = CDbl(txtHarmonicas.Text)
        Frm_Dimens.DrAeleCir.EndEdit()

        ' The text is compared numerically with the focus snapshot. After any typed key OldValue
        ' is -1, so the commit counts as a change unless the box reads -1.
        If Not txtHarmonicas.Text = OldValue Then
            If IsVerBDeCalc Then VerificaBDeCalcula()
        End If
    End Sub

    ''' <summary>
    ''' An empty box, or one holding exactly "0", becomes 220 before parsing. Double.Parse uses the
    ''' current culture's number format.
    ''' </summary>
    Private Sub txtTensao_LostFocus()
        If txtTensao.Text = "" Or txtTensao.Text = "0" Then
            txtTensao.Text = 220
        End If

        Frm_Dimens.DrAeleCir.BeginEdit()
        Frm_Dimens.DrAeleCir("CIRTEN") = Double.Parse(txtTensao.Text)
        Frm_Dimens.DrAeleCir.EndEdit()

        If Not txtTensao.Text = OldValue Then
            If IsVerBDeCalc Then VerificaBDeCalcula()
        End If

    End Sub

    ''' <summary>
    ''' Snapshot taken on entry so the commit can tell whether the value really changed; an empty
    ''' box counts as 0.
    ''' </summary>
    Private Sub txtTensao_GotFocus(sender As Object, e As System.EventArgs) Handles txtTensao.GotFocus

        If Not txtTensao.Text = "" Then
            OldValue = CDbl(txtTensao.Text)
        Else
            OldValue = 0
        End If

    End Sub

    ''' <summary>
    ''' Enter commits at once without waiting for focus loss; any other key marks the value as
    ''' edited by setting OldValue to -1.
    ''' </summary>
    Private Sub txtTensao_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTensao.KeyPress
        If e.KeyChar = vbCr Then
            txtTensao_LostFocus()
        Else
            OldValue = -1
        End If

    End Sub

    Private Sub txtTensao_LostFocus(sender As Object, e As System.EventArgs) Handles txtTensao.LostFocus
        txtTensao_LostFocus()
    End Sub

    Private Sub txtTensao_TextChanged(sender As Object, e As System.EventArgs) Handles txtTensao.TextChanged
    End Sub

    Private Sub txtSMin_GotFocus(sender As Object, e As System.EventArgs) Handles txtSMin.GotFocus

        If Not txtSMin.Text = "" Then
            OldValue = CDbl(txtSMin.Text)
        Else
            OldValue = 0
        End If

    End Sub

    Private Sub txtSMin_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSMin.KeyPress

        If e.KeyChar = vbCr Then
            Me.TxtSMin_LostFocus()
        Else
            OldValue = -1
        End If

    End Sub

    ''' <summary>
    ''' An empty box is treated as 0. The value is passed to GravaSecaoMinima together with the
    ''' selected minimum-section code and the circuit row, and then compared numerically with the
    ''' focus snapshot.
    ''' </summary>
    Private Sub TxtSMin_LostFocus()
        Dim Val As Double

        If Not txtSMin.Text = "" Then
            Val = CDbl(txtSMin.Text)
        Else
            Val = 0
        End If

        GravaSecaoMinima(Frm_Dimens.DrAeleCir, cbdSMin.SelectedValue, Val)

        If Not Val = OldValue Then
            If IsVerBDeCalc Then VerificaBDeCalcula()
        End If

    End Sub

    Private Sub TxtSMin_LostFocus(sender As Object, e As System.EventArgs) Handles txtSMin.LostFocus
        TxtSMin_LostFocus()
    End Sub

    Private Sub txtSMin_TextChanged(sender As Object, e As System.EventArgs) Handles txtSMin.TextChanged
    End Sub

    ''' <summary>
    ''' Validates the maximum voltage drop before storing it in CIRQTMAX; invalid input is reverted
    ''' rather than stored.
    ''' </summary>
    Private Sub txtQTensao_LostFocus1()
        Dim ErrorDescription As String
        Dim ErrorTitle As String

        ' An empty box becomes 0, which then fails the range check and shows the message.
        If txtQTensao.Text = "" Then
            txtQTensao.Text = 0
        End If

        Try

            ' The valid range is above 0 and up to 100 inclusive: "4" passes, while "0" and "150"
            ' fail. Text that is not a number makes the comparison throw and lands in the Catch.
            If txtQTensao.Text <= 0 Or txtQTensao.Text > 100 Then
                ErrorTitle = "Queda de Tensão máxima inválida"
                ErrorDescription = "A Queda de Tensão máxima não pode ser 0% nem maior que 100%!"
                MsgBox(ErrorDescription, MsgBoxStyle.Information, ErrorTitle)

                ' Reverts to the value already stored in CIRQTMAX, or to 4 when the stored value
                ' is not numeric.
                If IsNumeric(Frm_Dimens.DrAeleCir("CIRQTMAX")) Then
                    txtQTensao.Text = Frm_Dimens.DrAeleCir("CIRQTMAX")
                Else
                    txtQTensao.Text = 4
                End If

                ' Focus is sent back to the box so the value can be corrected there.
                txtQTensao.Focus()
            Else
                Frm_Dimens.DrAeleCir.BeginEdit()
                Frm_Dimens.DrAeleCir("CIRQTMAX") = CDbl(txtQTensao.Text)
                Frm_Dimens.DrAeleCir.EndEdit()

                If Not txtQTensao.Text = OldValue Then
                    If IsVerBDeCalc Then VerificaBDeCalcula()
                End If

            End If

        Catch ex As Exception
            ' Conversion errors are shown with the exception message, and the box is reverted the
            ' same way as the range failure.
            MsgBox(ex.Message, MsgBoxStyle.Information, "Queda de Tensão máxima inválida")
            If IsNumeric(Frm_Dimens.DrAeleCir("CIRQTMAX")) Then
                txtQTensao.Text = Frm_Dimens.DrAeleCir("CIRQTMAX")
            Else
                txtQTensao.Text = 4
            End If
        End Try
    End Sub

    Private Sub txtQTensao_GotFocus(sender As Object, e As System.EventArgs) Handles txtQTensao.GotFocus

        If Not txtQTensao.Text = "" Then
            OldValue = CDbl(txtQTensao.Text)
        Else
            OldValue = 0
        End If

    End Sub

    Private Sub txtQTensao_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtQTensao.KeyPress
        If e.KeyChar = vbCr Then
            txtQTensao_LostFocus1()
        Else
            OldValue = -1
        End If

    End Sub

    Private Sub txtQTensao_LostFocus(sender As Object, e As System.EventArgs) Handles txtQTensao.LostFocus
        txtQTensao_LostFocus1()
    End Sub

    Private Sub txtQTensao_TextChanged(sender As Object, e As System.EventArgs) Handles txtQTensao.TextChanged
    End Sub

    ''' <summary>
    ''' An empty box or exactly "0" becomes 1, so CIRNCIRPCAM is never stored as zero from these two
    ''' inputs.
    ''' </summary>
    Private Sub txtNroCirPCamada_LostFocus1()
        If txtNroCirPCamada.Text = "" Or txtNroCirPCamada.Text = "0" Then
            txtNroCirPCamada.Text = 1
        End If

        Frm_Dimens.DrAeleCir.BeginEdit()
        Frm_Dimens.DrAeleCir("CIRNCIRPCAM") = CDbl(txtNroCirPCamada.Text)
        Frm_Dimens.DrAeleCir.EndEdit()

        If Not txtNroCirPCamada.Text = OldValue Then
            If IsVerBDeCalc Then VerificaBDeCalcula()
        End If
    End Sub

    Private Sub txtNroCirPCamada_GotFocus(sender As Object, e As System.EventArgs) Handles txtNroCirPCamada.GotFocus

        If Not txtNroCirPCamada.Text = "" Then
            OldValue = CDbl(txtNroCirPCamada.Text)
        Else
            OldValue = 0
        End If

    End Sub

    Private Sub txtNroCirPCamada_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNroCirPCamada.KeyPress
        ' The key goes through Trata_Keypress before the Enter check, so whatever that helper does
        ' to e takes effect first.
        Call Trata_Keypress(e, True, True, True, True, False, False)

        If e.KeyChar = vbCr Then
            txtNroCirPCamada_LostFocus1()
        Else
            OldValue = -1
        End If

    End Sub

    Private Sub txtNroCirPCamada_LostFocus(sender As Object, e As System.EventArgs) Handles txtNroCirPCamada.LostFocus
        txtNroCirPCamada_LostFocus1()
    End Sub

    Private Sub txtNroCirPCamada_TextChanged(sender As Object, e As System.EventArgs) Handles txtNroCirPCamada.TextChanged
    End Sub

    ''' <summary>
    ''' This box has GotFocus and LostFocus handlers but no KeyPress handler, so it commits only on
    ''' focus loss and compares against the focus snapshot.
    ''' </summary>
    Private Sub txtNroCircuitos_GotFocus(sender As Object, e As System.EventArgs) Handles txtNroCircuitos.GotFocus


        If Not txtNroCircuitos.Text = "" Then
            OldValue = CDbl(txtNroCircuitos.Text)
        Else
            OldValue = 0
        End If

    End Sub

    Private Sub txtNroCircuitos_LostFocus(sender As Object, e As System.EventArgs) Handles txtNroCircuitos.LostFocus
        txtNroCircuitos_LostFocus1()
    End Sub

    ''' <summary>
    ''' An empty box or exactly "0" becomes 1 before the value is written to CIRNCIR.
    ''' </summary>
    Private Sub txtNroCircuitos_LostFocus1()
        If txtNroCircuitos.Text = "" Or txtNroCircuitos.Text = "0" Then
            txtNroCircuitos.Text = 1
        End If

        Frm_Dimens.DrAeleCir.BeginEdit()
        Frm_Dimens.DrAeleCir("CIRNCIR") = CDbl(txtNroCircuitos.Text)
        Frm_Dimens.DrAeleCir.EndEdit()

        If Not txtNroCircuitos.Text = OldValue Then
            If IsVerBDeCalc Then VerificaBDeCalcula()
        End If
    End Sub

    Private Sub txtNroCamadasHoriz_GotFocus(sender As Object, e As System.EventArgs) Handles txtNroCamadasHoriz.GotFocus
        If Not txtNroCamadasHoriz.Text = "" Then
            OldValue = CDbl(txtNroCamadasHoriz.Text)
        Else
            OldValue = 0
        End If

    End Sub

    Private Sub txtNroCamadasHoriz_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtNroCamadasHoriz.KeyPress
        Call Trata_Keypress(e, True, True, True, True, False, False)

        If e.KeyChar = vbCr Then
            txtNroCamadasHoriz_LostFocus1()
        Else
            OldValue = -1
        End If

    End Sub

    ''' <summary>
    ''' An empty box or exactly "0" becomes 1 before the value is written to CIRNCAMHORIZ.
    ''' </summary>
    Private Sub txtNroCamadasHoriz_LostFocus1()
        If txtNroCamadasHoriz.Text = "" Or txtNroCamadasHoriz.Text = "0" Then
            txtNroCamadasHoriz.Text = 1
        End If

        Frm_Dimens.DrAeleCir.BeginEdit()
        Frm_Dimens.DrAeleCir("CIRNCAMHORIZ") = CDbl(txtNroCamadasHoriz.Text)
        Frm_Dimens.DrAeleCir.EndEdit()

        If Not txtNroCamadasHoriz.Text = OldValue Then
            If IsVerBDeCalc Then VerificaBDeCalcula()
        End If
    End Sub

    Private Sub txtNroCamadasHoriz_LostFocus(sender As Object, e As System.EventArgs) Handles txtNroCamadasHoriz.LostFocus
        txtNroCamadasHoriz_LostFocus1()
    End Sub

    Private Sub txtNroCamadasHoriz_TextChanged(sender As Object, e As System.EventArgs) Handles txtNroCamadasHoriz.TextChanged
    End Sub

    Private Sub txtHarmonicas_GotFocus(sender As Object, e As System.EventArgs) Handles txtHarmonicas.GotFocus
        If Not txtHarmonicas.Text = "" Then
            OldValue = CDbl(txtHarmonicas.Text)
        Else
            OldValue = 0
        End If
    End Sub

    Private Sub txtHarmonicas_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtHarmonicas.KeyPress
        If e.KeyChar = vbCr Then
            txtHarmonicas_LostFocus1()
        Else
            OldValue = -1
        End If
    End Sub

    Private Sub txtHarmonicas_TextChanged(sender As Object, e As System.EventArgs) Handles txtHarmonicas.TextChanged
    End Sub

    Private Sub txtLen_GotFocus(sender As Object, e As System.EventArgs) Handles txtLen.GotFocus
        If Not txtLen.Text = "" Then
            OldValue = CDbl(txtLen.Text)
        Else
            OldValue = 0
        End If
    End Sub

    ''' <summary>
    ''' An empty box becomes 0. Prefixing "0" before parsing lets a leading decimal point parse:
    ''' ".5" becomes "0.5", and "12" becomes "012", which is still 12.
    ''' </summary>
    Private Sub txtLen_LostFocus()
        If txtLen.Text = "" Then
            txtLen.Text = 0
        End If

        Frm_Dimens.DrAeleCir.BeginEdit()
        Frm_Dimens.DrAeleCir("CIRLEN") = Double.Parse("0" & txtLen.Text)
        Frm_Dimens.DrAeleCir.EndEdit()

        If Not txtLen.Text = OldValue Then
            If IsVerBDeCalc Then VerificaBDeCalcula()
        End If
    End Sub

    Private Sub txtLen_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLen.KeyPress
        If e.KeyChar = vbCr Then
            txtLen_LostFocus()
        Else
            OldValue = -1
        End If

    End Sub

    Private Sub txtLen_LostFocus1(sender As Object, e As System.EventArgs) Handles txtLen.LostFocus
        txtLen_LostFocus()
    End Sub

    Private Sub txtLen_TextChanged(sender As Object, e As System.EventArgs) Handles txtLen.TextChanged
    End Sub

    ''' <summary>
    ''' Validates the correction factor stored in CIRFCORIN: an empty box becomes 1, and a value
    ''' must be greater than 0 to be stored.
    ''' </summary>
    Private Sub txtFator_LostFocus()
        Dim ErrorDescription As String
        Dim ErrorTitle As String

        Try
            If txtFator.Text = "" Then
                txtFator.Text = 1
            End If

            ' "0" or "-1" fails and is reverted to the stored CIRFCORIN, or to 1 when that is not
            ' numeric. "0.8" passes. Non-numeric text throws and is reported with code
            ' frmDimension0035, leaving the text as typed.
            If txtFator.Text <= 0 Then
                ErrorTitle = "Fator de Correção inválido"
                ErrorDescription = "O Fator de Correção da Corrente Nominal do Disjuntor deve ser maior que zero!"
                MsgBox(ErrorDescription, MsgBoxStyle.Information, ErrorTitle)

                If IsNumeric(Frm_Dimens.DrAeleCir("CIRFCORIN")) Then
                    txtFator.Text = Frm_Dimens.DrAeleCir("CIRFCORIN")
                Else
                    txtFator.Text = 1
                End If

                txtFator.Focus()
            Else
                Frm_Dimens.DrAeleCir.BeginEdit()
                Frm_Dimens.DrAeleCir("CIRFCORIN") = CDbl(txtFator.Text)
                Frm_Dimens.DrAeleCir.EndEdit()

                If Not txtFator.Text = OldValue Then
                    If IsVerBDeCalc Then VerificaBDeCalcula()
                End If

            End If

        Catch ex As Exception
            CreateErrorGalravan(ex, "Restrição lostfocus - Fator - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0035", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

    Private Sub txtFator_GotFocus(sender As Object, e As System.EventArgs) Handles txtFator.GotFocus
        If Not txtFator.Text = "" Then
            OldValue = CDbl(txtFator.Text)
        Else
            OldValue = 0
        End If

    End Sub

    Private Sub txtFator_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFator.KeyPress

        If e.KeyChar = vbCr Then
            txtFator_LostFocus()
        Else
            OldValue = -1
        End If

    End Sub

    Private Sub txtFator_LostFocus1(sender As Object, e As System.EventArgs) Handles txtFator.LostFocus
        txtFator_LostFocus()
    End Sub

    Private Sub txtFator_TextChanged(sender As Object, e As System.EventArgs) Handles txtFator.TextChanged
    End Sub

    Private Sub txtCCircuito_GotFocus(sender As Object, e As System.EventArgs) Handles txtCCircuito.GotFocus

        If Not txtCCircuito.Text = "" Then
            ' The same "0" prefix as txtLen, so a leading decimal point still parses into the
            ' snapshot.
            OldValue = Double.Parse("0" & txtCCircuito.Text)
        Else
            OldValue = 0
        End If

    End Sub

    Private Sub txtCCircuito_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCCircuito.KeyPress
        If e.KeyChar = vbCr Then
            Call LosttxtFocus_CCircuito()
        Else
            OldValue = -1
        End If
    End Sub

    ''' <summary>
    ''' Public commit routine for the short-circuit box: an empty box becomes 0, the value goes to
    ''' CIRVALCC, and the function returns True on every path.
    ''' </summary>
    Public Function LosttxtFocus_CCircuito() As Boolean
        If txtCCircuito.Text = "" Then
            txtCCircuito.Text = 0
        End If

        Frm_Dimens.DrAeleCir.BeginEdit()
        Frm_Dimens.DrAeleCir("CIRVALCC") = CDbl(txtCCircuito.Text)
        Frm_Dimens.DrAeleCir.EndEdit()

        If Not txtCCircuito.Text = OldValue Then
            If IsVerBDeCalc Then VerificaBDeCalcula()
        End If

        Return True
    End Function

    Private Sub txtCCircuito_LostFocus(sender As Object, e As System.EventArgs) Handles txtCCircuito.LostFocus
        Call LosttxtFocus_CCircuito()
    End Sub

    Private Sub txtCCircuito_TextChanged(sender As Object, e As System.EventArgs) Handles txtCCircuito.TextChanged
    End Sub

    ''' <summary>
    ''' The button's own text holds the panel state: "+" shows the extra panel and brings it to the
    ''' front, while "-" hides it.
    ''' </summary>
    Private Sub cmdMaioresInformacoes_Click(sender As Object, e As System.EventArgs) Handles cmdMaioresInformacoes.Click

        If cmdMaioresInformacoes.Text = "+" Then

            Me.panMaioresInformacoes.Visible = True
            Me.panMaioresInformacoes.BringToFront()
            cmdMaioresInformacoes.Text = "-"

        Else
            Me.panMaioresInformacoes.Visible = False
            cmdMaioresInformacoes.Text = "+"
        End If

    End Sub

    ''' <summary>
    ''' Fills the temperature combo with 11 entries, from 10 to 60 in steps of 5. Clearing first
    ''' keeps repeated calls from duplicating the list.
    ''' </summary>
    Private Sub TemperaturasCom()
        cmbTemperatura.Items.Clear()
        cmbTemperatura.Items.Add("10")
        cmbTemperatura.Items.Add("15")
        cmbTemperatura.Items.Add("20")
        cmbTemperatura.Items.Add("25")
        cmbTemperatura.Items.Add("30")
        cmbTemperatura.Items.Add("35")
        cmbTemperatura.Items.Add("40")
        cmbTemperatura.Items.Add("45")
        cmbTemperatura.Items.Add("50")
        cmbTemperatura.Items.Add("55")
        cmbTemperatura.Items.Add("60")
    End Sub

    ''' <summary>
    ''' Binds cboDR to TabAELEDPDR, showing DESCDR and using CODDR as the value; the helper object
    ''' is released right after filling.
    ''' </summary>
    Private Sub CreateCboDR()
        Dim objSdCombo As LibraryComponent

        objSdCombo = New LibraryComponent
        objSdCombo.FillCombo(Me.cboDR, TabAELEDPDR, "DESCDR", "CODDR", False, True)
        objSdCombo = Nothing

    End Sub

End Class
