Imports Xunit
Imports System.Windows.Forms
Public Class Explore
    <Fact>
    Public Sub OpenAllForms()
        Dim asm = GetType(DraviRa.LibraryCad).Assembly
        Dim bad As New List(Of String)
        For Each t In asm.GetTypes().Where(Function(x) GetType(Form).IsAssignableFrom(x) AndAlso Not x.IsAbstract)
            Try
                Dim f As Form = CType(Activator.CreateInstance(t), Form)
                f.Show() : Application.DoEvents() : f.Close() : f.Dispose()
            Catch ex As Exception
                Dim e2 = If(ex.InnerException, ex)
                bad.Add(t.Name & ": " & e2.GetType().Name & " " & e2.Message.Split(vbLf(0))(0))
            End Try
        Next
        IO.File.WriteAllLines("/tmp/acs/forms.txt", bad)
    End Sub
End Class
