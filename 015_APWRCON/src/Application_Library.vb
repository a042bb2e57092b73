
''' <summary>
''' Shared state of the utility dialog: the APOWER connection, the current project and drawing,
''' and the return code of DoModal.
''' </summary>
Module Application_Library

    Public Const mvar_NameApplication As String = "Galravan - APWRCON"
    Public Const mVar_NameOwner As String = "Dratevio"
    Public giReturnDoModal_Class As Short
    Public Conn As OleDbConnection
    Public TactualProject As String = ""
    Public DwgTactual As String = ""
    Public frm_Concessionaria As frmConcessionaria

    Sub Main_Renamed()
        On Error GoTo trata_Err

        frm_Concessionaria = New frmConcessionaria
        frm_Concessionaria.ShowDialog()
        frm_Concessionaria = Nothing

        Exit Sub
trata_Err:
        MsgBox(Err.Description)
        Resume Next
    End Sub

    ''' <summary>
    ''' Conn is replaced by the connection the library returns for TypeDb "APOWER".
    ''' </summary>
    Public Function OpenConn() As Boolean
        On Error GoTo Trata_Erro

        ' Abre conexão com o banco de dados
        Dim aLibdb As New Galravan.Library.Db.LibraryConnection

        With aLibdb
            .TypeDb = "APOWER"
            Conn = .Galravan_OpenConnectionDB
        End With

        aLibdb = Nothing

        OpenConn = True
        Exit Function

Trata_Erro:

        MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, MsgBoxStyle.Information, "Erro")
        OpenConn = False

    End Function

    Function GetAppInstall() As String
        '--------------------------------------------------------------------------
        'Retorna o diretorio de instalacao da aplicacao corrente
        '--------------------------------------------------------------------------

        Dim cDirectoryName As Object
        On Error Resume Next
        '
        cDirectoryName = My.Application.Info.DirectoryPath

        If Right(cDirectoryName, 1) <> "\" Then
            cDirectoryName = cDirectoryName & "\"
        End If

        GetAppInstall = cDirectoryName

    End Function

    Public Function Galravan_SetCfg(sAppName As String, sKeyName As String, sSetting As String, sFileName As String) As Boolean
        Dim lRetVal As Integer

        Try
            lRetVal = WritePrivateProfileString(sAppName, sKeyName, sSetting, sFileName)
            ' Function Success?
            If lRetVal = 0 Then
                Galravan_SetCfg = False
            Else
                Galravan_SetCfg = True
            End If
        Catch ex As Exception
            MsgBox("Erro ao setar as informações do Cfg !", vbInformation, "Galravan Error")
            Galravan_SetCfg = False
        End Try

    End Function

    Public Function Galravan_GetCfg(sAppName As String, sKeyName As String, sFileName As String) As String
        Dim lRetVal As Integer
        Dim sRetVal As String

        Try
            sRetVal = Space(260)
            lRetVal = GetPrivateProfileString(sAppName, sKeyName, "", sRetVal, Len(sRetVal), sFileName)
            Galravan_GetCfg = Mid(sRetVal, 1, lRetVal)
        Catch ex As Exception
            MsgBox("Erro ao consultar as informações cadastradas no Cfg", vbInformation, "Galravan Error")
            Galravan_GetCfg = ""
        End Try

    End Function

    ''' <summary>
    ''' Left-pads the number with zeros to the given width, e.g. (3, 8) gives "008".
    ''' </summary>
    Public Function CompleteZero(ByVal Tamanho As Integer, ByVal Valor As Integer) As String
        Return Valor.ToString().PadLeft(Tamanho, "0"c)
    End Function

    ''' <summary>
    ''' Returns True when the typed text is the start of a list item; the rest of the item is then
    ''' selected, so the next key replaces it.
    ''' </summary>
    Public Function AutoComplete(ByRef cb As System.Windows.Forms.ComboBox, ByVal e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal blnLimitToList As Boolean = False, Optional ByVal TxtC As System.Windows.Forms.TextBox = Nothing, Optional ByVal BloqueiaSelecao As Boolean = False) As Boolean

        Dim strTemp As String
        Dim intIdx As Integer

        'just ignore specific characters
        Select Case e.KeyChar.GetHashCode
            Case 851981 ' DEL Key
                Return False
            Case 196611 'ENTER Key
                Return False
        End Select

        'Handle BACKSPACE 
        If e.KeyChar = ChrW(Keys.Back) Then
            If cb.SelectionStart <= 1 Then
                cb.Text = ""
                Return False
            End If

            If cb.SelectionLength = 0 Then
                'get text long with one char less(not remove)
                strTemp = cb.Text.Substring(0, cb.Text.Length - 1)
            Else
                'remove selection
                strTemp = cb.Text.Substring(0, cb.SelectionStart - 1)
            End If
        Else
            'Get new string 
            If cb.SelectionLength = 0 Then
                'add pressed key to texts end 
                strTemp = cb.Text & e.KeyChar
            Else
                'replace highlighted selection
                strTemp = cb.Text.Substring(0, cb.SelectionStart) & e.KeyChar
            End If
        End If

        'get match
        intIdx = -1
        intIdx = cb.FindString(strTemp)

        If Not intIdx = -1 Then 'when idx<>-1 we have a matched String
            cb.SelectedText = ""
            cb.SelectedIndex = intIdx
            cb.SelectionStart = strTemp.Length
            cb.SelectionLength = cb.Text.Length
            e.Handled = True
            Return True
        Else
            If blnLimitToList = True Then
                'see? selection limited to list
                e.Handled = True
            Else
                'we accept new Strings
                e.Handled = False
            End If

            If TxtC IsNot Nothing Then
                TxtC.Text = ""
            End If
            Return False

        End If

    End Function

End Module
