<System.Runtime.InteropServices.ProgId("CDialogCalculoDemanda_NET.CDialogCalculoDemanda")>
Public Class CDialogCalculoDemanda
    Public Function DoModal() As Short
        ' Preset to -1, so DoModal returns -1 unless the dialog stores another result (2 after
        ' the table is written to Layout1.txt).
        GALRAVAN_Library.giReturnDoModal_Class = -1
        APPLICATION_Library.Main_Renamed()
        DoModal = GALRAVAN_Library.giReturnDoModal_Class
    End Function
End Class
