' Stand-in for the Table entity of Autodesk.AutoCAD.DatabaseServices (acdbmgd): a grid of cells
' with text, style, alignment, colours, borders and merges; both the cell-range API and the older
' row/column setters.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors

Namespace Autodesk.AutoCAD.DatabaseServices

    Public Enum CellAlignment
        TopLeft = 1
        TopCenter = 2
        TopRight = 3
        MiddleLeft = 4
        MiddleCenter = 5
        MiddleRight = 6
        BottomLeft = 7
        BottomCenter = 8
        BottomRight = 9
    End Enum
    <Flags>
    Public Enum RowType
        Unknown = 0
        DataRow = 1
        TitleRow = 2
        HeaderRow = 4
    End Enum
    <Flags>
    Public Enum CellMargins
        Top = 1
        Left = 2
        Bottom = 4
        Right = 8
        HorizontalSpacing = 16
        VerticalSpacing = 32
    End Enum
    Public Enum CellType
        Unknown = 0
        TextCell = 1
        BlockCell = 2
        MultipleContentCell = 3
    End Enum
    <Flags>
    Public Enum GridLineType
        InvalidGridLine = 0
        HorizontalTop = 1
        HorizontalInside = 2
        HorizontalBottom = 4
        VerticalLeft = 8
        VerticalInside = 16
        VerticalRight = 32
        HorizontalGridLines = 7
        VerticalGridLines = 56
        OuterGridLines = 45
        InnerGridLines = 18
        AllGridLines = 63
    End Enum
    Public Enum GridLineStyle
        [Single] = 1
        [Double] = 2
    End Enum
    Public Enum Visibility
        Invisible = 0
        Visible = 1
    End Enum
    Public Enum RotationAngle
        Degrees000 = 0
        Degrees090 = 1
        Degrees180 = 2
        Degrees270 = 3
        DegreesUnknown = -1
    End Enum
    <Flags>
    Public Enum CellContentTypes
        Unknown = 0
        Value = 1
        Field = 2
        Block = 4
    End Enum
    Public Enum CellContentLayout
        Flow = 1
        StackedHorizontal = 2
        StackedVertical = 4
    End Enum
    Public Enum TableBreakFlowDirection
        Right = 1
        Vertical = 2
        Left = 4
    End Enum

    Public Class CellBorder
        Private _color As Color = Color.FromColorIndex(ColorMethod.ByBlock, 0)
        Private _lineWeight As LineWeight = LineWeight.ByBlock
        Private _visible As Boolean = True
        Public Overridable Property Color As Color
            Get
                Return _color
            End Get
            Set(value As Color)
                _color = value
            End Set
        End Property
        Public Overridable Property LineWeight As LineWeight
            Get
                Return _lineWeight
            End Get
            Set(value As LineWeight)
                _lineWeight = value
            End Set
        End Property
        Public Overridable Property IsVisible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
            End Set
        End Property
        Public Property Linetype As ObjectId
        Friend Function Copy() As CellBorder
            Return CType(MemberwiseClone(), CellBorder)
        End Function
    End Class

    ''' <summary>The four borders of a cell range; setting one sets it on every cell of the range.</summary>
    Public Class CellBorders
        Private ReadOnly _range As CellRange
        Friend Sub New(range As CellRange)
            _range = range
        End Sub
        Public ReadOnly Property Top As CellBorder
            Get
                Return New RangeBorder(_range, 0)
            End Get
        End Property
        Public ReadOnly Property Right As CellBorder
            Get
                Return New RangeBorder(_range, 1)
            End Get
        End Property
        Public ReadOnly Property Bottom As CellBorder
            Get
                Return New RangeBorder(_range, 2)
            End Get
        End Property
        Public ReadOnly Property Left As CellBorder
            Get
                Return New RangeBorder(_range, 3)
            End Get
        End Property
        ''' <summary>
        ''' Horizontal gives the top border of the range and Vertical gives the left border, so
        ''' writing them changes every cell's top or left edge; in AutoCAD these are the inside
        ''' horizontal and vertical borders of the range.
        ''' </summary>
        Public ReadOnly Property Horizontal As CellBorder
            Get
                Return New RangeBorder(_range, 0)
            End Get
        End Property
        Public ReadOnly Property Vertical As CellBorder
            Get
                Return New RangeBorder(_range, 3)
            End Get
        End Property
    End Class

    ''' <summary>A border seen through a range: reads the first cell, writes every cell.</summary>
    Friend Class RangeBorder
        Inherits CellBorder
        Private ReadOnly _range As CellRange
        Private ReadOnly _side As Integer
        Friend Sub New(range As CellRange, side As Integer)
            _range = range : _side = side
        End Sub
        Public Overrides Property Color As Color
            Get
                Return _range.First().Borders(_side).Color
            End Get
            Set(value As Color)
                For Each c In _range.Datas()
                    c.Borders(_side).Color = value
                Next
            End Set
        End Property
        Public Overrides Property LineWeight As LineWeight
            Get
                Return _range.First().Borders(_side).LineWeight
            End Get
            Set(value As LineWeight)
                For Each c In _range.Datas()
                    c.Borders(_side).LineWeight = value
                Next
            End Set
        End Property
        Public Overrides Property IsVisible As Boolean
            Get
                Return _range.First().Borders(_side).IsVisible
            End Get
            Set(value As Boolean)
                For Each c In _range.Datas()
                    c.Borders(_side).IsVisible = value
                Next
            End Set
        End Property
    End Class

    Public Class CellContent
        Public Property TextString As String = ""
        Public Property TextStyleId As ObjectId
        Public Property TextHeight As Double
        Public Property Rotation As Double
        Public Property Value As Object
        Public Property BlockTableRecordId As ObjectId
        Public Property Scale As Double = 1
        Public Property ContentColor As Color
        Public Property DataFormat As String = ""
        ''' <summary>Sets the value; text is kept as typed.</summary>
        Public Sub SetValue(value As Object, option_ As ParseOption)
            Me.Value = value
            TextString = Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
        End Sub
        Friend Function Copy() As CellContent
            Return CType(MemberwiseClone(), CellContent)
        End Function
    End Class

    Public Class CellContentsCollection
        Implements IEnumerable(Of CellContent)
        Private ReadOnly _data As CellData
        Friend Sub New(data As CellData)
            _data = data
        End Sub
        ''' <summary>Asking for the next index adds it, so content 0 is there once a cell is written.</summary>
        Default Public ReadOnly Property Item(index As Integer) As CellContent
            Get
                While _data.Contents.Count <= index
                    _data.Contents.Add(New CellContent())
                End While
                Return _data.Contents(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _data.Contents.Count
            End Get
        End Property
        Public Function Add() As Integer
            _data.Contents.Add(New CellContent())
            Return _data.Contents.Count - 1
        End Function
        Public Sub RemoveAt(index As Integer)
            _data.Contents.RemoveAt(index)
        End Sub
        Public Sub Clear()
            _data.Contents.Clear()
        End Sub
        Public Function GetEnumerator() As IEnumerator(Of CellContent) Implements IEnumerable(Of CellContent).GetEnumerator
            Return _data.Contents.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Friend Class CellData
        Friend Contents As New List(Of CellContent)
        Friend TextHeight As Nullable(Of Double)
        Friend Alignment As CellAlignment = CellAlignment.TopLeft
        Friend ContentColor As Color = Color.FromColorIndex(ColorMethod.ByBlock, 0)
        Friend BackgroundColor As Color = Color.FromColorIndex(ColorMethod.None, 257)
        Friend IsBackgroundColorNone As Boolean = True
        Friend DataFormat As String = ""
        Friend Style As String = ""
        Friend Borders As CellBorder() = {New CellBorder(), New CellBorder(), New CellBorder(), New CellBorder()}
        Friend Margins As New Dictionary(Of CellMargins, Double)
        Friend MergedInto As CellData
        Friend AutoScale As Boolean
        Friend Function Copy() As CellData
            Dim c = CType(MemberwiseClone(), CellData)
            c.Contents = Contents.Select(Function(x) x.Copy()).ToList()
            c.Borders = Borders.Select(Function(x) x.Copy()).ToArray()
            c.Margins = New Dictionary(Of CellMargins, Double)(Margins)
            Return c
        End Function
        ''' <summary>A cell merged into another shows none of its own text: the merged cell's text is its first cell's.</summary>
        Friend Property Text As String
            Get
                If MergedInto IsNot Nothing Then Return ""
                Return If(Contents.Count = 0, "", Contents(0).TextString)
            End Get
            Set(value As String)
                If Contents.Count = 0 Then Contents.Add(New CellContent())
                Contents(0).TextString = If(value, "")
                Contents(0).Value = value
            End Set
        End Property
    End Class

    ''' <summary>A rectangle of cells of a table: reads come from its first cell, writes go to all.</summary>
    Public Class CellRange
        Friend ReadOnly Table As Table
        Public ReadOnly Property TopRow As Integer
        Public ReadOnly Property LeftColumn As Integer
        Public ReadOnly Property BottomRow As Integer
        Public ReadOnly Property RightColumn As Integer
        Friend Sub New(table As Table, topRow As Integer, leftColumn As Integer, bottomRow As Integer, rightColumn As Integer)
            Me.Table = table : Me.TopRow = topRow : Me.LeftColumn = leftColumn : Me.BottomRow = bottomRow : Me.RightColumn = rightColumn
        End Sub
        Public Shared Function Create(table As Table, topRow As Integer, leftColumn As Integer, bottomRow As Integer, rightColumn As Integer) As CellRange
            Return New CellRange(table, topRow, leftColumn, bottomRow, rightColumn)
        End Function
        Friend Function Datas() As IEnumerable(Of CellData)
            Dim l As New List(Of CellData)
            For r = TopRow To Math.Min(BottomRow, Table.NumRows - 1)
                For c = LeftColumn To Math.Min(RightColumn, Table.NumColumns - 1)
                    l.Add(Table.Data(r, c))
                Next
            Next
            Return l
        End Function
        Friend Function First() As CellData
            Return Table.Data(TopRow, LeftColumn)
        End Function
        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                If row < 0 OrElse column < 0 OrElse row >= Table.NumRows OrElse column >= Table.NumColumns Then Throw New Runtime.Exception(ErrorStatus.InvalidIndex)
                Return New Cell(Table, row, column)
            End Get
        End Property
        Public Property TextString As String
            Get
                Return First().Text
            End Get
            Set(value As String)
                For Each d In Datas()
                    d.Text = value
                Next
            End Set
        End Property
        Public Property Value As Object
            Get
                Dim f = First()
                Return If(f.Contents.Count = 0 OrElse f.MergedInto IsNot Nothing, Nothing, f.Contents(0).Value)
            End Get
            Set(value As Object)
                For Each d In Datas()
                    d.Text = Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
                    d.Contents(0).Value = value
                Next
            End Set
        End Property
        Public Property TextHeight As Nullable(Of Double)
            Get
                Dim f = First()
                If f.TextHeight.HasValue Then Return f.TextHeight
                Return Table.StyleTextHeight()
            End Get
            Set(value As Nullable(Of Double))
                For Each d In Datas()
                    d.TextHeight = value
                Next
            End Set
        End Property
        Public Property Alignment As CellAlignment
            Get
                Return First().Alignment
            End Get
            Set(value As CellAlignment)
                For Each d In Datas()
                    d.Alignment = value
                Next
            End Set
        End Property
        Public Property ContentColor As Color
            Get
                Return First().ContentColor
            End Get
            Set(value As Color)
                For Each d In Datas()
                    d.ContentColor = value
                Next
            End Set
        End Property
        Public Property BackgroundColor As Color
            Get
                Return First().BackgroundColor
            End Get
            Set(value As Color)
                For Each d In Datas()
                    d.BackgroundColor = value : d.IsBackgroundColorNone = False
                Next
            End Set
        End Property
        Public Property IsBackgroundColorNone As Boolean
            Get
                Return First().IsBackgroundColorNone
            End Get
            Set(value As Boolean)
                For Each d In Datas()
                    d.IsBackgroundColorNone = value
                Next
            End Set
        End Property
        Public Property DataFormat As String
            Get
                Return First().DataFormat
            End Get
            Set(value As String)
                For Each d In Datas()
                    d.DataFormat = value
                Next
            End Set
        End Property
        Public Property Style As String
            Get
                Return First().Style
            End Get
            Set(value As String)
                For Each d In Datas()
                    d.Style = value
                Next
            End Set
        End Property
        Public Property TextStyleId As ObjectId
            Get
                Dim f = First()
                Return If(f.Contents.Count = 0, ObjectId.Null, f.Contents(0).TextStyleId)
            End Get
            Set(value As ObjectId)
                For Each d In Datas()
                    If d.Contents.Count = 0 Then d.Contents.Add(New CellContent())
                    d.Contents(0).TextStyleId = value
                Next
            End Set
        End Property
        Public Property BlockTableRecordId As ObjectId
            Get
                Dim f = First()
                Return If(f.Contents.Count = 0, ObjectId.Null, f.Contents(0).BlockTableRecordId)
            End Get
            Set(value As ObjectId)
                For Each d In Datas()
                    If d.Contents.Count = 0 Then d.Contents.Add(New CellContent())
                    d.Contents(0).BlockTableRecordId = value
                Next
            End Set
        End Property
        Public ReadOnly Property Borders As CellBorders
            Get
                Return New CellBorders(Me)
            End Get
        End Property
        Public ReadOnly Property Contents As CellContentsCollection
            Get
                Return New CellContentsCollection(First())
            End Get
        End Property
        Public Sub ClearStyleOverrides()
            For Each d In Datas()
                d.TextHeight = Nothing : d.Alignment = CellAlignment.TopLeft
                d.ContentColor = Color.FromColorIndex(ColorMethod.ByBlock, 0)
                d.IsBackgroundColorNone = True
            Next
        End Sub
        Public Sub SetMargin(margin As CellMargins, value As Double)
            For Each d In Datas()
                d.Margins(margin) = value
            Next
        End Sub
    End Class

    Public Class Cell
        Inherits CellRange
        Friend Sub New(table As Table, row As Integer, column As Integer)
            MyBase.New(table, row, column, row, column)
        End Sub
        Public ReadOnly Property Row As Integer
            Get
                Return TopRow
            End Get
        End Property
        Public ReadOnly Property Column As Integer
            Get
                Return LeftColumn
            End Get
        End Property
        ''' <summary>
        ''' True only for a cell that is joined into another cell, so the top-left cell of a merged
        ''' range reports False; AutoCAD reports every cell of a merged range as merged.
        ''' </summary>
        Public ReadOnly Property IsMerged As Nullable(Of Boolean)
            Get
                Return First().MergedInto IsNot Nothing
            End Get
        End Property
        Public ReadOnly Property CellType As CellType
            Get
                Return If(BlockTableRecordId.IsNull, CellType.TextCell, CellType.BlockCell)
            End Get
        End Property
        ''' <summary>
        ''' The format option is ignored and the stored text is returned unchanged; AutoCAD formats
        ''' the cell value according to the option.
        ''' </summary>
        Public Function GetTextString(option_ As FormatOption) As String
            Return TextString
        End Function
    End Class

    <Flags>
    Public Enum ParseOption
        ParseOptionNone = 0
        SetDefaultFormat = 1
        PreserveMtextFormat = 2
        ConvertTextToValue = 4
        ChangeDataType = 8
        PreserveInitialFormat = 16
    End Enum

    Public Enum FormatOption
        ForEditing = 1
        ForExpression = 2
        UseMaximumPrecision = 4
        IgnoreMtextFormat = 8
    End Enum

    Public Class Row
        Inherits CellRange
        Friend Sub New(table As Table, index As Integer)
            MyBase.New(table, index, 0, index, Math.Max(0, table.NumColumns - 1))
        End Sub
        Public Property Height As Double
            Get
                Return Table.RowHeights(TopRow)
            End Get
            Set(value As Double)
                Table.RowHeights(TopRow) = value
            End Set
        End Property
        ''' <summary>
        ''' Always False in this stub, even when cells in the row are merged; AutoCAD reports the
        ''' row's actual merge state.
        ''' </summary>
        Public ReadOnly Property IsMerged As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Public Class Column
        Inherits CellRange
        Friend Sub New(table As Table, index As Integer)
            MyBase.New(table, 0, index, Math.Max(0, table.NumRows - 1), index)
        End Sub
        Public Property Width As Double
            Get
                Return Table.ColumnWidths(LeftColumn)
            End Get
            Set(value As Double)
                Table.ColumnWidths(LeftColumn) = value
            End Set
        End Property
        Public Property Name As String = ""
    End Class

    Public Class RowsCollection
        Implements IEnumerable(Of Row)
        Private ReadOnly _t As Table
        Friend Sub New(t As Table)
            _t = t
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return New Row(_t, index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _t.NumRows
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of Row) Implements IEnumerable(Of Row).GetEnumerator
            Return Enumerable.Range(0, _t.NumRows).Select(Function(i) New Row(_t, i)).GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class ColumnsCollection
        Implements IEnumerable(Of Column)
        Private ReadOnly _t As Table
        Friend Sub New(t As Table)
            _t = t
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return New Column(_t, index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return _t.NumColumns
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of Column) Implements IEnumerable(Of Column).GetEnumerator
            Return Enumerable.Range(0, _t.NumColumns).Select(Function(i) New Column(_t, i)).GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class Table
        Inherits BlockReference
        Friend Shadows Const DxfTypeName As String = "ACAD_TABLE"
        Private _cells As New List(Of List(Of CellData))
        Friend RowHeights As New List(Of Double)
        Friend ColumnWidths As New List(Of Double)
        Private _tableStyle As ObjectId
        Public Property HorizontalCellMargin As Double = 1.5
        Public Property VerticalCellMargin As Double = 1.5
        Public Property FlowDirection As FlowDirection = FlowDirection.TopToBottom
        Public Property IsTitleSuppressed As Boolean
        Public Property IsHeaderSuppressed As Boolean
        Public Property Direction As Vector3d = Vector3d.XAxis

        ''' <summary>A new table has one row and one column.</summary>
        Public Sub New()
            MyBase.New(Point3d.Origin, ObjectId.Null)
            SetSize(1, 1)
        End Sub

        Friend Function Data(row As Integer, column As Integer) As CellData
            Return _cells(row)(column)
        End Function
        Friend Function StyleTextHeight() As Double
            Dim st = TryCast(_tableStyle.Obj, TableStyle)
            Return If(st Is Nothing, 2.5, st.TextHeight(DatabaseServices.RowType.DataRow))
        End Function

        Public Property TableStyle As ObjectId
            Get
                If _tableStyle.IsNull AndAlso Database IsNot Nothing Then Return Database.Tablestyle
                Return _tableStyle
            End Get
            Set(value As ObjectId)
                _tableStyle = value
            End Set
        End Property
        Public Property NumRows As Integer
            Get
                Return _cells.Count
            End Get
            Set(value As Integer)
                SetSize(value, Math.Max(NumColumns, 1))
            End Set
        End Property
        Public Property NumColumns As Integer
            Get
                Return ColumnWidths.Count
            End Get
            Set(value As Integer)
                SetSize(Math.Max(NumRows, 1), value)
            End Set
        End Property
        Public ReadOnly Property Rows As RowsCollection
            Get
                Return New RowsCollection(Me)
            End Get
        End Property
        Public ReadOnly Property Columns As ColumnsCollection
            Get
                Return New ColumnsCollection(Me)
            End Get
        End Property
        Public ReadOnly Property Cells As CellRange
            Get
                Return New CellRange(Me, 0, 0, Math.Max(0, NumRows - 1), Math.Max(0, NumColumns - 1))
            End Get
        End Property
        Public Property Width As Double
            Get
                Return ColumnWidths.Sum()
            End Get
            Set(value As Double)
                Dim w = Width
                If w <= 0 Then Return
                For i = 0 To ColumnWidths.Count - 1
                    ColumnWidths(i) = ColumnWidths(i) * value / w
                Next
            End Set
        End Property
        Public Property Height As Double
            Get
                Return RowHeights.Sum()
            End Get
            Set(value As Double)
                Dim h = Height
                If h <= 0 Then Return
                For i = 0 To RowHeights.Count - 1
                    RowHeights(i) = RowHeights(i) * value / h
                Next
            End Set
        End Property

        Public Sub SetSize(rows As Integer, columns As Integer)
            While ColumnWidths.Count < columns
                ColumnWidths.Add(63.5)
                For Each r In _cells
                    r.Add(New CellData())
                Next
            End While
            While ColumnWidths.Count > columns
                ColumnWidths.RemoveAt(ColumnWidths.Count - 1)
                For Each r In _cells
                    r.RemoveAt(r.Count - 1)
                Next
            End While
            While _cells.Count < rows
                _cells.Add(Enumerable.Range(0, columns).Select(Function(i) New CellData()).ToList())
                RowHeights.Add(9)
            End While
            While _cells.Count > rows
                _cells.RemoveAt(_cells.Count - 1)
                RowHeights.RemoveAt(RowHeights.Count - 1)
            End While
            ' The title row of the table style is one cell across the columns, as AutoCAD makes it.
            If Not IsTitleSuppressed AndAlso _cells.Count > 0 Then
                For c = 1 To columns - 1
                    _cells(0)(c).MergedInto = _cells(0)(0)
                Next
            End If
        End Sub
        Public Sub InsertRows(row As Integer, height As Double, rows As Integer)
            For i = 0 To rows - 1
                _cells.Insert(row, Enumerable.Range(0, NumColumns).Select(Function(c) New CellData()).ToList())
                RowHeights.Insert(row, height)
            Next
        End Sub
        Private Shared Function StyleOnly(d As CellData) As CellData
            Dim c = d.Copy()
            c.Contents.Clear()
            Return c
        End Function
        Public Sub InsertColumns(column As Integer, width As Double, columns As Integer)
            For i = 0 To columns - 1
                ColumnWidths.Insert(column, width)
                For Each r In _cells
                    r.Insert(column, New CellData())
                Next
            Next
        End Sub
        Public Sub DeleteRows(row As Integer, rows As Integer)
            For i = 0 To rows - 1
                If row < _cells.Count Then
                    _cells.RemoveAt(row)
                    RowHeights.RemoveAt(row)
                End If
            Next
        End Sub
        Public Sub DeleteColumns(column As Integer, columns As Integer)
            For i = 0 To columns - 1
                If column < ColumnWidths.Count Then
                    ColumnWidths.RemoveAt(column)
                    For Each r In _cells
                        r.RemoveAt(column)
                    Next
                End If
            Next
        End Sub
        Public Sub SetRowHeight(height As Double)
            For i = 0 To RowHeights.Count - 1
                RowHeights(i) = height
            Next
        End Sub
        Public Sub SetRowHeight(row As Integer, height As Double)
            RowHeights(row) = height
        End Sub
        Public Function RowHeight(row As Integer) As Double
            Return RowHeights(row)
        End Function
        Public Sub SetColumnWidth(width As Double)
            For i = 0 To ColumnWidths.Count - 1
                ColumnWidths(i) = width
            Next
        End Sub
        Public Sub SetColumnWidth(column As Integer, width As Double)
            ColumnWidths(column) = width
        End Sub
        Public Function ColumnWidth(column As Integer) As Double
            Return ColumnWidths(column)
        End Function
        ''' <summary>The first cell of the range keeps its text; the others join it.</summary>
        Public Sub MergeCells(range As CellRange)
            Dim first = Data(range.TopRow, range.LeftColumn)
            For Each d In range.Datas()
                If d IsNot first Then d.MergedInto = first
            Next
        End Sub
        Public Sub MergeCells(minRow As Integer, maxRow As Integer, minColumn As Integer, maxColumn As Integer)
            MergeCells(CellRange.Create(Me, minRow, minColumn, maxRow, maxColumn))
        End Sub
        ''' <summary>Grows each row to fit the tallest text of its cells (text height plus margins).</summary>
        Public Sub GenerateLayout()
            ' Only explicit \P and line-feed breaks are counted here: text is not wrapped to the
            ' column width, rows never shrink and column widths never change. AutoCAD's layout
            ' wraps long text inside its column.
            For r = 0 To NumRows - 1
                Dim need = 0.0
                For c = 0 To NumColumns - 1
                    Dim d = Data(r, c)
                    If d.MergedInto IsNot Nothing Then Continue For
                    Dim h = If(d.TextHeight, StyleTextHeight())
                    Dim lines = Math.Max(1, d.Text.Split(New String() {"\P", vbLf}, StringSplitOptions.None).Length)
                    need = Math.Max(need, h * lines * 1.6667 - h * 0.6667 + 2 * VerticalCellMargin)
                Next
                If RowHeights(r) < need Then RowHeights(r) = need
            Next
        End Sub
        ''' <summary>
        ''' forceUpdate is ignored and only the row heights are recomputed; AutoCAD also rebuilds
        ''' the block graphics that draw the table.
        ''' </summary>
        Public Sub RecomputeTableBlock(forceUpdate As Boolean)
            GenerateLayout()
        End Sub
        Public Function RowType(row As Integer) As RowType
            If row = 0 AndAlso Not IsTitleSuppressed Then Return DatabaseServices.RowType.TitleRow
            If row = If(IsTitleSuppressed, 0, 1) AndAlso Not IsHeaderSuppressed Then Return DatabaseServices.RowType.HeaderRow
            Return DatabaseServices.RowType.DataRow
        End Function
        Private Iterator Function RowsOfType(rowTypes As Integer) As IEnumerable(Of Integer)
            For r = 0 To NumRows - 1
                If (CInt(RowType(r)) And rowTypes) <> 0 Then Yield r
            Next
        End Function

        ' The older row/column setters.
        Public Sub SetTextString(row As Integer, column As Integer, value As String)
            Data(row, column).Text = value
        End Sub
        Public Function TextString(row As Integer, column As Integer) As String
            Return Data(row, column).Text
        End Function
        ''' <summary>
        ''' The content index is ignored, so every index returns the text of the first content.
        ''' </summary>
        Public Function GetTextString(row As Integer, column As Integer, content As Integer) As String
            Return Data(row, column).Text
        End Function
        Public Sub SetValue(row As Integer, column As Integer, value As Object)
            Cells(row, column).Value = value
        End Sub
        Public Sub SetTextHeight(row As Integer, column As Integer, height As Double)
            Data(row, column).TextHeight = height
        End Sub
        Public Sub SetTextHeight(height As Double, rowTypes As Integer)
            For Each r In RowsOfType(rowTypes)
                For c = 0 To NumColumns - 1
                    Data(r, c).TextHeight = height
                Next
            Next
        End Sub
        Public Function TextHeight(row As Integer, column As Integer) As Double
            Return If(Data(row, column).TextHeight, StyleTextHeight())
        End Function
        Public Sub SetAlignment(row As Integer, column As Integer, align As CellAlignment)
            Data(row, column).Alignment = align
        End Sub
        Public Sub SetAlignment(align As CellAlignment, rowTypes As Integer)
            For Each r In RowsOfType(rowTypes)
                For c = 0 To NumColumns - 1
                    Data(r, c).Alignment = align
                Next
            Next
        End Sub
        Public Function Alignment(row As Integer, column As Integer) As CellAlignment
            Return Data(row, column).Alignment
        End Function
        Public Sub SetTextStyle(row As Integer, column As Integer, id As ObjectId)
            Cells(row, column).TextStyleId = id
        End Sub
        Public Sub SetTextStyle(id As ObjectId, rowTypes As Integer)
            For Each r In RowsOfType(rowTypes)
                For c = 0 To NumColumns - 1
                    Cells(r, c).TextStyleId = id
                Next
            Next
        End Sub
        Public Function TextStyle(row As Integer, column As Integer) As ObjectId
            Return Cells(row, column).TextStyleId
        End Function
        Public Sub SetMargin(row As Integer, column As Integer, margin As CellMargins, value As Double)
            Data(row, column).Margins(margin) = value
        End Sub
        Public Function Margin(row As Integer, column As Integer, margin_ As CellMargins) As Double
            Dim v As Double
            If Data(row, column).Margins.TryGetValue(margin_, v) Then Return v
            Return If(margin_ = CellMargins.Left OrElse margin_ = CellMargins.Right, HorizontalCellMargin, VerticalCellMargin)
        End Function
        Public Function GetMargin(row As Integer, column As Integer, margin_ As CellMargins) As Double
            Return Margin(row, column, margin_)
        End Function
        Public Sub SetAutoScale(row As Integer, column As Integer, autoFit As Boolean)
            Data(row, column).AutoScale = autoFit
        End Sub
        Public Sub SetScale(row As Integer, column As Integer, content As Integer, scale As Double)
            Cells(row, column).Contents(content).Scale = scale
        End Sub
        Public Function CellType(row As Integer, column As Integer) As CellType
            Return Cells(row, column).CellType
        End Function
        Public Sub SetBackgroundColor(row As Integer, column As Integer, color As Color)
            Cells(row, column).BackgroundColor = color
        End Sub
        Public Sub SetBackgroundColor(color As Color, rowTypes As Integer)
            For Each r In RowsOfType(rowTypes)
                For c = 0 To NumColumns - 1
                    Cells(r, c).BackgroundColor = color
                Next
            Next
        End Sub
        Public Sub SetBackgroundColorNone(row As Integer, column As Integer, value As Boolean)
            Cells(row, column).IsBackgroundColorNone = value
        End Sub
        Public Sub SetContentColor(row As Integer, column As Integer, color As Color)
            Cells(row, column).ContentColor = color
        End Sub
        ''' <summary>
        ''' The content index is ignored and the colour is applied to the whole cell.
        ''' </summary>
        Public Sub SetContentColor(row As Integer, column As Integer, content As Integer, color As Color)
            Cells(row, column).ContentColor = color
        End Sub
        Public Sub SetContentColor(color As Color, rowTypes As Integer)
            For Each r In RowsOfType(rowTypes)
                For c = 0 To NumColumns - 1
                    Cells(r, c).ContentColor = color
                Next
            Next
        End Sub
        ''' <summary>
        ''' These six grid setters have empty bodies, so grid colour, line weight and visibility
        ''' never change in this stub; AutoCAD applies them to the chosen grid lines.
        ''' </summary>
        Public Sub SetGridColor(color As Color, gridLineTypes As Integer, rowTypes As Integer)
        End Sub
        Public Sub SetGridColor(row As Integer, column As Integer, edges As Integer, color As Color)
        End Sub
        Public Sub SetGridLineWeight(lineWeight As LineWeight, gridLineTypes As Integer, rowTypes As Integer)
        End Sub
        Public Sub SetGridLineWeight(row As Integer, column As Integer, edges As Integer, value As LineWeight)
        End Sub
        Public Sub SetGridVisibility(visible As Boolean, gridLineTypes As Integer, rowTypes As Integer)
        End Sub
        Public Sub SetGridVisibility(row As Integer, column As Integer, edges As Integer, value As Visibility)
        End Sub

        Public Overrides ReadOnly Property GeometricExtents As Extents3d
            Get
                Return New Extents3d(New Point3d(Position.X, Position.Y - Height, Position.Z), New Point3d(Position.X + Width, Position.Y, Position.Z))
            End Get
        End Property
        Friend Overrides Function KeyPoints() As IEnumerable(Of Point3d)
            Return {Position}
        End Function
        ''' <summary>
        ''' Only moves Position and scales row heights, column widths and text heights by the matrix
        ''' scale. Direction is left unchanged, so a rotation does not turn the table as it does in
        ''' AutoCAD.
        ''' </summary>
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Position = Position.TransformBy(transform)
            Dim f = transform.GetScale()
            If f <> 1 Then
                For i = 0 To RowHeights.Count - 1
                    RowHeights(i) *= f
                Next
                For i = 0 To ColumnWidths.Count - 1
                    ColumnWidths(i) *= f
                Next
                For Each r In _cells
                    For Each d In r
                        If d.TextHeight.HasValue Then d.TextHeight = d.TextHeight.Value * f
                    Next
                Next
            End If
        End Sub
        ''' <summary>One line of cell texts per row.</summary>
        Public Overrides Sub Explode(entitySet As DBObjectCollection)
            ' Yields only MText for non-empty cells that are not merged into another cell;
            ' AutoCAD's explode also yields lines for the grid.
            Dim y = Position.Y
            For r = 0 To NumRows - 1
                Dim x = Position.X
                For c = 0 To NumColumns - 1
                    Dim d = Data(r, c)
                    If d.MergedInto Is Nothing AndAlso d.Text <> "" Then
                        Dim t As New MText() With {.Location = New Point3d(x + HorizontalCellMargin, y - VerticalCellMargin, Position.Z), .Contents = d.Text, .TextHeight = If(d.TextHeight, StyleTextHeight())}
                        t.SetPropertiesFrom(Me)
                        entitySet.Add(t)
                    End If
                    x += ColumnWidths(c)
                Next
                y -= RowHeights(r)
            Next
        End Sub
        Friend Overrides Sub CloneParts(source As DBObject)
            MyBase.CloneParts(source)
            Dim s = CType(source, Table)
            _cells = s._cells.Select(Function(r) r.Select(Function(d) d.Copy()).ToList()).ToList()
            RowHeights = New List(Of Double)(s.RowHeights)
            ColumnWidths = New List(Of Double)(s.ColumnWidths)
        End Sub
        Friend Overrides Function Describe() As String
            Dim sb As New Text.StringBuilder()
            sb.Append("Table layer=" & Layer & " " & Position.ToString() & " " & NumRows & "x" & NumColumns)
            For r = 0 To NumRows - 1
                sb.Append(vbLf & "  | " & String.Join(" | ", Enumerable.Range(0, NumColumns).Select(Function(c) Data(r, c).Text.Replace(vbCrLf, "\P").Replace(vbLf, "\P").Replace(vbCr, "\P"))))
            Next
            Return sb.ToString()
        End Function
    End Class

    Public Class TableStyle
        Inherits DBObject
        Private ReadOnly _heights As New Dictionary(Of RowType, Double) From {{RowType.DataRow, 2.5}, {RowType.HeaderRow, 2.5}, {RowType.TitleRow, 4.5}}
        Private ReadOnly _styles As New Dictionary(Of RowType, ObjectId)
        Private ReadOnly _align As New Dictionary(Of RowType, CellAlignment)
        Private ReadOnly _colors As New Dictionary(Of RowType, Color)
        Private ReadOnly _bg As New Dictionary(Of RowType, Color)
        Public Property Name As String = ""
        Public Property Description As String = ""
        Public Property FlowDirection As FlowDirection = FlowDirection.TopToBottom
        Public Property HorizontalCellMargin As Double = 1.5
        Public Property VerticalCellMargin As Double = 1.5
        Public Property IsTitleSuppressed As Boolean
        Public Property IsHeaderSuppressed As Boolean
        Private Iterator Function Types(rowTypes As Integer) As IEnumerable(Of RowType)
            For Each t In {RowType.DataRow, RowType.HeaderRow, RowType.TitleRow}
                If (CInt(t) And rowTypes) <> 0 Then Yield t
            Next
        End Function
        Public Sub SetTextHeight(height As Double, rowTypes As Integer)
            For Each t In Types(rowTypes)
                _heights(t) = height
            Next
        End Sub
        Public Function TextHeight(rowType As RowType) As Double
            Dim v As Double
            Return If(_heights.TryGetValue(rowType, v), v, 2.5)
        End Function
        Public Sub SetTextStyle(id As ObjectId, rowTypes As Integer)
            For Each t In Types(rowTypes)
                _styles(t) = id
            Next
        End Sub
        Public Function TextStyle(rowType As RowType) As ObjectId
            Dim v As ObjectId
            Return If(_styles.TryGetValue(rowType, v), v, ObjectId.Null)
        End Function
        Public Sub SetAlignment(align As CellAlignment, rowTypes As Integer)
            For Each t In Types(rowTypes)
                _align(t) = align
            Next
        End Sub
        Public Function Alignment(rowType As RowType) As CellAlignment
            Dim v As CellAlignment
            Return If(_align.TryGetValue(rowType, v), v, CellAlignment.TopLeft)
        End Function
        Public Sub SetColor(color As Color, rowTypes As Integer)
            For Each t In Types(rowTypes)
                _colors(t) = color
            Next
        End Sub
        Public Function Color(rowType As RowType) As Color
            Dim v As Color = Nothing
            Return If(_colors.TryGetValue(rowType, v), v, Colors.Color.FromColorIndex(ColorMethod.ByBlock, 0))
        End Function
        Public Sub SetBackgroundColor(color As Color, rowTypes As Integer)
            For Each t In Types(rowTypes)
                _bg(t) = color
            Next
        End Sub
        ''' <summary>
        ''' This setter and the three grid setters below have empty bodies, so they change nothing
        ''' in this stub; AutoCAD's table style stores these settings per row type.
        ''' </summary>
        Public Sub SetBackgroundColorNone(value As Boolean, rowTypes As Integer)
        End Sub
        Public Sub SetGridVisibility(visible As Boolean, gridLineTypes As Integer, rowTypes As Integer)
        End Sub
        Public Sub SetGridColor(color As Color, gridLineTypes As Integer, rowTypes As Integer)
        End Sub
        Public Sub SetGridLineWeight(lineWeight As LineWeight, gridLineTypes As Integer, rowTypes As Integer)
        End Sub
    End Class

End Namespace
