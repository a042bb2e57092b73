' Shows a memorial document in a ReportViewer, built from the text of rich text boxes that the
' caller supplies. The caller sets TypeForm, TxtMemorial, TxtAnexo, TxtAjustado and PrintAjustado
' before the form loads. Their backing fields are Shared, so every instance of the form sees the
' same values. On load the form makes sure a report folder name is stored in the ini file. Unless
' the type is dtDimens, ConfiguraReport then fills the Corpo and Anexo parameters of
' rptMemorial.rdlc. Closing disposes the form, and the Disposed handler clears the module-wide
' reference ModSpda.frm_Report.
Imports Microsoft.Reporting.WinForms
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports DraviRa.ModSpda
Imports DraviRa.ModFramework

Public Class frmReport
    Private Shared mVar_TypeForm As String
    Private Shared mVar_TxtMemorial As RichTextBox
    Private Shared mVar_TxtAnexo As RichTextBox
    Private Shared mVar_TxtAjustado As RichTextBox
    Private Shared NameFolderReport As String
    Private Shared mVar_PrintAjustado As Boolean
    Private Shared mVar_Dt_Data As DataTable

    ''' <summary>
    ''' Divider placed between the memorial text and the adjusted text in the Corpo parameter when
    ''' PrintAjustado is set.
    ''' </summary>
    Private LinhaDivisoriaConclusao As String = "##################################"

    ''' <summary>
    ''' Read by ConfiguraReport to decide whether the adjusted text is appended to the report body.
    ''' </summary>
    Public Property PrintAjustado As Boolean
        Get
            PrintAjustado = mVar_PrintAjustado
        End Get
        Set(value As Boolean)
            mVar_PrintAjustado = value
        End Set
    End Property

    Public Property TxtAnexo() As System.Windows.Forms.RichTextBox
        Get
            TxtAnexo = mVar_TxtAnexo
        End Get
        Set(value As System.Windows.Forms.RichTextBox)
            mVar_TxtAnexo = value
        End Set
    End Property

    Public Property TxtMemorial() As System.Windows.Forms.RichTextBox
        Get
            TxtMemorial = mVar_TxtMemorial
        End Get
        Set(value As System.Windows.Forms.RichTextBox)
            mVar_TxtMemorial = value
        End Set
    End Property

    Public Property TxtAjustado() As System.Windows.Forms.RichTextBox
        Get
            TxtAjustado = mVar_TxtAjustado
        End Get
        Set(value As System.Windows.Forms.RichTextBox)
            mVar_TxtAjustado = value
        End Set
    End Property

    Public Property TypeForm As String
        Get

            TypeForm = mVar_TypeForm
        End Get
        Set(value As String)
            mVar_TypeForm = value
        End Set
    End Property
    Public Property Dt_Data As DataTable
        Get

            Dt_Data = mVar_Dt_Data
        End Get
        Set(value As DataTable)
            mVar_Dt_Data = value
        End Set
    End Property

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Cancel tells a ShowDialog caller that nothing was confirmed, and Dispose raises
        ' Disposed, which clears ModSpda.frm_Report.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Sub frmReport_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Disposed

        ' Clearing the module reference lets other code test frm_Report for Nothing to know that
        ' this form is gone.
        ModSpda.frm_Report = Nothing
    End Sub
    Private Sub frmReport_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try


            ' Reads FolderReport from the Configuration section of IniApp.ini in
            ' ModSpda.Diretorio. An empty result is treated as missing, so the default Report is
            ' written back and used.
            NameFolderReport = Galravan_GetCfg("Configuration", "FolderReport", ModSpda.Diretorio + "IniApp.ini")
            If NameFolderReport = "" Then
                Galravan_SetCfg("Configuration", "FolderReport", "Report", ModSpda.Diretorio + "IniApp.ini")
                NameFolderReport = "Report"
            End If


            rptView.RefreshReport()

            ' TypeForm is lowercased here, so dtDimens matches in any case. A Nothing TypeForm
            ' throws at this point and ends in the catch message box.
            Select Case mVar_TypeForm.ToLower
                ' dtDimens leaves the viewer as it was refreshed above, with no report path or
                ' parameters set.
                Case "dtDimens".ToLower

                Case Else
                    ConfiguraReport()
            End Select
        Catch ex As Exception
            MsgBox("Ocorrência de restrição - " & ex.Message, vbInformation + vbOKOnly, "Restrição ao imprimir")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True once the report is configured and False after showing the error. The result has
    ''' no declared type, so it is an Object. If TxtMemorial, TxtAnexo or, with PrintAjustado set,
    ''' TxtAjustado was never assigned, the text access throws and this returns False.
    ''' </summary>
    Public Function ConfiguraReport()

        Try
            Dim AppName As String = Component_Library.GetAppInstall()

            With rptView

                ' The selector is not lowercased here, so only the exact value memorial_completo
                ' takes the first branch. Any other value goes to Case Else, which sets the same
                ' parameters but does not change Visible.
                Select Case mVar_TypeForm
                    Case "memorial_completo".ToLower
                        ' A two-slot array (indices 0 and 1), so both parameters reach
                        ' SetParameters in a single call.
                        Dim rp(1) As ReportParameter

                        If PrintAjustado Then
                            ' Example: memorial text A and adjusted text B give A, a blank line,
                            ' the divider, then B on its own line.
                            rp(0) = New ReportParameter("Corpo", TxtMemorial.Text & vbCrLf & vbCrLf & LinhaDivisoriaConclusao & vbCrLf & TxtAjustado.Text)
                        Else
                            rp(0) = New ReportParameter("Corpo", TxtMemorial.Text)
                        End If
                        rp(1) = New ReportParameter("Anexo", TxtAnexo.Text)


                        ' The file name is appended directly to the folder returned by
                        ' GetAppInstall, with no separator added.
                        .LocalReport.ReportPath = AppName + "rptMemorial.rdlc" ' Define report para adaptação

                        .LocalReport.SetParameters(rp)
                        .RefreshReport()
                        .Visible = True

                    Case Else

                        Dim Corpo As New ReportParameter, Anexo As New ReportParameter

                        If PrintAjustado Then
                            Corpo = New ReportParameter("Corpo", TxtMemorial.Text & vbCrLf & vbCrLf & LinhaDivisoriaConclusao & vbCrLf & TxtAjustado.Text)
                        Else
                            Corpo = New ReportParameter("Corpo", TxtMemorial.Text)

                        End If

                        Anexo = New ReportParameter("Anexo", TxtAnexo.Text)


                        .LocalReport.ReportPath = AppName + "rptMemorial.rdlc" ' Define report para adaptação

                        ' The Case Else branch sets the parameters one per call instead of as an
                        ' array.
                        .LocalReport.SetParameters(Corpo) 'Passa os parametros para serem impressos no relatório
                        .LocalReport.SetParameters(Anexo) 'Passa os parametros para serem impressos no relatório


                        .RefreshReport()

                End Select

            End With

            Return True
        Catch ex As Exception

            MsgBox("Ocorrência de restrição na impressão - " & ex.Message, vbInformation + vbOKOnly, "Restrição")
            Return False

        Finally
            ' Runs whether configuration succeeded or failed, so the memorial form's lblRelato is
            ' shown and repainted in both cases.
            If Not frm_Memorial Is Nothing Then
                frm_Memorial.lblRelato.Visible = True
                frm_Memorial.lblRelato.Refresh()
                Me.Refresh()
            End If

        End Try

    End Function

End Class
