' Stand-in for the ReportViewer control of Microsoft.Reporting.WinForms (not served): RefreshReport
' processes the local report and shows it in plain controls (a label per text box, a grid per table,
' or the processing error as the control does); its toolbar's Exportar writes the report to a file
' through LocalReport.Render (Excel as CSV, PDF as plain text).

Namespace Microsoft.Reporting.WinForms

    Public Class ReportViewer
        Inherits UserControl

        Public ReadOnly Property LocalReport As New LocalReport
        Private ReadOnly mToolBar As New ToolStrip With {.Dock = DockStyle.Top}
        Private ReadOnly mPage As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False}

        Public Sub New()
            Controls.Add(mPage)
            Controls.Add(mToolBar)
            mToolBar.Items.Add(New ToolStripButton("Exportar", Nothing, Sub() Export()) With {.Name = "Export"})
        End Sub

        Public Sub RefreshReport()
            mPage.Controls.Clear()
            Try
                For Each block As ReportBlock In LocalReport.Layout()
                    If block.Rows Is Nothing Then
                        mPage.Controls.Add(New Label With {.Name = block.Name, .Text = block.Text, .AutoSize = True})
                    Else
                        Dim grid As New DataGridView With {.Name = block.Name, .ReadOnly = True, .AllowUserToAddRows = False, .Width = 760, .Height = 300}
                        For Each title As String In block.Header
                            grid.Columns.Add("c" & grid.Columns.Count, title)
                        Next
                        For Each row As String() In block.Rows
                            grid.Rows.Add(row)
                        Next
                        mPage.Controls.Add(grid)
                    End If
                Next
            Catch ex As Exception
                mPage.Controls.Add(New Label With {.Name = "Error", .Text = ex.Message, .AutoSize = True})
            End Try
        End Sub

        ''' <summary>Asks for a file and writes the report to it (*.csv as Excel, else plain text).</summary>
        Private Sub Export()
            Using dialog As New SaveFileDialog With {.Filter = "Excel (CSV)|*.csv|Texto|*.txt"}
                If dialog.ShowDialog(Me) = DialogResult.OK Then
                    File.WriteAllBytes(dialog.FileName, LocalReport.Render(If(dialog.FilterIndex = 1, "EXCEL", "PDF")))
                End If
            End Using
        End Sub
    End Class

End Namespace
