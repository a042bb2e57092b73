<System.Runtime.InteropServices.ProgId("CDialogListaMaterial_NET.CDialogListaMaterial")>
Public Class CDialogListaMaterial

    ''' <summary>
    ''' Lista de materiais da elétrica (importa também disjuntores e DPS).
    ''' </summary>
    Public Function DoModal() As Short
        ' Preset to -1, so DoModal returns -1 unless the dialog stores another result (2 after
        ' the table is written for the drawing).
        giReturnDoModal_Class = -1
        TypeLegenda = ""
        Call Main_Renamed()
        DoModal = giReturnDoModal_Class
    End Function

    ''' <summary>
    ''' Lista de materiais dos demais módulos (SPDA, segurança, cabeamento, automação,
    ''' fotovoltaico).
    ''' </summary>
    Public Function DoModal_Other() As Short
        giReturnDoModal_Class = -1
        TypeLegenda = "OTHER"
        Call Main_Renamed()
        DoModal_Other = giReturnDoModal_Class
    End Function

End Class
