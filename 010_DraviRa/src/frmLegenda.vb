''' <summary>
''' Inserção de legenda: o cabeçalho (Cab_Legenda) indica a legenda pedida e é também a seção do
''' .cfg do desenho que guarda o layer, a cor e o tipo de linha da legenda (LAYER, COR, TIPOLINHA).
''' A lista mostra os símbolos do desenho (blocos com dados APWR) agrupados pelo código do elemento,
''' descritos pela legenda (EleLeg) de AeleBase.
''' </summary>
Public Class frmLegenda
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to each error log call in this form as the class name.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmLegenda"

    Friend WithEvents lblCabecalho As New Label
    Friend WithEvents lblTitulo As New Label
    Friend WithEvents txtTitulo As New TextBox
    Friend WithEvents lstSimbolos As New ListView
    Friend WithEvents btnOk As New Button
    Friend WithEvents btnClose As New Button

    ''' <summary>
    ''' The layout is built in code: a checked list with code, description and count columns, Enter
    ''' pressing OK, and Escape pressing Fechar, which has a Cancel result and no click handler.
    ''' </summary>
    Public Sub New()
        Me.Text = "Legenda"
        Me.Name = "frmLegenda"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ClientSize = New Size(460, 330)
        lblCabecalho.SetBounds(10, 10, 440, 20)
        lblTitulo.Text = "Título:" : lblTitulo.SetBounds(10, 38, 50, 20)
        txtTitulo.Name = "txtTitulo" : txtTitulo.Text = "LEGENDA" : txtTitulo.SetBounds(65, 35, 385, 20)
        lstSimbolos.Name = "lstSimbolos" : lstSimbolos.SetBounds(10, 65, 440, 220)
        lstSimbolos.View = View.Details : lstSimbolos.CheckBoxes = True : lstSimbolos.FullRowSelect = True
        lstSimbolos.Columns.Add("Código", 80) : lstSimbolos.Columns.Add("Descrição", 250) : lstSimbolos.Columns.Add("Qtd.", 50)
        btnOk.Name = "btnOk" : btnOk.Text = "OK" : btnOk.SetBounds(294, 295, 75, 25)
        btnClose.Text = "Fechar" : btnClose.DialogResult = DialogResult.Cancel : btnClose.SetBounds(375, 295, 75, 25)
        Me.Controls.AddRange(New Control() {lblCabecalho, lblTitulo, txtTitulo, lstSimbolos, btnOk, btnClose})
        Me.AcceptButton = btnOk
        Me.CancelButton = btnClose
    End Sub

    ''' <summary>
    ''' The header lives only in the label text, so the shown header and the .cfg section name are
    ''' always the same value.
    ''' </summary>
    Public Property Cab_Legenda As String
        Get
            Return lblCabecalho.Text
        End Get
        Set(value As String)
            lblCabecalho.Text = value
        End Set
    End Property

    ''' <summary>Seção do .cfg do desenho; LegendAuto não informa o cabeçalho e usa a da legenda.</summary>
    Private ReadOnly Property SecaoLegenda As String
        Get
            ' Trim makes a header of only spaces count as empty and fall back to the default
            ' section.
            If Cab_Legenda.Trim = "" Then Return "INSERCAO DE LEGENDA"
            Return Cab_Legenda
        End Get
    End Property

    ''' <summary>
    ''' Fills the list with one row per element code found on APWR-tagged blocks in the active
    ''' drawing; with no active document or no match the list stays empty.
    ''' </summary>
    Private Sub frmLegenda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            lstSimbolos.Items.Clear()
            Dim Doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
            If Doc Is Nothing Then Exit Sub

            'Símbolos inseridos com dados APWR
            Dim Filtro(2) As Autodesk.AutoCAD.DatabaseServices.TypedValue
            ' Together the three filter values match only block references (INSERT) that carry
            ' extended data registered to APWR.
            Filtro(0) = New Autodesk.AutoCAD.DatabaseServices.TypedValue(Autodesk.AutoCAD.DatabaseServices.DxfCode.Start, "INSERT")
            Filtro(1) = New Autodesk.AutoCAD.DatabaseServices.TypedValue(Autodesk.AutoCAD.DatabaseServices.DxfCode.XDataStart)
            Filtro(2) = New Autodesk.AutoCAD.DatabaseServices.TypedValue(Autodesk.AutoCAD.DatabaseServices.DxfCode.ExtendedDataRegAppName, "APWR")
            Dim Selecao = Doc.Editor.SelectAll(New Autodesk.AutoCAD.EditorInput.SelectionFilter(Filtro))
            ' SelectAll reports a non-OK status when nothing matches, so a drawing with no such
            ' blocks ends here with an empty list.
            If Selecao.Status <> Autodesk.AutoCAD.EditorInput.PromptStatus.OK Then Exit Sub

            'Base elétrica
            Component_Library.ValidateConnection("apower")

            Using Trans = Doc.Database.TransactionManager.StartTransaction
                For Each Id As Autodesk.AutoCAD.DatabaseServices.ObjectId In Selecao.Value.GetObjectIds
                    ' The INSERT filter is what lets this cast to BlockReference hold for each
                    ' selected id; the transaction only reads and is never committed.
                    Dim Blc = CType(Trans.GetObject(Id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), Autodesk.AutoCAD.DatabaseServices.BlockReference)
                    Dim XDt = Blc.GetXDataForApplication("APWR")
                    ' O índice 2 dos dados APWR guarda o código do elemento.
                    If XDt Is Nothing OrElse XDt.AsArray.Length < 3 Then Continue For
                    Dim CodEle As String = CStr(XDt.AsArray(2).Value)
                    ' Rows are keyed by element code, so a repeated code raises Qtd instead of
                    ' adding a row: three blocks with the same code give one row counting 1, then
                    ' 2, then 3.
                    If lstSimbolos.Items.ContainsKey(CodEle) Then
                        lstSimbolos.Items(CodEle).SubItems(2).Text = CStr(CInt(lstSimbolos.Items(CodEle).SubItems(2).Text) + 1)
                    Else
                        Dim tb_Eletro As New DataTable
                        ' AeleBase is queried once per distinct code, with the code passed as a
                        ' parameter; when no row comes back the block name stands in as the
                        ' description.
                        Dim Adp As New OleDb.OleDbDataAdapter("Select EleLeg From AeleBase Where CodEle = ?", Component_Library.ConnApower)
                        Adp.SelectCommand.Parameters.AddWithValue("?", CodEle)
                        Adp.Fill(tb_Eletro)
                        ' The key argument is the code, which is what ContainsKey above looks up.
                        Dim Item As ListViewItem = lstSimbolos.Items.Add(CodEle, CodEle, 0)
                        Item.SubItems.Add(If(tb_Eletro.Rows.Count > 0, tb_Eletro.Rows(0).Item("EleLeg").ToString, Blc.Name))
                        Item.SubItems.Add("1")
                        ' O nome do bloco vai com o item para a inserção do símbolo na legenda.
                        Item.Tag = Blc.Name
                        ' New rows start checked, so every symbol goes into the legend unless the
                        ' user unchecks it.
                        Item.Checked = True
                    End If
                Next
            End Using
        Catch ex As Exception
            ' Rows added before a failure stay in the list.
            Call New LibraryError().CreateErrorGalravan(ex, "Restrição de leitura dos símbolos da legenda - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmLegenda_Load", False, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Each checked row becomes one string of block name, code and description joined by |; with
    ''' none checked a message is shown and the form stays open.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Dim ArrayInfoBlock As New ArrayList
        For Each Item As ListViewItem In lstSimbolos.CheckedItems
            ArrayInfoBlock.Add(Item.Tag & "|" & Item.Text & "|" & Item.SubItems(1).Text)
        Next
        If ArrayInfoBlock.Count <= 0 Then
            MsgBox("Não foram encontrados símbolos para a impressão da legenda!", MsgBoxStyle.Information, "Legenda")
            Exit Sub
        End If

        Try
            ' O ponto de inserção é pedido no AutoCAD com o formulário oculto.
            Me.Hide()
            Dim Ref As New LibraryReference
            ' The path is the install folder, then the current project folder, then the drawing
            ' name with .cfg appended.
            Dim Cfg As String = Component_Library.GetAppInstall() & Ref.Return_TactualProject() & "\" & Ref.Return_TactualDrawing() & ".cfg"
            ' LAYER, COR and TIPOLINHA come from the section chosen by SecaoLegenda and are
            ' trimmed, so blank values count as empty.
            Dim Layer As String = CStr(Galravan_GetCfg(SecaoLegenda, "LAYER", Cfg)).Trim
            Dim Cor As String = CStr(Galravan_GetCfg(SecaoLegenda, "COR", Cfg)).Trim
            Dim TipoLinha As String = CStr(Galravan_GetCfg(SecaoLegenda, "TIPOLINHA", Cfg)).Trim

            Dim Tabela As New LibraryTable
            ' The layer is created and assigned only when LAYER is set, and a non-numeric COR
            ' gives colour index 7.
            If Layer <> "" Then Tabela.CreateAndAssignALayer(Layer, If(IsNumeric(Cor), CShort(Cor), 7S))
            ' The table settings below are applied only when SetFileRTF_PrintLayoutLeg returns
            ' True; it receives the title, the symbol strings and an empty list.
            If Tabela.SetFileRTF_PrintLayoutLeg(txtTitulo.Text, ArrayInfoBlock, New ArrayList) Then
                'A tabela inserida recebe o layer, a cor e o tipo de linha da seção da legenda
                Dim Doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument
                ' The document lock is held for the whole write and released when the Using block
                ' ends.
                Using Lock = Doc.LockDocument(), Trans = Doc.Database.TransactionManager.StartTransaction
                    Dim Espaco = CType(Trans.GetObject(Doc.Database.CurrentSpaceId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), Autodesk.AutoCAD.DatabaseServices.BlockTableRecord)
                    Dim Ultima As Autodesk.AutoCAD.DatabaseServices.Table = Nothing
                    ' The last Table met while walking the current space is taken as the inserted
                    ' legend; if there is none, nothing is changed.
                    For Each Id As Autodesk.AutoCAD.DatabaseServices.ObjectId In Espaco
                        Dim Ent = TryCast(Trans.GetObject(Id, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), Autodesk.AutoCAD.DatabaseServices.Table)
                        If Ent IsNot Nothing Then Ultima = Ent
                    Next
                    If Ultima IsNot Nothing Then
                        Ultima.UpgradeOpen()
                        If Layer <> "" Then Ultima.Layer = Layer
                        ' A non-numeric COR leaves the table colour as it is.
                        If IsNumeric(Cor) Then Ultima.Color = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, CShort(Cor))
                        If TipoLinha <> "" Then
                            Dim Tipos = CType(Trans.GetObject(Doc.Database.LinetypeTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), Autodesk.AutoCAD.DatabaseServices.LinetypeTable)
                            ' A linetype not loaded in the drawing is skipped rather than
                            ' assigned.
                            If Tipos.Has(TipoLinha) Then Ultima.Linetype = TipoLinha
                        End If
                    End If
                    Trans.Commit()
                End Using
            End If
        Catch ex As Exception
            Call New LibraryError().CreateErrorGalravan(ex, "Restrição de inserção de legenda - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmLegenda_btnOk", False, "", "suporte@empresa.example", Nothing)
        End Try
        ' The form closes after success or a logged error, but not after the empty-selection exit
        ' above.
        Me.Close()
    End Sub

End Class
