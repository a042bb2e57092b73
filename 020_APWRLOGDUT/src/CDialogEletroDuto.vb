<System.Runtime.InteropServices.ProgId("CDialogEletroDuto_NET.CDialogEletroDuto")>
Public Class CDialogEletroDuto
    Public Function DoModal() As Short
        ' Preset to -1, so DoModal returns -1 unless the form stores another result.
        GALRAVAN_Library.giReturnDoModal_Class = -1
        APPLICATION_Library.Main_Renamed()
        DoModal = GALRAVAN_Library.giReturnDoModal_Class
    End Function
End Class
