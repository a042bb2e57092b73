''' <summary>
''' Registers a COM ProgId; DoModal runs Main_Renamed and returns what it leaves in
''' giReturnDoModal_Class.
''' </summary>
<System.Runtime.InteropServices.ProgId("CDialogConcessionaria_NET.CDialogConcessionaria")>
Public Class CDialogConcessionaria

    Public Function DoModal() As Short
        ' DoModal returns -1 unless Main_Renamed stores another value here.
        giReturnDoModal_Class = -1
        Call Main_Renamed()
        DoModal = giReturnDoModal_Class

    End Function

End Class
