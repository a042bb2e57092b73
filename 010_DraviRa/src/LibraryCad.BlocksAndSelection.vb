' Holds AutoCAD helpers for the active drawing: they build a block definition from supplied
' entities and insert it at the origin, read and fill block attributes, erase objects by ObjectId
' or by hex handle, and pick entities interactively or by a DXF filter. Each method fetches the
' active document itself. CreateBlockCad, the erase helpers and the selection helpers open their
' own transactions, while GetAttributesBlock and AppendAttribute work inside a transaction the
' caller already has open. The handle string that SelectObject_Drawing returns is in the hex form
' EraseObjectFromHandle parses. Attribute references read by GetAttributesBlock fit the ArrayAtt
' argument of AppendAttribute.
Imports JalriRa
Imports Library_ObviNix
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors

Partial Public Class LibraryCad
    Implements IExtensionApplication
 
    ''' <summary>
    ''' Creates a new block definition named blkName from the entities in ArrayEnts, inserts one
    ''' reference to it at the model-space origin and returns that BlockReference. Only AutoCAD
    ''' runtime exceptions are caught; they are shown in the error form and Nothing is returned.
    ''' </summary>
    Public Function CreateBlockCad(ByVal blkName As String, ByVal ids() As ObjectId, ByVal ArrayHandle As Object, ByVal InsertInDb As Boolean, ByVal ArrayEnts As Object, ByVal ArrayAtt As Object) As Object
        Dim aDoc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim aDb As Database = aDoc.Database
        Dim aEd As Editor = aDoc.Editor
        ' The transaction is started before the Try but is owned by the Using below, so an
        ' exception before Commit disposes it uncommitted and nothing from this call stays in the
        ' drawing.
        Dim aTr As Transaction = aDb.TransactionManager.StartTransaction()

        Try
            Using aTr
                Dim bt As BlockTable = aTr.GetObject(aDb.BlockTableId, OpenMode.ForRead)
                Dim Res As Boolean
                ' For any non-empty name the body runs once. ValidateSymbolName throws on an
                ' illegal name, and the Catch prints the invalid-name message and leaves the loop.
                Do
                    Try
                        Call SymbolUtilityServices.ValidateSymbolName(blkName, False)
                        Res = bt.Has(blkName)
                        ' This message does not stop the method, and execution still reaches
                        ' bt.Add below. Any AutoCAD exception raised while adding lands in the
                        ' outer Catch and rolls the transaction back.
                        If Res = True Then
                            aEd.WriteMessage(vbLf & "Já existe um bloco com esta definição. Verifique por favor !")
                        End If
                    Catch
                        aEd.WriteMessage(vbLf & "A descrição do símbolo do Trifilar está inválida. Verifique por favor !")
                        Exit Do
                    End Try
                Loop While blkName = ""

                Dim RecTrifilar As New BlockTableRecord
                RecTrifilar.Name = blkName

                ' The block table was opened for read, so it must be upgraded to write before a
                ' record can be added.
                bt.UpgradeOpen()
                Dim idRecTrifilar As ObjectId = bt.Add(RecTrifilar)
                aTr.AddNewlyCreatedDBObject(RecTrifilar, True)

                ' ArrayEnts must be a DBObjectCollection of new entities that are not yet in any
                ' database, because each is appended and registered as newly created. A wrong type
                ' raises an InvalidCastException, which the Runtime.Exception handler does not
                ' catch.
                Dim DbObColLines As DBObjectCollection = CType(ArrayEnts, DBObjectCollection)
                Dim DbObLine As Entity

                For Each DbObLine In DbObColLines
                    RecTrifilar.AppendEntity(DbObLine)
                    aTr.AddNewlyCreatedDBObject(DbObLine, True)
                Next

                Dim Rec_ModelSpace As BlockTableRecord = aTr.GetObject(bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite)
                ' The reference uses the default scale and rotation at (0,0,0), so the entities
                ' appear exactly where their own coordinates place them.
                Dim blkRef As New BlockReference(Point3d.Origin, idRecTrifilar)

                'Inserindo a referência do bloco no banco de dados
                Rec_ModelSpace.AppendEntity(blkRef)
                aTr.AddNewlyCreatedDBObject(blkRef, True)
                aTr.Commit()
                Return blkRef
            End Using
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' The shared form field is set only while the dialog is modal and is cleared right
            ' after it closes.
            ModFramework.frm_InfoError = New frmInfoError
            With frm_InfoError
                .InfoText = "Houve uma restrição na criação do bloco - " & ex.Message
                .InfoTitulo = "Criação de bloco"
                .ShowDialog()
            End With
            ModFramework.frm_InfoError = Nothing
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns an ArrayList of two parallel DBObjectCollections: item 0 holds the attribute
    ''' references of oEnt and item 1 the matching definitions. For tags A and B the result is
    ''' {refA, refB} and {defA, defB}. ObjectId.GetObject needs a transaction already open by the
    ''' caller.
    ''' </summary>
    Public Function GetAttributesBlock(ByVal oEnt As BlockReference) As Object
        Dim AttColObj As DBObjectCollection = New DBObjectCollection()
        Dim AttColObjDef As DBObjectCollection = New DBObjectCollection
        Dim AttList As ArrayList = New ArrayList

        Try
            For Each id As ObjectId In oEnt.AttributeCollection
                Dim oAttribRef As AttributeReference = TryCast(id.GetObject(OpenMode.ForRead, False), AttributeReference)
                Dim oAttribRefDef As AttributeDefinition = Nothing
                If oAttribRef IsNot Nothing Then
                    ' The whole block definition is scanned again for each attribute, and the
                    ' first definition with an equal tag wins.
                    For Each defId As ObjectId In CType(oEnt.BlockTableRecord.GetObject(OpenMode.ForRead, False), BlockTableRecord)
                        Dim oDef As AttributeDefinition = TryCast(defId.GetObject(OpenMode.ForRead, False), AttributeDefinition)
                        If oDef IsNot Nothing AndAlso oDef.Tag = oAttribRef.Tag Then
                            oAttribRefDef = oDef
                            Exit For
                        End If
                    Next
                End If

                ' Both collections get an entry on every pass, even when no definition matched, so
                ' index i of one collection always pairs with index i of the other.
                AttColObj.Add(oAttribRef)
                AttColObjDef.Add(oAttribRefDef)

            Next

            AttList.Add(AttColObj)
            AttList.Add(AttColObjDef)

            Return AttList

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Limitação ao fazer a leitura dos atributos. Caso persista a mensagem por favor entre em contato com nosso suporte técnico (" & ex.Message & ")", MsgBoxStyle.Information, "Leitura de atributos")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' For every non-constant attribute definition in BlockRef's block, adds a new attribute
    ''' reference to BlockRef with its text copied from the ArrayAtt entry of the same tag. BlockRef
    ''' must already be open for write in Tr, and the caller commits Tr. The first collection
    ''' returned by GetAttributesBlock fits ArrayAtt.
    ''' </summary>
    Public Sub AppendAttribute(ByVal Tr As Transaction, ByVal BlockRef As BlockReference, ByVal ArrayAttDef As Object, ByVal ArrayAtt As Object)
        Dim BlockRefObjId As ObjectId = BlockRef.ObjectId 'identify the blockreference through its objectid

        Try
            Dim BlockRefRead As BlockReference = Tr.GetObject(BlockRefObjId, OpenMode.ForRead) 'open the blockreference for read
            ' The definition is opened for write through the caller's transaction, while the new
            ' attributes are appended to the passed BlockRef object itself.
            Dim BlockTblRec As BlockTableRecord = Tr.GetObject(BlockRefRead.BlockTableRecord, OpenMode.ForWrite) 'open the current block definition for write
            Dim VarAttValue As String = ""
            Dim AttDef As AttributeDefinition
            For Each entId As ObjectId In BlockTblRec 'iterate through the attribute defintions in the block definition
                Dim dbobj As DBObject = entId.GetObject(OpenMode.ForRead)
                AttDef = TryCast(dbobj, AttributeDefinition)
                ' Constant definitions are skipped because their values live in the block
                ' definition and get no per-reference attribute.
                If Not (AttDef Is Nothing) AndAlso Not AttDef.Constant Then
                    Using newAttRef As New AttributeReference 'create a new attributereference
                        ' Applying BlockRef.BlockTransform places the attribute according to the
                        ' reference's insertion point, scale and rotation.
                        newAttRef.SetAttributeFromBlock(AttDef, BlockRef.BlockTransform) 'match the attreference with the attdef
                        VarAttValue = ""
                        ' Every item must be an AttributeReference, otherwise the cast throws into
                        ' the Catch. If several share the tag, the last one wins.
                        For Each AttRefSel As AttributeReference In ArrayAtt 'iterate through the attributes from the selected blockreference
                            If AttRefSel.Tag = AttDef.Tag Then 'compare the tag from the blockreference with the attdef tag from the block definition
                                VarAttValue = AttRefSel.TextString
                            End If
                        Next
                        ' When no tag matched, the empty string replaces the default text that
                        ' SetAttributeFromBlock copied from the definition.
                        newAttRef.TextString = VarAttValue
                        BlockRef.AttributeCollection.AppendAttribute(newAttRef)
                        Tr.AddNewlyCreatedDBObject(newAttRef, True)
                    End Using
                End If
            Next
        Catch ex As System.Exception
            ' Attributes appended before a failure stay in the caller's transaction, and only the
            ' message is shown.
            MsgBox("Restrição ao salvar os dados do Atributo do bloco - " & ex.Message, MsgBoxStyle.Information, "Atributos")
        End Try

    End Sub

    ''' <summary>
    ''' Erases one object in its own transaction. An invalid or already erased id makes GetObject
    ''' throw, and the exception text is written to the command line.
    ''' </summary>
    Public Sub EraseObjectFromObjectId(ByVal ObjId_Entity As ObjectId)

        Dim aDoc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim aEd As Editor = aDoc.Editor
        Dim aDb As Database = aDoc.Database
        Try
            Using aTr As Transaction = aDoc.TransactionManager.StartTransaction()
                Dim obj_Erase As DBObject = aTr.GetObject(ObjId_Entity, OpenMode.ForWrite)
                obj_Erase.Erase()
                aTr.Commit()
            End Using
        Catch ex As System.Exception
            aEd.WriteMessage(("Exception: " + ex.ToString()))
        End Try
    End Sub
    ''' <summary>
    ''' Same as EraseObjectFromObjectId, but the object is found from its hex handle string, for
    ''' example "1A3" parses to 419.
    ''' </summary>
    Public Sub EraseObjectFromHandle(ByVal HandleObj As String)
        Dim aDoc As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        Dim aEd As Editor = aDoc.Editor
        Dim aDb As Database = aDoc.Database
        Try
            ' A string that is not valid hex throws a FormatException, which the System.Exception
            ' handler reports on the command line.
            Dim BHANDLE As Int64 = Convert.ToInt64(HandleObj, 16)
            Dim BH_Ent As New Handle(BHANDLE)
            ' Passing False for createIfNotFound makes an unknown handle fail instead of creating
            ' a new id.
            Dim BC_Ent As ObjectId = aDb.GetObjectId(False, BH_Ent, 0)
            Using aTr As Transaction = aDoc.TransactionManager.StartTransaction()
                Dim obj_Erase As DBObject = aTr.GetObject(BC_Ent, OpenMode.ForWrite)
                obj_Erase.Erase()
                aTr.Commit()
            End Using
        Catch ex As System.Exception
            aEd.WriteMessage(("Exception: " + ex.ToString()))
        End Try
    End Sub

    ''' <summary>
    ''' Prompts for one entity of any type. If XDataName is non-empty and the entity carries xdata
    ''' for that application, returns an ArrayList of [hex handle, ObjectId text, entity, xdata
    ''' ResultBuffer]. Otherwise it returns an empty ArrayList, and it returns Nothing on cancel or
    ''' a handled AutoCAD error.
    ''' </summary>
    Public Function SelectObject_Drawing(ByVal msgSelecao As String, Optional ByVal TypeObject As String = "INSERT", Optional ByVal msgNotSelected As String = "Não foi selecionado um objeto válido...", Optional ByVal XDataName As String = "APWR") As Object

        Dim aEd As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim aDb As Database = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database

        Try

            Dim objID As ObjectId = ObjectId.Null
            Dim objEnt As Entity
            Dim EntSelc As Object
            Dim ERE As New ArrayList

            Dim PEO As New PromptEntityOptions(msgSelecao)
            PEO.SetRejectMessage(vbLf + msgNotSelected)
            ' Passing False means subclasses also match, so any Entity can be picked.
            PEO.AddAllowedClass(GetType(Entity), False)
            Dim PER As PromptEntityResult = aEd.GetEntity(PEO)
            ' Cancel, Escape or a keyword all give a status other than OK and end the method here.
            If PER.Status <> PromptStatus.OK Then
                aEd.WriteMessage(msgNotSelected)
                Return Nothing
            End If

            objID = PER.ObjectId

            If objID = ObjectId.Null Then
                aEd.WriteMessage(msgNotSelected)
                Return Nothing
            End If

            Using aTr As Transaction = aDb.TransactionManager.StartTransaction
                objEnt = TryCast(aTr.GetObject(objID, OpenMode.ForRead, False), Entity)

                ' The transaction is never committed because the entity is only read.
                If XDataName.ToString <> "" Then
                    EntSelc = objEnt.GetXDataForApplication(XDataName)
                    'Se estiver o xdata, existe o atributo do bloco

                    If Not EntSelc Is Nothing Then
                        ' ERE(0) is in the hex format that EraseObjectFromHandle accepts.
                        ERE.Add(objEnt.Handle.ToString())
                        ERE.Add(objEnt.ObjectId.ToString())
                        ERE.Add(objEnt)
                        ERE.Add(objEnt.GetXDataForApplication(XDataName))
                    End If
                End If

                ' With an empty XDataName this is reached with ERE empty, so callers must check
                ' Count, not only Nothing.
                If objEnt Is Nothing Then
                    Return Nothing
                Else
                    Return ERE
                End If

            End Using

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Me.LibraryError.CreateErrorGalravan(ex, "Restrição ao selecionar o objeto no projeto - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad032", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Prompts for one entity restricted by TypeObject and returns it as a one-element ObjectId
    ''' array, or Nothing on cancel or a handled AutoCAD error.
    ''' </summary>
    Public Function ACAD_SelectObject_DrawingAny(ByVal msgSelecao As String, Optional ByVal TypeObject As String = "", Optional ByVal msgNotSelected As String = "Não foi selecionado um objeto válido...", Optional ByVal XDataName As String = "APWR") As Object
        Dim objID(0) As ObjectId
        Dim aEd As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim aDb As Database = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database

        Try
            objID(0) = ObjectId.Null
            Dim ERE As New ArrayList


            Dim PEO As New PromptEntityOptions(msgSelecao)
            ' AutoCAD requires SetRejectMessage to be called before AddAllowedClass, otherwise
            ' AddAllowedClass throws.
            PEO.SetRejectMessage(vbLf + msgNotSelected)

            ' "INSERT" allows only block references, "TUB" allows 2D, 3D and lightweight
            ' polylines, lines and arcs, and any other value, including the default "", allows
            ' every entity.
            Select Case TypeObject
                Case "INSERT"
                    PEO.AddAllowedClass(GetType(BlockReference), False)
                Case "TUB"
                    PEO.AddAllowedClass(GetType(Polyline2d), False)
                    PEO.AddAllowedClass(GetType(Polyline3d), False)
                    PEO.AddAllowedClass(GetType(Polyline), False)
                    PEO.AddAllowedClass(GetType(Line), False)
                    PEO.AddAllowedClass(GetType(Arc), False)
                Case Else
                    PEO.AddAllowedClass(GetType(Entity), False)
            End Select

            Dim PER As PromptEntityResult = aEd.GetEntity(PEO)

            If PER.Status <> PromptStatus.OK Then
                aEd.WriteMessage(msgNotSelected)
                Return Nothing
            End If

            objID(0) = PER.ObjectId

            If objID(0) = ObjectId.Null Then
                aEd.WriteMessage(msgNotSelected)
                Return Nothing
            End If

            Return objID


        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Me.LibraryError.CreateErrorGalravan(ex, "Restrição ao selecionar o objeto no projeto - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad032", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Runs a standard multi-object selection with default options and returns the picked ids as an
    ''' ObjectId array, or Nothing when the user cancels or selects nothing.
    ''' </summary>
    Public Function ACAD_SelectObject_DrawingAnyMultiple(ByVal msgSelecao As String, Optional ByVal TypeObject As String = "INSERT", Optional ByVal msgNotSelected As String = "Não foi selecionado um objeto válido...", Optional ByVal XDataName As String = "APWR") As Object
        Dim aEd As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
        Dim aDb As Database = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database
        Dim objID() As ObjectId
        Try
            Dim ERE As New ArrayList

            Dim PSO As New PromptSelectionOptions
            Dim PSR As PromptSelectionResult = aEd.GetSelection(PSO)
            If PSR.Status <> PromptStatus.OK Then
                aEd.WriteMessage(msgNotSelected)
                Return Nothing
            End If
            ' The array is sized to the selection, so three picked objects give indices 0 to 2.
            ReDim objID(PSR.Value.Count - 1)

            Dim EE As Integer = 0
            For Each ObjBloco As Object In PSR.Value
                ' ObjBloco is typed Object, so ObjectId is resolved by late binding on each
                ' SelectedObject.
                objID(EE) = ObjBloco.objectId
                EE = EE + 1
            Next

            Return objID

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Me.LibraryError.CreateErrorGalravan(ex, "Restrição ao selecionar um grupo de objetos no projeto - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad032", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try

    End Function



    ''' <summary>
    ''' Selects, without prompting, every entity in the drawing that matches all non-blank criteria:
    ''' entity type, layer, block name and xdata application name. Returns the SelectionSet, or
    ''' Nothing when all criteria are blank or nothing matches.
    ''' </summary>
    Public Function ACAD_SelectObjectSimilar(ByVal Par_Start As String, ByVal Par_Layer As String, ByVal Par_BlockName As String, ByVal XDataApwr As String) As Object
        Try
            Dim aEd As Editor = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
            Dim SF As SelectionFilter
            Dim PSR As PromptSelectionResult

            Dim FilterList() As TypedValue
            ' cont starts at -1 so that after counting it equals the upper array bound. Three
            ' non-blank criteria give cont = 2 and an array of three entries.
            Dim cont As Short = -1
            Dim cont2 As Short = 0

            If Not Par_Start.Trim = "" Then
                cont += 1
            End If
            If Not Par_Layer.Trim = "" Then
                cont += 1
            End If
            If Not Par_BlockName.Trim = "" Then
                cont += 1
            End If
            If Not XDataApwr.Trim = "" Then
                cont += 1
            End If
            ' With every argument blank there is no filter, and the method returns instead of
            ' selecting the whole drawing.
            If cont < 0 Then
                Return Nothing
            End If

            ' Only the second ReDim determines the final size.
            ReDim FilterList(0)
            ReDim FilterList(cont)

            If Not Par_Start.Trim = "" Then
                ' DXF group codes are used: 0 entity type, 8 layer, 2 block name and 1001 xdata
                ' application. For "INSERT", "", "B1", "APWR" the filter is (0,"INSERT"),
                ' (2,"B1"), (1001,"APWR"). Blank checks use Trim, but the untrimmed text goes into
                ' the filter.
                FilterList.SetValue(New TypedValue(0, Par_Start), cont2)
                cont2 += 1
            End If
            If Not Par_Layer.Trim = "" Then
                FilterList.SetValue(New TypedValue(8, Par_Layer), cont2)
                cont2 += 1
            End If
            If Not Par_BlockName.Trim = "" Then
                FilterList.SetValue(New TypedValue(2, Par_BlockName), cont2)
                cont2 += 1
            End If
            If Not XDataApwr.Trim = "" Then
                FilterList.SetValue(New TypedValue(1001, XDataApwr), cont2)
                cont2 += 1
            End If

            SF = New SelectionFilter(FilterList)
            PSR = aEd.SelectAll(SF)

            ' SelectAll reports a non-OK status when no entity matches, so an empty result comes
            ' back as Nothing rather than as an empty set.
            If PSR.Status = PromptStatus.OK Then
                Return PSR.Value
            Else
                Return Nothing
            End If

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Não foi possível selecionar os objetos - FSel - " & ex.Message, vbInformation, "ACAD_SelectObjectSimilar")
            Return Nothing
        End Try

    End Function


End Class
