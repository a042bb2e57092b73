' A Windows Forms editor for equipment records that hold a description, power, hours per day, days
' of use per month, monthly consumption and a default flag. On load, every record is fetched once
' through the shared BLL object into DtEquip. After that, reads, the lookup combo and post-save or
' post-delete updates all work against this in-memory table rather than querying again. Putting an
' ID in txtID_EQUIP triggers GALRAVAN_GetData, while the LoadInfo flag suppresses that reload
' whenever the form writes the ID itself. Changing power, hours or days recomputes the consumption
' field.
Imports Galravan.Library

Public Class frm_FotoV_Equip

    ''' <summary>
    ''' Shared backing field, so ID_FORM holds one value for all instances of the form even though
    ''' the property is an instance member.
    ''' </summary>
    Private Shared mVar_Id_Form As String
    Public Property ID_FORM() As String
        Get
            Return mVar_Id_Form
        End Get
        Set(ByVal value As String)
            mVar_Id_Form = value
        End Set
    End Property
    ''' <summary>
    ''' Stays empty and is passed to every CreateErrorGalravan call as the class name.
    ''' </summary>
    Private Shared mVar_NameClass As String = ""

    ''' <summary>
    ''' Shared, and each constructor replaces it, so all open instances use the BLL object created
    ''' most recently.
    ''' </summary>
    Private Shared ApwrFotoV_EquipBLL As JalriRa.ApwrFotoV_EquipBLL
    Private LibError As Galravan.Library.Log.LibraryError
    Private DtEquip As DataTable
    Private LibComp As Galravan.Library.Component.LibraryComponent

    ''' <summary>
    ''' When True, a change to txtID_EQUIP reloads that record; it is set False around writes the
    ''' form makes to the ID itself.
    ''' </summary>
    Private LoadInfo As Boolean = True
    Private Shared _TableName As String = "APWRFOTOV_EQUIP"

 
    Public Sub New()
        InitializeComponent()
        LibError = New Galravan.Library.Log.LibraryError
        LibComp = New Galravan.Library.Component.LibraryComponent
        ApwrFotoV_EquipBLL = New JalriRa.ApwrFotoV_EquipBLL
        DtEquip = New DataTable
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call GALRAVAN_SaveData()
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Prefixing "0" makes an empty box parse as 0, which GALRAVAN_DeleteData rejects; "12"
        ' becomes "012" and parses as 12.
        Call GALRAVAN_DeleteData(Int32.Parse("0" & txtID_EQUIP.Text))
    End Sub
    Private Sub btnCloseCons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseCons.Click
        pnlConsult.Visible = False
    End Sub
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' SelectedValue is non-numeric when nothing valid is chosen, so the user is told and focus
        ' is returned to the combo.
        If (Not IsNumeric(cboDES_EQUIP.SelectedValue)) Then
            MsgBox("Informe um registro de equipamento válido primeiro!", MsgBoxStyle.Information, "Registro inválido")
            cboDES_EQUIP.Focus()
            Return
        End If
        ' With LoadInfo True, this assignment fires txtID_EQUIP_TextChanged, which loads the
        ' chosen record into the fields.
        txtID_EQUIP.Text = cboDES_EQUIP.SelectedValue
        pnlConsult.Visible = False
    End Sub
    Private Sub btnConsult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsult.Click
        ' The combo is filled from DtEquip the first time the panel is opened, and only while it
        ' has no items.
        If (cboDES_EQUIP.Items.Count <= 0) Then
            Call GALRAVAN_FillCbo()
        End If
        pnlConsult.Visible = Not pnlConsult.Visible
        If (pnlConsult.Visible = True) Then
            pnlConsult.BringToFront()
        End If
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Disposing raises Disposed, whose handler below clears the module-level reference to this
        ' form.
        Me.Dispose(True)
    End Sub
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If (MsgBox("Deseja limpar os campos do formulário?", MsgBoxStyle.YesNo, "Limpar campos") = MsgBoxResult.No) Then
            Return
        End If
        ' Clearing also empties txtID_EQUIP; turning LoadInfo off stops that change from starting
        ' a lookup.
        LoadInfo = False
        Call GALRAVAN_ClearFields()
        txtDES_EQUIP.Focus()
        LoadInfo = True
    End Sub
    Private Sub frm_FotoV_Equip_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ModFramework2017.frm_FotoVEquip = Nothing
    End Sub
    Private Sub frm_FotoV_Equip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' ID 0 together with IDT_PADRAO "All" asks the select procedure for the whole list.
            ' Its result becomes the DtEquip cache that every other method reads and updates.
            ApwrFotoV_EquipBLL.ID_EQUIP = 0
            ApwrFotoV_EquipBLL.IDT_PADRAO = "All" ''Todos
            DtEquip = ApwrFotoV_EquipBLL.S_sp_APWRFOTOV_EQUIP()
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações do formulário - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frm_FotoV_Equip004", False, "", "suporte@support.example", False)
        End Try

    End Sub

    Private Sub cboDES_EQUIP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboDES_EQUIP.KeyPress
        ModFramework.AutoComplete(Me.cboDES_EQUIP, e, True, Nothing, False)
    End Sub

    Private Sub cboDES_EQUIP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDES_EQUIP.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Each of the three inputs recalculates consumption on every text change, including changes
    ''' made by GetData, ClearFields and ValidateFields.
    ''' </summary>
    Private Sub txtNUM_POT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNUM_POT.TextChanged
        GALRAVAN_CalcConsumo()
    End Sub

    Private Sub txtNUM_HORASDIA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNUM_HORASDIA.TextChanged
        GALRAVAN_CalcConsumo()
    End Sub

    Private Sub txtNUM_USOMES_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNUM_USOMES.TextChanged
        GALRAVAN_CalcConsumo()
    End Sub

    Private Sub txtID_EQUIP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtID_EQUIP.TextChanged
        ' Val reads the leading number, giving 0 for empty text. GetData then validates
        ' txtID_EQUIP.Text itself.
        If (LoadInfo) Then GALRAVAN_GetData(CInt(Val(txtID_EQUIP.Text)))
    End Sub

    Private Sub GALRAVAN_CalcConsumo()
        Try
            ' Fixed at 1, so this factor does not change the result.
            Dim NumVolts As Integer = 1
            Dim NumPot As Double = 0
            Dim NumMin As Double = 0
            Dim NumDias As Double = 0
            Dim NumTotKhW As Double = 0
            Dim LibFComp As New LibraryFComponent

            If (IsNumeric(txtNUM_POT.Text)) Then
                NumPot = txtNUM_POT.Text
            End If

            If (IsNumeric(txtNUM_HORASDIA.Text)) Then
                ' Hours are turned into minutes here and divided by 60 again below, so the net
                ' result is kW × hours/day × days.
                NumMin = (txtNUM_HORASDIA.Text * 60)
            End If

            If (IsNumeric(txtNUM_USOMES.Text)) Then
                NumDias = txtNUM_USOMES.Text
            End If

            ' Example: 1500 W, 2 h/day and 30 days give 1 × 1.5 × 120 × 30 / 60 = 90. A
            ' non-numeric input counts as 0, which makes the result 0.
            NumTotKhW = NumVolts * (NumPot / 1000) * NumMin * NumDias / 60

            ' Rounded for display to the number of decimals set in
            ' My.Settings.NumDigitsAfterDecimal.
            txtNUM_CONSUMO.Text = LibFComp.GALRAVAN_FormatDecimal(NumTotKhW, CInt(My.Settings.NumDigitsAfterDecimal))

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações de consumo mensal - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frm_FotoV_Equip005", False, "", "suporte@support.example", False)
        End Try
    End Sub
    Private Sub GALRAVAN_ClearFields(Optional ExcludeComponent As String = "")
        ' Only the form's direct children are visited; controls nested inside panels or other
        ' containers are not reset.
        For Each comp As Control In Me.Controls
            ' The exclusion match ignores case; the default empty name skips only a control whose
            ' Name is empty.
            If (comp.Name.ToLower = ExcludeComponent.ToLower) Then Continue For

            ' Matching uses the exact runtime type name, so subclasses with other names are left
            ' alone. Checkboxes reset to checked and combos to SelectedValue -1.
            Select Case comp.GetType.Name.ToLower
                Case "textbox".ToLower
                    CType(comp, TextBox).Text = ""

                Case "checkbox".ToLower
                    CType(comp, CheckBox).Checked = True

                Case "combobox".ToLower
                    CType(comp, ComboBox).SelectedValue = -1

            End Select
        Next
    End Sub
    Private Function GALRAVAN_ValidateFields() As Boolean
        If (txtDES_EQUIP.Text = "") Then
            MsgBox("Informe a descrição do equipamento que será criado!", MsgBoxStyle.Information, "Campo inválido")
            txtDES_EQUIP.Focus()
            Return False
        End If
        ' Commas become dots and apostrophes become acute accents before the description is saved
        ' or cached.
        txtDES_EQUIP.Text = txtDES_EQUIP.Text.Replace(",", ".").Replace("'", "´")

        ' Writing "0" into an input that actually changes fires CalcConsumo, which rewrites
        ' txtNUM_CONSUMO. The saved consumption therefore matches the value computed from the
        ' three inputs.
        If Not (IsNumeric(txtNUM_CONSUMO.Text)) Then txtNUM_CONSUMO.Text = "0"
        If Not (IsNumeric(txtNUM_HORASDIA.Text)) Then txtNUM_HORASDIA.Text = "0"
        If Not (IsNumeric(txtNUM_POT.Text)) Then txtNUM_POT.Text = "0"
        If Not (IsNumeric(txtNUM_USOMES.Text)) Then txtNUM_USOMES.Text = "0"


        Return True
    End Function
    Public Function GALRAVAN_GetData(CodReg As Int32)
        Try

            ' txtID_EQUIP is excluded from the clear so the ID that triggered this load survives.
            ' Clearing the three inputs also fires GALRAVAN_CalcConsumo.
            Call GALRAVAN_ClearFields(Me.txtID_EQUIP.Name.ToString)

            ' An ID that is non-numeric or not positive leaves the fields cleared and returns
            ' False.
            If Not (IsNumeric(txtID_EQUIP.Text)) Then Return False
            If (CDbl(txtID_EQUIP.Text) <= 0) Then Return False

            If (ApwrFotoV_EquipBLL Is Nothing) Then ApwrFotoV_EquipBLL = New JalriRa.ApwrFotoV_EquipBLL

            ' The filter is built from the ID text. If no row matches, (0) throws, and the Catch
            ' logs the error and returns False.
            Dim dr As DataRow = DtEquip.Select(ApwrFotoV_EquipBLL._ID_EQUIP & " = " & txtID_EQUIP.Text)(0)

            With ApwrFotoV_EquipBLL
                txtDES_EQUIP.Text = dr(._DES_EQUIP).ToString
                ' The stored consumption is shown only briefly; the three input assignments that
                ' follow each fire CalcConsumo, so the final value is recomputed from them.
                txtNUM_CONSUMO.Text = dr(._NUM_CONSUMO).ToString
                txtNUM_HORASDIA.Text = dr(._NUM_HORASDIA).ToString
                txtNUM_POT.Text = dr(._NUM_POT).ToString
                txtNUM_USOMES.Text = dr(._NUM_USOMES).ToString

                ' Only "F" unchecks the box; any other value, including an empty one, leaves it
                ' checked.
                If (dr(._IDT_PADRAO).ToString = "F") Then
                    chkPadrao.Checked = False
                Else
                    chkPadrao.Checked = True
                End If

            End With

            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações do registro - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frm_FotoV_Equip001", False, "", "suporte@support.example", False)
            Return False
        End Try
    End Function
    Public Function GALRAVAN_SaveData()
        Try
            pnlConsult.Visible = False
            If Not (GALRAVAN_ValidateFields()) Then Return False

            Dim IsNewRecord As Boolean = False

            ' An empty or zero ID means a new record. Only the confirmation text and the
            ' IsNewRecord flag differ between insert and edit.
            If Double.Parse("0" & txtID_EQUIP.Text) <= 0 Then
                If (MsgBox("Deseja SALVAR as informações relacionadas ao registro?", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No) Then
                    Return False
                End If
                IsNewRecord = True
            Else
                If (MsgBox("Deseja EDITAR as informações relacionadas ao registro?", MsgBoxStyle.YesNo, "Editar dados") = MsgBoxResult.No) Then
                    Return False
                End If
            End If

            Dim ValueID As Object = Nothing

            With ApwrFotoV_EquipBLL
                ' For a new record the ID sent to the insert/update procedure is 0.
                .ID_EQUIP = Int32.Parse("0" & txtID_EQUIP.Text)
                .DES_EQUIP = txtDES_EQUIP.Text
                .NUM_CONSUMO = txtNUM_CONSUMO.Text
                .NUM_HORASDIA = txtNUM_HORASDIA.Text
                .NUM_POT = txtNUM_POT.Text
                .NUM_USOMES = txtNUM_USOMES.Text
                If (chkPadrao.Checked = True) Then
                    .IDT_PADRAO = "T"
                Else
                    .IDT_PADRAO = "F"
                End If

                ' The procedure's return value is treated as the record ID. DtEquip is updated
                ' only when that value is numeric.
                ValueID = .IU_sp_APWRFOTOV_EQUIP
                If (IsNumeric(ValueID)) Then
                    LoadInfo = False
                    ' On insert, the returned ID is written to the textbox while LoadInfo is
                    ' False, so the form keeps its current fields instead of reloading them.
                    If (txtID_EQUIP.Text = "") Or (txtID_EQUIP.Text = "0") Then txtID_EQUIP.Text = CStr(ValueID)
                    LoadInfo = True

                    Dim dr As DataRow
                    If (IsNewRecord) Then
                        ' The new row is added to DtEquip so later loads, deletes and combo fills
                        ' find it without querying again.
                        dr = DtEquip.NewRow
                        dr(._ID_EQUIP) = txtID_EQUIP.Text
                    Else
                        ' BeginEdit here is paired with EndEdit below, so the existing cached row
                        ' takes all field changes as one edit.
                        dr = DtEquip.Select(._ID_EQUIP & " = " & txtID_EQUIP.Text)(0)
                        dr.BeginEdit()
                    End If

                    dr(._DES_EQUIP) = txtDES_EQUIP.Text
                    dr(._NUM_CONSUMO) = txtNUM_CONSUMO.Text
                    dr(._NUM_HORASDIA) = txtNUM_HORASDIA.Text
                    dr(._NUM_POT) = txtNUM_POT.Text
                    dr(._NUM_USOMES) = txtNUM_USOMES.Text

                    If (chkPadrao.Checked = True) Then
                        dr(._IDT_PADRAO) = "T"
                    Else
                        dr(._IDT_PADRAO) = "F"
                    End If

                    If (IsNewRecord) Then DtEquip.Rows.Add(dr) Else dr.EndEdit()
                End If

                MsgBox(ModSpda.msgbox_ConfirmSave, MsgBoxStyle.Information, ModSpda.msgbox_TitConfirmSave)
            End With


            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frm_FotoV_Equip002", False, "", "suporte@support.example", False)
            Return False
        End Try
    End Function
    Public Function GALRAVAN_DeleteData(CodReg As Int32)
        Try
            pnlConsult.Visible = False
            ' CodReg comes from btnDelete_Click's parse of the ID box; the procedure call below
            ' reads txtID_EQUIP.Text again.
            If (CodReg <= 0) Then
                MsgBox("Informe um registro válido a ser excluido primeiro!", MsgBoxStyle.Information, "Excluir dados")
                Return False
            End If

            If (MsgBox("Deseja EXCLUIR as informações relacionadas ao registro?" & vbCr & _
                       "Atenção: Após excluir informações do sistema não será possível acessá-las novamente. Confirme se deseja excluir realmente os dados em questão...", _
                       MsgBoxStyle.YesNo, "Excluir dados") = MsgBoxResult.No) Then
                Return False
            End If

            Dim ValueID As Object = Nothing

            If (ApwrFotoV_EquipBLL Is Nothing) Then ApwrFotoV_EquipBLL = New JalriRa.ApwrFotoV_EquipBLL
            ApwrFotoV_EquipBLL.ID_EQUIP = txtID_EQUIP.Text

            ValueID = ApwrFotoV_EquipBLL.D_sp_APWRFOTOV_EQUIP
            ' Any non-Nothing return counts as success. DataRow.Delete removes a row added in this
            ' session or marks a loaded row Deleted, and DataTable.Select skips both afterward.
            If Not (ValueID Is Nothing) Then
                Dim dr As DataRow = DtEquip.Select(ApwrFotoV_EquipBLL._ID_EQUIP & " = " & txtID_EQUIP.Text)(0)
                dr.Delete()

                ' Clearing empties txtID_EQUIP while LoadInfo is True. That fires GetData, which
                ' clears the fields again and returns False on the empty ID.
                Call GALRAVAN_ClearFields()
                MsgBox(ModSpda.msgbox_ConfirmDelete, MsgBoxStyle.Information, ModSpda.msgbox_TitConfirmDelete)
            End If
            txtDES_EQUIP.Focus()
            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frm_FotoV_Equip002", False, "", "suporte@support.example", False)
            Return False
        End Try
    End Function
    Public Function GALRAVAN_FillCbo()
        Try
            ' The old binding is detached and the items cleared first, then FillCombo is given
            ' DtEquip with the description and ID column names. btnSelect_Click reads the ID back
            ' through SelectedValue.
            cboDES_EQUIP.DataSource = Nothing
            cboDES_EQUIP.Items.Clear()

            If (LibComp Is Nothing) Then LibComp = New Galravan.Library.Component.LibraryComponent
            With LibComp
                .FillCombo(cboDES_EQUIP, DtEquip, ApwrFotoV_EquipBLL._DES_EQUIP, ApwrFotoV_EquipBLL._ID_EQUIP, True, True)
            End With

            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao povoar as informações relacionadas ao campo - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frm_FotoV_Equip003", False, "", "suporte@support.example", False)
            Return False
        End Try


    End Function
   
End Class
