' Stand-in for Autodesk.AutoCAD.EditorInput (accoremgd): the editor's messages, prompts and
' selections. Prompt answers are the host's next input lines: a point "x,y[,z]", an entity by
' handle (or "last"), a selection by handles or "all", text, numbers, an empty line for Enter.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices

Namespace Autodesk.AutoCAD.EditorInput

    Public Enum PromptStatus
        [Error] = -5001
        Cancel = -5002
        None = 5000
        Modeless = 5027
        Other = 5028
        OK = 5100
        Keyword = -5005
    End Enum

    Public Class Keyword
        Public Property GlobalName As String
        Public Property LocalName As String
        Public Property DisplayName As String
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
    End Class

    Public Class KeywordCollection
        Inherits List(Of Keyword)
        Public Property [Default] As String = ""
        Public Overloads Sub Add(globalAndLocalName As String)
            Add(New Keyword() With {.GlobalName = globalAndLocalName, .LocalName = globalAndLocalName, .DisplayName = globalAndLocalName})
        End Sub
        Public Overloads Sub Add(globalName As String, localName As String)
            Add(New Keyword() With {.GlobalName = globalName, .LocalName = localName, .DisplayName = localName})
        End Sub
        Public Overloads Sub Add(globalName As String, localName As String, displayName As String)
            Add(New Keyword() With {.GlobalName = globalName, .LocalName = localName, .DisplayName = displayName})
        End Sub
        Public Overloads Sub Add(globalName As String, localName As String, displayName As String, visible As Boolean, enabled As Boolean)
            Add(New Keyword() With {.GlobalName = globalName, .LocalName = localName, .DisplayName = displayName, .Visible = visible, .Enabled = enabled})
        End Sub
        Friend Function Match(answer As String) As String
            Dim k = Me.FirstOrDefault(Function(x) String.Equals(x.LocalName, answer, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(x.GlobalName, answer, StringComparison.OrdinalIgnoreCase))
            If k Is Nothing Then k = Me.FirstOrDefault(Function(x) answer <> "" AndAlso x.LocalName.StartsWith(answer, StringComparison.OrdinalIgnoreCase))
            Return If(k Is Nothing, Nothing, k.GlobalName)
        End Function
        ''' <summary>
        ''' GetDisplayString ignores showNoDefault and never adds the default keyword. It lists
        ''' every keyword, hidden ones included, as "[A/B]". AutoCAD shows the default in angle
        ''' brackets when the argument is false.
        ''' </summary>
        Public Function GetDisplayString(showNoDefault As Boolean) As String
            Return "[" & String.Join("/", Me.Select(Function(k) k.DisplayName)) & "]"
        End Function
    End Class

    Public Class PromptOptions
        Public Property Message As String = ""
        Public Property IsReadOnly As Boolean
        Public ReadOnly Property Keywords As New KeywordCollection()
        Public Sub New()
        End Sub
        Public Sub New(message As String)
            Me.Message = message
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            Me.Message = messageAndKeywords
            For Each k In globalKeywords.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                Keywords.Add(k)
            Next
        End Sub
    End Class

    Public Class PromptEditorOptions
        Inherits PromptOptions
        Public Sub New()
        End Sub
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
    End Class

    Public Class PromptCornerOptions
        Inherits PromptPointOptions
        Public Sub New(message As String, basePoint As Point3d)
            MyBase.New(message)
            Me.BasePoint = basePoint : UseBasePoint = True
        End Sub
    End Class

    Public Class PromptPointOptions
        Inherits PromptEditorOptions
        Public Property AllowNone As Boolean
        Public Property AllowArbitraryInput As Boolean
        Public Property UseBasePoint As Boolean
        Public Property BasePoint As Point3d
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
    End Class

    Public Class PromptDistanceOptions
        Inherits PromptPointOptions
        Public Property AllowNegative As Boolean
        Public Property AllowZero As Boolean = True
        Public Property DefaultValue As Double
        Public Property UseDefaultValue As Boolean
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class PromptAngleOptions
        Inherits PromptPointOptions
        Public Property AllowZero As Boolean = True
        Public Property DefaultValue As Double
        Public Property UseDefaultValue As Boolean
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class PromptStringOptions
        Inherits PromptEditorOptions
        Public Property AllowSpaces As Boolean
        Public Property DefaultValue As String = ""
        Public Property UseDefaultValue As Boolean
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class PromptNumericalOptions
        Inherits PromptEditorOptions
        Public Property AllowNone As Boolean
        Public Property AllowNegative As Boolean = True
        Public Property AllowZero As Boolean = True
        Public Property AllowArbitraryInput As Boolean
        Public Property UseDefaultValue As Boolean
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class PromptIntegerOptions
        Inherits PromptNumericalOptions
        Public Property DefaultValue As Integer
        Public Property LowerLimit As Integer = Integer.MinValue
        Public Property UpperLimit As Integer = Integer.MaxValue
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class PromptDoubleOptions
        Inherits PromptNumericalOptions
        Public Property DefaultValue As Double
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class PromptKeywordOptions
        Inherits PromptOptions
        Public Property AllowNone As Boolean
        Public Property AllowArbitraryInput As Boolean
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
    End Class

    Public Class PromptEntityOptions
        Inherits PromptEditorOptions
        Friend ReadOnly Allowed As New List(Of Type)
        Friend RejectMessage As String = ""
        Public Property AllowNone As Boolean
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(messageAndKeywords As String, globalKeywords As String)
            MyBase.New(messageAndKeywords, globalKeywords)
        End Sub
        Public Sub SetRejectMessage(message As String)
            RejectMessage = message
        End Sub
        ''' <summary>
        ''' The match argument is ignored, and GetEntity tests each allowed type with
        ''' IsInstanceOfType, so derived classes are always accepted. In AutoCAD, true accepts only
        ''' the exact class. AutoCAD also throws unless SetRejectMessage was called first; this stub
        ''' needs no such call order.
        ''' </summary>
        Public Sub AddAllowedClass(type As Type, match As Boolean)
            Allowed.Add(type)
        End Sub
    End Class

    Public Class PromptNestedEntityOptions
        Inherits PromptEntityOptions
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class PromptSelectionOptions
        Public Property MessageForAdding As String = ""
        Public Property MessageForRemoval As String = ""
        Public Property SingleOnly As Boolean
        Public Property SinglePickInSpace As Boolean
        Public Property AllowDuplicates As Boolean
        Public Property RejectObjectsOnLockedLayers As Boolean
        Public Property AllowSubSelections As Boolean
        Public ReadOnly Property Keywords As New KeywordCollection()
    End Class

    Public Class PromptFileOptions
        Inherits PromptOptions
        Public Property Filter As String = ""
        Public Property FilterIndex As Integer
        Public Property InitialDirectory As String = ""
        Public Property DialogCaption As String = ""
        Public Property DialogName As String = ""
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class
    Public Class PromptOpenFileOptions
        Inherits PromptFileOptions
        Public Property SearchPath As Boolean
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class
    Public Class PromptSaveFileOptions
        Inherits PromptFileOptions
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class PromptResult
        Public ReadOnly Property Status As PromptStatus
        Public ReadOnly Property StringResult As String
        Friend Sub New(status As PromptStatus, s As String)
            Me.Status = status : StringResult = s
        End Sub
        Public Overrides Function ToString() As String
            Return "(" & Status.ToString() & "," & StringResult & ")"
        End Function
    End Class
    Public Class PromptPointResult
        Inherits PromptResult
        Public ReadOnly Property Value As Point3d
        Friend Sub New(status As PromptStatus, s As String, value As Point3d)
            MyBase.New(status, s)
            Me.Value = value
        End Sub
    End Class
    Public Class PromptDoubleResult
        Inherits PromptResult
        Public ReadOnly Property Value As Double
        Friend Sub New(status As PromptStatus, s As String, value As Double)
            MyBase.New(status, s)
            Me.Value = value
        End Sub
    End Class
    Public Class PromptIntegerResult
        Inherits PromptResult
        Public ReadOnly Property Value As Integer
        Friend Sub New(status As PromptStatus, s As String, value As Integer)
            MyBase.New(status, s)
            Me.Value = value
        End Sub
    End Class
    Public Class PromptEntityResult
        Inherits PromptResult
        Public ReadOnly Property ObjectId As ObjectId
        Public ReadOnly Property PickedPoint As Point3d
        Friend Sub New(status As PromptStatus, s As String, id As ObjectId, picked As Point3d)
            MyBase.New(status, s)
            ObjectId = id : PickedPoint = picked
        End Sub
    End Class
    Public Class PromptNestedEntityResult
        Inherits PromptEntityResult
        Friend Sub New(status As PromptStatus, s As String, id As ObjectId, picked As Point3d)
            MyBase.New(status, s, id, picked)
        End Sub
        ''' <summary>
        ''' Transform is always the identity matrix in this stub. AutoCAD gives the transform that
        ''' maps the picked nested entity from its block into world coordinates.
        ''' </summary>
        Public ReadOnly Property Transform As Matrix3d = Matrix3d.Identity
    End Class
    Public Class PromptSelectionResult
        Public ReadOnly Property Status As PromptStatus
        Public ReadOnly Property Value As SelectionSet
        Friend Sub New(status As PromptStatus, value As SelectionSet)
            Me.Status = status : Me.Value = value
        End Sub
    End Class
    Public Class PromptFileNameResult
        Inherits PromptResult
        Friend Sub New(status As PromptStatus, s As String)
            MyBase.New(status, s)
        End Sub
    End Class

    Public Enum SelectionMethod
        Unavailable = 0
        PickPoint = 1
        Window = 2
        Crossing = 3
        Fence = 4
        NonGraphical = 5
        SubEntity = 6
    End Enum

    Public Class SelectedObject
        Public ReadOnly Property ObjectId As ObjectId
        Public ReadOnly Property SelectionMethod As SelectionMethod
        Public ReadOnly Property GraphicsSystemMarker As IntPtr
        Public Sub New(id As ObjectId, method As SelectionMethod, gsMarker As IntPtr)
            ObjectId = id : SelectionMethod = method : GraphicsSystemMarker = gsMarker
        End Sub
    End Class

    Public Class SelectionSet
        Implements IEnumerable
        Private ReadOnly _ids As List(Of ObjectId)
        Friend Sub New(ids As IEnumerable(Of ObjectId))
            _ids = ids.ToList()
        End Sub
        Public Shared Function FromObjectIds(ids() As ObjectId) As SelectionSet
            Return New SelectionSet(ids)
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return _ids.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As SelectedObject
            Get
                ' Every member reports NonGraphical and a zero graphics marker, because only
                ' object ids are stored. AutoCAD records how each object was actually picked.
                Return New SelectedObject(_ids(index), SelectionMethod.NonGraphical, IntPtr.Zero)
            End Get
        End Property
        Public Function GetObjectIds() As ObjectId()
            Return _ids.ToArray()
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _ids.Select(Function(i) New SelectedObject(i, SelectionMethod.NonGraphical, IntPtr.Zero)).ToList().GetEnumerator()
        End Function
        Public Function CopyTo(array() As SelectedObject, index As Integer) As Integer
            For i = 0 To _ids.Count - 1
                array(index + i) = Item(i)
            Next
            Return _ids.Count
        End Function
    End Class

    ''' <summary>A DXF filter: type (0, wildcards and comma lists), layer (8), block name (2),
    ''' colour (62), xdata application (1001) and the -4 groups &lt;AND &lt;OR &lt;NOT &lt;XOR.</summary>
    Public Class SelectionFilter
        Private ReadOnly _values As TypedValue()
        Public Sub New(value() As TypedValue)
            _values = value
        End Sub
        Friend Function Matches(e As Entity) As Boolean
            Dim i = 0
            Return EvalList(e, i, "AND", Nothing)
        End Function
        Private Function EvalList(e As Entity, ByRef i As Integer, op As String, closing As String) As Boolean
            Dim results As New List(Of Boolean)
            While i < _values.Length
                Dim tv = _values(i)
                i += 1
                If tv.TypeCode = -4 Then
                    Dim s = CStr(tv.Value).Trim().ToUpperInvariant()
                    If s.StartsWith("<") Then
                        results.Add(EvalList(e, i, s.Substring(1), s.Substring(1) & ">"))
                        Continue While
                    ElseIf s.EndsWith(">") Then
                        Exit While
                    End If
                    Continue While
                End If
                results.Add(MatchOne(e, tv))
            End While
            Select Case op
                Case "OR" : Return results.Any(Function(r) r)
                Case "NOT" : Return Not results.All(Function(r) r)
                Case "XOR" : Return results.Where(Function(r) r).Count() = 1
                Case Else : Return results.All(Function(r) r)
            End Select
        End Function
        Private Shared Function Wild(pattern As String, value As String) As Boolean
            For Each p In pattern.Split(","c)
                Dim rx = "^" & System.Text.RegularExpressions.Regex.Escape(p.Trim()).Replace("\*", ".*").Replace("\?", ".").Replace("\#", "[0-9]").Replace("@", "[A-Za-z]") & "$"
                If p.StartsWith("~") Then
                    If Not System.Text.RegularExpressions.Regex.IsMatch(value, "^" & System.Text.RegularExpressions.Regex.Escape(p.Substring(1)).Replace("\*", ".*") & "$", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then Return True
                ElseIf System.Text.RegularExpressions.Regex.IsMatch(value, rx, System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                    Return True
                End If
            Next
            Return False
        End Function
        Private Shared Function MatchOne(e As Entity, tv As TypedValue) As Boolean
            Select Case tv.TypeCode
                Case 0 : Return Wild(CStr(tv.Value), RXClass.GetClass(e.GetType()).DxfName)
                Case 8 : Return Wild(CStr(tv.Value), e.Layer)
                Case 2
                    Dim br = TryCast(e, BlockReference)
                    Return br IsNot Nothing AndAlso Wild(CStr(tv.Value), br.Name)
                Case 62 : Return e.ColorIndex = CInt(tv.Value)
                Case 6 : Return Wild(CStr(tv.Value), e.Linetype)
                Case 1001 : Return e.GetXDataForApplication(CStr(tv.Value)) IsNot Nothing
                Case 1 
                    Dim t = TryCast(e, DBText)
                    If t IsNot Nothing Then Return Wild(CStr(tv.Value), t.TextString)
                    Dim m = TryCast(e, MText)
                    Return m IsNot Nothing AndAlso Wild(CStr(tv.Value), m.Contents)
                ' Any group code not handled above matches every entity in this stub. For example,
                ' a 40 or 10 group never excludes anything. AutoCAD filters on those codes too.
                Case Else : Return True
            End Select
        End Function
    End Class

    Public Class Editor
        Private ReadOnly _doc As Document
        Private _ucs As Matrix3d = Matrix3d.Identity
        Private _view As ViewTableRecord
        Private _implied As SelectionSet
        Friend Sub New(doc As Document)
            _doc = doc
        End Sub
        Public ReadOnly Property Document As Document
            Get
                Return _doc
            End Get
        End Property
        Public ReadOnly Property IsQuiescent As Boolean
            Get
                Return AutoCADHost.Host.CurrentCommand = ""
            End Get
        End Property
        Public Property CurrentUserCoordinateSystem As Matrix3d
            Get
                Return _ucs
            End Get
            Set(value As Matrix3d)
                _ucs = value
            End Set
        End Property
        Public Sub WriteMessage(message As String, ParamArray parameter() As Object)
            Dim s = If(parameter Is Nothing OrElse parameter.Length = 0, message, String.Format(message, parameter))
            ' A "\n" typed in the text starts a new line, as on the command line.
            s = s.Replace("\n", vbLf)
            AutoCADHost.Host.Write(s)
        End Sub
        ''' <summary>
        ''' Regen has an empty body in this stub. AutoCAD regenerates the drawing display.
        ''' </summary>
        Public Sub Regen()
        End Sub
        ''' <summary>
        ''' UpdateScreen has an empty body in this stub. AutoCAD refreshes the screen.
        ''' </summary>
        Public Sub UpdateScreen()
        End Sub
        Public Function GetCurrentView() As ViewTableRecord
            ' Until SetCurrentView is called, a fixed view is built once and returned. It is the
            ' same object each time, so changes made to it persist. AutoCAD reads the active
            ' viewport's view.
            If _view Is Nothing Then _view = New ViewTableRecord() With {.CenterPoint = New Point2d(210, 148.5), .Height = 297, .Width = 420}
            Return _view
        End Function
        Public Sub SetCurrentView(value As ViewTableRecord)
            _view = value
        End Sub

        ''' <summary>Runs a command with its answers, as (command …) does.</summary>
        Public Sub Command(ParamArray parameter() As Object)
            AutoCADHost.Host.RunCommandCall(parameter)
        End Sub

        ' ---- prompts -------------------------------------------------------------------------
        Private Function Ask(message As String) As String
            Return AutoCADHost.Host.NextAnswer(message)
        End Function
        Private Shared Function Inv() As Globalization.CultureInfo
            Return Globalization.CultureInfo.InvariantCulture
        End Function
        Friend Shared Function ParsePoint(s As String, ByRef p As Point3d) As Boolean
            Dim parts = s.Trim().TrimStart("("c).TrimEnd(")"c).Split(New Char() {","c, " "c}, StringSplitOptions.RemoveEmptyEntries)
            If parts.Length < 2 OrElse parts.Length > 3 Then Return False
            Dim v(2) As Double
            For i = 0 To parts.Length - 1
                If Not Double.TryParse(parts(i), Globalization.NumberStyles.Float, Inv(), v(i)) Then Return False
            Next
            p = New Point3d(v(0), v(1), v(2))
            Return True
        End Function

        Public Function GetPoint(message As String) As PromptPointResult
            Return GetPoint(New PromptPointOptions(message))
        End Function
        Public Function GetPoint(options As PromptPointOptions) As PromptPointResult
            Do
                Dim a = Ask(options.Message)
                If a Is Nothing Then Return New PromptPointResult(PromptStatus.Cancel, "", Point3d.Origin)
                If a = "" Then Return New PromptPointResult(If(options.AllowNone, PromptStatus.None, PromptStatus.Cancel), "", Point3d.Origin)
                Dim kw = options.Keywords.Match(a)
                If kw IsNot Nothing Then Return New PromptPointResult(PromptStatus.Keyword, kw, Point3d.Origin)
                Dim p As Point3d
                If ParsePoint(a, p) Then Return New PromptPointResult(PromptStatus.OK, "", p)
                If options.AllowArbitraryInput Then Return New PromptPointResult(PromptStatus.Keyword, a, Point3d.Origin)
                AutoCADHost.Host.Print("Point or option keyword required.")
            Loop
        End Function
        ''' <summary>
        ''' basePoint is ignored, and the prompt is a plain point prompt with UseBasePoint off.
        ''' AutoCAD drags a rectangle from the base point.
        ''' </summary>
        Public Function GetCorner(message As String, basePoint As Point3d) As PromptPointResult
            Return GetPoint(New PromptPointOptions(message))
        End Function
        Public Function GetCorner(options As PromptCornerOptions) As PromptPointResult
            Return GetPoint(options)
        End Function
        Public Function GetDistance(message As String) As PromptDoubleResult
            Return GetDistance(New PromptDistanceOptions(message))
        End Function
        ''' <summary>A number, or a point whose distance from the base point is taken.</summary>
        Public Function GetDistance(options As PromptDistanceOptions) As PromptDoubleResult
            Do
                Dim a = Ask(options.Message)
                If a Is Nothing Then Return New PromptDoubleResult(PromptStatus.Cancel, "", 0)
                If a = "" Then
                    If options.UseDefaultValue Then Return New PromptDoubleResult(PromptStatus.OK, "", options.DefaultValue)
                    Return New PromptDoubleResult(If(options.AllowNone, PromptStatus.None, PromptStatus.Cancel), "", 0)
                End If
                Dim kw = options.Keywords.Match(a)
                If kw IsNot Nothing Then Return New PromptDoubleResult(PromptStatus.Keyword, kw, 0)
                Dim d As Double, p As Point3d
                If Double.TryParse(a, Globalization.NumberStyles.Float, Inv(), d) Then Return New PromptDoubleResult(PromptStatus.OK, "", d)
                If ParsePoint(a, p) Then
                    If options.UseBasePoint Then Return New PromptDoubleResult(PromptStatus.OK, "", options.BasePoint.DistanceTo(p))
                    Dim b = Ask("Specify second point: ")
                    Dim q As Point3d
                    If b IsNot Nothing AndAlso ParsePoint(b, q) Then Return New PromptDoubleResult(PromptStatus.OK, "", p.DistanceTo(q))
                    Return New PromptDoubleResult(PromptStatus.Cancel, "", 0)
                End If
                AutoCADHost.Host.Print("Requires numeric distance or two points.")
            Loop
        End Function
        Public Function GetAngle(message As String) As PromptDoubleResult
            Return GetAngle(New PromptAngleOptions(message))
        End Function
        Public Function GetAngle(options As PromptAngleOptions) As PromptDoubleResult
            Do
                Dim a = Ask(options.Message)
                If a Is Nothing Then Return New PromptDoubleResult(PromptStatus.Cancel, "", 0)
                If a = "" Then Return New PromptDoubleResult(If(options.UseDefaultValue, PromptStatus.OK, PromptStatus.None), "", options.DefaultValue)
                Dim d As Double
                If Double.TryParse(a, Globalization.NumberStyles.Float, Inv(), d) Then Return New PromptDoubleResult(PromptStatus.OK, "", d * Math.PI / 180)
                AutoCADHost.Host.Print("Requires valid numeric angle.")
            Loop
        End Function
        Public Function GetDouble(message As String) As PromptDoubleResult
            Return GetDouble(New PromptDoubleOptions(message))
        End Function
        Public Function GetDouble(options As PromptDoubleOptions) As PromptDoubleResult
            Do
                Dim a = Ask(options.Message)
                If a Is Nothing Then Return New PromptDoubleResult(PromptStatus.Cancel, "", 0)
                If a = "" Then
                    If options.UseDefaultValue Then Return New PromptDoubleResult(PromptStatus.OK, "", options.DefaultValue)
                    Return New PromptDoubleResult(If(options.AllowNone, PromptStatus.None, PromptStatus.Cancel), "", 0)
                End If
                Dim kw = options.Keywords.Match(a)
                If kw IsNot Nothing Then Return New PromptDoubleResult(PromptStatus.Keyword, kw, 0)
                Dim d As Double
                If Double.TryParse(a, Globalization.NumberStyles.Float, Inv(), d) Then
                    If (d < 0 AndAlso Not options.AllowNegative) OrElse (d = 0 AndAlso Not options.AllowZero) Then
                        AutoCADHost.Host.Print("Value must be positive and nonzero.")
                        Continue Do
                    End If
                    Return New PromptDoubleResult(PromptStatus.OK, "", d)
                End If
                AutoCADHost.Host.Print("Requires numeric value.")
            Loop
        End Function
        Public Function GetInteger(message As String) As PromptIntegerResult
            Return GetInteger(New PromptIntegerOptions(message))
        End Function
        Public Function GetInteger(options As PromptIntegerOptions) As PromptIntegerResult
            Do
                Dim a = Ask(options.Message)
                If a Is Nothing Then Return New PromptIntegerResult(PromptStatus.Cancel, "", 0)
                If a = "" Then
                    If options.UseDefaultValue Then Return New PromptIntegerResult(PromptStatus.OK, "", options.DefaultValue)
                    Return New PromptIntegerResult(If(options.AllowNone, PromptStatus.None, PromptStatus.Cancel), "", 0)
                End If
                Dim kw = options.Keywords.Match(a)
                If kw IsNot Nothing Then Return New PromptIntegerResult(PromptStatus.Keyword, kw, 0)
                Dim n As Integer
                If Integer.TryParse(a, n) AndAlso n >= options.LowerLimit AndAlso n <= options.UpperLimit Then Return New PromptIntegerResult(PromptStatus.OK, "", n)
                AutoCADHost.Host.Print("Requires an integer value.")
            Loop
        End Function
        Public Function GetString(message As String) As PromptResult
            Return GetString(New PromptStringOptions(message))
        End Function
        Public Function GetString(options As PromptStringOptions) As PromptResult
            Dim a = Ask(options.Message)
            If a Is Nothing Then Return New PromptResult(PromptStatus.Cancel, "")
            If a = "" AndAlso options.UseDefaultValue Then a = options.DefaultValue
            If Not options.AllowSpaces AndAlso a.Contains(" ") Then a = a.Substring(0, a.IndexOf(" "c))
            Return New PromptResult(PromptStatus.OK, a)
        End Function
        Public Function GetKeywords(message As String, ParamArray globalKeywords() As String) As PromptResult
            Dim o As New PromptKeywordOptions(message)
            For Each k In globalKeywords
                o.Keywords.Add(k)
            Next
            Return GetKeywords(o)
        End Function
        Public Function GetKeywords(options As PromptKeywordOptions) As PromptResult
            Do
                Dim a = Ask(options.Message & " " & options.Keywords.GetDisplayString(True))
                If a Is Nothing Then Return New PromptResult(PromptStatus.Cancel, "")
                If a = "" Then
                    If options.Keywords.Default <> "" Then Return New PromptResult(PromptStatus.OK, options.Keywords.Default)
                    Return New PromptResult(If(options.AllowNone, PromptStatus.None, PromptStatus.Cancel), "")
                End If
                Dim kw = options.Keywords.Match(a)
                If kw IsNot Nothing Then Return New PromptResult(PromptStatus.OK, kw)
                If options.AllowArbitraryInput Then Return New PromptResult(PromptStatus.OK, a)
                AutoCADHost.Host.Print("Invalid option keyword.")
            Loop
        End Function
        Public Function GetFileNameForOpen(message As String) As PromptFileNameResult
            Return GetFileNameForOpen(New PromptOpenFileOptions(message))
        End Function
        Public Function GetFileNameForOpen(options As PromptOpenFileOptions) As PromptFileNameResult
            Dim a = Ask(If(options.Message <> "", options.Message, options.DialogCaption))
            If String.IsNullOrEmpty(a) Then Return New PromptFileNameResult(PromptStatus.Cancel, "")
            Return New PromptFileNameResult(PromptStatus.OK, a)
        End Function
        Public Function GetFileNameForSave(message As String) As PromptFileNameResult
            Return GetFileNameForSave(New PromptSaveFileOptions(message))
        End Function
        Public Function GetFileNameForSave(options As PromptSaveFileOptions) As PromptFileNameResult
            Dim a = Ask(If(options.Message <> "", options.Message, options.DialogCaption))
            If String.IsNullOrEmpty(a) Then Return New PromptFileNameResult(PromptStatus.Cancel, "")
            Return New PromptFileNameResult(PromptStatus.OK, a)
        End Function

        ' ---- entities and selections -----------------------------------------------------------
        ''' <summary>The entities of the drawing's layouts (model space first), not erased.</summary>
        Private Function SpaceEntities() As List(Of Entity)
            Dim db = _doc.Database
            Dim l As New List(Of Entity)
            For Each bid In CType(db.BlockTableId.Obj, BlockTable)
                Dim b = CType(bid.Obj, BlockTableRecord)
                If b.IsLayout Then l.AddRange(b.Entities.Where(Function(e) Not e.IsErased))
            Next
            Return l
        End Function
        ''' <summary>An entity from an answer: its handle (hex), "last", or a point inside its extents.</summary>
        Private Function FindEntity(a As String, ByRef picked As Point3d) As Entity
            Dim ents = SpaceEntities()
            If a.Equals("last", StringComparison.OrdinalIgnoreCase) OrElse a.Equals("l", StringComparison.OrdinalIgnoreCase) Then Return ents.LastOrDefault()
            Dim p As Point3d
            If ParsePoint(a, p) Then
                picked = p
                For i = ents.Count - 1 To 0 Step -1
                    Try
                        Dim x = ents(i).GeometricExtents
                        If p.X >= x.MinPoint.X AndAlso p.X <= x.MaxPoint.X AndAlso p.Y >= x.MinPoint.Y AndAlso p.Y <= x.MaxPoint.Y Then Return ents(i)
                    Catch ex As Runtime.Exception
                    End Try
                Next
                Return Nothing
            End If
            Dim h As Long
            If Long.TryParse(a.Trim(), Globalization.NumberStyles.HexNumber, Inv(), h) Then
                Dim id As ObjectId
                If _doc.Database.TryGetObjectId(New Handle(h), id) Then Return TryCast(id.Obj, Entity)
            End If
            Return Nothing
        End Function

        Public Function GetEntity(message As String) As PromptEntityResult
            Return GetEntity(New PromptEntityOptions(message))
        End Function
        Public Function GetEntity(options As PromptEntityOptions) As PromptEntityResult
            Do
                Dim a = Ask(options.Message)
                If a Is Nothing Then Return New PromptEntityResult(PromptStatus.Cancel, "", ObjectId.Null, Point3d.Origin)
                If a = "" Then Return New PromptEntityResult(If(options.AllowNone, PromptStatus.None, PromptStatus.Cancel), "", ObjectId.Null, Point3d.Origin)
                Dim kw = options.Keywords.Match(a)
                If kw IsNot Nothing Then Return New PromptEntityResult(PromptStatus.Keyword, kw, ObjectId.Null, Point3d.Origin)
                Dim picked As Point3d
                Dim e = FindEntity(a, picked)
                If e Is Nothing Then
                    AutoCADHost.Host.Print("Nothing selected.")
                    Continue Do
                End If
                If options.Allowed.Count > 0 AndAlso Not options.Allowed.Any(Function(t) t.IsInstanceOfType(e)) Then
                    AutoCADHost.Host.Print(options.RejectMessage)
                    Continue Do
                End If
                Return New PromptEntityResult(PromptStatus.OK, "", e.ObjectId, picked)
            Loop
        End Function
        ''' <summary>
        ''' GetNestedEntity does not descend into block references in this stub. It returns the
        ''' top-level entity that GetEntity finds, with an identity Transform. AutoCAD returns the
        ''' nested entity inside the block.
        ''' </summary>
        Public Function GetNestedEntity(message As String) As PromptNestedEntityResult
            Dim r = GetEntity(message)
            Return New PromptNestedEntityResult(r.Status, r.StringResult, r.ObjectId, r.PickedPoint)
        End Function
        Public Function GetNestedEntity(options As PromptNestedEntityOptions) As PromptNestedEntityResult
            Dim r = GetEntity(options)
            Return New PromptNestedEntityResult(r.Status, r.StringResult, r.ObjectId, r.PickedPoint)
        End Function

        Private Function Result(ents As IEnumerable(Of Entity), filter As SelectionFilter) As PromptSelectionResult
            Dim l = ents.Where(Function(e) filter Is Nothing OrElse filter.Matches(e)).Select(Function(e) e.ObjectId).Distinct().ToList()
            If l.Count = 0 Then Return New PromptSelectionResult(PromptStatus.Error, Nothing)
            Return New PromptSelectionResult(PromptStatus.OK, New SelectionSet(l))
        End Function
        Public Function SelectAll() As PromptSelectionResult
            Return Result(SpaceEntities(), Nothing)
        End Function
        Public Function SelectAll(filter As SelectionFilter) As PromptSelectionResult
            Return Result(SpaceEntities(), filter)
        End Function
        Public Function SelectImplied() As PromptSelectionResult
            If _implied Is Nothing OrElse _implied.Count = 0 Then Return New PromptSelectionResult(PromptStatus.Error, Nothing)
            Return New PromptSelectionResult(PromptStatus.OK, _implied)
        End Function
        Public Sub SetImpliedSelection(selectionSet As SelectionSet)
            _implied = selectionSet
            _doc.OnImpliedSelectionChanged()
        End Sub
        Public Sub SetImpliedSelection(selectedObjects() As ObjectId)
            SetImpliedSelection(New SelectionSet(If(selectedObjects, New ObjectId() {})))
        End Sub
        Private Function InWindow(p1 As Point3d, p2 As Point3d, crossing As Boolean, filter As SelectionFilter) As PromptSelectionResult
            Dim minX = Math.Min(p1.X, p2.X), maxX = Math.Max(p1.X, p2.X), minY = Math.Min(p1.Y, p2.Y), maxY = Math.Max(p1.Y, p2.Y)
            Dim l As New List(Of Entity)
            For Each e In SpaceEntities()
                Try
                    Dim x = e.GeometricExtents
                    Dim inside = x.MinPoint.X >= minX AndAlso x.MaxPoint.X <= maxX AndAlso x.MinPoint.Y >= minY AndAlso x.MaxPoint.Y <= maxY
                    Dim touches = Not (x.MaxPoint.X < minX OrElse x.MinPoint.X > maxX OrElse x.MaxPoint.Y < minY OrElse x.MinPoint.Y > maxY)
                    If inside OrElse (crossing AndAlso touches) Then l.Add(e)
                Catch ex As Runtime.Exception
                End Try
            Next
            Return Result(l, filter)
        End Function
        Public Function SelectWindow(pt1 As Point3d, pt2 As Point3d) As PromptSelectionResult
            Return InWindow(pt1, pt2, False, Nothing)
        End Function
        Public Function SelectWindow(pt1 As Point3d, pt2 As Point3d, filter As SelectionFilter) As PromptSelectionResult
            Return InWindow(pt1, pt2, False, filter)
        End Function
        Public Function SelectCrossingWindow(pt1 As Point3d, pt2 As Point3d) As PromptSelectionResult
            Return InWindow(pt1, pt2, True, Nothing)
        End Function
        Public Function SelectCrossingWindow(pt1 As Point3d, pt2 As Point3d, filter As SelectionFilter) As PromptSelectionResult
            Return InWindow(pt1, pt2, True, filter)
        End Function
        ''' <summary>
        ''' forceSubEntitySelection is ignored, and the result is the same as the three-argument
        ''' crossing overload.
        ''' </summary>
        Public Function SelectCrossingWindow(pt1 As Point3d, pt2 As Point3d, filter As SelectionFilter, forceSubEntitySelection As Boolean) As PromptSelectionResult
            Return InWindow(pt1, pt2, True, filter)
        End Function
        Private Function InPolygon(points As Point3dCollection, crossing As Boolean, filter As SelectionFilter) As PromptSelectionResult
            If points Is Nothing OrElse points.Count = 0 Then Return New PromptSelectionResult(PromptStatus.Error, Nothing)
            ' The polygon is reduced to the axis-aligned rectangle around its points, with Z
            ' dropped. Entities outside the polygon but inside that rectangle are therefore
            ' selected. AutoCAD tests against the polygon outline itself.
            Return InWindow(New Point3d(points.Min(Function(p) p.X), points.Min(Function(p) p.Y), 0), New Point3d(points.Max(Function(p) p.X), points.Max(Function(p) p.Y), 0), crossing, filter)
        End Function
        Public Function SelectWindowPolygon(polygon As Point3dCollection) As PromptSelectionResult
            Return InPolygon(polygon, False, Nothing)
        End Function
        Public Function SelectWindowPolygon(polygon As Point3dCollection, filter As SelectionFilter) As PromptSelectionResult
            Return InPolygon(polygon, False, filter)
        End Function
        Public Function SelectCrossingPolygon(polygon As Point3dCollection) As PromptSelectionResult
            Return InPolygon(polygon, True, Nothing)
        End Function
        Public Function SelectCrossingPolygon(polygon As Point3dCollection, filter As SelectionFilter) As PromptSelectionResult
            Return InPolygon(polygon, True, filter)
        End Function
        ''' <summary>
        ''' The fence is treated as a crossing selection over the bounding rectangle of its points.
        ''' Anything touching that rectangle is selected. AutoCAD selects only objects that the
        ''' fence line segments cross.
        ''' </summary>
        Public Function SelectFence(fence As Point3dCollection) As PromptSelectionResult
            Return InPolygon(fence, True, Nothing)
        End Function
        Public Function SelectFence(fence As Point3dCollection, filter As SelectionFilter) As PromptSelectionResult
            Return InPolygon(fence, True, filter)
        End Function

        Public Function GetSelection() As PromptSelectionResult
            Return GetSelection(New PromptSelectionOptions(), Nothing)
        End Function
        Public Function GetSelection(filter As SelectionFilter) As PromptSelectionResult
            Return GetSelection(New PromptSelectionOptions(), filter)
        End Function
        Public Function GetSelection(options As PromptSelectionOptions) As PromptSelectionResult
            Return GetSelection(options, Nothing)
        End Function
        ''' <summary>One answer: "all", "last", or handles separated by spaces or commas.</summary>
        Public Function GetSelection(options As PromptSelectionOptions, filter As SelectionFilter) As PromptSelectionResult
            Dim a = Ask(If(options.MessageForAdding <> "", options.MessageForAdding, "Select objects: "))
            If a Is Nothing Then Return New PromptSelectionResult(PromptStatus.Cancel, Nothing)
            If a.Trim() = "" Then Return New PromptSelectionResult(PromptStatus.Error, Nothing)
            If a.Trim().Equals("all", StringComparison.OrdinalIgnoreCase) Then Return Result(SpaceEntities(), filter)
            Dim l As New List(Of Entity)
            For Each part In a.Split(New Char() {" "c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim picked As Point3d
                Dim e = FindEntity(part, picked)
                If e IsNot Nothing Then l.Add(e)
                If options.SingleOnly AndAlso l.Count > 0 Then Exit For
            Next
            Return Result(l, filter)
        End Function

        ''' <summary>The smallest closed boundary (polyline or circle) around the point, as a new polyline.</summary>
        Public Function TraceBoundary(seedPoint As Point3d, detectIslands As Boolean) As DBObjectCollection
            ' detectIslands is ignored. The result is a clone of the smallest-area closed curve
            ' that contains the seed point, or an empty collection. AutoCAD builds new boundary
            ' objects from whatever geometry encloses the point.
            Dim found As Curve = Nothing
            For Each e In SpaceEntities()
                Dim c = TryCast(e, Curve)
                If c Is Nothing OrElse Not c.Closed Then Continue For
                If Inside(c, seedPoint) AndAlso (found Is Nothing OrElse c.Area < found.Area) Then found = c
            Next
            Dim r As New DBObjectCollection()
            If found IsNot Nothing Then
                Dim copy = CType(found.Clone(), Entity)
                r.Add(copy)
            End If
            Return r
        End Function
        Private Shared Function Inside(c As Curve, p As Point3d) As Boolean
            Dim ci = TryCast(c, Circle)
            If ci IsNot Nothing Then Return ci.Center.DistanceTo(New Point3d(p.X, p.Y, ci.Center.Z)) < ci.Radius
            Dim pts = c.KeyPoints().ToList()
            Dim ins = False
            Dim j = pts.Count - 1
            For i = 0 To pts.Count - 1
                If ((pts(i).Y > p.Y) <> (pts(j).Y > p.Y)) AndAlso (p.X < (pts(j).X - pts(i).X) * (p.Y - pts(i).Y) / (pts(j).Y - pts(i).Y) + pts(i).X) Then ins = Not ins
                j = i
            Next
            Return ins
        End Function
    End Class

End Namespace
