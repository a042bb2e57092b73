' The dialogs keep their state in module globals and share the program folder's files.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a dialog as the program opens it (modal) and drives the forms it shows, one step at a time,
''' as a user would; message boxes that open on the way are closed and their texts kept.
''' </summary>
Friend Class Driver

    Private ReadOnly Steps As New Dictionary(Of String, Queue(Of Action(Of Form)))
    Public ReadOnly Messages As New List(Of String)
    Private Pending As Boolean
    ' Forms whose step is still running: a handler that pumps messages (DoEvents) must not take
    ' the next step of its own form before it ends.
    Private ReadOnly Busy As New HashSet(Of Form)
    Private ReadOnly Seen As New List(Of Form)
    Private StepError As Exception
    ' Mono's message queue; WM_QUIT ends the innermost message loop.
    Private Shared ReadOnly PostMessage As Reflection.MethodInfo = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethods(Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).First(Function(m) m.Name = "PostMessage" AndAlso m.GetParameters().Length = 4)
    Private Const WM_QUIT As Integer = &H12

    ''' <summary>Queues the steps done on the form of that name, each on a later tick.</summary>
    Public Function [On](ByVal FormName As String, ParamArray Actions() As Action(Of Form)) As Driver
        If Not Steps.ContainsKey(FormName) Then Steps(FormName) = New Queue(Of Action(Of Form))
        For Each A As Action(Of Form) In Actions
            Steps(FormName).Enqueue(A)
        Next
        Return Me
    End Function

    Public Sub Run(ByVal Open As Action)
        Dim Started As DateTime = Now
        Dim Shown As Form = Nothing, ShownAt As DateTime
        Dim T As New Timer With {.Interval = 50}
        Dim Waker As New Control, GoneSince As DateTime = Now
        AddHandler T.Tick, Sub()
                               ' A form that disposes itself in its modal loop ends that loop with the WM_QUIT its closing
                               ' posts to its own window, which Mono drops when the window is gone first: the loop, the
                               ' innermost, would then wait for ever. After two seconds the message is posted again, to a
                               ' window that lives.
                               Dim Gone As Form = Seen.LastOrDefault(Function(f) f.IsDisposed AndAlso f.Modal)
                               If Gone Is Nothing OrElse Seen.Skip(Seen.IndexOf(Gone) + 1).Any(Function(f) f.Modal) Then GoneSince = Now
                               If (Now - GoneSince).TotalSeconds > 2 Then
                                   GoneSince = Now
                                   PostMessage.Invoke(Nothing, {Waker.Handle, [Enum].ToObject(PostMessage.GetParameters()(1).ParameterType, WM_QUIT), IntPtr.Zero, IntPtr.Zero})
                                   Exit Sub
                               End If
                               If Pending Then Exit Sub
                               Dim Open_ As Form() = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToArray()
                               If Open_.Length = 0 Then Exit Sub
                               Dim Top As Form = Open_.Last()
                               For Each F As Form In Open_
                                   If Not Seen.Contains(F) Then Seen.Add(F)
                               Next
                               If (Now - Started).TotalSeconds > 30 Then
                                   Messages.Add("timeout: " & Top.Name) : Top.Dispose() : Exit Sub
                               End If
                               ' As a user clicks into a window before using it, the window manager activates it and
                               ' the form raises Activated (with none, nothing is active: the step goes on after a second). The
                               ' top form must be the active one: when a dialog closes, the focus may pass to the form below
                               ' it first, and Mono ignores Close on a form while another modal form is active.
                               ' A modal form hidden above the top one ends its loop once that loop hands on a message: until then
                               ' what is done on the form below would run inside it (a user's next click comes after it has ended).
                               If Seen.Skip(Seen.IndexOf(Top) + 1).Any(Function(f) f.Modal AndAlso Not f.Visible) Then Top.Invalidate() : Exit Sub
                               If Top IsNot Shown Then Shown = Top : ShownAt = Now
                               If Form.ActiveForm IsNot Top AndAlso (Form.ActiveForm IsNot Nothing OrElse (Now - ShownAt).TotalSeconds < 1) Then Top.Activate() : Exit Sub
                               If Busy.Contains(Top) Then Exit Sub
                               If Steps.ContainsKey(Top.Name) AndAlso Steps(Top.Name).Count > 0 Then
                                   Dim Act As Action(Of Form) = Steps(Top.Name).Dequeue()
                                   Pending = True
                                   ' Posted, so a step that opens a modal form does not hold this tick.
                                   Top.BeginInvoke(Sub()
                                                       Pending = False
                                                       ' The focus may have moved since the tick: the step waits for the next one.
                                                       If Form.ActiveForm IsNot Nothing AndAlso Form.ActiveForm IsNot Top Then Steps(Top.Name) = New Queue(Of Action(Of Form))({Act}.Concat(Steps(Top.Name))) : Exit Sub
                                                       Busy.Add(Top)
                                                       Try
                                                           Act(Top)
                                                       Catch Ex As Exception
                                                           If StepError Is Nothing Then StepError = Ex
                                                       Finally
                                                           Busy.Remove(Top)
                                                       End Try
                                                   End Sub)
                               ElseIf Not Steps.ContainsKey(Top.Name) Then
                                   Messages.Add(Top.Text & ": " & String.Join(" ", Top.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(Top)))))
                                   Top.Close()
                               End If
                           End Sub
        T.Start()
        Try
            Open()
        Finally
            T.Stop()
            T.Dispose()
            Waker.Dispose()
            ' The dialogs the program closed without disposing are released here: under Mono the
            ' finalizer of an owned form fails when the runner unloads the test domain.
            For Each F As Form In Enumerable.Reverse(Seen)
                If Not F.IsDisposed Then F.Dispose()
            Next
        End Try
        If StepError IsNot Nothing Then Throw New InvalidOperationException("A step failed: " & StepError.Message, StepError)
        If Messages.Any(Function(m) m.StartsWith("timeout")) Then Throw New TimeoutException(String.Join(" / ", Messages))
    End Sub

    ''' <summary>The control of that name anywhere on the form.</summary>
    Public Shared Function Ctl(Of T As Control)(ByVal F As Form, ByVal Name As String) As T
        Return DirectCast(F.Controls.Find(Name, True).Single(), T)
    End Function

    ''' <summary>Clicks the button, bringing forward the tab page it sits on first.</summary>
    Public Shared Sub Click(ByVal F As Form, ByVal Name As String)
        Dim B As Button = Ctl(Of Button)(F, Name)
        Dim P As Control = B.Parent
        While P IsNot Nothing
            If TypeOf P Is TabPage Then DirectCast(P.Parent, TabControl).SelectedTab = DirectCast(P, TabPage)
            P = P.Parent
        End While
        B.PerformClick()
    End Sub

End Class

''' <summary>
''' The program folder's files and databases, and the open drawing, as the dialogs find them.
''' </summary>
Friend Module Setup

    Friend Function AppFolder() As String
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function

    ''' <summary>Dratevio.cfg (010's File_Dratevio) naming the open project, drawing and project id.</summary>
    Friend Sub OpenProject(ByVal Id As Integer, ByVal Project As String, ByVal Drawing As String)
        Dim Cfg As String = Path.Combine(AppFolder(), "Dratevio.cfg")
        Kernel32.WritePrivateProfileString("AppData", "AENGEPROJID", CStr(Id), Cfg)
        Kernel32.WritePrivateProfileString("AppData", "AENGEPROJ", Project, Cfg)
        Kernel32.WritePrivateProfileString("AppData", "AENGEDWG", Drawing, Cfg)
        Directory.CreateDirectory(Path.Combine(AppFolder(), Project))
    End Sub

    ''' <summary>The plug-in's SPDA globals as a new CAD session has them (project and structures not yet read).</summary>
    Friend Sub FreshSpda()
        Dim M As Type = GetType(DraviRa.CDialogApwrSpda).Assembly.GetType("DraviRa.ModSpda")
        M.GetField("Id_Atual").SetValue(Nothing, 0)
        M.GetField("Dt_ApwrSpda_Estrut").SetValue(Nothing, New DataTable)
        M.GetField("Dt_ApwrSpda_B2").SetValue(Nothing, New DataTable)
    End Sub

    Private PluginLoaded As Boolean

    ''' <summary>The plug-in started in the CAD as its menu starts it (Load_ApwrIni: connections, project of DrateVio.cfg).</summary>
    Friend Sub PluginStart()
        ' With no open project the plug-in opens its new-drawing dialog (the first-run test drives it).
        If Ini("AppData", "AENGEPROJ", "Dratevio.cfg") = "" Then OpenProject(1, "P1", "D1")
        PluginLoad()
        AutoCADHost.Host.Run("(Load_ApwrIni)")
    End Sub

    ''' <summary>The plug-in NETLOADed in the CAD (once).</summary>
    Friend Sub PluginLoad()
        If Not PluginLoaded Then AutoCADHost.Host.NetLoad(Path.Combine(AppFolder(), "DraviRa.dll"))
        PluginLoaded = True
    End Sub

    Friend Function Ini(ByVal Section As String, ByVal Key As String, ByVal FileName As String) As String
        Dim Buffer As String = Space(260)
        Dim Size As Integer = Kernel32.GetPrivateProfileString(Section, Key, "", Buffer, 260, Path.Combine(AppFolder(), FileName))
        Return Buffer.Substring(0, Size)
    End Function

    Friend Sub Exec(ByVal TypeDb As String, ByVal Sql As String, ParamArray Values() As Object)
        Dim Conn As OleDbConnection = New LibraryConnection With {.TypeDb = TypeDb}.Galravan_OpenConnectionDB()
        Try
            Using Cmd As New OleDbCommand(Sql, Conn)
                For Each Value As Object In Values
                    Cmd.Parameters.AddWithValue("?", Value)
                Next
                Cmd.ExecuteNonQuery()
            End Using
        Finally
            Conn.Close()
        End Try
    End Sub

    Friend Function Query(ByVal TypeDb As String, ByVal Sql As String) As DataTable
        Dim Conn As OleDbConnection = New LibraryConnection With {.TypeDb = TypeDb}.Galravan_OpenConnectionDB()
        Try
            Dim Dt As New DataTable
            Using Da As New OleDbDataAdapter(Sql, Conn)
                Da.Fill(Dt)
            End Using
            Return Dt
        Finally
            Conn.Close()
        End Try
    End Function

    Friend Sub Reset(ByVal TypeDb As String, ParamArray Tables() As String)
        For Each Table As String In Tables
            Exec(TypeDb, "Delete From " & Table)
        Next
    End Sub

    ''' <summary>The database of the drawing open in the CAD.</summary>
    Friend Function Drawing() As Database
        Return Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Database
    End Function

    ''' <summary>Registers the application names the drawing does not have yet.</summary>
    Friend Sub RegApp(ByVal Tr As Transaction, ParamArray Names() As String)
        Dim Rat As RegAppTable = Tr.GetObject(Drawing().RegAppTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
        For Each Name As String In Names
            If Not Rat.Has(Name) Then
                Dim App As New RegAppTableRecord With {.Name = Name}
                Rat.Add(App)
                Tr.AddNewlyCreatedDBObject(App, True)
            End If
        Next
    End Sub

    ''' <summary>Adds the layers the drawing does not have yet.</summary>
    Friend Sub AddLayer(ParamArray Names() As String)
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            Dim Lt As LayerTable = Tr.GetObject(Drawing().LayerTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            For Each Name As String In Names
                If Not Lt.Has(Name) Then
                    Dim Layer As New LayerTableRecord With {.Name = Name}
                    Lt.Add(Layer)
                    Tr.AddNewlyCreatedDBObject(Layer, True)
                End If
            Next
            Tr.Commit()
        End Using
    End Sub

    ''' <summary>The block definition of that name, made when the drawing does not have it.</summary>
    Friend Function BlockDef(ByVal Tr As Transaction, ByVal Name As String) As ObjectId
        Dim Bt As BlockTable = Tr.GetObject(Drawing().BlockTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
        If Bt.Has(Name) Then Return Bt(Name)
        Dim Def As New BlockTableRecord With {.Name = Name}
        Bt.Add(Def)
        Tr.AddNewlyCreatedDBObject(Def, True)
        Return Def.ObjectId
    End Function

    ''' <summary>
    ''' A reference of the block of that name in model space carrying the XData given (its applications
    ''' registered), on the layer given (made if new), with the attributes given; returns its handle.
    ''' </summary>
    Friend Function InsertBlock(ByVal Name As String, ByVal XData As ResultBuffer, Optional ByVal Layer As String = Nothing,
                                Optional ByVal Position As Point3d? = Nothing, Optional ByVal Attributes() As AttributeReference = Nothing) As String
        If Layer IsNot Nothing Then AddLayer(Layer)
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            Dim Br As New BlockReference(If(Position, Point3d.Origin), BlockDef(Tr, Name))
            If Layer IsNot Nothing Then Br.Layer = Layer
            Dim Ms As BlockTableRecord = Tr.GetObject(SymbolUtilityServices.GetBlockModelSpaceId(Drawing()), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            Ms.AppendEntity(Br)
            Tr.AddNewlyCreatedDBObject(Br, True)
            If XData IsNot Nothing Then
                RegApp(Tr, XData.AsArray().Where(Function(v) v.TypeCode = 1001).Select(Function(v) CStr(v.Value)).ToArray())
                Br.XData = XData
            End If
            For Each Att As AttributeReference In If(Attributes, {})
                Br.AttributeCollection.AppendAttribute(Att)
                Tr.AddNewlyCreatedDBObject(Att, True)
            Next
            Tr.Commit()
            Return Br.Handle.ToString()
        End Using
    End Function

    ''' <summary>The XData of the object of that handle for the application, or Nothing when it has none.</summary>
    Friend Function XData(ByVal Handle As String, ByVal App As String) As TypedValue()
        Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
            Dim Obj As DBObject = Tr.GetObject(Drawing().GetObjectId(False, New Handle(Convert.ToInt64(Handle, 16)), 0), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
            Dim Rb As ResultBuffer = Obj.GetXDataForApplication(App)
            Return If(Rb Is Nothing, Nothing, Rb.AsArray())
        End Using
    End Function

End Module

''' <summary>
''' A new drawing made current for a test's code, as a user opens one; the drawing before is current again when disposed.
''' </summary>
Friend Class OwnDrawing
    Implements IDisposable

    Private ReadOnly Before As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

    Public Sub New()
        Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.Add("")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument = Before
    End Sub

End Class

''' <summary>
''' The program folder's own Dratevio.cfg, put back when the tests of the plug-in's forms end.
''' </summary>
Public Class ProjectFileFixture
    Implements IDisposable

    Private Shared ReadOnly Cfg As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Dratevio.cfg")
    Private Shared Original As String

    Public Sub New()
        Original = File.ReadAllText(Cfg)
    End Sub

    ''' <summary>The file as the program folder held it when the tests began (as installed).</summary>
    Friend Shared Sub PutBack()
        File.WriteAllText(Cfg, Original)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        PutBack()
    End Sub

End Class

<Xunit.CollectionDefinition("Plugin")>
Public Class PluginCollection
    Implements Xunit.ICollectionFixture(Of ProjectFileFixture)
End Class
