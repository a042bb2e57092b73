' Lets the user pick a city from a table of lightning figures and passes it to the plan form. On
' load the whole table is read once into DtTemp, which then feeds the tree, the state combo, the
' filter and every label lookup without further queries. Clicking a city node, or loading the
' saved default city, fills the label and picks a regional map. It also stores the city's id,
' name, state and yearly density in ArrayInfoCidade, whose slots btnSelect later copies into
' ModSpda.frm_Planos. The filter button is ignored until loading has finished.
Imports Galravan.Library.Log
Public Class frmCidade
    ''' <summary>
    ''' Filled once on load with every row of ApwrSpda_Dens; all later lookups and filters run
    ''' against this copy.
    ''' </summary>
    Private DtTemp As New DataTable
    ''' <summary>
    ''' Stays False until load has built the tree and combo, so btnFilter does nothing before then.
    ''' </summary>
    Private AtivarConsulta As Boolean = False
    ''' <summary>
    ''' Shared, so a value set through TypeForm on one instance is seen by every instance of the
    ''' form.
    ''' </summary>
    Private Shared mVar_TypeForm As String
    Private LibraryError As LibraryError
    Private Shared mVar_NameClass As String = "frmCidade"
    ''' <summary>
    ''' Name of the chosen city; an empty value means nothing valid is selected, and btnSelect then
    ''' refuses to continue.
    ''' </summary>
    Private RegSelected As String
    Private Id_Register = Nothing
    ''' <summary>
    ''' Holds, in order, the id, city name, state and yearly density of the selection; btnSelect
    ''' reads these by index 0 to 3, so the order of the Add calls must not change.
    ''' </summary>
    Private ArrayInfoCidade As New ArrayList

    Public Property TypeForm() As String
        Get
            Return mVar_TypeForm
        End Get
        Set(ByVal Value As String)
            mVar_TypeForm = Value
        End Set
    End Property

    Private Sub frmCidade_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            img_brasil.Visible = True
            img_brasil.BringToFront()
            ' Ordered by state and then by city, so the tree and the distinct state list come out
            ' grouped and sorted.
            Dim DtApwr_SpDADens = New OleDb.OleDbDataAdapter("Select ID_DENS, DES_CIDADE, DES_UF, NUM_AREA, NUM_POP, NUM_MRAIO, NUM_DENSANO From ApwrSpda_Dens Order By Des_UF ASC, Des_Cidade ASC", ConnApower_)
            DtApwr_SpDADens.Fill(DtTemp)
            FillCbo_Cidade()
            Dim DvTemp As New DataView(DtTemp)
            Dim DtFilterCombo As New DataTable
            Dim LibraryComponent = New Galravan.Library.Component.LibraryComponent()
            DvTemp.Sort = "DES_UF ASC"
            ' ToTable with distinct set to True keeps one row per state, giving the combo its
            ' list.
            DtFilterCombo = DvTemp.ToTable(True, "DES_UF")

            ' The blank first entry lets the user clear the state, which restores the full tree.
            cboUf.Items.Add("")
            For Each dr As DataRow In DtFilterCombo.Rows
                cboUf.Items.Add(dr(0).ToString())
            Next

            AtivarConsulta = True

            ' Default city id saved by btnSelect when chkDefault is checked; a non-numeric value
            ' skips preselection.
            Dim _Id_Denslight As String = Galravan_GetCfg("SPDA", "Cidade_Padrao", ModSpda.Diretorio & "Iniapp.ini").ToString()

            If IsNumeric(_Id_Denslight) Then
                ' If the saved id has no row, Select returns an empty array and (0) throws, so the
                ' Catch logs the error and nothing is preselected.
                Dim _Dr = DtTemp.Select("ID_DENS = " & _Id_Denslight)(0)

                'Exibindo as informações do Indice pesquisado
                Dim _Uf As String = _Dr("DES_UF")
                FillImg_Mapa(_Uf)

                lblSelected.Text = "Cidade - " & _Dr("DES_CIDADE").ToString() & " (" & _Uf & ")" & vbNewLine
                lblSelected.Text &= "Área Km² : " & _Dr("NUM_AREA").ToString() & "          População : " & _Dr("NUM_POP").ToString() & vbNewLine
                lblSelected.Text &= "Mortes por raios : " & _Dr("NUM_MRAIO").ToString() & " /  DENSIDADE DE DESCARGAS KM² ANO ̄¹ : " & _Dr("NUM_DENSANO").ToString()

                Id_Register = _Id_Denslight
                ArrayInfoCidade.Add(Id_Register)
                ArrayInfoCidade.Add(_Dr("DES_CIDADE").ToString())
                ArrayInfoCidade.Add(_Dr("DES_UF").ToString())
                ArrayInfoCidade.Add(_Dr("NUM_DENSANO").ToString())

                RegSelected = _Dr("DES_CIDADE").ToString()
            End If

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmCidade_Load", True, "", "suportetecnico@exemplo.example", False)
        End Try
    End Sub

    Private Sub Trv_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles Trv.AfterSelect
    End Sub

    Private Sub Trv_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles Trv.NodeMouseClick
        Try
            Dim _Uf As String = ""
            ' Clears the previous choice first, so a click on a state node or a failed lookup
            ' leaves nothing selectable.
            RegSelected = ""
            lblSelected.Text = "Nenhum item válido selecionado !"

            ArrayInfoCidade = Nothing
            ' A fresh list makes the four slots start again at index 0 instead of being appended
            ' after the last city.
            ArrayInfoCidade = New ArrayList

            ' Only nodes whose tag contains NODE1 count as cities; the id is the text after the
            ' first "|", so a tag "NODE1|42" gives 42.
            If e.Node.Tag.ToString().Contains("NODE1") Then
                Dim _cidade = e.Node.Parent.Text.ToString()
                RegSelected = e.Node.Text.ToString()
                Id_Register = e.Node.Tag.ToString().Split("|"c)(1)

                'Exibindo as informações do Indice pesquisado
                Dim _Dr = DtTemp.Select("ID_DENS = " & Id_Register)(0)
                _Uf = _Dr("DES_UF")
                FillImg_Mapa(_Uf)
                lblSelected.Text = "Cidade - " & RegSelected & " (" & _Uf & ")" & vbNewLine
                lblSelected.Text &= "Área Km² : " & _Dr("NUM_AREA").ToString() & "          População : " & _Dr("NUM_POP").ToString() & vbNewLine
                lblSelected.Text &= "Mortes por raios : " & _Dr("NUM_MRAIO").ToString() & " /  DENSIDADE DE DESCARGAS KM² ANO ̄¹ : " & _Dr("NUM_DENSANO").ToString()

                ArrayInfoCidade.Add(Id_Register)
                ArrayInfoCidade.Add(_Dr("DES_CIDADE").ToString())
                ArrayInfoCidade.Add(_Dr("DES_UF").ToString())
                ArrayInfoCidade.Add(_Dr("NUM_DENSANO").ToString())
            Else
                FillImg_Mapa("")
            End If

        Catch ex As Exception
            ' Any failure, such as a node without a tag or an id with no row, ends here with a
            ' message and leaves the selection cleared.
            MsgBox("Restrição de consulta - " & ex.Message, MsgBoxStyle.Information, "Registro inválido")
        End Try
    End Sub

    Private Sub btnFilter_Click(sender As Object, e As EventArgs) Handles btnFilter.Click
        If Not AtivarConsulta Then Exit Sub
        FillCbo_CidadeFiltro()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        If RegSelected = "" Then
            MsgBox("Não foi informado um registro válido. Selecione o registro desejado primeiro !", MsgBoxStyle.Information, "Registro inválido")
            Trv.Focus()
            Exit Sub
        End If

        'Registrando o indice selecionado na tela de plano
        With ModSpda.frm_Planos
            ' Hands over the loaded table only when the plan form has none, so a table already
            ' there is kept.
            If .Dt_ApwrSpda_Dens Is Nothing Then .Dt_ApwrSpda_Dens = DtTemp
            .txt_ID_DENS.Text = ArrayInfoCidade.Item(0)
            .txt_ID_DENDES.Text = ArrayInfoCidade.Item(3)
            .lblCidade.Text = "Cidade : " & ArrayInfoCidade.Item(1) & " (" & ArrayInfoCidade.Item(2) & ")"
        End With

        If chkDefault.Checked Then
            ' Saves the id so the next load preselects this city.
            Galravan_SetCfg("SPDA", "Cidade_Padrao", Id_Register, Diretorio & "Iniapp.ini")
        End If

        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Sub cboUf_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboUf.KeyPress
        AutoComplete(cboUf, e, True, Nothing, False)
    End Sub

    Private Sub cboUf_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboUf.SelectedIndexChanged
    End Sub

    Private Sub cboUf_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboUf.SelectedValueChanged
        ' Clearing the state reloads the full tree; a non-empty value does nothing here, because
        ' filtering waits for btnFilter.
        If cboUf.Text = "" Then
            FillCbo_Cidade()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from all of DtTemp, using the same six-entry field list as
    ''' FillCbo_CidadeFiltro.
    ''' </summary>
    Public Function FillCbo_Cidade()
        Dim CampoDescricao As New ArrayList
        CampoDescricao.Add("DES_UF")
        CampoDescricao.Add("DES_UF")
        CampoDescricao.Add("ID_DENS")
        CampoDescricao.Add("DES_CIDADE")
        CampoDescricao.Add("DES_CIDADE")
        CampoDescricao.Add("NAO")
        FillTreeView(Trv, "", True, DtTemp, CampoDescricao, "", "dd/mm/yyyy", Nothing, False)
        Return True
    End Function

    Public Function FillCbo_CidadeFiltro()
        Try
            Dim CampoDescricao As New ArrayList
            CampoDescricao.Add("DES_UF")
            CampoDescricao.Add("DES_UF")
            CampoDescricao.Add("ID_DENS")
            CampoDescricao.Add("DES_CIDADE")
            CampoDescricao.Add("DES_CIDADE")
            CampoDescricao.Add("NAO")

            ' With both fields empty, the full table is shown and the map returns to the whole
            ' country, without building a filter.
            If cboUf.Text = "" And txtCidade.Text = "" Then
                FillTreeView(Trv, "", True, DtTemp, CampoDescricao, "", "dd/mm/yyyy", Nothing, False)
                FillImg_Mapa("")
                Return True
            End If

            Dim DvTemp As New DataView(DtTemp)

            Dim _Filter As String = ""
            ' Single quotes are doubled for DataView filter syntax, so D'Oeste becomes 'D''Oeste'
            ' and does not end the literal early.
            If cboUf.Text <> "" Then _Filter = "DES_UF = '" & cboUf.Text.Replace("'", "''") & "'"
            If txtCidade.Text <> "" Then
                If _Filter <> "" Then
                    ' The % signs on both sides make a contains match; with state SP and the text
                    ' cam, the filter is DES_UF = 'SP' AND DES_CIDADE like '%cam%'.
                    _Filter &= " AND DES_CIDADE like '%" & txtCidade.Text.Replace("'", "''") & "%'"
                Else
                    _Filter = "DES_CIDADE like '%" & txtCidade.Text.Replace("'", "''") & "%'"
                End If
            End If
            DvTemp.RowFilter = _Filter
            DvTemp.Sort = "DES_CIDADE ASC"

            FillTreeView(Trv, "", True, DvTemp.ToTable, CampoDescricao, "", "dd/mm/yyyy", Nothing, True)
            ' The map follows the combo rather than the results, so a filter on the city name
            ' alone shows the whole country.
            FillImg_Mapa(cboUf.Text)

            Return True
        Catch ex As Exception
            ' Errors are logged and False is returned; the tree keeps whatever it showed before.
            LibraryError.CreateErrorGalravan(Nothing, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FillCbo_CidadeFiltro", False, "", "suportetecnico@exemplo.example", False)
            Return False
        End Try
    End Function

    Public Function FillImg_Mapa(UF As String)
        ' Appending "_" makes a code match a whole segment of a control name; for example, SP
        ' becomes SP_, which is found in img_MG_SP_RJ_ES_.
        UF = UF & "_"
        ' Every map is hidden first, so exactly one is visible when the method ends.
        img_brasil.Visible = False
        img_AM_AC_RO_RR_PA_AP_TO_.Visible = False
        img_MA_CE_PI_BA_AL_SE_PE_PB_RN_.Visible = False
        img_MG_SP_RJ_ES_.Visible = False
        img_MS_MT_GO_DF_.Visible = False
        img_PR_SC_RS_.Visible = False

        ' Checked first because "_" alone occurs in every image name; an empty state means the
        ' country map.
        If UF = "_" Then
            img_brasil.Visible = True
        ElseIf img_AM_AC_RO_RR_PA_AP_TO_.Name.ToString().Contains(UF) Then
            img_AM_AC_RO_RR_PA_AP_TO_.Visible = True
        ElseIf img_MA_CE_PI_BA_AL_SE_PE_PB_RN_.Name.ToString().Contains(UF) Then
            img_MA_CE_PI_BA_AL_SE_PE_PB_RN_.Visible = True
        ElseIf img_MG_SP_RJ_ES_.Name.ToString().Contains(UF) Then
            img_MG_SP_RJ_ES_.Visible = True
        ElseIf img_MS_MT_GO_DF_.Name.ToString().Contains(UF) Then
            img_MS_MT_GO_DF_.Visible = True
        ElseIf img_PR_SC_RS_.Name.ToString().Contains(UF) Then
            img_PR_SC_RS_.Visible = True
        Else
            img_brasil.Visible = True
        End If

        Return True
    End Function
End Class
