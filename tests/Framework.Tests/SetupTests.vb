Imports Xunit
Imports Microsoft.Win32

''' <summary>002 CAD-version picker and 009 user set-up jobs.</summary>
Public Class SetupTests

    <Fact>
    Public Sub ConfiguraCAD_EnablesTheCadVersionsFoundInTheRegistry()
        Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey("SOFTWARE\Autodesk\AutoCAD")
        Dim created As Boolean = key.OpenSubKey("R22.0") Is Nothing
        key.CreateSubKey("R22.0").Close()
        Try
            Dim frm As Galravan.CadSolution.ConfiguraCAD.frmConfigureCad = Nothing
            Dim titles = CloseModals(Sub()
                                         frm = New Galravan.CadSolution.ConfiguraCAD.frmConfigureCad
                                         frm.Show()
                                     End Sub)
            Using frm
                Assert.Empty(titles)
                Assert.True(frm.Controls.Find("rdoCad2018", True)(0).Enabled)
                Assert.Equal(key.OpenSubKey("R19.1") IsNot Nothing, frm.Controls.Find("rdoCad2014", True)(0).Enabled)
            End Using
        Finally
            If created Then key.DeleteSubKeyTree("R22.0")
            key.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SetConfiguration_ShowsTheInstalledApplicationFromIniApp()
        WithFile("IniApp.ini", "[Configuration]" & vbCrLf & "GalravanApplication=APWR" & vbCrLf & "CadVersion=2018" & vbCrLf & "VerAp=2.6" & vbCrLf,
            Sub()
                Using frm As New Galravan.SetConfiguration.frmConfiguration
                    frm.GetInfoMachine()
                    Assert.Equal("AUTOPOWER - Versão 2018", frm.Controls.Find("txtSoftware", True)(0).Text)
                    Assert.Equal("App Version Number - 2.6", frm.Controls.Find("txtVersion", True)(0).Text)
                End Using
            End Sub)
    End Sub

End Class
