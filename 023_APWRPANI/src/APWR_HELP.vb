' Opens apwr.chm from the GetAppInstall folder and does nothing when that file is absent.
Option Explicit

Imports System.Windows.Forms
Module APWR_HELP

    Public Function CallHelp()
        '/*--------------------------------------------------------------------------------*/
        '/*- Abre o arquivo de Help a partir de 'Código'; como 'ShowHelp'               -*/
        '/*--------------------------------------------------------------------------------*/

        Dim sHelpFilePath As String
        sHelpFilePath = GetAppInstall() + "apwr.chm"

        If My.Computer.FileSystem.FileExists(sHelpFilePath) Then
            Help.ShowHelp(Nothing, sHelpFilePath)
        End If

        ' Returns Nothing on every path, so callers cannot tell whether help opened.
        Return Nothing

    End Function

End Module
