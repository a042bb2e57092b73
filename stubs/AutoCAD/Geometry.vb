' Stand-in for Autodesk.AutoCAD.Geometry (acdbmgd): points, vectors and matrices as plain values.
Namespace Autodesk.AutoCAD.Geometry

    Public Class Tolerance
        ''' <summary>
        ''' The arguments are in the order (equalVector, equalPoint), so this global tolerance has
        ''' EqualVector 1e-10 and EqualPoint 1e-12. AutoCAD's default global tolerance is the other
        ''' way round: 1e-10 for points and 1e-12 for vectors.
        ''' </summary>
        Public Shared ReadOnly Property [Global] As New Tolerance(0.0000000001, 0.000000000001)
        Public ReadOnly Property EqualVector As Double
        Public ReadOnly Property EqualPoint As Double
        Public Sub New(equalVector As Double, equalPoint As Double)
            Me.EqualVector = equalVector
            Me.EqualPoint = equalPoint
        End Sub
    End Class

    Public Structure Point2d
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public Sub New(x As Double, y As Double)
            Me.X = x : Me.Y = y
        End Sub
        Public Sub New(values() As Double)
            Me.X = values(0) : Me.Y = values(1)
        End Sub
        Public Shared ReadOnly Property Origin As Point2d
            Get
                Return New Point2d(0, 0)
            End Get
        End Property
        Public Function GetDistanceTo(p As Point2d) As Double
            Return Math.Sqrt((p.X - X) ^ 2 + (p.Y - Y) ^ 2)
        End Function
        Public Function GetVectorTo(p As Point2d) As Vector2d
            Return New Vector2d(p.X - X, p.Y - Y)
        End Function
        Public Function ToArray() As Double()
            Return {X, Y}
        End Function
        Public Function IsEqualTo(p As Point2d) As Boolean
            Return GetDistanceTo(p) <= Tolerance.[Global].EqualPoint
        End Function
        Public Function IsEqualTo(p As Point2d, tol As Tolerance) As Boolean
            Return GetDistanceTo(p) <= tol.EqualPoint
        End Function
        Public Function Add(v As Vector2d) As Point2d
            Return New Point2d(X + v.X, Y + v.Y)
        End Function
        Public Function Subtract(v As Vector2d) As Point2d
            Return New Point2d(X - v.X, Y - v.Y)
        End Function
        Public Function TransformBy(m As Matrix2d) As Point2d
            Return m.Apply(Me)
        End Function
        Public Shared Operator +(p As Point2d, v As Vector2d) As Point2d
            Return p.Add(v)
        End Operator
        Public Shared Operator -(p As Point2d, v As Vector2d) As Point2d
            Return p.Subtract(v)
        End Operator
        Public Shared Operator -(p As Point2d, q As Point2d) As Vector2d
            Return New Vector2d(p.X - q.X, p.Y - q.Y)
        End Operator
        ''' <summary>
        ''' Compares the coordinates exactly. In AutoCAD, == on geometry points compares within the
        ''' global tolerance.
        ''' </summary>
        Public Shared Operator =(a As Point2d, b As Point2d) As Boolean
            Return a.X = b.X AndAlso a.Y = b.Y
        End Operator
        Public Shared Operator <>(a As Point2d, b As Point2d) As Boolean
            Return Not a = b
        End Operator
        Public Default ReadOnly Property Item(i As Integer) As Double
            Get
                Return If(i = 0, X, Y)
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return "(" & Fmt(X) & "," & Fmt(Y) & ")"
        End Function
        Friend Shared Function Fmt(v As Double) As String
            Return v.ToString("0.####", Globalization.CultureInfo.InvariantCulture)
        End Function
    End Structure

    Public Structure Vector2d
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public Sub New(x As Double, y As Double)
            Me.X = x : Me.Y = y
        End Sub
        Public Shared ReadOnly Property XAxis As New Vector2d(1, 0)
        Public Shared ReadOnly Property YAxis As New Vector2d(0, 1)
        Public ReadOnly Property Length As Double
            Get
                Return Math.Sqrt(X * X + Y * Y)
            End Get
        End Property
        Public ReadOnly Property Angle As Double
            Get
                Dim a = Math.Atan2(Y, X)
                Return If(a < 0, a + 2 * Math.PI, a)
            End Get
        End Property
        Public Function GetNormal() As Vector2d
            Dim l = Length
            Return If(l = 0, Me, New Vector2d(X / l, Y / l))
        End Function
        Public Function GetAngleTo(v As Vector2d) As Double
            Return Math.Abs(Math.Atan2(X * v.Y - Y * v.X, X * v.X + Y * v.Y))
        End Function
        Public Function DotProduct(v As Vector2d) As Double
            Return X * v.X + Y * v.Y
        End Function
        Public Function GetPerpendicularVector() As Vector2d
            Return New Vector2d(-Y, X)
        End Function
        Public Shared Operator *(v As Vector2d, d As Double) As Vector2d
            Return New Vector2d(v.X * d, v.Y * d)
        End Operator
        Public Shared Operator *(d As Double, v As Vector2d) As Vector2d
            Return New Vector2d(v.X * d, v.Y * d)
        End Operator
        Public Shared Operator /(v As Vector2d, d As Double) As Vector2d
            Return New Vector2d(v.X / d, v.Y / d)
        End Operator
        Public Shared Operator +(a As Vector2d, b As Vector2d) As Vector2d
            Return New Vector2d(a.X + b.X, a.Y + b.Y)
        End Operator
        Public Shared Operator -(a As Vector2d, b As Vector2d) As Vector2d
            Return New Vector2d(a.X - b.X, a.Y - b.Y)
        End Operator
        Public Shared Operator -(a As Vector2d) As Vector2d
            Return New Vector2d(-a.X, -a.Y)
        End Operator
    End Structure

    Public Structure Point3d
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public ReadOnly Property Z As Double
        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x : Me.Y = y : Me.Z = z
        End Sub
        Public Sub New(values() As Double)
            Me.X = values(0) : Me.Y = values(1) : Me.Z = If(values.Length > 2, values(2), 0)
        End Sub
        Public Sub New(plane As Plane, p As Point2d)
            Dim q = plane.PointOnPlane + plane.XAxis * p.X + plane.YAxis * p.Y
            Me.X = q.X : Me.Y = q.Y : Me.Z = q.Z
        End Sub
        Public Shared ReadOnly Property Origin As Point3d
            Get
                Return New Point3d(0, 0, 0)
            End Get
        End Property
        Public Function DistanceTo(p As Point3d) As Double
            Return Math.Sqrt((p.X - X) ^ 2 + (p.Y - Y) ^ 2 + (p.Z - Z) ^ 2)
        End Function
        Public Function GetVectorTo(p As Point3d) As Vector3d
            Return New Vector3d(p.X - X, p.Y - Y, p.Z - Z)
        End Function
        Public Function GetAsVector() As Vector3d
            Return New Vector3d(X, Y, Z)
        End Function
        Public Function TransformBy(m As Matrix3d) As Point3d
            Return m.Apply(Me)
        End Function
        Public Function Add(v As Vector3d) As Point3d
            Return New Point3d(X + v.X, Y + v.Y, Z + v.Z)
        End Function
        Public Function Subtract(v As Vector3d) As Point3d
            Return New Point3d(X - v.X, Y - v.Y, Z - v.Z)
        End Function
        Public Function MultiplyBy(d As Double) As Point3d
            Return New Point3d(X * d, Y * d, Z * d)
        End Function
        Public Function Convert2d(plane As Plane) As Point2d
            Dim v = plane.PointOnPlane.GetVectorTo(Me)
            Return New Point2d(v.DotProduct(plane.XAxis), v.DotProduct(plane.YAxis))
        End Function
        Public Function IsEqualTo(p As Point3d) As Boolean
            Return DistanceTo(p) <= Tolerance.[Global].EqualPoint
        End Function
        Public Function IsEqualTo(p As Point3d, tol As Tolerance) As Boolean
            Return DistanceTo(p) <= tol.EqualPoint
        End Function
        Public Function ToArray() As Double()
            Return {X, Y, Z}
        End Function
        Public Default ReadOnly Property Item(i As Integer) As Double
            Get
                Return If(i = 0, X, If(i = 1, Y, Z))
            End Get
        End Property
        Public Shared Operator +(p As Point3d, v As Vector3d) As Point3d
            Return p.Add(v)
        End Operator
        Public Shared Operator -(p As Point3d, v As Vector3d) As Point3d
            Return p.Subtract(v)
        End Operator
        Public Shared Operator -(p As Point3d, q As Point3d) As Vector3d
            Return New Vector3d(p.X - q.X, p.Y - q.Y, p.Z - q.Z)
        End Operator
        Public Shared Operator *(p As Point3d, d As Double) As Point3d
            Return p.MultiplyBy(d)
        End Operator
        Public Shared Operator *(m As Matrix3d, p As Point3d) As Point3d
            Return m.Apply(p)
        End Operator
        ''' <summary>
        ''' Compares the coordinates exactly. In AutoCAD, == on Point3d compares within the global
        ''' tolerance, like IsEqualTo.
        ''' </summary>
        Public Shared Operator =(a As Point3d, b As Point3d) As Boolean
            Return a.X = b.X AndAlso a.Y = b.Y AndAlso a.Z = b.Z
        End Operator
        Public Shared Operator <>(a As Point3d, b As Point3d) As Boolean
            Return Not a = b
        End Operator
        Public Overrides Function ToString() As String
            Return "(" & Point2d.Fmt(X) & "," & Point2d.Fmt(Y) & "," & Point2d.Fmt(Z) & ")"
        End Function
    End Structure

    Public Structure Vector3d
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public ReadOnly Property Z As Double
        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x : Me.Y = y : Me.Z = z
        End Sub
        Public Sub New(values() As Double)
            Me.X = values(0) : Me.Y = values(1) : Me.Z = If(values.Length > 2, values(2), 0)
        End Sub
        Public Shared ReadOnly Property XAxis As New Vector3d(1, 0, 0)
        Public Shared ReadOnly Property YAxis As New Vector3d(0, 1, 0)
        Public Shared ReadOnly Property ZAxis As New Vector3d(0, 0, 1)
        Public ReadOnly Property Length As Double
            Get
                Return Math.Sqrt(X * X + Y * Y + Z * Z)
            End Get
        End Property
        Public Function GetNormal() As Vector3d
            Dim l = Length
            Return If(l = 0, Me, New Vector3d(X / l, Y / l, Z / l))
        End Function
        Public Function DotProduct(v As Vector3d) As Double
            Return X * v.X + Y * v.Y + Z * v.Z
        End Function
        Public Function CrossProduct(v As Vector3d) As Vector3d
            Return New Vector3d(Y * v.Z - Z * v.Y, Z * v.X - X * v.Z, X * v.Y - Y * v.X)
        End Function
        Public Function GetAngleTo(v As Vector3d) As Double
            Return Math.Atan2(CrossProduct(v).Length, DotProduct(v))
        End Function
        Public Function GetAngleTo(v As Vector3d, reference As Vector3d) As Double
            Dim a = GetAngleTo(v)
            If CrossProduct(v).DotProduct(reference) < 0 Then a = 2 * Math.PI - a
            Return a
        End Function
        ''' <summary>The angle of the vector, projected on the plane, from the plane's X axis.</summary>
        Public Function AngleOnPlane(plane As Plane) As Double
            Dim v = Me - plane.Normal * DotProduct(plane.Normal)
            Dim a = Math.Atan2(v.DotProduct(plane.YAxis), v.DotProduct(plane.XAxis))
            Return If(a < 0, a + 2 * Math.PI, a)
        End Function
        Public Function GetPerpendicularVector() As Vector3d
            If Math.Abs(X) < 1.0 / 64 AndAlso Math.Abs(Y) < 1.0 / 64 Then Return YAxis.CrossProduct(Me)
            Return ZAxis.CrossProduct(Me)
        End Function
        Public Function TransformBy(m As Matrix3d) As Vector3d
            Return m.ApplyVector(Me)
        End Function
        Public Function MultiplyBy(d As Double) As Vector3d
            Return New Vector3d(X * d, Y * d, Z * d)
        End Function
        Public Function Negate() As Vector3d
            Return New Vector3d(-X, -Y, -Z)
        End Function
        Public Function IsParallelTo(v As Vector3d) As Boolean
            Return CrossProduct(v).Length <= 0.000000001 * Math.Max(1, Length * v.Length)
        End Function
        Public Function Convert2d(plane As Plane) As Vector2d
            Return New Vector2d(DotProduct(plane.XAxis), DotProduct(plane.YAxis))
        End Function
        Public Function ToArray() As Double()
            Return {X, Y, Z}
        End Function
        Public Shared Operator *(v As Vector3d, d As Double) As Vector3d
            Return v.MultiplyBy(d)
        End Operator
        Public Shared Operator *(d As Double, v As Vector3d) As Vector3d
            Return v.MultiplyBy(d)
        End Operator
        Public Shared Operator /(v As Vector3d, d As Double) As Vector3d
            Return v.MultiplyBy(1 / d)
        End Operator
        Public Shared Operator +(a As Vector3d, b As Vector3d) As Vector3d
            Return New Vector3d(a.X + b.X, a.Y + b.Y, a.Z + b.Z)
        End Operator
        Public Shared Operator -(a As Vector3d, b As Vector3d) As Vector3d
            Return New Vector3d(a.X - b.X, a.Y - b.Y, a.Z - b.Z)
        End Operator
        Public Shared Operator -(a As Vector3d) As Vector3d
            Return a.Negate()
        End Operator
        ''' <summary>
        ''' Compares the components exactly. In AutoCAD, == on Vector3d compares within the global
        ''' tolerance.
        ''' </summary>
        Public Shared Operator =(a As Vector3d, b As Vector3d) As Boolean
            Return a.X = b.X AndAlso a.Y = b.Y AndAlso a.Z = b.Z
        End Operator
        Public Shared Operator <>(a As Vector3d, b As Vector3d) As Boolean
            Return Not a = b
        End Operator
        Public Overrides Function ToString() As String
            Return "(" & Point2d.Fmt(X) & "," & Point2d.Fmt(Y) & "," & Point2d.Fmt(Z) & ")"
        End Function
    End Structure

    Public Structure Scale3d
        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
        Public ReadOnly Property Z As Double
        Public Sub New(factor As Double)
            Me.X = factor : Me.Y = factor : Me.Z = factor
        End Sub
        Public Sub New(x As Double, y As Double, z As Double)
            Me.X = x : Me.Y = y : Me.Z = z
        End Sub
        Public Function ToArray() As Double()
            Return {X, Y, Z}
        End Function
    End Structure

    ''' <summary>A 2-D affine transform (only what Point2d.TransformBy needs).</summary>
    Public Structure Matrix2d
        Private m As Double()
        Public Shared ReadOnly Property Identity As Matrix2d
            Get
                Return New Matrix2d With {.m = {1, 0, 0, 0, 1, 0}}
            End Get
        End Property
        Public Shared Function Displacement(v As Vector2d) As Matrix2d
            Return New Matrix2d With {.m = {1, 0, v.X, 0, 1, v.Y}}
        End Function
        Friend Function Apply(p As Point2d) As Point2d
            If m Is Nothing Then Return p
            Return New Point2d(m(0) * p.X + m(1) * p.Y + m(2), m(3) * p.X + m(4) * p.Y + m(5))
        End Function
    End Structure

    ''' <summary>4x4 affine transform, row-major.</summary>
    Public Structure Matrix3d
        Private e As Double()
        Private Function Els() As Double()
            If e Is Nothing Then e = {1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1}
            Return e
        End Function
        Public Sub New(values() As Double)
            e = CType(values.Clone(), Double())
        End Sub
        Public Shared ReadOnly Property Identity As Matrix3d
            Get
                Return New Matrix3d({1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1})
            End Get
        End Property
        Public Default ReadOnly Property Item(row As Integer, column As Integer) As Double
            Get
                Return Els()(row * 4 + column)
            End Get
        End Property
        Public Function ToArray() As Double()
            Return CType(Els().Clone(), Double())
        End Function
        Public Shared Function Displacement(v As Vector3d) As Matrix3d
            Return New Matrix3d({1, 0, 0, v.X, 0, 1, 0, v.Y, 0, 0, 1, v.Z, 0, 0, 0, 1})
        End Function
        Public Shared Function Scaling(factor As Double, center As Point3d) As Matrix3d
            Return New Matrix3d({factor, 0, 0, center.X * (1 - factor), 0, factor, 0, center.Y * (1 - factor), 0, 0, factor, center.Z * (1 - factor), 0, 0, 0, 1})
        End Function
        Public Shared Function Rotation(angle As Double, axis As Vector3d, center As Point3d) As Matrix3d
            Dim u = axis.GetNormal()
            Dim c = Math.Cos(angle), s = Math.Sin(angle), t = 1 - c
            Dim r As Double() = {
                t * u.X * u.X + c, t * u.X * u.Y - s * u.Z, t * u.X * u.Z + s * u.Y, 0,
                t * u.X * u.Y + s * u.Z, t * u.Y * u.Y + c, t * u.Y * u.Z - s * u.X, 0,
                t * u.X * u.Z - s * u.Y, t * u.Y * u.Z + s * u.X, t * u.Z * u.Z + c, 0,
                0, 0, 0, 1}
            Dim m As New Matrix3d(r)
            Return Displacement(center.GetAsVector()) * m * Displacement(center.GetAsVector().Negate())
        End Function
        Public Shared Function PlaneToWorld(normal As Vector3d) As Matrix3d
            Dim n = normal.GetNormal()
            Dim x = n.GetPerpendicularVector().GetNormal()
            Return FromAxes(Point3d.Origin, x, n.CrossProduct(x), n)
        End Function
        Private Shared Function FromAxes(o As Point3d, x As Vector3d, y As Vector3d, z As Vector3d) As Matrix3d
            Return New Matrix3d({x.X, y.X, z.X, o.X, x.Y, y.Y, z.Y, o.Y, x.Z, y.Z, z.Z, o.Z, 0, 0, 0, 1})
        End Function
        Public ReadOnly Property CoordinateSystem3d As CoordinateSystem3d
            Get
                Dim a = Els()
                Return New CoordinateSystem3d(New Point3d(a(3), a(7), a(11)), New Vector3d(a(0), a(4), a(8)), New Vector3d(a(1), a(5), a(9)))
            End Get
        End Property
        Public Function GetScale() As Double
            Dim a = Els()
            Return New Vector3d(a(0), a(4), a(8)).Length
        End Function
        Public Function Inverse() As Matrix3d
            ' Gauss-Jordan on the 4x4 matrix.
            Dim a = ToArray()
            Dim inv = Identity.ToArray()
            For c = 0 To 3
                Dim p = c
                For r = c + 1 To 3
                    If Math.Abs(a(r * 4 + c)) > Math.Abs(a(p * 4 + c)) Then p = r
                Next
                If a(p * 4 + c) = 0 Then Return Identity
                If p <> c Then
                    For k = 0 To 3
                        Dim t = a(c * 4 + k) : a(c * 4 + k) = a(p * 4 + k) : a(p * 4 + k) = t
                        t = inv(c * 4 + k) : inv(c * 4 + k) = inv(p * 4 + k) : inv(p * 4 + k) = t
                    Next
                End If
                Dim d = a(c * 4 + c)
                For k = 0 To 3
                    a(c * 4 + k) /= d : inv(c * 4 + k) /= d
                Next
                For r = 0 To 3
                    If r <> c Then
                        Dim f = a(r * 4 + c)
                        For k = 0 To 3
                            a(r * 4 + k) -= f * a(c * 4 + k) : inv(r * 4 + k) -= f * inv(c * 4 + k)
                        Next
                    End If
                Next
            Next
            Return New Matrix3d(inv)
        End Function
        Public Shared Operator *(a As Matrix3d, b As Matrix3d) As Matrix3d
            Dim x = a.Els(), y = b.Els()
            Dim r(15) As Double
            For i = 0 To 3
                For j = 0 To 3
                    For k = 0 To 3
                        r(i * 4 + j) += x(i * 4 + k) * y(k * 4 + j)
                    Next
                Next
            Next
            Return New Matrix3d(r)
        End Operator
        Friend Function Apply(p As Point3d) As Point3d
            Dim a = Els()
            Return New Point3d(a(0) * p.X + a(1) * p.Y + a(2) * p.Z + a(3), a(4) * p.X + a(5) * p.Y + a(6) * p.Z + a(7), a(8) * p.X + a(9) * p.Y + a(10) * p.Z + a(11))
        End Function
        Friend Function ApplyVector(v As Vector3d) As Vector3d
            Dim a = Els()
            Return New Vector3d(a(0) * v.X + a(1) * v.Y + a(2) * v.Z, a(4) * v.X + a(5) * v.Y + a(6) * v.Z, a(8) * v.X + a(9) * v.Y + a(10) * v.Z)
        End Function
    End Structure

    Public Structure CoordinateSystem3d
        Public ReadOnly Property Origin As Point3d
        Public ReadOnly Property Xaxis As Vector3d
        Public ReadOnly Property Yaxis As Vector3d
        Public ReadOnly Property Zaxis As Vector3d
            Get
                Return Xaxis.CrossProduct(Yaxis)
            End Get
        End Property
        Public Sub New(origin As Point3d, xAxis As Vector3d, yAxis As Vector3d)
            Me.Origin = origin : Me.Xaxis = xAxis : Me.Yaxis = yAxis
        End Sub
    End Structure

    Public Class Plane
        Public ReadOnly Property PointOnPlane As Point3d
        Public ReadOnly Property Normal As Vector3d
        Public Sub New()
            Me.New(Point3d.Origin, Vector3d.ZAxis)
        End Sub
        Public Sub New(origin As Point3d, normal As Vector3d)
            PointOnPlane = origin
            Me.Normal = normal.GetNormal()
        End Sub
        Public Sub New(origin As Point3d, uAxis As Vector3d, vAxis As Vector3d)
            Me.New(origin, uAxis.CrossProduct(vAxis))
        End Sub
        Friend ReadOnly Property XAxis As Vector3d
            Get
                If Normal.IsParallelTo(Vector3d.ZAxis) Then Return If(Normal.Z >= 0, Vector3d.XAxis, Vector3d.XAxis.Negate())
                Return Normal.GetPerpendicularVector().GetNormal()
            End Get
        End Property
        Friend ReadOnly Property YAxis As Vector3d
            Get
                Return Normal.CrossProduct(XAxis)
            End Get
        End Property
    End Class

    Public Class Point2dCollection
        Inherits List(Of Point2d)
        Public Sub New()
        End Sub
        Public Sub New(points() As Point2d)
            MyBase.New(points)
        End Sub
    End Class

    Public Class Point3dCollection
        Inherits List(Of Point3d)
        Public Sub New()
        End Sub
        Public Sub New(points() As Point3d)
            MyBase.New(points)
        End Sub
    End Class

    Public Class DoubleCollection
        Inherits List(Of Double)
    End Class

    Public Class Entity3d
        Implements IDisposable
        ''' <summary>
        ''' The body is empty in this stub. In AutoCAD, disposing a geometry entity releases the
        ''' native object it wraps.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class Curve3d
        Inherits Entity3d
    End Class

    Public Class CircularArc3d
        Inherits Curve3d
        Public Property Center As Point3d
        Public Property Radius As Double
        Public Property Normal As Vector3d = Vector3d.ZAxis
        Public Property StartAngle As Double
        Public Property EndAngle As Double
        Public Property ReferenceVector As Vector3d = Vector3d.XAxis
        Public Sub New(center As Point3d, normal As Vector3d, radius As Double)
            Me.Center = center : Me.Normal = normal : Me.Radius = radius
            EndAngle = 2 * Math.PI
        End Sub
        ''' <summary>Arc through three points.</summary>
        Public Sub New(p1 As Point3d, p2 As Point3d, p3 As Point3d)
            ' The circle is fitted only in the XY plane, at p1's Z. The Z values of p2 and p3 are
            ' ignored. AutoCAD fits the arc in the plane through all three points.
            Dim ax = p1.X, ay = p1.Y, bx = p2.X, by = p2.Y, cx = p3.X, cy = p3.Y
            Dim d = 2 * (ax * (by - cy) + bx * (cy - ay) + cx * (ay - by))
            Dim ux = ((ax * ax + ay * ay) * (by - cy) + (bx * bx + by * by) * (cy - ay) + (cx * cx + cy * cy) * (ay - by)) / d
            Dim uy = ((ax * ax + ay * ay) * (cx - bx) + (bx * bx + by * by) * (ax - cx) + (cx * cx + cy * cy) * (bx - ax)) / d
            Center = New Point3d(ux, uy, p1.Z)
            Radius = Center.DistanceTo(p1)
            Dim a1 = Math.Atan2(ay - uy, ax - ux), a2 = Math.Atan2(by - uy, bx - ux), a3 = Math.Atan2(cy - uy, cx - ux)
            Dim ccw = ((bx - ax) * (cy - ay) - (by - ay) * (cx - ax)) > 0
            If ccw Then
                StartAngle = Norm(a1) : EndAngle = Norm(a3)
            Else
                StartAngle = Norm(a3) : EndAngle = Norm(a1)
            End If
            If Not ccw Then Normal = Vector3d.ZAxis
        End Sub
        Private Shared Function Norm(a As Double) As Double
            Return If(a < 0, a + 2 * Math.PI, a)
        End Function
        ''' <summary>
        ''' This point and EndPoint are computed in the XY plane at the centre's height, with angles
        ''' measured from world X. Normal and ReferenceVector are ignored. AutoCAD measures the
        ''' angles from ReferenceVector in the plane of Normal.
        ''' </summary>
        Public ReadOnly Property StartPoint As Point3d
            Get
                Return New Point3d(Center.X + Radius * Math.Cos(StartAngle), Center.Y + Radius * Math.Sin(StartAngle), Center.Z)
            End Get
        End Property
        Public ReadOnly Property EndPoint As Point3d
            Get
                Return New Point3d(Center.X + Radius * Math.Cos(EndAngle), Center.Y + Radius * Math.Sin(EndAngle), Center.Z)
            End Get
        End Property
    End Class

    Public Class LineSegment3d
        Inherits Curve3d
        Public ReadOnly Property StartPoint As Point3d
        Public ReadOnly Property EndPoint As Point3d
        Public Sub New(p1 As Point3d, p2 As Point3d)
            StartPoint = p1 : EndPoint = p2
        End Sub
        Public ReadOnly Property Length As Double
            Get
                Return StartPoint.DistanceTo(EndPoint)
            End Get
        End Property
    End Class

End Namespace
