' Runs Main_Renamed and returns giReturnDoModal_Class, which is -1 unless that call changes it.
Option Strict On
Option Explicit On
<System.Runtime.InteropServices.ProgId("CDialogapwrpanv_NET.CDialogapwrpanv")> Public Class CDialogapwrpanv
	
	Function DoModal() As Short

        GALRAVAN_Library.giReturnDoModal_Class = -1

        Main_Renamed()

        DoModal = GALRAVAN_Library.giReturnDoModal_Class

	End Function
End Class
