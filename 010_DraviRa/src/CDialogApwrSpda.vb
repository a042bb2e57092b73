' Opens the plugin's data-entry dialogs from AutoCAD and returns a result code to the caller. Each
' CallForm method resets the shared giReturnDoModal_Class to 0, shows its form, and returns
' whatever value that field holds afterwards. The line, telephone-line, zone and memorial dialogs
' first call ValidaConexaoEstrut. That call fills the shared Dt_ApwrSpda_Estrut table with the
' current project's structure rows, but only when the table is missing or empty. ShowHatchDialog
' separately wraps AutoCAD's hatch pattern palette.
Option Explicit On

Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.EditorInput
Imports System.Runtime.InteropServices

Imports DraviRa.Component_Library
Imports Galravan.Library.Component.Visual
Imports System.Data.OleDb

Public Class CDialogApwrSpda

    ''' <summary>
    ''' Opens the AutoCAD hatch palette with ANGLE preselected and returns the chosen pattern name.
    ''' It returns an empty string when the dialog reports False or yields an empty name.
    ''' </summary>
    Public Function ShowHatchDialog()
        Dim ReturnToDialog As Boolean
        Dim newpattern As IntPtr
        Dim HatchName As String
        Dim ed As Editor

        HatchName = "ANGLE"
        ReturnToDialog = acedHatchPalletteDialog(HatchName, True, newpattern)
        If ReturnToDialog = True Then
            ' The palette hands back an unmanaged string pointer, so it is copied into a managed
            ' String before its length is checked.
            HatchName = Marshal.PtrToStringAuto(newpattern)
            If HatchName.ToString.Length > 0 Then
                ed = Application.DocumentManager.MdiActiveDocument.Editor
                Return HatchName
            End If
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Stores the list in mVar_ListaCaptores so the form can read it. Only when frm_Planos is
    ''' Nothing is the form created and shown modally. Otherwise the existing instance is made
    ''' visible, topmost and restored, and the method returns at once with the 0 set above.
    ''' </summary>
    Public Function CallForm_Estrutura(ByVal ListaCaptores As ArrayList)
        mVar_ListaCaptores = ListaCaptores
        giReturnDoModal_Class = 0
        If frm_Planos Is Nothing Then
            frm_Planos = New frmPlanos
            frm_Planos.ShowDialog()
        Else
            frm_Planos.Visible = True
            frm_Planos.TopMost = True
            frm_Planos.BringToFront()
            frm_Planos.WindowState = System.Windows.Forms.FormWindowState.Normal
        End If
        CallForm_Estrutura = giReturnDoModal_Class
    End Function

    ''' <summary>
    ''' Follows the same create-or-restore flow as CallForm_Estrutura for frmAterramentoSpda, but
    ''' passes no data in.
    ''' </summary>
    Public Function CallForm_Aterramento()
        giReturnDoModal_Class = 0
        If frm_AterramentoSpda Is Nothing Then
            frm_AterramentoSpda = New frmAterramentoSpda
            frm_AterramentoSpda.ShowDialog()
        Else
            frm_AterramentoSpda.Visible = True
            frm_AterramentoSpda.TopMost = True
            frm_AterramentoSpda.BringToFront()
            frm_AterramentoSpda.WindowState = System.Windows.Forms.FormWindowState.Normal
        End If
        CallForm_Aterramento = giReturnDoModal_Class
    End Function


    Public Function CallForm_TipoLinha()
        giReturnDoModal_Class = 0
        ' Validation runs before any form is created, so a project with no structure rows leaves
        ' frm_TipoLinha untouched.
        If ValidaConexaoEstrut() = False Then
            MsgBox("Não foi cadastrada nenhuma estrutura para este projeto. Verifique por favor se os dados foram salvos corretamente no formulário de cadastro e manutenção de planos e estruturas...", vbInformation, "Nenhuma estrutura encontrada")
            ' giReturnDoModal_Class is reset at the start of this method, so this returns 0.
            Return giReturnDoModal_Class
        End If

        If frm_TipoLinha Is Nothing Then
            frm_TipoLinha = New frmTipoLinha
        End If

        frm_TipoLinha.BringToFront()
        frm_TipoLinha.ShowDialog()
        ' Clearing the reference after the modal dialog closes makes the next call build a new
        ' form instead of reusing this one.
        frm_TipoLinha = Nothing
        Return giReturnDoModal_Class
    End Function

    ''' <summary>
    ''' Same validate, show modally and discard flow as CallForm_TipoLinha, applied to
    ''' frmTipoLinhaTel.
    ''' </summary>
    Public Function CallForm_TipoLinhaTel()
        giReturnDoModal_Class = 0
        If ValidaConexaoEstrut() = False Then
            MsgBox("Não foi cadastrada nenhuma estrutura para este projeto. Verifique por favor se os dados foram salvos corretamente no formulário de cadastro e manutenção de planos e estruturas...", vbInformation, "Nenhuma estrutura encontrada")
            Return giReturnDoModal_Class
        End If

        If frm_TipoLinhaTel Is Nothing Then
            frm_TipoLinhaTel = New frmTipoLinhaTel
        End If

        frm_TipoLinhaTel.BringToFront()
        frm_TipoLinhaTel.ShowDialog()
        frm_TipoLinhaTel = Nothing
        Return giReturnDoModal_Class
    End Function

    ''' <summary>
    ''' Same validate, show modally and discard flow as CallForm_TipoLinha, applied to frmZonas.
    ''' </summary>
    Public Function CallForm_Zona()
        giReturnDoModal_Class = 0
        If ValidaConexaoEstrut() = False Then
            MsgBox("Não foi cadastrada nenhuma estrutura para este projeto. Verifique por favor se os dados foram salvos corretamente no formulário de cadastro e manutenção de planos e estruturas...", vbInformation, "Nenhuma estrutura encontrada")
            Return giReturnDoModal_Class
        End If

        If frm_Zonas Is Nothing Then
            frm_Zonas = New frmZonas
        End If

        frm_Zonas.BringToFront()
        frm_Zonas.ShowDialog()
        frm_Zonas = Nothing
        Return giReturnDoModal_Class
    End Function

    Public Function CallForm_Memorial()

        giReturnDoModal_Class = 0
        ' Resetting Id_Estrutura means the check below fails unless the single-row branch or the
        ' selection form assigns a new ID.
        Id_Estrutura = 0
        Try
            If ValidaConexaoEstrut() = False Then
                MsgBox("Não foi cadastrada nenhuma estrutura para este projeto. Verifique por favor se os dados foram salvos corretamente no formulário de cadastro e manutenção de planos e estruturas...", vbInformation, "Nenhuma estrutura encontrada")
                Return giReturnDoModal_Class
            End If

            ' With exactly one structure row, its ID_ESTRUT is used directly. With two or more
            ' rows, frmConsulta is shown in estrutura_memorial mode, and Id_Estrutura stays 0
            ' unless that form sets it.
            If Dt_ApwrSpda_Estrut.Rows.Count = 1 Then
                Id_Estrutura = CInt(Dt_ApwrSpda_Estrut.Rows(0).Item("ID_ESTRUT"))
            Else
                frm_Consulta = New frmConsulta
                With frm_Consulta
                    .TypeForm = "estrutura_memorial"
                    .BringToFront()
                    .ShowDialog()
                End With
                frm_Consulta = Nothing
            End If

            If Id_Estrutura = 0 Then
                MsgBox("Não foi selecionada nenhuma estrutura válida. Verifique por favor...", vbInformation, "Estrutura inválida")
                ' Returning -1 separates "no structure chosen" from the 0 returned when validation
                ' fails.
                Return -1
            End If

            If frm_Memorial Is Nothing Then
                frm_Memorial = New frmMemorial
            End If

            ' A disposed form cannot be shown again, so a new instance replaces a reference that
            ' survived disposal.
            If frm_Memorial.IsDisposed Then
                frm_Memorial = New frmMemorial
            End If

            frm_Memorial.ID_Estrut = Id_Estrutura
            frm_Memorial.EhRecalculo = False
            frm_Memorial.TypeForm = "estrutura_memorial"
            frm_Memorial.BringToFront()
            frm_Memorial.ShowDialog()

            frm_Memorial = Nothing

            Return giReturnDoModal_Class
        Catch ex As Exception
            MsgBox("Ocorrência de restrição - " & ex.Message, vbInformation, "Restrição de consulta")
            Return giReturnDoModal_Class
        End Try

    End Function

    ''' <summary>
    ''' Returns True when at least one structure row exists for the project ID in Id_Atual. That ID
    ''' is read from configuration only while it is 0. The table is queried only when
    ''' Dt_ApwrSpda_Estrut is Nothing or has no rows, so rows already loaded are reused.
    ''' </summary>
    Public Function ValidaConexaoEstrut()
        Dim Controle As Boolean
        Dim Da_Cmd As OleDbDataAdapter

        Try
            Controle = False
            If Id_Atual = 0 Then
                Id_Atual = CInt(Galravan_GetCfg("AppData", "AENGEPROJID", GetAppInstall() & My.Settings.DratevioCfg))
            End If

            If Dt_ApwrSpda_Estrut Is Nothing Then
                Controle = True
            ElseIf Dt_ApwrSpda_Estrut.Rows.Count <= 0 Then
                Controle = True
            End If

            If Controle = True Then
                Dt_ApwrSpda_Estrut = Nothing
                Dt_ApwrSpda_Estrut = New DataTable

                ' The connection is obtained once and kept in ConnApower_ for later calls.
                If ConnApower_ Is Nothing Then ConnApower_ = ValidateConnection("apower_")
                Da_Cmd = New OleDbDataAdapter("Select * From APWRSPDA_ESTRUT WHERE ID = " & Id_Atual, ConnApower_)
                Da_Cmd.Fill(Dt_ApwrSpda_Estrut)
            End If

            If Dt_ApwrSpda_Estrut.Rows.Count <= 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox("Ocorrência de restrição de conexões - " & ex.Message, vbInformation, "Restrição de conexão")
            Return False
        End Try
    End Function
End Class
