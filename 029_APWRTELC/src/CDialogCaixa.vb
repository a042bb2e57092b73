Option Strict Off
Option Explicit On


<ProgId("CDialogCaixa_NET.CDialogCaixa")> _
Public Class CDialogCaixa
    ''' <summary>
    ''' The return code starts at -1 and stays -1 unless something run by Main_Renamed sets it.
    ''' </summary>
    Public Function DoModal() As Short
        GALRAVAN_Library.giReturnDoModal_Class = -1
        APPLICATION_Library.Main_Renamed()
        DoModal = GALRAVAN_Library.giReturnDoModal_Class
    End Function
End Class
