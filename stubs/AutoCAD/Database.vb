' Stand-in for Autodesk.AutoCAD.DatabaseServices.Database and its transactions (acdbmgd): an
' in-memory drawing with the standard tables, dictionaries and the records the code creates.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry

Namespace Autodesk.AutoCAD.DatabaseServices

    Public Enum FileOpenMode
        OpenForReadAndReadShare = 1
        OpenForReadAndWriteNoShare = 2
        OpenForReadAndAllShare = 3
        OpenTryForReadShare = 4
    End Enum

    Public Enum DwgVersion
        Current = 0
        Newest = 0
        AC1015 = 23
        AC1800 = 27
        AC1024 = 29
        AC1027 = 31
        AC1032 = 33
    End Enum

    Public Enum SaveType
        Unknown = -1
        R12 = 1
        R13 = 2
        R14 = 3
        Save2000 = 4
        Save2004 = 5
        Save2007 = 6
        Save2010 = 7
        Save2013 = 8
        Save2018 = 9
    End Enum

    Public Class Database
        Inherits DisposableWrapper
        Private ReadOnly _objects As New Dictionary(Of Long, DBObject)
        Private _nextHandle As Long = 1
        Friend ReadOnly Transactions As New Stack(Of Transaction)

        Public ReadOnly Property BlockTableId As ObjectId
        Public ReadOnly Property LayerTableId As ObjectId
        Public ReadOnly Property TextStyleTableId As ObjectId
        Public ReadOnly Property LinetypeTableId As ObjectId
        Public ReadOnly Property RegAppTableId As ObjectId
        Public ReadOnly Property ViewTableId As ObjectId
        Public ReadOnly Property ViewportTableId As ObjectId
        Public ReadOnly Property UcsTableId As ObjectId
        Public ReadOnly Property DimStyleTableId As ObjectId
        Public ReadOnly Property NamedObjectsDictionaryId As ObjectId
        Public ReadOnly Property GroupDictionaryId As ObjectId
        Public ReadOnly Property TableStyleDictionaryId As ObjectId
        Public ReadOnly Property LayoutDictionaryId As ObjectId
        Public ReadOnly Property MLStyleDictionaryId As ObjectId
        Public ReadOnly Property MLeaderStyleDictionaryId As ObjectId
        Public ReadOnly Property PlotSettingsDictionaryId As ObjectId
        Public ReadOnly Property ByLayerLinetype As ObjectId
        Public ReadOnly Property ByBlockLinetype As ObjectId
        Public ReadOnly Property ContinuousLinetype As ObjectId
        Public ReadOnly Property LayerZero As ObjectId
        Public Property Clayer As ObjectId
        Public Property Textstyle As ObjectId
        Public Property Tablestyle As ObjectId
        Public Property Celtype As ObjectId
        Public Property Cecolor As Colors.Color = Colors.Color.FromColorIndex(Colors.ColorMethod.ByLayer, 256)
        Public Property Celtscale As Double = 1
        Public Property Ltscale As Double = 1
        Public Property Textsize As Double = 2.5
        Public Property Dimscale As Double = 1
        Public Property Insunits As UnitsValue = UnitsValue.Millimeters
        Public Property Extmin As Point3d
        Public Property Extmax As Point3d
        Public Property TileMode As Boolean = True
        Public Property Orthomode As Boolean
        Public Property Elevation As Double
        Public Property Thickness As Double
        Public Property Lunits As Integer = 2
        Public Property Luprec As Integer = 4
        Public Property Angbase As Double
        Public Property Measurement As MeasurementValue = MeasurementValue.Metric
        Public Property Filename As String = ""
        Public Property OriginalFileName As String = ""
        Public Property CurrentSpaceId As ObjectId
        Public ReadOnly Property LayerStateManager As LayerStateManager
        Public ReadOnly Property TransactionManager As TransactionManager

        Public Event ObjectAppended As ObjectEventHandler
        Public Event ObjectErased As ObjectErasedEventHandler
        Public Event ObjectModified As ObjectEventHandler
        Public Event BeginSave As EventHandler
        Public Event SaveComplete As EventHandler

        Public Sub New()
            Me.New(True, False)
        End Sub

        ''' <summary>
        ''' Both arguments are ignored, so the standard tables, dictionaries and records are always
        ''' built. In AutoCAD, passing False for buildDefaultDrawing gives a database with no
        ''' default contents, meant to be filled by ReadDwgFile.
        ''' </summary>
        Public Sub New(buildDefaultDrawing As Boolean, noDocument As Boolean)
            TransactionManager = New TransactionManager(Me)
            LayerStateManager = New LayerStateManager(Me)
            Dim nod As New DBDictionary()
            AddObject(nod, ObjectId.Null)
            NamedObjectsDictionaryId = nod.ObjectId
            BlockTableId = AddTable(New BlockTable())
            LayerTableId = AddTable(New LayerTable())
            TextStyleTableId = AddTable(New TextStyleTable())
            LinetypeTableId = AddTable(New LinetypeTable())
            RegAppTableId = AddTable(New RegAppTable())
            ViewTableId = AddTable(New ViewTable())
            ViewportTableId = AddTable(New ViewportTable())
            UcsTableId = AddTable(New UcsTable())
            DimStyleTableId = AddTable(New DimStyleTable())
            GroupDictionaryId = AddDictionary(nod, "ACAD_GROUP")
            TableStyleDictionaryId = AddDictionary(nod, "ACAD_TABLESTYLE")
            LayoutDictionaryId = AddDictionary(nod, "ACAD_LAYOUT")
            MLStyleDictionaryId = AddDictionary(nod, "ACAD_MLINESTYLE")
            MLeaderStyleDictionaryId = AddDictionary(nod, "ACAD_MLEADERSTYLE")
            PlotSettingsDictionaryId = AddDictionary(nod, "ACAD_PLOTSETTINGS")
            ' The standard records every drawing has.
            Dim lt = CType(LinetypeTableId.Obj, LinetypeTable)
            ByBlockLinetype = lt.AddRecord(New LinetypeTableRecord() With {.Name = "ByBlock"})
            ByLayerLinetype = lt.AddRecord(New LinetypeTableRecord() With {.Name = "ByLayer"})
            ContinuousLinetype = lt.AddRecord(New LinetypeTableRecord() With {.Name = "Continuous", .AsciiDescription = "Solid line"})
            Celtype = ByLayerLinetype
            Dim la = CType(LayerTableId.Obj, LayerTable)
            LayerZero = la.AddRecord(New LayerTableRecord() With {.Name = "0", .LinetypeObjectId = ContinuousLinetype})
            Clayer = LayerZero
            Dim ts = CType(TextStyleTableId.Obj, TextStyleTable)
            Textstyle = ts.AddRecord(New TextStyleTableRecord() With {.Name = "Standard", .FileName = "txt"})
            CType(RegAppTableId.Obj, RegAppTable).AddRecord(New RegAppTableRecord() With {.Name = "ACAD"})
            Dim bt = CType(BlockTableId.Obj, BlockTable)
            Dim ms As New BlockTableRecord() With {.Name = BlockTableRecord.ModelSpace}
            bt.AddRecord(ms)
            bt.AddRecord(New BlockTableRecord() With {.Name = BlockTableRecord.PaperSpace})
            CurrentSpaceId = ms.ObjectId
            Dim tsd = CType(TableStyleDictionaryId.Obj, DBDictionary)
            Dim std As New TableStyle() With {.Name = "Standard"}
            AddObject(std, TableStyleDictionaryId)
            tsd.SetAt("Standard", std)
            Tablestyle = std.ObjectId
            CType(DimStyleTableId.Obj, DimStyleTable).AddRecord(New DimStyleTableRecord() With {.Name = "Standard"})
            Dim lay As New Layout() With {.LayoutName = "Model", .BlockTableRecordId = ms.ObjectId}
            AddObject(lay, LayoutDictionaryId)
            CType(LayoutDictionaryId.Obj, DBDictionary).SetAt("Model", lay)
            ms.LayoutId = lay.ObjectId
        End Sub

        Private Function AddTable(t As SymbolTable) As ObjectId
            AddObject(t, ObjectId.Null)
            Return t.ObjectId
        End Function
        Private Function AddDictionary(nod As DBDictionary, name As String) As ObjectId
            Dim d As New DBDictionary()
            AddObject(d, nod.ObjectId)
            nod.SetAt(name, d)
            Return d.ObjectId
        End Function

        ''' <summary>Gives an object its handle and owner in this database.</summary>
        Friend Sub AddObject(o As DBObject, owner As ObjectId)
            If o._db Is Me Then Return
            If o._db IsNot Nothing Then Throw New Runtime.Exception(ErrorStatus.AlreadyInDb)
            o._db = Me
            o._handle = _nextHandle
            _nextHandle += 1
            o._owner = owner
            _objects(o._handle) = o
            If Transactions.Count > 0 Then Transactions.Peek().Created.Add(o)
            RaiseEvent ObjectAppended(Me, New ObjectEventArgs(o))
        End Sub
        ''' <summary>Takes back an object added by a transaction that was not committed.</summary>
        Friend Sub RemoveObject(o As DBObject)
            _objects.Remove(o._handle)
            Dim owner = TryCast(o._owner.Obj, IOwnerOfChildren)
            If owner IsNot Nothing Then owner.RemoveChild(o)
            o._db = Nothing
        End Sub
        Friend Sub OnErased(o As DBObject, erased As Boolean)
            RaiseEvent ObjectErased(Me, New ObjectErasedEventArgs(o, erased))
        End Sub
        Friend Sub OnModified(o As DBObject)
            RaiseEvent ObjectModified(Me, New ObjectEventArgs(o))
        End Sub
        Friend ReadOnly Property AllObjects As IEnumerable(Of DBObject)
            Get
                Return _objects.Values
            End Get
        End Property

        ''' <summary>
        ''' createIfNotFound and identifier are ignored, so an unknown handle always throws
        ''' eUnknownHandle. In AutoCAD, createIfNotFound set to True makes a new id for that handle
        ''' instead.
        ''' </summary>
        Public Function GetObjectId(createIfNotFound As Boolean, objHandle As Handle, identifier As Integer) As ObjectId
            Dim o As DBObject = Nothing
            If _objects.TryGetValue(objHandle.Value, o) Then Return o.ObjectId
            Throw New Runtime.Exception(ErrorStatus.UnknownHandle)
        End Function
        Public Function TryGetObjectId(objHandle As Handle, ByRef id As ObjectId) As Boolean
            Dim o As DBObject = Nothing
            If _objects.TryGetValue(objHandle.Value, o) Then
                id = o.ObjectId
                Return True
            End If
            Return False
        End Function

        ''' <summary>No DWG reader here: a missing file fails as in the real API; an existing one
        ''' opens as an empty drawing under that name.</summary>
        Public Sub ReadDwgFile(fileName As String, mode As FileOpenMode, allowCPConversion As Boolean, password As String)
            If Not IO.File.Exists(fileName) Then Throw New Runtime.Exception(ErrorStatus.FileNotFound, "eFileNotFound")
            Filename = fileName
            OriginalFileName = fileName
        End Sub
        Public Sub ReadDwgFile(fileName As String, shareMode As IO.FileShare, allowCPConversion As Boolean, password As String)
            ReadDwgFile(fileName, FileOpenMode.OpenForReadAndAllShare, allowCPConversion, password)
        End Sub
        ''' <summary>Writes the drawing's listing (one line per object in model space) to the file.</summary>
        Public Sub SaveAs(fileName As String, version As DwgVersion)
            RaiseEvent BeginSave(Me, EventArgs.Empty)
            Dim lines As New List(Of String)
            Dim ms = CType(CType(BlockTableId.Obj, BlockTable)(BlockTableRecord.ModelSpace).Obj, BlockTableRecord)
            For Each id In ms
                If Not id.IsErased Then lines.Add(id.Obj.Describe())
            Next
            IO.File.WriteAllLines(fileName, lines)
            Filename = fileName
            RaiseEvent SaveComplete(Me, EventArgs.Empty)
        End Sub
        Public Sub SaveAs(fileName As String, bBakAndRename As Boolean, version As DwgVersion, security As Object)
            SaveAs(fileName, version)
        End Sub
        Public Sub Save()
            If Filename <> "" Then SaveAs(Filename, DwgVersion.Current)
        End Sub

        ''' <summary>Copies the model space of another database into a block definition of this one.</summary>
        Public Function Insert(blockName As String, dataBase As Database, preserveSourceDatabase As Boolean) As ObjectId
            Dim bt = CType(BlockTableId.Obj, BlockTable)
            If bt.Has(blockName) Then Return bt(blockName)
            Dim btr As New BlockTableRecord() With {.Name = blockName, .PathName = dataBase.Filename}
            bt.AddRecord(btr)
            Dim srcMs = CType(CType(dataBase.BlockTableId.Obj, BlockTable)(BlockTableRecord.ModelSpace).Obj, BlockTableRecord)
            For Each id In srcMs
                If Not id.IsErased Then btr.AppendEntity(CType(id.Obj.Clone(), Entity))
            Next
            Return btr.ObjectId
        End Function
        ''' <summary>
        ''' sourceBlockName is ignored: the source's model space is copied under
        ''' destinationBlockName. AutoCAD instead copies the block definition named by
        ''' sourceBlockName.
        ''' </summary>
        Public Function Insert(sourceBlockName As String, destinationBlockName As String, dataBase As Database, preserveSourceDatabase As Boolean) As ObjectId
            Return Insert(destinationBlockName, dataBase, preserveSourceDatabase)
        End Function
        Public Sub Insert(transform As Matrix3d, dataBase As Database, preserveSourceDatabase As Boolean)
            Dim ms = CType(CType(BlockTableId.Obj, BlockTable)(BlockTableRecord.ModelSpace).Obj, BlockTableRecord)
            Dim srcMs = CType(CType(dataBase.BlockTableId.Obj, BlockTable)(BlockTableRecord.ModelSpace).Obj, BlockTableRecord)
            For Each id In srcMs
                If Not id.IsErased Then
                    Dim e = CType(id.Obj.Clone(), Entity)
                    e.TransformBy(transform)
                    ms.AppendEntity(e)
                End If
            Next
        End Sub
        ''' <summary>Leaves in the collection only the ids that nothing in the drawing refers to.</summary>
        Public Sub Purge(ids As ObjectIdCollection)
            ' Only layer, line type, block and text style records can stay in the collection;
            ' records of any other kind are always taken out. Use is judged only by each entity's
            ' layer, line type, block reference name and DBText style. AutoCAD's Purge looks at
            ' every reference in the drawing instead.
            Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each o In _objects.Values
                Dim e = TryCast(o, Entity)
                If e IsNot Nothing AndAlso Not e.IsErased Then
                    used.Add("L:" & e.Layer)
                    used.Add("T:" & e.Linetype)
                    Dim br = TryCast(e, BlockReference)
                    If br IsNot Nothing Then used.Add("B:" & br.Name)
                    Dim tx = TryCast(e, DBText)
                    If tx IsNot Nothing AndAlso Not tx.TextStyleId.IsNull Then used.Add("S:" & CType(tx.TextStyleId.Obj, SymbolTableRecord).Name)
                End If
            Next
            For i = ids.Count - 1 To 0 Step -1
                Dim r = TryCast(ids(i).Obj, SymbolTableRecord)
                If r Is Nothing Then Continue For
                Dim key As String = Nothing
                If TypeOf r Is LayerTableRecord Then key = "L:" & r.Name
                If TypeOf r Is LinetypeTableRecord Then key = "T:" & r.Name
                If TypeOf r Is BlockTableRecord Then key = "B:" & r.Name
                If TypeOf r Is TextStyleTableRecord Then key = "S:" & r.Name
                If key Is Nothing OrElse used.Contains(key) OrElse r.ObjectId = LayerZero OrElse r.ObjectId = Clayer OrElse r.Name.StartsWith("*") _
                    OrElse r.Name = "Standard" OrElse r.Name = "Continuous" OrElse r.Name = "ByLayer" OrElse r.Name = "ByBlock" Then ids.RemoveAt(i)
            Next
        End Sub
        Public Sub UpdateExt(bBestFit As Boolean)
            Dim ext As New Extents3d()
            Dim any = False
            For Each o In _objects.Values
                Dim e = TryCast(o, Entity)
                If e Is Nothing OrElse e.IsErased OrElse Not (TypeOf e.OwnerId.Obj Is BlockTableRecord AndAlso CType(e.OwnerId.Obj, BlockTableRecord).IsLayout) Then Continue For
                Try
                    Dim x = e.GeometricExtents
                    If any Then ext.AddExtents(x) Else ext = x
                    any = True
                Catch ex As Runtime.Exception
                End Try
            Next
            If any Then Extmin = ext.MinPoint : Extmax = ext.MaxPoint
        End Sub
        Public Function GetAllObjects() As ObjectIdCollection
            Return New ObjectIdCollection(_objects.Values.Where(Function(o) Not o.IsErased).Select(Function(o) o.ObjectId).ToArray())
        End Function
    End Class

    Public Enum UnitsValue
        Undefined = 0
        Inches = 1
        Feet = 2
        Millimeters = 4
        Centimeters = 5
        Meters = 6
    End Enum
    Public Enum MeasurementValue
        English = 0
        Metric = 1
    End Enum

    Friend Interface IOwnerOfChildren
        Sub RemoveChild(o As DBObject)
    End Interface

    Public Class Transaction
        Inherits DisposableWrapper
        Friend ReadOnly Created As New List(Of DBObject)
        Private ReadOnly _tm As TransactionManager
        Private _done As Boolean
        Friend Sub New(tm As TransactionManager)
            _tm = tm
        End Sub
        Public ReadOnly Property TransactionManager As TransactionManager
            Get
                Return _tm
            End Get
        End Property
        Public Overridable Function GetObject(id As ObjectId, mode As OpenMode) As DBObject
            Return id.GetObject(mode)
        End Function
        Public Overridable Function GetObject(id As ObjectId, mode As OpenMode, openErased As Boolean) As DBObject
            Return id.GetObject(mode, openErased)
        End Function
        ''' <summary>
        ''' forceOpenOnLockedLayer is ignored and locked layers are never checked. In AutoCAD,
        ''' opening an entity on a locked layer for write fails unless this is True.
        ''' </summary>
        Public Overridable Function GetObject(id As ObjectId, mode As OpenMode, openErased As Boolean, forceOpenOnLockedLayer As Boolean) As DBObject
            Return id.GetObject(mode, openErased)
        End Function
        Public Sub AddNewlyCreatedDBObject(obj As DBObject, add As Boolean)
            If Not add AndAlso obj._db IsNot Nothing Then obj._db.RemoveObject(obj)
        End Sub
        Public Function GetAllObjects() As DBObject()
            Return Created.ToArray()
        End Function
        ''' <summary>Keeps what the transaction created and lists the new drawing entities on the host.</summary>
        Public Overridable Sub Commit()
            If _done Then Return
            _done = True
            _tm.Ended(Me)
            If _tm.Outer IsNot Nothing Then
                _tm.Outer.Created.AddRange(Created)
            Else
                AutoCADHost.Host.ReportCommitted(Created)
            End If
        End Sub
        ''' <summary>Takes back what the transaction created.</summary>
        Public Overridable Sub Abort()
            If _done Then Return
            _done = True
            _tm.Ended(Me)
            ' Only objects created inside the transaction are taken back, and changes to objects
            ' that existed before stay. In AutoCAD, aborting rolls back every change made in the
            ' transaction.
            For i = Created.Count - 1 To 0 Step -1
                If Created(i)._db IsNot Nothing Then Created(i)._db.RemoveObject(Created(i))
            Next
        End Sub
        Protected Overrides Sub OnDispose()
            If Not _done Then Abort()
        End Sub
    End Class

    Public Class OpenCloseTransaction
        Inherits Transaction
        Friend Sub New(tm As TransactionManager)
            MyBase.New(tm)
        End Sub
    End Class

    Public Class TransactionManager
        Inherits RXObject
        Friend ReadOnly Db As Database
        Friend Sub New(db As Database)
            Me.Db = db
        End Sub
        Public Function StartTransaction() As Transaction
            Dim t As New Transaction(Me)
            Db.Transactions.Push(t)
            Return t
        End Function
        ''' <summary>Kept off the stack of transactions, as AutoCAD keeps it: later transactions do not nest in it.</summary>
        Public Function StartOpenCloseTransaction() As OpenCloseTransaction
            Return New OpenCloseTransaction(Me)
        End Function
        Friend Sub Ended(t As Transaction)
            If Db.Transactions.Count > 0 AndAlso Db.Transactions.Peek() Is t Then
                Db.Transactions.Pop()
            ElseIf Db.Transactions.Contains(t) Then
                Dim rest = Db.Transactions.Where(Function(x) x IsNot t).Reverse().ToList()
                Db.Transactions.Clear()
                For Each x In rest
                    Db.Transactions.Push(x)
                Next
            End If
        End Sub
        Friend ReadOnly Property Outer As Transaction
            Get
                Return If(Db.Transactions.Count > 0, Db.Transactions.Peek(), Nothing)
            End Get
        End Property
        Public Function GetObject(id As ObjectId, mode As OpenMode) As DBObject
            Return id.GetObject(mode)
        End Function
        Public Function GetObject(id As ObjectId, mode As OpenMode, openErased As Boolean) As DBObject
            ' openErased is ignored, so an erased object still throws eWasErased here. AutoCAD
            ' opens it when openErased is True.
            Return id.GetObject(mode)
        End Function
        Public Function GetObject(id As ObjectId, mode As OpenMode, openErased As Boolean, forceOpenOnLockedLayer As Boolean) As DBObject
            Return id.GetObject(mode)
        End Function
        Public Sub AddNewlyCreatedDBObject(obj As DBObject, add As Boolean)
            If Not add AndAlso obj._db IsNot Nothing Then obj._db.RemoveObject(obj)
        End Sub
    End Class

    ''' <summary>Named layer states: each keeps, per layer, the properties its mask names (on, frozen,
    ''' locked, colour, line type, line weight, plot style); a restore sets those its own mask names too.</summary>
    Public Class LayerStateManager
        Inherits RXObject
        Private ReadOnly _db As Database
        Private ReadOnly _states As New Dictionary(Of String, KeyValuePair(Of LayerStateMasks, Dictionary(Of String, Object())))(StringComparer.OrdinalIgnoreCase)
        Friend Sub New(db As Database)
            _db = db
        End Sub
        Public Function HasLayerState(name As String) As Boolean
            Return _states.ContainsKey(name)
        End Function
        Public Sub SaveLayerState(name As String, mask As LayerStateMasks, viewportId As ObjectId)
            Dim st As New Dictionary(Of String, Object())(StringComparer.OrdinalIgnoreCase)
            For Each id In CType(_db.LayerTableId.Obj, LayerTable)
                Dim l = CType(id.Obj, LayerTableRecord)
                st(l.Name) = {l.IsOff, l.IsFrozen, l.IsLocked, l.Color, l.LinetypeObjectId, l.LineWeight, l.PlotStyleName}
            Next
            _states(name) = New KeyValuePair(Of LayerStateMasks, Dictionary(Of String, Object()))(mask, st)
        End Sub
        ''' <summary>
        ''' viewportId and restoreFlags are ignored, so layers missing from the state are left as
        ''' they are. In AutoCAD, restoreFlags can turn such layers off or freeze them, and
        ''' viewportId directs viewport overrides.
        ''' </summary>
        Public Sub RestoreLayerState(name As String, viewportId As ObjectId, restoreFlags As Integer, mask As LayerStateMasks)
            Dim st As KeyValuePair(Of LayerStateMasks, Dictionary(Of String, Object())) = Nothing
            If Not _states.TryGetValue(name, st) Then Throw New Runtime.Exception(ErrorStatus.KeyNotFound)
            Dim m = mask And st.Key
            For Each id In CType(_db.LayerTableId.Obj, LayerTable)
                Dim l = CType(id.Obj, LayerTableRecord)
                Dim v As Object() = Nothing
                If Not st.Value.TryGetValue(l.Name, v) Then Continue For
                If (m And LayerStateMasks.[On]) <> 0 Then l.IsOff = CBool(v(0))
                If (m And LayerStateMasks.Frozen) <> 0 Then l.IsFrozen = CBool(v(1))
                If (m And LayerStateMasks.Locked) <> 0 Then l.IsLocked = CBool(v(2))
                If (m And LayerStateMasks.Color) <> 0 Then l.Color = CType(v(3), Colors.Color)
                If (m And LayerStateMasks.LineType) <> 0 AndAlso Not CType(v(4), ObjectId).IsNull Then l.LinetypeObjectId = CType(v(4), ObjectId)
                If (m And LayerStateMasks.LineWeight) <> 0 Then l.LineWeight = CType(v(5), LineWeight)
                If (m And LayerStateMasks.PlotStyle) <> 0 Then l.PlotStyleName = CStr(v(6))
            Next
        End Sub
        ''' <summary>The mask on the first line, then one line per layer: name|off|frozen|locked|colour index|line type|line weight|plot style.</summary>
        Public Sub ExportLayerState(name As String, fileName As String)
            Dim st = _states(name)
            IO.File.WriteAllLines(fileName, {CInt(st.Key).ToString()}.Concat(st.Value.Select(Function(kv) String.Join("|", kv.Key, kv.Value(0), kv.Value(1), kv.Value(2), CType(kv.Value(3), Colors.Color).ColorIndex,
                If(CType(kv.Value(4), ObjectId).IsNull, "", CType(CType(kv.Value(4), ObjectId).Obj, LinetypeTableRecord).Name), CInt(kv.Value(5)), kv.Value(6)))))
        End Sub
        Public Sub ImportLayerState(fileName As String)
            Dim lines = IO.File.ReadAllLines(fileName)
            Dim lt = CType(_db.LinetypeTableId.Obj, LinetypeTable)
            Dim st As New Dictionary(Of String, Object())(StringComparer.OrdinalIgnoreCase)
            For Each line In lines.Skip(1)
                Dim p = line.Split("|"c)
                If p.Length = 8 Then st(p(0)) = {CBool(p(1)), CBool(p(2)), CBool(p(3)), Colors.Color.FromColorIndex(Colors.ColorMethod.ByAci, CShort(p(4))),
                                                 If(lt.Has(p(5)), lt(p(5)), ObjectId.Null), CType(CInt(p(6)), LineWeight), p(7)}
            Next
            _states(IO.Path.GetFileNameWithoutExtension(fileName)) = New KeyValuePair(Of LayerStateMasks, Dictionary(Of String, Object()))(CType(CInt(lines(0)), LayerStateMasks), st)
        End Sub
    End Class

    <Flags>
    Public Enum LayerStateMasks
        None = 0
        [On] = 1
        Frozen = 2
        Locked = 4
        Plot = 8
        NewViewport = 16
        Color = 32
        LineType = 64
        LineWeight = 128
        PlotStyle = 256
        CurrentViewport = 512
        Transparency = 1024
        All = 65535
    End Enum

    Public Class SymbolUtilityServices
        Public Shared Function ValidateSymbolName(name As String, allowVerticalBar As Boolean) As Boolean
            If String.IsNullOrEmpty(name) Then Throw New Runtime.Exception(ErrorStatus.InvalidInput)
            For Each c In "<>/\"":;?*=`"
                If name.Contains(c) Then Throw New Runtime.Exception(ErrorStatus.InvalidInput)
            Next
            If Not allowVerticalBar AndAlso name.Contains("|") Then Throw New Runtime.Exception(ErrorStatus.InvalidInput)
            Return True
        End Function
        ''' <summary>The name with each character that a symbol name can't hold replaced by an underscore.</summary>
        Public Shared Function RepairSymbolName(name As String, allowVerticalBar As Boolean) As String
            For Each c In "<>/\"":;?*=`" & If(allowVerticalBar, "", "|")
                name = name.Replace(c, "_"c)
            Next
            Return name
        End Function
        Public Shared Function GetBlockModelSpaceId(db As Database) As ObjectId
            Return CType(db.BlockTableId.Obj, BlockTable)(BlockTableRecord.ModelSpace)
        End Function
    End Class

End Namespace
