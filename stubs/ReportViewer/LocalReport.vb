' Stand-in for LocalReport, ReportDataSource and ReportParameter of Microsoft.Reporting.WinForms (the
' ReportViewer control is not served): it reads the RDLC report definition (its parameters, data sets,
' text boxes and tables), takes the data sources and parameter values the code gives, and lays the
' report out as plain blocks of text and tables, which the viewer shows and Render writes as text/CSV.

Namespace Microsoft.Reporting.WinForms

    Public Class ReportParameter
        Public Property Name As String
        ''' <summary>
        ''' Values is a List(Of String) here, where the real ReportParameter exposes a
        ''' StringCollection.
        ''' </summary>
        Public ReadOnly Property Values As New List(Of String)

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As String)
            Me.Name = name
            Values.Add(value)
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    ''' <summary>A piece of the laid-out report: a text (Table is Nothing) or a table with its header.</summary>
    Friend Class ReportBlock
        Public Property Name As String
        Public Property Text As String
        Public Property Header As String()
        Public Property Rows As List(Of String())
    End Class

    Public Class LocalReport
        Private mReportPath As String
        Private mDefinition As XElement
        Private ReadOnly mValues As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public ReadOnly Property DataSources As New System.Collections.ObjectModel.Collection(Of ReportDataSource)

        Public Property ReportPath As String
            Get
                Return mReportPath
            End Get
            Set(ByVal value As String)
                mReportPath = value
                mDefinition = Nothing
                mValues.Clear()
            End Set
        End Property

        ''' <summary>Sets a parameter value; the report definition must declare the parameter.</summary>
        Public Sub SetParameters(ByVal parameter As ReportParameter)
            SetParameters(New ReportParameter() {parameter})
        End Sub

        Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
            Dim declared As List(Of String) = Definition().Descendants().Where(Function(e) e.Name.LocalName = "ReportParameter").Select(Function(e) CStr(e.Attribute("Name"))).ToList()
            For Each parameter As ReportParameter In parameters
                If Not declared.Contains(parameter.Name, StringComparer.OrdinalIgnoreCase) Then
                    Throw New InvalidOperationException("An attempt was made to set a report parameter '" & parameter.Name & "' that is not defined in this report.")
                End If
                ' Only the first value is kept, so a multivalue parameter loses the rest here,
                ' unlike the real report; a parameter given no values is stored as Nothing.
                mValues(parameter.Name) = If(parameter.Values.Count > 0, parameter.Values(0), Nothing)
            Next
        End Sub

        ''' <summary>The definition is read again on the next use.</summary>
        Public Sub Refresh()
            mDefinition = Nothing
        End Sub

        ''' <summary>
        ''' The report as a file's bytes: "EXCEL"/"EXCELOPENXML" as CSV (";"-separated), any other
        ''' format as plain text (text boxes, then each table with its header).
        ''' </summary>
        Public Function Render(ByVal format As String) As Byte()
            Dim csv As Boolean = format IsNot Nothing AndAlso format.ToUpperInvariant().StartsWith("EXCEL")
            Dim sb As New StringBuilder
            For Each block As ReportBlock In Layout()
                If block.Rows Is Nothing Then
                    sb.AppendLine(If(csv, Quote(block.Text), block.Text))
                Else
                    sb.AppendLine(String.Join(If(csv, ";", vbTab), block.Header.Select(Function(v) If(csv, Quote(v), v))))
                    For Each row As String() In block.Rows
                        sb.AppendLine(String.Join(If(csv, ";", vbTab), row.Select(Function(v) If(csv, Quote(v), v))))
                    Next
                End If
            Next
            Return Encoding.UTF8.GetBytes(sb.ToString())
        End Function

        Private Shared Function Quote(ByVal value As String) As String
            If value Is Nothing Then Return ""
            If value.IndexOfAny(New Char() {";"c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return value
            Return """" & value.Replace("""", """""") & """"
        End Function

        ''' <summary>
        ''' Processes the report: every text box of the body (in document order) becomes a text
        ''' block, every table a table block over its data set's rows. Fails as the report would:
        ''' no definition, a data set with no data source, a parameter with no value.
        ''' </summary>
        Friend Function Layout() As List(Of ReportBlock)
            Dim def As XElement = Definition()
            For Each p As XElement In def.Descendants().Where(Function(e) e.Name.LocalName = "ReportParameter")
                Dim name As String = CStr(p.Attribute("Name"))
                If Not mValues.ContainsKey(name) Then
                    Dim defaultValue As XElement = p.Descendants().FirstOrDefault(Function(e) e.Name.LocalName = "Value")
                    If defaultValue IsNot Nothing Then
                        mValues(name) = defaultValue.Value
                    ElseIf Child(p, "Nullable") = "true" OrElse Child(p, "AllowBlank") = "true" Then
                        mValues(name) = ""
                    Else
                        Throw New InvalidOperationException("The '" & name & "' parameter is missing a value")
                    End If
                End If
            Next
            Dim tables As New Dictionary(Of String, DataTable)(StringComparer.OrdinalIgnoreCase)
            Dim fields As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)
            For Each ds As XElement In def.Descendants().Where(Function(e) e.Name.LocalName = "DataSet")
                Dim name As String = CStr(ds.Attribute("Name"))
                Dim source As ReportDataSource = DataSources.FirstOrDefault(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
                If source Is Nothing Then Throw New InvalidOperationException("A data source instance has not been supplied for the data source '" & name & "'.")
                ' Only DataTable and DataView values are read: any other value, such as a list of
                ' objects the real report would bind, becomes Nothing, so its tables show no rows
                ' and First gives empty text.
                tables(name) = If(TypeOf source.Value Is DataView, DirectCast(source.Value, DataView).ToTable(), TryCast(source.Value, DataTable))
                fields(name) = ds.Descendants().Where(Function(e) e.Name.LocalName = "Field").ToDictionary(Function(f) CStr(f.Attribute("Name")), Function(f) Child(f, "DataField"), StringComparer.OrdinalIgnoreCase)
            Next
            Dim blocks As New List(Of ReportBlock)
            Dim body As XElement = def.Descendants().First(Function(e) e.Name.LocalName = "Body")
            ' Only body text boxes and tables that are not inside another table are laid out;
            ' images, charts and the page header and footer are not shown as the real report shows
            ' them.
            For Each item As XElement In body.Descendants().Where(Function(e) e.Name.LocalName = "Textbox" OrElse e.Name.LocalName = "Tablix")
                If item.Ancestors().Any(Function(a) a.Name.LocalName = "Tablix") Then Continue For
                If item.Name.LocalName = "Textbox" Then
                    blocks.Add(New ReportBlock With {.Name = CStr(item.Attribute("Name")), .Text = Evaluate(TextOf(item), Nothing, Nothing, tables, fields)})
                Else
                    Dim dsName As String = Child(item, "DataSetName")
                    ' Only the first row (as header) and the last (as detail, once per data row)
                    ' are used, so group and total rows in between are dropped, unlike the real
                    ' report.
                    Dim rows As XElement() = item.Descendants().Where(Function(e) e.Name.LocalName = "TablixRow").ToArray()
                    ' Header texts are taken as written, not evaluated, so an expression in a
                    ' header cell shows as its source text.
                    Dim header As String() = rows(0).Descendants().Where(Function(e) e.Name.LocalName = "Textbox").Select(Function(t) TextOf(t)).ToArray()
                    Dim detail As String() = rows(rows.Length - 1).Descendants().Where(Function(e) e.Name.LocalName = "Textbox").Select(Function(t) TextOf(t)).ToArray()
                    Dim block As New ReportBlock With {.Name = dsName, .Header = header, .Rows = New List(Of String())}
                    Dim table As DataTable = tables(dsName)
                    If table IsNot Nothing Then
                        For Each row As DataRow In table.Rows
                            block.Rows.Add(detail.Select(Function(expr) Evaluate(expr, row, fields(dsName), tables, fields)).ToArray())
                        Next
                    End If
                    blocks.Add(block)
                End If
            Next
            Return blocks
        End Function

        Private Function Definition() As XElement
            If mDefinition Is Nothing Then
                If String.IsNullOrEmpty(mReportPath) Then Throw New InvalidOperationException("The report definition for report '' has not been specified")
                Dim file As String = mReportPath
                If Path.DirectorySeparatorChar = "/"c Then file = file.Replace("\"c, "/"c)
                If Not IO.File.Exists(file) Then Throw New FileNotFoundException("Could not find file '" & mReportPath & "'.", mReportPath)
                Using stream As Stream = IO.File.OpenRead(file)
                    mDefinition = XDocument.Load(stream).Root
                End Using
            End If
            Return mDefinition
        End Function

        Private Shared Function Child(ByVal element As XElement, ByVal name As String) As String
            Dim found As XElement = element.Elements().FirstOrDefault(Function(e) e.Name.LocalName = name)
            Return If(found Is Nothing, Nothing, found.Value)
        End Function

        Private Shared Function TextOf(ByVal textbox As XElement) As String
            Return String.Concat(textbox.Descendants().Where(Function(e) e.Name.LocalName = "Value" AndAlso e.Parent.Name.LocalName = "TextRun").Select(Function(e) e.Value))
        End Function

        ''' <summary>
        ''' A literal, or an expression "=" joining with &amp; quoted texts, Parameters!X.Value,
        ''' Fields!X.Value (of the current row) and First(Fields!X.Value, "DataSet").
        ''' </summary>
        Private Function Evaluate(ByVal expr As String, ByVal row As DataRow, ByVal rowFields As Dictionary(Of String, String),
                                  ByVal tables As Dictionary(Of String, DataTable), ByVal fields As Dictionary(Of String, Dictionary(Of String, String))) As String
            If expr Is Nothing OrElse Not expr.StartsWith("=") Then Return expr
            Dim sb As New StringBuilder
            For Each term As Match In Regex.Matches(expr.Substring(1), "\s*(""(?:[^""]|"""")*""|[^&]+)\s*(&|$)")
                Dim t As String = term.Groups(1).Value.Trim()
                If t = "" Then Continue For
                Dim m As Match
                If t.StartsWith("""") Then
                    sb.Append(t.Substring(1, t.Length - 2).Replace("""""", """"))
                ElseIf Regex.IsMatch(t, "^Parameters!(\w+)\.Value$") Then
                    sb.Append(mValues(Regex.Match(t, "^Parameters!(\w+)\.Value$").Groups(1).Value))
                ElseIf Regex.IsMatch(t, "^Fields!(\w+)\.Value$") Then
                    Dim field As String = Regex.Match(t, "^Fields!(\w+)\.Value$").Groups(1).Value
                    If row Is Nothing Then Throw New InvalidOperationException("The Value expression for the text box refers to the field '" & field & "' outside of a data region.")
                    sb.Append(Convert.ToString(row(rowFields(field))))
                Else
                    m = Regex.Match(t, "^First\(Fields!(\w+)\.Value\s*,\s*""(\w+)""\)$")
                    ' Any other expression, such as an aggregate other than First or a function
                    ' call, fails here though the real report evaluates it.
                    If Not m.Success Then Throw New InvalidOperationException("The expression '" & expr & "' is not supported.")
                    Dim table As DataTable = tables(m.Groups(2).Value)
                    If table IsNot Nothing AndAlso table.Rows.Count > 0 Then sb.Append(Convert.ToString(table.Rows(0)(fields(m.Groups(2).Value)(m.Groups(1).Value))))
                End If
            Next
            Return sb.ToString()
        End Function
    End Class

End Namespace
