' Stand-in for Autodesk.AutoCAD.Runtime (acdbmgd/accoremgd): command and Lisp attributes, the
' extension-application contract, RX classes, the API's exception and the progress meter.
Imports System.Reflection

Namespace Autodesk.AutoCAD.Runtime

    <Flags>
    Public Enum CommandFlags
        Modal = 0
        Transparent = 1
        UsePickSet = 2
        Redraw = 4
        NoPerspective = 8
        NoMultiple = 16
        NoTileMode = 32
        NoPaperSpace = 64
        NoOem = 256
        Undefined = 512
        InProgress = 1024
        Defun = 2048
        NoUndoMarker = 4096
        NoNewStack = 65536
        NoInternalLock = 131072
        DocReadLock = 524288
        DocExclusiveLock = 1048576
        Session = 2097152
        Interruptible = 4194304
        NoHistory = 8388608
        NoBlockEditor = 33554432
        NoActionRecording = 67108864
        ActionMacro = 134217728
    End Enum

    <AttributeUsage(AttributeTargets.Method, AllowMultiple:=True)>
    Public Class CommandMethodAttribute
        Inherits Attribute
        Public ReadOnly Property GroupName As String
        Public ReadOnly Property GlobalName As String
        Public ReadOnly Property LocalizedNameId As String
        Public ReadOnly Property Flags As CommandFlags
        Public Sub New(globalName As String)
            Me.GlobalName = globalName
        End Sub
        Public Sub New(globalName As String, flags As CommandFlags)
            Me.GlobalName = globalName : Me.Flags = flags
        End Sub
        Public Sub New(groupName As String, globalName As String, flags As CommandFlags)
            Me.GroupName = groupName : Me.GlobalName = globalName : Me.Flags = flags
        End Sub
        Public Sub New(groupName As String, globalName As String, localizedNameId As String, flags As CommandFlags)
            Me.GroupName = groupName : Me.GlobalName = globalName : Me.LocalizedNameId = localizedNameId : Me.Flags = flags
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Method, AllowMultiple:=True)>
    Public Class LispFunctionAttribute
        Inherits Attribute
        Public ReadOnly Property GlobalName As String
        Public ReadOnly Property LocalizedNameId As String
        Public Sub New(globalName As String)
            Me.GlobalName = globalName
        End Sub
        Public Sub New(globalName As String, localizedNameId As String)
            Me.GlobalName = globalName : Me.LocalizedNameId = localizedNameId
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Assembly, AllowMultiple:=True)>
    Public Class CommandClassAttribute
        Inherits Attribute
        Public ReadOnly Property Type As Type
        Public Sub New(type As Type)
            Me.Type = type
        End Sub
    End Class

    <AttributeUsage(AttributeTargets.Assembly)>
    Public Class ExtensionApplicationAttribute
        Inherits Attribute
        Public ReadOnly Property Type As Type
        Public Sub New(type As Type)
            Me.Type = type
        End Sub
    End Class

    Public Interface IExtensionApplication
        Sub Initialize()
        Sub Terminate()
    End Interface

    Public Enum LispDataType
        None = 5000
        [Double] = 5001
        Point2d = 5002
        Int16 = 5003
        Angle = 5004
        Text = 5005
        ObjectId = 5006
        SelectionSet = 5007
        Orientation = 5008
        Point3d = 5009
        Int32 = 5010
        Void = 5014
        ListBegin = 5016
        ListEnd = 5017
        DottedPair = 5018
        Nil = 5019
        DxfEndOfList = 5020
        T_atom = 5021
    End Enum

    Public Enum ErrorStatus
        OK = 0
        NotImplementedYet = 1
        NotApplicable = 2
        InvalidInput = 3
        AmbiguousInput = 4
        AmbiguousOutput = 5
        OutOfMemory = 6
        BufferTooSmall = 7
        InvalidOpenState = 8
        EntityInInactiveLayout = 9
        HandleExists = 10
        NullHandle = 11
        BrokenHandle = 12
        UnknownHandle = 13
        HandleInUse = 14
        NullObjectPointer = 15
        NullObjectId = 16
        NullBlockName = 17
        ContainerNotEmpty = 18
        NullEntityPointer = 20
        IllegalEntityType = 21
        KeyNotFound = 22
        DuplicateKey = 23
        InvalidIndex = 24
        DuplicateIndex = 25
        AlreadyInDb = 26
        OutOfDisk = 27
        DeletedEntry = 28
        NegativeValueNotAllowed = 29
        InvalidExtents = 30
        InvalidAdsName = 31
        InvalidSymbolTableName = 32
        InvalidKey = 33
        WrongObjectType = 34
        WrongDatabase = 35
        ObjectToBeDeleted = 36
        InvalidDwgVersion = 37
        AnonymousEntry = 38
        IllegalReplacement = 39
        EndOfObject = 40
        EndOfFile = 41
        IsReading = 42
        IsWriting = 43
        NotOpenForRead = 44
        NotOpenForWrite = 45
        NotThatKindOfClass = 46
        InvalidBlockName = 47
        MissingDxfField = 48
        DuplicateDxfField = 49
        InvalidDxfCode = 50
        InvalidResBuf = 51
        BadDxfSequence = 52
        FilerError = 53
        VertexAfterFace = 54
        InvalidFaceVertexIndex = 55
        InvalidMeshVertexIndex = 56
        OtherObjectsBusy = 57
        MustFirstAddBlockToDb = 58
        CannotNestBlockDefs = 59
        DwgRecoveredOK = 60
        DwgNotRecoverable = 61
        DxfPartiallyRead = 62
        DxfReadAborted = 63
        DxbPartiallyRead = 64
        DwgCRCDoesNotMatch = 65
        DwgSentinelDoesNotMatch = 66
        DwgObjectImproperlyRead = 67
        NoInputFiler = 68
        DwgNeedsAFullSave = 69
        DxbReadAborted = 70
        FileLockedByACAD = 71
        FileAccessErr = 72
        FileSystemErr = 73
        FileInternalErr = 74
        FileTooManyOpen = 75
        FileNotFound = 76
        DwkLockFileFound = 77
        WasErased = 78
        PermanentlyErased = 79
        WasOpenForRead = 80
        WasOpenForWrite = 81
        WasOpenForUndo = 82
        WasNotifying = 83
        WasOpenForNotify = 84
        OnLockedLayer = 85
        MustOpenThruOwner = 86
        SubentitiesStillOpen = 87
        AtMaxReaders = 88
        IsWriteProtected = 89
        IsXRefObject = 90
        NotAnEntity = 91
        HadMultipleReaders = 92
        DuplicateRecordName = 93
        XRefDependent = 94
        SelfReference = 95
        MissingSymbol = 96
        UserBreak = 97
        NotInDatabase = 100
        LockViolation = 101
        InvalidContext = 170
        RegappIdNotFound = 201
        NotInitializedYet = 365
        DwgNeedsRecovery = 366
        UndefinedShapeName = 406
        InvalidLayer = 415
        NoDocument = 446
    End Enum

    ''' <summary>The API's own exception, with its error status.</summary>
    Public Class Exception
        Inherits System.Exception
        Public ReadOnly Property ErrorStatus As ErrorStatus
        Public Sub New()
            Me.New(ErrorStatus.OK)
        End Sub
        Public Sub New(status As ErrorStatus)
            MyBase.New("e" & status.ToString())
            ErrorStatus = status
        End Sub
        Public Sub New(status As ErrorStatus, message As String)
            MyBase.New(message)
            ErrorStatus = status
        End Sub
    End Class

    Public Class DisposableWrapper
        Implements IDisposable
        Public ReadOnly Property IsDisposed As Boolean
        Public Sub Dispose() Implements IDisposable.Dispose
            _IsDisposed = True
            OnDispose()
        End Sub
        Protected Overridable Sub OnDispose()
        End Sub
    End Class

    Public Class RXObject
        Inherits DisposableWrapper
        Public Shared Function GetClass(type As Type) As RXClass
            Return RXClass.GetClass(type)
        End Function
        Public Overridable Function GetRXClass() As RXClass
            Return RXClass.GetClass(Me.GetType())
        End Function
        Public Overridable Function Clone() As Object
            Return MemberwiseClone()
        End Function
    End Class

    ''' <summary>Run-time class of an API type: AcDb name and DXF name.</summary>
    Public Class RXClass
        Inherits RXObject
        Private Shared ReadOnly Classes As New Dictionary(Of Type, RXClass)
        Private ReadOnly _type As Type
        Private Sub New(type As Type)
            _type = type
        End Sub
        Public Shared Function GetClass(type As Type) As RXClass
            SyncLock Classes
                Dim c As RXClass = Nothing
                If Not Classes.TryGetValue(type, c) Then
                    c = New RXClass(type)
                    Classes(type) = c
                End If
                Return c
            End SyncLock
        End Function
        Public ReadOnly Property Name As String
            Get
                ' The name comes only from the managed type name with a leading DB removed, so
                ' Line gives AcDbLine but Polyline2d gives AcDbPolyline2d, where AutoCAD reports
                ' AcDb2dPolyline.
                Dim n = _type.Name
                If n.StartsWith("DB") Then n = n.Substring(2)
                Return "AcDb" & n
            End Get
        End Property
        Public ReadOnly Property DxfName As String
            Get
                Dim f = _type.GetField("DxfTypeName", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.FlattenHierarchy)
                If f IsNot Nothing Then Return CStr(f.GetValue(Nothing))
                Return _type.Name.ToUpperInvariant()
            End Get
        End Property
        Public ReadOnly Property AppName As String
            Get
                Return "ObjectDBX Classes"
            End Get
        End Property
        Public Shared Operator =(a As RXClass, b As RXClass) As Boolean
            Return a Is b
        End Operator
        Public Shared Operator <>(a As RXClass, b As RXClass) As Boolean
            Return a IsNot b
        End Operator
        Public Function IsDerivedFrom(other As RXClass) As Boolean
            Return other IsNot Nothing AndAlso other._type.IsAssignableFrom(_type)
        End Function
        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Public Class ProgressMeter
        Inherits DisposableWrapper
        Private _limit As Integer
        Private _pos As Integer
        ''' <summary>
        ''' This progress meter shows nothing on screen: Start without text does nothing, Start with
        ''' text only prints it, and SetLimit, MeterProgress and Stop only keep counters, whereas
        ''' AutoCAD draws and advances a progress bar on the status bar.
        ''' </summary>
        Public Sub Start()
        End Sub
        Public Sub Start(displayString As String)
            AutoCADHost.Host.Print(displayString)
        End Sub
        Public Sub SetLimit(max As Integer)
            _limit = max
        End Sub
        Public Sub MeterProgress()
            _pos += 1
        End Sub
        Public Sub [Stop]()
            _pos = 0
        End Sub
    End Class

    Public Class Interop
        ''' <summary>
        ''' Check returns any value unchanged, whereas AutoCAD's Interop.Check throws its Runtime
        ''' exception when the value is an error status other than OK.
        ''' </summary>
        Public Shared Function Check(returnValue As Integer) As Integer
            Return returnValue
        End Function
    End Class

End Namespace
