''' <summary>
''' Splash form that fills its labels once on Load, from an INI file beside the executable and from
''' My.Settings, then closes itself after a countdown. Timer1 decrements Count on each tick and
''' disposes the form at zero, and the Disposed handler then clears frm_Config.
''' </summary>
Public Class frmConfig
    Dim Count As Byte = My.Settings.TimeSplash

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' With TimeSplash 3, the ticks show 3, 2 and 1, and the fourth tick disposes the form; the
        ' zero check keeps the Byte from going below zero.
        If Count > 0 Then
            lblConfig.Text = "Carregando arquivos. Aguarde... " & Count.ToString
            Count = Count - 1
        Else
            Dispose(True)
        End If
    End Sub

    Private Sub frmConfig_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Keeps frm_Config from pointing at the disposed form.
        frm_Config = Nothing
    End Sub

    Private Sub frmConfig_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim _CadVersionCur As String = ""
        Dim _PathExe As String = ""

        Dim _oLibApp As New Library_ObviNix.LibraryApplication

        Dim _NameApp As String = ""
        Dim _VerApp As String = "'"

        Dim _CadVersion_tmp As String

        _CadVersionCur = ""
        _CadVersion_tmp = ""
        Me.Refresh()
        _PathExe = _oLibApp.Return_PathExe()

        ' Every value below comes from one file: the executable's path joined with File_IniApp.
        _NameApp = Galravan_GetCfg("Configuration", "NameApplication", _PathExe & My.Settings.File_IniApp)
        _VerApp = Galravan_GetCfg("Configuration", "VerAp", _PathExe & My.Settings.File_IniApp)
        _CadVersion_tmp = Galravan_GetCfg("Configuration", "CadVersion", _PathExe & My.Settings.File_IniApp)
        _CadVersionCur = Galravan_GetCfg("Configuration", "CadVersionCurrent", _PathExe & My.Settings.File_IniApp)

        'Show Version App
        lblVersion.Text = _NameApp & " - " & _VerApp
        lblCadVer.Text = _CadVersion_tmp

        Dim _GalravanProduct As String = Galravan_GetCfg("Configuration", "GalravanProduct", _PathExe & My.Settings.File_IniApp)

        lblTitulo.Text = _GalravanProduct & " - Configurando aplicação..."

        lblNameOwner.Text = My.Settings.NameOwner.ToString
        lblCad.Text = My.Settings.NameAppOwner.ToString & " " & _CadVersionCur

        lblSite.Text = My.Settings.website.ToString

        ' Repaints now, so the filled labels appear before the first tick.
        Me.Refresh()
        Application.DoEvents()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' This only hides the form; Timer1 keeps counting and still disposes it.
        Me.Visible = False
    End Sub
End Class
