' Stand-in for the symbol tables, dictionaries and groups of Autodesk.AutoCAD.DatabaseServices
' (acdbmgd): named records kept in memory in the order they were added.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors

Namespace Autodesk.AutoCAD.DatabaseServices

    Public Class SymbolTableEnumerator
        Implements IEnumerator(Of ObjectId)
        Private ReadOnly _ids As List(Of ObjectId)
        Private _i As Integer = -1
        Friend Sub New(ids As IEnumerable(Of ObjectId))
            _ids = ids.ToList()
        End Sub
        Public ReadOnly Property Current As ObjectId Implements IEnumerator(Of ObjectId).Current
            Get
                Return _ids(_i)
            End Get
        End Property
        Private ReadOnly Property Current1 As Object Implements IEnumerator.Current
            Get
                Return Current
            End Get
        End Property
        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            _i += 1
            Return _i < _ids.Count
        End Function
        Public Sub Reset() Implements IEnumerator.Reset
            _i = -1
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public MustInherit Class SymbolTable
        Inherits DBObject
        Implements IEnumerable(Of ObjectId), IOwnerOfChildren
        Friend ReadOnly Records As New List(Of SymbolTableRecord)

        Private Function Find(name As String) As SymbolTableRecord
            Return Records.FirstOrDefault(Function(r) Not r.IsErased AndAlso String.Equals(r.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function
        Public Function Has(key As String) As Boolean
            Return Find(key) IsNot Nothing
        End Function
        Public Function Has(key As ObjectId) As Boolean
            Return Records.Any(Function(r) r.ObjectId = key AndAlso Not r.IsErased)
        End Function
        Default Public ReadOnly Property Item(key As String) As ObjectId
            Get
                Dim r = Find(key)
                If r Is Nothing Then Throw New Runtime.Exception(ErrorStatus.KeyNotFound)
                Return r.ObjectId
            End Get
        End Property
        Public Function Add(value As SymbolTableRecord) As ObjectId
            Return AddRecord(value)
        End Function
        Friend Function AddRecord(value As SymbolTableRecord) As ObjectId
            If String.IsNullOrEmpty(value.Name) Then Throw New Runtime.Exception(ErrorStatus.InvalidInput)
            If Has(value.Name) Then Throw New Runtime.Exception(ErrorStatus.DuplicateRecordName)
            Records.Add(value)
            Database.AddObject(value, ObjectId)
            Return value.ObjectId
        End Function
        Friend Sub RemoveChild(o As DBObject) Implements IOwnerOfChildren.RemoveChild
            Records.Remove(TryCast(o, SymbolTableRecord))
        End Sub
        ''' <summary>
        ''' IncludingErased gives back this same table, so enumerating it still skips erased
        ''' records; in AutoCAD it gives a view whose enumeration includes erased records.
        ''' </summary>
        Public ReadOnly Property IncludingErased As SymbolTable
            Get
                Return Me
            End Get
        End Property
        Public Function GetEnumerator() As SymbolTableEnumerator
            Return New SymbolTableEnumerator(Records.Where(Function(r) Not r.IsErased).Select(Function(r) r.ObjectId))
        End Function
        Private Function GetEnumerator1() As IEnumerator(Of ObjectId) Implements IEnumerable(Of ObjectId).GetEnumerator
            Return GetEnumerator()
        End Function
        Private Function GetEnumerator2() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public MustInherit Class SymbolTableRecord
        Inherits DBObject
        Private _name As String = ""
        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
            End Set
        End Property
        Friend Overrides Function Describe() As String
            Return Me.GetType().Name & " " & Name
        End Function
    End Class

    Public Class BlockTable
        Inherits SymbolTable
    End Class

    Public Class BlockTableRecord
        Inherits SymbolTableRecord
        Implements IEnumerable(Of ObjectId), IOwnerOfChildren
        Public Const ModelSpace As String = "*Model_Space"
        Public Const PaperSpace As String = "*Paper_Space"
        Friend ReadOnly Entities As New List(Of Entity)
        Public Property Origin As Point3d
        Public Property Comments As String = ""
        Public Property PathName As String = ""
        Public Property Units As UnitsValue = UnitsValue.Undefined
        Public Property LayoutId As ObjectId
        Public Property BlockScaling As BlockScaling
        Public Property PreviewIcon As System.Drawing.Bitmap
        Public Property IsDynamicBlock As Boolean

        Public ReadOnly Property IsLayout As Boolean
            Get
                Return Name.StartsWith("*Model_Space", StringComparison.OrdinalIgnoreCase) OrElse Name.StartsWith("*Paper_Space", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property
        Public ReadOnly Property IsAnonymous As Boolean
            Get
                Return Name.StartsWith("*") AndAlso Not IsLayout
            End Get
        End Property

        Public Function AppendEntity(entity As Entity) As ObjectId
            If Database Is Nothing Then Throw New Runtime.Exception(ErrorStatus.NotInDatabase)
            Entities.Add(entity)
            Database.AddObject(entity, ObjectId)
            entity.OnAppended()
            ' Appended outside any transaction: it is in the drawing at once.
            If Database.Transactions.Count = 0 Then AutoCADHost.Host.ReportCommitted({entity})
            Return entity.ObjectId
        End Function
        Friend Sub RemoveChild(o As DBObject) Implements IOwnerOfChildren.RemoveChild
            Entities.Remove(TryCast(o, Entity))
        End Sub
        ''' <summary>
        ''' Returns this same record, so enumerating it still skips erased entities; in AutoCAD,
        ''' IncludingErased enumerates erased entities too.
        ''' </summary>
        Public ReadOnly Property IncludingErased As BlockTableRecord
            Get
                Return Me
            End Get
        End Property
        Public Shadows Function GetEnumerator() As BlockTableRecordEnumerator
            Return New BlockTableRecordEnumerator(Entities.Where(Function(e) Not e.IsErased).Select(Function(e) e.ObjectId))
        End Function
        Private Function GetEnumerator1() As IEnumerator(Of ObjectId) Implements IEnumerable(Of ObjectId).GetEnumerator
            Return GetEnumerator()
        End Function
        Private Function GetEnumerator2() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
        Friend Overrides Function Describe() As String
            Return "Block " & Name & " (" & Entities.Count & " entities)"
        End Function
    End Class

    Public Class BlockTableRecordEnumerator
        Inherits SymbolTableEnumerator
        Friend Sub New(ids As IEnumerable(Of ObjectId))
            MyBase.New(ids)
        End Sub
    End Class

    Public Enum BlockScaling
        Any = 0
        Uniform = 1
    End Enum

    Public Class LayerTable
        Inherits SymbolTable
    End Class

    Public Class LayerTableRecord
        Inherits SymbolTableRecord
        Public Property Color As Color = Color.FromColorIndex(ColorMethod.ByAci, 7)
        Public Property IsOff As Boolean
        Public Property IsFrozen As Boolean
        Public Property IsLocked As Boolean
        Public Property LinetypeObjectId As ObjectId
        Public Property LineWeight As LineWeight = LineWeight.ByLineWeightDefault
        Public Property Description As String = ""
        Public Property Transparency As Transparency
        Public Property PlotStyleName As String = "Normal"
    End Class

    Public Class TextStyleTable
        Inherits SymbolTable
    End Class

    Public Class TextStyleTableRecord
        Inherits SymbolTableRecord
        Public Property FileName As String = ""
        Public Property BigFontFileName As String = ""
        Public Property TextSize As Double
        Public Property XScale As Double = 1
        Public Property ObliquingAngle As Double
        Public Property PriorSize As Double = 2.5
        Public Property IsShapeFile As Boolean
        Public Property IsVertical As Boolean
        Public Property FlagBits As Byte
        Public Property Font As GraphicsInterface.FontDescriptor = New GraphicsInterface.FontDescriptor("", False, False, 0, 0)
    End Class

    Public Enum AnnotativeStates
        NotApplicable = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Class LinetypeTable
        Inherits SymbolTable
    End Class

    Public Class LinetypeTableRecord
        Inherits SymbolTableRecord
        Public Property AsciiDescription As String = ""
        Public Property Comments As String = ""
    End Class

    Public Class RegAppTable
        Inherits SymbolTable
    End Class

    Public Class RegAppTableRecord
        Inherits SymbolTableRecord
    End Class

    Public Class ViewTable
        Inherits SymbolTable
    End Class

    Public Class AbstractViewTableRecord
        Inherits SymbolTableRecord
        Public Property CenterPoint As Point2d
        Public Property Height As Double = 297
        Public Property Width As Double = 420
        Public Property Target As Point3d
        Public Property ViewDirection As Vector3d = Vector3d.ZAxis
        Public Property ViewTwist As Double
    End Class

    Public Class ViewTableRecord
        Inherits AbstractViewTableRecord
    End Class

    Public Class ViewportTable
        Inherits SymbolTable
    End Class

    Public Class ViewportTableRecord
        Inherits AbstractViewTableRecord
    End Class

    Public Class UcsTable
        Inherits SymbolTable
    End Class

    Public Class UcsTableRecord
        Inherits SymbolTableRecord
        Public Property Origin As Point3d
        Public Property XAxis As Vector3d = Vector3d.XAxis
        Public Property YAxis As Vector3d = Vector3d.YAxis
    End Class

    Public Class DimStyleTable
        Inherits SymbolTable
    End Class

    Public Class DimStyleTableRecord
        Inherits SymbolTableRecord
        Public Property Dimscale As Double = 1
    End Class

    Public Structure DBDictionaryEntry
        Public ReadOnly Property Key As String
        Public ReadOnly Property Value As ObjectId
        Public Sub New(key As String, value As ObjectId)
            Me.Key = key : Me.Value = value
        End Sub
    End Structure

    Public Class DbDictionaryEnumerator
        Implements IDictionaryEnumerator, IEnumerator(Of DBDictionaryEntry)
        Private ReadOnly _items As List(Of DBDictionaryEntry)
        Private _i As Integer = -1
        Friend Sub New(items As List(Of DBDictionaryEntry))
            _items = items
        End Sub
        Public ReadOnly Property Current As DBDictionaryEntry Implements IEnumerator(Of DBDictionaryEntry).Current
            Get
                Return _items(_i)
            End Get
        End Property
        Private ReadOnly Property Current1 As Object Implements IEnumerator.Current
            Get
                Return Current
            End Get
        End Property
        Public ReadOnly Property Entry As DictionaryEntry Implements IDictionaryEnumerator.Entry
            Get
                Return New DictionaryEntry(Current.Key, Current.Value)
            End Get
        End Property
        Public ReadOnly Property Key As Object Implements IDictionaryEnumerator.Key
            Get
                Return Current.Key
            End Get
        End Property
        Public ReadOnly Property Value As Object Implements IDictionaryEnumerator.Value
            Get
                Return Current.Value
            End Get
        End Property
        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            _i += 1
            Return _i < _items.Count
        End Function
        Public Sub Reset() Implements IEnumerator.Reset
            _i = -1
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class DBDictionary
        Inherits DBObject
        Implements IEnumerable(Of DBDictionaryEntry), IOwnerOfChildren
        Private ReadOnly _items As New List(Of KeyValuePair(Of String, DBObject))
        Private Function IndexOfKey(key As String) As Integer
            Return _items.FindIndex(Function(kv) String.Equals(kv.Key, key, StringComparison.OrdinalIgnoreCase) AndAlso Not kv.Value.IsErased)
        End Function
        Public Function Contains(entryName As String) As Boolean
            Return IndexOfKey(entryName) >= 0
        End Function
        Public Function Contains(id As ObjectId) As Boolean
            Return _items.Any(Function(kv) kv.Value.ObjectId = id AndAlso Not kv.Value.IsErased)
        End Function
        Public Function GetAt(entryName As String) As ObjectId
            Dim i = IndexOfKey(entryName)
            If i < 0 Then Throw New Runtime.Exception(ErrorStatus.KeyNotFound)
            Return _items(i).Value.ObjectId
        End Function
        Default Public ReadOnly Property Item(entryName As String) As ObjectId
            Get
                Return GetAt(entryName)
            End Get
        End Property
        Public Function SetAt(searchKey As String, newValue As DBObject) As ObjectId
            If searchKey = "*" OrElse searchKey = "*A" Then searchKey = "*A" & (_items.Count + 1)
            If newValue.Database Is Nothing Then Database.AddObject(newValue, ObjectId) Else newValue._owner = ObjectId
            Dim i = IndexOfKey(searchKey)
            Dim kv As New KeyValuePair(Of String, DBObject)(searchKey, newValue)
            If i >= 0 Then _items(i) = kv Else _items.Add(kv)
            Dim g = TryCast(newValue, Group)
            If g IsNot Nothing Then g.NameInDictionary = searchKey
            Return newValue.ObjectId
        End Function
        ''' <summary>
        ''' Is a Sub in this stub and returns nothing, whereas AutoCAD's Remove by name returns the
        ''' ObjectId of the removed entry.
        ''' </summary>
        Public Sub Remove(entryName As String)
            Dim i = IndexOfKey(entryName)
            If i < 0 Then Throw New Runtime.Exception(ErrorStatus.KeyNotFound)
            _items.RemoveAt(i)
        End Sub
        Public Sub Remove(id As ObjectId)
            _items.RemoveAll(Function(kv) kv.Value.ObjectId = id)
        End Sub
        Public Sub SetName(oldName As String, newName As String)
            Dim i = IndexOfKey(oldName)
            _items(i) = New KeyValuePair(Of String, DBObject)(newName, _items(i).Value)
        End Sub
        Friend Sub RemoveChild(o As DBObject) Implements IOwnerOfChildren.RemoveChild
            _items.RemoveAll(Function(kv) kv.Value Is o)
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return _items.Where(Function(kv) Not kv.Value.IsErased).Count()
            End Get
        End Property
        ''' <summary>
        ''' Returns this same dictionary, so erased entries stay hidden from enumeration and Count;
        ''' in AutoCAD, IncludingErased shows them.
        ''' </summary>
        Public ReadOnly Property IncludingErased As DBDictionary
            Get
                Return Me
            End Get
        End Property
        Public Function GetEnumerator() As DbDictionaryEnumerator
            Return New DbDictionaryEnumerator(_items.Where(Function(kv) Not kv.Value.IsErased).Select(Function(kv) New DBDictionaryEntry(kv.Key, kv.Value.ObjectId)).ToList())
        End Function
        Private Function GetEnumerator1() As IEnumerator(Of DBDictionaryEntry) Implements IEnumerable(Of DBDictionaryEntry).GetEnumerator
            Return GetEnumerator()
        End Function
        Private Function GetEnumerator2() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>A named (or anonymous) set of entities, kept in the group dictionary.</summary>
    Public Class Group
        Inherits DBObject
        Private _ids As New List(Of ObjectId)
        Friend NameInDictionary As String = ""
        Public Property Description As String = ""
        Public Property Selectable As Boolean = True
        Public Sub New()
        End Sub
        Public Sub New(grpDesc As String, selectable As Boolean)
            Description = grpDesc : Me.Selectable = selectable
        End Sub
        Public Property Name As String
            Get
                Return NameInDictionary
            End Get
            Set(value As String)
                Dim d = TryCast(OwnerId.Obj, DBDictionary)
                If d IsNot Nothing AndAlso NameInDictionary <> "" Then d.SetName(NameInDictionary, value)
                NameInDictionary = value
            End Set
        End Property
        Public ReadOnly Property IsAnonymous As Boolean
            Get
                Return NameInDictionary.StartsWith("*")
            End Get
        End Property
        Public ReadOnly Property NumEntities As Integer
            Get
                Return LiveIds.Count
            End Get
        End Property
        Private Function LiveIds() As List(Of ObjectId)
            Return _ids.Where(Function(i) Not i.IsErased).ToList()
        End Function
        Public Sub Append(id As ObjectId)
            If Not _ids.Contains(id) Then _ids.Add(id)
        End Sub
        Public Sub Append(ids As ObjectIdCollection)
            For Each i In ids
                Append(i)
            Next
        End Sub
        Public Sub InsertAt(index As Integer, id As ObjectId)
            If _ids.Contains(id) Then Return
            _ids.Insert(Math.Min(index, _ids.Count), id)
        End Sub
        Public Sub InsertAt(index As Integer, ids As ObjectIdCollection)
            For Each i In ids
                InsertAt(index, i) : index += 1
            Next
        End Sub
        Public Sub Remove(id As ObjectId)
            _ids.Remove(id)
        End Sub
        Public Sub RemoveAt(index As Integer)
            _ids.RemoveAt(index)
        End Sub
        Public Sub Clear()
            _ids.Clear()
        End Sub
        Public Function Has(entity As Entity) As Boolean
            Return _ids.Contains(entity.ObjectId)
        End Function
        Public Function GetAllEntityIds() As ObjectId()
            Return LiveIds.ToArray()
        End Function
        Public Function IndexOf(id As ObjectId) As Integer
            Return _ids.IndexOf(id)
        End Function
        Public Sub Reverse()
            _ids.Reverse()
        End Sub
        Friend Overrides Sub CloneParts(source As DBObject)
            _ids = New List(Of ObjectId)(CType(source, Group)._ids)
        End Sub
        Friend Overrides Function Describe() As String
            Return "Group " & Name & " (" & NumEntities & " entities)"
        End Function
    End Class

    Public Class Layout
        Inherits DBObject
        Public Property LayoutName As String = ""
        Public Property BlockTableRecordId As ObjectId
    End Class

    ''' <summary>
    ''' Has no members here beyond Current; AutoCAD's LayoutManager also creates, renames, deletes
    ''' and switches layouts.
    ''' </summary>
    Public Class LayoutManager
        Public Shared ReadOnly Property Current As New LayoutManager()
    End Class

End Namespace

Namespace Autodesk.AutoCAD.GraphicsInterface
    Public Structure FontDescriptor
        Public ReadOnly Property TypeFace As String
        Public ReadOnly Property Bold As Boolean
        Public ReadOnly Property Italic As Boolean
        Public ReadOnly Property CharacterSet As Integer
        Public ReadOnly Property PitchAndFamily As Integer
        Public Sub New(typeFace As String, bold As Boolean, italic As Boolean, characterSet As Integer, pitchAndFamily As Integer)
            Me.TypeFace = typeFace : Me.Bold = bold : Me.Italic = italic : Me.CharacterSet = characterSet : Me.PitchAndFamily = pitchAndFamily
        End Sub
    End Structure
End Namespace
