' Exposes functions callable from AutoLISP that change block attributes and entity colours in the
' active drawing, and functions that queue AutoCAD commands and Lisp routines for linetype and
' colour setup. The attribute edits turn a handle string into an ObjectId, open the block
' reference inside a transaction, change its attribute references and then commit. The colour edit
' works through the COM application object and reads a pipe-delimited list from USERS4. The
' command wrappers capture CMDECHO, set it to 0, and queue a transparent command followed by a
' progn that runs a routine and restores the captured value. The three edit routines send AutoCAD
' exceptions to the shared LibraryError unless Err.Number is 13, and clear LibraryReference in
' Finally.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports Galravan.Library
Imports Galravan.Library.Db
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports System.Drawing.Imaging
Imports System.Data.OleDb


Partial Public Class LibraryVBA

#Region "LibraryVBA"

#End Region

    ''' <summary>
    ''' Takes positional Lisp arguments: a hex handle, an attribute tag, the new text, and an
    ''' optional fourth value. It writes the new text into the first attribute reference whose tag
    ''' equals the given tag. For example, ("2A3F" "NUMERO" "12") sets the NUMERO attribute of the
    ''' block with handle 2A3F to "12".
    ''' </summary>
    <LispFunctionAttribute("EditBlock_Att")>
    Public Sub EditBlock_Att(ByVal rBf As ResultBuffer)

        Dim AttValuesq As Object
        Dim bRef As BlockReference
        Dim NewValueAtt As String
        Dim TagNameAt As String
        Dim RtString As String

        ' Reading element 0 needs at least one argument. An empty first argument ends the call
        ' before the drawing is touched.
        If rBf Is Nothing Then Exit Sub
        If rBf.AsArray(0).Value.ToString = "" Then Exit Sub

        Dim Var_LibraryCad As New LibraryCad

        NewValueAtt = String.Empty
        TagNameAt = String.Empty
        AttValuesq = Nothing

        Try

            ' Arguments that are left out keep the empty defaults set above, so a call with only a
            ' handle matches no tag.
            If rBf.AsArray.Count >= 1 Then RtString = rBf.AsArray(0).Value.ToString
            If rBf.AsArray.Count >= 2 Then TagNameAt = rBf.AsArray(1).Value.ToString
            If rBf.AsArray.Count >= 3 Then NewValueAtt = rBf.AsArray(2).Value.ToString
            If rBf.AsArray.Count >= 4 Then AttValuesq = rBf.AsArray(3).Value.ToString
            ' A missing or non-numeric fourth argument becomes 0.
            If AttValuesq Is Nothing Then AttValuesq = 0
            If IsNumeric(AttValuesq) = False Then AttValuesq = 0

            Dim adoDoc As Autodesk.AutoCAD.ApplicationServices.Document
            Dim adoDb As Autodesk.AutoCAD.DatabaseServices.Database

            adoDoc = Core.Application.DocumentManager.MdiActiveDocument
            adoDb = adoDoc.Database

            Dim rb As ResultBuffer = Nothing

            'aTRIBUTOS DO OBJETO

            Using tr As Autodesk.AutoCAD.DatabaseServices.Transaction = adoDb.TransactionManager.StartTransaction

                ' The handle is parsed as base 16, so "2A3F" gives 2×4096 + 10×256 + 3×16 + 15 =
                ' 10815. A string that is not hex raises a FormatException, which the AutoCAD-only
                ' Catch below does not handle.
                Dim HandleObj As Long = Convert.ToInt64(RtString.ToString(), 16)
                Dim Handle As New Autodesk.AutoCAD.DatabaseServices.Handle(HandleObj)
                ' createIfNotFound is False, so the handle has to belong to an object that already
                ' exists in this database.
                Dim ObjectId As Autodesk.AutoCAD.DatabaseServices.ObjectId = adoDb.GetObjectId(False, Handle, 0)

                ' TryCast returns Nothing when the handle names an entity that is not a block
                ' reference. The loop is then skipped but the transaction still commits.
                bRef = TryCast(tr.GetObject(ObjectId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite), Autodesk.AutoCAD.DatabaseServices.BlockReference)

                If Not bRef Is Nothing Then
                    If TypeOf bRef Is BlockReference Then

                        If Not bRef.AttributeCollection Is Nothing Then
                            ' Each attribute is opened for read and then upgraded to write. The
                            ' loop exits at the first matching tag, so any later attributes with
                            ' the same tag keep their text.
                            For Each ArId As ObjectId In bRef.AttributeCollection
                                Dim acAttRef As AttributeReference = TryCast(ArId.GetObject(OpenMode.ForRead, False), AttributeReference)
                                acAttRef.UpgradeOpen()
                                If acAttRef.Tag = TagNameAt Then
                                    acAttRef.TextString = NewValueAtt
                                    acAttRef.DowngradeOpen()
                                    Exit For
                                End If
                            Next ArId
                        End If

                    End If
                End If

                ' The commit must come before the Using block ends, because disposing an
                ' uncommitted transaction rolls back the attribute change.
                tr.Commit()

            End Using

        Catch exAutocad As Autodesk.AutoCAD.Runtime.Exception

            ' Error 13 is shown to the user as an edit restriction. Every other number is passed
            ' to the error library under code LibraryVBA005.
            Dim Var_NumberErr As Integer = Err.Number
            Select Case Var_NumberErr

                Case 13
                    MsgBox("Restrição de edição - Registro de CAD e atributos edition - " & exAutocad.Message, vbOKOnly + vbInformation, "Registro CAD")

                Case Else
                    Me.LibraryError.CreateErrorGalravan(Err, "Error settings BlockAtt - " & exAutocad.Message,
                                                False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass,
                                                "LibraryVBA005", False, "", "suporte@empresa.example",
                                                Nothing)

            End Select


        Finally

            ' Runs on every exit path, including success, so each call leaves LibraryReference
            ' empty.
            Me.LibraryReference = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Sets the rotation of every attribute of a block to 0 radians. The block is skipped when its
    ''' APWR extended data holds a class listed in the pipe-delimited ClassExclude_EditAtt_Ang
    ''' setting.
    ''' </summary>
    <LispFunctionAttribute("EditAtt_Ang")>
    Public Sub EditAtt_Ang(ByVal rBf As ResultBuffer)

        Dim ObjectHandle As Object

        If rBf Is Nothing Then Exit Sub
        If rBf.AsArray(0).Value.ToString = "" Then Exit Sub

        Dim Var_LibraryCad As New LibraryCad

        Dim adoDoc As Autodesk.AutoCAD.ApplicationServices.Document
        Dim adoDb As Autodesk.AutoCAD.DatabaseServices.Database

        adoDoc = Core.Application.DocumentManager.MdiActiveDocument
        adoDb = adoDoc.Database

        Dim rb As ResultBuffer = Nothing
        Dim acCurEd As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor

        Try

            Dim Handle As String = (rBf.AsArray(0).Value.ToString)
            Dim obj As BlockReference = Var_LibraryCad.ObjectFromHandle(Handle, Nothing)

            'aTRIBUTOS DO OBJETO

            Using tr As Autodesk.AutoCAD.DatabaseServices.Transaction = acCurEd.Document.Database.TransactionManager.StartTransaction

                ' The block is resolved from the handle through ObjectFromHandle while the
                ' transaction is open.
                Dim obj1 As BlockReference = Var_LibraryCad.ObjectFromHandle(Handle, Nothing)

                ' TypeOf on Nothing is False, so a handle that resolves to nothing skips all the
                ' work.
                If TypeOf (obj1) Is BlockReference Then

                    If Not obj1.AttributeCollection Is Nothing Then

                        ' Without APWR extended data the result is Nothing. OrElse then
                        ' short-circuits, and all attributes are rotated without reading element
                        ' 1.
                        ObjectHandle = obj1.GetXDataForApplication("APWR")
                        ' Both sides are wrapped in pipes so that only whole entries match. With
                        ' the setting "VALVE|PUMP" the text is "|VALVE|PUMP|": the class PUMP
                        ' matches "|PUMP|" and that block is left alone, while PUM does not match.
                        If ObjectHandle Is Nothing OrElse (("|" & My.Settings.ClassExclude_EditAtt_Ang & "|").ToString).Contains("|" & ObjectHandle.asarray()(1).Value.ToString & "|") = False Then

                            For Each ArId As ObjectId In obj1.AttributeCollection

                                Dim acAttRef As AttributeReference = TryCast(ArId.GetObject(OpenMode.ForRead, False), AttributeReference)
                                acAttRef.UpgradeOpen()
                                ' The angle is in radians, so 0 makes the attribute text
                                ' horizontal whatever the rotation of the block.
                                acAttRef.Rotation = 0.0
                                acAttRef.DowngradeOpen()

                            Next ArId

                        End If

                    End If

                End If

                tr.Commit()

            End Using

        Catch exAutocad As Autodesk.AutoCAD.Runtime.Exception

            ' Error 13 is passed over silently. Other errors go to the error library under code
            ' LibraryVBA006.
            Dim Var_NumberErr As Integer = Err.Number
            Select Case Var_NumberErr

                Case 13

                Case Else
                    Me.LibraryError.CreateErrorGalravan(Err, "Error settings BlockAttAng - " & exAutocad.Message,
                                                False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass,
                                                "LibraryVBA006", False, "", "suporte@empresa.example",
                                                Nothing)

            End Select


        Finally

            Me.LibraryReference = Nothing

        End Try

    End Sub

    ''' <summary>
    ''' Reads USERS4 in the form "colour|handle|handle…" and applies the first element as the colour
    ''' of every entity named by the later elements. For example, "1|2A3F|2A40" gives colour 1 to
    ''' two entities.
    ''' </summary>
    <LispFunctionAttribute("EditColorBlock")>
    Public Sub EditColorBlock(ByVal rBf As ResultBuffer)

        If rBf Is Nothing Then Exit Sub
        If rBf.AsArray(0).Value.ToString = "" Then Exit Sub


        ' A LibraryReference is created for the length of the call and cleared again in Finally.
        If Me.LibraryReference Is Nothing Then Me.LibraryReference = New LibraryReference

        Try

            Dim Var_Key As Object = Nothing

            'LIMPA OS DADOS ALOCADOS NA VARIÁVEL 
            Dim acadApp As Object = GetObject(, My.Settings.Application_AutoCad)
            ' GetObject with no path attaches to an instance already running under the
            ' Application_AutoCad ProgID; it does not start a new one.
            If acadApp Is Nothing Then Exit Sub

            Dim USERS4 As String = acadApp.ActiveDocument.GetVariable("USERS4")
            Dim xArr() As String = Split(USERS4, "|")

            Dim currentPos As Integer = 0

            ' At least one pipe is needed. A value such as "1" with no handles changes nothing.
            If UBound(xArr) > 0 Then

                For Each Handle As Object In xArr

                    ' The currentPos flag makes element 0 the colour key, and every later element
                    ' is treated as a handle.
                    If currentPos = 0 Then

                        Var_Key = xArr(0)
                        currentPos = 1

                    Else

                        With acadApp.ActiveDocument
                            Try
                                ' A COM failure for one handle, such as an unknown handle or an
                                ' object without a colour, is swallowed. The remaining handles are
                                ' still coloured.
                                Dim obj As Object = .HandleToObject(Handle)
                                obj.color = Var_Key
                            Catch exCom As COMException
                            End Try
                        End With

                    End If
                Next

            End If


        Catch exAutocad As Autodesk.AutoCAD.Runtime.Exception

            Dim Var_NumberErr As Integer = Err.Number
            Select Case Var_NumberErr

                ' Error 13 is ignored. Other errors are logged under code LibraryVBA007.
                Case 13

                Case Else
                    Me.LibraryError.CreateErrorGalravan(Err, "Error settings EditClBlc - " & exAutocad.Message,
                                                False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass,
                                                "LibraryVBA007", False, "", "suporte@empresa.example",
                                                Nothing)

            End Select


        Finally

            Me.LibraryReference = Nothing

        End Try

    End Sub

#Region "ConfiguraoTubulacao"

    ''' <summary>
    ''' Writes CMDECHO and returns True on every path. LType1 calls it, while the other wrappers set
    ''' the variable directly.
    ''' </summary>
    Public Function SetCmdEcho(ByVal NewValue As Short) As Boolean

        Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("CMDECHO", NewValue)
        Return True

    End Function

    ''' <summary>
    ''' The Lisp that sets CMDECHO back to its present value. The queued strings run after the
    ''' caller returns, so it goes in one expression with the queued routine: it runs once that
    ''' routine ends and is never read as an answer to the routine's prompts.
    ''' </summary>
    Private Function CmdEchoRestore() As String
        Return "(setvar ""CMDECHO"" " & Autodesk.AutoCAD.ApplicationServices.Core.Application.GetSystemVariable("CMDECHO").ToString & ")"
    End Function

    ''' <summary>
    ''' Opens the LINETYPE dialog and then runs APWR_TUB with command echo off. It returns Nothing,
    ''' so the Lisp caller gets nil.
    ''' </summary>
    <LispFunctionAttribute("LType1")>
    Public Function LType1(ByVal rbf As ResultBuffer) As ResultBuffer

        Dim ActiveDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument


        With ActiveDocument

            ' The restore text is built before CMDECHO is set to 0. In the opposite order the
            ' restore would write back 0 instead of the user's value.
            Dim Var_EchoRestore As String = CmdEchoRestore()
            SetCmdEcho(0)
            ' The leading apostrophe runs LINETYPE transparently, and vbCr acts as Enter. The
            ' False flags neither activate the document nor echo the queued text.
            .SendStringToExecute("'Linetype" & vbCr, False, False, False)
            .SendStringToExecute("(progn (APWR_TUB) " & Var_EchoRestore & ")" & vbCr, False, False, False)


        End With

        ' Clears only the local reference; the document stays open.
        ActiveDocument = Nothing

        Return Nothing

    End Function

    ''' <summary>
    ''' Follows the same order as LType1, with C:INDRW_TUB as the routine that runs after the
    ''' dialog.
    ''' </summary>
    <LispFunctionAttribute("LType2")>
    Public Function LType2(ByVal rbf As ResultBuffer) As ResultBuffer

        Dim ActiveDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument


        With ActiveDocument

            Dim Var_EchoRestore As String = CmdEchoRestore()
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("CMDECHO", 0)
            .SendStringToExecute("'Linetype" & vbCr, False, False, False)
            .SendStringToExecute("(progn (C:INDRW_TUB) " & Var_EchoRestore & ")" & vbCr, False, False, False)

        End With

        ActiveDocument = Nothing

        Return Nothing

    End Function

    ''' <summary>
    ''' Follows the same order as LType1, with C:TVDRW_TUB run after the dialog.
    ''' </summary>
    <LispFunctionAttribute("LType3")>
    Public Function LType3(ByVal rbf As ResultBuffer) As ResultBuffer

        Dim ActiveDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument


        With ActiveDocument

            Dim Var_EchoRestore As String = CmdEchoRestore()
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("CMDECHO", 0)
            .SendStringToExecute("'Linetype" & vbCr, False, False, False)
            .SendStringToExecute("(progn (C:TVDRW_TUB) " & Var_EchoRestore & ")" & vbCr, False, False, False)

        End With

        ActiveDocument = Nothing

        Return Nothing

    End Function

    ''' <summary>
    ''' Follows the same order as LType1, with C:OUDRW_TUB run after the dialog.
    ''' </summary>
    <LispFunctionAttribute("LType4")>
    Public Function LType4(ByVal rbf As ResultBuffer) As ResultBuffer

        Dim ActiveDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument


        With ActiveDocument

            Dim Var_EchoRestore As String = CmdEchoRestore()
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("CMDECHO", 0)
            .SendStringToExecute("'Linetype" & vbCr, False, False, False)
            .SendStringToExecute("(progn (C:OUDRW_TUB) " & Var_EchoRestore & ")" & vbCr, False, False, False)

        End With

        ActiveDocument = Nothing

        Return Nothing

    End Function

    ''' <summary>
    ''' Follows the same order as LType1, with C:INC_TUB run after the dialog.
    ''' </summary>
    <LispFunctionAttribute("LType5")>
    Public Function LType5(ByVal rbf As ResultBuffer) As ResultBuffer

        Dim ActiveDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument


        With ActiveDocument

            Dim Var_EchoRestore As String = CmdEchoRestore()
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("CMDECHO", 0)
            .SendStringToExecute("'Linetype" & vbCr, False, False, False)
            .SendStringToExecute("(progn (C:INC_TUB) " & Var_EchoRestore & ")" & vbCr, False, False, False)

        End With

        ActiveDocument = Nothing

        Return Nothing

    End Function

    ''' <summary>
    ''' Follows the same order as LType1, with C:GAS_TUB run after the dialog.
    ''' </summary>
    <LispFunctionAttribute("LType6")>
    Public Function LType6(ByVal rbf As ResultBuffer) As ResultBuffer

        Dim ActiveDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        With ActiveDocument

            Dim Var_EchoRestore As String = CmdEchoRestore()
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("CMDECHO", 0)
            .SendStringToExecute("'Linetype" & vbCr, False, False, False)
            .SendStringToExecute("(progn (C:GAS_TUB) " & Var_EchoRestore & ")" & vbCr, False, False, False)

        End With

        ActiveDocument = Nothing

        Return Nothing

    End Function

    <LispFunctionAttribute("LType7")>
    Public Function LType7(ByVal rbf As ResultBuffer) As ResultBuffer

        Dim ActiveDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim Var_Command As String
        ' The expression runs after the queued LINETYPE dialog, so CELTYPE is read after the
        ' user's choice and stored by do_set_cfg2 under the key "LineType".
        Var_Command = ("(do_set_cfg2 ""LineType"" (getvar ""celtype""))")

        With ActiveDocument

            Dim Var_EchoRestore As String = CmdEchoRestore()
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("CMDECHO", 0)
            .SendStringToExecute("'Linetype" & vbCr, False, False, False)
            .SendStringToExecute("(progn " & Var_Command & " " & Var_EchoRestore & ")" & vbCr, False, False, False)

        End With

        ActiveDocument = Nothing

        Return Nothing

    End Function

    ''' <summary>
    ''' Colour counterpart of LType1: it opens DDCOLOR and then runs APWR_TUB. The optional
    ''' parameter lets it be called with no arguments.
    ''' </summary>
    <LispFunctionAttribute("Ccolor1")>
    Public Sub Ccolor1(Optional ByVal Rbf As ResultBuffer = Nothing)

        Dim ActiveDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        With ActiveDocument
            Dim Var_EchoRestore As String = CmdEchoRestore()
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("CMDECHO", 0)
            .SendStringToExecute("'DDCOLOR" & vbCr, False, False, False)
            .SendStringToExecute("(progn (APWR_TUB) " & Var_EchoRestore & ")" & vbCr, False, False, False)
        End With


        ActiveDocument = Nothing

    End Sub

    ''' <summary>
    ''' Registered in Lisp as ReturnTub. It only queues APWR_TUB and leaves CMDECHO unchanged.
    ''' </summary>
    <LispFunctionAttribute("ReturnTub")>
    Public Function XDrawing(ByVal rbf As ResultBuffer) As ResultBuffer

        Dim ActiveDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        With ActiveDocument
            .SendStringToExecute("(APWR_TUB)" & vbCr, False, False, False)
        End With

        ActiveDocument = Nothing

        Return Nothing

    End Function

    ''' <summary>
    ''' Queues C:CONFITUBESP4 with echo off and no dialog before it, then restores CMDECHO in the
    ''' same expression.
    ''' </summary>
    <LispFunctionAttribute("ConfiguracaoTubulacao")>
    Public Function ConfiTubEsp(ByVal rbf As ResultBuffer) As ResultBuffer

        Dim ActiveDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument


        With ActiveDocument

            Dim Var_EchoRestore As String = CmdEchoRestore()
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("CMDECHO", 0)
            .SendStringToExecute("(progn (C:CONFITUBESP4) " & Var_EchoRestore & ")" & vbCr, False, False, False)

        End With

        ActiveDocument = Nothing

        Return Nothing

    End Function

    ''' <summary>
    ''' Queues DDCOLOR, and after it the CMDECHO restore as a separate string rather than inside a
    ''' progn.
    ''' </summary>
    <LispFunctionAttribute("ConfiTubEsp2")>
    Public Function ConfiTubEsp2(ByVal rbf As ResultBuffer) As ResultBuffer

        Dim ActiveDocument As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        With ActiveDocument

            Dim Var_EchoRestore As String = CmdEchoRestore()
            Autodesk.AutoCAD.ApplicationServices.Core.Application.SetSystemVariable("CMDECHO", 0)
            .SendStringToExecute("'DDCOLOR" & vbCr, False, False, False)
            .SendStringToExecute(Var_EchoRestore & vbCr, False, False, False)


        End With

        ActiveDocument = Nothing

        Return Nothing

    End Function

    ''' <summary>
    ''' Shows frmLineType modally, with the instance kept in ModFramework.frm_LineType while it is
    ''' open. The form is disposed once the dialog closes, and the shared default result buffer is
    ''' returned to Lisp.
    ''' </summary>
    <LispFunctionAttribute("ConfiTubEsp3")>
    Public Function ConfiTubEsp3(ByVal rbf As ResultBuffer) As ResultBuffer

        ModFramework.frm_LineType = New frmLineType
        With ModFramework.frm_LineType

            .ShowDialog()
            .Dispose()

        End With

        Return ModFramework.ResultBf_Default

    End Function

    ''' <summary>
    ''' Copies a polyline into model space in its own transaction and returns the COM handle of the
    ''' copy.
    ''' </summary>
    Public Function CopyPolyline(ByVal OriginalPoly As Polyline) As Object

        Dim adoApp As Autodesk.AutoCAD.ApplicationServices.Document
        Dim adoDb As Database

        adoApp = Core.Application.DocumentManager.MdiActiveDocument
        adoDb = adoApp.Database

        Using tr As Transaction = adoDb.TransactionManager.StartTransaction()

            Dim bt As BlockTable = tr.GetObject(adoDb.BlockTableId, OpenMode.ForRead)

            ' Model space is opened for write because the copy is appended to it.
            Dim btr As BlockTableRecord = tr.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite)
            Dim NovaPoly As New Polyline

            ' Clone gives a copy that does not belong to any database, so it must be appended and
            ' registered before the commit.
            NovaPoly = OriginalPoly.Clone

            Dim utmCurrent As CoordinateSystem3d
            Dim adoEditor As Editor

            adoEditor = adoApp.Editor
            ' The Z axis of the current UCS is read as the axis for the transform below.
            utmCurrent = adoEditor.CurrentUserCoordinateSystem.CoordinateSystem3d

            NovaPoly.TransformBy(Matrix3d.Rotation(0, utmCurrent.Zaxis, New Point3d(0, 0, 0)))

            btr.AppendEntity(NovaPoly)
            ' Registering the new object with True lets the transaction own it, so the commit
            ' writes it to the drawing.
            tr.AddNewlyCreatedDBObject(NovaPoly, True)

            tr.Commit()

            ' Returns the COM handle of the copy after the commit. This is a hex handle string of
            ' the same form EditBlock_Att parses, and leaving the Using block disposes the
            ' transaction.
            Return NovaPoly.AcadObject.handle

        End Using

    End Function


#End Region


End Class
