''' <summary>
''' Startup form that hides itself, modally shows the shared frm_CalcDem instance, creating it if
''' needed, then disposes itself.
''' </summary>
Friend Class frmInicial

    Private Sub frmInicial_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If APPLICATION_Library.frm_CalcDem Is Nothing Then APPLICATION_Library.frm_CalcDem = New frmCalcDem
        Me.Hide()
        APPLICATION_Library.frm_CalcDem.ShowDialog()
        ' ShowDialog blocks, so disposal happens only after frm_CalcDem closes.
        Me.Dispose(True)
    End Sub
End Class
