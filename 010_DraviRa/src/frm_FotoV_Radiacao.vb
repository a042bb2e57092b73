' Displays the location data of a selected system and a monthly table whose generation column is
' recomputed whenever the system or city selection changes. Load fills the city combo, then the
' system combo, and calls the system handler directly; that handler finds the system's city in the
' cached systems table and selects it in the city combo. The city handler fills the city's text
' fields, fetches that city's monthly rows into DtCidadeRad, binds them to the grid, hides the
' unused columns and calls GALRAVAN_CalcRad, which writes each month's generation back into
' DtCidadeRad. The data-access objects and the preset system id are Shared, so every instance of
' the form sees the same ones. The DataTables belong to each instance and are refetched only when
' empty, except the monthly rows, which are refetched on each city change.
Imports Galravan.Library.Component
Imports System.Data.OleDb
Imports System.Data.Common
Imports Galravan.Library.Log
Imports Galravan.Library.Relato
Public Class frm_FotoV_Radiacao
    ''' <summary>
    ''' Shared, so the value set through ID_FORM is one value for every instance of this form and
    ''' outlives any single instance.
    ''' </summary>
    Private Shared mVar_Id_Form As String
    ''' <summary>
    ''' The four data-access objects are Shared and are replaced by the constructor each time a form
    ''' is created; the handlers below also recreate any that are Nothing before use.
    ''' </summary>
    Private Shared ApwrFotoV_SistBLL As JalriRa.ApwrFotoV_SistBLL
    Private Shared ApwrFotoV_PlacasInstBLL As JalriRa.ApwrFotoV_PlacasInstBLL
    Private Shared ApwrFotoV_Cidade As JalriRa.ApwrFotoV_CidadeBLL
    Private Shared ApwrFotoV_CidadeRad As JalriRa.ApwrFotoV_CidadeRadBLL
    ''' <summary>
    ''' Shared backing for ID_SIST; a value above zero, set before the form loads, makes Load
    ''' preselect that system and lock the system combo.
    ''' </summary>
    Private Shared mVar_ID_SIST As Integer
    Dim LibError As New LibraryError
    Dim LibComp As New LibraryComponent

    ''' <summary>
    ''' Cached systems rows; the system handler and GALRAVAN_CalcRad both filter them by the
    ''' selected system, and they are refetched only when the table has no rows.
    ''' </summary>
    Private DtSist As New DataTable
    ''' <summary>
    ''' City rows returned while the city combo is filled in Load; the city handler refetches them
    ''' only when the table is empty.
    ''' </summary>
    Private DtCidade As New DataTable
    ''' <summary>
    ''' Monthly rows for the selected city; this table is the grid's data source, so values
    ''' GALRAVAN_CalcRad writes into it appear in the grid.
    ''' </summary>
    Private DtCidadeRad As New DataTable
    Private LibFComp As New LibraryFComponent

    Private DtPlacasInst As New DataTable

    Public Property ID_SIST() As Integer
        Get
            Return mVar_ID_SIST
        End Get
        Set(ByVal value As Integer)
            mVar_ID_SIST = value
        End Set
    End Property

    Public Property ID_FORM() As String
        Get
            Return mVar_Id_Form
        End Get
        Set(ByVal value As String)
            mVar_Id_Form = value
        End Set
    End Property

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Setting the result before disposing lets a caller that showed the form as a dialog see
        ' Cancel.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Shared mVar_NameClass As String = ""
    Private Sub frm_FotoV_Radiacao_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Clears the frm_FotoVRadiacao reference, which is the same form reference
        ' GALRAVAN_ClearFields passes on to be cleared.
        frm_FotoVRadiacao = Nothing
    End Sub

    Private Sub frm_FotoV_Radiacao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            cboSistema.Enabled = True

            ' The directory and the current project id are read from configuration only while
            ' still unset, so values already in place are kept.
            If Diretorio = "" Then Diretorio = Component_Library.GetAppInstall()

            If Id_Atual = 0 Then Id_Atual = Galravan_GetCfg("AppData", "AENGEPROJID", Diretorio & My.Settings.File_Dratevio)

            With ApwrFotoV_PlacasInstBLL
                .ID_SIST = cboSistema.SelectedValue
                DtPlacasInst = .S_sp_APWRFOTOV_PLACASINST
            End With

            ' The city combo is filled before the system combo because selecting a system sets
            ' cboCidade.SelectedValue, which needs the city items to be present.
            With ApwrFotoV_Cidade
                .ID_CIDADE = 0
                DtCidade = .FillCbo_Cidade(cboCidade, True)

            End With

            With ApwrFotoV_SistBLL
                .ID = Id_Atual
                .ID_SIST = 0
                DtSist = .FillCbo_Sistema(cboSistema, False)
                ' Selecting the first item whenever any exist means a system is shown even when no
                ' ID_SIST was preset.
                If cboSistema.Items.Count > 0 Then cboSistema.SelectedIndex = 0


            End With

            ' With a preset system the combo is pointed at it and disabled, so the user cannot
            ' switch to another system.
            If mVar_ID_SIST > 0 Then
                cboSistema.SelectedValue = mVar_ID_SIST
                cboSistema.Enabled = False

            End If
            ' Binding the combo raises no SelectedValueChanged under Mono, so the system shown is loaded here.
            Call cboSistema_SelectedValueChanged(cboSistema, EventArgs.Empty)

        Catch ex As Exception
            ' Any failure during loading is logged and reported through LibraryError instead of
            ' stopping the form; each routine passes its own code, such as frm_FotoV_Radiacao004,
            ' to identify where it failed.
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações do formulário de radiação e produção - " & ex.Message, False, mVar_NameApplication, _
                             mVar_NameOwner, _
                             mVar_NameClass, "frm_FotoV_Radiacao004", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Creates only the designer controls and fresh data-access objects; no data is queried until
    ''' Load.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ApwrFotoV_SistBLL = New JalriRa.ApwrFotoV_SistBLL
        ApwrFotoV_Cidade = New JalriRa.ApwrFotoV_CidadeBLL
        ApwrFotoV_CidadeRad = New JalriRa.ApwrFotoV_CidadeRadBLL
        ApwrFotoV_PlacasInstBLL = New JalriRa.ApwrFotoV_PlacasInstBLL
    End Sub

   
    Private Sub cboDES_ORIENT_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboDES_ORIENT.KeyPress
        AutoComplete(cboDES_ORIENT, e, True, Nothing, False)
    End Sub

    Private Sub cboDES_ORIENT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDES_ORIENT.SelectedIndexChanged

    End Sub

    Private Sub cboSistema_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboSistema.KeyPress
        AutoComplete(cboSistema, e, True, Nothing, False)
    End Sub

    Private Sub cboSistema_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboSistema.SelectedValueChanged
        Try
            ' Non-numeric values, such as while the combo is still being bound, and values of zero
            ' or below are ignored, so nothing is looked up until a real system id is selected.
            If Not IsNumeric(cboSistema.SelectedValue) Then Exit Sub
            If cboSistema.SelectedValue <= 0 Then Exit Sub

            If ApwrFotoV_SistBLL Is Nothing Then
                ApwrFotoV_SistBLL = New JalriRa.ApwrFotoV_SistBLL
            End If

            With ApwrFotoV_SistBLL
                ' Reloads the systems table only when the cache is empty, so the rows loaded with
                ' the combo are reused.
                If DtSist.Rows.Count <= 0 Then
                    .ID_SIST = 0
                    DtSist = .S_sp_APWRFOTOV_SIST
                End If

                ' The filter text is the system id column name, an equals sign and the selected
                ' value; with system 3 selected it matches the row whose id is 3.
                Dim results() As DataRow = DtSist.Select(._ID_SIST & " = " & cboSistema.SelectedValue)
                If results.Count > 0 Then
                    ' A non-numeric city, such as a null column, sets the combo to -1, which the
                    ' city handler's zero-or-below check rejects, leaving the city fields blank.
                    If IsNumeric(results(0)(._ID_CIDADE)) Then

                        cboCidade.SelectedValue = results(0)(._ID_CIDADE)
                        ' The same city raises no change event, so the generation is recalculated
                        ' here for the newly selected system.
                        GALRAVAN_CalcRad()
                    Else
                        cboCidade.SelectedValue = -1
                    End If

                End If
            End With
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar os dados do sistema - " & ex.Message, False, mVar_NameApplication, _
                             mVar_NameOwner, _
                             mVar_NameClass, "frm_FotoV_Radiacao005", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub

    Private Sub cboCidade_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboCidade.KeyPress
        AutoComplete(cboCidade, e, True, Nothing, False)
    End Sub

    Private Sub cboCidade_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCidade.SelectedIndexChanged

    End Sub

    Private Sub cboCidade_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboCidade.SelectedValueChanged
        Try
            ' The three text boxes are cleared first so an invalid or missing city leaves them
            ' empty instead of showing the previous city's values; the orientation combo is not
            ' cleared here.
            txtNUM_ANGSOL.Text = ""
            txtNUM_BIDEAL.Text = ""
            txtNUM_EFICIENCIA.Text = ""

            If Not IsNumeric(cboCidade.SelectedValue) Then Exit Sub
            If cboCidade.SelectedValue <= 0 Then Exit Sub

            If ApwrFotoV_Cidade Is Nothing Then
                ApwrFotoV_Cidade = New JalriRa.ApwrFotoV_CidadeBLL
            End If

            If LibFComp Is Nothing Then LibFComp = New LibraryFComponent

            With ApwrFotoV_Cidade
                If DtCidade.Rows.Count <= 0 Then
                    .ID_CIDADE = 0
                    DtCidade = .S_sp_APWRFOTOV_CIDADE
                End If

                Dim results() As DataRow = DtCidade.Select(._ID_CIDADE & " = " & cboCidade.SelectedValue)
                ' Each numeric value is formatted to My.Settings.NumDigitsAfterDecimal places; if
                ' no row matches, the fields stay blank.
                If results.Count > 0 Then
                    txtNUM_ANGSOL.Text = LibFComp.GALRAVAN_FormatDecimal(results(0)(._NUM_ANGSOL).ToString(), My.Settings.NumDigitsAfterDecimal)
                    txtNUM_EFICIENCIA.Text = LibFComp.GALRAVAN_FormatDecimal(results(0)(._NUM_EFICIENCIA).ToString(), My.Settings.NumDigitsAfterDecimal)
                    txtNUM_BIDEAL.Text = LibFComp.GALRAVAN_FormatDecimal(results(0)(._NUM_BIDEAL).ToString(), My.Settings.NumDigitsAfterDecimal)
                    cboDES_ORIENT.Text = results(0)(._DES_ORIENT).ToString()
                End If
            End With

            If ApwrFotoV_CidadeRad Is Nothing Then
                ApwrFotoV_CidadeRad = New JalriRa.ApwrFotoV_CidadeRadBLL
            End If

            With ApwrFotoV_CidadeRad
                .ID_CIDADE = cboCidade.SelectedValue
                ' A new table is fetched on every city change, then bound, configured and
                ' calculated in that order, because GALRAVAN_ConfigGrid returns early without a
                ' data source and GALRAVAN_CalcRad needs the grid rows to exist.
                DtCidadeRad = Nothing
                DtCidadeRad = New DataTable
                DtCidadeRad = .S_sp_APWRFOTOV_CIDADERAD
                gridConsumo.DataSource = DtCidadeRad
                GALRAVAN_ConfigGrid()
                GALRAVAN_CalcRad()
            End With


        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar os dados relacionados ao local do sistema - " & ex.Message, False, mVar_NameApplication, _
                             mVar_NameOwner, _
                             mVar_NameClass, "frm_FotoV_Radiacao006", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub

    Private Sub cboSistema_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSistema.SelectedIndexChanged

    End Sub

    Private Sub GALRAVAN_ClearFields(Optional ExcludeComponent As String = "")
        If LibFComp Is Nothing Then LibFComp = New LibraryFComponent
        With LibFComp
            ' Delegates to LibraryFComponent with the frm_FotoVRadiacao reference, passing
            ' ExcludeComponent through unchanged.
            .GALRAVAN_ClearFields(frm_FotoVRadiacao, ExcludeComponent, "")
        End With
    End Sub

    Private Function GALRAVAN_ValidateFields() As Boolean
        Return False

    End Function

    Public Function GALRAVAN_GetData(ByVal CodReg As Integer)
        Try
            ' The city fields and the grid are cleared before the lookup, so a False result leaves
            ' the form blank.
            txtNUM_ANGSOL.Text = ""
            txtNUM_BIDEAL.Text = ""
            txtNUM_EFICIENCIA.Text = ""
            cboDES_ORIENT.Text = ""
            gridConsumo.DataSource = Nothing
            gridConsumo.Rows.Clear()
            If Not IsNumeric(cboCidade.SelectedValue) Then
                Return False

            End If
            If ApwrFotoV_Cidade Is Nothing Then
                ApwrFotoV_Cidade = New JalriRa.ApwrFotoV_CidadeBLL
            End If

            With ApwrFotoV_Cidade
                ' Unlike the city handler, this reuses DtCidade as it is without refetching when
                ' empty, and it binds the monthly table without running GALRAVAN_CalcRad, so the
                ' generation column keeps the values the query returned.
                Dim results() As DataRow = DtCidade.Select(._ID_CIDADE & " = " & cboCidade.SelectedValue)
                If results.Count > 0 Then
                    txtNUM_ANGSOL.Text = LibFComp.GALRAVAN_FormatDecimal(results(0)(._NUM_ANGSOL).ToString(), My.Settings.NumDigitsAfterDecimal)
                    txtNUM_BIDEAL.Text = LibFComp.GALRAVAN_FormatDecimal(results(0)(._NUM_BIDEAL).ToString(), My.Settings.NumDigitsAfterDecimal)
                    txtNUM_EFICIENCIA.Text = LibFComp.GALRAVAN_FormatDecimal(results(0)(._NUM_EFICIENCIA).ToString(), My.Settings.NumDigitsAfterDecimal)
                    cboDES_ORIENT.Text = results(0)(._DES_ORIENT).ToString()
                End If
            End With

            If ApwrFotoV_CidadeRad Is Nothing Then
                ApwrFotoV_CidadeRad = New JalriRa.ApwrFotoV_CidadeRadBLL
            End If

            With ApwrFotoV_CidadeRad
                .ID_CIDADE = cboCidade.SelectedValue
                DtCidadeRad = .S_sp_APWRFOTOV_CIDADERAD
                gridConsumo.DataSource = DtCidadeRad
                GALRAVAN_ConfigGrid()
            End With

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao consultar as informações do registro - " & ex.Message, False, mVar_NameApplication, _
                                         mVar_NameOwner, _
                                         mVar_NameClass, "frm_FotoV_Radiacao001", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try

    End Function

    Public Function GALRAVAN_SaveData(ByVal CodReg As Integer)
        Try
            If Not GALRAVAN_ValidateFields() Then
                Return False
            End If
            ' A CodReg of zero or below is treated as a new record and asks to save, while a
            ' positive one asks to edit; answering No returns False.
            If CodReg <= 0 Then
                If MsgBox("Deseja SALVAR as informações relacionadas ao registro?", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then
                    Return False
                End If
            Else
                If MsgBox("Deseja EDITAR as informações relacionadas ao registro?", MsgBoxStyle.YesNo, "Editar dados") = MsgBoxResult.No Then
                    Return False
                End If
            End If

            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False, mVar_NameApplication, _
                                               mVar_NameOwner, _
                                               mVar_NameClass, "frm_FotoV_Radiacao002", False, "", "suporte@fornecedor.example", False)
            Return False

        End Try
    End Function

    Public Function GALRAVAN_DeleteData(ByVal CodReg As Integer)
        Try
            ' Ids of zero or below are rejected with a message before any confirmation is asked.
            If CodReg <= 0 Then
                MsgBox("Informe um registro válido a ser excluido primeiro!", MsgBoxStyle.OkOnly, "Excluir dados")
                Return False
            End If

            ' Answering No to this second confirmation returns False before any command is built.
            If MsgBox("Deseja EXCLUIR as informações relacionadas ao registro?" & vbCr & "Atenção: Após excluir informações do sistema não será possível acessá-las novamente. Confirme se deseja excluir realmente os dados em questão...", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then
                Return False
            End If

            Dim cmd As OleDbCommand
            Dim Sql As String
            Dim Affected As Integer

            Sql = "Delete * From "
            Sql &= " Where = " & CodReg
            cmd = New OleDbCommand
            With cmd
                .CommandText = Sql
                .CommandType = CommandType.Text
                .Connection = Component_Library.ConnApower_
                Affected = .ExecuteNonQuery
            End With
            cmd = Nothing

            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar/editar as informações do registro - " & ex.Message, False, mVar_NameApplication, _
                                             mVar_NameOwner, _
                                             mVar_NameClass, "frm_FotoV_Radiacao002", False, "", "suporte@fornecedor.example", False)
            Return False

        End Try
    End Function

    Public Function GALRAVAN_ConfigGrid()
        Try
            Dim intReduz As Integer = 0
            ' Without a bound source there are no columns to configure, so the method returns
            ' False.
            If gridConsumo.DataSource Is Nothing Then Return False
            With gridConsumo
                ' Indices 0 to 6 are addressed, offset by intReduz (0 here), so the bound table
                ' needs at least seven columns; fewer raise an error that is logged and returns
                ' False. Only column 2, headed as the month, and column 6, headed as monthly
                ' generation, stay visible, and sorting is disabled on both.
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

                .Columns(0 + intReduz).Visible = False
                .Columns(1 + intReduz).Visible = False
                .Columns(2 + intReduz).HeaderText = "Mês"
                .Columns(2 + intReduz).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(3 + intReduz).Visible = False
                .Columns(4 + intReduz).Visible = False
                .Columns(5 + intReduz).Visible = False
                .Columns(6 + intReduz).HeaderText = "Geração ( KWh / mês )"
                .Columns(6 + intReduz).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(6 + intReduz).Width = 150


            End With
            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao povoar as informações relacionadas ao campo - " & ex.Message, False, mVar_NameApplication, _
                                     mVar_NameOwner, _
                                     mVar_NameClass, "frm_FotoV_Radiacao007", False, "", "suporte@fornecedor.example", False)
            Return False

        End Try
    End Function
    Public Function GALRAVAN_FillCbo()
        Try
            If LibComp Is Nothing Then LibComp = New Galravan.Library.Component.LibraryComponent


            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao povoar as informações relacionadas ao campo - " & ex.Message, False, mVar_NameApplication, _
                                                 mVar_NameOwner, _
                                                 mVar_NameClass, "frm_FotoV_Radiacao003", False, "", "suporte@fornecedor.example", False)
            Return False

        End Try
    End Function

    Public Function GALRAVAN_CalcRad()
        Try
            ' An empty grid, for example before any city is selected, leaves nothing to calculate.
            If gridConsumo.RowCount <= 0 Then
                Return False
            End If

            If ApwrFotoV_CidadeRad Is Nothing Then
                ApwrFotoV_CidadeRad = New JalriRa.ApwrFotoV_CidadeRadBLL
            End If

            If ApwrFotoV_PlacasInstBLL Is Nothing Then
                ApwrFotoV_PlacasInstBLL = New JalriRa.ApwrFotoV_PlacasInstBLL
            End If
            Dim num_potenciaKWP As Double = 0
            Dim qtdDiaMes As Integer = 0
            Dim valRadiacao As Double = 0
            Dim num_efic_proj As Double = 0
            Dim valGeracao As Double = 0

            ' The installed power in kWp comes from the cached systems row for the selected
            ' system; a missing row or a non-numeric value leaves it at 0.
            Dim results() As DataRow = DtSist.Select(ApwrFotoV_SistBLL._ID_SIST & " = " & cboSistema.SelectedValue)
            If results.Count > 0 Then
                If IsNumeric(results(0)(ApwrFotoV_SistBLL._NUM_POTKWP)) Then
                    num_potenciaKWP = results(0)(ApwrFotoV_SistBLL._NUM_POTKWP)
                End If
            End If
            ' Zero or negative power shows lblCalc and skips the calculation, leaving the
            ' generation column as it was.
            If num_potenciaKWP <= 0 Then
                lblCalc.Visible = True
                Return False
            Else
                lblCalc.Visible = False
            End If
            With ApwrFotoV_CidadeRad
                For Each r As DataGridViewRow In gridConsumo.Rows
                    ' Radiation and efficiency are read from each monthly row's own cells, not
                    ' from the city's efficiency text box, and are converted from text to Double
                    ' using the current culture.
                    qtdDiaMes = GALRAVAN_ReturnQtdDiaMes(r.Cells(._DES_MES).Value.ToString())
                    valRadiacao = r.Cells(._NUM_VALRAD).Value.ToString()
                    num_efic_proj = r.Cells(._NUM_EFICIENCIA).Value.ToString()
                    ' The matching data-table row is found by month text; only the first match is
                    ' updated, and a month missing from DtCidadeRad is skipped.
                    Dim results2() As DataRow = DtCidadeRad.Select(ApwrFotoV_CidadeRad._DES_MES & " = '" & r.Cells(ApwrFotoV_CidadeRad._DES_MES).Value.ToString() & "'")
                    If results2.Count > 0 Then
                        results2(0).BeginEdit()
                        ' Generation is power × days × radiation × efficiency, formatted to the
                        ' configured decimals. With 5 kWp, JAN (31 days), radiation 5.2 and
                        ' efficiency 0.8, it is 5 × 31 × 5.2 × 0.8 = 644.8.
                        results2(0)(ApwrFotoV_CidadeRad._NUM_TOTALGERACAO) = LibFComp.GALRAVAN_FormatDecimal((num_potenciaKWP * qtdDiaMes * valRadiacao * num_efic_proj).ToString, My.Settings.NumDigitsAfterDecimal).ToString
                        results2(0).EndEdit()

                    End If
                Next
            End With

            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações de radiação e produção - " & ex.Message, False, mVar_NameApplication, _
                                     mVar_NameOwner, _
                                     mVar_NameClass, "frm_FotoV_Radiacao008", False, "", "suporte@fornecedor.example", False)
            Return False

        End Try
    End Function

    Public Function GALRAVAN_ReturnQtdDiaMes(ByVal Mes As String) As Integer
        ' Both sides are lowercased, so the comparison ignores case and Fev or FEV both give 28; a
        ' Mes of Nothing raises an error on ToLower.
        Dim vMes As String = Mes.ToLower
        If vMes = "JAN".ToLower Then
            Return 31
        ElseIf vMes = "FEV".ToLower Then
            ' FEV gives 28 for every year.
            Return 28
        ElseIf vMes = "MAR".ToLower Then
            Return 31
        ElseIf vMes = "ABR".ToLower Then
            Return 30
        ElseIf vMes = "MAI".ToLower Then
            Return 31
        ElseIf vMes = "JUN".ToLower Then
            Return 30
        ElseIf vMes = "JUL".ToLower Then
            Return 31
        ElseIf vMes = "AGO".ToLower Then
            Return 31
        ElseIf vMes = "SET".ToLower Then
            Return 30
        ElseIf vMes = "OUT".ToLower Then
            Return 31
        ElseIf vMes = "NOV".ToLower Then
            Return 30
        ElseIf vMes = "DEZ".ToLower Then
            Return 31
        Else
            ' Any unrecognised month text falls through to 31 days.
            Return 31

        End If
    End Function

End Class
