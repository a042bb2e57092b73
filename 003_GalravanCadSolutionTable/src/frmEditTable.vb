Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Partial Public Class frmEditTable

    ''' <summary>
    ''' Most backing fields are Shared, so a value set through one instance of the form is seen by
    ''' every other instance.
    ''' </summary>
    Private Shared mVar_TitleTable As String
    Private Shared mVar_ArrayData As ArrayList
    ''' <summary>
    ''' Overwritten with the table object by every method that opens the table; GetInfoTableSelected
    ''' opens the table only while this is Nothing.
    ''' </summary>
    Private Shared mVar_TableCAD As Autodesk.AutoCAD.DatabaseServices.Table
    Private Shared mVar_ObjectIDTable As ObjectId
    Private Shared mVar_PossuiHeader As Boolean
    Private Shared mVar_PossuiTitulo As Boolean
    ''' <summary>
    ''' Unlike the other backing fields this is per instance, and every transaction starts from it,
    ''' so it must be set before any edit, title change, rotation or full update.
    ''' </summary>
    Private mVar_Db As Database
    Dim TemMaisColunasComTexto As Boolean = False

    'Acesso a tabela selecionada...
    Private TableSelect As Autodesk.AutoCAD.DatabaseServices.Table
    ''' <summary>
    ''' Holds the cell's DataFormat while CellEndEdit replaces the value, so the same format can be
    ''' put back afterwards.
    ''' </summary>
    Private FormatGeneral As String

    ''' <summary>
    ''' These properties only wrap the backing fields above, with no checks; ArrayData must be
    ''' filled before Load runs FillDataGrid.
    ''' </summary>
    Public Property PossuiTitulo() As Boolean
        Get
            Return mVar_PossuiTitulo
        End Get
        Set(ByVal value As Boolean)
            mVar_PossuiTitulo = value
        End Set
    End Property

    Public Property PossuiHeader() As Boolean
        Get
            Return mVar_PossuiHeader
        End Get
        Set(ByVal value As Boolean)
            mVar_PossuiHeader = value
        End Set
    End Property

    Public Property TitleTable() As String
        Get
            Return mVar_TitleTable
        End Get
        Set(ByVal value As String)
            mVar_TitleTable = value
        End Set
    End Property

    Public Property ArrayData() As ArrayList
        Get
            Return mVar_ArrayData
        End Get
        Set(ByVal value As ArrayList)
            mVar_ArrayData = value
        End Set
    End Property

    Public Property TabelCad() As Autodesk.AutoCAD.DatabaseServices.Table
        Get
            Return mVar_TableCAD
        End Get
        Set(ByVal Value As Autodesk.AutoCAD.DatabaseServices.Table)
            mVar_TableCAD = Value
        End Set
    End Property

    Public Property ObjectIDTable() As ObjectId
        Get
            Return mVar_ObjectIDTable
        End Get
        Set(ByVal Value As ObjectId)
            mVar_ObjectIDTable = Value
        End Set
    End Property

    Public Property Db() As Database
        Get
            Return mVar_Db
        End Get
        Set(ByVal Value As Database)
            mVar_Db = Value
        End Set
    End Property

    Private Sub GridTable_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridTable.CellContentClick
    End Sub

    ''' <summary>
    ''' Writes the one edited cell straight to the drawing, using a separate transaction and commit
    ''' for each edit, so an edit stays in the table even if the form is later closed without
    ''' UpdateAllTable.
    ''' </summary>
    Private Sub GridTable_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridTable.CellEndEdit
        Try
            Try
                ' The label is shown and repainted by hand because the write runs on the UI thread
                ' and the form would not repaint until the handler returns.
                Me.lblInfo.Visible = True
                Me.lblInfo.Refresh()
                Me.Refresh()

                ' If any step throws, the Using block disposes the transaction before T.Commit, so
                ' the table is left unchanged and only the message is shown.
                Using T As Transaction = mVar_Db.TransactionManager.StartTransaction
                    Dim TextContent As CellContent

                    Dim objcad As DBObject
                    objcad = T.GetObject(ObjectIDTable, OpenMode.ForWrite)

                    mVar_TableCAD = CType(objcad, Autodesk.AutoCAD.DatabaseServices.Table)

                    With mVar_TableCAD

                        ' Grid row r is written to table row r + 2. An empty cell first gets a
                        ' content added so that Contents.Item(0) below exists.
                        If (.Cells(Me.GridTable.CurrentCell.RowIndex + 2, Me.GridTable.CurrentCell.ColumnIndex).Value.ToString = "") Then

                            .Cells(Me.GridTable.CurrentCell.RowIndex + 2, Me.GridTable.CurrentCell.ColumnIndex).Contents.Add()

                        End If

                        TextContent = .Cells(Me.GridTable.CurrentCell.RowIndex + 2, Me.GridTable.CurrentCell.ColumnIndex).Contents.Item(0)
                        ' SetValue with ParseOption.SetDefaultFormat can change the cell's format,
                        ' so the current format is saved here and reapplied right after.
                        Me.FormatGeneral = TextContent.DataFormat

                        ' A cell cleared to Nothing makes ToString throw; the catch below reports
                        ' it and nothing is committed.
                        TextContent.SetValue(Me.GridTable.CurrentCell.Value.ToString, ParseOption.SetDefaultFormat)

                        TextContent.DataFormat = Me.FormatGeneral

                    End With

                    T.Commit()
                End Using

            Catch ex As Exception
                ' The outer Finally hides the label again whether the write succeeded or failed.
                MsgBox("Restrição de atualização dinâmica de tabela - " & ex.Message, MsgBoxStyle.Information, "Restrição")
            End Try
        Finally
            Me.lblInfo.Visible = False
            Me.lblInfo.Refresh()
            Me.Refresh()
        End Try
    End Sub


    ''' <summary>
    ''' Moves one column name from the available list to the rotation list; lstRotacionar holds the
    ''' header texts that UpdateLayoutTable will rotate.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If (Not lstColunas.SelectedItems.Count > 0) Then
            MsgBox("Não foi selecionado nenhum item a ser adicionado na lista de ajustes !", MsgBoxStyle.Information, "Nenhum item selecionado")
            Me.lstColunas.Focus()
            Exit Sub
        End If

        ' SelectedItem is the first selected item, so only one name moves per click, even when
        ' several are selected.
        Me.lstRotacionar.Items.Add(Me.lstColunas.SelectedItem.ToString)

        Me.lstColunas.Items.Remove(Me.lstColunas.SelectedItem)

    End Sub

    ''' <summary>
    ''' Reverse of btnAdd_Click: puts the first selected name back into the list of available
    ''' columns.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If (Not lstRotacionar.SelectedItems.Count > 0) Then
            MsgBox("Não foi selecionado nenhum item a ser retirado da lista de ajustes !", MsgBoxStyle.Information, "Nenhum item selecionado")
            Me.lstRotacionar.Focus()
            Exit Sub
        End If

        Me.lstColunas.Items.Add(Me.lstRotacionar.SelectedItem.ToString)

        Me.lstRotacionar.Items.Remove(Me.lstRotacionar.SelectedItem)
    End Sub


    Private Sub btnExecRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecRotate.Click

        UpdateLayoutTable()

    End Sub

    ''' <summary>
    ''' Each click shows or hides the panel, and it also fills the column list, which
    ''' GetInfoTableSelected does only while both lists are empty.
    ''' </summary>
    Private Sub btnRotation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRotation.Click
        pnlRotacao.Visible = Not (pnlRotacao.Visible)
        GetInfoTableSelected()
    End Sub

    ''' <summary>
    ''' The grid is written to the table first and the form is then disposed, even when
    ''' UpdateAllTable failed and showed its message.
    ''' </summary>
    Private Sub btnUpdateTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateTable.Click
        UpdateAllTable()
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' Moves the row holding the first selected cell one place down and keeps the same column
    ''' selected. The change stays in the grid until UpdateAllTable writes row y to table row y + 2,
    ''' so moving a row changes which table row its values end up in.
    ''' </summary>
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        With Me.GridTable
            Try
                Dim lastrow As Integer = .Rows.Count
                Dim line As Integer = 0
                Dim col As Integer = 0
                Dim fila As DataGridViewRow

                ' With no cell selected, SelectedCells(0) throws and the catch shows the message.
                line = .SelectedCells(0).OwningRow.Index

                ' The last row cannot go lower; for example, with 5 rows, row 4 leaves the grid as
                ' it is.
                If (line = lastrow - 1) Then
                    Exit Sub
                End If

                col = .SelectedCells(0).OwningColumn.Index

                fila = .Rows(line)

                ' The row object is removed and inserted again one index higher, so its cell
                ' values and style travel with it.
                .Rows.Remove(fila)

                .Rows.Insert(line + 1, fila)

                .ClearSelection()

                .Rows(line + 1).Cells(col).Selected = True
            Catch ex As Exception
                MsgBox("Ocorrência de restrição na manipulação de linhas do Grid - " & ex.Message, MsgBoxStyle.Information, "Restrição de manipulação")
            End Try
        End With


    End Sub

    ''' <summary>
    ''' Mirror of btnDown_Click: moves the row one place up, and row 0 is left where it is.
    ''' </summary>
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        With Me.GridTable
            Try
                Dim lastrow As Integer = .Rows.Count
                Dim line As Integer = 0
                Dim col As Integer = 0
                Dim fila As DataGridViewRow

                line = .SelectedCells(0).OwningRow.Index
                If (line = 0) Then
                    Exit Sub
                End If

                col = .SelectedCells(0).OwningColumn.Index

                fila = .Rows(line)

                .Rows.Remove(fila)

                .Rows.Insert(line - 1, fila)

                .ClearSelection()

                .Rows(line - 1).Cells(col).Selected = True
            Catch ex As Exception
                MsgBox("Restrição de manipulação de dados - " & ex.Message, MsgBoxStyle.Information, "Restrição")
            End Try
        End With

    End Sub

    ''' <summary>
    ''' Closes without writing the grid, but cell edits and the title were already committed as they
    ''' were made.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Dispose(True)
    End Sub


    ''' <summary>
    ''' Writes the title text and its alignment into cell (0, 0) when focus leaves the box, even
    ''' when the text has not changed.
    ''' </summary>
    Private Sub txtTitle_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.Leave

        ' An empty box writes nothing, so the table keeps its current title.
        If (Me.txtTitle.Text = "") Then
            Exit Sub
        End If

        Me.lblInfo.Visible = True
        Me.Refresh()
        Try
            Using T As Transaction = mVar_Db.TransactionManager.StartTransaction
                Dim objcad As DBObject
                objcad = T.GetObject(ObjectIDTable, OpenMode.ForWrite)
                mVar_TableCAD = CType(objcad, Autodesk.AutoCAD.DatabaseServices.Table)

                With mVar_TableCAD
                    .Cells(0, 0).TextString = Me.txtTitle.Text
                    ' The combo index is shifted by one, so index 0 maps to CellAlignment value 1;
                    ' the index 4 set on Load becomes value 5.
                    .Cells(0, 0).Alignment = CType(Me.cboAlinh.SelectedIndex + 1, CellAlignment)
                End With
                T.Commit()
            End Using
        Catch ex As Exception
            MsgBox("Restrição de atualização dinâmica de tabela - " & ex.Message, MsgBoxStyle.Information, "Restrição")
        Finally
            Me.lblInfo.Visible = False
            Me.Refresh()
        End Try
    End Sub

    Private Sub txtTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTitle.TextChanged

    End Sub

    Private Sub frmEditTable_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed


    End Sub

    ''' <summary>
    ''' FillDataGrid sets txtTitle.Text in code, which does not fire Leave, so loading the form
    ''' writes nothing to the drawing.
    ''' </summary>
    Private Sub frmEditTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        FillDataGrid()
        cboAlinh.SelectedIndex = 4

    End Sub

    Public Function FillDataGrid_Tratado()
        Try


            Dim Col As Integer = 0
            Dim Lin As Integer = 0
            Dim ColGrid As Integer = 0
            Dim LinGrid As Integer = 0

            Dim maxColData As Integer = Me.mVar_ArrayData.Count
            Dim line As String

            ' The column count is the widest line; for example, "a|b|c" and "d|e" give 3 columns.
            For Each line In Me.mVar_ArrayData
                If (Col < line.Split("|").Count) Then
                    Col = line.Split("|").Count
                End If
            Next

            Me.TemMaisColunasComTexto = False

            'Busca o titulo da tabela
            Dim colTitulo As String = Me.mVar_ArrayData.Item(0)
            Dim NewTitulo As String = ""
            If (Me.mVar_PossuiTitulo) Then
                Dim TitleTable As String = colTitulo
                For Each letter In TitleTable.Split("|")
                    If (NewTitulo = "") Then
                        NewTitulo = letter
                        Exit For
                    End If
                Next
            End If

            With Me.GridTable
                If (Me.mVar_PossuiTitulo) Then
                    maxColData -= 1
                End If
                .RowCount = maxColData
                .ColumnCount = Col

                Dim MaxLinhas As Integer = 0

                For Each line In Me.mVar_ArrayData

                    ColGrid = 0
                    Lin = 0


                    'Se tiver apenas linha com string vazios...quebra
                    If (LinGrid = maxColData) Then
                        Exit For
                    End If

                    If (Me.mVar_PossuiTitulo And LinGrid = 0) Then
                        Me.txtTitle.Text = NewTitulo
                        ' From here on every line is written one grid row higher, because the
                        ' title line takes no grid row.
                        MaxLinhas = -1
                    Else
                        For Each letter In line.Split("|")
                            Select Case LinGrid
                                Case 0
                                    If (Me.mVar_PossuiTitulo Or Me.mVar_PossuiHeader) Then
                                        .Rows(LinGrid).DefaultCellStyle.BackColor = Color.SkyBlue
                                    End If
                                Case 1
                                    If (Me.mVar_PossuiTitulo And Me.mVar_PossuiHeader) Then
                                        .Rows(LinGrid).DefaultCellStyle.BackColor = Color.SteelBlue
                                    Else
                                        .Rows(LinGrid).DefaultCellStyle.BackColor = Color.White
                                    End If
                                Case Else
                                    .Rows(LinGrid).DefaultCellStyle.BackColor = Color.White
                            End Select

                            .Rows(LinGrid + MaxLinhas).Cells(Lin).Value = letter.ToString



                            Lin += 1
                        Next
                    End If
                    LinGrid += 1
                Next


            End With
            Return True

        Catch ex As Exception
            MsgBox("Restrição de leitura de dados da tabela - " & ex.Message, MsgBoxStyle.Information, "Restrição")
            Return False
        End Try
    End Function

    Public Function FillDataGrid()
        Try
            'Preenche a tabela Grid com os dados selecionados
            Dim ColGrid As Integer
            Dim LinGrid As Integer
            Dim ColGrid_Ajuste As Integer
            Dim LinGrid_GridAjuste As Integer


            'Bloco que monta o array na memória
            ColGrid = 0
            LinGrid = 0
            ColGrid_Ajuste = 0
            LinGrid_GridAjuste = 0

            Dim maxColData As Integer = Me.mVar_ArrayData.Count
            Dim line As String

            For Each line In Me.mVar_ArrayData
                If (ColGrid < line.Split("|").Count) Then
                    ColGrid = line.Split("|").Count
                End If
            Next

            Me.TemMaisColunasComTexto = False

            'Busca o titulo da tabela
            Dim colTitulo As String = Me.mVar_ArrayData.Item(0)
            Dim NewTitulo As String = ""
            For Each letter In colTitulo.Split("|")
                If (NewTitulo = "") Then
                    NewTitulo = letter
                Else
                    If (Not letter.ToString.Trim = "") Then
                        Me.TemMaisColunasComTexto = True
                        Exit For
                    End If
                End If
            Next

            ' Reports the number of lines and the widest field count. Title and header lines are
            ' included in the line count.
            Me.lblTable.Text = "Dados da tabela : " & _
                               "Linhas (" & maxColData & ") " & _
                               "     Colunas (" & ColGrid & ")"


            With Me.GridTable
                ' With no title line the data still starts at the third line, the row that grid
                ' row 0 is written back to.
                If (Me.TemMaisColunasComTexto) Then
                    LinGrid_GridAjuste = -1
                End If
                .RowCount = maxColData - 1
                .ColumnCount = ColGrid

                For Each line In Me.mVar_ArrayData

                    ColGrid_Ajuste = 0

                    'Se tiver apenas linha com string vazios...quebra
                    If (LinGrid = maxColData) Then
                        Exit For
                    End If

                    ' A line made only of "|" and spaces, such as "| |", is skipped, but LinGrid
                    ' still advances, so its grid row stays empty.
                    If (Not line.ToString.Replace("|", "").Trim = "") Then

                        If (Not Me.TemMaisColunasComTexto And LinGrid = 0) Then

                            'Insere apenas como título da tabela...o texto encontrado na coluna 0...primeira
                            Me.txtTitle.Text = NewTitulo
                            LinGrid_GridAjuste = -1

                        Else
                            For Each letter In line.Split("|")
                                Select Case LinGrid
                                    Case 0
                                        .Rows(LinGrid).DefaultCellStyle.BackColor = Color.SkyBlue
                                    Case 1
                                        ' The header texts set here are what lstColunas lists and
                                        ' what UpdateLayoutTable compares with the values in table
                                        ' row 1.
                                        .Columns(ColGrid_Ajuste).HeaderText = letter.ToString
                                        .Columns(ColGrid_Ajuste).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                                    Case Else
                                        .Rows(LinGrid - 1).DefaultCellStyle.BackColor = Color.White
                                        .Rows(LinGrid - 1 + LinGrid_GridAjuste).Cells(ColGrid_Ajuste).Value = letter.ToString
                                End Select

                                ColGrid_Ajuste += 1
                            Next
                        End If
                    End If
                    LinGrid += 1
                Next

                ' Removes the one surplus row left by sizing the grid to the line count minus one.
                .Rows.RemoveAt(.Rows.Count - 1)
            End With
            Return True
        Catch ex As Exception
            MsgBox("Restrição de leitura de dados da tabela - " & ex.Message, MsgBoxStyle.Information, "Restrição")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens the table only if no table is cached. The transaction is never committed, so nothing
    ''' is changed. The column names are copied from the grid headers only while both lists are
    ''' empty, so toggling the panel does not list the same names twice.
    ''' </summary>
    Public Function GetInfoTableSelected()
        Dim WidthColumn As Double = 30 / 100
        Dim i As Integer = 0
        If (mVar_TableCAD Is Nothing) Then
            Using T As Transaction = mVar_Db.TransactionManager.StartTransaction

                Dim objcad As DBObject
                objcad = T.GetObject(ObjectIDTable, OpenMode.ForWrite)

                mVar_TableCAD = CType(objcad, Autodesk.AutoCAD.DatabaseServices.Table)
                WidthColumn = mVar_TableCAD.Columns(0).Width

            End Using
        End If

        If (Me.lstColunas.Items.Count <= 0 And Me.lstRotacionar.Items.Count <= 0) Then
            For i = 0 To Me.GridTable.ColumnCount - 1
                Me.lstColunas.Items.Add(Me.GridTable.Columns.Item(i).HeaderText.ToString)
            Next
        End If

        Return True

    End Function


    ''' <summary>
    ''' Rotates the header cells (table row 1) whose text is in lstRotacionar. For near-vertical
    ''' angles it may first make that row taller. Returns False without changes when the grid has at
    ''' most one row or nothing is chosen, and the Finally hides the panel in every case.
    ''' </summary>
    Public Function UpdateLayoutTable()
        Dim WidthColumn As Double = 0
        Dim larguraCelula As Double = 0
        Dim widthTable As Double = 0
        Dim heigthTable As Double = 0
        Try
            If (Me.GridTable.RowCount <= 1) Then
                MsgBox("A tabela selecionada não possui a configuração necessária para formatação de layout!", MsgBoxStyle.Information, "Formato inválido")
                Return False
            End If
            If (Me.lstRotacionar.Items.Count <= 0) Then
                Return False
            End If

            Dim Col As Integer = 0
            Dim Line As Integer = 0
            Using T As Transaction = mVar_Db.TransactionManager.StartTransaction
                Dim objcad As DBObject
                objcad = T.GetObject(ObjectIDTable, OpenMode.ForWrite)

                mVar_TableCAD = CType(objcad, Autodesk.AutoCAD.DatabaseServices.Table)
                Dim TextContent As CellContent = Nothing
                Dim FormatGeneral As String = ""

                ' Text that is not numeric becomes "0", so the Double.Parse calls below always get
                ' a number.
                If (Not IsNumeric(Me.txtAngle.Text)) Then
                    Me.txtAngle.Text = "0"
                End If
                ' Grid column indexes are used as table column indexes, so this loop relies on the
                ' grid having as many columns as the table. The widest selected header text,
                ' measured as an MText that is never added to the drawing, ends up in WidthColumn.
                For Col = 0 To Me.GridTable.ColumnCount - 1
                    If (Not mVar_TableCAD.Cells(1, Col).Value Is Nothing AndAlso Me.lstRotacionar.Items.Contains(mVar_TableCAD.Cells(1, Col).Value.ToString)) Then
                        Dim txtColum As New MText()
                        txtColum.Contents = mVar_TableCAD.Cells(1, col).TextString.Trim

                        If (WidthColumn < txtColum.ActualWidth) Then
                            WidthColumn = txtColum.ActualWidth
                        End If
                        txtColum.Dispose()
                    End If

                Next

                widthTable = 858.9

                ' The "0" prefix turns a missing or empty setting into 0: "" parses as 0, and
                ' "858.9" becomes "0858.9", which is 858.9.
                widthTable = Double.Parse("0" & ModLibraryTable.Galravan_GetCfg("Layout", "AjusteCabecalho", ModLibraryTable.GetAppInstall() & "IniApp.ini").ToString)

                ' A missing or zero setting falls back to 858.9 and is written to the ini file, so
                ' later runs read that value.
                If (widthTable = 0) Then
                    widthTable = 858.9
                    ModLibraryTable.Galravan_SetCfg("Layout", "AjusteCabecalho", 858.9, ModLibraryTable.GetAppInstall() & "IniApp.ini")
                End If

                If (WidthColumn > 0) Then
                    ' Width as a percentage of widthTable. With the default 858.9, a width of 85.89 becomes 10.
                    WidthColumn = (WidthColumn * 100 / widthTable)
                End If

                'Se as direções verticais

                If (CDbl(Me.txtAngle.Text) >= 30 And CDbl(Me.txtAngle.Text) <= 150 Or CDbl(Me.txtAngle.Text) >= 210 And CDbl(Me.txtAngle.Text) <= 330) Then

                    'Separa controla a muda de layout com
                    'Caso o tamanho da celula for < largura da largura extraida...ajusta
                    'Ex: Tamanho encontrado na coluna = 5...mas a coluna possui tamanho = 10

                    'Ex: Tamanho encontrado na coluna = 15...mas a coluna possui tamanho = 10

                    '10<15 = False...então aumenta o tamanho da coluna....
                    If (mVar_TableCAD.Rows(1).Height < WidthColumn) Then
                        ' Reached only when the angle is 30 to 150 or 210 to 330, because And
                        ' binds tighter than Or: 90 qualifies, while 0 and 180 do not. The header
                        ' row only ever grows here, and never shrinks.
                        mVar_TableCAD.Rows(1).Height = WidthColumn
                    End If

                End If

                With mVar_TableCAD
                    For Col = 0 To Me.GridTable.ColumnCount - 1
                        If (Not .Cells(1, Col).Value Is Nothing) Then
                            If (Me.lstRotacionar.Items.Contains(.Cells(1, Col).Value.ToString)) Then
                                ' Degrees become radians: 90 gives 90 * π / 180 ≈ 1.5708.
                                .Cells(1, Col).Contents(0).Rotation = Double.Parse(txtAngle.Text) * Math.PI / 180

                                .Cells(1, Col).Contents(0).Rotation = Double.Parse(txtAngle.Text) * Math.PI / 180
                            End If
                        End If
                    Next
                End With

                ' All rotations and the height change are committed together; if any cell throws
                ' first, none of them are kept.
                T.Commit()
            End Using
            MsgBox("Campos rotacionados com sucesso!", MsgBoxStyle.Information, "Rotação")
            Return True
        Catch ex As Exception
            MsgBox("Restrição de layout - " & ex.Message, MsgBoxStyle.Information, "Restrição de ajuste de layout")
            Return False
        Finally
            Me.pnlRotacao.Visible = False

        End Try
    End Function

    ''' <summary>
    ''' Another full write-back that keeps each cell's format when the cell already has a value.
    ''' Empty cells get a new content that takes the last format read, which is carried in
    ''' FormatGeneral from the previous cell.
    ''' </summary>
    Public Function UpdateAllTable_FUNCIONANDO()
        Dim i As Integer = 1
        Try
            If (Me.GridTable.RowCount > 0) Then
                Dim Col As Integer = 0
                Dim Lin As Integer = 0

                Using T As Transaction = mVar_Db.TransactionManager.StartTransaction
                    Dim objcad As DBObject
                    objcad = T.GetObject(ObjectIDTable, OpenMode.ForWrite)

                    mVar_TableCAD = CType(objcad, Autodesk.AutoCAD.DatabaseServices.Table)
                    Dim TextContent As CellContent = Nothing
                    Dim FormatGeneral As String = ""

                    ' i counts grid rows from 1 and appears in the error message to show which row
                    ' failed.
                    Dim linha As Integer = 2 'Começa a partir da segunda linha por conta do Título...

                    For Each itemLinha As DataGridViewRow In Me.GridTable.Rows


                        For Col = 0 To Me.GridTable.ColumnCount - 1

                            With mVar_TableCAD

                                If (Not .Cells(linha, Col).Value Is Nothing) Then

                                    If (Not itemLinha.Cells(Col).Value.ToString = "") Then

                                        Dim CellText As CellContent = .Cells(linha, Col).Contents(0)
                                        FormatGeneral = CellText.DataFormat

                                        If (TextContent Is Nothing) Then
                                            TextContent = CellText
                                        End If

                                        CellText.SetValue(itemLinha.Cells(Col).Value.ToString, ParseOption.SetDefaultFormat)

                                        CellText.DataFormat = FormatGeneral

                                    Else

                                        .Cells(linha, Col).Contents.Add()
                                        .Cells(linha, Col).DataFormat = FormatGeneral
                                        .Cells(linha, Col).Contents(0).Value = itemLinha.Cells(Col).Value.ToString
                                    End If
                                Else
                                    .Cells(linha, Col).Contents.Add()
                                    .Cells(linha, Col).DataFormat = FormatGeneral
                                    .Cells(linha, Col).Contents(0).Value = " "
                                End If
                            End With
                        Next

                        i += 1
                        linha += 1

                    Next

                    T.Commit()
                End Using

            Else
                MsgBox("Informe uma linha válida primeiro !", MsgBoxStyle.Information, "Linha inválida")
                Me.GridTable.Focus()
            End If
            Return True
        Catch ex As Exception
            MsgBox("Restrição de atualização de tabela (" & i & ") - " & ex.Message, MsgBoxStyle.Information, "Restrição de atualização")
            Return False
        End Try
    End Function



    ''' <summary>
    ''' Writes every grid cell to the table in one transaction: grid row y goes to table row y + 2.
    ''' If a cell throws, Commit is never reached and none of the writes are kept. The message then
    ''' shows i, which is y + 1, and the column index; a failure at grid row 0, column 3 shows "(1 /
    ''' 3)". An empty grid shows a prompt and still returns True.
    ''' </summary>
    Public Function UpdateAllTable()
        Dim i As Integer = 1
        Dim Col As Integer = 0
        Try
            If (Me.GridTable.RowCount > 0) Then
                Dim MaxRow As Integer = Me.GridTable.RowCount
                Dim Lin As Integer = 0

                ' Table rows past row 2 + grid row count are not touched, and a grid with more
                ' rows or columns than the table makes the cell access throw.
                Using T As Transaction = mVar_Db.TransactionManager.StartTransaction
                    Dim objcad As DBObject
                    objcad = T.GetObject(ObjectIDTable, OpenMode.ForWrite)

                    mVar_TableCAD = CType(objcad, Autodesk.AutoCAD.DatabaseServices.Table)
                    Dim FormatGeneral As String = ""

                    Dim linha As Integer = 2 'Começa a partir da segunda linha por conta do Título...
                    Dim y As Integer
                    y = 0
                    For y = 0 To Me.GridTable.RowCount - 1

                        For Col = 0 To Me.GridTable.ColumnCount - 1

                            With mVar_TableCAD
                                ' Grid row y goes to table row y + 2, past the title and header
                                ' rows. A cell whose value was never set is Nothing and is
                                ' written as an empty string.
                                .SetTextString(linha, Col, Convert.ToString(Me.GridTable.Rows(y).Cells(Col).Value))
                            End With
                        Next

                        ' i and linha move forward together, so the error message and the target
                        ' table row stay in step with y.
                        i += 1
                        linha += 1
                    Next

                    T.Commit()
                End Using

            Else
                MsgBox("Informe uma linha válida primeiro !", MsgBoxStyle.Information, "Linha inválida")
                Me.GridTable.Focus()
            End If
            Return True
        Catch ex As Exception
            MsgBox("Restrição de atualização de tabela (" & i & " / " & Col & ") - " & ex.Message, MsgBoxStyle.Information, "Restrição de atualização")
            Return False
        End Try
    End Function
End Class
