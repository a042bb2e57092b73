' Stand-in for the Chart control of System.Windows.Forms.DataVisualization.Charting (Mono has no
' working one): it keeps the chart areas, legends and series (with their points) that the code adds
' and draws each series' points as plain bars.

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartColorPalette
        None
        Bright
        Grayscale
        Excel
        Light
        Pastel
        EarthTones
        SemiTransparent
        Berry
        Chocolate
        Fire
        SeaGreen
        BrightPastel
    End Enum

    Public Enum SeriesChartType
        Point
        FastPoint
        Bubble
        Line
        Spline
        StepLine
        FastLine
        Bar
        StackedBar
        StackedBar100
        Column
    End Enum

    Public Class ChartArea
        Public Property Name As String
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class DataPoint
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        ''' <summary>Adds a point with the given Y values; returns its index.</summary>
        Public Function AddY(ParamArray yValue() As Object) As Integer
            Add(New DataPoint With {.YValues = yValue.Select(Function(v) Convert.ToDouble(v)).ToArray()})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public ReadOnly Property Points As New DataPointCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String)
            Me.Name = name
        End Sub
    End Class

    ''' <summary>A collection whose items are also found by name.</summary>
    Public Class NamedCollection(Of T)
        Inherits Collection(Of T)

        Private ReadOnly mName As Func(Of T, String)

        Friend Sub New(ByVal name As Func(Of T, String))
            mName = name
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each it As T In Me
                    If mName(it) = name Then Return it
                Next
                Throw New ArgumentException("Não existe um item com o nome '" & name & "'.")
            End Get
        End Property
    End Class

    Public Class SeriesCollection
        Inherits NamedCollection(Of Series)

        Friend Sub New()
            MyBase.New(Function(s) s.Name)
        End Sub

        Public Overloads Function Add(ByVal name As String) As Series
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New NamedCollection(Of ChartArea)(Function(a) a.Name)
        Public ReadOnly Property Legends As New NamedCollection(Of Legend)(Function(l) l.Name)
        Public ReadOnly Property Series As New SeriesCollection
        Public Property Palette As ChartColorPalette

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Each point as a bar (one row of bars per series), scaled to the largest value.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' Only the first Y value of each point is drawn, and every series becomes horizontal
            ' bars whatever its ChartType, with no axes, legends or chart areas; the library's
            ' Chart instead draws each series by its chart type.
            Dim values As Double() = Series.SelectMany(Function(s) s.Points).Select(Function(p) If(p.YValues.Length > 0, p.YValues(0), 0)).ToArray()
            If values.Length = 0 Then Exit Sub
            Dim max As Double = Math.Max(values.Max(), 1)
            Dim h As Single = CSng(ClientSize.Height) / values.Length
            ' These fixed colours are taken in turn, one per series, and the Palette property is
            ' stored but never read, whereas the library's Chart colours its series from its
            ' Palette.
            Dim palette As Color() = {Color.SteelBlue, Color.IndianRed, Color.SeaGreen, Color.Goldenrod}
            Dim row As Integer = 0
            For k As Integer = 0 To Series.Count - 1
                Using b As New SolidBrush(palette(k Mod palette.Length))
                    For Each p As DataPoint In Series(k).Points
                        e.Graphics.FillRectangle(b, 0, row * h, CSng(values(row) / max * ClientSize.Width), Math.Max(h - 1, 1))
                        row += 1
                    Next
                End Using
            Next
        End Sub
    End Class

End Namespace
