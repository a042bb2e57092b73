''' <summary>
''' Ajuda do tópico IDHELP (apwr.chm na pasta do programa).
''' </summary>
Public Class frmHelpVis
    Inherits System.Windows.Forms.Form

    Public IDHELP As String = ""

    Public Sub New()
        Me.Text = "Ajuda"
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    ''' <summary>
    ''' Shown only opens the help file at the IDHELP keyword and then closes, so the form never
    ''' stays up; when the help file is missing it simply closes without a message.
    ''' </summary>
    Private Sub frmHelpVis_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim FileCHM As String = GetAppInstall() & My.Settings.Help_FileName
        If My.Computer.FileSystem.FileExists(FileCHM) Then Help.ShowHelp(Me, FileCHM, HelpNavigator.KeywordIndex, IDHELP)
        Me.Close()
    End Sub

End Class
