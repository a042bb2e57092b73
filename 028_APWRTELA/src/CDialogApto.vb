' Runs the application's main routine as a dialog call and returns the result code left in a
' shared field.
Imports System.Runtime.InteropServices

<ProgId("CDialogApto_NET.CDialogApto")> _
Public Class CDialogApto
    ' Passagem por TAG

    Public Function DoModal() As Short
        ' Preset to -1, so the caller gets -1 unless the run stores a different code.
        GALRAVAN_library.giReturnDoModal_Class = -1
        APPLICATION_Library.Main_Renamed()
        DoModal = GALRAVAN_library.giReturnDoModal_Class
    End Function

End Class 'CDialogApto
