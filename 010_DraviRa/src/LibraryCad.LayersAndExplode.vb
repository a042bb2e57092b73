' Reads and edits the working drawing for callers in both .NET and AutoLISP. Two list builders
' walk the layer table and the linetype table in an open/close transaction that only reads, and
' return the name of each record the enumerator yields. Two LISP-callable functions take a
' ResultBuffer. One explodes a block reference named by its handle into the current space and
' hands back the new entities' handles as a LISP list. The other scans text arguments for the
' highest digit found just before an R. Caught errors in the LISP functions are logged through
' LibraryError and reach LISP as nil.
Option Explicit Off
Option Strict Off

Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.EditorInput

Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Galravan.Library.Export
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Reporting.WinForms

Imports Dratevio.Library.Relato.Classes.General
Imports Dratevio.Library.Relato.Classes.Blocos
Imports Dratevio.Library.Relato.Classes.Desenho



Imports Galravan.CadSolution.Table.Classes.Style


Partial Public Class LibraryCad
    Implements IExtensionApplication

    ''' <summary>
    ''' Collects layer names in table enumeration order. Nothing is opened for write, so ending the
    ''' transaction without Commit changes nothing in the drawing.
    ''' </summary>
    Public Function LayersToList() As List(Of String)
        Dim ListLayers As New List(Of String)
        Dim _DataBase As Database
        _DataBase = HostApplicationServices.WorkingDatabase
        Using _Trans As Transaction = _DataBase.TransactionManager.StartOpenCloseTransaction
            Dim layerTable As LayerTable = TryCast(_Trans.GetObject(_DataBase.LayerTableId, OpenMode.ForRead), LayerTable)
            Using LayerTableEnum As SymbolTableEnumerator = layerTable.GetEnumerator()
                While LayerTableEnum.MoveNext()
                    Dim LayerTableId As ObjectId = LayerTableEnum.Current
                    Dim layerTableRecord As LayerTableRecord = TryCast(_Trans.GetObject(LayerTableId, OpenMode.ForRead), LayerTableRecord)
                    ListLayers.Add(layerTableRecord.Name)
                End While
            End Using
        End Using
        Return ListLayers
    End Function
    ''' <summary>
    ''' Mirrors LayersToList over the linetype table. Names come back in enumeration order with no
    ''' sorting.
    ''' </summary>
    Public Function LineTypeToList() As List(Of String)
        Dim ListLineType As New List(Of String)
        Dim _DataBase As Database
        _DataBase = HostApplicationServices.WorkingDatabase
        Using _Trans As Transaction = _DataBase.TransactionManager.StartOpenCloseTransaction
            Dim linetypeTable As LinetypeTable = TryCast(_Trans.GetObject(_DataBase.LinetypeTableId, OpenMode.ForRead), LinetypeTable)
            Using linetypeEnum As SymbolTableEnumerator = linetypeTable.GetEnumerator()
                While linetypeEnum.MoveNext()
                    Dim linetype As ObjectId = linetypeEnum.Current
                    Dim linetypeTableRecord As LinetypeTableRecord = TryCast(_Trans.GetObject(linetype, OpenMode.ForRead), LinetypeTableRecord)
                    ListLineType.Add(linetypeTableRecord.Name)
                End While
            End Using
        End Using
        Return ListLineType
    End Function
    <LispFunction("ExplodeBlockNet")>
    Public Function ExplodeBlockNet(ByVal Rbf As ResultBuffer) As ResultBuffer
        Try
            ' A nil call or an empty first argument returns nil to LISP before any database work.
            ' Only the first buffer element is used, as the block's handle text.
            If Rbf Is Nothing Then
                ExplodeBlockNet = Nothing
                Exit Function
            ElseIf Rbf.AsArray(0).Value.ToString = "" Then
                ExplodeBlockNet = Nothing
                Exit Function
            End If
            Dim odb As Database = HostApplicationServices.WorkingDatabase
            Dim ed As Editor = DocumentManager.MdiActiveDocument.Editor
            Dim HandleBlock As String = Rbf.AsArray(0).Value.ToString
            Dim Collection As New ArrayList
            Dim Rtb As New ResultBuffer
            Dim Obj As Object = ObjectFromHandle(HandleBlock, Nothing)

            Using tr As Transaction = odb.TransactionManager.StartTransaction
                Try
                    ' The current space is opened for write because the exploded pieces are
                    ' appended there, not to the reference's own owner.
                    Dim btr As BlockTableRecord = DirectCast(tr.GetObject(odb.CurrentSpaceId, OpenMode.ForWrite), BlockTableRecord)
                    Dim coll As New DBObjectCollection
                    Dim ent As Entity = DirectCast(tr.GetObject(Obj.ObjectId, OpenMode.ForWrite), Entity)
                    If TypeOf ent Is BlockReference Then
                        Dim br As BlockReference = DirectCast(ent, BlockReference)
                        ' Explode only fills coll with new in-memory entities. They are not in the
                        ' drawing until appended below, and the reference itself stays until
                        ' Erase.
                        br.Explode(coll)
                        For Each entExploded As Entity In coll
                            btr.AppendEntity(entExploded)
                            ' The handle is read after AppendEntity because an entity receives its
                            ' handle when it is added to the database.
                            Dim Handle_1 As Handle = entExploded.Handle
                            If Handle_1.ToString <> "" Then
                                Collection.Add(entExploded.Handle.ToString)
                            End If
                            ' Registering each new entity with the transaction after appending it
                            ' lets Commit keep it and an abort discard it.
                            tr.AddNewlyCreatedDBObject(entExploded, True)
                        Next
                        coll.Clear()
                        ' Erasing the original after the loop leaves only the exploded geometry.
                        ' If the entity was not a block reference, nothing changes and nil is
                        ' returned.
                        ent.Erase()
                    End If
                    tr.Commit()
                    ' Handles go back as one LISP list of strings. For example, three exploded
                    ' pieces yield ListBegin, three text values, then ListEnd.
                    If Collection.Count > 0 Then
                        With Rtb
                            .Add(New TypedValue(LispDataType.ListBegin))
                            For Each HandleText As String In Collection
                                .Add(New TypedValue(LispDataType.Text, HandleText.ToString))
                            Next
                            .Add(New TypedValue(LispDataType.ListEnd))
                        End With
                        Return Rtb
                    Else
                        Return Nothing
                    End If
                Catch ex As System.Exception
                    ' On a failure before Commit, the error is logged and the Using block disposes
                    ' the transaction uncommitted. The appended pieces and the erase are therefore
                    ' discarded, and the function falls through to return nil.
                    LibraryError.CreateErrorGalravan(Err, "Error explode block - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "LibraryCad013", False, "", "support@vendor.example", Nothing)
                End Try
            End Using

            ExplodeBlockNet = Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao carregar as informações de blocos e comandos explode - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "", False, "", "support@vendor.example", Nothing)
            ExplodeBlockNet = Nothing
            Exit Function
        End Try
    End Function
    <LispFunction("ReturnQtdRet")>
    Public Function GetUpper_NumberRetorno(ByVal Rbf As ResultBuffer) As ResultBuffer
        Dim I As Integer, Count As Integer
        Dim _ResultBuffer As ResultBuffer = Nothing
        Dim coordinate As String
        Count = 0
        I = 1
        Dim Repeats As Integer = 0
        ' Count is the last index minus one, so the loop skips both the first and the last
        ' element. With four elements (indexes 0 to 3), only indexes 1 and 2 are read.
        Count = UBound(Rbf.AsArray) - 1
        Try
            For I = 1 To Count
                coordinate = CStr(Rbf.AsArray(I).Value)
                ' Takes the text before the first R and checks its last character. For example,
                ' "P3R2" gives "P3", whose last character is 3, so Repeats becomes 3. Only one
                ' digit is read, so the result ranges from 0 to 9, and the comparison relies on
                ' Option Strict Off converting that character to a number.
                If IsNumeric(Right(coordinate.Split("R")(0), 1)) Then
                    If Repeats < Right(coordinate.Split("R")(0), 1) Then
                        Repeats = Right(coordinate.Split("R")(0), 1)
                    End If
                End If
            Next I
            ' The maximum goes back to LISP as a single text value, which is "0" when no argument
            ' matched.
            Dim arr(0) As TypedValue
            arr(0) = New TypedValue(LispDataType.Text, Repeats.ToString)
            _ResultBuffer = New ResultBuffer(arr)
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "LibraryCad002", False, "", "support@vendor.example", Nothing)
        End Try
        Return _ResultBuffer
    End Function

End Class
