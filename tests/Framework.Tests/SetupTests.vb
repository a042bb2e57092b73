Imports Xunit
Imports Microsoft.Win32

''' <summary>002 CAD-version picker and 009 user set-up jobs.</summary>
Public Class SetupTests

    <Fact>
    Public Sub ConfiguraCAD_EnablesTheCadVersionsFoundInTheRegistry()
        ' CreateSubKey opens the key when it exists and makes it when it does not, so the test
        ' runs whether or not the CAD tree is installed. The key stays open for the checks and is
        ' closed in Finally.
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\Autodesk\AutoCAD")
        ' This is recorded before R22.0 is made, so the cleanup deletes R22.0 only when this test
        ' added it and leaves an existing entry untouched.
        Dim created As Boolean = key.OpenSubKey("R22.0") Is Nothing
        key.CreateSubKey("R22.0").Close()
        Try
            Dim frm As Galravan.CadSolution.ConfiguraCAD.frmConfigureCad = Nothing
            Dim titles = CloseModals(Sub()
                                         ' The form is built and shown inside the CloseModals
                                         ' delegate. frm is assigned there so that the Using below
                                         ' can dispose it.
                                         frm = New Galravan.CadSolution.ConfiguraCAD.frmConfigureCad
                                         frm.Show()
                                     End Sub)
            Using frm
                Assert.Empty(titles)
                Assert.True(frm.Controls.Find("rdoCad2018", True)(0).Enabled)
                ' The expected state of the older option follows whatever this registry holds
                ' under R19.1, so the assertion holds both where that key exists and where it does
                ' not.
                Assert.Equal(key.OpenSubKey("R19.1") IsNot Nothing, frm.Controls.Find("rdoCad2014", True)(0).Enabled)
            End Using
        Finally
            If created Then key.DeleteSubKeyTree("R22.0")
            key.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SetConfiguration_ShowsTheInstalledApplicationFromIniApp()
        ' The ini names the application only by the code APWR and the CAD version 2018. The form
        ' is expected to turn these into the display texts checked below.
        WithFile("IniApp.ini", "[Configuration]" & vbCrLf & "GalravanApplication=APWR" & vbCrLf & "CadVersion=2018" & vbCrLf & "VerAp=2.6" & vbCrLf,
            Sub()
                Using frm As New Galravan.SetConfiguration.frmConfiguration
                    frm.GetInfoMachine()
                    Assert.Equal("AUTOPOWER - Versão 2018", frm.Controls.Find("txtSoftware", True)(0).Text)
                    Assert.Equal("App Version Number - 2.6", frm.Controls.Find("txtVersion", True)(0).Text)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub SetConfiguration_RecordsTheUserAndRestartsTheLauncher()
        Dim ini As String = IO.Path.Combine(AppFolder(), "IniApp.ini")
        ' The test starts from the program folder's own IniApp.ini with its user set to another
        ' name, so the check below passes only if the calls write the current user.
        WithFile("IniApp.ini", IO.File.ReadAllText(ini).Replace("UserCurrent=usernotset", "UserCurrent=outro"),
            Sub()
                Using frm As New Galravan.SetConfiguration.frmConfiguration
                    frm.GetInfoMachine()
                    Dim started As Process = Nothing
                    Try
                        Assert.Empty(CloseModals(Sub()
                                                     frm.SetPermission()
                                                     frm.ReStartApplication(0)
                                                 End Sub))
                        ' This is the same path read at the start. UserCurrent must now hold
                        ' Environment.UserName.
                        Assert.Contains("UserCurrent=" & Environment.UserName, IO.File.ReadAllText(ini))
                        ' The launcher the build makes, named as in IniApp.ini, from the program folder.
                        For i As Integer = 1 To 50
                            ' The search polls up to 50 times, 100 ms apart, about five seconds,
                            ' because the launcher may appear only after ReStartApplication
                            ' returns. A process matches when its command line contains the full
                            ' path of APWR.exe.
                            started = Process.GetProcesses().FirstOrDefault(Function(p) CommandLine(p).Contains(IO.Path.Combine(AppFolder(), "APWR.exe")))
                            If started IsNot Nothing Then Exit For
                            Threading.Thread.Sleep(100)
                        Next
                        Assert.NotNull(started)
                    Finally
                        ' The launcher that was found is killed even when an assertion fails, so
                        ' it does not outlive the test.
                        If started IsNot Nothing Then started.Kill()
                    End Try
                End Using
            End Sub)
    End Sub

    ''' <summary>
    ''' The command line is read from /proc/&lt;id&gt;/cmdline, which exists only on Linux. Any
    ''' failure, such as a process that has exited or a system without /proc, yields an empty
    ''' string, so the search skips that process.
    ''' </summary>
    Private Shared Function CommandLine(ByVal p As Process) As String
        Try
            Return IO.File.ReadAllText("/proc/" & p.Id & "/cmdline")
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
