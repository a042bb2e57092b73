' Extends the plugin class with drawing-side helpers: registering an XData application name,
' rewriting the "APWR" XData of block references from a LISP call, highlighting and zooming to an
' entity by handle, and capturing a preview bitmap of the drawing. The LISP function parses a
' pipe-separated string from its first argument and reads entity handles from the later ones. It
' then rebuilds each matching block's XData list inside one transaction. HighLight_Object resolves
' a handle, reads the entity's extents, converts them to the current UCS and passes the corners to
' ZoomWin, which sets the editor view. SavePreviewImage captures the active document's preview,
' saves it as a BMP under the install folder for the current project, and swaps a placeholder and
' then the saved image into the project panel's picture.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports Autodesk.AutoCAD.GraphicsSystem

Imports Galravan.Library.Db.Connections.Application

Imports Galravan.Library.Db.Connections.FrameworkGalravanBD
Imports Galravan.Library.Db.FrameworkGalravanBD

Imports Library.AutoCAD
Imports Library.AutoCAD.BaseObjs
Imports Library.AutoCAD.Colors
Imports Library.AutoCAD.Text
Imports Library.AutoCAD.Blocks
Imports Library.AutoCAD.Dimension
Imports Library.AutoCAD.PolyLine
Imports Library.AutoCAD.Traces
Imports Library.AutoCAD.Dialogs
Imports Library.AutoCAD.Hatches
Imports Library.AutoCAD.Points
Imports Library.AutoCAD.SpecialObjects
Imports Library.TuplasGalravanCAD

Imports System.Management

Imports JalriRa.Operations

Imports APWRSCH.wForms
Imports APWRPAED.wForms
Imports APWRPANV.wForms
Imports TORROTIX.wForms
Imports APWRPANI.wForms
Imports APWRPASI.wForms
Imports APWRCON.wForms

Imports APWRFUTI.wForms
Imports APWRPRJMG.wForms

Imports APWRIDIM.Dimensions
Imports APWRVIS.wForms
Imports EVTEMEX.wForms
Imports APWRDEM.wForms.Forms
Imports APWRIPOT.wForms
Imports APWRLOGCAL.wForms
Imports APWRLOGDUT.wForms

Imports APWRTELE.wForms
Imports APWRTELA.wForms

Imports APWRTELC.wForms

Imports APWRTELI.wForms
Imports APWRTELT.wForms

Imports APWRMAT.wForms


Imports Microsoft.ReportViewer.WinForms

Imports Galravan.Library.Component
Imports Galravan.Library.Relato

Imports Galravan.Library.Log

Imports Galravan.Library.Db.ConnMssql.Dba

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Galravan.CadSolution.Table

Imports Microsoft.Win32
Imports SlideCtrl
Imports Library_ObviNix.BlkAtt
Imports Library_ObviNix.DefClass_ObviNix.General
Imports Library_ObviNix.DefClass_ObviNix.Eql_ObviNix
Imports Library_ObviNix.DefClass_ObviNix.SPD_ObviNix
Imports Library_ObviNix.Messages_ObviNix


Partial Public Class LibraryCad
    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication

    '===============================================================================================================
    ' Add a more convenient method to the RegAppTable:
    Private Shared Sub AddRegAppTableRecord(ByVal regAppName As String)


        ' Works on the active document, and a record is created only when the name is absent, so
        ' repeated calls add no duplicate entry.
        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim acCurEd As Editor = doc.Editor
        Dim db As Database = doc.Database

        Using acTrans As Transaction = doc.TransactionManager.StartTransaction()

            ' Open the Registered Application table for read
            Dim acRegAppTbl As RegAppTable
            acRegAppTbl = acTrans.GetObject(db.RegAppTableId, OpenMode.ForRead, False)

            If Not acRegAppTbl.Has(regAppName) Then

                ' The table was opened for read and must be upgraded before Add; this happens only
                ' when a new record is actually needed.
                acRegAppTbl.UpgradeOpen()

                Dim acRegAppTblRec As RegAppTableRecord = New RegAppTableRecord()

                acRegAppTblRec.Name = regAppName

                acRegAppTbl.Add(acRegAppTblRec)

                ' Registering the new record with the transaction makes it part of the commit, so
                ' it is discarded if the transaction ends without committing.
                acTrans.AddNewlyCreatedDBObject(acRegAppTblRec, True)

            End If

            ' Commit is reached in both branches; when nothing was added it simply closes the
            ' read.
            acTrans.Commit()

        End Using
    End Sub
     ''' <summary>
     ''' Argument layout: element 0 is a string "circuit|t1|...|t6" and elements 2 through Length-2
     ''' are entity handles; element 1 and the last element are not read. For example, "C12|A|B"
     ''' gives Circuit "C12", ATCType(0) "A" and ATCType(1) "B", with the other slots left Nothing.
     ''' </summary>
     <LispFunction("setxdata_circuit_Vb6")> _
     Public Function SetXData_Circuit_Vb6(ByVal Rbf As ResultBuffer) As Autodesk.AutoCAD.DatabaseServices.ResultBuffer


        Dim Acdoc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim AcDb As Database = Acdoc.Database
        Dim AcEd As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim FinalResult As ResultBuffer = Nothing

        Dim Circuit As String = ""

        ' Six slots, indexes 0 to 5, hold up to six fields that follow the circuit; fields after
        ' the seventh are ignored.
        Dim ATCType() As String = New String(5) {}

        Try

            Dim StrSplit As String = Rbf.AsArray(0).Value

            ' PhCount is the number of fields, and each If below copies field n into slot n-1 only
            ' when that field exists.
            Dim PhCount As Integer = StrSplit.Split("|").Count

            Circuit = StrSplit.Split("|")(0)

            If PhCount >= 2 Then ATCType(0) = StrSplit.Split("|")(1).ToString
            If PhCount >= 3 Then ATCType(1) = StrSplit.Split("|")(2).ToString
            If PhCount >= 4 Then ATCType(2) = StrSplit.Split("|")(3).ToString
            If PhCount >= 5 Then ATCType(3) = StrSplit.Split("|")(4).ToString
            If PhCount >= 6 Then ATCType(4) = StrSplit.Split("|")(5).ToString
            If PhCount >= 7 Then ATCType(5) = StrSplit.Split("|")(6).ToString


            Dim iindice As Integer = 2
            Dim iindicefim As Integer = Rbf.AsArray.Length - 2
            Dim i As Integer = 0


            Using Tr As Transaction = AcEd.Document.Database.TransactionManager.StartTransaction

                For j As Integer = iindice To iindicefim

                    ' The handle string is resolved to an object; only BlockReference results are
                    ' rewritten, and any other type is skipped.
                    Dim obj As Object = ObjectFromHandle(Rbf.AsArray(j).Value.ToString, Nothing)
                    Dim tpVl As Object = Nothing

                    If TypeOf (obj) Is BlockReference Then

                        ' Blocks with no XData registered for "APWR" are skipped entirely.
                        If CType(obj, BlockReference).GetXDataForApplication("APWR") Is Nothing Then Continue For
                        If CType(obj, BlockReference).GetXDataForApplication("APWR").AsArray.Count > 0 Then
                            tpVl = CType(obj, BlockReference).GetXDataForApplication("APWR").AsArray
                            i = CType(obj, BlockReference).GetXDataForApplication("APWR").AsArray.Count
                        End If

                        Dim Id As ObjectId
                        Id = obj.ObjectId
                        Dim Entity As Entity = Tr.GetObject(Id, OpenMode.ForRead)

                        FinalResult = New ResultBuffer
                        Dim index As Integer = 1
                        Dim Flag As Boolean = True

                        Dim cont As Integer = 0

                        ' Both arrays are sized to the existing XData count, so each incoming
                        ' value maps to exactly one output slot in the same position.
                        Dim LenghtXdata() As Integer = New Integer((i) - 1) {}
                        Dim ValueXdata() As Object = New Object((i) - 1) {}

                        For Each tval As Object In tpVl

                            ' Rewrite rules by 1-based position: 1-4 are copied unchanged, 5 keeps
                            ' its type code but takes Circuit, and from 6 on each type-1000 string
                            ' takes the next ATCType until the first non-1000 code, after which
                            ' everything is copied as is. Example codes
                            ' 1001,1000,1000,1000,1000,1000,1070,1000: position 5 becomes Circuit,
                            ' 6 becomes ATCType(0), 7 clears Flag, and 8 stays unchanged although
                            ' it is 1000.
                            Select Case index
                                Case Is <= 4

                                    LenghtXdata(index - 1) = CType(tval, TypedValue).TypeCode
                                    ValueXdata(index - 1) = CType(tval, TypedValue).Value

                                Case 5

                                    LenghtXdata(index - 1) = CType(tval, TypedValue).TypeCode
                                    ValueXdata(index - 1) = Circuit

                                Case Else

                                    ' Flag never returns to True, so only the unbroken run of
                                    ' strings right after position 5 is replaced.
                                    If CType(tval, TypedValue).TypeCode <> 1000 Then
                                        Flag = False
                                    End If

                                    If Flag Then

                                        LenghtXdata(index - 1) = CType(tval, TypedValue).TypeCode
                                        ValueXdata(index - 1) = ATCType(cont)
                                        cont += 1

                                    Else

                                        LenghtXdata(index - 1) = CType(tval, TypedValue).TypeCode
                                        ValueXdata(index - 1) = CType(tval, TypedValue).Value

                                    End If

                            End Select

                            index += 1

                        Next


                        Entity.XData.Dispose()

                        ' The buffer is rebuilt in the original order with the original type
                        ' codes; CShort is needed because TypedValue takes a Short code.
                        For k As Integer = 0 To i - 1
                            FinalResult.Add(New TypedValue(CShort(LenghtXdata(k)), ValueXdata(k)))
                        Next

                        ' The entity was opened for read, so it must be upgraded before XData can
                        ' be assigned.
                        Entity.UpgradeOpen()
                        Entity.XData = FinalResult

                    End If

                Next

                ' One commit covers every block; if an AutoCAD exception escapes the loop, the
                ' Using disposes the transaction uncommitted and no block keeps its change.
                Tr.Commit()

            End Using

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(Err, "Ocorrência de erro : " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad003", False, "", "suporte@example.com", Nothing)
        End Try

        ' Returns the buffer of the last block rewritten, or Nothing if no block qualified or an
        ' error came first.
        Return FinalResult


    End Function

    ''' <summary>
    ''' Builds a view from the X/Y rectangle of the two corners, with Z ignored. Example: min (0,0)
    ''' and max (10,4) give centre (5,2), width 10 and height 4.
    ''' </summary>
    Private Shared Sub ZoomWin(ByVal ed As Editor, ByVal min As Point3d, ByVal max As Point3d)


        Dim minR2P As Point2d = New Point2d((min.X), (min.Y))
        Dim maxR2P As Point2d = New Point2d((max.X), (max.Y))
        Dim acView As ViewTableRecord = New ViewTableRecord

        acView.CenterPoint = (minR2P + ((maxR2P - (minR2P)) / 2))
        acView.Height = maxR2P.Y - minR2P.Y
        acView.Width = maxR2P.X - minR2P.X

        ed.SetCurrentView(acView)


    End Sub

    ''' <summary>
    ''' Returns True when the entity was highlighted and zoomed to, and False after a caught AutoCAD
    ''' exception.
    ''' </summary>
    Public Function HighLight_Object(ByVal HandleObj As String)

        Dim doc As Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim db As Database = HostApplicationServices.WorkingDatabase

        Dim entXProj As Entity
        Dim objNone As Object

        Dim objIdProjXData As ObjectId

        Dim acTrans As Transaction = db.TransactionManager.StartTransaction

        Try

            objIdProjXData = ObjectFromHandle(HandleObj, Nothing).ObjectId

            ' ForNotify is enough to call Highlight without opening the entity for write.
            entXProj = acTrans.GetObject(objIdProjXData, OpenMode.ForNotify)

            entXProj.Highlight()

            ' Get the current document editor
            Dim acCurEd As Editor = doc.Editor

            Dim ext As Extents3d
            ' The same transaction is reopened for read to get the extents, and the Using disposes
            ' it on exit.
            Using acTrans
                entXProj = acTrans.GetObject(objIdProjXData, OpenMode.ForRead)

                ext = entXProj.GeometricExtents

                acTrans.Commit()
            End Using

            ' Concatinate the WCS of X and Y points to our selected point(UCS)

            ext.TransformBy(acCurEd.CurrentUserCoordinateSystem.Inverse)

            ZoomWin(acCurEd, ext.MinPoint, ext.MaxPoint)

            objNone = True

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(Err, "Error setting highlight object - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad021", False, "", "suporte@example.com", Nothing)
            objNone = False
        Finally
            ' Disposal is needed only on paths that left before the Using block had already
            ' disposed the transaction.
            If Not acTrans.IsDisposed Then acTrans.Dispose()
        End Try

        Return objNone

    End Function

    ''' <summary>
    ''' Returns True after a capture, and False when thumbnail saving is off, there is no active
    ''' document, no command is in progress, or an AutoCAD exception is caught.
    ''' </summary>
    Public Function SavePreviewImage() As Object

        Dim imgNon As Bitmap
        Dim imgCon As Bitmap

        Dim LibComp As LibraryComponent

        Try

            If Component_Library.IsSaveImgThumbnail = False Then Return False

            Dim DocProj As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

            Dim imgPrev As Bitmap

            Dim Flag_Setimg As Boolean = False

            If DocProj Is Nothing Then Return False

            ' Proceeds only while the document reports a command in progress, that is, a non-empty
            ' command name.
            If DocProj.CommandInProgress.ToString = "" Then Return False

            Dim [lib] As LibraryReference = New LibraryReference

            Dim strName As String = ""

            LibComp = New LibraryComponent

            Dim host As String = [lib].Return_TactualProject

            Dim hostName = [lib].Return_TactualDrawing

            If Not _UsrC_Project Is Nothing Then

                ' If the project panel shows this drawing, it first gets the placeholder image,
                ' and Flag_Setimg marks that it should be swapped for the fresh capture below.
                If _UsrC_Project.lblNameDwg.Text.Contains(hostName.ToString) Then

                    If My.Computer.FileSystem.FileExists(Component_Library.GetAppInstall() & My.Settings.NoImage_Preview) = True Then

                        imgNon = LibComp.LoadImage_InPictureBox(Component_Library.GetAppInstall() & My.Settings.NoImage_Preview)

                        _UsrC_Project.Dwg.Image = imgNon

                        Flag_Setimg = True

                    End If

                End If
            End If


            ' Capture dimensions come from the application settings.
            imgPrev = Autodesk.AutoCAD.ApplicationServices.DocumentExtension.CapturePreviewImage(Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument, My.Settings.PreviewWidth, My.Settings.PreviewHeight)

            ' The file is saved only when the project folder exists; otherwise strName stays
            ' empty, the later FileExists check is False and the placeholder remains.
            If My.Computer.FileSystem.DirectoryExists(Component_Library.GetAppInstall() & host) Then

                strName = Component_Library.GetAppInstall() & host & "\" & hostName & My.Settings.ExtensionCompl_Img & My.Settings.Extension_Img

                ' Any existing file is deleted first so the new capture replaces it.
                If My.Computer.FileSystem.FileExists(strName) Then
                    My.Computer.FileSystem.DeleteFile(strName)
                End If

                imgPrev.Save(strName, System.Drawing.Imaging.ImageFormat.Bmp)

            End If

            ' Lets the UI process pending messages before the saved image is read back.
            System.Windows.Forms.Application.DoEvents()

            If Flag_Setimg = True Then

                ' The panel image is reloaded from disk so it shows what was just written.
                If My.Computer.FileSystem.FileExists(strName) Then
                    imgCon = LibComp.LoadImage_InPictureBox(strName)
                    _UsrC_Project.Dwg.Image = imgCon
                End If

            End If

            [lib] = Nothing

            imgPrev.Dispose()
            imgPrev = Nothing
            LibComp = Nothing

            Return True

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            LibraryError.CreateErrorGalravan(ex, "Error saving preview project - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad012", False, "", "suporte@example.com", Nothing)

            Return False

        Finally
            ' Runs on every path, including the early Return False exits.
            LibComp = Nothing
        End Try

    End Function

End Class
