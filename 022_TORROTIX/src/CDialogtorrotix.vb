''' <summary>
''' Sets giReturnDoModal_Class to -1, runs Main_Renamed, and then returns whatever
''' giReturnDoModal_Class holds.
''' </summary>
<System.Runtime.InteropServices.ProgId("CDialogtorrotix_NET.CDialogtorrotix")>
Public Class CDialogtorrotix
    Public Function DoModal() As Short
        giReturnDoModal_Class = -1
        'rise frmprincipal
        Call Main_Renamed()
        DoModal = giReturnDoModal_Class

    End Function

End Class
