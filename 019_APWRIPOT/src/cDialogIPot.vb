<System.Runtime.InteropServices.ProgId("cDialogIPot_NET.cDialogIPot")>
Public Class cDialogIPot
    Public Function DoModal() As Short
        ' Preset to -1, so DoModal returns -1 unless frmPot stores another result.
        APPLICATION_Library.giReturnDoModal_Class = -1
        APPLICATION_Library.Main()
        DoModal = APPLICATION_Library.giReturnDoModal_Class
    End Function
End Class
