
''' <summary>
''' Estado compartilhado pelos formulários de fator de utilização, fluxo e intensidade luminosa.
''' </summary>
Module Application_Library

    ''' <summary>
    ''' The connection is opened by Main_Renamed; it stays Nothing if that open fails.
    ''' </summary>
    Public Conn As OleDbConnection
    ''' <summary>
    ''' The project id read from DrateVio.cfg. It is 0 when the key is missing or not numeric,
    ''' because Val returns 0 for such text.
    ''' </summary>
    Public IdAtual As Integer
    Public Diretorio As String
    ''' <summary>
    ''' Result code read back by the COM DoModal wrapper after Main_Renamed returns.
    ''' </summary>
    Public giReturnDoModal_Class As Short
    ''' <summary>
    ''' Luminárias (AeleBase dos grupos de IniApp [FATORUTILIZACAO] ListLuminaria).
    ''' </summary>
    Public datAeleBase As New DataTable
    ''' <summary>
    ''' Marca que AeleUtil, TFluxoLuminoso ou TIntensidadeLuminosa mudou, e o arquivo Aengedt3.dll
    ''' deve ser gerado ao fechar.
    ''' </summary>
    Public Update_GalravanDt3 As Boolean

    ''' <summary>
    ''' Form references are set only while the dialog is shown and cleared afterwards.
    ''' </summary>
    Public frm_FatUtil As frmFatUtil
    Public frm_FluxoLuminoso As frmFluxoLuminoso
    Public frm_IntensidadeLuminosa As frmIntensidadeLuminosa

    Sub Main_Renamed()
        Try
            Diretorio = GetAppInstall()
            ' Val reads leading digits only, so for example "12abc" gives 12 and an empty value
            ' gives 0.
            IdAtual = Val(Galravan_GetCfg("AppData", "AENGEPROJID", Diretorio & "DrateVio.cfg"))

            Dim oConn As New LibraryConnection
            oConn.TypeDb = "APOWER"
            Conn = oConn.Galravan_OpenConnectionDB
            oConn = Nothing
            ' If the connection can't be opened, the routine ends quietly: no form is shown and
            ' the preset return code is left unchanged.
            If Conn Is Nothing Then Exit Sub

            ' The luminaire table and the change flag are reset, so each call starts without data
            ' or pending changes from a previous call.
            datAeleBase = New DataTable
            Update_GalravanDt3 = False

            frm_FatUtil = New frmFatUtil
            ' ShowDialog blocks, so the reference is cleared only after the user closes the form.
            frm_FatUtil.ShowDialog()
            frm_FatUtil = Nothing
        Catch ex As Exception
            MsgBox("Ocorrência de erro : " & ex.Message, MsgBoxStyle.Information, "Erro")
        End Try
    End Sub

    Public Function GetAppInstall() As String
        On Error Resume Next
        Dim sAppPath As Object = My.Application.Info.DirectoryPath
        ' Guarantees a trailing backslash, so callers can append file names directly. For example,
        ' C:\App becomes C:\App\.
        If Right(sAppPath, 1) <> "\" Then
            sAppPath = sAppPath & "\"
        End If
        Return sAppPath
    End Function

    Function Galravan_SetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sSetting As String, ByVal sFileName As String) As Boolean
        Try
            ' WritePrivateProfileString returns nonzero on success, so True means the key was
            ' written.
            Return WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName) <> 0
        Catch ex As Exception
            MsgBox("Erro ao setar as informações do Cfg !", MsgBoxStyle.Information, "Galravan Error")
            Return False
        End Try
    End Function

    Function Galravan_GetCfg(ByVal sAppName As String, ByVal sKeyName As String, ByVal sFileName As String) As Object
        Try
            ' A 260-character buffer is used. GetPrivateProfileString truncates longer values to
            ' fit, and returns the number of characters it copied.
            Dim sReturn As String = Space(260)
            Dim lRet As Integer = GetPrivateProfileString(sAppName, sKeyName, "", sReturn, Len(sReturn), sFileName)
            ' Mid keeps only the copied characters, so a missing key (default "", length 0)
            ' returns an empty string.
            Return Mid(sReturn, 1, lRet)
        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cf", MsgBoxStyle.Information, "Galravan Error")
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Completa o texto digitado com o primeiro item do combo que começa com ele.
    ''' </summary>
    Public Function AutoComplete(ByRef cb As ComboBox, ByVal e As KeyPressEventArgs, Optional ByVal blnLimitToList As Boolean = False, Optional ByVal TxtC As TextBox = Nothing, Optional ByVal BloqueiaSelecao As Boolean = False) As Boolean
        ' Two specific key codes, compared by hash code, leave the combo untouched and report no
        ' match.
        Select Case e.KeyChar.GetHashCode
            Case 851981, 196611
                Return False
        End Select
        Dim strSearch As String
        If e.KeyChar = ChrW(8) Then
            ' Backspacing at or before the first character clears the whole text.
            If cb.SelectionStart <= 1 Then
                cb.Text = ""
                Return False
            End If
            ' Without a selection, the search drops the last character. With a completed tail
            ' selected, it keeps text up to one character before the selection. For example, "Lam"
            ' followed by selected "p" gives "La".
            If cb.SelectionLength = 0 Then
                strSearch = cb.Text.Substring(0, cb.Text.Length - 1)
            Else
                strSearch = cb.Text.Substring(0, cb.SelectionStart - 1)
            End If
        Else
            ' For a typed character, the search is the text before any selected completion plus
            ' the new character. For example, "Lu" with "minária" selected becomes "Lu" plus the
            ' key.
            If cb.SelectionLength = 0 Then
                strSearch = cb.Text & e.KeyChar
            Else
                strSearch = cb.Text.Substring(0, cb.SelectionStart) & e.KeyChar
            End If
        End If
        ' FindString does a case-insensitive prefix match and returns the first item that matches,
        ' or -1.
        Dim intIdx As Integer = cb.FindString(strSearch)
        If intIdx <> -1 Then
            cb.SelectedText = ""
            cb.SelectedIndex = intIdx
            cb.SelectionStart = strSearch.Length
            cb.SelectionLength = cb.Text.Length
            ' The key is marked handled because the matched item already contains the typed
            ' character. The untyped tail stays selected, so the next key overwrites it.
            e.Handled = True
            Return True
        Else
            ' With blnLimitToList, a key that matches no item is swallowed. The optional companion
            ' TextBox is cleared whenever nothing matches.
            e.Handled = blnLimitToList
            If Not TxtC Is Nothing Then
                TxtC.Text = ""
            End If
            Return False
        End If
    End Function

End Module
