''' <summary>
''' Runs an action on the UI thread and closes every modal box it opens, recording their titles.
''' </summary>
Public Module Dialogs

    ''' <summary>
    ''' The timer ticks on the UI thread, so it fires only while action pumps messages, as a
    ''' ShowDialog loop does; each tick closes every modal form then open.
    ''' </summary>
    Public Function CloseModals(ByVal action As Action, Optional ByVal onModal As Action(Of Form) = Nothing) As List(Of String)
        Dim titles As New List(Of String)
        Dim seen As New List(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal Then
                                       ' The key joins the title and the hash code, so two boxes
                                       ' with the same title are both recorded, while a box still
                                       ' open on a later tick is not recorded twice.
                                       If Not titles.Contains(f.Text & "#" & f.GetHashCode()) Then
                                           titles.Add(f.Text & "#" & f.GetHashCode())
                                           seen.Add(f)
                                           ' onModal runs before Close, so it can still read or
                                           ' set the box's state.
                                           If onModal IsNot Nothing Then onModal(f)
                                       End If
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
            ' Closing a form shown with ShowDialog does not dispose it, so each recorded box is
            ' disposed here.
            For Each f As Form In seen
                f.Dispose()
            Next
        End Try
        ' Only the text before the last "#" is kept, so a title that holds a "#" of its own keeps
        ' it.
        Return titles.Select(Function(x) x.Substring(0, x.LastIndexOf("#"))).ToList()
    End Function

    ''' <summary>Program folder (where the programs and these tests run).</summary>
    Public Function AppFolder() As String
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function

    ''' <summary>Runs the action with a file of the program folder set to the given text, then puts the file back.</summary>
    Public Sub WithFile(ByVal name As String, ByVal text As String, ByVal action As Action)
        ' A file whose name matches without regard to case is reused, so on a case-sensitive file
        ' system the existing file is changed rather than a second one being made.
        Dim path As String = If(IO.Directory.GetFiles(AppFolder()).FirstOrDefault(Function(f) String.Equals(IO.Path.GetFileName(f), name, StringComparison.OrdinalIgnoreCase)),
                                IO.Path.Combine(AppFolder(), name))
        ' Nothing here means the file did not exist, and the Finally then deletes the file instead
        ' of restoring it.
        Dim saved As Byte() = If(IO.File.Exists(path), IO.File.ReadAllBytes(path), Nothing)
        Try
            If text Is Nothing Then IO.File.Delete(path) Else IO.File.WriteAllText(path, text)
            action()
        Finally
            If saved Is Nothing Then IO.File.Delete(path) Else IO.File.WriteAllBytes(path, saved)
        End Try
    End Sub

End Module

''' <summary>Keeps the licence service stand-in (bin/LicenceService.exe) listening while a test runs.</summary>
Public Module LicenceService

    ''' <summary>
    ''' Any failure to connect to the loopback port counts as not listening.
    ''' </summary>
    Private Function Listening() As Boolean
        Try
            Using c As New Net.Sockets.TcpClient("127.0.0.1", 18017)
                Return True
            End Using
        Catch
            Return False
        End Try
    End Function

    Public Sub WithLicenceService(ByVal action As Action)
        Dim p As Process = Nothing
        If Not Listening() Then
            p = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppFolder(), "LicenceService.exe") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Waits up to 100 times 100 ms, that is ten seconds, then runs the action whether or
            ' not the service came up.
            For i As Integer = 1 To 100
                If Listening() Then Exit For
                Threading.Thread.Sleep(100)
            Next
        End If
        Try
            action()
        Finally
            ' Only a process started here is killed; a service that was already listening is left
            ' running.
            If p IsNot Nothing Then p.Kill() : p.Dispose()
        End Try
    End Sub

End Module
