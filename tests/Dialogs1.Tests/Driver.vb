Imports System.Data.OleDb
Imports System.IO
Imports Galravan.Library.Db

' The dialogs keep their state in module globals and share the program folder's files.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a dialog as the program opens it (modal) and drives the forms it shows, one step at a time,
''' as a user would; message boxes that open on the way are closed and their texts kept.
''' </summary>
Friend Class Driver

    Private ReadOnly Steps As New Dictionary(Of String, Queue(Of Action(Of Form)))
    ' Set by Mono's form when it raises Activated.
    Private Shared ReadOnly IsActive As Reflection.PropertyInfo = GetType(Form).GetProperty("IsActive", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
    Public ReadOnly Messages As New List(Of String)
    Private Pending As Boolean
    ' Forms whose step is still running: a handler that pumps messages (DoEvents) must not take
    ' the next step of its own form before it ends.
    Private ReadOnly Busy As New HashSet(Of Form)
    Private StepError As Exception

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
        AddHandler T.Tick, Sub()
                               If Pending Then Exit Sub
                               Dim Open_ As Form() = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToArray()
                               If Open_.Length = 0 Then Exit Sub
                               Dim Top As Form = Open_.Last()
                               If (Now - Started).TotalSeconds > 30 Then
                                   Messages.Add("timeout: " & Top.Name) : Top.Dispose() : Exit Sub
                               End If
                               If Busy.Contains(Top) Then Exit Sub
                               ' As a user clicks into a window before using it, the window manager activates it and
                               ' the form raises Activated (with none, nothing is active: the step goes on after a second).
                               If Top IsNot Shown Then Shown = Top : ShownAt = Now
                               If Not CBool(IsActive.GetValue(Top)) AndAlso (Form.ActiveForm IsNot Nothing OrElse (Now - ShownAt).TotalSeconds < 1) Then Top.Activate() : Exit Sub
                               If Steps.ContainsKey(Top.Name) AndAlso Steps(Top.Name).Count > 0 Then
                                   Dim Act As Action(Of Form) = Steps(Top.Name).Dequeue()
                                   Pending = True
                                   ' Posted, so a step that opens a modal form does not hold this tick.
                                   Top.BeginInvoke(Sub()
                                                       Pending = False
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
''' The program folder's files and databases as the dialogs find them.
''' </summary>
Friend Module Setup

    Friend Function AppFolder() As String
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function

    ''' <summary>
    ''' DrateVio.cfg naming the open project, drawing and project id (the file as installed is put back
    ''' when the tests end).
    ''' </summary>
    Friend Sub OpenProject(ByVal Id As Integer, ByVal Project As String, ByVal Drawing As String)
        Dim Cfg As String = Path.Combine(AppFolder(), "Dratevio.cfg")
        If Installed Is Nothing Then
            Installed = File.ReadAllText(Cfg)
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() File.WriteAllText(Cfg, Installed)
        End If
        Kernel32.WritePrivateProfileString("AppData", "AENGEPROJID", CStr(Id), Cfg)
        Kernel32.WritePrivateProfileString("AppData", "AENGEPROJ", Project, Cfg)
        Kernel32.WritePrivateProfileString("AppData", "AENGEDWG", Drawing, Cfg)
        Directory.CreateDirectory(Path.Combine(AppFolder(), Project))
    End Sub

    Private Installed As String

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

End Module
