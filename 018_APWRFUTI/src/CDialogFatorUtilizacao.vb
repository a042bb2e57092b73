<System.Runtime.InteropServices.ProgId("CDialogFatorUtilizacao_NET.CDialogFatorUtilizacao")>
Public Class CDialogFatorUtilizacao
    Public Function DoModal() As Short
        ' Preset to -1, so DoModal returns -1 unless the form stores another result.
        Application_Library.giReturnDoModal_Class = -1
        Application_Library.Main_Renamed()
        DoModal = Application_Library.giReturnDoModal_Class
    End Function
End Class
