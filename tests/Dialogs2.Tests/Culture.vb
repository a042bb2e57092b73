Imports System.Globalization
Imports System.Threading

''' <summary>
''' The dialogs are written for Brazilian settings (dd/MM/yyyy dates, decimal comma): each test runs
''' under pt-BR, as the program does on its users' machines.
''' </summary>
Public MustInherit Class BrazilianCulture
    Implements IDisposable

    Private ReadOnly Previous As CultureInfo = Thread.CurrentThread.CurrentCulture

    Protected Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pt-BR")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = Previous
    End Sub

End Class

Friend Module Steps

    ''' <summary>
    ''' The step, done once the form has finished loading: these forms yield to the message loop
    ''' (DoEvents) inside their Load, so the driver's step may come while the form is still loading.
    ''' </summary>
    Friend Function AfterLoad(ByVal Act As Action(Of Form)) As Action(Of Form)
        Return Sub(f)
                   If New StackTrace().GetFrames().Any(Function(Frame) Frame.GetMethod().Name = "OnLoad") Then
                       Dim Later As New System.Windows.Forms.Timer With {.Interval = 100}
                       AddHandler Later.Tick, Sub()
                                                  Later.Dispose()
                                                  AfterLoad(Act)(f)
                                              End Sub
                       Later.Start()
                   Else
                       Act(f)
                   End If
               End Sub
    End Function

End Module
