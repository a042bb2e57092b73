' Exposes AutoLISP functions and AutoCAD commands for drawing work. They test tagged strings,
' report the application version from an INI file and watch an object chosen by hex handle.
' Another path inserts an external drawing as a block that the user places with a jig, and another
' walks the user through outlining a room and tagging it with extended data. Most methods open
' their own helper object (LibraryReference, LibrarySymbol or LibraryArquiteture), call it and
' drop the reference, so no state is shared except the Library_Reference field and the frm_Dialog
' form.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Partial Public Class LibraryCad
    Implements IExtensionApplication

    ''' <summary>
    ''' Returns "T" when any string argument has the form "prefix@...T...N&lt;digit&gt;" with a
    ''' first digit after "N" greater than zero, and "F" otherwise. For "A@TN3", the part after "@"
    ''' is "TN3", splitting that at "N" gives "3", and 3 &gt; 0 gives "T". "A@TN0" and "A@T" give
    ''' "F". The test for "T" is case-sensitive.
    ''' </summary>
    <LispFunction("ExistTerra")>
    Public Function ExistTerra(rbf As ResultBuffer) As ResultBuffer
        ' A missing argument list, or a first element whose type code is not 5016 and whose value
        ' converts to an empty string, makes the function return nil to LISP before anything is
        ' scanned.
        If rbf Is Nothing Then Return Nothing
        If rbf.AsArray(0).TypeCode <> 5016 AndAlso Convert.ToString(rbf.AsArray(0).Value) = "" Then Return Nothing

        Dim ArrayValues As New ArrayList
        Dim Rb As New ResultBuffer
        Dim Exist As Boolean = False
        Dim Parts As Object

        Try
            ' Collects the text of every element except those with type codes 5016 and 5017,
            ' skipping empty values, so only real strings reach the pattern test below.
            For Each ItemRb As Object In rbf.AsArray
                If DirectCast(ItemRb, TypedValue).TypeCode <> 5016 And DirectCast(ItemRb, TypedValue).TypeCode <> 5017 Then
                    If DirectCast(ItemRb, TypedValue).Value.ToString <> "" Then
                        ArrayValues.Add(DirectCast(ItemRb, TypedValue).Value.ToString)
                    End If
                End If
            Next

            For Each Item As Object In ArrayValues
                If Item.ToString.Split("@").Count >= 2 Then
                    Parts = Item.ToString.Split("@")
                    If Parts(1).ToString.Contains("T") Then
                        ' Only the first character after the first "N" counts. In "A@TN12" that is
                        ' "1", and in "A@TNx" the IsNumeric check fails, so the item is skipped
                        ' rather than parsed.
                        If Parts(1).ToString.Split("N").Length >= 2 AndAlso Parts(1).ToString.Split("N")(1).ToString <> "" AndAlso IsNumeric(Parts(1).ToString.Split("N")(1).ToString.Substring(0, 1)) Then
                            If Short.Parse(Parts(1).ToString.Split("N")(1).ToString.Substring(0, 1)) > 0 Then
                                Exist = True
                                ' One match is enough, so the scan stops at the first qualifying
                                ' item.
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next

            With Rb
                If Exist Then
                    .Add(New TypedValue(LispDataType.Text, "T"))
                Else
                    .Add(New TypedValue(LispDataType.Text, "F"))
                End If
            End With
            Return Rb

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught here. They are logged through
            ' LibraryError under the identifier LibraryCad014, and the LISP caller gets nil.
            LibraryError.CreateErrorGalravan(Err, "Error ExisTer - Lisp function - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "LibraryCad014", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function

    <CommandMethod("VerAp")>
    Public Sub VerAp()
        ' Sends the LISP call to the command line of the active document instead of calling VerApL
        ' directly. The trailing space submits the expression, and VerApL's text result is then
        ' handled by the LISP evaluator.
        Dim doc = Core.Application.DocumentManager.MdiActiveDocument
        doc.SendStringToExecute("(VerApL) ", False, False, False)
    End Sub

    <LispFunction("VerApL")>
    Function VerApL(rbF As ResultBuffer) As ResultBuffer
        Dim Rb As New ResultBuffer
        Dim Version As String = ""

        ' Library_Reference is created on demand and cleared again at the end, so every call reads
        ' the application path from a fresh instance.
        If Library_Reference Is Nothing Then Library_Reference = New LibraryReference
        Dim Path_App = Library_Reference.ReturnPathApplication()
        ' Reads key "VerAp" in section "Configuration" of IniApp.ini in the application folder and
        ' returns it to LISP as a single text value.
        Version = Galravan_GetCfg("Configuration", "VerAp", Path_App & "IniApp.ini")
        With Rb
            .Add(New TypedValue(LispDataType.Text, Version.ToString))
        End With

        Library_Reference = Nothing

        Return Rb
    End Function

    <LispFunction("Exclui")>
    Public Function ValidateEraseObject(ByVal Rbf As ResultBuffer) As ResultBuffer
        Try
            Dim objHandle As String = InputBox("Handle")
            Dim objID As ObjectId
            Dim Handl As Autodesk.AutoCAD.DatabaseServices.Handle

            Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
            Dim ed As Editor = doc.Editor
            Dim db As Database = doc.Database

            Try
                ' The handle text is read as base 16, so "2A" becomes 42. Non-hex or empty input
                ' throws, which the inner catch reports in a message box.
                Dim DecimalValue As Long = Convert.ToInt64(objHandle.ToString, 16)
                Handl = New Autodesk.AutoCAD.DatabaseServices.Handle(DecimalValue)
                ' The first argument False means an erased object is not looked up. An unknown
                ' handle throws and ends in the same message box.
                objID = db.GetObjectId(False, Handl, 0)

                Using acTrans As Transaction = doc.TransactionManager.StartTransaction ' Start a transaction
                    Dim acBlkRef As DBObject = acTrans.GetObject(objID, OpenMode.ForWrite)
                    AddHandler acBlkRef.Erased, AddressOf DeleteObject
                    ' Committing keeps the object open only for this transaction; the event
                    ' handler stays attached to the object after the transaction ends.
                    acTrans.Commit()
                End Using
                Return Nothing

            Catch ex As System.Exception
                MsgBox("Exception: " & Convert.ToString(ex) & " - " & ex.Message)
                Return Nothing

            End Try

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Handler attached by ValidateEraseObject; it runs when the watched object raises its Erased
    ''' event.
    ''' </summary>
    Public Sub DeleteObject(sender As Object, e As Autodesk.AutoCAD.DatabaseServices.ObjectErasedEventArgs)
        MsgBox("Exclusao")
    End Sub

    ''' <summary>
    ''' This routine inserts a named drawing as a block reference with 
    ''' the same name as the block.
    ''' Note: the drawing is read using read share so that single instance
    ''' drawings can be inserted even if already open in AutoCAD.
    ''' If the block is already defined it is not redefined.
    ''' </summary>
    ''' 
    ''' <param name="doc">
    ''' The document in which to perform the insertion.
    ''' </param>
    ''' <param name="path">
    ''' The full path to the drawing to be inserted.
    ''' </param>
    ''' <param name="blockname">
    ''' The name to use for the inserted block.
    ''' </param>
    ''' <param name="ipt">
    ''' The WCS point to insert the block reference.
    ''' </param>
    Public Function InsertDrawingAsBlock(ByVal doc As Document, ByVal path As String, ByVal blockname As String, ByVal ipt As Point3d, Optional ArrayScale As Double = -1) As Object
        ' Returns Nothing when a block of that name already exists; otherwise it returns the
        ' ObjectId of the new block reference, hence the Object return type. When ArrayScale is
        ' left at -1, the scale comes from the system variables.
        Dim db As Database = doc.Database
        Dim ed As Editor = doc.Editor

        Using doclck As DocumentLock = doc.LockDocument
            Dim objId As ObjectId = ObjectId.Null

            Dim sourceDb As New Autodesk.AutoCAD.DatabaseServices.Database(False, True)
            Dim XScale As Double = 1.0
            Dim YScale As Double = 1.0
            Dim ScaleFactor As Double = -1

            ' With USERR2 = 2 and USERR3 = 0.5 the uniform scale is 1.0. Non-numeric values leave
            ' the factor at 1.0, and if either is 0 the product 0 is replaced by 0.05.
            If ArrayScale = -1 Then
                If IsNumeric(Core.Application.GetSystemVariable("USERR2")) Then XScale = CDbl(Core.Application.GetSystemVariable("USERR2"))
                If IsNumeric(Core.Application.GetSystemVariable("USERR3")) Then YScale = CDbl(Core.Application.GetSystemVariable("USERR3"))
                ScaleFactor = XScale * YScale

                If ScaleFactor = 0 Then ScaleFactor = 0.05
            End If
            If ScaleFactor = -1 Then ScaleFactor = 0.05

            Using sourceDb
                ' The source file is opened with read sharing, so a drawing already open in
                ' AutoCAD can still be read. The empty string means no password.
                sourceDb.ReadDwgFile(path, IO.FileShare.Read, True, "")

                Using acTrans As Transaction = doc.TransactionManager.StartTransaction
                    Dim acBlkTbl As BlockTable

                    ''++if the block already exists, the subroutine halts
                    acBlkTbl = acTrans.GetObject(db.BlockTableId, OpenMode.ForRead)
                    ' Returning here disposes the transaction without a commit, so nothing has
                    ' been written when the message appears.
                    If acBlkTbl.Has(blockname) Then
                        MsgBox(String.Format("O Bloco {0} já se encontra inserido no desenho" & vbLf & "Tente novamente para realocação do símbolo", blockname))
                        ''+returns nothing
                        Return Nothing
                    End If

                    '--actually insert the block
                    ' Database.Insert is given a name made from the full path; the definition only
                    ' receives blockname further down. The third argument True leaves the source
                    ' database intact, and the Using block disposes it.
                    objId = db.Insert(SymbolUtilityServices.RepairSymbolName(path, False), sourceDb, True)

                    ' Both the block table and the new definition are upgraded for the rename and
                    ' downgraded again before the commit.
                    acBlkTbl.UpgradeOpen()

                    Dim acBlkTblRec As BlockTableRecord
                    acBlkTblRec = objId.GetObject(OpenMode.ForRead)

                    acBlkTblRec.UpgradeOpen()
                    ' Renaming after Insert is how the definition ends up called blockname instead
                    ' of the path-based name.
                    acBlkTblRec.Name = blockname
                    acBlkTblRec.DowngradeOpen()

                    For Each id As ObjectId In acBlkTblRec
                        Dim acEnt As Entity = id.GetObject(OpenMode.ForRead)
                        Dim acAttDef As AttributeDefinition = TryCast(acEnt, AttributeDefinition)

                        If Not acAttDef Is Nothing Then
                        End If
                    Next

                    '++insert the block reference into the current space
                    Dim acCurSpaceBlkTblRec As BlockTableRecord
                    acCurSpaceBlkTblRec = db.CurrentSpaceId.GetObject(OpenMode.ForWrite)

                    Using acCurSpaceBlkTblRec
                        Using acBlkRef As New BlockReference(ipt, objId)
                            Dim btrId As ObjectId

                            'Explicity set the initial transform
                            acBlkRef.TransformBy(Matrix3d.Identity)

                            acBlkRef.ScaleFactors = New Scale3d(If(ArrayScale = -1, ScaleFactor, ArrayScale))

                            '--define the jig to track the mouse cursor, when the block is dragged
                            '++which involves just defining the point styles and
                            '++calling the jig
                            BlockMovingRotating.Jig(acBlkRef)

                            '--append to the current space block table record
                            acCurSpaceBlkTblRec.AppendEntity(acBlkRef)
                            acTrans.AddNewlyCreatedDBObject(acBlkRef, True)

                            btrId = acBlkRef.BlockTableRecord

                            ''++insert the attributes
                            ''++iterate through each attributedef in the block definition and add a matching attribute reference
                            Using btr As BlockTableRecord = btrId.GetObject(OpenMode.ForRead)
                                ' Attribute references are built after the append because they
                                ' must join the collection of a reference that already lives in
                                ' the database. SetAttributeFromBlock uses the reference's current
                                ' transform, so each attribute follows the position and scale set
                                ' by the jig.
                                Dim acAttColl As AttributeCollection = acBlkRef.AttributeCollection
                                For Each id As ObjectId In btr
                                    Dim ent As Entity = id.GetObject(OpenMode.ForRead)
                                    Dim acAttDef As AttributeDefinition = TryCast(ent, AttributeDefinition)

                                    If Not acAttDef Is Nothing Then
                                        Dim acAtt As New AttributeReference
                                        acAtt.SetPropertiesFrom(acAttDef)
                                        acAtt.SetAttributeFromBlock(acAttDef, acBlkRef.BlockTransform)
                                        acAtt.Tag = acAttDef.Tag
                                        acAtt.FieldLength = acAttDef.FieldLength
                                        acAtt.TextString = acAttDef.TextString

                                        acAttColl.AppendAttribute(acAtt)
                                        acTrans.AddNewlyCreatedDBObject(acAtt, True)
                                    End If
                                Next
                            End Using
                            acBlkRef.DowngradeOpen()

                            objId = acBlkRef.ObjectId
                        End Using
                    End Using
                    acBlkTblRec.DowngradeOpen()

                    acBlkTbl.DowngradeOpen()

                    ''++regens the drawing so graphics will be flushed
                    ed.Regen()
                    acTrans.Commit()

                    ''++returns the block reference
                    Return objId
                End Using
            End Using

        End Using
    End Function

    ''' <summary>
    ''' Test command that inserts a fixed drawing at (100, 200, 0), uses the file name without its
    ''' extension as the block name and takes the scale from the system variables.
    ''' </summary>
    <CommandMethod("testInsert")>
    Public Sub testInsertExm()
        Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
        Dim Path As String = "C:\Program Files\AutoPOWER 2018\DWG\APWRDETAILGROUP.dwg"
        Dim BlockName As String = System.IO.Path.GetFileNameWithoutExtension(Path)
        Dim Position As New Point3d(100, 200, 0)

        InsertDrawingAsBlock(doc, Path, BlockName, Position)
    End Sub

    <LispFunction("ACAD_GroupReadTub")>
    Public Function ACAD_GroupReadTub(Rbf As ResultBuffer) As ResultBuffer
        Dim Rb As New ResultBuffer
        Dim LibrarySymbol As New LibrarySymbol

        ' The result buffer comes straight from LibrarySymbol.ACAD_ReturnAllGroupTubulacao with
        ' the argument "Rb"; the incoming arguments are ignored.
        Rb = LibrarySymbol.ACAD_ReturnAllGroupTubulacao("Rb")
        LibrarySymbol = Nothing
        Return Rb
    End Function

    <CommandMethod("ReconhecerAmbiente")>
    Public Sub ReconhecerAmbiente()
        Dim LibraryArquiteture As New LibraryArquiteture
        Try
            ' Elements of AreaPointCollection used below are index 2 for area, 3 for the outline's
            ' ObjectId, 4 for a Point3d and 5 for the perimeter.
            Dim AreaPointCollection As Object() 'Contem AREA, PERIMETRO, OBJECTID, PONTO
            Dim Objects As Object
            Dim ArrayObjects As System.Collections.ArrayList
            Dim Result As String

            Dim LW, LD, LJ As String
            Dim Ldd As String
            Dim IdObject As ObjectId

            LW = LibraryArquiteture.ReturnLayers_AmbienteFiltro(My.Settings.Arquitetura_LayerParedeName)
            LD = LibraryArquiteture.ReturnLayers_AmbienteFiltro(My.Settings.Arquitetura_LayerPortaName)
            LJ = LibraryArquiteture.ReturnLayers_AmbienteFiltro(My.Settings.Arquitetura_LayerJanelaName)

            Ldd = LJ & LW & LD
            ' If none of the three layer filters yields a name, the user is pointed to the
            ' architecture import configuration, which is opened before the command ends.
            If Ldd.Replace(";", "").Trim = "" Then
                MsgBox("Não foram configurados os layers (camadas) relacionadas à estrutura do projeto (Paredes). Verifique por favor as configurações de importação de arquitetura primeiro...", MsgBoxStyle.Information, "Arquitetura não definida")


                Dim LibraryVBA As New LibraryVBA
                LibraryVBA.Load_ApwrRecArq(Nothing)
                Exit Sub
            End If

            LibraryArquiteture.IsolateLayers(Ldd)
            ' Repeats until the user confirms an area. Cancel erases the outline just drawn and
            ' asks again, and a Nothing result from DrawAreaPL_Dinamic restores the layers and
            ' ends the command.
            Do
                AreaPointCollection = LibraryArquiteture.DrawAreaPL_Dinamic()
                If AreaPointCollection Is Nothing Then
                    LibraryArquiteture.ReturnLayers()
                    Exit Sub
                End If
                frm_Dialog = New frmDialog
                With frm_Dialog
                    .Titulo = "Confirmação de definição de área"
                    .CorpoMsg = "É necessário a confirmação da área selecionada no desenho. No caso de seleção por pontos, observe por favor se todos os pontos se encontram na área desejada. Utilize as funções do CAD"
                    .CorpoMsg += " para o auxílio do mesmo. Caso cancele a área selecionada, você poderá informar uma nova área. Em caso de dúvidas entre em contato com nosso departamento de suporte técnico..." & vbCrLf & vbCrLf

                    .CorpoMsg += "Área encontrada: " & AreaPointCollection(2).ToString & "m²" & vbCrLf

                    .CorpoMsg += "Perímetro: " & AreaPointCollection(5).ToString & "m" & vbCrLf
                End With
                If frm_Dialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    Me.EraseObjectFromObjectId(AreaPointCollection(3))
                Else
                    Exit Do
                End If

            Loop
            LibraryArquiteture.ReturnLayers()
            System.Windows.Forms.Application.DoEvents()

            If AreaPointCollection Is Nothing Then Exit Sub
            Objects = LibraryArquiteture.GetAllObjects_Polygon(AreaPointCollection, "", "texto")

            Dim OutputText As String = ""
            Result = "Ambiente não encontrado"

            ' OutputText is split at "|": part 0 is a code and part 1 the room name, so "12|Sala"
            ' shows "Sala" and anything without a "|" leaves "Ambiente não encontrado".
            OutputText = LibraryArquiteture.Validate_DescAmbiente(Objects, AreaPointCollection(2))

            If OutputText.Split("|").Length >= 2 Then
                Result = OutputText.Split("|")(1)
            End If
            'O ARRAY DE RETORNO CONSISTE: AREA (INT), CodObj (KEY - STRING), TextoObj (VALUE - STRING)
            'LEGENDA (STRING)
            'CODIGO AREA OBJCET | NOME AMBIENTE
            'CODIGO AMBIENTE | SIGLA AMBIENTE

            Dim d As New frmPropAmb
            With d
                .CorpoMsg = Result & vbCrLf
                .CorpoMsg += "Área selecionada: " & AreaPointCollection(2) & " m²"
            End With

            ' The properties dialog is shown for information only; its result does not change what
            ' happens next.
            If d.ShowDialog = Windows.Forms.DialogResult.OK Then

            End If
            d = Nothing

            ArrayObjects = New ArrayList

            Dim HandleLegenda As String = ""
            If TypeOf (AreaPointCollection(3)) Is ObjectId Then
                IdObject = AreaPointCollection(3)
            End If

            If Not AreaPointCollection(4) Is Nothing Then
                ' The point at index 4 is stored as "X|Y|Z" text, so (1, 2, 0) becomes "1|2|0".
                HandleLegenda = (DirectCast(AreaPointCollection(4), Point3d).X & "|" & DirectCast(AreaPointCollection(4), Point3d).Y & "|" & DirectCast(AreaPointCollection(4), Point3d).Z).ToString
            End If

            ' The extended data list is, in order: application folder name, room code, point text
            ' and room name, which is empty when OutputText has no "|".
            ArrayObjects.Add(My.Settings.FolderApp_Name)
            ArrayObjects.Add(OutputText.ToString.Split("|")(0))
            ArrayObjects.Add(HandleLegenda)
            ArrayObjects.Add(If(OutputText.ToString.Split("|").Length >= 2, OutputText.ToString.Split("|")(1), ""))
            LibraryArquiteture.SetXData_Ambiente(IdObject, ArrayObjects)

            Dim PointInsert As Point3d = DirectCast(AreaPointCollection(4), Point3d) 'PONTO DO OBJECT SELECIONADO
            Dim LibrarySymbol As New LibrarySymbol
            ' Inserts symbol "000055" at the area's reference point after the extended data has
            ' been written.
            LibrarySymbol.InsertLum_CenterAmbient("000055", Nothing, "", PointInsert)
            LibrarySymbol = Nothing


        Catch EX As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught; they restore the layers before exiting,
            ' and the Finally drops the LibraryArquiteture reference in every case.
            MsgBox("Ocorrência de restrição - Reconhecimento de ambientes - " & EX.Message, MsgBoxStyle.Information, "Restrição de reconhecimento")
            LibraryArquiteture.ReturnLayers()
            Exit Sub
        Finally
            LibraryArquiteture = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Each of the three commands below hands off to the matching LibrarySymbol method on a fresh
    ''' instance and then drops the reference.
    ''' </summary>
    <CommandMethod("Ver3d")>
    Public Sub ACAD_SetAll3dSettings()
        Dim LibrarySymbol As New LibrarySymbol
        LibrarySymbol.ACAD_SetAll3dSettings()
        LibrarySymbol = Nothing
    End Sub

    <CommandMethod("Ver3dTub")>
    Public Sub ACAD_SetAll3dSettingsTub()
        Dim LibrarySymbol As New LibrarySymbol
        LibrarySymbol.ACAD_SetAll3dSettingsTub()
        LibrarySymbol = Nothing
    End Sub

    <CommandMethod("Ver3dTubVert")>
    Public Sub ACAD_SetAll3dSettingsTub_Vert()
        Dim LibrarySymbol As New LibrarySymbol
        LibrarySymbol.ACAD_SetAll3dSettingsTub_Vert()
        LibrarySymbol = Nothing
    End Sub


End Class
