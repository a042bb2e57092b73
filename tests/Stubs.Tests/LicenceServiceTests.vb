
''' <summary>Starts the stand-in licence service of the program folder (unless one already listens) for the tests that call it.</summary>
Public Class LicenceServiceFixture
    Implements IDisposable

    Private ReadOnly started As Process

    Public Sub New()
        Dim url As New Uri(New WsFreeCode.Service().Url)
        If Listening(url) Then Return
        Dim mono As String = Process.GetCurrentProcess().MainModule.FileName
        started = Process.Start(New ProcessStartInfo(mono, """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LicenceService.exe") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        For i As Integer = 1 To 100
            If Listening(url) Then Return
            Threading.Thread.Sleep(100)
        Next
        Throw New InvalidOperationException("O serviço de licenças não respondeu em " & url.ToString())
    End Sub

    Private Shared Function Listening(ByVal url As Uri) As Boolean
        Try
            Using c As New Net.Sockets.TcpClient
                c.Connect(url.Host, url.Port)
                Return True
            End Using
        Catch ex As Net.Sockets.SocketException
            Return False
        End Try
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If started IsNot Nothing AndAlso Not started.HasExited Then started.Kill()
    End Sub
End Class

''' <summary>The licence web service proxies against the stand-in service on this machine: nothing is granted.</summary>
Public Class LicenceServiceTests
    Implements IClassFixture(Of LicenceServiceFixture)

    Public Sub New(ByVal fixture As LicenceServiceFixture)
    End Sub

    <Fact>
    Public Sub LicenceRequests_AreRefusedInTheFormTheirCallersCheck()
        ' Release (frmLiberaSerial): success only with "@@T".
        Dim release As String = New WsFreeCode.Service().WSCodeAutorization_FreeRegister("APWR", "2016", "10", "123-457-45678-10", "user", "PC", "52998224725", "", "HD", "APWR")
        Assert.False(release.StartsWith("@@T"))
        Assert.True(release.Length > 5)
        ' Trial (frmCad): success only with "serial|cdkey".
        Dim trial As Object = New WsTrial.Service().WSTrial_Generator("Fulano", "52998224725", "11", "55555555", "a@b.example", "HD", "user", "PC", "X", "1", "", "", "T", "Linux", "APWR", "2016", "")
        Assert.IsType(Of String)(trial)
        Assert.DoesNotContain("|", CStr(trial))
        ' Re-validation (FrmLiberaDias): "@F"/"@@F" is the refusal.
        Assert.StartsWith("@@F", New WsRevalCode.Service().WSCodeAutorization_REvalCode("APWR", "2016", "10", "123", "Fulano", "PC", "52998224725", ""))
        ' Subscription (frmValidateAssign): success only with "@@V<days>".
        Dim assign As String() = New WsRevalCode.Service().WSCodeAutorization_ValAssign("52998224725", "APWR", "HD", "123", "PC", Date.Today)
        Assert.False(assign(0).Split("|"c)(0).StartsWith("@@V"))
    End Sub

    <Fact>
    Public Sub LauncherUpdateCheck_FindsNoUpdate()
        ' The launcher's proxy reaches the service here and hears "no update" (an empty name) ...
        Assert.Equal("", New APWR.WSCodeAuto2018.Service().GetInfo_LastUpdateOnLineApwr2018("2018", "64", "2018", "12345745678"))
        ' ... so its update check offers nothing. As if the internet check had found the vendor's host.
        GetType(APWR.frmInicial).Assembly.GetType("APWR.ModIni").GetField("ReturnPing").SetValue(Nothing, True)
        Dim ini As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "IniApp.ini")
        Dim saved As Byte() = IO.File.ReadAllBytes(ini)
        Try
            Using frm As New APWR.frmInicial
                Dim result As Object = Nothing
                ' An update would be offered in a box titled "Aualização disponível".
                Assert.Empty(CloseModals(Sub() result = frm.ExistsUpdateApp()))
                Assert.False(CBool(result))
            End Using
        Finally
            IO.File.WriteAllBytes(ini, saved)
        End Try
    End Sub

End Class
