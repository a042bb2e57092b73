' Exposes an AutoCAD LISP function, loader, that runs the configuration start-up through DoModal.
' DoModal presets the shared return code to -1, stores its arguments in module globals, runs
' Main_Renamed and returns the code as it stands afterwards.
Imports System.Runtime.InteropServices.Marshal
Imports Galravan.Library

Public Class CDialogApwrCfg

    <Autodesk.AutoCAD.Runtime.LispFunctionAttribute("loader")> _
    Public Function Loader(ByVal Rbf As Autodesk.AutoCAD.DatabaseServices.ResultBuffer) As Autodesk.AutoCAD.DatabaseServices.ResultBuffer

        ' The active document, not the application, is passed and ends up in AcadApp. The LISP
        ' arguments are ignored.
        Dim Acad As Object = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        DoModal(True, Acad, Nothing)
        Return Nothing

    End Function

    Public Property m_bApowerDraft() As Boolean
        Get
            Return gbApowerDraft_Class
        End Get
        Set(ByVal Value As Boolean)
            gbApowerDraft_Class = Value
        End Set
    End Property

    Public Overloads Function DoModal(ByRef bInitialForm As Boolean, _
                                         ByVal Acad As Object, _
                                         Optional ByVal AcadColor As Object = Nothing) As Short
        ' Retorno_DoModal = "-1" e abortar.
        GALRAVAN_Library.giReturnDoModal_Class = -1
        gbFormInicial_Class = bInitialForm
        AcadApp = Acad

        Main_Renamed()
        DoModal = GALRAVAN_Library.giReturnDoModal_Class
    End Function
End Class
