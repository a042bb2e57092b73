' The command line of the AutoCAD stand-in: loads plug-in assemblies (NETLOAD), runs their
' CommandMethods and LispFunctions from input lines, answers editor prompts from the next lines,
' runs text queued by SendStringToExecute/SendCommand, and prints what is committed to the drawing.
Imports System.IO
Imports System.Reflection
Imports System.Globalization
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices

Namespace AutoCADHost

    Public NotInheritable Class Host

        Private Sub New()
        End Sub

        ''' <summary>Where the host writes (the console by default).</summary>
        Public Shared Property Out As TextWriter = Console.Out
        ''' <summary>The source of input lines (Nothing at the end of input).</summary>
        Public Shared Property Input As Func(Of String) = Function() Nothing
        ''' <summary>True when Input is a person at the console (their answers are not echoed).</summary>
        Public Shared Property InputIsConsole As Boolean

        Private Shared ReadOnly Commands As New Dictionary(Of String, MethodInfo)(StringComparer.OrdinalIgnoreCase)
        Private Shared ReadOnly LispFunctions As New Dictionary(Of String, MethodInfo)(StringComparer.OrdinalIgnoreCase)
        Private Shared ReadOnly Instances As New Dictionary(Of Type, Object)
        Private Shared ReadOnly Loaded As New List(Of Assembly)
        Private Shared ReadOnly Pending As New LinkedList(Of String)
        Private Shared ReadOnly Deferred As New List(Of String)
        Private Shared ReadOnly Frames As New Stack(Of Queue(Of String))
        Private Shared _fromPending As Boolean
        Private Shared _atLineStart As Boolean = True
        Private Shared _current As String = ""
        Private Shared _depth As Integer

        ''' <summary>The command now running ("" when idle).</summary>
        Public Shared ReadOnly Property CurrentCommand As String
            Get
                Return _current
            End Get
        End Property

        Public Shared Function IsCommand(name As String) As Boolean
            Return Commands.ContainsKey(name)
        End Function
        Public Shared Function IsLispFunction(name As String) As Boolean
            Return LispFunctions.ContainsKey(name)
        End Function

        ''' <summary>The active drawing.</summary>
        Public Shared ReadOnly Property ActiveDocument As Document
            Get
                Return Core.Application.DocumentManager.MdiActiveDocument
            End Get
        End Property

        ' ---- output ------------------------------------------------------------------------------
        Public Shared Sub Write(text As String)
            If String.IsNullOrEmpty(text) Then Return
            text = text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            Out.Write(text)
            _atLineStart = text.EndsWith(vbLf)
            Out.Flush()
        End Sub
        ''' <summary>Writes a line of its own.</summary>
        Public Shared Sub Print(text As String)
            If Not _atLineStart Then Write(vbLf)
            Write(text & vbLf)
        End Sub

        Friend Shared Sub ReportCommitted(objects As IEnumerable(Of DBObject))
            For Each o In objects
                Dim e = TryCast(o, Entity)
                If e Is Nothing OrElse e.IsErased OrElse e.Database Is Nothing Then Continue For
                Dim owner = TryCast(e.OwnerId.Obj, BlockTableRecord)
                If owner Is Nothing OrElse Not owner.IsLayout Then Continue For
                Print("+ " & e.Describe() & " [" & e.Handle.ToString() & "]")
            Next
        End Sub

        ' ---- loading ------------------------------------------------------------------------------
        ''' <summary>NETLOAD: loads the assembly (a relative path is taken from the host's folder),
        ''' registers its commands and Lisp functions and initializes its extension applications.</summary>
        Public Shared Function NetLoad(path As String) As Assembly
            Dim full = path.Trim().Trim(""""c)
            If Not IO.Path.IsPathRooted(full) OrElse Not File.Exists(full) Then
                Dim local = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, IO.Path.GetFileName(full.Replace("\", "/")))
                If File.Exists(local) Then full = local
            End If
            If Not File.Exists(full) Then
                Print("Cannot load assembly. Error details: file not found: " & path)
                Return Nothing
            End If
            Dim asm = Assembly.LoadFrom(IO.Path.GetFullPath(full))
            Register(asm)
            Return asm
        End Function

        ''' <summary>Registers an assembly already loaded (as NETLOAD does for a file).</summary>
        Public Shared Sub Register(asm As Assembly)
            If Loaded.Contains(asm) Then Return
            Loaded.Add(asm)
            Dim types As Type()
            Try
                types = asm.GetTypes()
            Catch ex As ReflectionTypeLoadException
                types = ex.Types.Where(Function(t) t IsNot Nothing).ToArray()
            End Try
            Dim commandClasses = asm.GetCustomAttributes(GetType(CommandClassAttribute), False).Cast(Of CommandClassAttribute)().Select(Function(a) a.Type).ToList()
            For Each t In If(commandClasses.Count > 0, commandClasses.ToArray(), types)
                For Each m In t.GetMethods(BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.DeclaredOnly)
                    For Each c As CommandMethodAttribute In m.GetCustomAttributes(GetType(CommandMethodAttribute), False)
                        If m.GetParameters().Length > 0 Then
                            Print("Command " & c.GlobalName & " of " & t.FullName & " takes parameters and is not registered.")
                            Continue For
                        End If
                        If Commands.ContainsKey(c.GlobalName) Then Print("Command " & c.GlobalName & " is defined twice; the first stays.") Else Commands(c.GlobalName) = m
                    Next
                    For Each l As LispFunctionAttribute In m.GetCustomAttributes(GetType(LispFunctionAttribute), False)
                        If Not LispFunctions.ContainsKey(l.GlobalName) Then LispFunctions(l.GlobalName) = m
                    Next
                Next
            Next
            ' The extension application: the one the assembly names, else every type implementing it.
            Dim ext = asm.GetCustomAttributes(GetType(ExtensionApplicationAttribute), False).Cast(Of ExtensionApplicationAttribute)().Select(Function(a) a.Type).ToList()
            If ext.Count = 0 Then ext = types.Where(Function(t) GetType(IExtensionApplication).IsAssignableFrom(t) AndAlso t.IsClass AndAlso Not t.IsAbstract).ToList()
            For Each t In ext
                Try
                    Dim app = CType(Activator.CreateInstance(t, True), IExtensionApplication)
                    app.Initialize()
                Catch ex As System.Exception
                    PrintError(ex)
                End Try
            Next
        End Sub

        ' ---- input --------------------------------------------------------------------------------
        ''' <summary>Queues text as typed input (SendStringToExecute): it runs when the current command ends.</summary>
        Public Shared Sub Queue(text As String)
            Deferred.AddRange(Tokenize(text))
            If _depth = 0 Then Drain()
        End Sub

        ''' <summary>Runs text now, as typed at the command line (COM SendCommand).</summary>
        Public Shared Sub SendCommand(text As String)
            Dim saved = _fromPending
            Dim tokens = Tokenize(text)
            For i = tokens.Count - 1 To 0 Step -1
                Pending.AddFirst(tokens(i))
            Next
            Dim n = tokens.Count
            While n > 0 AndAlso Pending.Count > 0
                Dim before = Pending.Count
                Dim t = Pending.First.Value
                Pending.RemoveFirst()
                _fromPending = True
                Execute(t)
                n -= 1 + (before - 1 - Pending.Count)
            End While
            _fromPending = saved
            If _depth = 0 Then Drain()
        End Sub

        ''' <summary>Splits typed text into inputs: each space, tab or line end ends one (so two in a row
        ''' give an empty answer); a parenthesized Lisp expression is one input.</summary>
        Friend Shared Function Tokenize(text As String) As List(Of String)
            Dim l As New List(Of String)
            Dim sb As New Text.StringBuilder()
            Dim i = 0
            Dim pendingToken = False
            While i < text.Length
                Dim ch = text(i)
                If ch = "("c AndAlso sb.Length = 0 Then
                    Dim depth = 0, inStr = False
                    Dim start = i
                    While i < text.Length
                        Dim c = text(i)
                        If inStr Then
                            If c = "\"c Then
                                i += 1
                            ElseIf c = """"c Then
                                inStr = False
                            End If
                        ElseIf c = """"c Then
                            inStr = True
                        ElseIf c = "("c Then
                            depth += 1
                        ElseIf c = ")"c Then
                            depth -= 1
                            If depth = 0 Then Exit While
                        End If
                        i += 1
                    End While
                    l.Add(text.Substring(start, Math.Min(i + 1, text.Length) - start))
                    i += 1
                    pendingToken = False
                    ' The terminator after an expression only ends it.
                    If i < text.Length AndAlso (" " & vbTab & vbCr & vbLf).IndexOf(text(i)) >= 0 Then i += 1
                    Continue While
                End If
                If ch = " "c OrElse ch = vbTab OrElse ch = vbCr OrElse ch = vbLf Then
                    l.Add(sb.ToString())
                    sb.Clear()
                    pendingToken = False
                Else
                    sb.Append(ch)
                    pendingToken = True
                End If
                i += 1
            End While
            If pendingToken Then l.Add(sb.ToString())
            Return l
        End Function

        Private Shared Function ReadInput() As String
            Return Input.Invoke()
        End Function

        ''' <summary>The next answer for a prompt: the current (command …) arguments, then the queued
        ''' text the command came from, then the input.</summary>
        Public Shared Function NextAnswer(prompt As String) As String
            Dim a As String = Nothing
            If prompt IsNot Nothing Then prompt = prompt.Replace("\n", vbLf)
            If Frames.Count > 0 AndAlso Frames.Peek().Count > 0 Then
                a = Frames.Peek().Dequeue()
            ElseIf _fromPending AndAlso Pending.Count > 0 Then
                a = Pending.First.Value
                Pending.RemoveFirst()
            Else
                Write(If(prompt, ""))
                a = ReadInput()
                If a Is Nothing Then
                    Print("*Cancel*")
                    Return Nothing
                End If
                If InputIsConsole Then
                    _atLineStart = True
                Else
                    Write(a & vbLf)
                End If
                Return a
            End If
            Print(If(prompt, "") & a)
            Return a
        End Function

        ' ---- running ------------------------------------------------------------------------------
        ''' <summary>Runs the lines (commands, Lisp calls and prompt answers) and returns what was printed.</summary>
        Public Shared Function Run(ParamArray lines() As String) As String
            Return Run(Nothing, lines)
        End Function

        ''' <summary>Runs program code that works on the drawing (as a dialog of the plug-in does), then
        ''' the lines; what the code queues and the prompts it asks take the lines as input.</summary>
        Public Shared Function Run(action As Action, ParamArray lines() As String) As String
            Dim q As New Queue(Of String)(lines)
            Dim savedIn = Input, savedOut = Out, savedConsole = InputIsConsole
            Dim sw As New StringWriter()
            Input = Function() If(q.Count > 0, q.Dequeue(), Nothing)
            InputIsConsole = False
            Out = sw
            Try
                If action IsNot Nothing Then
                    _depth += 1
                    Try
                        action()
                    Catch ex As System.Exception
                        PrintError(ex)
                    Finally
                        _depth -= 1
                    End Try
                End If
                RunLoop()
            Finally
                Input = savedIn : Out = savedOut : InputIsConsole = savedConsole
                _atLineStart = True
            End Try
            Return sw.ToString()
        End Function

        ''' <summary>Reads and runs input until it ends.</summary>
        Public Shared Sub RunLoop()
            Do
                Drain()
                Write("Command: ")
                Dim line = ReadInput()
                If line Is Nothing Then
                    Print("")
                    Exit Do
                End If
                If Not InputIsConsole Then Write(line & vbLf) Else _atLineStart = True
                Execute(line)
            Loop
        End Sub

        ''' <summary>Runs queued text until none is left.</summary>
        Private Shared Sub Drain()
            If _depth > 0 Then Return
            Do
                If Deferred.Count > 0 Then
                    For Each t In Deferred
                        Pending.AddLast(t)
                    Next
                    Deferred.Clear()
                End If
                If Pending.Count = 0 Then Exit Do
                Dim t0 = Pending.First.Value
                Pending.RemoveFirst()
                If t0 = "" Then Continue Do
                Print("Command: " & t0)
                Dim saved = _fromPending
                _fromPending = True
                Try
                    Execute(t0)
                Finally
                    _fromPending = saved
                End Try
            Loop
        End Sub

        ''' <summary>Runs one input: a Lisp expression or a command name.</summary>
        Public Shared Sub Execute(line As String)
            If line Is Nothing Then Return
            line = line.Trim()
            If line = "" Then Return
            _depth += 1
            Try
                If line.StartsWith("(") Then
                    Dim expr = Lisp.Parse(line)
                    Dim v = Lisp.Eval(expr)
                    Print(Lisp.Format(v))
                ElseIf line.StartsWith("!") Then
                    Print(Lisp.Format(Lisp.Eval(Lisp.Parse(line.Substring(1)))))
                Else
                    RunCommand(line)
                End If
            Catch ex As System.Exception
                PrintError(ex)
            Finally
                _depth -= 1
            End Try
            If _depth = 0 AndAlso Not _fromPending Then Drain()
        End Sub

        Friend Shared Sub PrintError(ex As System.Exception)
            While TypeOf ex Is TargetInvocationException AndAlso ex.InnerException IsNot Nothing
                ex = ex.InnerException
            End While
            If TypeOf ex Is MissingMethodException Then
                Print("; error: " & ex.Message)
            Else
                Print("; error: " & ex.GetType().Name & ": " & ex.Message)
            End If
        End Sub

        Private Shared Function Instance(m As MethodInfo) As Object
            If m.IsStatic Then Return Nothing
            Dim o As Object = Nothing
            ' One instance per declaring type serves every document and every command of that type
            ' in this stub, whereas AutoCAD makes a separate instance of a command class for each
            ' document in which one of its instance commands runs.
            If Not Instances.TryGetValue(m.DeclaringType, o) Then
                o = Activator.CreateInstance(m.DeclaringType, True)
                Instances(m.DeclaringType) = o
            End If
            Return o
        End Function

        ''' <summary>Runs a command by name (a leading "_", "." or "'" is dropped).</summary>
        Public Shared Sub RunCommand(name As String)
            Dim n = name.Trim().TrimStart("_"c, "."c, "'"c, "_"c)
            Dim doc = ActiveDocument
            Dim m As MethodInfo = Nothing
            If Commands.TryGetValue(n, m) Then
                Dim saved = _current
                _current = n.ToUpperInvariant()
                doc.OnCommandWillStart(_current)
                Try
                    m.Invoke(Instance(m), Nothing)
                    doc.OnCommandEnded(_current)
                Catch ex As System.Exception
                    doc.OnCommandFailed(_current)
                    PrintError(ex)
                Finally
                    _current = saved
                End Try
                Return
            End If
            Select Case n.ToUpperInvariant()
                Case "NETLOAD"
                    Dim p = NextAnswer("Assembly file name: ")
                    If Not String.IsNullOrEmpty(p) Then NetLoad(p)
                ' These three do nothing here, where AutoCAD regenerates or redraws the display of
                ' the drawing.
                Case "REGEN", "REDRAW", "REGENALL"
                Case "SCALE"
                    ScaleCommand()
                Case "OPEN"
                    OpenCommand()
                Case "SAVEAS"
                    SaveAsCommand()
                Case "QSAVE"
                    ActiveDocument.Database.Save()
                Case "QUIT", "EXIT"
                    Core.Application.OnQuit()
                Case Else
                    doc.OnUnknownCommand(n.ToUpperInvariant())
                    Print("Unknown command """ & n.ToUpperInvariant() & """.  Press F1 for help.")
            End Select
        End Sub

        ''' <summary>SCALE: objects (handles, ended by an empty answer), base point, scale factor.</summary>
        Private Shared Sub ScaleCommand()
            Dim doc = ActiveDocument
            Dim ids As New List(Of ObjectId)
            ' Objects are named here by hexadecimal handles, one per answer, instead of being
            ' picked. An answer that is not hex, or a handle not in the drawing, is skipped
            ' without a message. The Copy and Reference options of AutoCAD's SCALE are not
            ' offered.
            Do
                Dim a = NextAnswer("Select objects: ")
                If a Is Nothing Then Return
                If a = "" Then Exit Do
                Dim h As Long, id As ObjectId
                If Long.TryParse(a, NumberStyles.HexNumber, CultureInfo.InvariantCulture, h) AndAlso doc.Database.TryGetObjectId(New Handle(h), id) Then ids.Add(id)
            Loop
            Dim b = NextAnswer("Specify base point: ")
            Dim p As Autodesk.AutoCAD.Geometry.Point3d
            If b Is Nothing OrElse Not Autodesk.AutoCAD.EditorInput.Editor.ParsePoint(b, p) Then Return
            Dim f = NextAnswer("Specify scale factor: ")
            Dim factor As Double
            ' A zero or negative factor, or one that does not parse, ends the command with nothing
            ' scaled. AutoCAD instead reports the bad value and asks again.
            If f Is Nothing OrElse Not Double.TryParse(f, NumberStyles.Float, CultureInfo.InvariantCulture, factor) OrElse factor <= 0 Then Return
            Dim m = Autodesk.AutoCAD.Geometry.Matrix3d.Scaling(factor, p)
            For Each id In ids
                Dim e = TryCast(id.GetObject(OpenMode.ForWrite), Entity)
                If e IsNot Nothing Then e.TransformBy(m)
            Next
        End Sub

        ''' <summary>OPEN: the drawing file's name; the drawing becomes the active document (the document
        ''' collection raises its events as it does).</summary>
        Private Shared Sub OpenCommand()
            Dim p = NextAnswer("Enter name of drawing to open: ")
            If String.IsNullOrEmpty(p) Then Return
            Try
                Core.Application.DocumentManager.Open(p.Trim(""""c).Replace("\"c, IO.Path.DirectorySeparatorChar))
            Catch ex As Autodesk.AutoCAD.Runtime.Exception
                Print("Cannot find the specified drawing file.")
            End Try
        End Sub

        ''' <summary>SAVEAS: file format (Enter for the current one), then the file name (Enter for the
        ''' drawing's own); the drawing's listing is written there and the drawing takes that name.</summary>
        Private Shared Sub SaveAsCommand()
            Dim doc = ActiveDocument
            Dim f = NextAnswer("Enter file format [2018/DXF/Template] <2018>: ")
            If f Is Nothing Then Return
            Dim p = NextAnswer("Save drawing as <" & doc.Name & ">: ")
            If p Is Nothing Then Return
            If p = "" Then p = doc.Name
            p = p.Trim(""""c).Replace("\"c, IO.Path.DirectorySeparatorChar)
            ' The format answer is read but not used: the file is always written with
            ' DwgVersion.Current. AutoCAD saves in the chosen format, such as DXF, a template or
            ' an older release.
            doc.Database.SaveAs(p, DwgVersion.Current)
            doc.Name = p
        End Sub

        ''' <summary>(command name arg …) and Editor.Command: the arguments answer the command's prompts.</summary>
        Public Shared Sub RunCommandCall(args() As Object)
            If args Is Nothing OrElse args.Length = 0 Then Return
            Dim q As New Queue(Of String)
            For i = 1 To args.Length - 1
                q.Enqueue(Lisp.AsAnswer(args(i)))
            Next
            Frames.Push(q)
            _depth += 1
            Try
                RunCommand(Lisp.AsAnswer(args(0)))
            Finally
                _depth -= 1
                Frames.Pop()
            End Try
        End Sub

        ''' <summary>Calls a Lisp function with a result buffer and returns its value.</summary>
        Public Shared Function CallLisp(name As String, args As ResultBuffer) As Object
            Dim m As MethodInfo = Nothing
            If Not LispFunctions.TryGetValue(name, m) Then Throw New MissingMethodException("no function definition: " & name.ToUpperInvariant())
            Dim doc = ActiveDocument
            doc.OnLispWillStart()
            Try
                Dim ps = m.GetParameters()
                ' With no arguments the function gets Nothing, as from the CAD's Lisp.
                If args IsNot Nothing AndAlso Not args.Any() Then args = Nothing
                Dim values = If(ps.Length = 0, Nothing, New Object() {args})
                Return m.Invoke(Instance(m), values)
            Finally
                doc.OnLispEnded()
            End Try
        End Function

    End Class

    ''' <summary>The little AutoLISP the host needs: parsing, calls of registered functions and of
    ''' command/setvar/getvar/handent, and printing of values.</summary>
    Friend NotInheritable Class Lisp

        Friend Class Symbol
            Public ReadOnly Name As String
            Public Sub New(n As String)
                Name = n
            End Sub
        End Class
        Friend Class Quoted
            Public ReadOnly Value As Object
            Public Sub New(v As Object)
                Value = v
            End Sub
        End Class

        Friend Class DottedPair
            Public ReadOnly Car As Object
            Public ReadOnly Cdr As Object
            Public Sub New(a As Object, d As Object)
                Car = a : Cdr = d
            End Sub
        End Class

        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        ''' <summary>The entity's main DXF groups: name, type, handle, layer and its insertion or start point.</summary>
        Private Shared Function EntGet(id As ObjectId) As List(Of Object)
            Dim e = TryCast(id.GetObject(OpenMode.ForRead), Entity)
            If e Is Nothing Then Return Nothing
            ' Only these groups, plus the first key point, are returned. AutoLISP's entget gives
            ' the entity's full definition data, with owner, subclass markers and all of its
            ' geometry and properties.
            Dim l As New List(Of Object) From {
                New DottedPair(-1, id), New DottedPair(0, RXClass.GetClass(e.GetType()).DxfName),
                New DottedPair(5, e.Handle.ToString()), New DottedPair(8, e.Layer)}
            Dim pts = e.KeyPoints().ToList()
            If pts.Count > 0 Then l.Add(New List(Of Object) From {10, pts(0).X, pts(0).Y, pts(0).Z})
            Return l
        End Function

        Public Shared Function Parse(text As String) As Object
            Dim i = 0
            Return ReadForm(text, i)
        End Function
        Private Shared Sub SkipWs(s As String, ByRef i As Integer)
            While i < s.Length AndAlso Char.IsWhiteSpace(s(i))
                i += 1
            End While
        End Sub
        Private Shared Function ReadForm(s As String, ByRef i As Integer) As Object
            SkipWs(s, i)
            If i >= s.Length Then Return Nothing
            Dim c = s(i)
            If c = "'"c Then
                i += 1
                Return New Quoted(ReadForm(s, i))
            End If
            If c = "("c Then
                i += 1
                Dim l As New List(Of Object)
                Do
                    SkipWs(s, i)
                    If i >= s.Length Then Exit Do
                    If s(i) = ")"c Then
                        i += 1
                        Exit Do
                    End If
                    l.Add(ReadForm(s, i))
                Loop
                Return l
            End If
            If c = """"c Then
                Dim sb As New Text.StringBuilder()
                i += 1
                While i < s.Length AndAlso s(i) <> """"c
                    If s(i) = "\"c AndAlso i + 1 < s.Length Then
                        i += 1
                        Select Case s(i)
                            Case "n"c : sb.Append(vbLf)
                            Case "t"c : sb.Append(vbTab)
                            Case "r"c : sb.Append(vbCr)
                            Case Else : sb.Append(s(i))
                        End Select
                    Else
                        sb.Append(s(i))
                    End If
                    i += 1
                End While
                i += 1
                Return sb.ToString()
            End If
            ' A semicolon starts no comment in this parser; it becomes part of an atom. AutoLISP
            ' skips from a semicolon to the end of the line.
            Dim start = i
            While i < s.Length AndAlso Not Char.IsWhiteSpace(s(i)) AndAlso s(i) <> "("c AndAlso s(i) <> ")"c
                i += 1
            End While
            Dim atom = s.Substring(start, i - start)
            Dim n As Integer
            If Integer.TryParse(atom, NumberStyles.Integer, Inv, n) Then Return n
            Dim d As Double
            If Double.TryParse(atom, NumberStyles.Float, Inv, d) Then Return d
            Return New Symbol(atom)
        End Function

        ''' <summary>Evaluates a form: a call of a built-in or a registered Lisp function.</summary>
        Public Shared Function Eval(form As Object) As Object
            If TypeOf form Is Quoted Then Return CType(form, Quoted).Value
            Dim sym = TryCast(form, Symbol)
            If sym IsNot Nothing Then
                If sym.Name.Equals("nil", StringComparison.OrdinalIgnoreCase) Then Return Nothing
                If sym.Name.Equals("T", StringComparison.OrdinalIgnoreCase) Then Return True
                ' No variables are kept, so every symbol other than nil and T evaluates to nil
                ' here. AutoLISP gives the value bound to the symbol.
                Return Nothing
            End If
            Dim l = TryCast(form, List(Of Object))
            If l Is Nothing Then Return form
            If l.Count = 0 Then Return Nothing
            Dim head = TryCast(l(0), Symbol)
            ' A list not headed by a symbol, such as (1 2 3), gives the list of its evaluated
            ' elements here. AutoLISP would try to call the first element and stop with a bad
            ' function error.
            If head Is Nothing Then Return l.Select(Function(x) Eval(x)).ToList()
            Dim args = l.Skip(1).Select(Function(x) Eval(x)).ToArray()
            Dim name = head.Name
            Select Case name.ToLowerInvariant()
                Case "command", "vl-cmdf", "command-s"
                    Host.RunCommandCall(args)
                    Return Nothing
                Case "setvar"
                    Core.Application.SetSystemVariable(CStr(args(0)), args(1))
                    Return args(1)
                Case "getvar"
                    Return Core.Application.GetSystemVariable(CStr(args(0)))
                Case "handent"
                    Dim id As ObjectId
                    If Host.ActiveDocument.Database.TryGetObjectId(New Handle(Convert.ToInt64(CStr(args(0)), 16)), id) Then Return id
                    Return Nothing
                Case "list"
                    Return args.ToList()
                ' car and cdr give nil for an argument that is neither a list nor a dotted pair.
                ' In AutoLISP, (car 5) stops with a bad argument type error.
                Case "car"
                    Dim l0 = TryCast(args(0), List(Of Object))
                    If l0 IsNot Nothing Then Return If(l0.Count > 0, l0(0), Nothing)
                    Return If(TypeOf args(0) Is DottedPair, CType(args(0), DottedPair).Car, Nothing)
                Case "cdr"
                    Dim l0 = TryCast(args(0), List(Of Object))
                    If l0 IsNot Nothing Then Return If(l0.Count > 1, l0.Skip(1).ToList(), Nothing)
                    Return If(TypeOf args(0) Is DottedPair, CType(args(0), DottedPair).Cdr, Nothing)
                Case "assoc"
                    Dim items = TryCast(args(1), List(Of Object))
                    If items Is Nothing Then Return Nothing
                    For Each it In items
                        Dim key = If(TypeOf it Is DottedPair, CType(it, DottedPair).Car, If(TypeOf it Is List(Of Object) AndAlso CType(it, List(Of Object)).Count > 0, CType(it, List(Of Object))(0), Nothing))
                        If Object.Equals(key, args(0)) Then Return it
                    Next
                    Return Nothing
                Case "entget"
                    If Not TypeOf args(0) Is ObjectId Then Return Nothing
                    Return EntGet(CType(args(0), ObjectId))
                Case "princ", "prin1", "print"
                    ' All three write a string without quotes and add no line ends. In AutoLISP
                    ' only princ does that: prin1 writes the quoted form, and print also writes a
                    ' new line before the value and a space after it.
                    If args.Length > 0 Then Host.Write(If(TypeOf args(0) Is String, CStr(args(0)), Format(args(0))))
                    Return If(args.Length > 0, args(0), Nothing)
                Case "load", "arxload"
                    ' Nothing is ever loaded here; each call prints a LOAD failed error and gives
                    ' nil. AutoLISP's load reads and evaluates the named file.
                    Host.Print("; error: LOAD failed: " & Format(If(args.Length > 0, args(0), Nothing)))
                    Return Nothing
            End Select
            If name.StartsWith("c:", StringComparison.OrdinalIgnoreCase) AndAlso Host.IsCommand(name.Substring(2)) Then
                Host.RunCommand(name.Substring(2))
                Return Nothing
            End If
            If Not Host.IsLispFunction(name) Then Throw New MissingMethodException("no function definition: " & name.ToUpperInvariant())
            Dim rb As New ResultBuffer()
            For Each a In args
                AddValue(rb, a)
            Next
            Return Host.CallLisp(name, rb)
        End Function

        ''' <summary>A Lisp value as typed values: strings, numbers, points (a list of 2 or 3 numbers),
        ''' lists, nil and T.</summary>
        Public Shared Sub AddValue(rb As ResultBuffer, v As Object)
            If v Is Nothing Then
                rb.Add(New TypedValue(LispDataType.Nil))
            ElseIf TypeOf v Is Boolean Then
                rb.Add(New TypedValue(If(CBool(v), LispDataType.T_atom, LispDataType.Nil)))
            ElseIf TypeOf v Is String Then
                rb.Add(New TypedValue(LispDataType.Text, v))
            ElseIf TypeOf v Is Integer Then
                Dim n = CInt(v)
                If n >= Short.MinValue AndAlso n <= Short.MaxValue Then rb.Add(New TypedValue(LispDataType.Int16, CShort(n))) Else rb.Add(New TypedValue(LispDataType.Int32, n))
            ElseIf TypeOf v Is Double Then
                rb.Add(New TypedValue(LispDataType.Double, v))
            ElseIf TypeOf v Is ObjectId Then
                rb.Add(New TypedValue(LispDataType.ObjectId, v))
            ElseIf TypeOf v Is Symbol Then
                rb.Add(New TypedValue(LispDataType.Text, CType(v, Symbol).Name))
            ElseIf TypeOf v Is List(Of Object) Then
                Dim l = CType(v, List(Of Object))
                If (l.Count = 2 OrElse l.Count = 3) AndAlso l.All(Function(x) TypeOf x Is Integer OrElse TypeOf x Is Double) Then
                    Dim d = l.Select(Function(x) Convert.ToDouble(x, Inv)).ToArray()
                    If d.Length = 3 Then rb.Add(New TypedValue(LispDataType.Point3d, New Autodesk.AutoCAD.Geometry.Point3d(d))) Else rb.Add(New TypedValue(LispDataType.Point2d, New Autodesk.AutoCAD.Geometry.Point2d(d)))
                    Return
                End If
                rb.Add(New TypedValue(LispDataType.ListBegin))
                Dim dot = l.FindIndex(Function(x) TypeOf x Is Symbol AndAlso CType(x, Symbol).Name = ".")
                For k = 0 To l.Count - 1
                    If k = dot Then Continue For
                    AddValue(rb, l(k))
                Next
                rb.Add(New TypedValue(If(dot >= 0, LispDataType.DottedPair, LispDataType.ListEnd)))
            ElseIf TypeOf v Is ResultBuffer Then
                For Each tv In CType(v, ResultBuffer)
                    rb.Add(tv)
                Next
            ElseIf TypeOf v Is TypedValue Then
                rb.Add(CType(v, TypedValue))
            Else
                rb.Add(New TypedValue(LispDataType.Text, Convert.ToString(v, Inv)))
            End If
        End Sub

        ''' <summary>A value as a command-line answer ("" for nil, "x,y,z" for a point, a handle for an entity).</summary>
        Public Shared Function AsAnswer(v As Object) As String
            If v Is Nothing Then Return ""
            If TypeOf v Is ObjectId Then Return CType(v, ObjectId).Handle.ToString()
            If TypeOf v Is Autodesk.AutoCAD.Geometry.Point3d Then
                Dim p = CType(v, Autodesk.AutoCAD.Geometry.Point3d)
                Return String.Format(Inv, "{0},{1},{2}", p.X, p.Y, p.Z)
            End If
            Dim l = TryCast(v, List(Of Object))
            If l IsNot Nothing Then Return String.Join(",", l.Select(Function(x) Convert.ToString(x, Inv)))
            Return Convert.ToString(v, Inv)
        End Function

        ''' <summary>Prints a value as AutoLISP does.</summary>
        Public Shared Function Format(v As Object) As String
            If v Is Nothing Then Return "nil"
            If TypeOf v Is Boolean Then Return If(CBool(v), "T", "nil")
            If TypeOf v Is String Then Return """" & CStr(v).Replace("\", "\\").Replace("""", "\""") & """"
            If TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then Return Convert.ToDouble(v).ToString("0.0#####", Inv)
            If TypeOf v Is ObjectId Then Return "<Entity name: " & CType(v, ObjectId).Handle.ToString() & ">"
            If TypeOf v Is Autodesk.AutoCAD.Geometry.Point3d Then
                Dim p = CType(v, Autodesk.AutoCAD.Geometry.Point3d)
                Return "(" & Format(p.X) & " " & Format(p.Y) & " " & Format(p.Z) & ")"
            End If
            If TypeOf v Is Autodesk.AutoCAD.Geometry.Point2d Then
                Dim p = CType(v, Autodesk.AutoCAD.Geometry.Point2d)
                Return "(" & Format(p.X) & " " & Format(p.Y) & ")"
            End If
            If TypeOf v Is Autodesk.AutoCAD.EditorInput.SelectionSet Then Return "<Selection set: " & CType(v, Autodesk.AutoCAD.EditorInput.SelectionSet).Count & ">"
            If TypeOf v Is TypedValue Then Return FormatTyped(New List(Of TypedValue) From {CType(v, TypedValue)})
            If TypeOf v Is ResultBuffer Then Return FormatTyped(CType(v, ResultBuffer).ToList())
            If TypeOf v Is List(Of Object) Then Return "(" & String.Join(" ", CType(v, List(Of Object)).Select(Function(x) Format(x))) & ")"
            If TypeOf v Is Symbol Then Return CType(v, Symbol).Name
            If TypeOf v Is DottedPair Then Return "(" & Format(CType(v, DottedPair).Car) & " . " & Format(CType(v, DottedPair).Cdr) & ")"
            If TypeOf v Is IConvertible Then Return Convert.ToString(v, Inv)
            Return v.ToString()
        End Function

        ''' <summary>Typed values as Lisp: one value as itself, several as a list.</summary>
        Private Shared Function FormatTyped(values As List(Of TypedValue)) As String
            Dim i = 0
            Dim items As New List(Of String)
            While i < values.Count
                items.Add(ReadTyped(values, i))
            End While
            If items.Count = 1 Then Return items(0)
            Return "(" & String.Join(" ", items) & ")"
        End Function
        Private Shared Function ReadTyped(values As List(Of TypedValue), ByRef i As Integer) As String
            Dim tv = values(i)
            i += 1
            Select Case CInt(tv.TypeCode)
                Case LispDataType.ListBegin
                    Dim items As New List(Of String)
                    While i < values.Count
                        Dim c = CInt(values(i).TypeCode)
                        If c = LispDataType.ListEnd Then
                            i += 1
                            Return "(" & String.Join(" ", items) & ")"
                        ElseIf c = LispDataType.DottedPair Then
                            i += 1
                            If items.Count >= 1 Then
                                Dim last = items(items.Count - 1)
                                items.RemoveAt(items.Count - 1)
                                Return "(" & String.Join(" ", items) & " . " & last & ")"
                            End If
                            Return "(" & String.Join(" ", items) & ")"
                        End If
                        items.Add(ReadTyped(values, i))
                    End While
                    Return "(" & String.Join(" ", items) & ")"
                Case LispDataType.Nil, LispDataType.None, LispDataType.Void
                    Return "nil"
                Case LispDataType.T_atom
                    Return "T"
                Case Else
                    Return Format(tv.Value)
            End Select
        End Function
    End Class

End Namespace
