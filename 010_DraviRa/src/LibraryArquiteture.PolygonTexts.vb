Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Partial Public Class LibraryArquiteture

    ''' <summary>
    ''' Textos (TEXT e MTEXT) dentro da área desenhada: AreaPointCollection(1) traz os vértices
    ''' "x|y|z@x|y|z@...". Devolve "handle|texto" de cada um.
    ''' </summary>
    Public Shared Function GetAllObjects_Polygon(ByVal AreaPointCollection As Object, ByVal Filter As String, ByVal TypeObject As String) As Object
        Dim Vertices As New Point3dCollection
        ' Empty pieces, such as the one after a trailing "@", are skipped; "0|0|0@10|0|0@10|5|0@"
        ' gives three vertices. Each piece needs three "|" parts that CDbl can read in the current
        ' culture.
        For Each Vertice As String In AreaPointCollection(1).ToString.Split("@"c)
            If Vertice = "" Then Continue For
            Dim Coord() As String = Vertice.Split("|"c)
            Vertices.Add(New Point3d(CDbl(Coord(0)), CDbl(Coord(1)), CDbl(Coord(2))))
        Next

        Dim Textos As New ArrayList
        Dim Doc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim Filtro As New SelectionFilter({New TypedValue(CInt(DxfCode.Start), "TEXT,MTEXT")})
        ' A window polygon selects only objects lying wholly inside the vertices, and the filter
        ' on entity type (DXF code 0) keeps TEXT and MTEXT.
        Dim Res As PromptSelectionResult = Doc.Editor.SelectWindowPolygon(Vertices, Filtro)
        ' Any status but OK, including nothing found, returns the empty list.
        If Res.Status <> PromptStatus.OK Then Return Textos

        Using Tr As Transaction = Doc.TransactionManager.StartTransaction()
            For Each Id As ObjectId In Res.Value.GetObjectIds()
                Dim Obj As DBObject = Tr.GetObject(Id, OpenMode.ForRead)
                If TypeOf Obj Is DBText Then
                    Textos.Add(Obj.Handle.ToString & "|" & CType(Obj, DBText).TextString)
                ElseIf TypeOf Obj Is MText Then
                    ' MText.Text gives the text without its formatting codes, unlike Contents.
                    Textos.Add(Obj.Handle.ToString & "|" & CType(Obj, MText).Text)
                End If
            Next
            Tr.Commit()
        End Using
        ' Each item is "handle|text", so a text that itself contains "|" yields more than two
        ' parts when split on "|".
        Return Textos
    End Function

End Class
