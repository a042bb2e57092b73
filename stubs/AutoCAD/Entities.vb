' Stand-in for the entities of Autodesk.AutoCAD.DatabaseServices (acdbmgd) that the code draws
' and reads: plain geometry with layer, colour and linetype, extents and transforms.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors

Namespace Autodesk.AutoCAD.DatabaseServices

    Public Enum LineWeight
        ByLayer = -1
        ByBlock = -2
        ByLineWeightDefault = -3
        LineWeight000 = 0
        LineWeight005 = 5
        LineWeight009 = 9
        LineWeight013 = 13
        LineWeight015 = 15
        LineWeight018 = 18
        LineWeight020 = 20
        LineWeight025 = 25
        LineWeight030 = 30
        LineWeight035 = 35
        LineWeight040 = 40
        LineWeight050 = 50
        LineWeight053 = 53
        LineWeight060 = 60
        LineWeight070 = 70
        LineWeight080 = 80
        LineWeight090 = 90
        LineWeight100 = 100
        LineWeight106 = 106
        LineWeight120 = 120
        LineWeight140 = 140
        LineWeight158 = 158
        LineWeight200 = 200
        LineWeight211 = 211
    End Enum

    Public Structure Extents3d
        Public ReadOnly Property MinPoint As Point3d
        Public ReadOnly Property MaxPoint As Point3d
        Public Sub New(min As Point3d, max As Point3d)
            MinPoint = min : MaxPoint = max
        End Sub
        Public Sub AddPoint(p As Point3d)
            _MinPoint = New Point3d(Math.Min(MinPoint.X, p.X), Math.Min(MinPoint.Y, p.Y), Math.Min(MinPoint.Z, p.Z))
            _MaxPoint = New Point3d(Math.Max(MaxPoint.X, p.X), Math.Max(MaxPoint.Y, p.Y), Math.Max(MaxPoint.Z, p.Z))
        End Sub
        Public Sub AddExtents(e As Extents3d)
            AddPoint(e.MinPoint) : AddPoint(e.MaxPoint)
        End Sub
        Public Sub TransformBy(m As Matrix3d)
            Dim a = MinPoint.TransformBy(m), b = MaxPoint.TransformBy(m)
            _MinPoint = a : _MaxPoint = a
            AddPoint(b)
        End Sub
        Friend Shared Function Of_(points As IEnumerable(Of Point3d)) As Extents3d
            Dim l = points.ToList()
            If l.Count = 0 Then Throw New Runtime.Exception(ErrorStatus.InvalidExtents)
            Dim e As New Extents3d(l(0), l(0))
            For Each p In l
                e.AddPoint(p)
            Next
            Return e
        End Function
    End Structure

    Public MustInherit Class Entity
        Inherits DBObject
        Private _layer As String = ""
        Private _linetype As String = "ByLayer"
        Public Property Color As Color = Color.FromColorIndex(ColorMethod.ByLayer, 256)
        Public Property LinetypeScale As Double = 1
        Public Property LineWeight As LineWeight = LineWeight.ByLayer
        Public Property Visible As Boolean = True
        Public Property Transparency As Transparency
        Public Property PlotStyleName As String = "ByLayer"

        Public Property Layer As String
            Get
                If _layer = "" Then Return "0"
                Return _layer
            End Get
            Set(value As String)
                If Database IsNot Nothing Then
                    Dim lt = CType(Database.LayerTableId.Obj, LayerTable)
                    If Not lt.Has(value) Then Throw New Runtime.Exception(ErrorStatus.KeyNotFound, "eKeyNotFound")
                End If
                _layer = value
            End Set
        End Property
        Public Property LayerId As ObjectId
            Get
                Dim db = If(Database, HostApplicationServices.WorkingDatabase)
                Dim lt = CType(db.LayerTableId.Obj, LayerTable)
                Return If(lt.Has(Layer), lt(Layer), ObjectId.Null)
            End Get
            Set(value As ObjectId)
                _layer = CType(value.Obj, LayerTableRecord).Name
            End Set
        End Property
        Public Property Linetype As String
            Get
                Return _linetype
            End Get
            Set(value As String)
                If Database IsNot Nothing Then
                    Dim lt = CType(Database.LinetypeTableId.Obj, LinetypeTable)
                    If Not lt.Has(value) Then Throw New Runtime.Exception(ErrorStatus.KeyNotFound, "eKeyNotFound")
                End If
                _linetype = value
            End Set
        End Property
        Public Property ColorIndex As Integer
            Get
                Return Color.ColorIndex
            End Get
            Set(value As Integer)
                Color = Color.FromColorIndex(If(value = 256, ColorMethod.ByLayer, If(value = 0, ColorMethod.ByBlock, ColorMethod.ByAci)), CShort(value))
            End Set
        End Property
        Public ReadOnly Property EntityColor As EntityColor
            Get
                Return Color.EntityColor
            End Get
        End Property
        Public ReadOnly Property BlockId As ObjectId
            Get
                Return OwnerId
            End Get
        End Property
        Public ReadOnly Property BlockName As String
            Get
                Dim b = TryCast(OwnerId.Obj, BlockTableRecord)
                Return If(b Is Nothing, "", b.Name)
            End Get
        End Property
        Public Sub SetDatabaseDefaults()
            SetDatabaseDefaults(HostApplicationServices.WorkingDatabase)
        End Sub
        Public Sub SetDatabaseDefaults(db As Database)
            If db Is Nothing Then Return
            _layer = CType(db.Clayer.Obj, LayerTableRecord).Name
            _linetype = CType(db.Celtype.Obj, LinetypeTableRecord).Name
            Color = db.Cecolor
            LinetypeScale = db.Celtscale
        End Sub
        Public Sub SetPropertiesFrom(entity As Entity)
            _layer = entity._layer : _linetype = entity._linetype : Color = entity.Color
            LinetypeScale = entity.LinetypeScale : LineWeight = entity.LineWeight : Visible = entity.Visible
        End Sub
        ''' <summary>Called when the entity joins a block: takes the drawing's current layer if it has none.</summary>
        Friend Overridable Sub OnAppended()
            If _layer = "" AndAlso Database IsNot Nothing Then _layer = CType(Database.Clayer.Obj, LayerTableRecord).Name
        End Sub
        ''' <summary>
        ''' Does nothing in this stub, whereas AutoCAD highlights the entity in the drawing editor.
        ''' </summary>
        Public Sub Highlight()
        End Sub
        ''' <summary>
        ''' Does nothing in this stub, whereas AutoCAD draws the entity to the graphics screen.
        ''' </summary>
        Public Sub Draw()
        End Sub
        Public Overridable ReadOnly Property GeometricExtents As Extents3d
            Get
                Return Extents3d.Of_(KeyPoints())
            End Get
        End Property
        Public Overrides ReadOnly Property Bounds As Nullable(Of Extents3d)
            Get
                Try
                    Return GeometricExtents
                Catch ex As Runtime.Exception
                    Return Nothing
                End Try
            End Get
        End Property
        ''' <summary>The points that define the entity (for extents and the host listing).</summary>
        Friend Overridable Function KeyPoints() As IEnumerable(Of Point3d)
            Return New Point3d() {}
        End Function
        ''' <summary>
        ''' Empty in this stub, so an entity type that does not override it stays unchanged. This
        ''' applies to Solid, Vertex2d, PolylineVertex3d, Polyline2d, Ray, Hatch and Region. In
        ''' AutoCAD, transformable entities are moved.
        ''' </summary>
        Public Overridable Sub TransformBy(transform As Matrix3d)
        End Sub
        Public Overridable Sub Explode(entitySet As DBObjectCollection)
            Throw New Runtime.Exception(ErrorStatus.NotApplicable)
        End Sub
        Public Sub List()
            AutoCADHost.Host.Print(Describe())
        End Sub
        Friend Overrides Function Describe() As String
            Dim pts = String.Join("-", KeyPoints().Select(Function(p) p.ToString()))
            Return Me.GetType().Name & " layer=" & Layer & If(pts = "", "", " " & pts)
        End Function
    End Class

    Public Enum Intersect
        OnBothOperands = 0
        ExtendThis = 1
        ExtendArgument = 2
        ExtendBoth = 3
    End Enum

    Public Class IntegerCollection
        Inherits List(Of Integer)
    End Class

    Public MustInherit Class Curve
        Inherits Entity
        Public Overridable Property StartPoint As Point3d
        Public Overridable Property EndPoint As Point3d
        Public ReadOnly Property Closed As Boolean
            Get
                Return IsClosedCore()
            End Get
        End Property
        Friend Overridable Function IsClosedCore() As Boolean
            Return False
        End Function
        Public Overridable ReadOnly Property Area As Double
            Get
                Return 0
            End Get
        End Property
        Public Overridable ReadOnly Property Length As Double
            Get
                Return StartPoint.DistanceTo(EndPoint)
            End Get
        End Property
        ''' <summary>
        ''' Interpolates along the straight chord from StartPoint to EndPoint for every curve type.
        ''' AutoCAD measures along the curve itself, so arcs, circles and polylines give other
        ''' points there.
        ''' </summary>
        Public Function GetPointAtDist(value As Double) As Point3d
            If Length = 0 Then Return StartPoint
            Return StartPoint + StartPoint.GetVectorTo(EndPoint) * (value / Length)
        End Function
        Friend Overrides Function KeyPoints() As IEnumerable(Of Point3d)
            Return {StartPoint, EndPoint}
        End Function
    End Class

    Public Class Line
        Inherits Curve
        Friend Const DxfTypeName As String = "LINE"
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property Thickness As Double
        Public Sub New()
        End Sub
        Public Sub New(pointer1 As Point3d, pointer2 As Point3d)
            StartPoint = pointer1 : EndPoint = pointer2
        End Sub
        Public ReadOnly Property Delta As Vector3d
            Get
                Return StartPoint.GetVectorTo(EndPoint)
            End Get
        End Property
        Public ReadOnly Property Angle As Double
            Get
                Return New Vector2d(Delta.X, Delta.Y).Angle
            End Get
        End Property
        Public Overrides Sub TransformBy(transform As Matrix3d)
            StartPoint = StartPoint.TransformBy(transform) : EndPoint = EndPoint.TransformBy(transform)
        End Sub
    End Class

    Public Class Ray
        Inherits Curve
        Public Property BasePoint As Point3d
    End Class

    Public Class Xline
        Inherits Ray
    End Class

    Public Class Circle
        Inherits Curve
        Friend Const DxfTypeName As String = "CIRCLE"
        Public Property Center As Point3d
        Public Property Radius As Double
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property Thickness As Double
        Public Sub New()
        End Sub
        Public Sub New(center As Point3d, normal As Vector3d, radius As Double)
            Me.Center = center : Me.Normal = normal : Me.Radius = radius
        End Sub
        Public Property Diameter As Double
            Get
                Return 2 * Radius
            End Get
            Set(value As Double)
                Radius = value / 2
            End Set
        End Property
        Public ReadOnly Property Circumference As Double
            Get
                Return 2 * Math.PI * Radius
            End Get
        End Property
        Public Overrides ReadOnly Property Area As Double
            Get
                Return Math.PI * Radius * Radius
            End Get
        End Property
        Public Overrides ReadOnly Property Length As Double
            Get
                Return Circumference
            End Get
        End Property
        Friend Overrides Function IsClosedCore() As Boolean
            Return True
        End Function
        Public Overrides Property StartPoint As Point3d
            Get
                Return Center + New Vector3d(Radius, 0, 0)
            End Get
            Set(value As Point3d)
            End Set
        End Property
        Public Overrides Property EndPoint As Point3d
            Get
                Return StartPoint
            End Get
            Set(value As Point3d)
            End Set
        End Property
        Friend Overrides Function KeyPoints() As IEnumerable(Of Point3d)
            Return {Center - New Vector3d(Radius, Radius, 0), Center + New Vector3d(Radius, Radius, 0)}
        End Function
        Friend Overrides Function Describe() As String
            Return "Circle layer=" & Layer & " center=" & Center.ToString() & " r=" & Point2d.Fmt(Radius)
        End Function
        ''' <summary>
        ''' Only the centre and radius change here, and Normal is left as it was. AutoCAD also
        ''' transforms the circle's normal.
        ''' </summary>
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Center = Center.TransformBy(transform) : Radius *= transform.GetScale()
        End Sub
    End Class

    Public Class Arc
        Inherits Curve
        Friend Const DxfTypeName As String = "ARC"
        Public Property Center As Point3d
        Public Property Radius As Double
        Public Property StartAngle As Double
        Public Property EndAngle As Double
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property Thickness As Double
        Public Sub New()
        End Sub
        Public Sub New(center As Point3d, radius As Double, startAngle As Double, endAngle As Double)
            Me.Center = center : Me.Radius = radius : Me.StartAngle = startAngle : Me.EndAngle = endAngle
        End Sub
        Public Sub New(center As Point3d, normal As Vector3d, radius As Double, startAngle As Double, endAngle As Double)
            Me.New(center, radius, startAngle, endAngle)
            Me.Normal = normal
        End Sub
        Public ReadOnly Property TotalAngle As Double
            Get
                Dim a = EndAngle - StartAngle
                If a < 0 Then a += 2 * Math.PI
                Return a
            End Get
        End Property
        Public Overrides ReadOnly Property Length As Double
            Get
                Return Radius * TotalAngle
            End Get
        End Property
        Public Overrides Property StartPoint As Point3d
            Get
                Return Center + New Vector3d(Radius * Math.Cos(StartAngle), Radius * Math.Sin(StartAngle), 0)
            End Get
            Set(value As Point3d)
            End Set
        End Property
        Public Overrides Property EndPoint As Point3d
            Get
                Return Center + New Vector3d(Radius * Math.Cos(EndAngle), Radius * Math.Sin(EndAngle), 0)
            End Get
            Set(value As Point3d)
            End Set
        End Property
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Dim s = StartPoint.TransformBy(transform)
            Center = Center.TransformBy(transform) : Radius *= transform.GetScale()
            Dim d = s.GetVectorTo(Center)
            Dim rot = New Vector2d(s.X - Center.X, s.Y - Center.Y).Angle - StartAngle
            StartAngle += rot : EndAngle += rot
        End Sub
    End Class

    Public Class Vertex2d
        Inherits Entity
        Public Property Position As Point3d
        Public Property Bulge As Double
        Public Sub New()
        End Sub
        ''' <summary>
        ''' The widths and tangent are ignored in this stub, unlike AutoCAD, which stores them on
        ''' the vertex.
        ''' </summary>
        Public Sub New(position As Point3d, bulge As Double, startWidth As Double, endWidth As Double, tangent As Double)
            Me.Position = position : Me.Bulge = bulge
        End Sub
        Friend Overrides Function KeyPoints() As IEnumerable(Of Point3d)
            Return {Position}
        End Function
    End Class

    Public Class PolylineVertex3d
        Inherits Entity
        Public Property Position As Point3d
        Public Sub New()
        End Sub
        Public Sub New(position As Point3d)
            Me.Position = position
        End Sub
        Friend Overrides Function KeyPoints() As IEnumerable(Of Point3d)
            Return {Position}
        End Function
    End Class

    ''' <summary>Lightweight polyline: 2-D vertices with bulges and widths at an elevation.</summary>
    Public Class Polyline
        Inherits Curve
        Friend Const DxfTypeName As String = "LWPOLYLINE"
        Private Structure V
            Public P As Point2d, Bulge As Double, SW As Double, EW As Double
        End Structure
        Private _v As New List(Of V)
        Private _closed As Boolean
        Public Property Elevation As Double
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property Thickness As Double
        Public Sub New()
        End Sub
        Public Sub New(vertices As Integer)
        End Sub
        Public Shadows Property Closed As Boolean
            Get
                Return _closed
            End Get
            Set(value As Boolean)
                _closed = value
            End Set
        End Property
        Public Sub AddVertexAt(index As Integer, pt As Point2d, bulge As Double, startWidth As Double, endWidth As Double)
            _v.Insert(index, New V With {.P = pt, .Bulge = bulge, .SW = startWidth, .EW = endWidth})
        End Sub
        Public Function GetPoint3dAt(index As Integer) As Point3d
            Return New Point3d(_v(index).P.X, _v(index).P.Y, Elevation)
        End Function
        Public Sub SetPointAt(index As Integer, pt As Point2d)
            Dim x = _v(index) : x.P = pt : _v(index) = x
        End Sub
        Public Overrides Property StartPoint As Point3d
            Get
                Return If(_v.Count = 0, Point3d.Origin, GetPoint3dAt(0))
            End Get
            Set(value As Point3d)
            End Set
        End Property
        Public Overrides Property EndPoint As Point3d
            Get
                Return If(_v.Count = 0, Point3d.Origin, GetPoint3dAt(_v.Count - 1))
            End Get
            Set(value As Point3d)
            End Set
        End Property
        ''' <summary>Sum of the segments; an arc segment counts its arc length.</summary>
        Public Overrides ReadOnly Property Length As Double
            Get
                Dim total = 0.0
                Dim n = If(_closed, _v.Count, _v.Count - 1)
                For i = 0 To n - 1
                    Dim a = _v(i).P, b = _v((i + 1) Mod _v.Count).P
                    Dim chord = a.GetDistanceTo(b)
                    Dim bulge = _v(i).Bulge
                    If bulge = 0 Then
                        total += chord
                    Else
                        Dim theta = 4 * Math.Atan(Math.Abs(bulge))
                        total += chord / (2 * Math.Sin(theta / 2)) * theta
                    End If
                Next
                Return total
            End Get
        End Property
        ''' <summary>Shoelace area of the vertices (as AutoCAD, also for an open polyline).</summary>
        Public Overrides ReadOnly Property Area As Double
            Get
                ' Bulges are ignored, so arc segments count as straight chords. AutoCAD includes
                ' the area between each arc and its chord.
                Dim s = 0.0
                For i = 0 To _v.Count - 1
                    Dim a = _v(i).P, b = _v((i + 1) Mod _v.Count).P
                    s += a.X * b.Y - b.X * a.Y
                Next
                Return Math.Abs(s) / 2
            End Get
        End Property
        Friend Overrides Function IsClosedCore() As Boolean
            Return _closed
        End Function
        Friend Overrides Function KeyPoints() As IEnumerable(Of Point3d)
            Return Enumerable.Range(0, _v.Count).Select(Function(i) GetPoint3dAt(i)).ToList()
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            ' The plane moves with the points: a displacement along Z changes the elevation.
            Dim z As Double = Elevation
            For i = 0 To _v.Count - 1
                Dim p = GetPoint3dAt(i).TransformBy(transform)
                Dim x = _v(i) : x.P = New Point2d(p.X, p.Y) : _v(i) = x
                z = p.Z
            Next
            Elevation = z
        End Sub
        ''' <summary>
        ''' Each segment becomes a Line, even where its bulge is non-zero. AutoCAD yields an Arc for
        ''' a bulged segment.
        ''' </summary>
        Public Overrides Sub Explode(entitySet As DBObjectCollection)
            Dim n = If(_closed, _v.Count, _v.Count - 1)
            For i = 0 To n - 1
                Dim l As New Line(GetPoint3dAt(i), GetPoint3dAt((i + 1) Mod _v.Count))
                l.SetPropertiesFrom(Me)
                entitySet.Add(l)
            Next
        End Sub
        Friend Overrides Sub CloneParts(source As DBObject)
            _v = New List(Of V)(CType(source, Polyline)._v)
        End Sub
    End Class

    Public Enum SegmentType
        Line = 0
        Arc = 1
        Coincident = 2
        Point = 3
        Empty = 4
    End Enum

    Public Enum Poly2dType
        SimplePoly = 0
        FitCurvePoly = 1
        QuadSplinePoly = 2
        CubicSplinePoly = 3
    End Enum
    Public Enum Poly3dType
        SimplePoly = 0
        QuadSplinePoly = 1
        CubicSplinePoly = 2
    End Enum

    Public Class Polyline2d
        Inherits Curve
        Implements IEnumerable
        Friend Const DxfTypeName As String = "POLYLINE"
        Private _pts As New List(Of Point3d)
        Private _closed As Boolean
        Public Shadows Property Closed As Boolean
            Get
                Return _closed
            End Get
            Set(value As Boolean)
                _closed = value
            End Set
        End Property
        Friend Overrides Function IsClosedCore() As Boolean
            Return _closed
        End Function
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Only the vertices and the closed flag are kept. The type, elevation, widths and bulges
        ''' are ignored, unlike AutoCAD.
        ''' </summary>
        Public Sub New(type As Poly2dType, vertices As Point3dCollection, elevation As Double, closed As Boolean, startWidth As Double, endWidth As Double, bulges As DoubleCollection)
            _pts.AddRange(vertices) : _closed = closed
        End Sub
        ''' <summary>
        ''' Stores only the vertex position and always returns ObjectId.Null. AutoCAD adds the
        ''' vertex as an object and returns its id when the polyline is in a database.
        ''' </summary>
        Public Function AppendVertex(v As Vertex2d) As ObjectId
            _pts.Add(v.Position)
            Return ObjectId.Null
        End Function
        ''' <summary>
        ''' Always yields nothing in this stub, whereas AutoCAD enumerates the ids of the polyline's
        ''' vertices.
        ''' </summary>
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return New List(Of ObjectId)().GetEnumerator()
        End Function
        Public Overrides Property StartPoint As Point3d
            Get
                Return If(_pts.Count = 0, Point3d.Origin, _pts(0))
            End Get
            Set(value As Point3d)
            End Set
        End Property
        Public Overrides Property EndPoint As Point3d
            Get
                Return If(_pts.Count = 0, Point3d.Origin, _pts(_pts.Count - 1))
            End Get
            Set(value As Point3d)
            End Set
        End Property
        Public Overrides ReadOnly Property Length As Double
            Get
                Dim t = 0.0
                For i = 1 To _pts.Count - 1
                    t += _pts(i - 1).DistanceTo(_pts(i))
                Next
                If _closed AndAlso _pts.Count > 1 Then t += _pts(_pts.Count - 1).DistanceTo(_pts(0))
                Return t
            End Get
        End Property
        Friend Overrides Function KeyPoints() As IEnumerable(Of Point3d)
            Return _pts.ToList()
        End Function
        Friend Overrides Sub CloneParts(source As DBObject)
            _pts = New List(Of Point3d)(CType(source, Polyline2d)._pts)
        End Sub
    End Class

    Public Class Polyline3d
        Inherits Polyline2d
        Public Sub New()
        End Sub
        Public Sub New(type As Poly3dType, vertices As Point3dCollection, closed As Boolean)
            MyBase.New(Poly2dType.SimplePoly, vertices, 0, closed, 0, 0, Nothing)
        End Sub
        Public Overloads Function AppendVertex(v As PolylineVertex3d) As ObjectId
            Return MyBase.AppendVertex(New Vertex2d(v.Position, 0, 0, 0, 0))
        End Function
    End Class

    Public Class DBPoint
        Inherits Entity
        Friend Const DxfTypeName As String = "POINT"
        Public Property Position As Point3d
        Public Sub New()
        End Sub
        Public Sub New(position As Point3d)
            Me.Position = position
        End Sub
        Friend Overrides Function KeyPoints() As IEnumerable(Of Point3d)
            Return {Position}
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Position = Position.TransformBy(transform)
        End Sub
    End Class

    Public Class Solid
        Inherits Entity
        Friend Const DxfTypeName As String = "SOLID"
        Private ReadOnly _p(3) As Point3d
        Public Sub New()
        End Sub
        Public Sub New(p0 As Point3d, p1 As Point3d, p2 As Point3d, p3 As Point3d)
            _p(0) = p0 : _p(1) = p1 : _p(2) = p2 : _p(3) = p3
        End Sub
        Public Sub SetPointAt(index As Short, value As Point3d)
            _p(index) = value
        End Sub
        Friend Overrides Function KeyPoints() As IEnumerable(Of Point3d)
            Return _p.ToList()
        End Function
    End Class

    Public Enum TextHorizontalMode
        TextLeft = 0
        TextCenter = 1
        TextRight = 2
        TextAlign = 3
        TextMid = 4
        TextFit = 5
    End Enum
    Public Enum TextVerticalMode
        TextBase = 0
        TextBottom = 1
        TextVerticalMid = 2
        TextTop = 3
    End Enum
    Public Enum AttachmentPoint
        TopLeft = 1
        TopCenter = 2
        TopRight = 3
        MiddleLeft = 4
        MiddleCenter = 5
        MiddleRight = 6
        BottomLeft = 7
        BottomCenter = 8
        BottomRight = 9
        BaseLeft = 10
        BaseCenter = 11
        BaseRight = 12
        BaseAlign = 13
        BottomAlign = 14
        MiddleAlign = 15
        TopAlign = 16
        BaseFit = 17
        BottomFit = 18
        MiddleFit = 19
        TopFit = 20
        BaseMid = 21
        BottomMid = 22
        MiddleMid = 23
        TopMid = 24
    End Enum
    Public Enum FlowDirection
        LeftToRight = 1
        RightToLeft = 2
        TopToBottom = 3
        BottomToTop = 4
        ByStyle = 5
    End Enum

    Public Class DBText
        Inherits Entity
        Friend Const DxfTypeName As String = "TEXT"
        Public Property Position As Point3d
        Public Property AlignmentPoint As Point3d
        Public Property TextString As String = ""
        Public Property Height As Double = 2.5
        Public Property Rotation As Double
        Public Property WidthFactor As Double = 1
        Public Property Thickness As Double
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property HorizontalMode As TextHorizontalMode
        Public Property VerticalMode As TextVerticalMode
        Public Property Justify As AttachmentPoint = AttachmentPoint.BaseLeft
        Public Property TextStyleId As ObjectId
        Public Property TextStyleName As String
            Get
                Return If(TextStyleId.IsNull, "Standard", CType(TextStyleId.Obj, TextStyleTableRecord).Name)
            End Get
            Set(value As String)
                Dim db = If(Database, HostApplicationServices.WorkingDatabase)
                TextStyleId = CType(db.TextStyleTableId.Obj, TextStyleTable)(value)
            End Set
        End Property
        Friend Overrides Sub OnAppended()
            MyBase.OnAppended()
            If TextStyleId.IsNull AndAlso Database IsNot Nothing Then TextStyleId = Database.Textstyle
        End Sub
        ''' <summary>
        ''' The far corner is an estimate of 0.8 × height × width factor per character, with
        ''' rotation and justification not applied. AutoCAD measures the extents from the font. For
        ''' example, "AB" at height 2.5 reaches 4 units right and 2.5 up.
        ''' </summary>
        Friend Overrides Function KeyPoints() As IEnumerable(Of Point3d)
            Return {Position, Position + New Vector3d(Height * WidthFactor * 0.8 * TextString.Length, Height, 0)}
        End Function
        Friend Overrides Function Describe() As String
            Return Me.GetType().Name & " layer=" & Layer & " " & Position.ToString() & " """ & TextString & """"
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Position = Position.TransformBy(transform) : AlignmentPoint = AlignmentPoint.TransformBy(transform)
            Height *= transform.GetScale()
        End Sub
    End Class

    Public Class MText
        Inherits Entity
        Friend Const DxfTypeName As String = "MTEXT"
        Public Property Location As Point3d
        Public Property Contents As String = ""
        Public Property TextHeight As Double = 2.5
        Public Property Width As Double
        Public Property Height As Double
        Public Property Rotation As Double
        Public Property Attachment As AttachmentPoint = AttachmentPoint.TopLeft
        Public Property FlowDirection As FlowDirection = FlowDirection.LeftToRight
        Public Property Direction As Vector3d = Vector3d.XAxis
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property LineSpacingFactor As Double = 1
        Public Property TextStyleId As ObjectId
        Public Sub New()
        End Sub
        Public Property TextStyleName As String
            Get
                Return If(TextStyleId.IsNull, "Standard", CType(TextStyleId.Obj, TextStyleTableRecord).Name)
            End Get
            Set(value As String)
                Dim db = If(Database, HostApplicationServices.WorkingDatabase)
                TextStyleId = CType(db.TextStyleTableId.Obj, TextStyleTable)(value)
            End Set
        End Property
        ''' <summary>The contents without format codes.</summary>
        Public ReadOnly Property Text As String
            Get
                Return Text_Plain(Contents)
            End Get
        End Property
        Friend Shared Function Text_Plain(s As String) As String
            s = System.Text.RegularExpressions.Regex.Replace(s, "\\[A-Za-z][^;\\{}]*;", "")
            s = s.Replace("\P", vbCrLf).Replace("{", "").Replace("}", "")
            Return s
        End Function
        ''' <summary>
        ''' A line-count estimate: about 1.6667 × TextHeight per line, less 0.6667 × TextHeight. For
        ''' example, two lines at 2.5 give 2.5 × 1.6667 × 2 − 2.5 × 0.6667 ≈ 6.67. AutoCAD measures
        ''' the laid-out text instead.
        ''' </summary>
        Public ReadOnly Property ActualHeight As Double
            Get
                Return TextHeight * LineSpacingFactor * 1.6667 * Math.Max(1, Text.Split(New String() {vbCrLf}, StringSplitOptions.None).Length) - TextHeight * 0.6667
            End Get
        End Property
        Public ReadOnly Property ActualWidth As Double
            Get
                Dim longest = Text.Split(New String() {vbCrLf}, StringSplitOptions.None).Max(Function(l) l.Length)
                Return longest * TextHeight * 0.8
            End Get
        End Property
        Friend Overrides Sub OnAppended()
            MyBase.OnAppended()
            If TextStyleId.IsNull AndAlso Database IsNot Nothing Then TextStyleId = Database.Textstyle
        End Sub
        Friend Overrides Function KeyPoints() As IEnumerable(Of Point3d)
            Return {Location - New Vector3d(0, ActualHeight, 0), Location + New Vector3d(Math.Max(Width, ActualWidth), 0, 0)}
        End Function
        Friend Overrides Function Describe() As String
            Return "MText layer=" & Layer & " " & Location.ToString() & " """ & Text & """"
        End Function
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Location = Location.TransformBy(transform) : TextHeight *= transform.GetScale() : Width *= transform.GetScale()
        End Sub
        ''' <summary>
        ''' Gives one DBText holding all the plain text, with line breaks included. AutoCAD yields a
        ''' separate text entity for each line or fragment.
        ''' </summary>
        Public Overrides Sub Explode(entitySet As DBObjectCollection)
            Dim t As New DBText() With {.Position = Location, .TextString = Text, .Height = TextHeight, .TextStyleId = TextStyleId}
            t.SetPropertiesFrom(Me)
            entitySet.Add(t)
        End Sub
    End Class

    Public Class AttributeDefinition
        Inherits DBText
        Friend Shadows Const DxfTypeName As String = "ATTDEF"
        Public Property Tag As String = ""
        Public Property Prompt As String = ""
        Public Property Constant As Boolean
        Public Property Invisible As Boolean
        Public Property Preset As Boolean
        Public Property LockPositionInBlock As Boolean
        Public Property FieldLength As Integer
        Public Sub New()
        End Sub
        Public Sub New(position As Point3d, text As String, tag As String, prompt As String, style As ObjectId)
            Me.Position = position : TextString = text : Me.Tag = tag : Me.Prompt = prompt : TextStyleId = style
        End Sub
        Public ReadOnly Property IsConstant As Boolean
            Get
                Return Constant
            End Get
        End Property
    End Class

    Public Class AttributeReference
        Inherits DBText
        Friend Shadows Const DxfTypeName As String = "ATTRIB"
        Public Property Tag As String = ""
        Public Property Invisible As Boolean
        Public Property LockPositionInBlock As Boolean
        Public Property FieldLength As Integer
        Public ReadOnly Property IsConstant As Boolean
        Public Sub New()
        End Sub
        Public Sub New(position As Point3d, text As String, tag As String, style As ObjectId)
            Me.Position = position : TextString = text : Me.Tag = tag : TextStyleId = style
        End Sub
        ''' <summary>Takes the definition's properties, moved by the block reference's transform.</summary>
        Public Sub SetAttributeFromBlock(attDef As AttributeDefinition, blockTransform As Matrix3d)
            SetPropertiesFrom(attDef)
            Tag = attDef.Tag : TextString = attDef.TextString : Height = attDef.Height * blockTransform.GetScale()
            Position = attDef.Position.TransformBy(blockTransform) : AlignmentPoint = attDef.AlignmentPoint.TransformBy(blockTransform)
            Rotation = attDef.Rotation : WidthFactor = attDef.WidthFactor : TextStyleId = attDef.TextStyleId
            HorizontalMode = attDef.HorizontalMode : VerticalMode = attDef.VerticalMode : Justify = attDef.Justify
            Invisible = attDef.Invisible : FieldLength = attDef.FieldLength
            _IsConstant = attDef.Constant
        End Sub
        ''' <summary>
        ''' Empty in this stub, whereas AutoCAD positions the attribute from its definition using
        ''' the block transform.
        ''' </summary>
        Public Sub SetAttributeFromBlock(blockTransform As Matrix3d)
        End Sub
        Friend Overrides Function Describe() As String
            Return "AttributeReference " & Tag & "=""" & TextString & """"
        End Function
    End Class

    Public Class AttributeCollection
        Implements IEnumerable
        Private ReadOnly _owner As BlockReference
        Friend ReadOnly Items As New List(Of AttributeReference)
        Friend Sub New(owner As BlockReference)
            _owner = owner
        End Sub
        Public Function AppendAttribute(attributeToAdd As AttributeReference) As ObjectId
            Items.Add(attributeToAdd)
            If _owner.Database IsNot Nothing Then
                _owner.Database.AddObject(attributeToAdd, _owner.ObjectId)
                attributeToAdd.OnAppended()
            End If
            Return attributeToAdd.ObjectId
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As ObjectId
            Get
                Return Items(index).ObjectId
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.Where(Function(a) Not a.IsErased).Select(Function(a) a.ObjectId).ToList().GetEnumerator()
        End Function
    End Class

    Public Class BlockReference
        Inherits Entity
        Friend Const DxfTypeName As String = "INSERT"
        Public Property Position As Point3d
        Public Property Rotation As Double
        Public Property ScaleFactors As Scale3d = New Scale3d(1)
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property BlockTableRecord As ObjectId
        Private _attributes As AttributeCollection
        Public Sub New(position As Point3d, blockTableRecord As ObjectId)
            Me.Position = position : Me.BlockTableRecord = blockTableRecord
            _attributes = New AttributeCollection(Me)
        End Sub
        Public ReadOnly Property AttributeCollection As AttributeCollection
            Get
                Return _attributes
            End Get
        End Property
        ''' <summary>Attributes appended before the reference joined the drawing join it with it.</summary>
        Friend Overrides Sub OnAppended()
            MyBase.OnAppended()
            For Each a In _attributes.Items
                If a.Database Is Nothing Then
                    Database.AddObject(a, ObjectId)
                    a.OnAppended()
                End If
            Next
        End Sub
        Public ReadOnly Property Name As String
            Get
                Dim b = TryCast(BlockTableRecord.Obj, BlockTableRecord)
                Return If(b Is Nothing, "", b.Name)
            End Get
        End Property
        ''' <summary>
        ''' Always False here, so no reference is treated as a dynamic block, whereas AutoCAD
        ''' reports whether the referenced block is dynamic.
        ''' </summary>
        Public ReadOnly Property IsDynamicBlock As Boolean
            Get
                Return False
            End Get
        End Property
        ''' <summary>
        ''' Always a new, empty collection in this stub, unlike AutoCAD, which lists the dynamic
        ''' properties of a dynamic block reference.
        ''' </summary>
        Public ReadOnly Property DynamicBlockReferencePropertyCollection As DynamicBlockReferencePropertyCollection
            Get
                Return New DynamicBlockReferencePropertyCollection()
            End Get
        End Property
        Public ReadOnly Property BlockTransform As Matrix3d
            Get
                Dim s As New Matrix3d({ScaleFactors.X, 0, 0, 0, 0, ScaleFactors.Y, 0, 0, 0, 0, ScaleFactors.Z, 0, 0, 0, 0, 1})
                Return Matrix3d.Displacement(Position.GetAsVector()) * Matrix3d.Rotation(Rotation, Vector3d.ZAxis, Point3d.Origin) * s
            End Get
        End Property
        Public Overrides Sub TransformBy(transform As Matrix3d)
            Position = Position.TransformBy(transform)
            Dim f = transform.GetScale()
            ScaleFactors = New Scale3d(ScaleFactors.X * f, ScaleFactors.Y * f, ScaleFactors.Z * f)
            Dim x = Vector3d.XAxis.TransformBy(transform)
            Rotation += New Vector2d(x.X, x.Y).Angle
            For Each a In _attributes.Items
                a.TransformBy(transform)
            Next
        End Sub
        ''' <summary>The block's entities, moved by the block transform (attribute definitions left out).</summary>
        Public Overrides Sub Explode(entitySet As DBObjectCollection)
            Dim b = TryCast(BlockTableRecord.Obj, BlockTableRecord)
            If b Is Nothing Then Return
            Dim m = BlockTransform
            For Each e In b.Entities
                If e.IsErased OrElse TypeOf e Is AttributeDefinition Then Continue For
                Dim c = CType(e.Clone(), Entity)
                c.TransformBy(m)
                If c.Layer = "0" Then c.Layer = Layer
                entitySet.Add(c)
            Next
            For Each a In _attributes.Items
                If a.IsErased Then Continue For
                Dim t As New DBText() With {.Position = a.Position, .TextString = a.TextString, .Height = a.Height, .Rotation = a.Rotation, .TextStyleId = a.TextStyleId}
                t.SetPropertiesFrom(a)
                entitySet.Add(t)
            Next
        End Sub
        Public Overrides ReadOnly Property GeometricExtents As Extents3d
            Get
                Dim c As New DBObjectCollection()
                Explode(c)
                Dim pts As New List(Of Point3d) From {Position}
                For Each o In c
                    pts.AddRange(CType(o, Entity).KeyPoints())
                Next
                Return Extents3d.Of_(pts)
            End Get
        End Property
        Friend Overrides Function KeyPoints() As IEnumerable(Of Point3d)
            Return {Position}
        End Function
        Friend Overrides Sub CloneParts(source As DBObject)
            _attributes = New AttributeCollection(Me)
            For Each a In CType(source, BlockReference)._attributes.Items
                _attributes.Items.Add(CType(a.Clone(), AttributeReference))
            Next
        End Sub
        Friend Overrides Function Describe() As String
            Dim s = "BlockReference " & Name & " layer=" & Layer & " " & Position.ToString()
            For Each a In _attributes.Items
                s &= " " & a.Tag & "=""" & a.TextString & """"
            Next
            Return s
        End Function
    End Class

    Public Class DynamicBlockReferencePropertyCollection
        Inherits List(Of DynamicBlockReferenceProperty)
    End Class
    Public Class DynamicBlockReferenceProperty
        Public Property Value As Object
    End Class

    Public Enum HatchPatternType
        UserDefined = 0
        PreDefined = 1
        CustomDefined = 2
    End Enum
    <Flags>
    Public Enum HatchLoopTypes
        [Default] = 0
        External = 1
        Polyline = 2
        Derived = 4
        Textbox = 8
        Outermost = 16
        NotClosed = 32
        SelfIntersecting = 64
        TextIsland = 128
        Duplicate = 256
    End Enum
    Public Enum HatchStyle
        Normal = 0
        Outer = 1
        Ignore = 2
    End Enum

    Public Class Hatch
        Inherits Entity
        Friend Const DxfTypeName As String = "HATCH"
        Private ReadOnly _loops As New List(Of ObjectIdCollection)
        Public ReadOnly Property PatternName As String
        Public ReadOnly Property PatternType As HatchPatternType
        Public Property Associative As Boolean
        Public Property HatchStyle As HatchStyle
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property Elevation As Double
        Public Property BackgroundColor As Color
        Public Sub SetHatchPattern(patType As HatchPatternType, patName As String)
            _PatternType = patType : _PatternName = patName
        End Sub
        Public Sub AppendLoop(loopType As HatchLoopTypes, dbObjIds As ObjectIdCollection)
            _loops.Add(dbObjIds)
        End Sub
        ''' <summary>
        ''' Ignores the loop entirely, so NumberOfLoops and Area do not change. AutoCAD adds the
        ''' polyline loop.
        ''' </summary>
        Public Sub AppendLoop(loopType As HatchLoopTypes, vertices As Point2dCollection, bulges As DoubleCollection)
        End Sub
        Public ReadOnly Property NumberOfLoops As Integer
            Get
                Return _loops.Count
            End Get
        End Property
        ''' <summary>
        ''' Does nothing in this stub, whereas AutoCAD computes the hatch lines.
        ''' </summary>
        Public Sub EvaluateHatch(underEstimateNumLines As Boolean)
        End Sub
        ''' <summary>The area of the boundary objects of the loops.</summary>
        Public ReadOnly Property Area As Double
            Get
                ' Sums the areas of the boundary curves, with no subtraction for islands or nested
                ' loops. AutoCAD gives the area of the hatched region.
                Dim a = 0.0
                For Each l In _loops
                    For Each oid In l
                        Dim c = TryCast(oid.Obj, Curve)
                        If c IsNot Nothing Then a += c.Area
                    Next
                Next
                Return a
            End Get
        End Property
        Friend Overrides Function KeyPoints() As IEnumerable(Of Point3d)
            Dim pts As New List(Of Point3d)
            For Each l In _loops
                For Each oid In l
                    Dim e = TryCast(oid.Obj, Entity)
                    If e IsNot Nothing Then pts.AddRange(e.KeyPoints())
                Next
            Next
            Return pts
        End Function
        Friend Overrides Function Describe() As String
            Return "Hatch layer=" & Layer & " pattern=" & PatternName & " loops=" & NumberOfLoops
        End Function
    End Class

    Public Class Region
        Inherits Entity
        ''' <summary>
        ''' Never assigned in this stub, so it is always 0. AutoCAD returns the region's area.
        ''' </summary>
        Public ReadOnly Property Area As Double
    End Class

End Namespace
