' Stand-in for Microsoft Excel's automation server (Excel.Application): the workbook, worksheet and
' range calls the code makes. A workbook is a grid of cells kept in the file it was opened from, as
' comma-separated text (the list separator of the user's culture) that Excel or any spreadsheet
' program opens; each change is written to the file at once, the way the user sees it in Excel.

Namespace Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public Property Caption As String = "Microsoft Excel"
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As Workbooks

        Public Sub New()
            Workbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                ' In this stub each workbook holds exactly one worksheet, so the active sheet is
                ' the only sheet of the workbook opened last; a real Excel workbook can hold
                ' several sheets.
                Return If(Workbooks.Active Is Nothing, Nothing, Workbooks.Active.Sheet)
            End Get
        End Property

        ' Ends Excel; each change was already written to its workbook's file.
        Public Sub Quit()
            Visible = False
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly m_oApplication As Application
        Private ReadOnly m_oBooks As New List(Of Workbook)
        Friend Active As Workbook

        Friend Sub New(ByVal oApplication As Application)
            m_oApplication = oApplication
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_oBooks.Count
            End Get
        End Property

        ''' <summary>
        ''' This stub reads only ReadOnly and ignores UpdateLinks, Format, Password,
        ''' WriteResPassword and IgnoreReadOnlyRecommended, whereas Excel uses them, for example
        ''' Password to open a protected workbook.
        ''' </summary>
        Public Function Open(ByVal FileName As String, Optional ByVal UpdateLinks As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing, Optional ByVal Format As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal WriteResPassword As Object = Nothing, Optional ByVal IgnoreReadOnlyRecommended As Object = Nothing) As Workbook
            Dim sPath As String = LocalPath.Resolve(FileName)
            If Not File.Exists(sPath) Then Throw New COMException("'" & FileName & "' não foi encontrado.", &H800A03EC)
            Dim oBook As New Workbook(sPath, [ReadOnly] IsNot Nothing AndAlso CBool([ReadOnly]))
            m_oBooks.Add(oBook)
            Active = oBook
            Return oBook
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property FullName As String
        Public ReadOnly Property [ReadOnly] As Boolean
        Friend ReadOnly Sheet As Worksheet

        Friend Sub New(ByVal sPath As String, ByVal bReadOnly As Boolean)
            FullName = sPath
            [ReadOnly] = bReadOnly
            Sheet = New Worksheet(Me)
            Sheet.Load(sPath)
        End Sub

        Friend Sub Changed()
            If Not [ReadOnly] Then Sheet.Save(FullName)
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly m_oBook As Workbook
        ' Rows of cells, 1-based through the Cells property.
        Friend ReadOnly Rows As New List(Of List(Of Object))

        Friend Sub New(ByVal oBook As Workbook)
            m_oBook = oBook
        End Sub

        Public ReadOnly Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
            Get
                Return New Range(Me, RowIndex, ColumnIndex)
            End Get
        End Property

        Friend Function GetValue(ByVal iRow As Integer, ByVal iCol As Integer) As Object
            If iRow > Rows.Count OrElse iCol > Rows(iRow - 1).Count Then Return Nothing
            Return Rows(iRow - 1)(iCol - 1)
        End Function

        Friend Sub SetValue(ByVal iRow As Integer, ByVal iCol As Integer, ByVal oValue As Object)
            While Rows.Count < iRow
                Rows.Add(New List(Of Object))
            End While
            Dim oRow As List(Of Object) = Rows(iRow - 1)
            While oRow.Count < iCol
                oRow.Add(Nothing)
            End While
            oRow(iCol - 1) = oValue
            m_oBook.Changed()
        End Sub

        ' Range.Insert of one cell: the cells below it in its column move down one row.
        Friend Sub InsertDown(ByVal iRow As Integer, ByVal iCol As Integer)
            Dim iLast As Integer = Rows.Count
            While iLast >= iRow AndAlso GetValue(iLast, iCol) Is Nothing
                iLast -= 1
            End While
            For i As Integer = iLast To iRow Step -1
                SetCell(i + 1, iCol, GetValue(i, iCol))
            Next
            If iRow <= Rows.Count Then SetCell(iRow, iCol, Nothing)
            m_oBook.Changed()
        End Sub

        Private Sub SetCell(ByVal iRow As Integer, ByVal iCol As Integer, ByVal oValue As Object)
            While Rows.Count < iRow
                Rows.Add(New List(Of Object))
            End While
            Dim oRow As List(Of Object) = Rows(iRow - 1)
            While oRow.Count < iCol
                oRow.Add(Nothing)
            End While
            oRow(iCol - 1) = oValue
        End Sub

        Private Shared ReadOnly Property Separator As String
            Get
                Return Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator
            End Get
        End Property

        ' A workbook file that is text is read as rows of separated values; any other file (a
        ' binary workbook) gives an empty sheet.
        Friend Sub Load(ByVal sPath As String)
            Dim aBytes As Byte() = File.ReadAllBytes(sPath)
            If aBytes.Take(4096).Any(Function(b) b = 0) Then Return
            Dim sText As String = Encoding.UTF8.GetString(aBytes).TrimStart(ChrW(&HFEFF))
            Dim sSep As String = Separator
            Dim oRow As New List(Of Object)
            Dim oCell As New StringBuilder
            Dim bQuoted As Boolean = False
            Dim i As Integer = 0
            While i < sText.Length
                Dim c As Char = sText(i)
                If bQuoted Then
                    If c = """"c Then
                        If i + 1 < sText.Length AndAlso sText(i + 1) = """"c Then
                            oCell.Append(""""c)
                            i += 1
                        Else
                            bQuoted = False
                        End If
                    Else
                        oCell.Append(c)
                    End If
                ElseIf c = """"c Then
                    bQuoted = True
                ElseIf String.CompareOrdinal(sText, i, sSep, 0, sSep.Length) = 0 Then
                    oRow.Add(CellOf(oCell.ToString()))
                    oCell.Clear()
                    i += sSep.Length - 1
                ElseIf c = vbLf OrElse c = vbCr Then
                    If c = vbCr AndAlso i + 1 < sText.Length AndAlso sText(i + 1) = vbLf Then i += 1
                    oRow.Add(CellOf(oCell.ToString()))
                    oCell.Clear()
                    Rows.Add(oRow)
                    oRow = New List(Of Object)
                Else
                    oCell.Append(c)
                End If
                i += 1
            End While
            If oCell.Length > 0 OrElse oRow.Count > 0 Then
                oRow.Add(CellOf(oCell.ToString()))
                Rows.Add(oRow)
            End If
        End Sub

        Private Shared Function CellOf(ByVal sText As String) As Object
            ' Every loaded cell is kept as text, or as Nothing when empty, so a number in the file
            ' reads back as a String; in Excel, Range.Value gives a Double for a numeric cell.
            Return If(sText = "", Nothing, sText)
        End Function

        Friend Sub Save(ByVal sPath As String)
            Dim sSep As String = Separator
            Dim oText As New StringBuilder
            For Each oRow As List(Of Object) In Rows
                oText.Append(String.Join(sSep, oRow.Select(Function(v) Quote(v, sSep)))).Append(vbCrLf)
            Next
            File.WriteAllText(sPath, oText.ToString(), New UTF8Encoding(True))
        End Sub

        Private Shared Function Quote(ByVal oValue As Object, ByVal sSep As String) As String
            If oValue Is Nothing OrElse TypeOf oValue Is DBNull Then Return ""
            Dim sText As String = Convert.ToString(oValue)
            If sText.Contains(sSep) OrElse sText.Contains("""") OrElse sText.Contains(vbCr) OrElse sText.Contains(vbLf) Then
                Return """" & sText.Replace("""", """""") & """"
            End If
            Return sText
        End Function
    End Class

    Public Class Range
        Private ReadOnly m_oSheet As Worksheet
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer

        Friend Sub New(ByVal oSheet As Worksheet, ByVal iRow As Integer, ByVal iColumn As Integer)
            m_oSheet = oSheet
            Row = iRow
            Column = iColumn
        End Sub

        Public Property Value As Object
            Get
                Return m_oSheet.GetValue(Row, Column)
            End Get
            Set(ByVal oValue As Object)
                m_oSheet.SetValue(Row, Column, If(TypeOf oValue Is DBNull, Nothing, oValue))
            End Set
        End Property

        Public Function Insert(Optional ByVal Shift As Object = Nothing, Optional ByVal CopyOrigin As Object = Nothing) As Object
            ' Shift and CopyOrigin are ignored, so the cell always moves down and True is returned
            ' every time, unlike Excel, where a Shift of xlShiftToRight moves the cells to the
            ' right.
            m_oSheet.InsertDown(Row, Column)
            Return True
        End Function
    End Class

End Namespace
