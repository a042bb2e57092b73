' Shows the text of a drawing table in a grid so the user can edit it, and writes the changes back
' to the table. The caller sets the shared properties (the row data as '|'-joined lines, the
' table's ObjectId, the title and header flags) and the instance Db before the form loads. Load
' runs FillDataGrid, which splits each line into grid cells and moves the title text into the
' title box. Each cell edit, title change, rotation or full update opens its own transaction on
' Db, reopens the table for write by ObjectIDTable and commits. Both CellEndEdit and
' UpdateAllTable write grid row i to table row i+2, below the title and header rows.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports System

Public Class frmEditTable

    ''' <summary>
    ''' These fields are Shared, so every open instance of the form sees the same title, data, table
    ''' and flags. The instance properties below read and write these shared fields.
    ''' </summary>
    Shared mVar_TitleTable As String
    ''' <summary>
    ''' Each element is a String of cell texts joined by '|'. FillDataGrid treats element 0 as the
    ''' possible title line and element 1 as the header line.
    ''' </summary>
    Shared mVar_ArrayData As ArrayList
    ''' <summary>
    ''' Each handler reassigns this from ObjectIDTable inside its own transaction before using it.
    ''' GetInfoTableSelected opens it only when it is still Nothing.
    ''' </summary>
    Shared mVar_TableCAD As Table
    ''' <summary>
    ''' Each transaction uses this Id to reopen the table for write, so it must be set before any
    ''' edit handler runs.
    ''' </summary>
    Shared mVar_ObjectIDTable As ObjectId
    Shared mVar_PossuiHeader As Boolean
    Shared mVar_PossuiTitulo As Boolean
    ''' <summary>
    ''' Unlike the shared fields above, this belongs to each instance, so it must be set on every
    ''' form before its handlers start transactions.
    ''' </summary>
    Dim mVar_Db As Database
    ''' <summary>
    ''' FillDataGrid sets this when the first line has text beyond its first piece. In that case the
    ''' first line is not treated as a title line.
    ''' </summary>
    Dim TemMaisColunasComTexto As Boolean = False

    Dim TableSelect As Table

    ''' <summary>
    ''' FillDataGrid_Tratado reads this flag to decide whether element 0 is a title line that takes
    ''' no grid row.
    ''' </summary>
    Property PossuiTitulo() As Boolean
        Get
            Return Me.mVar_PossuiTitulo
        End Get
        Set(ByVal value As Boolean)
            mVar_PossuiTitulo = value
        End Set
    End Property

    ''' <summary>
    ''' Together with PossuiTitulo, this flag picks the grid row colors in FillDataGrid_Tratado.
    ''' </summary>
    Property PossuiHeader() As Boolean
        Get
            Return Me.mVar_PossuiHeader
        End Get
        Set(ByVal value As Boolean)
            Me.mVar_PossuiHeader = value
        End Set
    End Property

    Property TitleTable() As String
        Get
            Return Me.mVar_TitleTable
        End Get
        Set(ByVal value As String)
            Me.mVar_TitleTable = value
        End Set
    End Property

    ''' <summary>
    ''' If the list is empty, reading element 0 in FillDataGrid throws, and the form shows its
    ''' message instead of filling the grid.
    ''' </summary>
    Property ArrayData() As ArrayList
        Get
            Return Me.mVar_ArrayData
        End Get
        Set(ByVal value As ArrayList)
            Me.mVar_ArrayData = value
        End Set
    End Property

    Property TabelCad() As Table
        Get
            Return Me.mVar_TableCAD
        End Get
        Set(ByVal value As Table)
            mVar_TableCAD = value
        End Set

    End Property

    Property ObjectIDTable() As ObjectId
        Get
            Return Me.mVar_ObjectIDTable
        End Get
        Set(ByVal value As ObjectId)
            Me.mVar_ObjectIDTable = value
        End Set
    End Property


    Property Db() As Database
        Get
            Return Me.mVar_Db
        End Get
        Set(ByVal value As Database)
            Me.mVar_Db = value
        End Set
    End Property

    Private Sub GridTable_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridTable.CellContentClick

    End Sub


    Private FormatGeneral As String
    ''' <summary>
    ''' Writes the single grid cell that was just edited back to the drawing table as soon as
    ''' editing ends, and keeps that cell's existing data format.
    ''' </summary>
    Private Sub GridTable_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GridTable.CellEndEdit

        Try

            ' The label is shown and the form repainted before the transaction starts, so the
            ' label is visible while the table is written.
            lblInfo.Visible = True
            lblInfo.Refresh()
            Me.Refresh()


            Using trans As Transaction = mVar_Db.TransactionManager.StartTransaction

                ' Reopening the table from ObjectIDTable inside this transaction makes the change
                ' part of it, so it is committed with it.
                Dim obj As DBObject = trans.GetObject(ObjectIDTable, OpenMode.ForWrite)
                mVar_TableCAD = obj


                With mVar_TableCAD

                    ' Grid row r is written to table row r+2 here, after the title and header
                    ' rows, as UpdateAllTable writes it. An empty cell first gets a
                    ' content added so that Contents(0) exists. A Nothing value in the table or
                    ' the grid throws into the Catch, and nothing is committed.
                    If .Cells(GridTable.CurrentCell.RowIndex + 2, GridTable.CurrentCell.ColumnIndex).Value.ToString = "" Then
                        .Cells(GridTable.CurrentCell.RowIndex + 2, GridTable.CurrentCell.ColumnIndex).Contents.Add()
                    End If

                    'Altera Valor
                    Dim ContentCell As CellContent
                    ContentCell = .Cells(GridTable.CurrentCell.RowIndex + 2, GridTable.CurrentCell.ColumnIndex).Contents(0)

                    ' The format is saved first because SetValue with SetDefaultFormat can replace
                    ' it. The next two lines put the saved format back.
                    FormatGeneral = ContentCell.DataFormat

                    ContentCell.SetValue(GridTable.CurrentCell.Value.ToString, ParseOption.SetDefaultFormat)
                    ContentCell.DataFormat = FormatGeneral

                End With

                ' Without this commit, the change is rolled back when the Using block disposes the
                ' transaction.
                trans.Commit()
            End Using

        Catch ex As Exception
            MsgBox("Restrição de atualização dinâmica de tabela - " & ex.Message, MsgBoxStyle.Information, "Restrição")

        Finally
            ' The Finally block runs on success and on error, so the label is hidden in both
            ' cases.
            lblInfo.Visible = False
            lblInfo.Refresh()

            Me.Refresh()

        End Try


    End Sub

    ''' <summary>
    ''' Moves the selected column name from the available list to the rotation list, so each name
    ''' sits in one of the two lists at a time.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click

        If lstColunas.SelectedItems.Count <= 0 Then
            MsgBox("Não foi selecionado nenhum item a ser adicionado na lista de ajustes !", MsgBoxStyle.Information, "Nenhum item selecionado")
            lstColunas.Focus()
            Return
        End If

        lstRotacionar.Items.Add(lstColunas.SelectedItem.ToString)
        ' The item is removed after it is added, because SelectedItem no longer refers to it once
        ' it is gone.
        lstColunas.Items.Remove(lstColunas.SelectedItem)

    End Sub

    ''' <summary>
    ''' Does the reverse of btnAdd: it returns the selected name from the rotation list to the
    ''' available columns.
    ''' </summary>
    Private Sub btnDel_Click(sender As Object, e As EventArgs) Handles btnDel.Click

        If lstRotacionar.SelectedItems.Count <= 0 Then
            MsgBox("Não foi selecionado nenhum item a ser retirado da lista de ajustes !", MsgBoxStyle.Information, "Nenhum item selecionado")
            lstRotacionar.Focus()
            Return
        End If

        lstColunas.Items.Add(lstRotacionar.SelectedItem.ToString)
        lstRotacionar.Items.Remove(lstRotacionar.SelectedItem)

    End Sub

    ''' <summary>
    ''' Rotates the header cells named in lstRotacionar by the angle typed in txtAngle.
    ''' </summary>
    Private Sub btnExecRotate_Click(sender As Object, e As EventArgs) Handles btnExecRotate.Click

        UpdateLayoutTable()

    End Sub

    ''' <summary>
    ''' Toggles the rotation panel. On the first call it also fills lstColunas with the grid's
    ''' header texts.
    ''' </summary>
    Private Sub btnRotation_Click(sender As Object, e As EventArgs) Handles btnRotation.Click

        pnlRotacao.Visible = Not (pnlRotacao.Visible)
        GetInfoTableSelected()

    End Sub


    ''' <summary>
    ''' Writes every grid row to the table and then closes the form. The result of UpdateAllTable is
    ''' not checked, so the form is disposed even after an error message.
    ''' </summary>
    Private Sub btnUpdateTable_Click(sender As Object, e As EventArgs) Handles btnUpdateTable.Click

        UpdateAllTable()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Moves the row that holds the first selected cell one place down. This changes only the grid;
    ''' the table is not touched here.
    ''' </summary>
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click

        Dim gv As DataGridView
        gv = GridTable

        Try

            Dim TotalRows As Integer
            Dim SelectedCellRowIndex As Integer
            Dim SelectedCellColumIndex As Integer

            TotalRows = gv.Rows.Count
            ' SelectedCells(0) throws when no cell is selected, and that error ends in the Catch
            ' message.
            SelectedCellRowIndex = gv.SelectedCells(0).OwningRow.Index

            ' The last row has nowhere to move down to.
            If SelectedCellRowIndex = TotalRows - 1 Then Exit Sub

            SelectedCellColumIndex = gv.SelectedCells(0).OwningColumn.Index

            Dim selectedRow As DataGridViewRow
            selectedRow = gv.Rows(SelectedCellRowIndex)
            ' Remove and Insert move the same row object, so its cell values travel with it. For
            ' example, a row at index 2 of 5 is removed and inserted again at index 3.
            gv.Rows.Remove(selectedRow)
            gv.Rows.Insert(SelectedCellRowIndex + 1, selectedRow)

            ' The same column is reselected on the moved row, so repeated clicks keep moving that
            ' same row.
            gv.ClearSelection()
            gv.Rows(SelectedCellRowIndex + 1).Cells(SelectedCellColumIndex).Selected = True

        Catch ex As Exception
            MsgBox("Ocorrência de restrição na manipulação de linhas do Grid - " & ex.Message, MsgBoxStyle.Information, "Restrição de manipulação")

        End Try


    End Sub


    ''' <summary>
    ''' Mirror of btnDown: moves the row of the first selected cell one place up in the grid.
    ''' </summary>
    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click

        Dim gv As DataGridView
        gv = GridTable

        Try

            Dim TotalRows As Integer
            Dim SelectedCellRowIndex As Integer
            Dim SelectedCellColumIndex As Integer

            TotalRows = gv.Rows.Count
            SelectedCellRowIndex = gv.SelectedCells(0).OwningRow.Index

            ' Row 0 has nowhere to move up to.
            If SelectedCellRowIndex = 0 Then Exit Sub

            SelectedCellColumIndex = gv.SelectedCells(0).OwningColumn.Index

            Dim selectedRow As DataGridViewRow
            selectedRow = gv.Rows(SelectedCellRowIndex)
            gv.Rows.Remove(selectedRow)
            gv.Rows.Insert(SelectedCellRowIndex - 1, selectedRow)

            gv.ClearSelection()
            gv.Rows(SelectedCellRowIndex - 1).Cells(SelectedCellColumIndex).Selected = True

        Catch ex As Exception
            MsgBox("Restrição de manipulação de dados - " & ex.Message, MsgBoxStyle.Information, "Restrição")

        End Try

    End Sub


    ''' <summary>
    ''' Closes the form without a full update. Edits already committed by CellEndEdit and
    ''' txtTitle_Leave stay in the table.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Writes the title box into cell (0,0) when focus leaves it, using the alignment chosen in
    ''' cboAlinh. An empty title leaves the table unchanged.
    ''' </summary>
    Private Sub txtTitle_Leave(sender As Object, e As EventArgs) Handles txtTitle.Leave

        'Atualiza Informações
        If Me.txtTitle.Text = "" Then Exit Sub

        lblInfo.Visible = True
        Me.Refresh()


        Try
            Using trans As Transaction = mVar_Db.TransactionManager.StartTransaction

                Dim obj As DBObject = trans.GetObject(ObjectIDTable, OpenMode.ForWrite)
                mVar_TableCAD = obj

                With mVar_TableCAD
                    .Cells(0, 0).TextString = Me.txtTitle.Text
                    ' The combo index is shifted by one to get the CellAlignment value, so the
                    ' index 4 that Load selects gives the value 5.
                    CType(.Cells(0, 0), CellRange).Alignment = CType(cboAlinh.SelectedIndex + 1, CellAlignment)

                End With

                trans.Commit()
            End Using

        Catch ex As Exception
            MsgBox("Restrição de atualização dinâmica de tabela - " & ex.Message, MsgBoxStyle.Information, "Restrição")

        Finally
            lblInfo.Visible = False
            Me.Refresh()
        End Try


    End Sub


    Private Sub txtTitle_TextChanged(sender As Object, e As EventArgs) Handles txtTitle.TextChanged

    End Sub

    Private Sub frmEditTable_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed


    End Sub

    ''' <summary>
    ''' Fills the grid from ArrayData and then selects the default alignment that txtTitle_Leave
    ''' applies to the title.
    ''' </summary>
    Private Sub frmEditTable_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        FillDataGrid()
        cboAlinh.SelectedIndex = 4

    End Sub

    ''' <summary>
    ''' Works like FillDataGrid, but takes the PossuiTitulo and PossuiHeader flags as given instead
    ''' of inspecting the first line's text.
    ''' </summary>
    Function FillDataGrid_Tratado()

        Try
            'Preenche tabela...
            Dim intColumn As Integer
            Dim intRow As Integer
            Dim Countline As Integer
            Dim CountColumn As Integer

            intColumn = 0
            intRow = 0
            Countline = 0
            CountColumn = 0


            Dim TotalRows As Integer
            TotalRows = Me.mVar_ArrayData.Count
            'Altera Cabeçalho
            Dim item As Object
            ' The widest line sets the column count. For example, the lines 'a|b|c' and 'a|b' give
            ' 3 columns.
            For Each item In mVar_ArrayData

                Dim intContColunas As Integer = CType(item, String).Split("|").Count

                If intColumn < intContColunas Then
                    intColumn = intContColunas
                End If

            Next


            'Verifica se existem mais de uma coluna com texto, senão... já sabe... deleta a linha do título se existir...
            TemMaisColunasComTexto = False

            'Verifica se existe a linha com título...
            Dim strLinhaDoTitulo As String = mVar_ArrayData(0)
            Dim strTitulo As String = ""

            If PossuiTitulo Then
                Dim SubItem As Object
                For Each SubItem In strLinhaDoTitulo.Split("|")
                    If strTitulo = "" Then
                        strTitulo = SubItem
                        Exit For
                    End If
                Next
            End If

            'Define quantidade de linhas e colunas
            With Me.GridTable

                'Pula linha do titulo se houver...
                If PossuiTitulo Then
                    ' When there is a title, the title line takes no grid row, so the grid gets
                    ' one row fewer than there are lines.
                    TotalRows = TotalRows - 1
                End If

                .RowCount = TotalRows
                .ColumnCount = intColumn

                For Each item In mVar_ArrayData

                    'Inicia Quantidade de colunas e linhas
                    Countline = 0
                    intColumn = 0

                    ' Stops once as many lines have been read as there are grid rows.
                    If CountColumn = TotalRows Then Exit For

                    'Define-se linha de Título...
                    If PossuiTitulo And CountColumn = 0 Then
                        Me.txtTitle.Text = strTitulo
                        intRow = -1
                    Else

                        Dim SubItem As Object
                        For Each SubItem In CType(item, String).Split("|")

                            'Define a coluna de cabeçalho...
                            Select Case CountColumn

                                Case 0

                                    'Define formatação de tabela...
                                    If PossuiTitulo Or PossuiHeader Then
                                        .Rows(CountColumn).DefaultCellStyle.BackColor = Color.SkyBlue
                                    End If


                                Case 1

                                    'Define formatação de tabela...
                                    If PossuiTitulo And PossuiHeader Then
                                        .Rows(CountColumn).DefaultCellStyle.BackColor = Color.SteelBlue
                                    Else
                                        .Rows(CountColumn).DefaultCellStyle.BackColor = Color.White
                                    End If


                                Case Else
                                    .Rows(CountColumn).DefaultCellStyle.BackColor = Color.White
                            End Select

                            .Rows(CountColumn + intRow).Cells(intColumn).Value = SubItem.ToString

                            intColumn = intColumn + 1

                        Next

                    End If

                    CountColumn = CountColumn + 1

                Next

            End With

            Return True

        Catch ex As Exception
            MsgBox("Restrição de leitura de dados da tabela - " & ex.Message, MsgBoxStyle.Information, "Restrição")
            Return False

        Finally
        End Try


    End Function

    Function FillDataGrid()
        Try

            Dim intColumn As Integer
            Dim intRow As Integer
            Dim Countline As Integer
            Dim CountColumn As Integer

            intColumn = 0
            intRow = 0
            Countline = 0
            CountColumn = 0


            Dim TotalRows As Integer
            TotalRows = Me.mVar_ArrayData.Count

            'Altera Cabeçalho
            Dim item As Object
            For Each item In mVar_ArrayData

                Dim intContColunas As Integer = CType(item, String).Split("|").Count

                If intColumn < intContColunas Then
                    intColumn = intContColunas
                End If

            Next


            'Verifica se existem mais de uma coluna com texto, senão... já sabe... deleta a linha do título se existir...
            TemMaisColunasComTexto = False

            'Verifica se existe a linha com título...
            Dim strLinhaDoTitulo As String = mVar_ArrayData(0)
            Dim strTitulo As String = ""
            ' strTitulo takes the first piece. Any later piece that is not blank sets
            ' TemMaisColunasComTexto. For 'Title||' the flag stays False; for 'A|B|C' it becomes
            ' True. A blank first piece lets the next piece become the title, so '|X' gives the
            ' title X with the flag still False.
            For Each SubItem As Object In strLinhaDoTitulo.Split("|")
                If strTitulo = "" Then
                    strTitulo = SubItem
                Else
                    'Se tiver mais que um objeto de texto...
                    If SubItem.ToString.Trim <> "" Then

                        TemMaisColunasComTexto = True
                        Exit For
                    End If
                End If

            Next

            ' Shows the raw number of lines and the widest piece count, before any title or header
            ' line is set aside.
            Me.lblTable.Text = "Dados da tabela : Linhas (" & TotalRows & ")      Colunas (" & intColumn & ")"

            'Define quantidade de linhas e colunas
            With Me.GridTable

                ' With no title line the data still starts at the third line, the row that grid
                ' row 0 is written back to.
                If TemMaisColunasComTexto Then intRow = -1

                ' Makes one row fewer than there are lines, because the header line goes to the
                ' column headers. The spare row left at the end is removed after the loop.
                .RowCount = TotalRows - 1
                .ColumnCount = intColumn

                For Each item In mVar_ArrayData


                    'Inicia Quantidade de colunas e linhas
                    Countline = 0
                    intColumn = 0

                    If CountColumn = TotalRows Then Exit For

                    'Define linha e colunas...
                    If CType(item, String).ToString.Replace("|", "").Trim <> "" Then


                        'Define-se linha de Título...
                        If TemMaisColunasComTexto = False And CountColumn = 0 Then
                            ' Only the first piece of the title line is used. It goes to the text
                            ' box instead of into a grid row.
                            Me.txtTitle.Text = strTitulo
                            intRow = -1
                        Else

                            For Each SubItem As Object In CType(item, String).Split("|")

                                'Define a coluna de cabeçalho...
                                Select Case CountColumn

                                    Case 0

                                        'Define formatação de tabela...
                                        .Rows(CountColumn).DefaultCellStyle.BackColor = Color.SkyBlue

                                    Case 1

                                        .Columns(intColumn).HeaderText = SubItem.ToString
                                        .Columns(intColumn).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                                    Case Else
                                        .Rows(CountColumn - 1).DefaultCellStyle.BackColor = Color.White
                                        ' intRow is -1, so data line k lands in
                                        ' grid row k-2. UpdateAllTable writes grid row i back to
                                        ' table row i+2, which keeps the two in step.
                                        .Rows(CountColumn - 1 + intRow).Cells(intColumn).Value = SubItem.ToString
                                End Select

                                intColumn = intColumn + 1

                            Next
                        End If
                    End If

                    ' Every line is counted, including blank ones, so a blank line leaves its grid
                    ' row empty instead of closing the gap.
                    CountColumn = CountColumn + 1

                Next

                'Caso seja preenchido a primeira coluna... desconsideramos a linha do título...
                .Rows.RemoveAt(.Rows.Count - 1)

            End With

            Return True

        Catch ex As Exception
            MsgBox("Restrição de leitura de dados da tabela - " & ex.Message, MsgBoxStyle.Information, "Restrição")
            Return False

        Finally
        End Try


    End Function

    ''' <summary>
    ''' Opens the table if none is held yet. It fills lstColunas with the grid's column headers only
    ''' when both lists are empty, so reopening the panel keeps the user's earlier choices.
    ''' </summary>
    Function GetInfoTableSelected()

        'Renova informações...
        Dim mVar_HeightRow As Double = 0.3
        Dim Contador As Integer = 0

        'Recupera informações...
        If mVar_TableCAD Is Nothing Then

            Using trans As Transaction = mVar_Db.TransactionManager.StartTransaction

                Dim obj As DBObject = trans.GetObject(ObjectIDTable, OpenMode.ForWrite)
                mVar_TableCAD = obj

                mVar_HeightRow = mVar_TableCAD.Columns(0).Width

            End Using

        End If

        'Recupera informações de colunas para rotação...
        If lstColunas.Items.Count <= 0 And lstRotacionar.Items.Count <= 0 Then

            For Contador = 0 To (GridTable.ColumnCount) - 1
                lstColunas.Items.Add(GridTable.Columns(Contador).HeaderText.ToString)
            Next

        End If

        Return True

    End Function

    ''' <summary>
    ''' Rotates the row 1 cells whose text is in lstRotacionar by the angle in txtAngle. For steep
    ''' angles it also raises header row 1 to fit the widest selected header text.
    ''' </summary>
    Function UpdateLayoutTable()

        '######################################################################
        '####  Atualiza cabeçalho 
        '######################################################################

        Dim RowMaior As Double = 0.0
        Dim AllMaior As Double = 0.0
        Dim mVar_HeightRow As Double = 0.0

        Try

            'Rotaciona conteúdo...
            If GridTable.RowCount <= 1 Then
                MsgBox("A tabela selecionada não possui a configuração necessária para formatação de layout!", MsgBoxStyle.Information, "Formato inválido")
                Return False
            End If

            ' With nothing selected to rotate, the function returns without a message, but the
            ' Finally block still hides the panel.
            If lstRotacionar.Items.Count <= 0 Then Return False

            Dim mVar_RowCabecalho As Integer = 0
            Dim contador As Integer = 0

            Using trans As Transaction = mVar_Db.TransactionManager.StartTransaction

                Dim obj As DBObject = trans.GetObject(ObjectIDTable, OpenMode.ForWrite)
                mVar_TableCAD = obj

                Dim CellContentTable As CellContent = Nothing
                Dim mVar_DataFormat As String = ""

                ' A non-numeric angle is replaced by 0, so the comparisons and parsing below work
                ' on a number.
                If Not IsNumeric(txtAngle.Text) Then txtAngle.Text = "0"

                For ColunasTabela = 0 To GridTable.ColumnCount - 1

                    ' Header texts are matched against row 1 of the drawing table. A cell there
                    ' with no value is skipped.
                    If Not mVar_TableCAD.Cells(1, ColunasTabela).Value Is Nothing AndAlso lstRotacionar.Items.Contains(mVar_TableCAD.Cells(1, ColunasTabela).Value.ToString) Then

                        'Mede a largura do texto do cabeçalho...
                        Dim MtextCab As New MText
                        ' A temporary MText measures the header text, and RowMaior keeps the
                        ' largest ActualWidth among the selected headers.
                        MtextCab.Contents = mVar_TableCAD.Cells(1, ColunasTabela).TextString.Trim
                        If RowMaior < MtextCab.ActualWidth Then RowMaior = MtextCab.ActualWidth
                        MtextCab.Dispose()

                    End If

                Next

                'Verificar o melhor tamanho para o valor de rotação...
                AllMaior = 858.9
                ' Reads the divisor from the Layout/AjusteCabecalho entry in IniApp.ini. The '0'
                ' prefix turns an empty value into 0, which falls back to 858.9 and writes that
                ' value to the file.
                AllMaior = Double.Parse("0" & Galravan_GetCfg("Layout", "AjusteCabecalho", Component_Library.GetAppInstall & "IniApp.ini").ToString)
                If AllMaior = 0 Then
                    AllMaior = 858.9
                    Galravan_SetCfg("Layout", "AjusteCabecalho", 858.9, Component_Library.GetAppInstall & "IniApp.ini")
                End If

                If RowMaior > 0 Then
                    ' Scales the widest header width to a row height: with the default 858.9, a
                    ' width of 42.9 gives about 4.99.
                    RowMaior = RowMaior * 100.0 / AllMaior
                End If

                'Caso os angulos estejam exatamente entre 30 a 150 ou de 210 a 330 então... será alterado...

                If (txtAngle.Text >= 30 And txtAngle.Text <= 150) Or (txtAngle.Text >= 210 And txtAngle.Text <= 330) Then
                    ' Row 1 can only grow here, never shrink. For example, at 90 degrees with
                    ' RowMaior 4.99, a row of height 3 becomes 4.99, while a row of height 6 stays
                    ' 6.
                    If mVar_TableCAD.Rows(1).Height < RowMaior Then
                        mVar_TableCAD.Rows(1).Height = RowMaior
                    End If
                End If

                'Atribui altura máxima... e ajusta texto nas colunas...
                For ColunasTabela = 0 To GridTable.ColumnCount - 1

                    With mVar_TableCAD

                        If Not .Cells(1, ColunasTabela).Value Is Nothing Then
                            If lstRotacionar.Items.Contains(.Cells(1, ColunasTabela).Value.ToString) Then

                                ' Converts degrees to radians, so 90 gives about 1.5708. Only
                                ' content item 0 of each matching cell is rotated.
                                .Cells(1, ColunasTabela).Contents.Item(0).Rotation = Double.Parse(txtAngle.Text) * 3.1415926535898 / 180

                                .Cells(1, ColunasTabela).Contents.Item(0).Rotation = Double.Parse(txtAngle.Text) * 3.1415926535898 / 180
                            End If
                        End If


                    End With

                Next

                ' Nothing is saved to the table until this commit, and the success message appears
                ' only after it.
                trans.Commit()

            End Using

            MsgBox("Campos rotacionados com sucesso!", MsgBoxStyle.Information, "Rotação")
            Return True


        Catch ex As Exception
            MsgBox("Restrição de layout - " & ex.Message, MsgBoxStyle.Information, "Restrição de ajuste de layout")
            Return False
        Finally
            ' The panel is hidden whether the rotation worked or not.
            pnlRotacao.Visible = False
        End Try


    End Function

    ''' <summary>
    ''' Writes all grid rows to table rows starting at row 2, working through each cell's contents
    ''' so that existing cells keep their data format.
    ''' </summary>
    Function UpdateAllTable_FUNCIONANDO()


        Dim RowIndex As Integer = 1

        Try

            ' ##########################################################################################
            '                  ATUALIZA LINHAS NA TABELA
            '__________________________________________________________________________________________

            If GridTable.RowCount > 0 Then

                Dim Contador As Integer = 0
                Dim ContadorColuna As Integer = 0


                Using trans As Transaction = mVar_Db.TransactionManager.StartTransaction

                    Dim obj As DBObject = trans.GetObject(ObjectIDTable, OpenMode.ForWrite)
                    mVar_TableCAD = obj

                    Dim CellContentAtual As CellContent
                    Dim CellContentTable As CellContent = Nothing
                    Dim mVar_DataFormat As String = ""
                    Dim mVar_RowIndexStart As Integer = 2  'Inicia na segunda linha

                    For Each rw As DataGridViewRow In GridTable.Rows

                        For ContadorColuna = 0 To GridTable.ColumnCount - 1

                            With mVar_TableCAD

                                ' ###################################################################################################################################
                                ' Verifica se existe a célula...
                                ' ###################################################################################################################################
                                If Not .Cells(mVar_RowIndexStart, ContadorColuna).Value Is Nothing Then

                                    ' A grid cell whose Value is Nothing throws here, which ends
                                    ' in the Catch with RowIndex shown in the message.
                                    If rw.Cells(ContadorColuna).Value.ToString <> "" Then

                                        ''#################################################################################################################################################
                                        ''          INSERIDO VALOR PRÉ EXISTENTE
                                        ''#################################################################################################################################################

                                        CellContentAtual = .Cells(mVar_RowIndexStart, ContadorColuna).Contents(0)
                                        mVar_DataFormat = CellContentAtual.DataFormat

                                        If CellContentTable Is Nothing Then
                                            CellContentTable = CellContentAtual
                                        End If

                                        CellContentAtual.SetValue(rw.Cells(ContadorColuna).Value.ToString, ParseOption.SetDefaultFormat)
                                        CellContentAtual.DataFormat = mVar_DataFormat

                                    Else

                                        '###############################################################################################
                                        'existe célula porém sem info...
                                        '###############################################################################################
                                        .Cells(mVar_RowIndexStart, ContadorColuna).Contents.Add()

                                        ' mVar_DataFormat holds the format of the last filled cell
                                        ' written in this pass, or an empty string if none has
                                        ' been written yet.
                                        CType(.Cells(mVar_RowIndexStart, ContadorColuna), CellRange).DataFormat = mVar_DataFormat

                                        .Cells(mVar_RowIndexStart, ContadorColuna).Contents(0).Value = rw.Cells(ContadorColuna).Value.ToString

                                    End If

                                Else

                                    '#############################################################################################################################
                                    'Caso não exista, adiciona...
                                    '#############################################################################################################################
                                    .Cells(mVar_RowIndexStart, ContadorColuna).Contents.Add()

                                    CType(.Cells(mVar_RowIndexStart, ContadorColuna), CellRange).DataFormat = mVar_DataFormat

                                    ' A table cell with no value gets a single space, not the text
                                    ' from the grid.
                                    .Cells(mVar_RowIndexStart, ContadorColuna).Contents(0).Value = " "

                                End If

                            End With

                        Next

                        ' RowIndex starts at 1 and is used only in the error message.
                        RowIndex = RowIndex + 1
                        mVar_RowIndexStart = mVar_RowIndexStart + 1

                    Next

                    trans.Commit()

                End Using

            Else

                MsgBox("Informe uma linha válida primeiro !", MsgBoxStyle.Information, "Linha inválida")
                GridTable.Focus()

            End If


            Return True

        Catch ex As Exception

            MsgBox("Restrição de atualização de tabela (" & RowIndex & ") - " & ex.Message, MsgBoxStyle.Information, "Restrição de atualização")
            Return False


        Finally

        End Try

    End Function

    ''' <summary>
    ''' Writes every grid cell into the table with SetTextString in a single transaction, then asks
    ''' the editor to regenerate so the drawing shows the new text.
    ''' </summary>
    Function UpdateAllTable()

        Dim CountRowIndex As Integer = 1
        Dim ContadorConteudo As Integer = 0

        Try

            ' ##########################################################################################
            '                  ATUALIZA LINHAS NA TABELA
            '__________________________________________________________________________________________

            If GridTable.RowCount > 0 Then

                Dim totalrows As Integer = GridTable.RowCount
                Dim CountRowShape As Integer = 0
                Dim CountColumnShape As Integer = 0

                Using trans As Transaction = mVar_Db.TransactionManager.StartTransaction

                    Dim obj As DBObject = trans.GetObject(ObjectIDTable, OpenMode.ForWrite)
                    mVar_TableCAD = obj

                    Dim mVar_DataFormat As String = ""
                    Dim mVar_RowIndexStart As Integer = 2  'Inicia na segunda linha
                    Dim RowGrid As Integer = 0

                    'Inicia a contagem de linhas do grid
                    RowGrid = 0
                    For RowGrid = 0 To GridTable.RowCount - 1

                        For ContadorConteudo = 0 To (GridTable.ColumnCount - 1)

                            With mVar_TableCAD

                                ' Grid row i goes to table row i+2, after the title row 0 and the
                                ' header row 1. The rows are written in the grid's current order,
                                ' so moves made with the arrow buttons take effect here. No rows
                                ' are added to the table. A grid cell whose value is Nothing is
                                ' written as an empty text.
                                .SetTextString(mVar_RowIndexStart, ContadorConteudo, Convert.ToString(GridTable.Rows(RowGrid).Cells(ContadorConteudo).Value))

                            End With

                        Next


                        ' CountRowIndex starts at 1 and, together with ContadorConteudo, names the
                        ' failing row and column in the error message.
                        CountRowIndex = CountRowIndex + 1
                        mVar_RowIndexStart = mVar_RowIndexStart + 1


                    Next


                    trans.Commit()

                End Using

                'Chama Regeneração da tabela...
                Dim doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
                ' SendStringToExecute queues the REGEN command on the active document, so it runs
                ' after this handler returns, not right away.
                doc.SendStringToExecute("Regen" & vbCr, False, False, False)

            Else

                ' With an empty grid nothing is written. The function still returns True after
                ' showing the message.
                MsgBox("Informe uma linha válida primeiro !", MsgBoxStyle.Information, "Linha inválida")
                GridTable.Focus()

            End If


            Return True

        Catch ex As Exception

            MsgBox("Restrição de atualização de tabela (" & CountRowIndex & " / " & ContadorConteudo & ") - " & ex.Message, MsgBoxStyle.Information, "Restrição de atualização")
            Return False


        Finally

        End Try

    End Function


End Class
