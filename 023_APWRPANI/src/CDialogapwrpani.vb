' Runs Main_Renamed behind a COM ProgId and returns the code left in giReturnDoModal_Class.
Imports Galravan.Library.Db
Imports Galravan.Library.Service

<System.Runtime.InteropServices.ProgId("CDialogapwrpani_NET.CDialogapwrpani")>
Public Class CDialogapwrpani
 Public Function DoModal() As Short
  ' Preset to -1, which DoModal returns if Main_Renamed leaves it unchanged.
  giReturnDoModal_Class = -1
  Call Main_Renamed() ' Main()와 같은 기능 
  DoModal = giReturnDoModal_Class
 End Function
End Class
