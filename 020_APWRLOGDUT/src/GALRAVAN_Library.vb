''' <summary>
''' Reads settings from INI-style configuration files, builds the install folder path and reports
''' errors. ShowError sets gbReadyToClose when asked to exit, and giReturnDoModal_Class carries the
''' dialog result back to the caller of DoModal.
''' </summary>
Module GALRAVAN_Library

    Public giReturnDoModal_Class As Short
    Public gbReadyToClose As Boolean

    Function Galravan_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String) As Object
        Try
            Dim sReturn As String = Space(260)
            ' The return value is the count of characters copied into the 260-character buffer. A
            ' missing key gets the default "", so the count is 0 and the result is empty.
            Dim lRet As Integer = GetPrivateProfileString(sAppName, sKeyName, "", sReturn, Len(sReturn), sFileName)
            Return Mid(sReturn, 1, lRet)
        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")
            Return ""
        End Try
    End Function

    Public Function GetAppInstall() As String
        On Error Resume Next
        Dim sAppPath As Object = My.Application.Info.DirectoryPath
        ' A trailing backslash is ensured so that callers can append a file name directly.
        If Right(sAppPath, 1) <> "\" Then
            sAppPath = sAppPath & "\"
        End If
        Return sAppPath
    End Function

    Function GALRAVAN_ShowError(ByRef vError As Object, ByRef sOurErrorNumber As String, ByRef bExit As Boolean) As Object
        Dim sMsg As String

        sMsg = vError.Description & " (" & vError.Number & ") - " & sOurErrorNumber
        Select Case vError.Number
            Case 3051
                MsgBox("Arquivo já aberto (" & vError.Number & ") - " & sOurErrorNumber, MsgBoxStyle.Critical, "Erro")
            ' Errors 3426 and 524 show no message and clear bExit, so they never stop the program.
            Case 3426, 524
                bExit = False
            Case Else
                MsgBox(sMsg, MsgBoxStyle.Critical, "Erro")
        End Select

        ' This only sets the flag; the caller must check gbReadyToClose.
        If bExit Then
            MsgBox("Encerrando a execução deste programa!", MsgBoxStyle.OkOnly)
            gbReadyToClose = True
        End If
    End Function

End Module
