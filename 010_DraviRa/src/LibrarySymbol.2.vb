Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Partial Public Class LibrarySymbol

    ''' <summary>
    ''' Ids dos objetos do desenho com XData da aplicação appName, filtrados pelo tipo de objeto
    ''' ("xdata", "qdc": TypeValue é o tipo DXF, como INSERT) ou pelo layer ("lay": TypeValue é o
    ''' nome do layer). Nothing quando nenhum objeto é encontrado.
    ''' </summary>
    Public Function SelectObject_SelectWithXData(ByVal appName As String, ByVal TypeFilter As String, ByVal TypeValue As String) As ObjectId()
        Dim ed As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim Filter As New List(Of TypedValue)
        Filter.Add(New TypedValue(CInt(DxfCode.ExtendedDataRegAppName), appName))
        If TypeValue <> "" Then
            If LCase(TypeFilter) = "lay" Then
                Filter.Add(New TypedValue(CInt(DxfCode.LayerName), TypeValue))
            Else
                Filter.Add(New TypedValue(CInt(DxfCode.Start), TypeValue))
            End If
        End If
        Dim Result As PromptSelectionResult = ed.SelectAll(New SelectionFilter(Filter.ToArray))
        If Result.Status <> PromptStatus.OK OrElse Result.Value Is Nothing Then Return Nothing
        Return Result.Value.GetObjectIds()
    End Function

    Public Sub ReadObjectDescription()
        Throw New NotImplementedException()
    End Sub

    Public Sub ACAD_ApwrLMat_Retorno()
        Throw New NotImplementedException()
    End Sub

    Public Sub ACAD_SetAll3dSettingsTub_Vert()
        Throw New NotImplementedException()
    End Sub

End Class
