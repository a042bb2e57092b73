Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput

Partial Public Class LibraryCad

    ''' <summary>
    ''' Objeto do desenho pelo handle (hexadecimal); sem documento usa o desenho corrente.
    ''' </summary>
    Public Shared Function ObjectFromHandle(ByVal HandleObj As String, Optional ByVal doc As Document = Nothing) As Object
        If doc Is Nothing Then doc = Core.Application.DocumentManager.MdiActiveDocument
        Return frmVisao.ObjectFromHandle(HandleObj, doc)
    End Function

    Public Shared Function ObjectFromHandle_Interop(ByVal HandleObj As String) As Object
        Return ObjectFromHandle(HandleObj, Nothing)
    End Function

    Public Shared Function ACAD_HandleToObjectID(ByVal HandleObj As String) As ObjectId
        Dim db As Database = Core.Application.DocumentManager.MdiActiveDocument.Database
        Return db.GetObjectId(False, New Handle(Convert.ToInt64(HandleObj, 16)), 0)
    End Function

    Public Function ObjectFromObjectId(ByVal ObjId As ObjectId, ByVal Mode As OpenMode) As Object
        Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
        Using trans As Transaction = doc.TransactionManager.StartTransaction
            Dim objObject As Object = trans.GetObject(ObjId, Mode)
            trans.Commit()
            Return objObject
        End Using
    End Function

    ''' <summary>
    ''' Projeto válido: há projeto corrente gravado no Dratevio.cfg e o desenho pertence a ele (USERS1).
    ''' </summary>
    Public Function IsProjectValid() As Boolean
        Dim NameProject As String = LibraryRegister.GetNameProject_Tactual()
        If NameProject = "" Then Return False
        Return CStr(Core.Application.GetSystemVariable("USERS1")) = NameProject
    End Function

    ''' <summary>
    ''' Encerramento: fecha as conexões e os formulários abertos do framework.
    ''' </summary>
    Public Sub FinalizeAppGalravan()
        For Each Conn As OleDb.OleDbConnection In {ConnApower, ConnApower_, ConnGalravan}
            If Conn IsNot Nothing Then Conn.Close()
        Next
        ConnApower = Nothing : ConnApower_ = Nothing : ConnGalravan = Nothing
        If frm_Loading IsNot Nothing Then frm_Loading.Dispose()
        frm_Loading = Nothing
    End Sub

    ''' <summary>
    ''' Registra no editor cada objeto apagado do desenho.
    ''' </summary>
    Private Sub callback_ObjectErased(ByVal sender As Object, ByVal e As ObjectErasedEventArgs)
        If e.Erased Then Core.Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage(vbLf & "Objeto excluído: " & e.DBObject.Handle.ToString)
    End Sub

End Class

''' <summary>
''' Posicionamento do bloco pelo usuário (ponto de inserção e, em Jig, o ângulo).
''' </summary>
Public Class BlockMovingRotating

    Public Shared Function Jig(ByVal BlkRef As BlockReference) As Boolean
        If Not JigNoRotate(BlkRef) Then Return False
        Dim ed As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim pao As New PromptAngleOptions(vbLf & "Ângulo de rotação: ")
        pao.BasePoint = BlkRef.Position
        pao.UseBasePoint = True
        Dim par As PromptDoubleResult = ed.GetAngle(pao)
        If par.Status = PromptStatus.OK Then BlkRef.Rotation = par.Value
        Return True
    End Function

    Public Shared Function JigNoRotate(ByVal BlkRef As BlockReference) As Boolean
        Dim ed As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim ppr As PromptPointResult = ed.GetPoint(vbLf & "Ponto de inserção: ")
        If ppr.Status <> PromptStatus.OK Then Return False
        BlkRef.Position = ppr.Value
        Return True
    End Function

End Class

Partial Public Class LibraryCad

    ''' <summary>
    ''' Informação do grupo GroupCod (nome no dicionário de grupos) que carrega XData de AppName;
    ''' TypeInfo "handle" dá o handle do grupo. Vazio quando o grupo não existe ou não tem o XData.
    ''' </summary>
    Public Function ACAD_GetInfoGroup(ByVal GroupCod As String, ByVal TypeInfo As String, ByVal AppName As String) As String
        Dim db As Database = Core.Application.DocumentManager.MdiActiveDocument.Database
        Using tr As Transaction = db.TransactionManager.StartTransaction
            Dim GroupDict As DBDictionary = tr.GetObject(db.GroupDictionaryId, OpenMode.ForRead)
            If Not GroupDict.Contains(GroupCod) Then Return ""
            Dim Gr As Group = tr.GetObject(GroupDict.GetAt(GroupCod), OpenMode.ForRead)
            If Gr.GetXDataForApplication(AppName) Is Nothing Then Return ""
            Select Case LCase(TypeInfo)
                Case "handle" : Return Gr.Handle.ToString
            End Select
            Return ""
        End Using
    End Function

End Class
