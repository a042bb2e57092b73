' Maintains city records, each with angles, efficiency, orientation, country, a solar mean and
' twelve monthly radiation values. Load fills two in-memory tables: DtCidade feeds the field
' lookups and the city combo, and DtCidadeRad feeds the month grid, filtered by city. The id text
' box drives the form, because any change to it runs GALRAVAN_GetData to fill the fields and then
' rebuilds or clears the month grid. Saving writes the city first, puts the returned id in that
' box, copies the change into DtCidade and then rewrites the months. Deleting removes the city and
' then its months, and reloads the month table.
Imports Galravan.Library.Log
Imports Galravan.Library.Component
Imports System.Data.SqlClient
Imports Galravan.Library.Relato

Public Class frm_FotoV_Cidade
    ''' <summary>
    ''' Shared backing field, so there is one value per class rather than per window, and it
    ''' outlives a closed form until it is set again. btnClose_Click compares it, ignoring case,
    ''' with "initialdata".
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
    ''' Both BLL fields are Shared. The constructor and the null checks assign them through Me,
    ''' which replaces the object for every instance. ID_CIDADE is set on each one before every
    ''' query or delete, because the last value carries over between calls.
    ''' </summary>
    Private Shared ApwrFotoV_CidadeBLL As JalriRa.ApwrFotoV_CidadeBLL
    Private Shared ApwrFotoV_CidadeRadBLL As JalriRa.ApwrFotoV_CidadeRadBLL
    ''' <summary>
    ''' Shared city id. When it is above zero at Load, it is written into the id box, which loads
    ''' that city. Because it is Shared, a value set before one opening is still there at the next.
    ''' </summary>
    Private Shared mVar_Id_Cidade As Integer
    Public Property ID_CIDADE() As Integer
        Get
            Return mVar_Id_Cidade
        End Get
        Set(ByVal value As Integer)
            mVar_Id_Cidade = value
        End Set
    End Property

    ''' <summary>
    ''' Passed as the class name to every error-log call, and it stays empty here.
    ''' </summary>
    Private Shared mVar_NameClass As String = ""
    Private LibError As LibraryError
    Private LibComp As LibraryComponent
    ''' <summary>
    ''' Cached city table. GetData looks rows up in it, FillCbo binds it, and SaveData and
    ''' DeleteData edit it directly so that no re-query is needed.
    ''' </summary>
    Private DtCidade As DataTable
    Private LibReg As LibraryRegister
    ''' <summary>
    ''' While this is False, GALRAVAN_GetData returns at once without clearing or filling anything.
    ''' Only GALRAVAN_SaveData turns it off, and only while it writes a new id into the box.
    ''' </summary>
    Private LoadInfo As Boolean = True
    ''' <summary>
    ''' Creates the helpers and two empty tables so that the later Is Nothing checks pass before
    ''' Load replaces the tables with query results.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.LibError = New LibraryError()
        Me.LibComp = New LibraryComponent()
        Me.ApwrFotoV_CidadeBLL = New JalriRa.ApwrFotoV_CidadeBLL()
        Me.ApwrFotoV_CidadeRadBLL = New JalriRa.ApwrFotoV_CidadeRadBLL()
        Me.LibReg = New LibraryRegister()
        Me.DtCidade = New DataTable()
        Me.DtCidadeRad = New DataTable()
    End Sub

    ''' <summary>
    ''' The 0 passed here is not read by GALRAVAN_SaveData. The record is chosen by the id box.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        GALRAVAN_SaveData(0)
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        GALRAVAN_DeleteData()
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Dim resp As MsgBoxResult
        ' A No answer leaves the form unchanged. On Yes, the direct text boxes, check boxes and
        ' combos are reset, and focus goes to the description.
        resp = MsgBox("Deseja limpar os campos do formulário para novo cadastro?", vbYesNo, "Limpar campos")
        If resp = vbNo Then
            Exit Sub
        End If
        Call GALRAVAN_ClearFields()
        Me.txtDES_CIDADE.Focus()
    End Sub

    Private Sub btnConsult_Click(sender As Object, e As EventArgs) Handles btnConsult.Click
        ' Each time the panel opens, the combo is rebound from DtCidade, so it includes cities
        ' added or edited since it was last shown.
        Me.pnlCidade.Visible = Not Me.pnlCidade.Visible
        If Me.pnlCidade.Visible Then
            Call GALRAVAN_FillCbo()
        End If

    End Sub

    Private Sub btnClosePnl_Click(sender As Object, e As EventArgs) Handles btnClosePnl.Click
        Me.pnlCidade.Visible = False
    End Sub

    Private Sub btnSelCid_Click(sender As Object, e As EventArgs) Handles btnSelCid.Click
        If Not IsNumeric(cboCidade.SelectedValue) Then
            MsgBox("Informe uma cidade válida primeiro!", vbOKOnly + vbInformation, "Cidade inválida")
            Me.cboCidade.Focus()
            Exit Sub
        End If
        ' Writing the id raises txtID_CIDADE_TextChanged, which loads that city's fields and month
        ' grid. The value is checked as numeric first because that handler converts it.
        Me.txtID_CIDADE.Text = cboCidade.SelectedValue
        Me.pnlCidade.Visible = False
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' A tag that was never set becomes empty so that ToLower is not called on Nothing.
        If mVar_Id_Form Is Nothing Then mVar_Id_Form = ""
        Select Case mVar_Id_Form.ToLower
            Case "initialdata".ToLower
                ' Only when the form was opened for the initial-data form, a numeric id is present
                ' and that form exists, the city combo on that form is set to this id.
                If IsNumeric(Me.txtID_CIDADE.Text) Then
                    If Not frm_FotoVInitialData Is Nothing Then
                        frm_FotoVInitialData.cboCidade.SelectedValue = Me.txtID_CIDADE.Text
                    End If
                End If
        End Select
        ' Closing always reports Cancel. Dispose(True) ends the form, which raises the Disposed
        ' handler below.
        Me.DialogResult = DialogResult.Cancel
        Call Dispose(True)
    End Sub

    Private Sub frm_FotoV_Cidade_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Clears the frm_FotoVCidade reference so that it no longer points at this disposed
        ' window.
        frm_FotoVCidade = Nothing
    End Sub

    Private Sub frm_FotoV_Cidade_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            If Me.ApwrFotoV_CidadeBLL Is Nothing Then Me.ApwrFotoV_CidadeBLL = New JalriRa.ApwrFotoV_CidadeBLL()
            With Me.ApwrFotoV_CidadeBLL
                ' ID_CIDADE 0 is the value every full reload in this class sends. The cached
                ' tables are then filtered by id in memory.
                .ID_CIDADE = 0
                Me.DtCidade = .S_sp_APWRFOTOV_CIDADE()
            End With
            If Me.ApwrFotoV_CidadeRadBLL Is Nothing Then Me.ApwrFotoV_CidadeRadBLL = New JalriRa.ApwrFotoV_CidadeRadBLL()
            With Me.ApwrFotoV_CidadeRadBLL
                .ID_CIDADE = 0
                Me.DtCidadeRad = .S_sp_APWRFOTOV_CIDADERAD()
            End With
            ' The preset id is written only after both tables are loaded, because the TextChanged
            ' handler it raises reads DtCidade and DtCidadeRad.
            If mVar_Id_Cidade > 0 Then
                Me.txtID_CIDADE.Text = mVar_Id_Cidade
            End If
        Catch ex As Exception
            ' The error is logged rather than rethrown, so the form still opens with whichever
            ' table did load.
            Me.LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações do formulário de cidades - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub

    Private Sub cboCidade_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboCidade.KeyPress
        ' Keys typed into either combo are passed to the shared AutoComplete helper.
        Call AutoComplete(Me.cboCidade, e, True, Nothing, False)
    End Sub

    Private Sub cboCidade_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCidade.SelectedIndexChanged

    End Sub

    Private Sub cboOrientacao_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboDES_ORIENT.KeyPress
        Call AutoComplete(Me.cboDES_ORIENT, e, True, Nothing, False)
    End Sub

    Private Sub cboOrientacao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDES_ORIENT.SelectedIndexChanged

    End Sub

    Private Sub txtID_CIDADE_TextChanged(sender As Object, e As EventArgs) Handles txtID_CIDADE.TextChanged
        ' "0" is put in front so that an empty box converts to 0; for example, "" gives CInt("0")
        ' = 0. GetData ignores this argument and reads the box text itself.
        Call GALRAVAN_GetData(CInt("0" & Me.txtID_CIDADE.Text))

        ' A numeric id hides the info panel and rebuilds the month grid for that id. Anything
        ' else, including an empty box, shows the panel and empties the grid.
        If IsNumeric(Me.txtID_CIDADE.Text) Then
            Me.pnlInfo.Visible = False
            Call GALRAVAN_ClearDGRadiacao()
        Else
            Me.pnlInfo.Visible = True
            Me.GridRadiacao.DataSource = Nothing
            Me.GridRadiacao.Rows.Clear()

        End If

    End Sub
    ''' <summary>
    ''' Visits only the form's direct child controls and matches types by exact class name, so
    ''' controls inside containers and subclassed controls are not touched. The control whose Name
    ''' equals ExcludeComponent, ignoring case, is skipped, which is how GetData keeps the id box.
    ''' Check boxes are set to checked, and combos get SelectedValue -1.
    ''' </summary>
    Private Sub GALRAVAN_ClearFields(Optional ExcludeComponent As String = "")
        Dim ctrl As Control
        Dim TypeCtrl As String
        For Each ctrl In Me.Controls
            If ctrl.Name.ToLower <> ExcludeComponent.ToLower Then
                TypeCtrl = ctrl.GetType.Name.ToLower
                If TypeCtrl = "textbox".ToLower Then
                    CType(ctrl, TextBox).Text = ""
                Else
                    If TypeCtrl = "checkbox".ToLower Then
                        CType(ctrl, CheckBox).Checked = True
                    Else
                        If TypeCtrl = "combobox".ToLower Then
                            CType(ctrl, ComboBox).SelectedValue = -1
                        End If
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' The checks run in order and stop at the first failure, focusing that field. The solar angle
    ''' and efficiency reject non-numbers and the exact text "0", so "0.0" still passes, while the
    ''' ideal angle may be any number. A blank solar mean is filled from the Ftv_MediaSolar setting,
    ''' so this check also changes the form.
    ''' </summary>
    Private Function GALRAVAN_ValidateFields() As Boolean
        If Me.txtDES_CIDADE.Text = "" Then
            MsgBox("Informe uma descrição válida primeiro para a cidade a ser cadastrada!", vbOKOnly + vbInformation, "Cidade inválida")
            Me.txtDES_CIDADE.Focus()
            Return False
        End If
        If Not IsNumeric(Me.txtNUM_ANGSOL.Text) Or Me.txtNUM_ANGSOL.Text = "0" Then
            MsgBox("Informe um ângulo válido para o campo primeiro!", vbOKOnly + vbInformation, "Ângulo inválido")
            Me.txtNUM_ANGSOL.Focus()
            Return False
        End If
        If Not IsNumeric(Me.txtNUM_EFICIENCIA.Text) Or Me.txtNUM_EFICIENCIA.Text = "0" Then
            MsgBox("Informe a taxa de eficiência para o campo primeiro!", vbOKOnly + vbInformation, "Eficiência inválida")
            Me.txtNUM_EFICIENCIA.Focus()
            Return False
        End If

        If Not IsNumeric(Me.txtNUM_ANGULO.Text) Then
            MsgBox("Informe o ângulo ideal de instalação da cidade primeiro!", vbOKOnly + vbInformation, "Ângulo inválido")
            Me.txtNUM_ANGULO.Focus()
            Return False
        End If

        If Me.txtNUM_MEDIASOLAR.Text = "" Then Me.txtNUM_MEDIASOLAR.Text = My.Settings.Ftv_MediaSolar

        Return True

    End Function
    ''' <summary>
    ''' Returns False without loading when LoadInfo is off, when the id is not a number, or when it
    ''' is zero or less. In every other case the fields except the id box are cleared first. If no
    ''' cached row matches the id, indexing with (0) throws, the error is logged and False is
    ''' returned. With no declared type, the result is an Object that holds a Boolean.
    ''' </summary>
    Public Function GALRAVAN_GetData(CodReg As Integer)
        Try
            If Not Me.LoadInfo Then Return False
            Call GALRAVAN_ClearFields(Me.txtID_CIDADE.Name.ToString)
            If Me.ApwrFotoV_CidadeBLL Is Nothing Then Me.ApwrFotoV_CidadeBLL = New JalriRa.ApwrFotoV_CidadeBLL()
            If Not IsNumeric(Me.txtID_CIDADE.Text) Then Return False
            If CDbl(Me.txtID_CIDADE.Text) <= 0 Then Return False
            With Me.ApwrFotoV_CidadeBLL
                ' For example, id "15" builds the filter "<id column> = 15". The stored BIDEAL
                ' value goes to the ideal-angle box txtNUM_ANGULO.
                Dim dtrSelect As DataRow = Me.DtCidade.Select(._ID_CIDADE & " = " & Me.txtID_CIDADE.Text)(0)
                Me.txtDES_CIDADE.Text = dtrSelect(._DES_CIDADE).ToString
                Me.txtDES_PAIS.Text = dtrSelect(._DES_PAIS).ToString
                Me.txtNUM_ANGSOL.Text = dtrSelect(._NUM_ANGSOL).ToString
                Me.txtNUM_EFICIENCIA.Text = dtrSelect(._NUM_EFICIENCIA).ToString
                Me.txtNUM_ANGULO.Text = dtrSelect(._NUM_BIDEAL).ToString
                Me.txtNUM_MEDIASOLAR.Text = dtrSelect(._NUM_MEDIASOLAR).ToString
                Me.cboDES_ORIENT.Text = dtrSelect(._DES_ORIENT).ToString
            End With

            Return True
        Catch ex As Exception
            Me.LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Cidade001", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function


    Private DtCidadeRad As DataTable
    ''' <summary>
    ''' Rewrites the current city's months from the grid: one BLL delete for the city, then one
    ''' insert or update per grid row. CInt on the id box throws unless it holds an integer, and
    ''' that error is logged with False returned.
    ''' </summary>
    Public Function GALRAVAN_SaveDataRad()
        Try
            Dim RowsSave = 0
            If Me.ApwrFotoV_CidadeRadBLL Is Nothing Then Me.ApwrFotoV_CidadeRadBLL = New JalriRa.ApwrFotoV_CidadeRadBLL()
            With Me.ApwrFotoV_CidadeRadBLL
                .ID_CIDADE = CInt(Me.txtID_CIDADE.Text)
                .DES_MES = ""
                ' Each month is read as a number first, so a blank or wrong month throws before
                ' the stored months are deleted.
                For i As Integer = 0 To Me.GridRadiacao.RowCount - 1
                    Dim Valor As Double = CDbl(Me.GridRadiacao.Rows(i).Cells(._NUM_VALRAD).Value.ToString())
                Next
                .D_sp_APWRFOTOV_CIDADERAD()
                For i As Integer = 0 To Me.GridRadiacao.RowCount - 1
                    .DES_MES = Me.GridRadiacao.Rows(i).Cells(._DES_MES).Value.ToString()
                    .DES_ORIENT = Me.cboDES_ORIENT.Text
                    ' Orientation, angle and efficiency come from the form rather than the grid,
                    ' so every month row gets the same values.
                    .NUM_ANGULO = CDbl(Me.txtNUM_ANGULO.Text)
                    .NUM_EFICIENCIA = CDbl(Me.txtNUM_EFICIENCIA.Text)
                    ' Each cell was read as a number above, before the delete.
                    .NUM_VALRAD = CDbl(Me.GridRadiacao.Rows(i).Cells(._NUM_VALRAD).Value.ToString())
                    RowsSave = .IU_sp_APWRFOTOV_CIDADERAD()
                Next
                'Tem que atualizar a temporária com a informação em banco para não permitir 
                'cadastrar o mesmo item duplicado após a primeira inserção até refazer a consulta...
                DtCidadeRad = Nothing
                DtCidadeRad = New DataTable
                ' Reloads with id 0, the same query Load runs, so ClearDGRadiacao filters the same
                ' kind of table as before.
                .ID_CIDADE = 0
                DtCidadeRad = .S_sp_APWRFOTOV_CIDADERAD()

            End With
            Return True
        Catch ex As Exception
            Me.LibError.CreateErrorGalravan(ex, "Restrição ao salvar as radiações as informações do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Cidade005", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Validates the fields, asks to save a new record (id empty or zero or less) or to edit an
    ''' existing one, writes the city, stores the returned id, updates DtCidade and then rewrites
    ''' the months. A No answer or failed validation returns False with nothing written. The success
    ''' message appears only after the months are saved too.
    ''' </summary>
    Public Function GALRAVAN_SaveData(CodReg As Integer)
        Try
            Me.pnlCidade.Visible = False
            If Not GALRAVAN_ValidateFields() Then Return False
            Dim IsNew As Boolean = False
            ' With the "0" prefix, "" becomes "0", giving 0 and a new record, while "12" becomes
            ' "012", giving 12 and an edit.
            If Double.Parse("0" & Me.txtID_CIDADE.Text) <= 0 Then
                If MsgBox("Deseja SALVAR as informações relacionadas ao registro?", vbYesNo, "Salvar dados") = vbNo Then Return False
                IsNew = True
            Else
                If MsgBox("Deseja EDITAR as informações relacionadas ao registro?", vbYesNo, "Editar dados") = vbNo Then Return False
            End If
            Dim RowsSave = Nothing

            With Me.ApwrFotoV_CidadeBLL
                ' The same prefix means a new record is sent with ID_CIDADE 0.
                .ID_CIDADE = Integer.Parse("0" & Me.txtID_CIDADE.Text)
                .DES_CIDADE = Me.txtDES_CIDADE.Text
                .NUM_ANGSOL = CDbl(Me.txtNUM_ANGSOL.Text)
                .NUM_BIDEAL = CDbl(Me.txtNUM_ANGULO.Text)
                .DES_ORIENT = Me.cboDES_ORIENT.Text
                .NUM_EFICIENCIA = CDbl(Me.txtNUM_EFICIENCIA.Text)
                .DES_PAIS = Me.txtDES_PAIS.Text
                ' The solar mean is assigned as text, while the other numbers go through CDbl.
                .NUM_MEDIASOLAR = Me.txtNUM_MEDIASOLAR.Text
                RowsSave = .IU_sp_APWRFOTOV_CIDADE()
                ' A failed save returns 0, and the BLL has already logged it.
                If Not IsNumeric(RowsSave) OrElse CDbl(RowsSave) <= 0 Then Return False
                If IsNumeric(RowsSave) Then
                    ' LoadInfo is cleared so that setting the id below makes GetData return at
                    ' once instead of clearing the fields just saved. The TextChanged handler
                    ' still runs ClearDGRadiacao, so a new city gets its twelve month rows before
                    ' GALRAVAN_SaveDataRad reads the grid.
                    Me.LoadInfo = False
                    ' Only an empty box or "0" takes the returned value, so for a new record
                    ' RowsSave becomes its id. An edited record keeps its own id.
                    If Me.txtID_CIDADE.Text = "" Or Me.txtID_CIDADE.Text = "0" Then Me.txtID_CIDADE.Text = RowsSave
                    Me.LoadInfo = True
                    Dim dtrCidade As DataRow
                    ' DtCidade is updated here so that GetData and the combo see the change
                    ' without a re-query. A new row is built and added, and an existing row is
                    ' found by id and edited in place.
                    If IsNew Then
                        dtrCidade = Me.DtCidade.NewRow()
                        dtrCidade(._ID_CIDADE) = Me.txtID_CIDADE.Text
                    Else
                        dtrCidade = Me.DtCidade.Select(._ID_CIDADE & " = " & Me.txtID_CIDADE.Text)(0)
                        dtrCidade.BeginEdit()
                    End If
                    dtrCidade(._DES_CIDADE) = Me.txtDES_CIDADE.Text
                    dtrCidade(._NUM_ANGSOL) = Me.txtNUM_ANGSOL.Text
                    dtrCidade(._NUM_BIDEAL) = Me.txtNUM_ANGULO.Text
                    dtrCidade(._NUM_EFICIENCIA) = Me.txtNUM_EFICIENCIA.Text
                    dtrCidade(._DES_ORIENT) = Me.cboDES_ORIENT.Text
                    dtrCidade(._DES_PAIS) = Me.txtDES_PAIS.Text
                    dtrCidade(._NUM_MEDIASOLAR) = Me.txtNUM_MEDIASOLAR.Text
                    If IsNew Then
                        Me.DtCidade.Rows.Add(dtrCidade)
                    Else
                        dtrCidade.EndEdit()
                    End If
                End If

            End With
            ' This runs after the id box holds the saved id, because GALRAVAN_SaveDataRad converts
            ' that text with CInt.
            If Not GALRAVAN_SaveDataRad() Then Return False
            MsgBox("Informações salvas com sucesso!", vbOKOnly + vbInformation, "Dados salvos")
            Return True
        Catch ex As Exception
            Me.LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Cidade002", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Requires a numeric id and a Yes answer. The city is deleted first. Only when the BLL
    ''' result's text reads "true", ignoring case, are its cached row and its month rows removed and
    ''' the month cache reloaded with id 0.
    ''' </summary>
    Public Function GALRAVAN_DeleteData()
        Try
            Me.pnlCidade.Visible = False
            If Not IsNumeric(Me.txtID_CIDADE.Text) Then
                MsgBox("Informe um registro válido a ser excluido primeiro!", vbInformation, "Excluir dados")
                btnConsult.Focus()
                Return False
            End If
            If MsgBox("Deseja EXCLUIR as informações relacionadas ao registro de cidade?" & vbCr &
                      "Atenção: Após excluir informações do sistema não será possível acessá-las novamente. Confirme se deseja excluir realmente os dados em questão...", vbYesNo, "Excluir dados") = vbNo Then Return False

            If Me.ApwrFotoV_CidadeBLL Is Nothing Then Me.ApwrFotoV_CidadeBLL = New JalriRa.ApwrFotoV_CidadeBLL()
            With Me.ApwrFotoV_CidadeBLL
                .ID_CIDADE = CInt(Me.txtID_CIDADE.Text)
                Dim RowsEffect
                RowsEffect = .D_sp_APWRFOTOV_CIDADE()
                If RowsEffect.ToString.ToLower = "True".ToLower Then
                    Dim dtrCidade As DataRow = Me.DtCidade.Select(._ID_CIDADE & " = " & Me.txtID_CIDADE.Text)(0)
                    ' Delete() marks the cached row, so DataTable.Select, which returns only
                    ' current rows by default, no longer finds it.
                    dtrCidade.Delete()
                    If Me.ApwrFotoV_CidadeRadBLL Is Nothing Then Me.ApwrFotoV_CidadeRadBLL = New JalriRa.ApwrFotoV_CidadeRadBLL()
                    Me.ApwrFotoV_CidadeRadBLL.ID_CIDADE = CInt(Me.txtID_CIDADE.Text)
                    Me.ApwrFotoV_CidadeRadBLL.DES_MES = ""
                    Call Me.ApwrFotoV_CidadeRadBLL.D_sp_APWRFOTOV_CIDADERAD()
                    Me.DtCidadeRad = Nothing
                    Me.DtCidadeRad = New DataTable
                    Me.ApwrFotoV_CidadeRadBLL.ID_CIDADE = 0
                    Me.DtCidadeRad = Me.ApwrFotoV_CidadeRadBLL.S_sp_APWRFOTOV_CIDADERAD()
                End If
            End With

            Call GALRAVAN_ClearFields()
            ' Emptying the id box raises TextChanged, which shows the info panel and clears the
            ' month grid.
            Me.txtID_CIDADE.Text = ""
            MsgBox("Informações excluídas com sucesso!", vbOKOnly + vbInformation, "Exclusão de registro")
            Return True

        Catch ex As Exception
            Me.LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Cidade002", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Setting DataSource to Nothing first lets FillCombo rebind from scratch. DtCidade is queried
    ''' only when it has no rows, so normally the cached table, including local saves and deletes,
    ''' is shown. The display text is the city name and the value is the id that btnSelCid_Click
    ''' reads.
    ''' </summary>
    Public Function GALRAVAN_FillCbo()
        Try
            Me.cboCidade.DataSource = Nothing
            If Me.ApwrFotoV_CidadeBLL Is Nothing Then Me.ApwrFotoV_CidadeBLL = New JalriRa.ApwrFotoV_CidadeBLL()
            If Me.DtCidade Is Nothing Then Me.DtCidade = New DataTable
            If Me.DtCidade.Rows.Count <= 0 Then
                With Me.ApwrFotoV_CidadeBLL
                    .ID_CIDADE = 0
                    Me.DtCidade = .S_sp_APWRFOTOV_CIDADE()
                End With
            End If
            If Me.LibComp Is Nothing Then Me.LibComp = New LibraryComponent
            With Me.LibComp
                .FillCombo(Me.cboCidade, Me.DtCidade, ApwrFotoV_CidadeBLL._DES_CIDADE, ApwrFotoV_CidadeBLL._ID_CIDADE, False, True)
            End With
            Return True
        Catch ex As Exception
            Me.LibError.CreateErrorGalravan(ex, "Restrição ao povoar as informações relacionadas ao campo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Cidade003", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function

    Public Function GALRAVAN_ClearDGRadiacao()
        Try
            Dim dtv As New DataView(DtCidadeRad)
            ' The filter is "<id column> = 0" followed by the box text, so "15" gives "= 015",
            ' which is read as 15, and an empty box gives "= 0".
            dtv.RowFilter = ApwrFotoV_CidadeRadBLL._ID_CIDADE & " = 0" & Me.txtID_CIDADE.Text

            Me.GridRadiacao.DataSource = Nothing
            Me.GridRadiacao.Rows.Clear()
            ' With no cached rows for this id, twelve rows from JAN to DEZ with value 0 are added
            ' to DtCidadeRad itself, carrying the form's id, efficiency, orientation and angle, so
            ' reopening the same id finds them. Otherwise the angle box takes the angle from the
            ' first cached row.
            If dtv.ToTable.Rows.Count <= 0 Then
                ' A non-numeric angle is set to "28" before the new rows copy it.
                If Not IsNumeric(Me.txtNUM_ANGULO.Text) Then Me.txtNUM_ANGULO.Text = "28"
                For i As Integer = 1 To 12
                    Dim dtrNew As DataRow = DtCidadeRad.NewRow
                    ' i runs from 1 to 12, so i - 1 maps 0 to JAN through 11 to DEZ, which is the
                    ' order the grid shows.
                    Select Case i - 1
                        Case 0
                            dtrNew("DES_MES") = "JAN"
                        Case 1
                            dtrNew("DES_MES") = "FEV"
                        Case 2
                            dtrNew("DES_MES") = "MAR"
                        Case 3
                            dtrNew("DES_MES") = "ABR"
                        Case 4
                            dtrNew("DES_MES") = "MAI"
                        Case 5
                            dtrNew("DES_MES") = "JUN"
                        Case 6
                            dtrNew("DES_MES") = "JUL"
                        Case 7
                            dtrNew("DES_MES") = "AGO"
                        Case 8
                            dtrNew("DES_MES") = "SET"
                        Case 9
                            dtrNew("DES_MES") = "OUT"
                        Case 10
                            dtrNew("DES_MES") = "NOV"
                        Case 11
                            dtrNew("DES_MES") = "DEZ"
                    End Select
                    dtrNew(ApwrFotoV_CidadeRadBLL._ID_CIDADE) = Me.txtID_CIDADE.Text
                    dtrNew(ApwrFotoV_CidadeRadBLL._NUM_EFICIENCIA) = Me.txtNUM_EFICIENCIA.Text
                    dtrNew(ApwrFotoV_CidadeRadBLL._NUM_VALRAD) = 0
                    dtrNew(ApwrFotoV_CidadeRadBLL._DES_ORIENT) = Me.cboDES_ORIENT.Text
                    dtrNew(ApwrFotoV_CidadeRadBLL._NUM_ANGULO) = Me.txtNUM_ANGULO.Text
                    Me.DtCidadeRad.Rows.Add(dtrNew)
                    If Me.txtNUM_ANGULO.Text = "" Then Me.txtNUM_ANGULO.Text = "28"
                Next
                dtv = Nothing
                ' The view is rebuilt over the enlarged table so that the new rows pass the same
                ' filter.
                dtv = New DataView(DtCidadeRad)
                dtv.RowFilter = ApwrFotoV_CidadeRadBLL._ID_CIDADE & " = 0" & Me.txtID_CIDADE.Text
            Else
                Me.txtNUM_ANGULO.Text = dtv.ToTable.Rows(0).Item(ApwrFotoV_CidadeRadBLL._NUM_ANGULO)
            End If

            With Me.GridRadiacao
                ' ToTable returns a separate copy, so grid edits never reach DtCidadeRad;
                ' GALRAVAN_SaveDataRad reads the values straight from the grid cells.
                .DataSource = dtv.ToTable()
            End With

            ' The columns are formatted after binding because the grid creates them from the bound
            ' table.
            Call GALRAVAN_FormatDGRadiacao()
            Return True
        Catch ex As Exception
            Me.LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações para cadastro e manutenção de Radiação no intervalo anual - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_CIDADEDAL004", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Formats columns by position, so it depends on DtCidadeRad's column order. Indexes 0, 1 and 4
    ''' to 6 are hidden, index 2 shows the read-only month and index 3 the editable value. Sorting
    ''' is disabled on both visible columns, so rows stay in the order they were built. With fewer
    ''' than seven columns an index throws, the error is logged and False is returned.
    ''' </summary>
    Public Function GALRAVAN_FormatDGRadiacao()
        Try
            With Me.GridRadiacao
                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).Visible = True
                .Columns(2).HeaderText = "Mês"
                .Columns(2).ReadOnly = True
                .Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(3).HeaderText = "Valor"
                .Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                .Columns(4).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False
            End With
            Return True
        Catch ex As Exception
            Me.LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações para cadastro e manutenção de Radiação no intervalo anual - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_CIDADEDAL004", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try
    End Function
End Class
