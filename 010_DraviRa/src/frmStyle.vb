' Manages text-style records for a drawing by comparing the styles in the current drawing
' (lstStyles, backed by ArrayStyleCurrent) with styles saved in a file (lstStyleSave, backed by
' ArrayStyleSave). Every record is a pipe-delimited string whose field 0 is the style name, and
' names are matched across lists and arrays by that field. On load, the current styles are fetched
' through LibrarySymbol.SaveSytleCad("consult") and listed before the saved file is read, because
' a saved row's initial check state depends on whether lstStyles already holds that name. Import
' pushes checked saved records into the drawing and then rebuilds the current list. Export merges
' checked rows from both lists into one set and hands it to SaveSytleCad("save").
Imports System.IO

Public Class frmStyle

    ''' <summary>
    ''' Raw saved records as read from the style file, with double quotes removed; rows are only
    ''' ever appended here.
    ''' </summary>
    Dim ArrayStyleSave As New System.Collections.ArrayList()
    ''' <summary>
    ''' Raw current-drawing records returned by the "consult" call; replaced wholesale after a
    ''' successful import.
    ''' </summary>
    Dim ArrayStyleCurrent As New System.Collections.ArrayList()
    Dim LibraryError As LibraryError

#Region "Name Instance Source Code"
    ''' <summary>
    ''' Class name passed to the error logger together with a per-method label so that logged errors
    ''' identify where they came from.
    ''' </summary>
    Private Shared mvar_NameClass As String = "frmStyle"
#End Region

    Public Sub New()
        InitializeComponent()
        LibraryError = New LibraryError
    End Sub


    Private Sub lstStyles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstStyles.SelectedIndexChanged
        ' Both selection handlers share SelectItemList and differ only in which list and backing
        ' array they pass, so the detail labels always show the record behind the clicked row.
        SelectItemList(Me.lstStyles, ArrayStyleCurrent)
    End Sub

    Private Sub lstStyleSave_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstStyleSave.SelectedIndexChanged
        SelectItemList(Me.lstStyleSave, ArrayStyleSave)
    End Sub

    Private Sub chkManterCad_CheckedChanged(sender As Object, e As EventArgs) Handles chkManterCad.CheckedChanged
        ' The warning appears only when the box is cleared. Its text matches btnExport_Click:
        ' while unchecked, a checked saved style beats a checked current style of the same name.
        If chkManterCad.Checked = False Then
            MsgBox("Atenção : Ao desmarcar esta opção, os Estilos alterados e utilizados no desenho corrente serão desconsiderados no caso de já existir um Estilo com a mesma descrição cadastrada. Atenção ao atualizar e exportar os dados. Em caso de dúvidas entre em contato com nosso suporte técnico...", MsgBoxStyle.Information, "Atenção")
        End If
    End Sub

    Private Sub chkSelectCad_CheckedChanged(sender As Object, e As EventArgs) Handles chkSelectCad.CheckedChanged
        ' ItemList is untyped, so the Checked assignment is resolved late-bound at run time on
        ' each ListViewItem.
        Dim ItemList
        For Each ItemList In Me.lstStyles.Items
            ItemList.Checked = chkSelectCad.Checked
        Next
    End Sub

    Private Sub chkSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelect.CheckedChanged
        Dim ItemList
        For Each ItemList In Me.lstStyleSave.Items
            ItemList.Checked = chkSelect.Checked
        Next
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim CkcTrue, CkcSucess As Boolean
        CkcTrue = False
        CkcSucess = False
        Try
            ' First pass only checks that at least one saved row is ticked; it stops at the first
            ' checked row found.
            For Each ItemList In Me.lstStyleSave.Items
                If ItemList.Checked Then
                    CkcTrue = True
                    Exit For
                End If
            Next

            If CkcTrue = False Then
                MsgBox("Informe pelo menos um Estilo a ser importado !", MsgBoxStyle.Information, "Importação")
                ' Switches to the saved-styles tab so the user sees the list that needs a
                ' selection.
                tbStyle.SelectedTab = tbSave
                lstStyleSave.Focus()
                Exit Sub
            End If
            Dim ObjLibrarySave As New LibrarySymbol
            Dim ArrayRowData
            Dim data As String

            ArrayRowData = Nothing
            For Each ItemList In lstStyleSave.Items
                If ItemList.Checked Then

                    ' Matching here compares field 0 to the row text case-sensitively, and only
                    ' the first matching record is sent to CreateSytleCad, with chkSobrepor
                    ' deciding the overwrite flag.
                    For Each data In Me.ArrayStyleSave
                        If CType(ItemList, ListViewItem).Text = data.Split("|")(0) Then
                            ArrayRowData = data.Split("|")
                            ObjLibrarySave.CreateSytleCad(ArrayRowData, chkSobrepor.Checked)
                            CkcSucess = True
                            Exit For
                        End If
                    Next
                End If
            Next
            'get current data configuration styles file AutoCAD drawing
            If CkcSucess = True Then
                ' After any record is created, the drawing is queried again so lstStyles reflects
                ' the styles it now contains.
                Me.ArrayStyleCurrent = Nothing
                Me.ArrayStyleCurrent = New ArrayList
                Me.ArrayStyleCurrent = CType(ObjLibrarySave.SaveSytleCad("consult", Nothing), Collections.ArrayList)
                ReadFileStyleCurrent()
            End If

            ObjLibrarySave = Nothing
            ' The confirmation is shown whenever the loops finish without an exception.
            MsgBox("Dados dos estilos importados com sucesso !", MsgBoxStyle.Information, "Importação com sucesso")

        Catch ex As Exception
            ' Any exception in the import is routed to the shared error logger under the label
            ' "btImprt" instead of propagating to the UI.
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "btImprt", True, "", "suporte@fornecedor.example", Nothing)
        End Try
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click

        ' Answering No leaves everything unchanged; nothing is collected or saved.
        If MsgBox("Deseja exportar as informações de Estilos selecionados pelo usuário ?", MsgBoxStyle.YesNo, "Exportar Estilos") = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim ArrayData As New Collections.ArrayList
        Dim data As String = ""
        Dim CkcSobrepor, Ckcsave As Boolean

        CkcSobrepor = False
        ' Ckcsave acts as a per-row flag: it starts True, is cleared when a same-named row in the
        ' other list is also checked, and is reset to True after each row.
        Ckcsave = True

        ' With chkManterCad checked, current-drawing records win name conflicts. Example: saved
        ' "Padrao" and current "padrao" are both checked; the current record is added first, then
        ' the saved row finds the checked "padrao" in lstStyles, so Ckcsave becomes False and the
        ' saved record is skipped.
        If chkManterCad.Checked = True Then
            For Each item In lstStyles.Items
                If CType(item, ListViewItem).Checked = True Then
                    For Each data In ArrayStyleCurrent
                        ' Names are compared lowercased, so export treats "Padrao" and "PADRAO" as
                        ' the same style.
                        If data.Split("|")(0).ToLower = CType(item, ListViewItem).Text.ToLower Then
                            ArrayData.Add(data)
                            Exit For
                        End If
                    Next
                End If
            Next

            For Each item In lstStyleSave.Items
                If CType(item, ListViewItem).Checked = True Then
                    For Each ItemCAD In lstStyles.Items
                        If CType(item, ListViewItem).Text.ToLower = CType(ItemCAD, ListViewItem).Text.ToLower Then
                            If CType(ItemCAD, ListViewItem).Checked = True Then
                                Ckcsave = False
                            End If
                        End If
                    Next

                    If Ckcsave = True Then
                        For Each data In ArrayStyleSave
                            If data.Split("|")(0).ToLower = CType(item, ListViewItem).Text.ToLower Then
                                ArrayData.Add(data)
                                Exit For
                            End If
                        Next
                    End If
                    Ckcsave = True
                End If

            Next
        Else
            ' With chkManterCad unchecked the priority is reversed: checked saved records are
            ' added first, and a checked current row is skipped when a checked saved row has the
            ' same name.
            For Each item In lstStyleSave.Items
                If CType(item, ListViewItem).Checked = True Then
                    For Each data In ArrayStyleSave
                        If data.Split("|")(0).ToLower = CType(item, ListViewItem).Text.ToLower Then
                            ArrayData.Add(data)
                            Exit For
                        End If
                    Next
                End If
            Next

            For Each item In lstStyles.Items
                If CType(item, ListViewItem).Checked = True Then
                    For Each ItemCAD In lstStyleSave.Items
                        If CType(item, ListViewItem).Text.ToLower = CType(ItemCAD, ListViewItem).Text.ToLower Then
                            If CType(ItemCAD, ListViewItem).Checked = True Then
                                Ckcsave = False
                            End If
                        End If
                    Next

                    If Ckcsave = True Then
                        For Each data In ArrayStyleCurrent
                            If data.Split("|")(0).ToLower = CType(item, ListViewItem).Text.ToLower Then
                                ArrayData.Add(data)
                                Exit For
                            End If
                        Next
                    End If
                    Ckcsave = True
                End If

            Next
        End If

        Dim ObjLibrarySym As New LibrarySymbol
        ' The merged set is passed to SaveSytleCad in "save" mode. A style checked in only one
        ' list is always included, and a style name is added at most once per list.
        ObjLibrarySym.SaveSytleCad("save", ArrayData)
        ObjLibrarySym = Nothing

    End Sub


    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        CallHelp()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Disposing the form releases its controls and closes the window.
        Dispose(True)
    End Sub
    Private Sub frmStyle_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim itm
        Dim LibrarySym As New LibrarySymbol
        ' The current styles must be loaded before the saved file, because ReadFileStyleSave
        ' decides each saved row's check state by looking for a matching name in lstStyles.
        ArrayStyleCurrent = CType(LibrarySym.SaveSytleCad("consult", Nothing), Collections.ArrayList)
        ReadFileStyleCurrent()
        ReadFileStyleSave()
        ' All current-drawing rows start checked, so an export without further clicks includes
        ' every drawing style.
        For Each itm In Me.lstStyles.Items
            CType(itm, ListViewItem).Checked = True
        Next
        LibrarySym = Nothing
    End Sub

    Private Sub cboEstilo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboEstilo.KeyPress
        Call AutoComplete(cboEstilo, e, True, Nothing, False)
    End Sub

    Private Sub cboEstilo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEstilo.SelectedIndexChanged
    End Sub

    Private Sub cboFont_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboFont.KeyPress
        Call AutoComplete(cboFont, e, True, Nothing, False)
    End Sub

    Private Sub cboFont_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFont.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Fills cboFont with the fonts returned by ListAllFontsWindows and preselects the first entry
    ''' when any exist. With no As clause the function returns Object, here always True.
    ''' </summary>
    Public Function ListAllFonts()

        Dim ObjLibrayFont As New LibrarySymbol

        ObjLibrayFont.ListAllFontsWindows(cboFont)
        ObjLibrayFont = Nothing

        If cboFont.Items.Count > 0 Then
            Me.cboFont.SelectedIndex = 0
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns False without raising an error when the style folder or the style file is missing,
    ''' leaving lstStyleSave empty after the Clear.
    ''' </summary>
    Public Function ReadFileStyleSave()

        ' ListView.Clear removes columns as well as items, which is why the columns are added
        ' again below.
        lstStyleSave.Clear()

        Dim ObjectSR As StreamReader
        Dim data As String
        Dim X As Integer
        Dim ckcExist As Boolean

        Dim NameStyle, NameFont As String
        Dim data_aux As Object
        Dim NewItem As ListViewItem

        Try

            'Verificar se existe o diretório de instalação
            If Not My.Computer.FileSystem.DirectoryExists(Component_Library.GetAppInstall + My.Settings.FolderStyle) Then
                Return False
            End If

            'Verificar se existe o arquivo com as informações salvas
            If Not My.Computer.FileSystem.FileExists(Component_Library.GetAppInstall + My.Settings.FolderStyle + "\" + My.Settings.NameStyleFile) Then
                Return False
            End If

            ObjectSR = New StreamReader(Component_Library.GetAppInstall + My.Settings.FolderStyle + "\" + My.Settings.NameStyleFile)
            Do
                data = ObjectSR.ReadLine

                If Not data Is Nothing Then
                    ' Every double quote is stripped from each line before it is stored, so quoted
                    ' fields in the file arrive as bare values.
                    ArrayStyleSave.Add(data.Replace("""", ""))
                End If

            Loop While data Is Nothing = False
            ObjectSR.Close()

            X = 0
            With Me.lstStyleSave
                .View = View.Details
                .LabelEdit = True
                .AllowColumnReorder = True
                .CheckBoxes = True
                .FullRowSelect = True
                .GridLines = True
                ' Ascending sorting orders rows by style name, so display order may differ from
                ' file order.
                .Sorting = SortOrder.Ascending
                .Columns.Add("Estilo", 100, HorizontalAlignment.Left)
                .Columns.Add("Fonte", 100, HorizontalAlignment.Left)

                ckcExist = False

                For Each data In ArrayStyleSave
                    NameStyle = data.Split("|")(0)
                    ' Field 8 fills the second column; a line with fewer than nine fields throws
                    ' here and ends in the catch block, returning False.
                    NameFont = data.Split("|")(8)

                    NewItem = .Items.Add(New ListViewItem(New String() {NameStyle, NameFont}))

                    ' Scans every current-drawing row for a case-insensitive name match; ckcExist
                    ' is reset after each saved record so one match does not carry over to the
                    ' next.
                    For Each data_aux In lstStyles.Items
                        If CType(data_aux, ListViewItem).Text.ToLower = NameStyle.ToLower Then
                            ckcExist = True
                        End If
                    Next

                    ' A saved style starts checked only when the drawing has no style of that
                    ' name, so by default only new styles are proposed for import.
                    If ckcExist = False Then
                        NewItem.Checked = True
                    Else
                        NewItem.Checked = False
                    End If
                    X = X + 1

                    ckcExist = False
                Next
            End With

            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "ReadFileStyleSave", True, "", "suporte@fornecedor.example", Nothing)
            Return False
        End Try
    End Function
    Public Function ReadFileStyleCurrent()

        Dim data As String
        Dim X As Integer
        Dim NameStyle, NameFont As String

        ' A missing or empty result from the "consult" call returns False before Clear, so the
        ' previous list contents stay on screen.
        If ArrayStyleCurrent Is Nothing Then Return False
        If ArrayStyleCurrent.Count <= 0 Then Return False
        lstStyles.Clear()

        Try

            With Me.lstStyles
                .View = View.Details
                .LabelEdit = True
                .AllowColumnReorder = True
                .CheckBoxes = True
                .FullRowSelect = True
                .GridLines = True
                .Sorting = SortOrder.Ascending
                .Columns.Add("Estilo", 100, HorizontalAlignment.Left)
                .Columns.Add("Fonte", 100, HorizontalAlignment.Left)

                X = 0

                For Each data In ArrayStyleCurrent
                    NameStyle = data.Split("|")(0)
                    ' As in the saved list, field 8 is shown as the second column and a short
                    ' record raises an exception handled below.
                    NameFont = data.Split("|")(8)
                    .Items.Add(New ListViewItem(New String() {NameStyle, NameFont}))
                    .Items(X).Checked = True
                    X = X + 1
                Next

            End With

            ' This second pass guarantees every row is checked regardless of how sorting reorders
            ' items after the indexed Checked assignment above.
            For Each itm In Me.lstStyles.Items
                CType(itm, ListViewItem).Checked = True
            Next

            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "ReadFileStyleCurrent", True, "", "suporte@fornecedor.example", Nothing)
            Return False
        End Try


    End Function

    Private Sub SelectItemList(ByVal Lst As System.Windows.Forms.ListView, ByVal ArrayConsul As Object)

        Dim StyleLayer As String = ""
        ' Zero or several selected rows clear the detail labels instead of showing one record.
        If Lst.SelectedItems.Count <> 1 Then
            ClearFields()
            Exit Sub
        End If
        Dim DataSeleciontado = Lst.SelectedItems(0).Text
        ' Finds the first record whose field 0 matches the selected text ignoring case; if none
        ' matches, StyleLayer stays empty and the labels keep their previous values.
        For Each data As String In ArrayConsul
            If data.Split("|")(0).ToLower = DataSeleciontado.ToLower Then
                StyleLayer = data
                Exit For
            End If
        Next

        If StyleLayer <> "" Then
            ' Each label is filled only if the record has enough fields for its index. Example: a
            ' record with 6 fields sets name, fields 1, 2, 3 and field 5, while the labels for
            ' fields 8, 13, 15 and 16 keep earlier text.
            If StyleLayer.Split("|").Count >= 1 Then
                lblEstilo.Text = StyleLayer.Split("|")(0)
            End If
            If StyleLayer.Split("|").Count >= 2 Then
                lblNomeFonte.Text = StyleLayer.Split("|")(1)
            End If
            If StyleLayer.Split("|").Count >= 3 Then
                lblFatLarg.Text = StyleLayer.Split("|")(2)
            End If
            If StyleLayer.Split("|").Count >= 4 Then
                lblAng.Text = StyleLayer.Split("|")(3)
            End If
            If StyleLayer.Split("|").Count >= 6 Then
                lblAlt.Text = StyleLayer.Split("|")(5)
            End If
            If StyleLayer.Split("|").Count >= 9 Then
                Me.lblEstiloFonte.Text = StyleLayer.Split("|")(8)
            End If
            If StyleLayer.Split("|").Count >= 14 Then
                lblAnotativo.Text = StyleLayer.Split("|")(13)
            End If
            If StyleLayer.Split("|").Count >= 16 Then
                Me.lblLayout.Text = StyleLayer.Split("|")(15)
            End If
            If StyleLayer.Split("|").Count >= 17 Then
                lblBigFont.Text = StyleLayer.Split("|")(16)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets every detail label to "-"; lblPonta, lblInvert and lblVertical are set only here,
    ''' never from a record.
    ''' </summary>
    Private Sub ClearFields()
        lblEstilo.Text = "-"
        lblNomeFonte.Text = "-"
        lblEstiloFonte.Text = "-"
        lblBigFont.Text = "-"
        lblAnotativo.Text = "-"
        lblAlt.Text = "-"
        lblLayout.Text = "-"
        lblPonta.Text = "-"
        lblInvert.Text = "-"
        lblVertical.Text = "-"
        lblFatLarg.Text = "-"
        lblAng.Text = "-"


    End Sub

End Class
