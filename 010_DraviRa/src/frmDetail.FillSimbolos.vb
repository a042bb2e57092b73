' Runs the detail (symbol) screen. The group, class and composition combos narrow a cached table
' of elements, and the grid shows a filtered, sorted copy of that table. Choosing a group reloads
' the class combo. Choosing a class rebuilds the grid through the class filter. Clicking a grid
' row previews that element's drawing image. FillDt_Simbolo must fill DtAeleBase before
' FillDG_Simbolos has rows to show, and the combo loaders wait until IsEndLoad is set. Deletion
' removes the element from three database tables, from the cached table and from the grid's copy,
' then refilters.
Imports Galravan.Library.Log
Imports Galravan.Library.Component
Imports Galravan.Library.Relato

Partial Public Class frmDetail
    Inherits System.Windows.Forms.Form

    'Variáveis criadas apenas para facilitar.

#Region " Atributos da tela "

#End Region


    Private Sub cboComp_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboComp.KeyPress
        AutoComplete(cboComp, e, True, Nothing, False)
    End Sub

    Private Sub cboComp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboComp.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Any change of composition value, including ones made while the form is still loading, calls
    ''' GetInsumoComp directly, because this handler has no load or numeric guard.
    ''' </summary>
    Private Sub cboComp_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboComp.SelectedValueChanged
        '10/10/2018
        GetInsumoComp()
    End Sub

    Private Sub cboClasse_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboClasse.SelectedValueChanged
        ' There is no IsEndLoad check here. The numeric test inside GALRAVAN_FilterClassDetail is
        ' the only guard.
        GALRAVAN_FilterClassDetail()
    End Sub

    Private Sub cboClasse_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboClasse.KeyPress
        AutoComplete(cboClasse, e, True, Nothing, False)

    End Sub

    Private Sub cboClasse_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboClasse.SelectedIndexChanged

    End Sub

    Private Sub cboGrupo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboGrupo.KeyPress
        AutoComplete(cboGrupo, e, True, Nothing, False)
    End Sub

    Private Sub cboGrupo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGrupo.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Both guards are needed. During loading, or while the combo is being bound, SelectedValue can
    ''' be a row object rather than a number, so the class combo is rebuilt only for a real group
    ''' code.
    ''' </summary>
    Private Sub cboGrupo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGrupo.SelectedValueChanged
        If Not IsEndLoad Then Exit Sub
        If Not IsNumeric(cboGrupo.SelectedValue) Then Exit Sub

        FillCbo_Classe()
    End Sub

    ''' <summary>
    ''' Shows a preview of the clicked element. A PNG next to the DWG file is used when present.
    ''' Otherwise the slide is converted, with the wait labels shown while that runs.
    ''' </summary>
    Private Sub gridDetail_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridDetail.CellClick

        ' Images loaded with Image.FromFile keep their file open until disposed, so the previous
        ' previews are released first. Without this, each click would hold another file handle and
        ' GDI image.
        If Not PicDetailCad.Image Is Nothing Then PicDetailCad.Image.Dispose()
        PicDetailCad.Image = Nothing
        If Not picDetail.Image Is Nothing Then picDetail.Image.Dispose()
        picDetail.Image = Nothing

        ' The BLL instance is needed here only for its column-name properties, so it is created on
        ' demand when the grid is clicked before any load ran.
        If AeleBaseBLL Is Nothing Then
            AeleBaseBLL = New JalriRa.AeleBaseBLL
        End If

        Try
            With gridDetail
                If .CurrentRow.Index >= 0 Then
                    Dim ImageDwg As String = ""
                    Dim Image As Object = Nothing

                    ' Value.ToString turns a DBNull cell into an empty string, so a row with no
                    ' name looks up files named only by their extension and normally finds none.
                    ImageDwg = .CurrentRow.Cells(AeleBaseBLL._ELENOME).Value.ToString()
                    txtCodEleSel.Text = .CurrentRow.Cells(AeleBaseBLL._CODELE).Value.ToString()

                    ' No DWG file means no preview at all, even if a PNG or slide with the same
                    ' name exists. The picture boxes then stay empty from the disposal above.
                    If My.Computer.FileSystem.FileExists(ModSpda.Diretorio & My.Settings.Folder_Dwg & "\" & ImageDwg & ".dwg") Then
                        If Not My.Computer.FileSystem.FileExists(ModSpda.Diretorio & My.Settings.Folder_Dwg & "\" & ImageDwg & ".png") Then
                            lblInfo1.Visible = True
                            lblInfo2.Visible = True
                            ' The conversion runs on the UI thread, so Refresh forces the labels
                            ' to paint before the form blocks.
                            Me.Refresh()

                            Image = LibSymbol.ConvertSlideDwg(ModSpda.Diretorio & "DWG\" & ImageDwg & ".sld")
                        Else
                            Image = ModSpda.Diretorio & My.Settings.Folder_Dwg & "\" & ImageDwg & ".png"
                        End If

                        ' Each picture box gets its own Image object from the same path, so
                        ' disposing one box's image at the next click does not break the other.
                        picDetail.Image = System.Drawing.Image.FromFile(Image)
                        PicDetailCad.Image = System.Drawing.Image.FromFile(Image)

                    End If

                End If
            End With

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao selecionar símbolo para visualização - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmDetail006", True, "", "suportetecnico@fornecedor.example", False)
        Finally
            ' The Finally hides the wait labels on every path, including when the conversion or
            ' FromFile throws.
            lblInfo1.Visible = False
            lblInfo2.Visible = False
            Me.Refresh()
        End Try

    End Sub

    Private Sub gridDetail_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridDetail.CellContentClick

    End Sub

    ''' <summary>
    ''' Rebuilds the grid for the selected class by passing an exact-match filter as the
    ''' complementary filter. For example, class value 12 gives "&lt;class column&gt; = '12'". If
    ''' cboGrupo is disabled with value 3, FillDG_Simbolos appends " And CodGrp = 3". A non-numeric
    ''' selection leaves the grid unchanged but still returns True.
    ''' </summary>
    Public Function GALRAVAN_FilterClassDetail()
        Try
            If IsNumeric(cboClasse.SelectedValue) Then
                Dim AeleClasBLL = New JalriRa.AeleClasBLL()

                Dim Filtro As String = ""
                With AeleClasBLL
                    Filtro = "" & ._CODCLAS & " = '" & cboClasse.SelectedValue.ToString & "'"
                End With

                FillDG_Simbolos("", Filtro)
            End If

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restricao ao filtrar as informacoes de classes e detalhes - " & ex.Message, False, mVar_NameClass, ModFramework.mVar_NameOwner, mVar_NameClass, "", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Builds a three-level tree of group, class and element nodes. Each tag carries a one-letter
    ''' kind prefix plus the code, so group 1 and class 1 never share a tag. It returns False for a
    ''' missing or empty table, after the optional clear.
    ''' </summary>
    Public Function FillTrvView_Simbolo(ByVal Trv As TreeView, ByVal ClearTView As Boolean, ByVal Dt As DataTable)
        'Função reponsável por carregar as informações referentes a detalhes e composições e associar
        'ao treeview. O intuito é para não popular a treeview qdo o arquvio estiver sendo carregada... gerando
        'maior espera. Esta função muda a estrutura da mesma para...
        '- Grupo de detalhe
        '--- Classe/Composição
        '----- Detalhe
        If ClearTView Then
            Trv.ResetText()
            Trv.Nodes.Clear()
        End If

        If Dt Is Nothing Then Return False
        If Dt.Rows.Count <= 0 Then Return False

        Dim strSQL As String = ""
        Dim ColorItem As Color
        Dim ImageSymbolPath As String = ""
        Dim SymbolPath As String = ""


        Try
            Trv.Nodes.Clear()

            Dim NodeItem As TreeNode = Nothing
            Dim NodeComp As TreeNode = Nothing
            Dim NodeClass As TreeNode = Nothing

            ' Trace for rows (grp 1, cls 5, ele 10) and (grp 1, cls 5, ele 11): the first row
            ' finds no "G|1" and creates G|1 > C|5 > O|10. The second finds G|1 and C|5 and only
            ' adds O|11 under the class.
            For Each drItem As DataRow In Dt.Rows

                'Data: 21/02/2020
                'Inserido este Refresh para estabilizar o treeview durante o carregamento....
                Trv.Refresh()

                NodeItem = ModFramework2017.Searchnode("G|" & drItem("CodGrp").ToString(), Trv, Nothing)
                If Not NodeItem Is Nothing Then
                    NodeComp = Nothing
                    NodeClass = Nothing

                    ' The class is searched by its tag across the whole tree, not only under
                    ' NodeItem. A class code already placed under another group therefore receives
                    ' this element there.
                    NodeClass = ModFramework2017.Searchnode("C|" & drItem("CodClas").ToString(), Trv, Nothing)
                    NodeComp = New TreeNode(drItem("EleLeg").ToString())
                    NodeComp.Tag = "O|" & drItem("CodEle").ToString()

                    If NodeClass Is Nothing Then
                        NodeClass = New TreeNode(drItem("ClasDes").ToString())
                        NodeClass.Tag = "C|" & drItem("CodClas").ToString()

                        NodeItem.Nodes.Add(NodeClass)
                    End If

                    NodeClass.Nodes.Add(NodeComp)
                Else
                    ' A group seen for the first time always gets a fresh class node, without
                    ' searching for an existing "C|" node.
                    NodeItem = New TreeNode(drItem("DesGrp").ToString())
                    'Deve colocar o Código antecedendo as informações, isto possibilita que você converta com mais segurança depois....
                    NodeItem.Tag = "G|" & drItem("CodGrp").ToString()

                    NodeClass = New TreeNode(drItem("ClasDes").ToString())
                    NodeClass.Tag = "C|" & drItem("CodClas").ToString()

                    NodeComp = New TreeNode(drItem("EleLeg").ToString())
                    NodeComp.Tag = "O|" & drItem("CodEle").ToString()

                    NodeItem.Nodes.Add(NodeClass)
                    NodeClass.Nodes.Add(NodeComp)

                    Trv.Nodes.Add(NodeItem)
                End If

            Next

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações dos símbolos - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmDBManager003", True, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Loads the elements of group mVar_CodGrp into DtAeleBase, the table every grid view and
    ''' deletion works from. AeleBaseBLL is not created here, so it must already exist. If it does
    ''' not, the failure is logged and False is returned.
    ''' </summary>
    Public Function FillDt_Simbolo()
        Try
            AeleBaseBLL.CODGRP = mVar_CodGrp
            DtAeleBase = AeleBaseBLL.S_sp_AeleBase_Grupo()

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações relacionadas aos detalhes - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmDetail001", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the class combo from the classes of the selected group plus the extra group code in
    ''' the Detail_CODGRPAdd setting. DtAeleClas is replaced here, so afterwards it holds only these
    ''' classes, which is why the deletion code searches all classes when a code is missing.
    ''' </summary>
    Public Function FillCbo_Classe()
        Try
            If Not IsEndLoad Then Return False

            Dim AeleClasBLL = New JalriRa.AeleClasBLL
            DtAeleClas = Nothing : DtAeleClas = New DataTable

            '4. Criação do DataTable
            With AeleClasBLL
                ' With no numeric group selected, CODGRP keeps whatever the new BLL instance
                ' starts with.
                If IsNumeric(cboGrupo.SelectedValue) Then .CODGRP = CInt(cboGrupo.SelectedValue)
                .CODGRPAdd = CInt(My.Settings.Detail_CODGRPAdd)

                DtAeleClas = AeleClasBLL.S_sp_AeleBase_CodGrp()
            End With

            '10. Preenchimento da combo de Detalhes associados a cada Classe
            If LibComp Is Nothing Then LibComp = New LibraryComponent
            ' The class description is shown and the class code is the value, so
            ' cboClasse.SelectedValue is what the class filter tests with IsNumeric.
            LibComp.FillCombo(cboClasse, DtAeleClas,
                              AeleClasBLL._CLASDES,
                              AeleClasBLL._CODCLAS,
                              True, True)

            AeleClasBLL = Nothing

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações relacionadas aos classes de grupos - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmDetail005", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The group table is fetched only while DtAeleGrp is Nothing. Later calls rebind the combo
    ''' from the cached rows, so group changes in the database appear only once the cache is
    ''' cleared.
    ''' </summary>
    Public Function FillCbo_Grupo()
        Try
            '3. Declaração da variável BLL
            Dim DtBLL = New JalriRa.AeleGrpBLL

            '4. Criação do DataTable
            If DtAeleGrp Is Nothing Then DtAeleGrp = DtBLL.S_sp_AeleGrp()

            '10. Preenchimento da combo de grupo 
            If LibComp Is Nothing Then LibComp = New LibraryComponent
            LibComp.FillCombo(cboGrupo, DtAeleGrp,
                              DtBLL._DESGRP,
                              DtBLL._CODGRP,
                              True, True)

            DtBLL = Nothing

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações relacionadas aos grupos - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmDetail004", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' FiltroCompl wins over Filtro. Filtro is a substring match on the legend column, so "abc"
    ''' becomes "&lt;legend&gt; LIKE '%abc%'". If both are empty, the new view has no row filter and
    ''' shows every cached row.
    ''' </summary>
    Public Function FillDG_Simbolos(ByVal Filtro As String, Optional ByVal FiltroCompl As String = "")
        Try
            If AeleBaseBLL Is Nothing Then
                AeleBaseBLL = New JalriRa.AeleBaseBLL
            End If

            DvAeleBase = Nothing : DvAeleBase = New DataView(DtAeleBase)

            ' The group clause is added only while cboGrupo is disabled. When the combo is enabled
            ' the clause is blanked, and the rows are limited by whatever DtAeleBase already
            ' holds.
            Dim CodGr As String = " And CodGrp = " & cboGrupo.SelectedValue
            If cboGrupo.Enabled = True Then CodGr = ""

            If FiltroCompl <> "" Then
                DvAeleBase.RowFilter = FiltroCompl & CodGr
            ElseIf Filtro <> "" Then
                DvAeleBase.RowFilter = AeleBaseBLL._ELELEG & " LIKE '%" & Filtro & "%'" & CodGr
            End If

            DvAeleBase.Sort = AeleBaseBLL._ELELEG & " ASC"
            ' ToTable hands the grid a copy, so later changes to DtAeleBase or DvAeleBase do not
            ' show until this method runs again. That is why deletion calls
            ' GALRAVAN_FilterClassDetail after removing the cached row.
            gridDetail.DataSource = DvAeleBase.ToTable

            ' Columns are hidden by position, so this relies on the table having at least 17
            ' columns in the stored-procedure order, with the description at index 4. Fewer
            ' columns throw, and the error is logged with False returned.
            With gridDetail
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).Visible = False
                .Columns(3).Visible = False
                .Columns(4).HeaderText = "Descrição..."
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False
                .Columns(8).Visible = False
                .Columns(9).Visible = False
                .Columns(10).Visible = False
                .Columns(11).Visible = False
                .Columns(12).Visible = False
                .Columns(13).Visible = False
                .Columns(14).Visible = False
                .Columns(15).Visible = False
                .Columns(16).Visible = False
            End With

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações para visualização em tela - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmDetail002", False, "", "suportetecnico@fornecedor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the element in txtCodEleSel from the database and from both in-memory copies, then
    ''' refreshes the view. Every exit, including the two early Return False paths and errors,
    ''' passes through the outer Finally, which sets EhConsultaDetalhe.
    ''' </summary>
    Public Function GALRAVAN_DeleteDetail()
        Try
            Try
                If IsNumeric(txtCodEleSel.Text) = False Then
                    MsgBox("Informe um detalhe válido a ser excluido primeiro!" & Chr(13) & "Verifique na lista inicial e selecione o detalhe que se deseja excluir...", MsgBoxStyle.Information, "Excluir detalhe")
                    Return False
                End If

                If MsgBox("Deseja realmente excluir as informações e dados relacionados ao detalhe " & txtDescricaoDet.Text & "?" & ControlChars.CrLf & ControlChars.CrLf & "ATENÇÃO: Ao excluir um detalhe, você estará excluindo todas as informações relacionadas a composições e insumos deste detalhe também. Caso algum projeto anterior possua dados deste detalhe que está sendo excluido, as informações de lista de materias e outros campos não estarão mais disponíveis para consulta. Somente exclua objetos que não estão sendo utilizados em seus projetos! Em caso de dúvidas, entre em contato com nosso suporte técnico antes da exclusão...", MsgBoxStyle.YesNo, "EXCLUSÃO DE DETALHES") = MsgBoxResult.No Then
                    Return False
                End If

                ' This local AeleBaseBLL shadows the form field of the same name, so the field's
                ' CODGRP and other settings are left untouched.
                Dim AeleBaseBLL = New JalriRa.AeleBaseBLL
                Dim CodComp As String = ""
                Dim tbPCon As String = ""
                Dim DtBase As New DataTable


                Dim AeleClasBLL = New JalriRa.AeleClasBLL
                With AeleBaseBLL
                    .CODELE = txtCodEleSel.Text
                    DtBase = .S_sp_AeleBase_CodEle
                    ' CodComp receives the element's class code. It stays empty when the element
                    ' row is not found.
                    If DtBase.Rows.Count > 0 Then CodComp = DtBase.Rows(0).Item(._CODCLAS).ToString
                End With

                ' An empty cached class table counts as not loaded and is refetched with all
                ' classes. A non-empty one may hold only the classes of the selected group from
                ' FillCbo_Classe, so a class missing from it is looked up among all classes below.
                If Not DtAeleClas Is Nothing Then
                    If DtAeleClas.Rows.Count <= 0 Then
                        DtAeleClas = Nothing
                    End If
                End If

                If DtAeleClas Is Nothing Then
                    DtAeleClas = New DataTable
                    DtAeleClas = AeleClasBLL.S_sp_AeleClas()
                End If

                ' When CodComp is empty or the class is not found among all classes, tbPCon stays empty.
                Dim drAeleClas() As DataRow = DtAeleClas.Select(AeleClasBLL._CODCLAS & " = '" & CodComp & "'")
                ' The second lookup runs only when a class code exists, so an element without a
                ' class skips the extra database call.
                If drAeleClas.Count <= 0 AndAlso CodComp <> "" Then
                    drAeleClas = AeleClasBLL.S_sp_AeleClas().Select(AeleClasBLL._CODCLAS & " = '" & CodComp & "'")
                End If
                If drAeleClas.Count > 0 Then
                    'Foi alterado para que...ao buscar um dado dentro do objeto, não havere mais segurança qto
                    'a sua estrutura. Em algumas versões o sistema estará usando PCON ou Comp... sem indicar o seu 
                    'código na hora da exclusão, contudo o aplicativo que chama esta função terá CF Ligado ou não.
                    'para que este objeto seja removido sem erros, deve-se informar o Nome deste campo e não seu código
                    'Sendo assim, não há nenhum erro de fragilidade no sistema. A partir desta data, ao elencar campos..
                    'iremos utilizar os programas que extraem estes campos... e não informarmos em números devido a
                    'possiblidades erroneas.....
                    tbPCon = drAeleClas(0).Item(AeleClasBLL._CLASPCON).ToString
                End If

                ' The composition table's name is the fixed prefix followed by the class's
                ' CLASPCON value. The row in that table is deleted only when a class code was
                ' found, and before the base row.
                Dim strSQL As String = ""


                Dim da As System.Data.OleDb.OleDbCommand = New System.Data.OleDb.OleDbCommand()

                With da
                    .CommandType = CommandType.Text
                    .Connection = Component_Library.ConnApower
                    ' The single "?" parameter is added once and reused by all three statements,
                    ' because each statement changes only CommandText and OleDb binds parameters
                    ' by position.
                    .Parameters.AddWithValue("@CodEle", txtCodEleSel.Text)


                    strSQL = "Delete * From AelePCon" & tbPCon & " Where CodEle = ?"
                    .CommandText = strSQL
                    If CodComp <> "" Then
                        .ExecuteNonQuery()
                    End If

                    strSQL = "Delete * From AeleBase Where CodEle = ?"
                    .CommandText = strSQL
                    .ExecuteNonQuery()


                    strSQL = "Delete * From TObj Where CodEle = ?"
                    .CommandText = strSQL
                    .ExecuteNonQuery()

                End With

                ' The grid holds a copy made by ToTable, so the row is removed from both
                ' DtAeleBase and the grid's table. Removing it only from the cache would leave it
                ' visible until the next rebuild.
                Dim drAeleBase() As DataRow = DtAeleBase.Select(AeleBaseBLL._CODELE & " = '" & txtCodEleSel.Text & "'")

                If drAeleBase.Count > 0 Then
                    DtAeleBase.Rows.Remove(drAeleBase(0))
                End If

                Dim DtGrid As DataTable = TryCast(gridDetail.DataSource, DataTable)
                If Not DtGrid Is Nothing Then
                    For Each drGrid As DataRow In DtGrid.Select(AeleBaseBLL._CODELE & " = '" & txtCodEleSel.Text & "'")
                        DtGrid.Rows.Remove(drGrid)
                    Next
                End If

                'Inserido para atualizar o grid qdo ele remover o detalhe. 
                gridDetail.Refresh()


                ' Clearing txtCodEleSel makes a second delete request stop at the numeric check
                ' instead of running against a code that no longer exists.
                txtCodEleSel.Text = ""
                txtDwgPath.Text = ""
                txtDescricaoDet.Text = ""
                txtDescRes.Text = ""
                txtDescricaoDet.Focus()

                ' The final refilter rebuilds the grid from the updated cache, but only when a
                ' numeric class is selected. Otherwise the grid shows the copy edited above.
                GALRAVAN_FilterClassDetail()

                Return True
            Catch ex As Exception
                LibError.CreateErrorGalravan(ex, "Restrição ao excluir o detalhe selecionado - " & ex.Message, False,
                                      ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner,
                                      mVar_NameClass, "frmDetail012", False, "", "suportetecnico@fornecedor.example", False)
                Return False
            End Try
        Finally
            EhConsultaDetalhe = True
        End Try
    End Function

End Class
