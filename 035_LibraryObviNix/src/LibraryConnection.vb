' Opens OLE DB connections to password-protected database files. OpenConn keeps one shared
' connection in the public Conn field and rebuilds it on every call. OpenConnSerial builds a fresh
' connection each time, for the file named by the SetupWin setting. Both read the password from
' the same private field and report failures in a message box instead of raising them.
#Const Status = "Production"

Imports System.Data.OleDb

Public Class LibraryConnection
    Public Conn As OleDbConnection
    Private Reg_Sofware_HKEY_LOCAL_MACHINE As String = "0000000000-0000000000-00000-DB_PASSWORD-00000000000"
    Public Function OpenConn(ByRef Caminho As String, ByRef CaminhoSys As String, _
                             ByRef TypeConn As String) As OleDbConnection

        On Error GoTo Sair
        ' Calling OpenConn again disposes the connection that an earlier call returned, because
        ' Conn is the same object handed back to callers.
        If Conn IsNot Nothing Then Conn.Dispose()
        Conn = New OleDbConnection

        Dim Pathexe As String
        Dim Connection As String
        Dim Provider As String = "Microsoft.Jet.OLEDB.4.0"

        '19-11-12 ********************************************************

        Provider = "Microsoft.ACE.OLEDB.12.0"

        Dim Value As String
        Value = GALRAVAN_sGetCfg("Configuration", "WinVersion", GetAppInstall() & "IniApp.ini")
        ' CaminhoSys is ByRef, so the caller's variable is replaced by the executable folder,
        ' always ending in a backslash.
        CaminhoSys = My.Application.Info.DirectoryPath
        If Right(CaminhoSys, 1) <> "\" Then CaminhoSys = CaminhoSys & "\"
        With Conn
            If .State = ConnectionState.Open Then
                .Close()
            End If

            '19-11-12 ********************************************************
            If (Value.Contains("64") Or TypeConn.ToLower.Contains("_")) Then
                Provider = "Microsoft.ACE.OLEDB.12.0"
            End If

            ' Only the exact, case-sensitive value "OLE" sets a connection string, while the
            ' underscore check above uses a lowercased copy.
            Select Case TypeConn
                Case "OLE"
                    If Right(CaminhoSys, 1) <> "\" Then CaminhoSys = CaminhoSys & "\"
                    Pathexe = CaminhoSys & GetOleApplication()
                    .ConnectionString = "Provider=" & Provider & ";Data Source=" & Pathexe & _
                                   ";Persist Security Info=True" & _
                                   ";Jet OLEDB:Database Password=" & Mid(Reg_Sofware_HKEY_LOCAL_MACHINE, 29, 11)
            End Select
            .Open()
        End With
        OpenConn = Conn
        Exit Function
Sair:
        MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, MsgBoxStyle.Information, "Erro")
        ' After the message, execution resumes at the statement after the failing one, so the
        ' function still reaches its end and returns Conn.
        Resume Next
    End Function
    Public Function OpenConnSerial() As OleDbConnection
        On Error GoTo Sair
        Dim ConnSerial As OleDbConnection = New OleDbConnection

        Dim Provider As String = "Microsoft.ACE.OLEDB.12.0"
        Dim Connection As String

        With ConnSerial
            If .State = ConnectionState.Open Then .Close()
            .ConnectionString = "Provider=" & Provider & ";Data Source=" & GetAppInstall() & My.Settings.SetupWin.ToString _
            & ";Persist Security Info=True" & ";Jet OLEDB:Database Password=" & Mid(Reg_Sofware_HKEY_LOCAL_MACHINE, 29, 11)
            .Open()
        End With
        Return ConnSerial
' This label is reached only on error, and the function then ends without a Return, so the caller
' gets Nothing.
Sair:
        MsgBox("Ocorrência de restrição de validação de seriais : " & Err.Number & " - " & Err.Description, MsgBoxStyle.Information, "Restrição de registro")
    End Function
End Class
