''' <summary>
''' Answers the program's modal windows from Application.Idle, so that no box waits in a test:
''' each new form is recorded by its text and handed to Act; a message box is answered with its
''' button of the given result.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly mAct As Func(Of Form, Boolean)
    Private ReadOnly mAnswer As DialogResult
    Private ReadOnly mSeen As New HashSet(Of Form)
    Private ReadOnly mClose As New HashSet(Of Form)

    ''' <param name="Act">Called once for each new form; True closes it.</param>
    Public Sub New(Act As Func(Of Form, Boolean), Optional Answer As DialogResult = DialogResult.Yes)
        mAct = Act
        mAnswer = Answer
        AddHandler Application.Idle, AddressOf OnIdle
    End Sub

    Private Sub OnIdle(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible Then Continue For
            If mSeen.Add(f) Then
                Shown.Add(f.Text & " | " & String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                If f.GetType().Name = "MessageBoxForm" Then
                    ' Mono's message box paints its text: it is read from the form's field.
                    Dim Campo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    If Campo IsNot Nothing Then Shown(Shown.Count - 1) &= " | " & CStr(Campo.GetValue(f))
                    Dim b As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.DialogResult = mAnswer)
                    If b Is Nothing Then b = f.Controls.OfType(Of Button)().First()
                    b.PerformClick()
                ElseIf mAct(f) Then
                    mClose.Add(f)
                End If
            End If
            ' A form closed while its Load still runs stays open: it is closed again at the next idle.
            If mClose.Contains(f) Then f.Close()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.Idle, AddressOf OnIdle
    End Sub
End Class
