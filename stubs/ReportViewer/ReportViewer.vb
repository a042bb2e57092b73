' Stand-in for the ReportViewer control of Microsoft.Reporting.WinForms (not served): the report
' definition path, its data sources and parameters are kept, and RefreshReport shows them as
' plain text (parameters, then the rows of each data source) in the control.
Imports System.Collections.ObjectModel
Imports System.Text
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    Public Class ReportParameter
        Public Property Name As String
        Public Property Values As New List(Of String)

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

    Public Class LocalReport
        Public Property ReportPath As String
        Public ReadOnly Property DataSources As New Collection(Of ReportDataSource)
        Private ReadOnly mParameters As New List(Of ReportParameter)

        Public Sub SetParameters(ByVal parameter As ReportParameter)
            mParameters.RemoveAll(Function(p) p.Name = parameter.Name)
            mParameters.Add(parameter)
        End Sub

        Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
            For Each parameter As ReportParameter In parameters
                If parameter IsNot Nothing Then SetParameters(parameter)
            Next
        End Sub

        Public Function GetParameters() As IList(Of ReportParameter)
            Return mParameters.AsReadOnly()
        End Function

        Public Sub Refresh()
        End Sub

        ''' <summary>The report as text: its path, its parameters and the rows of each data source.</summary>
        Public Function Render() As String
            Dim sb As New StringBuilder
            sb.AppendLine(ReportPath)
            For Each parameter As ReportParameter In mParameters
                sb.AppendLine(parameter.Name & ": " & String.Join(", ", parameter.Values))
            Next
            For Each source As ReportDataSource In DataSources
                sb.AppendLine("[" & source.Name & "]")
                Dim table As DataTable = TryCast(source.Value, DataTable)
                If table IsNot Nothing Then
                    For Each row As DataRow In table.Rows
                        sb.AppendLine(String.Join(" | ", row.ItemArray.Select(Function(v) Convert.ToString(v))))
                    Next
                End If
            Next
            Return sb.ToString
        End Function
    End Class

    Public Class ReportViewer
        Inherits UserControl

        Public ReadOnly Property LocalReport As New LocalReport
        Private ReadOnly mText As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Both}

        Public Sub New()
            Controls.Add(mText)
        End Sub

        Public Sub RefreshReport()
            mText.Text = LocalReport.Render()
        End Sub
    End Class

End Namespace
