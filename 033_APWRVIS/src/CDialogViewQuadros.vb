Option Strict Off
Option Explicit On


<ProgId("CDialogViewQuadros_NET.CDialogViewQuadros")> _
Public Class CDialogViewQuadros
    Public Function DoModal() As Short
        ' Same -1 default: the result is whatever giReturnDoModal_Class holds once Main_Renamed
        ' returns.
        GALRAVAN_Library.giReturnDoModal_Class = -1
        Application_Library.Main_Renamed()
        DoModal = GALRAVAN_Library.giReturnDoModal_Class
    End Function
End Class
