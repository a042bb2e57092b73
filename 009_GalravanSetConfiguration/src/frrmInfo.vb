' Restarts the configured application when this info form goes away, then ends the current
' process. The close button disposes the form, and the Disposed handler reads the EhAdministrador
' flag from IniApp.ini in the install folder and passes it to ReStartApplication.
' ReStartApplication reads the executable name from that same file. A flag of 1 launches it
' through the shell with the runas verb, and any other value launches it directly.
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Diagnostics

Public Class frrmInfo

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Disposing raises the Disposed handler below, which performs the restart.
        Me.Dispose(True)
    End Sub

    Public Function ReStartApplication(Optional ByVal EhAdministrador As Byte = 1)

        Dim Excutar As String
        Try
            Dim wnd As New Process
            Excutar = ""
            Excutar = Gartetor_GetCfg("Configuration", "GalravanApplication", GetAppInstall() & "IniApp.ini")
            wnd.StartInfo.FileName = GetAppInstall() & Excutar & ".exe"

            ' Criar o start ps verb 'runas'
            wnd.StartInfo.Verb = "runas"

            Select Case EhAdministrador
                Case 1
                    wnd.StartInfo.UseShellExecute = True
                Case Else
                    ' Returning here means the runas verb set above only applies when the flag is
                    ' 1.
                    Shell(GetAppInstall() & Excutar & ".exe", AppWinStyle.NormalFocus)
                    Return True
            End Select

            wnd.Start()

            Return True
        Catch ex As Exception
            MsgBox("A aplicação não pode ser reinicializada automaticamente. Alguma restrição do Windows pode ter sido implementada. Reinicie manualmente por favor !", vbInformation, "Reiniciar aplicação")
            Return False
        End Try

    End Function

    Private Sub frrmInfo_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Dim EhAdmin As Byte = 0
        EhAdmin = Gartetor_GetCfg("Configuration", "EhAdministrador", GetAppInstall() & "IniApp.ini")
        Select Case EhAdmin
            Case 1
                ReStartApplication()
            Case Else
                ReStartApplication(0)
        End Select
        End
    End Sub

    Private Sub frrmInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
