''' <summary>
''' Serves as the entry point that hands CAD selection data to the view dialog. DoModal passes the
''' stored ArrayObject into Main_Renamed and reports giReturnDoModal_Class afterwards.
''' DoModalHomologation is exposed as the AutoCAD LISP command Load_ApwrVisaoHom and runs the same
''' path with fixed sample entries and the active document.
''' </summary>
Public Class CDialogVisao
  ''' <summary>
  ''' Shared, so every instance of this class reads and writes the same values.
  ''' </summary>
  Private Shared mVar_ArrayObject As Object
  Private Shared mVar_CadApplication As Object
  Public Property ArrayObject() As Object
    Get
      Return mVar_ArrayObject
    End Get
    Set(ByVal value As Object)
      mVar_ArrayObject = value
    End Set
  End Property
  Public Property CadApplication() As Object
    Get
      Return mVar_CadApplication
    End Get
    Set(ByVal value As Object)
      mVar_CadApplication = value
    End Set
  End Property
  Public Function DoModal() As Short
    ' Preset to -1, so that is the result unless the dialog run changes it.
    giReturnDoModal_Class = -1
    Call Main_Renamed(mVar_ArrayObject, CadApplication)
    DoModal = giReturnDoModal_Class
  End Function
  <Autodesk.AutoCAD.Runtime.LispFunction("Load_ApwrVisaoHom")> _
  Public Function DoModalHomologation(ByVal Rbf As Autodesk.AutoCAD.DatabaseServices.ResultBuffer) As Autodesk.AutoCAD.DatabaseServices.ResultBuffer
    MsgBox("Function for homologation app - Do not use !", MsgBoxStyle.Information, "Warning")
    Dim ArrayForTest As New Collections.ArrayList
    ' Each entry holds four pipe-separated fields: a handle in parentheses, a hex id, a block name
    ' and a label.
    ArrayForTest.Add("(140698658639504)|1461|Apwr_tvcammo|(1) -- Câmera de segurança 1/3 Monocromatica h=2,5m")
    ArrayForTest.Add("(140698658639440)|145D|Apwr_tvcammo|(2) -- Câmera de segurança 1/3 Monocromatica h=2,5m")
    ArrayObject = ArrayForTest
    ArrayForTest = Nothing
    CadApplication = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
    Call Main_Renamed(mVar_ArrayObject, CadApplication)
    Return Nothing
  End Function
End Class
