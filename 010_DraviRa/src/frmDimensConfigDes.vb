''' <summary>
''' Stores filter and save options for the "DimenQuadro" section of the application's INI file. Load
''' restores the radio buttons and chkBit from stored values, OK writes the save flag and filter
''' code and disposes the form, and the Disposed handler writes the DimenQuadro_Bitola flag, so that
''' flag is saved on every close.
''' </summary>
Public Class frmDimensConfigDes

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Dim acao As String, op As String
        op = "1"
        acao = "V"
        If chkAway.Checked = False Then
            op = "0"
        End If
        ' Only one radio button can be checked, so acao becomes "A", "T", or "V", the last one for
        ' rdoManterDes.
        If rdoAddDes.Checked = True Then
            acao = "A"
        ElseIf rdoAllREad.Checked = True Then
            acao = "T"
        Else
            acao = "V"
        End If

        Galravan_SetCfg("DimenQuadro", "SalvarConfigDescricao", op, Diretorio & My.Settings.File_IniApp)
        Galravan_SetCfg("DimenQuadro", "OpcaoFiltro", acao, Diretorio & My.Settings.File_IniApp)
        Me.Dispose(True)
    End Sub

    Private Sub frmDimensConfigDes_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If chkBit.Checked = True Then
            Galravan_SetCfg("DimenQuadro", "DimenQuadro_Bitola", "T", Diretorio & My.Settings.File_IniApp)
        Else
            Galravan_SetCfg("DimenQuadro", "DimenQuadro_Bitola", "F", Diretorio & My.Settings.File_IniApp)
        End If

        ' Clears the shared form reference so the form can be created again.
        frm_DimensConfigDes = Nothing
    End Sub

    Private Sub frmDimensConfigDes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim tmp As String = "", chkb As String
        tmp = Galravan_GetCfg("DimenQuadro", "OpcaoFiltro", Diretorio & My.Settings.File_IniApp)
        ' Any other stored value, including empty, selects rdoManterDes, which matches the "V"
        ' that OK writes.
        Select Case tmp
            Case "T"
                rdoAllREad.Checked = True
            Case "A"
                rdoAddDes.Checked = True
            Case Else
                rdoManterDes.Checked = True
        End Select
        chkb = Galravan_GetCfg("DimenQuadro", "DimenQuadro_Bitola", Diretorio & My.Settings.File_IniApp)
        ' A missing key defaults to "T" and is written back at once, so later reads return a
        ' value.
        If chkb = "" Then
            chkb = "T"
            Galravan_SetCfg("DimenQuadro", "DimenQuadro_Bitola", chkb, Diretorio & My.Settings.File_IniApp)
        End If
        If chkb = "T" Then
            chkBit.Checked = True
        Else
            chkBit.Checked = False
        End If
    End Sub
End Class
