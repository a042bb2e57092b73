' Exposes AutoCAD LISP functions that turn selected blocks and polyline groups carrying "APWR"
' extended data into pipe-delimited text lines and write them to a .dat file next to the drawing,
' plus one that shows pipe information for a picked object. SelSet_Galravan receives its objects
' from LISP as arguments, while SelSet_Galravan_Old prompts for a selection itself and finds
' groups through the persistent reactors of selected polylines. Both paths flatten each xdata item
' as "TypeCode|Value|" and append one "LEN|length|HANDLE|handle|" segment per polyline, scaling
' lengths by a unit setting. Each returns the text "True" or "False" so the calling LISP can test
' the outcome.
Imports System.IO

Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports acApp = Autodesk.AutoCAD.ApplicationServices.Core.Application

Imports Galravan.Library.Db
Imports Galravan.Library.Relato
Imports Galravan.CadSolution.Table

Partial Public Class LibraryCad
    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication


    ''' <summary>
    ''' Prefix of the output file name, so a drawing saved as C:\proj\plant.dwg produces
    ''' C:\proj\DBS_PLANT.dat.
    ''' </summary>
    Public Const IniName_FileMaterialSelection As String = "DBS_"

    ''' <summary>
    ''' for SelSet_Galravan.lsp
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.LispFunction("SelSet_Galravan")>
    Public Function ExtractObjectsFromFile_SelSet(rbs As ResultBuffer) As ResultBuffer
        ' Reads the objects named in the LISP arguments, formats one line per APWR block and per
        ' APWR group holding polylines, and writes all lines to the DBS_ file. The unit factor and
        ' the file path are derived before the Try, so only failures inside the transaction loop
        ' are reported through the editor.
        Dim acDoc As Document = acApp.DocumentManager.MdiActiveDocument
        Dim bolResult As Boolean = True


        Dim objEd As Editor = acDoc.Editor

        ' Serves only as a position counter, so the first xdata item can be skipped.
        Dim intCount As Double = 0

        Dim acObj As Object, acObjType As Object

        Dim acArray As Array
        Dim acXData As ResultBuffer

        Dim displayNameObj As Object
        Dim listXdata As New ArrayList
        Dim vlDwgDirPath As String
        Dim PathFile As String
        Dim Name_File As String

        Dim displayNameString As String = ""

        vlDwgDirPath = ""
        PathFile = ""
        Name_File = ""


        Dim RegObj As New LibraryRegister

        ' Drawing handles are only unique within one drawing, so this name is appended to every
        ' handle written out, keeping lines from several drawings apart.
        Dim drawingname As String = RegObj.GetNameDWG_Tactual
        RegObj = Nothing

        ' Dir returns just the file name when the drawing exists on disk, so cutting that many
        ' characters off the full name leaves the folder with its trailing separator; for a
        ' never-saved drawing Dir returns an empty string and the whole name is kept.
        PathFile = Mid(acDoc.Name, 1, acDoc.Name.Length - Dir(acDoc.Name, FileAttribute.Normal).ToString.Length)
        Name_File = Dir(acDoc.Name.ToString, FileAttribute.Normal)
        Name_File = Name_File.ToUpper
        ' Removes every ".DWG" occurrence after upper-casing, so "plant.dwg" becomes "PLANT".
        Name_File = Name_File.Replace(".DWG", "")


        Dim xDataObj As New LibraryReference

        Dim vlFileNameCfgDwg As String = ""
        ' The per-drawing settings file lives under the install folder, in a folder for the
        ' current project and named after the current drawing.
        vlFileNameCfgDwg = Component_Library.GetAppInstall & xDataObj.Return_TactualProject & "\" & xDataObj.Return_TactualDrawing & ".cfg"
        'mudança para mm
        Dim vlMeasure As String
        ' Stays "0" when the settings file is missing, which later falls to the unscaled branch;
        ' "mm" gives 1, "cm" gives 0.1, and any other unit gives 0.01, which is also left
        ' unscaled.
        Dim vlFactor As String = "0"
        If My.Computer.FileSystem.FileExists(vlFileNameCfgDwg) Then
            vlMeasure = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", vlFileNameCfgDwg).ToString.Trim.ToLower

            Select Case vlMeasure
                Case "MM".ToLower
                    vlFactor = 1
                Case "CM".ToLower
                    vlFactor = 0.1
                Case Else
                    vlFactor = 0.01

            End Select

        End If

        Try
            Dim acCurDb As Database
            acCurDb = acDoc.Database

            ' Every object is opened ForRead and the transaction is disposed without a Commit, so
            ' nothing in the drawing is changed here.
            Dim acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
                Using (acTrans)

                    acArray = Nothing

                    ' Each argument's Value goes to ObjectFromHandle; only results that are a
                    ' BlockReference or a Group are used, and anything else is silently skipped.
                    For Each acObj In rbs.AsArray()
                        '*********************************************************************
                        '   gets BLOCKS for material selection process
                        '*********************************************************************
                        displayNameObj = ObjectFromHandle(DirectCast(acObj, TypedValue).Value, Nothing)

                        If TypeOf displayNameObj Is BlockReference Then
                            acXData = DirectCast(displayNameObj, DBObject).GetXDataForApplication("APWR")

                            displayNameString = ""

                            ' Blocks without APWR xdata produce no line at all.
                            If Not acXData Is Nothing Then
                                acArray = acXData.AsArray()

                                displayNameString = ""
                                intCount = 0

                                For Each acObjType In acArray
                                    ' The first item returned by GetXDataForApplication is the
                                    ' registered application name (code 1001), so it is left out
                                    ' of the line.
                                    If intCount > 0 Then

                                        displayNameString += DirectCast(acObjType, TypedValue).TypeCode.ToString + "|" & DirectCast(acObjType, TypedValue).Value & "|"

                                    End If
                                    intCount += 1

                                Next

                                ' With xdata (1001 APWR)(1000 PIPE)(1070 5) and handle 2A3 the
                                ' line becomes "1000|PIPE|1070|5|HANDLE|2A3_<drawing name>|".
                                displayNameString = displayNameString & "HANDLE|" & DirectCast(displayNameObj, BlockReference).Handle.ToString & "_" & drawingname & "|"

                                listXdata.Add(displayNameString)
                            End If

                            '*********************************************************************
                            '   gets Polylines for material selection process
                            '*********************************************************************
                        ElseIf TypeOf displayNameObj Is Group Then
                            Dim dbGroup As Group = displayNameObj
                            ' The group's own APWR xdata supplies the descriptive part of the
                            ' line, and its member polylines supply the lengths.
                            If Not DirectCast(dbGroup, DBObject).GetXDataForApplication("APWR") Is Nothing Then
                                acArray = DirectCast(dbGroup, DBObject).GetXDataForApplication("APWR").AsArray()

                                Dim ids As ObjectId() = dbGroup.GetAllEntityIds()
                                Dim idString As String = ""
                                For Each idPolyline As ObjectId In ids
                                    Dim obj As Entity = DirectCast(acTrans.GetObject(idPolyline, OpenMode.ForRead), Entity)
                                    ' Only lightweight Polyline members are measured; other member
                                    ' types add nothing.
                                    If TypeOf obj Is Polyline Then
                                        Dim longueur As Decimal
                                        ' vlFactor is text, so each Case compares it as a number:
                                        ' a length of 2500 gives 2.5 under factor 1 (2500/1000)
                                        ' and 25 under factor 0.1 (2500/100), so millimetre and
                                        ' centimetre drawings both yield metres, while any other
                                        ' factor keeps 2500.
                                        Select Case vlFactor
                                            Case 0.1
                                                longueur = CType(DirectCast(obj, Polyline).Length / 100, Decimal)
                                            Case 1
                                                longueur = CType(DirectCast(obj, Polyline).Length / 1000, Decimal)
                                            Case Else
                                                longueur = CType(DirectCast(obj, Polyline).Length, Decimal)
                                        End Select
                                        ' The Decimal is turned into text with the current
                                        ' culture, so the decimal separator follows the machine's
                                        ' regional settings.
                                        idString &= "LEN|" & longueur & "|HANDLE|" & DirectCast(obj, DBObject).Handle.ToString & "_" & drawingname & "|"
                                    End If
                                Next

                                If dbGroup.NumEntities > 0 Then

                                    displayNameString = ""
                                    intCount = 0
                                    For Each acGroupObjType As Object In acArray
                                        If intCount > 0 Then
                                            displayNameString += DirectCast(acGroupObjType, TypedValue).TypeCode.ToString + "|" & DirectCast(acGroupObjType, TypedValue).Value & "|"
                                        End If
                                        intCount += 1
                                    Next
                                    ' A group is written only when at least one member was a
                                    ' polyline; its line is the xdata part followed by every
                                    ' LEN/HANDLE segment.
                                    If idString.Contains("LEN") Then
                                        displayNameString += idString
                                        listXdata.Add(displayNameString)
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' The last argument differs from the one passed in SelSet_Galravan_Old.
                    SaveText_To_File(listXdata, PathFile + IniName_FileMaterialSelection + Name_File + ".dat", "", True)
                End Using
        Catch objException As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught here; other exception types propagate to
            ' the caller.
            objEd.WriteMessage(vbLf & "Unable to read drawing file selection. " _
                               & "Error type : " + objException.Message)
            bolResult = False
        Finally
        End Try
        ' Type code 5005 is LISP text, so the caller receives the string "True" or "False" instead
        ' of a LISP boolean.
        Return New ResultBuffer(New TypedValue(5005, bolResult.ToString()))
    End Function

    <Autodesk.AutoCAD.Runtime.LispFunction("GALRAVAN_InfoTubulacao")>
    Public Function GALRAVAN_InfoTubulacao(rbs As ResultBuffer) As ResultBuffer
        Try
            ' Asks the user to pick one object, runs LibrarySymbol.IsTubulacao on it and shows up
            ' to three message boxes with the handle, block name and xdata from the returned list.
            Dim acDoc As Document = acApp.DocumentManager.MdiActiveDocument
            Dim bolResult As Boolean = True


            Dim objEd As Editor = acDoc.Editor

            Dim xData As String = ""


            Dim arrayInfoTubulacao As New ArrayList
            Dim vlDwgDirPath As String
            Dim PathFile As String
            Dim Name_File As String

            vlDwgDirPath = ""
            PathFile = ""
            Name_File = ""

            Dim acSSPrompt As PromptSelectionOptions
            Dim acSSPrompt2 As PromptSelectionResult
            Dim selectionSet As SelectionSet


            Dim acCurDb As Database

            Dim objInfo As New LibrarySymbol
            acSSPrompt = New PromptSelectionOptions()

            ' SingleOnly ends the prompt after the first pick.
            With acSSPrompt
                .AllowDuplicates = True
                .AllowSubSelections = True
                .SingleOnly = True
                .Keywords.Add("Selecione os objetos:")
            End With

            acSSPrompt2 = objEd.GetSelection(acSSPrompt)
            selectionSet = acSSPrompt2.Value()
            ' A cancelled or empty pick leaves Value as Nothing, and the function returns nil to
            ' LISP.
            If selectionSet Is Nothing Then
                Return Nothing
            End If

            acCurDb = acDoc.Database

                Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()
                    Dim acBlkRef As Entity
                    Dim selectedObjectId As ObjectId

                    'Obtem a tubulação
                    For Each selectedObjectId In selectionSet.GetObjectIds()

                        acBlkRef = DirectCast(acTrans.GetObject(selectedObjectId, OpenMode.ForRead), Entity)

                        ' The list is reassigned on every pass, so after the loop it holds the
                        ' first non-empty result, or else whatever the last object returned,
                        ' possibly Nothing.
                        arrayInfoTubulacao = objInfo.IsTubulacao(acBlkRef, acCurDb)

                        If Not arrayInfoTubulacao Is Nothing Then
                            If arrayInfoTubulacao.Count > 0 Then
                                Exit For
                            End If
                        End If

                    Next
                    ' Each box appears only when the list is long enough, so a one-element list
                    ' shows just the handle.
                    If Not arrayInfoTubulacao Is Nothing Then
                        If arrayInfoTubulacao.Count >= 1 Then
                            MsgBox("Handle: " & arrayInfoTubulacao(0))
                        End If
                        If arrayInfoTubulacao.Count >= 2 Then
                            MsgBox("BlockName: " & arrayInfoTubulacao(1).ToString)
                        End If
                        If arrayInfoTubulacao.Count >= 3 Then
                            MsgBox("Xdata: " & arrayInfoTubulacao(2).ToString)
                        End If
                    End If
                End Using
        Catch objException As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are turned into this message.
            MsgBox("Restrição de objeto do Autopower" & " - " & objException.Message, vbInformation + vbOKOnly, "Restrição de objetos")
        End Try

        ' The information is shown through message boxes only; LISP always receives nil.
        Return Nothing
    End Function

    <Autodesk.AutoCAD.Runtime.LispFunction("SelSet_Galravan_Old")>
    Public Function ExtractObjectsFromFile_SelSet_Old(rbs As ResultBuffer) As ResultBuffer
        ' Prompts for a selection, writes one line per selected APWR block, then finds APWR groups
        ' through the persistent reactors of selected APWR polylines and writes one line per group
        ' before saving the DBS_ file.
        Dim acDoc As Document = acApp.DocumentManager.MdiActiveDocument
        Dim bolResult As Boolean = True


        Dim objEd As Editor = acDoc.Editor

        Dim intCount As Double = 0

        Dim acSSPrompt As PromptSelectionOptions
        Dim acSSPrompt2 As PromptSelectionResult
        Dim selectionSet As SelectionSet

        Dim displayNameString As String = ""
        Dim listXdata As New ArrayList
        Dim PathFile As String = ""
        Dim Name_File As String = ""
        Dim vlDwgDirPath As String = ""

        ' Same folder and name derivation as SelSet_Galravan, so both functions write to the same
        ' DBS_ file.
        PathFile = Mid(acDoc.Name, 1, acDoc.Name.Length - Dir(acDoc.Name, FileAttribute.Normal).ToString.Length)
        Name_File = Dir(acDoc.Name.ToString, FileAttribute.Normal)
        Name_File = Name_File.ToUpper
        Name_File = Name_File.Replace(".DWG", "")

        acSSPrompt = New PromptSelectionOptions()

        Try
            With acSSPrompt
                .AllowDuplicates = True
                .AllowSubSelections = True
                .Keywords.Add("Selecione os objetos")
            End With

            acSSPrompt2 = objEd.GetSelection(acSSPrompt)
            selectionSet = acSSPrompt2.Value()
            If selectionSet Is Nothing Then
                ' A cancelled selection reports "False" without writing any file.
                Return New ResultBuffer(New TypedValue(5005, False.ToString()))
            End If

            Dim acCurDb As Database
            acCurDb = acDoc.Database

                Using acTrans As Transaction = acCurDb.TransactionManager.StartTransaction()

                    Dim acArray As Array = Nothing
                    Dim acXDataArray As Array
                    Dim acXData As ResultBuffer
                    Dim acEnt As Entity

                    '*********************************************************************
                    '   gets BLOCKS for material selection process
                    '*********************************************************************
                    For Each selectedObjectId As ObjectId In selectionSet.GetObjectIds()
                        acEnt = DirectCast(acTrans.GetObject(selectedObjectId, OpenMode.ForRead), Entity)

                        If TypeOf acEnt Is BlockReference Then
                            acXData = DirectCast(acEnt, BlockReference).GetXDataForApplication("APWR")

                            displayNameString = ""

                            If Not acXData Is Nothing Then
                                acXDataArray = acXData.AsArray()

                                displayNameString = ""
                                intCount = 0

                                For Each acObjType As Object In acXDataArray
                                    If intCount > 0 Then
                                        displayNameString += DirectCast(acObjType, TypedValue).TypeCode.ToString + "|" & DirectCast(acObjType, TypedValue).Value & "|"
                                    End If
                                    intCount += 1
                                Next

                                ' Unlike SelSet_Galravan, the handle is written without the
                                ' drawing-name suffix, under the label "Handle".
                                displayNameString = displayNameString & "Handle|" & DirectCast(acEnt, DBObject).Handle.ToString & "|"
                                listXdata.Add(displayNameString)
                            End If
                        End If
                    Next

                    '*********************************************************************
                    '   gets Polylines for material selection process
                    '*********************************************************************
                    Dim longueur As Decimal = 0
                    ' Read once before the loop; this system variable sets the length scaling for
                    ' every group in this call.
                    Dim userR2 As String = acApp.GetSystemVariable("USERR2").ToString
                    ' Several selected polylines can belong to one group, so group ids already
                    ' written are remembered here to keep each group to a single line.
                    Dim processedGroups As New ObjectIdCollection

                    ' Second pass over the same selection; each item is late-bound, so ObjectId
                    ' and GetXDataForApplication are resolved at run time.
                    For Each selectedObject As Object In acSSPrompt2.Value
                        Dim acObject As Object = ObjectFromObjectId(selectedObject.ObjectId, OpenMode.ForRead)

                        If TypeOf acObject Is Polyline Then
                            If Not acObject.GetXDataForApplication("APWR") Is Nothing Then
                                Dim acPolyline As Entity = DirectCast(acTrans.GetObject(selectedObject.ObjectId, OpenMode.ForRead), Entity)
                                ' A group registers itself as a persistent reactor on each member,
                                ' which is how the owning groups are reached from a polyline.
                                Dim reactorIds As ObjectIdCollection = DirectCast(acPolyline, DBObject).GetPersistentReactorIds()

                                For Each reactorId As ObjectId In reactorIds
                                    If reactorId.ObjectClass = Autodesk.AutoCAD.Runtime.RXObject.GetClass(GetType(Group)) Then
                                        Dim groupObj As DBObject = acTrans.GetObject(reactorId, OpenMode.ForRead)

                                        ' Groups without APWR xdata are skipped and, because of
                                        ' the check against processedGroups, a group reached again
                                        ' is not written twice.
                                        If Not groupObj.GetXDataForApplication("APWR") Is Nothing AndAlso Not processedGroups.Contains(reactorId) Then
                                            acArray = groupObj.GetXDataForApplication("APWR").AsArray()

                                            Dim ids As ObjectId() = DirectCast(groupObj, Group).GetAllEntityIds()
                                            Dim idString As String = ""
                                            For Each idPolyline As ObjectId In ids
                                                Dim obj As Entity = DirectCast(acTrans.GetObject(idPolyline, OpenMode.ForRead), Entity)
                                                If TypeOf obj Is Polyline Then
                                                    ' USERR2 is compared as text against 0.1 and 1. It
                                                    ' plays the role the configured unit factor plays in
                                                    ' SelSet_Galravan.
                                                    Select Case userR2
                                                        Case 0.1
                                                            longueur = CType(DirectCast(obj, Polyline).Length / 100, Decimal)
                                                        Case 1
                                                            longueur = CType(DirectCast(obj, Polyline).Length / 1000, Decimal)
                                                        Case Else
                                                            longueur = CType(DirectCast(obj, Polyline).Length, Decimal)
                                                    End Select
                                                    idString &= "LEN|" & longueur & "|HANDLE|" & DirectCast(obj, DBObject).Handle.ToString & "|"
                                                End If
                                            Next

                                            ' Any non-empty group is written, even when none of
                                            ' its members is a polyline, in which case the line
                                            ' carries the xdata part only.
                                            If DirectCast(groupObj, Group).NumEntities > 0 Then
                                                displayNameString = ""
                                                intCount = 0
                                                For Each acGroupObjType As Object In acArray
                                                    If intCount > 0 Then
                                                        displayNameString += DirectCast(acGroupObjType, TypedValue).TypeCode.ToString + "|" & DirectCast(acGroupObjType, TypedValue).Value & "|"
                                                    End If
                                                    intCount += 1
                                                Next
                                                displayNameString += idString
                                                processedGroups.Add(reactorId)
                                                listXdata.Add(displayNameString)
                                            End If
                                        End If
                                    End If
                                Next

                            End If
                        End If
                    Next
                    ' The Commit comes before the save, so an AutoCAD error raised during the save
                    ' is still reported and turns the result to "False".
                    acTrans.Commit()
                    SaveText_To_File(listXdata, PathFile + IniName_FileMaterialSelection + Name_File + ".dat", "", False)
                End Using
        Catch objException As Autodesk.AutoCAD.Runtime.Exception
            objEd.WriteMessage(vbLf & "Unable to read drawing file selection. " _
                               & "Error type : " + objException.Message)
            bolResult = False
        Finally
        End Try
        ' Returns "True" unless an AutoCAD runtime exception was caught, even when no line was
        ' produced.
        Return New ResultBuffer(New TypedValue(5005, bolResult.ToString()))
    End Function

End Class
