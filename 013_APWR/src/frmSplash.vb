Public Class frmSplash
    Dim Count As Integer = My.Settings.TimeSplash

    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim Lib_Fw As New Library_ObviNix.LibraryApplication
        Dim Path_Exe As String = Lib_Fw.Return_PathExe
        Dim NameApp As String = ModIni.Galravan_GetCfg("Configuration", "GalravanProduct", Path_Exe & My.Settings.File_IniApp)


        lblTit.Text = NameApp

        ' Set label texts based on AssemblyInfo
        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        Copyright.Text = My.Application.Info.Copyright
        lblNameApplication.Text = NameApp
        lblCadApplication.Text = My.Settings.NameAppOwner.ToString

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Count = Count - 1
        ' Count holds ticks, not seconds. The <= test closes the form on the first tick even when
        ' TimeSplash is zero or negative, and disabling the timer first stops further ticks.
        If Count <= 0 Then
            Timer1.Enabled = False
            Me.Dispose()
        End If
    End Sub

End Class
