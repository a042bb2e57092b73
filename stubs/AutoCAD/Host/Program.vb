' The console host of the AutoCAD stand-in: loads the plug-in assemblies named on the command line
' (else the suite's own plug-ins found beside it), then reads commands, (lisp calls) and prompt
' answers from standard input.
Module Program

    ''' <summary>The plug-ins loaded when none is named.</summary>
    Private ReadOnly DefaultPlugins As String() = {"DraviRa.dll"}

    <STAThread>
    Function Main(args As String()) As Integer
        Dim plugins = If(args.Length > 0, args, DefaultPlugins.Where(Function(f) IO.File.Exists(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, f))).ToArray())
        For Each p In plugins
            Try
                Host.NetLoad(p)
            Catch ex As Exception
                Host.Print("Cannot load assembly. Error details: " & ex.Message)
            End Try
        Next
        Host.InputIsConsole = Not Console.IsInputRedirected
        Host.Input = Function() Console.ReadLine()
        Host.RunLoop()
        Autodesk.AutoCAD.ApplicationServices.Core.Application.Quit()
        Return 0
    End Function

End Module
