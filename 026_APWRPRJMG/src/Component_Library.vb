Option Strict Off
Option Explicit On

''' <summary>
''' Rotinas de interface do gerenciador de projetos: pasta da aplicacao e tratamento de teclas.
''' </summary>
Module Component_Library

    Public Function GetAppInstall() As String
        GetAppInstall = My.Application.Info.DirectoryPath
        If Right(GetAppInstall, 1) <> "\" Then GetAppInstall &= "\"
    End Function

    ''' <summary>
    ''' Bloqueia o caractere digitado (KeyChar = Chr(0)) conforme o que o campo aceita; o apostrofo nunca passa.
    ''' </summary>
    Public Function Trata_Keypress(ByVal e As KeyPressEventArgs, Optional ByVal EhMoeda As Boolean = False, Optional ByVal PermitePonto As Boolean = True, Optional ByVal PermiteVirgula As Boolean = True, Optional ByVal PermiteTracoBarra As Boolean = True, Optional ByVal EhCPF As Boolean = False, Optional ByVal PermiteEnter As Boolean = False) As Boolean
        Dim c As Char = e.KeyChar
        If c = ControlChars.Back Then Return True
        If (c = ControlChars.Cr And Not PermiteEnter) Or c = "'"c Or (c = "."c And Not PermitePonto) Or (c = ","c And Not PermiteVirgula) _
           Or ("-/\_".Contains(c) And Not PermiteTracoBarra) Or (EhMoeda And Not (Char.IsDigit(c) Or c = "."c Or c = ","c)) Then
            e.KeyChar = ChrW(0)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Completa o texto do combo com o primeiro item que comeca pelo que foi digitado.
    ''' </summary>
    Public Function AutoComplete(ByRef cb As ComboBox, ByVal e As KeyPressEventArgs, Optional ByVal blnLimitToList As Boolean = False, Optional ByVal TxtC As TextBox = Nothing, Optional ByVal BloqueiaSelecao As Boolean = False) As Boolean
        If Char.IsControl(e.KeyChar) Then Return True
        Dim sFind As String = Left(cb.Text, cb.SelectionStart) & e.KeyChar
        Dim iIndex As Integer = cb.FindString(sFind)
        If iIndex >= 0 Then
            cb.SelectedIndex = iIndex
            cb.SelectionStart = sFind.Length
            cb.SelectionLength = cb.Text.Length - sFind.Length
            e.Handled = True
        ElseIf blnLimitToList Then
            e.Handled = True
        End If
        Return True
    End Function

End Module
