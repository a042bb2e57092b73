' Runs the application's main routine under a COM ProgID and returns the result code it leaves in
' a shared library field.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices

<ProgId("CDialogInt_NET.CDialogInt")> _
Public Class CDialogInt
    Public Function DoModal() As Short
        ' Preset to -1, so DoModal returns -1 unless Main_Renamed stores another value first.
        GALRAVAN_Library.giReturnDoModal_Class = -1
        APPLICATION_Library.Main_Renamed()
        DoModal = GALRAVAN_Library.giReturnDoModal_Class
    End Function
End Class
