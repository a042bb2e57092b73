' Stand-in for Autodesk.AutoCAD.Colors (acdbmgd): ACI, true and by-layer/by-block colours.
Namespace Autodesk.AutoCAD.Colors

    Public Enum ColorMethod
        ByColor = 194
        ByBlock = 193
        ByLayer = 192
        ByAci = 195
        ByPen = 196
        Foreground = 197
        LayerOff = 198
        LayerFrozen = 199
        None = 200
    End Enum

    Public Class EntityColor
        Public ReadOnly Property ColorMethod As ColorMethod
        Public ReadOnly Property ColorIndex As Short
        Public Sub New(method As ColorMethod)
            ColorMethod = method
        End Sub
        ''' <summary>
        ''' The RGB arguments are dropped here, so the result keeps only the ByColor method with
        ''' index 0, unlike AutoCAD, which stores the colour.
        ''' </summary>
        Public Sub New(r As Byte, g As Byte, b As Byte)
            ColorMethod = ColorMethod.ByColor
        End Sub
    End Class

    Public NotInheritable Class Color
        Public ReadOnly Property ColorMethod As ColorMethod
        Private ReadOnly _index As Short
        Private ReadOnly _rgb As System.Drawing.Color
        Public Property ColorName As String = ""
        Public Property BookName As String = ""

        Private Sub New(method As ColorMethod, index As Short, rgb As System.Drawing.Color)
            ColorMethod = method : _index = index : _rgb = rgb
        End Sub

        Public Shared Function FromColorIndex(method As ColorMethod, index As Short) As Color
            If method = ColorMethod.ByLayer Then index = 256
            If method = ColorMethod.ByBlock Then index = 0
            Return New Color(method, index, AciToRgb(index))
        End Function
        Public Shared Function FromRgb(r As Byte, g As Byte, b As Byte) As Color
            Return New Color(ColorMethod.ByColor, -1, System.Drawing.Color.FromArgb(r, g, b))
        End Function
        Public Shared Function FromColor(c As System.Drawing.Color) As Color
            Return FromRgb(c.R, c.G, c.B)
        End Function

        Public ReadOnly Property ColorIndex As Short
            Get
                If ColorMethod = ColorMethod.ByColor Then Return NearestAci(_rgb)
                Return _index
            End Get
        End Property
        Public ReadOnly Property Red As Byte
            Get
                Return _rgb.R
            End Get
        End Property
        Public ReadOnly Property Green As Byte
            Get
                Return _rgb.G
            End Get
        End Property
        Public ReadOnly Property Blue As Byte
            Get
                Return _rgb.B
            End Get
        End Property
        Public ReadOnly Property ColorValue As System.Drawing.Color
            Get
                Return _rgb
            End Get
        End Property
        Public ReadOnly Property EntityColor As EntityColor
            Get
                ' Keeps only the method here; the index and RGB are not carried over as they are
                ' in AutoCAD.
                Return New EntityColor(ColorMethod)
            End Get
        End Property
        Public ReadOnly Property ColorNameForDisplay As String
            Get
                Select Case ColorMethod
                    Case ColorMethod.ByLayer : Return "ByLayer"
                    Case ColorMethod.ByBlock : Return "ByBlock"
                    Case ColorMethod.ByColor : Return _rgb.R & "," & _rgb.G & "," & _rgb.B
                    Case Else : Return _index.ToString()
                End Select
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return ColorNameForDisplay
        End Function
        Public Overrides Function Equals(obj As Object) As Boolean
            Dim c = TryCast(obj, Color)
            Return c IsNot Nothing AndAlso c.ColorMethod = ColorMethod AndAlso c._index = _index AndAlso c._rgb.ToArgb() = _rgb.ToArgb()
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return _index Xor _rgb.ToArgb()
        End Function

        Private Shared ReadOnly Basic As System.Drawing.Color() = {
            System.Drawing.Color.Black, System.Drawing.Color.Red, System.Drawing.Color.Yellow, System.Drawing.Color.Lime,
            System.Drawing.Color.Cyan, System.Drawing.Color.Blue, System.Drawing.Color.Magenta, System.Drawing.Color.White,
            System.Drawing.Color.FromArgb(128, 128, 128), System.Drawing.Color.FromArgb(192, 192, 192)}

        ''' <summary>ACI 1-9 as the standard colours; the rest as greys of the same index.</summary>
        Friend Shared Function AciToRgb(index As Short) As System.Drawing.Color
            ' Only 0–9 and 250–255 map to distinct colours here, with 250 to 255 giving greys in
            ' steps of 51 (252 gives 102,102,102). Every other index comes back white, 10–249 and
            ' 256 included, whereas AutoCAD's palette gives 10–249 their own colours.
            If index >= 0 AndAlso index <= 9 Then Return Basic(index)
            If index > 249 AndAlso index < 256 Then
                Dim g = CInt((index - 250) * 51)
                Return System.Drawing.Color.FromArgb(g, g, g)
            End If
            Return System.Drawing.Color.White
        End Function
        Private Shared Function NearestAci(c As System.Drawing.Color) As Short
            Dim best As Short = 7, bestD = Double.MaxValue
            For i As Short = 1 To 9
                Dim b = Basic(i)
                Dim d = (CInt(b.R) - c.R) ^ 2 + (CInt(b.G) - c.G) ^ 2 + (CInt(b.B) - c.B) ^ 2
                If d < bestD Then bestD = d : best = i
            Next
            Return best
        End Function
    End Class

    Public Class Transparency
        Public ReadOnly Property Alpha As Byte
        Public Sub New(alpha As Byte)
            Me.Alpha = alpha
        End Sub
    End Class

End Namespace
