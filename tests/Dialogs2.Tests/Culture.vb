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
