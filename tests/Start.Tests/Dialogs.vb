''' <summary>
''' Answers the program's modal windows from Application.Idle, so that no box waits in a test:
''' each form, once shown, is recorded by its text and handed to Act; a message box is answered
''' with its button of the given result.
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
        Dim Abertos As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
        ' A message box opened while a form loads is answered first; a form is handled once it has
        ' been shown (its Load has returned).
        Dim Caixa As Form = Abertos.FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
        If Caixa IsNot Nothing Then
            If mSeen.Add(Caixa) Then
                ' Mono's message box paints its text: it is read from the form's field.
                Dim Campo = Caixa.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Shown.Add(Caixa.Text & " | " & If(Campo Is Nothing, "", CStr(Campo.GetValue(Caixa))))
                Dim b As Button = Caixa.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.DialogResult = mAnswer)
                If b Is Nothing Then b = Caixa.Controls.OfType(Of Button)().First()
                b.PerformClick()
            End If
            Return
        End If
        For Each f As Form In Abertos
            If Not Exibido(f) Then Continue For
            If mSeen.Add(f) Then
                Shown.Add(f.Text & " | " & String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                If mAct(f) Then mClose.Add(f)
            End If
            If mClose.Contains(f) Then f.Close()
        Next
    End Sub

    ' Mono's form records whether its Shown event (raised after Load) has run.
    Private Shared ReadOnly CampoExibido As Reflection.FieldInfo = GetType(Form).GetField("shown_raised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

    Private Shared Function Exibido(f As Form) As Boolean
        Return CampoExibido Is Nothing OrElse CBool(CampoExibido.GetValue(f))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.Idle, AddressOf OnIdle
    End Sub
End Class
