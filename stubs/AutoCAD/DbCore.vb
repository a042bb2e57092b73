' Stand-in for the core of Autodesk.AutoCAD.DatabaseServices (acdbmgd): ids, handles, typed values,
' result buffers, database objects with xdata, the in-memory database and its transactions.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry

Namespace Autodesk.AutoCAD.DatabaseServices

    Public Enum OpenMode
        ForRead = 0
        ForWrite = 1
        ForNotify = 2
    End Enum

    Public Enum DxfCode
        Invalid = -9999
        XDictionary = -6
        PReactors = -5
        [Operator] = -4
        XDataStart = -3
        FirstEntityId = -2
        HeaderId = -2
        EndOfFile = -1
        Start = 0
        Text = 1
        XRefPath = 1
        ShapeName = 2
        BlockName = 2
        AttributeTag = 2
        SymbolTableName = 2
        MlineStyleName = 2
        SymbolTableRecordName = 2
        AttributePrompt = 3
        DimStyleName = 3
        LinetypeProse = 3
        TextFontFile = 3
        Description = 3
        DimPostString = 3
        TextBigFontFile = 4
        DimensionAlternativePrefixSuffix = 4
        CLShapeName = 4
        SymbolTableRecordComments = 4
        Handle = 5
        DimensionBlock = 5
        LinetypeName = 6
        DimBlk1 = 6
        TextStyleName = 7
        DimBlk2 = 7
        LayerName = 8
        CLShapeText = 9
        XCoordinate = 10
        YCoordinate = 20
        ZCoordinate = 30
        Elevation = 38
        Thickness = 39
        Real = 40
        TxtSize = 40
        ViewportHeight = 40
        TxtStyleXScale = 41
        ViewWidth = 41
        ViewportAspect = 41
        TxtStylePSize = 42
        ViewLensLength = 42
        ViewFrontClip = 43
        ViewBackClip = 44
        ShapeXOffset = 44
        ShapeYOffset = 45
        ViewHeight = 45
        ShapeScale = 46
        PixelScale = 47
        LinetypeScale = 48
        DashLength = 49
        MlineOffset = 49
        LinetypeElement = 49
        Angle = 50
        ViewportSnapAngle = 50
        ViewportTwist = 51
        Visibility = 60
        LayerLinetype = 61
        Color = 62
        HasSubentities = 66
        ViewportVisibility = 67
        ViewportActive = 68
        ViewportNumber = 69
        Int16 = 70
        ViewMode = 71
        TxtStyleFlags = 71
        RegAppFlags = 71
        CircleSides = 72
        LinetypeAlign = 72
        ViewportZoom = 73
        LinetypePdc = 73
        ViewportIcon = 74
        ViewportSnap = 75
        ViewportGrid = 76
        ViewportSnapStyle = 77
        ViewportSnapPair = 78
        Int32 = 90
        Subclass = 100
        EmbeddedObjectStart = 101
        ControlString = 102
        DimVarHandle = 105
        UcsOrg = 110
        UcsOrientationX = 111
        UcsOrientationY = 112
        XReal = 140
        ViewBrightness = 141
        ViewContrast = 142
        Int64 = 160
        XInt16 = 170
        NormalX = 210
        NormalY = 220
        NormalZ = 230
        XXInt16 = 270
        Int8 = 280
        RenderMode = 281
        Bool = 290
        XTextString = 300
        BinaryChunk = 310
        ArbitraryHandle = 320
        SoftPointerId = 330
        HardPointerId = 340
        SoftOwnershipId = 350
        HardOwnershipId = 360
        LineWeight = 370
        PlotStyleNameType = 380
        PlotStyleNameId = 390
        ExtendedInt16 = 400
        LayoutName = 410
        ColorRgb = 420
        ColorName = 430
        Alpha = 440
        GradientObjType = 450
        GradientPatType = 451
        GradientTintType = 452
        GradientColCount = 453
        GradientAngle = 460
        GradientShift = 461
        GradientTintVal = 462
        GradientColVal = 463
        GradientName = 470
        Comment = 999
        ExtendedDataAsciiString = 1000
        ExtendedDataRegAppName = 1001
        ExtendedDataControlString = 1002
        ExtendedDataLayerName = 1003
        ExtendedDataBinaryChunk = 1004
        ExtendedDataHandle = 1005
        ExtendedDataXCoordinate = 1010
        ExtendedDataWorldXCoordinate = 1011
        ExtendedDataWorldXDisp = 1012
        ExtendedDataWorldXDir = 1013
        ExtendedDataYCoordinate = 1020
        ExtendedDataWorldYCoordinate = 1021
        ExtendedDataWorldYDisp = 1022
        ExtendedDataWorldYDir = 1023
        ExtendedDataZCoordinate = 1030
        ExtendedDataWorldZCoordinate = 1031
        ExtendedDataWorldZDisp = 1032
        ExtendedDataWorldZDir = 1033
        ExtendedDataReal = 1040
        ExtendedDataDist = 1041
        ExtendedDataScale = 1042
        ExtendedDataInteger16 = 1070
        ExtendedDataInteger32 = 1071
        XDataAsciiString = 1000
        XDataRegAppName = 1001
        XDataControlString = 1002
        XDataLayerName = 1003
        XDataBinaryChunk = 1004
        XDataHandle = 1005
        XDataXCoordinate = 1010
        XDataReal = 1040
        XDataDist = 1041
        XDataScale = 1042
        XDataInteger16 = 1070
        XDataInteger32 = 1071
    End Enum

    Public Structure Handle
        Public ReadOnly Property Value As Long
        Public Sub New(value As Long)
            Me.Value = value
        End Sub
        Public Overrides Function ToString() As String
            Return Value.ToString("X")
        End Function
        Public Shared Operator =(a As Handle, b As Handle) As Boolean
            Return a.Value = b.Value
        End Operator
        Public Shared Operator <>(a As Handle, b As Handle) As Boolean
            Return a.Value <> b.Value
        End Operator
    End Structure

    ''' <summary>Names an object of the in-memory database (it holds the object itself).</summary>
    Public Structure ObjectId
        Implements IComparable(Of ObjectId)
        Friend ReadOnly Obj As DBObject
        Friend Sub New(o As DBObject)
            Obj = o
        End Sub
        Public Shared ReadOnly Property Null As ObjectId
            Get
                Return New ObjectId()
            End Get
        End Property
        Public ReadOnly Property IsNull As Boolean
            Get
                Return Obj Is Nothing
            End Get
        End Property
        Public ReadOnly Property IsValid As Boolean
            Get
                Return Obj IsNot Nothing
            End Get
        End Property
        Public ReadOnly Property IsErased As Boolean
            Get
                Return Obj IsNot Nothing AndAlso Obj.IsErased
            End Get
        End Property
        Public ReadOnly Property Handle As Handle
            Get
                If Obj Is Nothing Then Return New Handle(0)
                Return Obj.Handle
            End Get
        End Property
        Public ReadOnly Property Database As Database
            Get
                If Obj Is Nothing Then Return Nothing
                Return Obj.Database
            End Get
        End Property
        Public ReadOnly Property ObjectClass As RXClass
            Get
                If Obj Is Nothing Then Return Nothing
                Return RXClass.GetClass(Obj.GetType())
            End Get
        End Property
        ''' <summary>The object; an erased one only when asked for (else eWasErased, as in the real API).</summary>
        Public Function GetObject(mode As OpenMode) As DBObject
            Return GetObject(mode, False)
        End Function
        ''' <summary>
        ''' The mode is ignored and no transaction needs to be open. In AutoCAD, ObjectId.GetObject
        ''' works only inside an active transaction and opens the object for the given mode.
        ''' </summary>
        Public Function GetObject(mode As OpenMode, openErased As Boolean) As DBObject
            If Obj Is Nothing Then Throw New Runtime.Exception(ErrorStatus.NullObjectId)
            If Obj.IsErased AndAlso Not openErased Then Throw New Runtime.Exception(ErrorStatus.WasErased)
            Return Obj
        End Function
        Public Function GetObject(mode As OpenMode, openErased As Boolean, forceOpenOnLockedLayer As Boolean) As DBObject
            Return GetObject(mode, openErased)
        End Function
        <Obsolete> Public Function Open(mode As OpenMode) As DBObject
            Return GetObject(mode)
        End Function
        <Obsolete> Public Function Open(mode As OpenMode, openErased As Boolean) As DBObject
            Return GetObject(mode, openErased)
        End Function
        Public Function CompareTo(other As ObjectId) As Integer Implements IComparable(Of ObjectId).CompareTo
            Return Handle.Value.CompareTo(other.Handle.Value)
        End Function
        Public Shared Operator =(a As ObjectId, b As ObjectId) As Boolean
            Return a.Obj Is b.Obj
        End Operator
        Public Shared Operator <>(a As ObjectId, b As ObjectId) As Boolean
            Return a.Obj IsNot b.Obj
        End Operator
        Public Overrides Function Equals(obj As Object) As Boolean
            Return TypeOf obj Is ObjectId AndAlso CType(obj, ObjectId).Obj Is Me.Obj
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return If(Obj Is Nothing, 0, Obj.GetHashCode())
        End Function
        Public Overrides Function ToString() As String
            Return "(" & Handle.Value.ToString() & ")"
        End Function
    End Structure

    Public Class ObjectIdCollection
        Inherits DisposableWrapper
        Implements IEnumerable(Of ObjectId)
        Private ReadOnly _list As New List(Of ObjectId)
        Public Sub New()
        End Sub
        Public Sub New(ids() As ObjectId)
            If ids IsNot Nothing Then _list.AddRange(ids)
        End Sub
        Public Function Add(id As ObjectId) As Integer
            _list.Add(id)
            Return _list.Count - 1
        End Function
        Public Sub Insert(index As Integer, id As ObjectId)
            _list.Insert(index, id)
        End Sub
        Public Sub Remove(id As ObjectId)
            _list.Remove(id)
        End Sub
        Public Sub RemoveAt(index As Integer)
            _list.RemoveAt(index)
        End Sub
        Public Sub Clear()
            _list.Clear()
        End Sub
        Public Function Contains(id As ObjectId) As Boolean
            Return _list.Contains(id)
        End Function
        Public Function IndexOf(id As ObjectId) As Integer
            Return _list.IndexOf(id)
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property
        Default Public Property Item(index As Integer) As ObjectId
            Get
                Return _list(index)
            End Get
            Set(value As ObjectId)
                _list(index) = value
            End Set
        End Property
        Public Sub CopyTo(array() As ObjectId, index As Integer)
            _list.CopyTo(array, index)
        End Sub
        Public Function GetEnumerator() As IEnumerator(Of ObjectId) Implements IEnumerable(Of ObjectId).GetEnumerator
            Return _list.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Class DBObjectCollection
        Inherits DisposableWrapper
        Implements IEnumerable(Of DBObject)
        Private ReadOnly _list As New List(Of DBObject)
        Public Function Add(o As DBObject) As Integer
            _list.Add(o)
            Return _list.Count - 1
        End Function
        Public Sub Remove(o As DBObject)
            _list.Remove(o)
        End Sub
        Public Sub RemoveAt(index As Integer)
            _list.RemoveAt(index)
        End Sub
        Public Sub Clear()
            _list.Clear()
        End Sub
        Public Function Contains(o As DBObject) As Boolean
            Return _list.Contains(o)
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return _list.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As DBObject
            Get
                Return _list(index)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of DBObject) Implements IEnumerable(Of DBObject).GetEnumerator
            Return _list.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    Public Structure TypedValue
        Public ReadOnly Property TypeCode As Short
        Public ReadOnly Property Value As Object
        Public Sub New(typeCode As Integer)
            Me.TypeCode = CShort(typeCode)
        End Sub
        Public Sub New(typeCode As Integer, value As Object)
            Me.TypeCode = CShort(typeCode) : Me.Value = value
        End Sub
        Public Overrides Function ToString() As String
            Return "(" & TypeCode & "," & Convert.ToString(Value, Globalization.CultureInfo.InvariantCulture) & ")"
        End Function
        Public Shared Operator =(a As TypedValue, b As TypedValue) As Boolean
            Return a.TypeCode = b.TypeCode AndAlso Object.Equals(a.Value, b.Value)
        End Operator
        Public Shared Operator <>(a As TypedValue, b As TypedValue) As Boolean
            Return Not a = b
        End Operator
    End Structure

    Public Class ResultBuffer
        Inherits DisposableWrapper
        Implements IEnumerable(Of TypedValue)
        Private ReadOnly _list As New List(Of TypedValue)
        Public Sub New()
        End Sub
        Public Sub New(ParamArray values() As TypedValue)
            If values IsNot Nothing Then _list.AddRange(values)
        End Sub
        Public Sub Add(value As TypedValue)
            _list.Add(value)
        End Sub
        Public Sub Add(value As Object)
            _list.Add(CType(value, TypedValue))
        End Sub
        Public Function AsArray() As TypedValue()
            Return _list.ToArray()
        End Function
        Public Function GetEnumerator() As IEnumerator(Of TypedValue) Implements IEnumerable(Of TypedValue).GetEnumerator
            Return _list.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
        Public Overrides Function ToString() As String
            Return String.Join("", _list.Select(Function(t) t.ToString()))
        End Function
        Public Overrides Function Equals(obj As Object) As Boolean
            Dim o = TryCast(obj, ResultBuffer)
            If o Is Nothing Then Return False
            Return o._list.SequenceEqual(_list)
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return _list.Count
        End Function
    End Class

    Public Class ObjectEventArgs
        Inherits EventArgs
        Public ReadOnly Property DBObject As DBObject
        Public Sub New(o As DBObject)
            DBObject = o
        End Sub
    End Class
    Public Delegate Sub ObjectEventHandler(sender As Object, e As ObjectEventArgs)

    Public Class ObjectErasedEventArgs
        Inherits EventArgs
        Public ReadOnly Property DBObject As DBObject
        Public ReadOnly Property Erased As Boolean
        Public Sub New(o As DBObject, erased As Boolean)
            DBObject = o : Me.Erased = erased
        End Sub
    End Class
    Public Delegate Sub ObjectErasedEventHandler(sender As Object, e As ObjectErasedEventArgs)

    ''' <summary>Base of everything kept in the database: id, handle, owner, erase state, xdata.</summary>
    Public MustInherit Class DBObject
        Inherits Drawable
        Friend _db As Database
        Friend _handle As Long
        Friend _owner As ObjectId
        Friend _erased As Boolean
        ''' <summary>
        ''' IsWriteEnabled stays True whatever mode the object was fetched in, and DowngradeOpen
        ''' leaves it so. In AutoCAD, an object opened ForRead reports False and throws
        ''' eNotOpenForWrite when changed.
        ''' </summary>
        Private _writeEnabled As Boolean = True
        ' xdata kept per registered application, in the order the applications were attached.
        Private _xdata As New List(Of KeyValuePair(Of String, List(Of TypedValue)))
        Private _extDict As ObjectId

        Public Event Erased As ObjectErasedEventHandler
        Public Event Modified As EventHandler

        Public ReadOnly Property ObjectId As ObjectId
            Get
                If _db Is Nothing Then Return ObjectId.Null
                Return New ObjectId(Me)
            End Get
        End Property
        Public Overrides ReadOnly Property Id As ObjectId
            Get
                Return ObjectId
            End Get
        End Property
        Public ReadOnly Property Handle As Handle
            Get
                Return New Handle(_handle)
            End Get
        End Property
        Public ReadOnly Property Database As Database
            Get
                Return _db
            End Get
        End Property
        Public Property OwnerId As ObjectId
            Get
                Return _owner
            End Get
            Set(value As ObjectId)
                _owner = value
            End Set
        End Property
        Public ReadOnly Property IsErased As Boolean
            Get
                Return _erased
            End Get
        End Property
        Public ReadOnly Property IsWriteEnabled As Boolean
            Get
                Return _writeEnabled
            End Get
        End Property
        Public Sub UpgradeOpen()
            _writeEnabled = True
        End Sub
        Public Sub DowngradeOpen()
        End Sub
        Public Sub Close()
        End Sub
        Public Sub Cancel()
        End Sub
        Public Sub [Erase]()
            [Erase](True)
        End Sub
        ''' <summary>Erases (or unerases); an object overrule registered for the class decides, and
        ''' an exception from it leaves the object as it was.</summary>
        Public Sub [Erase](eraseIt As Boolean)
            Dim ov = Overrule.Find(Me)
            If ov Is Nothing Then
                EraseCore(eraseIt)
                Return
            End If
            Dim was = _erased
            Try
                ov.Erase(Me, eraseIt)
            Catch
                _erased = was
                Throw
            End Try
        End Sub
        Friend Sub EraseCore(eraseIt As Boolean)
            If _erased = eraseIt Then Return
            _erased = eraseIt
            RaiseEvent Erased(Me, New ObjectErasedEventArgs(Me, eraseIt))
            If _db IsNot Nothing Then _db.OnErased(Me, eraseIt)
        End Sub
        ''' <summary>The extents of an entity; Nothing for other objects.</summary>
        Public Overridable ReadOnly Property Bounds As Nullable(Of Extents3d)
            Get
                Return Nothing
            End Get
        End Property
        Public Property Annotative As AnnotativeStates = AnnotativeStates.NotApplicable
        Public ReadOnly Property PaperOrientation As Boolean
            Get
                Return _paperOrientation
            End Get
        End Property
        Private _paperOrientation As Boolean
        Public Sub SetPaperOrientation(value As Boolean)
            _paperOrientation = value
        End Sub
        ''' <summary>The COM view of the object (its handle as text, its layer).</summary>
        Public ReadOnly Property AcadObject As Object
            Get
                Return New AcadObjectView(Me)
            End Get
        End Property
        ''' <summary>The groups that hold the object (a group is a persistent reactor of its entities).</summary>
        Public Function GetPersistentReactorIds() As ObjectIdCollection
            ' Only groups in the group dictionary are returned. In AutoCAD, the list holds every
            ' persistent reactor, such as the dictionary that owns the object.
            Dim c As New ObjectIdCollection()
            If _db Is Nothing OrElse _db.GroupDictionaryId.IsNull Then Return c
            For Each e As DBDictionaryEntry In CType(_db.GroupDictionaryId.Obj, DBDictionary)
                Dim g = TryCast(e.Value.Obj, Group)
                If g IsNot Nothing AndAlso g.IndexOf(ObjectId) >= 0 Then c.Add(g.ObjectId)
            Next
            Return c
        End Function
        Public Function GetField() As ObjectId
            Return ObjectId.Null
        End Function
        Public Overrides Function Clone() As Object
            Dim c = CType(MemberwiseClone(), DBObject)
            c._db = Nothing : c._handle = 0 : c._owner = ObjectId.Null : c._erased = False
            c.CopyXDataFrom(Me)
            c.CloneParts(Me)
            Return c
        End Function
        ''' <summary>Deep-copies the reference parts of a clone.</summary>
        Friend Overridable Sub CloneParts(source As DBObject)
        End Sub
        Private Sub CopyXDataFrom(source As DBObject)
            Dim own = New List(Of KeyValuePair(Of String, List(Of TypedValue)))
            For Each kv In source._xdata
                own.Add(New KeyValuePair(Of String, List(Of TypedValue))(kv.Key, New List(Of TypedValue)(kv.Value)))
            Next
            _xdata = own
        End Sub

        ''' <summary>All xdata: (1001 app) followed by that application's values, app after app.</summary>
        Public Property XData As ResultBuffer
            Get
                If _xdata.Count = 0 Then Return Nothing
                Dim rb As New ResultBuffer()
                For Each kv In _xdata
                    rb.Add(New TypedValue(DxfCode.ExtendedDataRegAppName, kv.Key))
                    For Each tv In kv.Value
                        rb.Add(tv)
                    Next
                Next
                Return rb
            End Get
            Set(value As ResultBuffer)
                If value Is Nothing Then Return
                Dim app As String = Nothing
                Dim values As List(Of TypedValue) = Nothing
                For Each tv In value
                    If tv.TypeCode = DxfCode.ExtendedDataRegAppName Then
                        If app IsNot Nothing Then SetAppXData(app, values)
                        app = CStr(tv.Value)
                        values = New List(Of TypedValue)
                    ElseIf values IsNot Nothing Then
                        values.Add(tv)
                    End If
                Next
                If app IsNot Nothing Then SetAppXData(app, values)
            End Set
        End Property
        ''' <summary>An application given with no values loses its xdata, as in the real API.</summary>
        Private Sub SetAppXData(app As String, values As List(Of TypedValue))
            Dim i = _xdata.FindIndex(Function(kv) String.Equals(kv.Key, app, StringComparison.OrdinalIgnoreCase))
            If values.Count = 0 Then
                If i >= 0 Then _xdata.RemoveAt(i)
            ElseIf i >= 0 Then
                _xdata(i) = New KeyValuePair(Of String, List(Of TypedValue))(_xdata(i).Key, values)
            Else
                _xdata.Add(New KeyValuePair(Of String, List(Of TypedValue))(app, values))
            End If
        End Sub
        Public Function GetXDataForApplication(applicationName As String) As ResultBuffer
            For Each kv In _xdata
                If String.Equals(kv.Key, applicationName, StringComparison.OrdinalIgnoreCase) Then
                    Dim rb As New ResultBuffer(New TypedValue(DxfCode.ExtendedDataRegAppName, kv.Key))
                    For Each tv In kv.Value
                        rb.Add(tv)
                    Next
                    Return rb
                End If
            Next
            Return Nothing
        End Function
        Protected Sub OnModified()
            RaiseEvent Modified(Me, EventArgs.Empty)
        End Sub
        ''' <summary>One line for the host's listing of committed objects.</summary>
        Friend Overridable Function Describe() As String
            Return Me.GetType().Name
        End Function
    End Class

    Public Class Overrule
        Inherits RXObject
        Private Shared ReadOnly Registered As New List(Of KeyValuePair(Of RXClass, Overrule))
        Public Shared Property Overruling As Boolean
        Public Shared Sub AddOverrule(targetClass As RXClass, overrule As Overrule, addAtHead As Boolean)
            Dim kv As New KeyValuePair(Of RXClass, Overrule)(targetClass, overrule)
            If addAtHead Then Registered.Insert(0, kv) Else Registered.Add(kv)
        End Sub
        Public Shared Sub RemoveOverrule(targetClass As RXClass, overrule As Overrule)
            Registered.RemoveAll(Function(kv) kv.Key Is targetClass AndAlso kv.Value Is overrule)
        End Sub
        Friend Shared Function Find(o As DBObject) As ObjectOverrule
            If Not Overruling Then Return Nothing
            Dim c = RXClass.GetClass(o.GetType())
            For Each kv In Registered
                If c.IsDerivedFrom(kv.Key) AndAlso TypeOf kv.Value Is ObjectOverrule Then Return CType(kv.Value, ObjectOverrule)
            Next
            Return Nothing
        End Function
    End Class

    Public Class ObjectOverrule
        Inherits Overrule
        Public Overridable Sub [Erase](dbObject As DBObject, erasing As Boolean)
            dbObject.EraseCore(erasing)
        End Sub
        ''' <summary>
        ''' Open, Close and Cancel on an overrule are never called by this stub, and DBObject.Close
        ''' and Cancel are empty. AutoCAD calls them when an object of an overruled class is opened,
        ''' closed or cancelled.
        ''' </summary>
        Public Overridable Sub Open(dbObject As DBObject, mode As OpenMode)
        End Sub
        Public Overridable Sub Close(dbObject As DBObject)
        End Sub
        Public Overridable Sub Cancel(dbObject As DBObject)
        End Sub
    End Class

    Public Class AcadObjectView
        Private ReadOnly _o As DBObject
        Friend Sub New(o As DBObject)
            _o = o
        End Sub
        Public ReadOnly Property Handle As String
            Get
                Return _o.Handle.ToString()
            End Get
        End Property
        Public ReadOnly Property Layer As String
            Get
                Dim e = TryCast(_o, Entity)
                Return If(e Is Nothing, "", e.Layer)
            End Get
        End Property
    End Class

    Public Class IdMapping
        Inherits DisposableWrapper
    End Class

    Public Enum DuplicateRecordCloning
        NotApplicable = 0
        Ignore = 1
        Replace = 2
        XrefMangleName = 3
        MangleName = 4
        Merge = 5
        MustBeUnique = 6
    End Enum

    Public Class Drawable
        Inherits RXObject
        Public Overridable ReadOnly Property Id As ObjectId
            Get
                Return ObjectId.Null
            End Get
        End Property
    End Class

    Public Class Xrecord
        Inherits DBObject
        Public Property Data As ResultBuffer
    End Class

    Public Class HostApplicationServices
        Public Shared Property WorkingDatabase As Database
            Get
                If _working IsNot Nothing Then Return _working
                Dim d = Global.Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
                Return If(d Is Nothing, Nothing, d.Database)
            End Get
            Set(value As Database)
                _working = value
            End Set
        End Property
        Private Shared _working As Database
        Public Shared ReadOnly Property Current As HostApplicationServices = New HostApplicationServices()
    End Class
    Public Enum FindFileHint
        [Default] = 0
        FontFile = 1
        CompiledShapeFile = 2
        TrueTypeFontFile = 3
        EmbeddedImageFile = 4
        XRefDrawing = 5
    End Enum

End Namespace
