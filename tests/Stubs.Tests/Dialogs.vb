''' <summary>
''' Runs an action and closes every modal box it opens (none should open), recording their titles.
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

End Module
