''' <summary>
''' COM-visible entry point: DoModal presets giReturnDoModal_Class to -1, runs Main_Renamed, and
''' returns that value.
''' </summary>
<System.Runtime.InteropServices.ProgId("cdialogapwrpasi_NET.cdialogapwrpasi")> Public Class cdialogapwrpasi
    Function DoModal() As Short
        
        giReturnDoModal_Class = -1
        Main_Renamed()
        DoModal = giReturnDoModal_Class
    End Function
End Class
