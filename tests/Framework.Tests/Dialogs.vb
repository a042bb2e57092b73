''' <summary>
''' Runs an action on the UI thread and closes every modal box it opens, recording their titles.
''' </summary>
Public Module Dialogs

    Public Function CloseModals(ByVal action As Action) As List(Of String)
        Dim titles As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal Then titles.Add(f.Text) : f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return titles
    End Function

    ''' <summary>Program folder (where the programs and these tests run).</summary>
    Public Function AppFolder() As String
        Return AppDomain.CurrentDomain.BaseDirectory
    End Function

    ''' <summary>Runs the action with a file of the program folder set to the given text, then puts the file back.</summary>
    Public Sub WithFile(ByVal name As String, ByVal text As String, ByVal action As Action)
        Dim path As String = IO.Path.Combine(AppFolder(), name)
        Dim saved As Byte() = If(IO.File.Exists(path), IO.File.ReadAllBytes(path), Nothing)
        Try
            If text Is Nothing Then IO.File.Delete(path) Else IO.File.WriteAllText(path, text)
            action()
        Finally
            If saved Is Nothing Then IO.File.Delete(path) Else IO.File.WriteAllBytes(path, saved)
        End Try
    End Sub

End Module
