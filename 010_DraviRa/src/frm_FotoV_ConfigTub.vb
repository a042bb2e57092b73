' Lets the user keep a comma-separated list of element codes, stored under section "Fotovoltaico",
' key "ListTubCode" of the application's ini file. On load, GALRAVAN_FillCbo fills the combo box
' from AeleBaseBLL and caches the rows in DtAeleBase. GALRAVAN_FillLstTub then filters that cache
' down to the codes in ListTubCode for the list box. Add and delete edit the ListTubCode string
' and refill the list from the cache. Close rebuilds the string from the list box items, writes it
' back to the ini file and disposes the form.
Imports System.Data.OleDb
Imports Galravan.Library.Db
Imports Galravan.Library.Log
Imports Galravan.Library.Component
Imports DraviRa.ModFramework

Imports JalriRa
Imports Galravan.Library.Relato

Public Class frm_FotoV_ConfigTub
    ''' <summary>
    ''' Shared, so a value set through ID_FORM on one instance is seen by every instance of this
    ''' form.
    ''' </summary>
    Shared mVar_Id_Form As String
    Shared mVar_NameClass As String = ""
    ''' <summary>
    ''' Shared as well; each constructor call replaces it, so all open instances use the object
    ''' created last.
    ''' </summary>
    Shared AeleBaseBLL As AeleBaseBLL
    Dim LibError As LibraryError
    Dim LibComp As LibraryComponent
    ''' <summary>
    ''' DtAeleBase is the cache that the list box is filtered from, so it must be loaded before
    ''' GALRAVAN_FillLstTub can show anything.
    ''' </summary>
    Dim DtAeleBase, DtAelePCONCEE, DtAelePCONCEL, DtAeleBaseFiltro As DataTable

    Public Sub New()
        InitializeComponent()

        LibError = New LibraryError
        LibComp = New LibraryComponent
        AeleBaseBLL = New AeleBaseBLL()
        DtAeleBase = New DataTable
        DtAelePCONCEE = New DataTable
        DtAelePCONCEL = New DataTable
        DtAeleBaseFiltro = New DataTable
    End Sub

    'Variáveis de ambiente
    Dim ListTubCode As String = Galravan_GetCfg("Fotovoltaico", "ListTubCode", ModSpda.Diretorio & My.Settings.File_IniApp)
    '************************

    Public Property ID_FORM() As String
        Get
            Return mVar_Id_Form
        End Get
        Set(ByVal Value As String)
            mVar_Id_Form = Value
        End Set
    End Property

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' A non-numeric selected value, such as when nothing is selected, is ignored. Example:
        ' with ListTubCode "12,40", picking 40 changes nothing, while picking 7 gives "12,40,7".
        ' The comma is added only when the string is not empty.
        If IsNumeric(cboTub.SelectedValue) Then
            If Not ListTubCode.Split(","c).Contains(CStr(cboTub.SelectedValue)) Then
                If ListTubCode.ToString <> "" Then ListTubCode += ","
                ListTubCode += cboTub.SelectedValue.ToString
                Call GALRAVAN_FillLstTub()
            End If
        End If
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If IsNumeric(lstTub.SelectedValue) Then
            If MsgBox("Deseja retira a tubulação " & lstTub.Text & " da lista de filtros para fotovoltaico?", MsgBoxStyle.YesNo, "Retirar da lista") = MsgBoxResult.No Then Exit Sub

            ' The string is rebuilt without every entry equal to the selected code. Example:
            ' "12,40,7" minus 40 gives "12,7", and removing the only code leaves "".
            Dim remainingCodes As New List(Of String)
            For Each CodTub As String In ListTubCode.Split(","c)
                If CodTub <> CStr(lstTub.SelectedValue) Then remainingCodes.Add(CodTub)
            Next
            ListTubCode = String.Join(",", remainingCodes)
            Call GALRAVAN_FillLstTub()
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Saves the list box contents rather than the in-memory string. Each item is selected in
        ' turn so that SelectedValue yields its code. Each selection also fires
        ' lstTub_SelectedIndexChanged, so the label ends up showing the last item.
        Dim idxListTub As Integer = 0
        ListTubCode = ""
        For idx As Integer = 0 To lstTub.Items.Count - 1
            lstTub.SelectedIndex = idxListTub
            If ListTubCode <> "" Then ListTubCode += ","
            ListTubCode += CStr(lstTub.SelectedValue)
            idxListTub += 1
        Next
        ' An empty list box writes an empty string, and this write happens before the form is
        ' disposed.
        Galravan_SetCfg("Fotovoltaico", "ListTubCode", ListTubCode, ModSpda.Diretorio & My.Settings.File_IniApp)

        Me.Dispose()
    End Sub

    Private Sub frm_FotoV_ConfigTub_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The order matters: the combo fill loads DtAeleBase, which the list fill then filters.
        Call GALRAVAN_FillCbo()

        Call GALRAVAN_FillLstTub()
    End Sub

    Private Sub cboTub_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboTub.KeyPress
        ModFramework.AutoComplete(cboTub, e, True, Nothing, False)
    End Sub

    Private Sub cboTub_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTub.SelectedIndexChanged
    End Sub

    Private Sub lstTub_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstTub.SelectedIndexChanged
        ' Copies the display text of the selected item into the label.
        lblTubSel.Text = lstTub.Text
    End Sub

    '''''''''''''''''''''I N I C I O    F U N C O E S''''''''''''''''''''''''''''
    Private Sub GALRAVAN_ClearFields(Optional ExcludeComponent As String = "")
        ' Only the form's top-level controls are visited, so controls inside containers are not
        ' reached. Types are matched by their exact type name, so subclasses are skipped. Note
        ' that check boxes are set to checked, not cleared.
        For Each ctrl As Control In Me.Controls
            If ctrl.Name.ToLower <> ExcludeComponent.ToLower Then
                Select Case ctrl.GetType.Name.ToLower
                    Case "textbox".ToLower : DirectCast(ctrl, TextBox).Text = ""
                    Case "checkbox".ToLower : DirectCast(ctrl, CheckBox).Checked = True
                    Case "combobox".ToLower : DirectCast(ctrl, ComboBox).SelectedValue = -1
                End Select
            End If
        Next
    End Sub

    Private Function GALRAVAN_ValidateFields() As Boolean

    End Function

    Public Function GALRAVAN_GetData(CodReg As Integer)
        Try

            ' Only clears the fields, so the result is True unless clearing throws.
            Call GALRAVAN_ClearFields()

            Return True
        Catch ex As Exception
            ' Errors are reported through LibError under code "frm001", and the function returns
            ' False instead of rethrowing.
            Call LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações do registro - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frm001", False, "", "suporte@example.com", False)
            Return False
        End Try
    End Function

    Public Function GALRAVAN_SaveData(CodReg As Integer)
        Try
            If Not GALRAVAN_ValidateFields() Then Return False

            '**********************************************
			'* INICIO: validação de INCLUSAO ou EDICAO
            '**********************************************
            If CodReg <= 0 Then
                ' A CodReg of zero or less counts as a new record and asks to save, while a
                ' positive code asks to edit. Answering No returns False.
                If MsgBox("Deseja SALVAR as informações relacionadas ao registro?", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then Return False
            Else
                If MsgBox("Deseja EDITAR as informações relacionadas ao registro?", MsgBoxStyle.YesNo, "Editar dados") = MsgBoxResult.No Then Return False
            End If

            Return True
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frm002", False, "", "suporte@example.com", False)
            Return False
        End Try
    End Function

    Public Function GALRAVAN_DeleteData(CodReg As Integer)
        Try
            ' Non-positive codes are rejected before any confirmation is shown.
            If CodReg <= 0 Then
                MsgBox("Informe um registro válido a ser excluido primeiro!", MsgBoxStyle.OkOnly, "Excluir dados")
                Return False
            End If

            ' Chr(13) breaks the message into lines. Answering No returns False before any command
            ' runs.
            If MsgBox("Deseja EXCLUIR as informações relacionadas ao registro?" & Chr(13) &
                      "Atenção: Após excluir informações do sistema não será possível acessá-las novamente. Confirme se deseja excluir realmente os dados em questão...",
                      MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then Return False

            '************************************************************
			'  SINTAXE de deletetar: caso normal sem parametro no sp
            '************************************************************
            Dim SQL As String = "Delete * From "
            SQL += " Where = " & CStr(CodReg)

            Dim CmdQuery As New OleDbCommand
            With CmdQuery
                .CommandText = SQL
                .CommandType = CommandType.Text
                ' Runs as a plain text command on the shared connection ConnApower_ from
                ' Component_Library.
                .Connection = Component_Library.ConnApower_
                Dim rowsAffected As Integer = .ExecuteNonQuery()
            End With
            'fim-cmd
            Return True
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frm002", False, "", "suporte@example.com", False)
            Return False
        End Try
    End Function

    'Fills Combobox Functions
    Public Function GALRAVAN_FillCbo()
        Try
            ' The class list comes from application settings, and so do the element codes assigned
            ' below.
            Dim CodClas As String = My.Settings.Ftv_ListClasTub 'Campo no qual lista as tubulações relacionadas para fotovoltaico

            If LibComp Is Nothing Then LibComp = New LibraryComponent
            If DtAeleBase Is Nothing Then DtAeleBase = New DataTable
            ' The database is queried only while the cache is empty. If the query returns no rows,
            ' every later call queries again.
            If DtAeleBase.Rows.Count <= 0 Then
                With AeleBaseBLL
                    .CODCLASLIST = CodClas
                    .CODELELIST = My.Settings.Ftv_CodEleAddTub
                    DtAeleBase = .S_sp_AeleBase_ListCodClas()
                End With
            End If

            ' Items show the _ELELEG column and carry the _CODELE value, which is what the button
            ' handlers read as SelectedValue.
            LibComp.FillCombo(cboTub, DtAeleBase, AeleBaseBLL._ELELEG, AeleBaseBLL._CODELE, True, True)

            Return True
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao povoar as informações relacionadas ao campo - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frm003", False, "", "suporte@example.com", False)
            Return False
        End Try
    End Function

    Public Function GALRAVAN_FillLstTub()
        Try
            '* Preenchendo listbox com todas as tubulações
            lstTub.DataSource = Nothing
            lstTub.Items.Clear()

            If DtAeleBase Is Nothing Then Return False

            Dim dv As New DataView(DtAeleBase)

            Dim rowFilterStr = ""
            ' Builds one quoted equality per code, joined by OR. Example: with "12,7" the filter
            ' becomes "<_CODELE> = '12' OR <_CODELE> = '7'". Codes absent from the cache simply
            ' match nothing. An empty ListTubCode splits into one empty code, which gives a single
            ' comparison with ''.
            For Each CodTub As String In ListTubCode.Split(",")
                If rowFilterStr <> "" Then rowFilterStr += " OR "
                rowFilterStr += AeleBaseBLL._CODELE & " = '" & CodTub & "'"
            Next
            dv.RowFilter = rowFilterStr

            ' ToTable copies only the rows that pass the filter into a new table for the list box.
            LibComp.FillListBox(lstTub, dv.ToTable, AeleBaseBLL._ELELEG, AeleBaseBLL._CODELE, False)

            Return True
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao povoar as informações relacionadas ao campo - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frm003", False, "", "suporte@example.com", False)
            Return False
        End Try
    End Function

    Public Function GALRAVAN_FillDT_AelePConCEE()
        Try
            ' The whole AelePCONCEE table is loaded once through ConnApower, and later calls reuse
            ' it unless it came back empty.
            If DtAelePCONCEE Is Nothing Then DtAelePCONCEE = New DataTable
            If DtAelePCONCEE.Rows.Count <= 0 Then
                Dim ads As New OleDbDataAdapter("Select * From AelePCONCEE", Component_Library.ConnApower)
                ads.Fill(DtAelePCONCEE)
            End If

            Return True
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao povoar as informações relacionadas a configurações de tub1 - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frm003", False, "", "suporte@example.com", False)
            Return False
        End Try
    End Function

    Public Function GALRAVAN_FillDT_AelePConCEL()
        Try
            ' Same caching rule as above, applied to the AelePCONCEL table.
            If DtAelePCONCEL Is Nothing Then DtAelePCONCEL = New DataTable
            If DtAelePCONCEL.Rows.Count <= 0 Then
                Dim ads As New OleDbDataAdapter("Select * From AelePCONCEL", Component_Library.ConnApower)
                ads.Fill(DtAelePCONCEL)
            End If

            Return True
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao povoar as informações relacionadas a configurações de tub2 - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frm003", False, "", "suporte@example.com", False)
            Return False
        End Try
    End Function

End Class
