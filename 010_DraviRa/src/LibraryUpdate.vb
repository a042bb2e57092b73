Imports System.IO

Namespace Global.Galravan.Library.Component

    ''' <summary>
    ''' Atualização da aplicação a partir da pasta de atualização (My.Settings.FolderUpdate): copia os
    ''' arquivos listados no arquivo de configuração quando a versão da pasta difere da instalada.
    ''' </summary>
    Public Class LibraryUpdate

        ''' <summary>
        ''' Returns True only after the copy runs. A missing update version file or an equal version
        ''' shows a message and returns False without copying anything.
        ''' </summary>
        Public Function UpdateApp_Download(ByVal FileVersion As String, ByVal FileConfig As String) As Boolean
            Dim PathApp As String = DraviRa.Component_Library.GetAppInstall()
            Dim PathUpdate As String = PathApp & DraviRa.My.Settings.FolderUpdate & "\"

            If Not File.Exists(PathUpdate & FileVersion) Then
                MsgBox("Nenhuma atualização disponível.", MsgBoxStyle.Information, "Atualização")
                Return False
            End If

            Dim NewVersion As String = File.ReadAllText(PathUpdate & FileVersion).Trim
            ' A missing installed version file counts as "", so any non-empty update version
            ' differs from it.
            Dim OldVersion As String = If(File.Exists(PathApp & FileVersion), File.ReadAllText(PathApp & FileVersion).Trim, "")
            ' Versions are compared as trimmed text, so any difference triggers the copy, even a
            ' lower number.
            If NewVersion = OldVersion Then
                MsgBox("A aplicação já está atualizada (versão " & OldVersion & ").", MsgBoxStyle.Information, "Atualização")
                Return False
            End If

            If File.Exists(PathUpdate & FileConfig) Then
                For Each NameFile As String In File.ReadAllLines(PathUpdate & FileConfig)
                    ' Blank lines are skipped. Each trimmed name is a path under both folders, and
                    ' existing files are overwritten.
                    If NameFile.Trim <> "" Then File.Copy(PathUpdate & NameFile.Trim, PathApp & NameFile.Trim, True)
                Next
            End If
            ' The version file is copied last, so if a copy above throws, the old version stays in
            ' place and the next call retries.
            File.Copy(PathUpdate & FileVersion, PathApp & FileVersion, True)

            MsgBox("Atualização concluída (versão " & NewVersion & ").", MsgBoxStyle.Information, "Atualização")
            Return True
        End Function

    End Class

End Namespace
