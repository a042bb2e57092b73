' Dialog that edits per-drawing settings stored in a .cfg file named after the current drawing,
' inside the current project folder under the install path. On load it reads the DRAWING section
' keys into the controls: line-type scale, dimension scale, lower and upper X/Y limits, grid,
' snap, unit and scale. CalculaComprimento derives the X and Y extents from the limits, and runs
' again whenever a limit box loses focus. OK calls GravaDesenho, which writes the controls back to
' the same keys. It then pushes the unit factor and the scale into the USERR2 and USERR3 variables
' of the active AutoCAD document as LISP strings. BuscaConfig repeats the read using a path built
' on DiretorioCorrente.
Imports GALRAVAN_Library
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime

Friend Class frmDesenho

    Private Const SecaoGeneral As String = "GENERAL"
    Private Const SecaoDrawing As String = "DRAWING"

    ''' <summary>
    ''' Fills the controls from the drawing's cfg file through Galravan_GetCfg. The path is the
    ''' install folder, then the current project, a backslash, the current drawing name and ".cfg".
    ''' </summary>
    Private Sub frmDesenho_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim ProjetoAtual As String, _
            PathConfig As String

        Dim Unidade As String

        Dim TemProject As Boolean

        ProjetoAtual = GetAppInstall() & APPLICATION_Library.ProjetoAtual & "\"

        PathConfig = ProjetoAtual & APPLICATION_Library.DesenhoAtual & ".cfg"


        txtLTScale.Text = Galravan_GetCfg("DRAWING", "LTSCALE", PathConfig)
        txtCotas.Text = Galravan_GetCfg("DRAWING", "DIMSCALE", PathConfig)
        txtXS.Text = Galravan_GetCfg("DRAWING", "LIMITXS", PathConfig)
        txtYS.Text = Galravan_GetCfg("DRAWING", "LIMITYS", PathConfig)
        txtXI.Text = Galravan_GetCfg("DRAWING", "LIMITXI", PathConfig)
        txtYI.Text = Galravan_GetCfg("DRAWING", "LIMITYI", PathConfig)

        ' Runs right after the four limits are filled, so the length labels match the loaded
        ' values before any box is edited.
        CalculaComprimento()

        txtGrid.Text = Galravan_GetCfg("DRAWING", "GRID", PathConfig)
        txtSnap.Text = Galravan_GetCfg("DRAWING", "SNAP", PathConfig)

        Unidade = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", PathConfig)

        ' UCase makes the match case-insensitive, so "mm" and "MM" both select index 2. Any other
        ' value leaves the selection untouched.
        If UCase(Unidade) = "MM" Then
            cmbUnidade.SelectedIndex = 2
        ElseIf UCase(Unidade) = "CM" Then
            cmbUnidade.SelectedIndex = 1
        ElseIf UCase(Unidade) = "M" Then
            cmbUnidade.SelectedIndex = 0
        End If

        ' Trim removes surrounding spaces before the exact text match, so " 100 " becomes "100"
        ' and selects index 6. The values 1, 10, 20, 25, 50, 75, 100, 125, 200, 250, 500, 1000,
        ' 2000 and 5000 map in that order to indices 0 to 13. A value outside this set keeps the
        ' current selection.
        Dim strArq As String = Galravan_GetCfg("DRAWING", "ESCALA", PathConfig)
        strArq = Trim(strArq)

        If strArq = "1" Then
            cmbEscala.SelectedIndex = 0
        ElseIf strArq = "10" Then
            cmbEscala.SelectedIndex = 1
        ElseIf strArq = "20" Then
            cmbEscala.SelectedIndex = 2
        ElseIf strArq = "25" Then
            cmbEscala.SelectedIndex = 3
        ElseIf strArq = "50" Then
            cmbEscala.SelectedIndex = 4
        ElseIf strArq = "75" Then
            cmbEscala.SelectedIndex = 5
        ElseIf strArq = "100" Then
            cmbEscala.SelectedIndex = 6
        ElseIf strArq = "125" Then
            cmbEscala.SelectedIndex = 7
        ElseIf strArq = "200" Then
            cmbEscala.SelectedIndex = 8
        ElseIf strArq = "250" Then
            cmbEscala.SelectedIndex = 9
        ElseIf strArq = "500" Then
            cmbEscala.SelectedIndex = 10
        ElseIf strArq = "1000" Then
            cmbEscala.SelectedIndex = 11
        ElseIf strArq = "2000" Then
            cmbEscala.SelectedIndex = 12
        ElseIf strArq = "5000" Then
            cmbEscala.SelectedIndex = 13
        End If

        ' The unit list is rebuilt as Metro, Centímetro, Milímetro, so indices 0, 1 and 2 match M,
        ' CM and MM. GravaDesenho relies on both these indices and these exact texts. Clearing the
        ' items drops the selection, which is why the unit is matched again below.
        cmbUnidade.Items.Clear()
        cmbUnidade.Items.Add("Metro")
        cmbUnidade.Items.Add("Centímetro")
        cmbUnidade.Items.Add("Milímetro")


        If UCase(Unidade) = "MM" Then
            cmbUnidade.SelectedIndex = 2
        ElseIf UCase(Unidade) = "CM" Then
            cmbUnidade.SelectedIndex = 1
        ElseIf UCase(Unidade) = "M" Then
            cmbUnidade.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Every numeric box on the form passes the same flag set to the shared key filter. Changing
    ''' the allowed characters for one field means changing its own call.
    ''' </summary>
    Private Sub txtCotas_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCotas.KeyPress
        Trata_Keypress(eventArgs, True, True, True, False, False, False)
    End Sub

    Private Sub txtGrid_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtGrid.KeyPress
        Trata_Keypress(eventArgs, True, True, True, False, False, False)
    End Sub

    Private Sub txtLTScale_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLTScale.KeyPress
        Trata_Keypress(eventArgs, True, True, True, False, False, False)
    End Sub

    Private Sub txtSnap_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSnap.KeyPress
        Trata_Keypress(eventArgs, True, True, True, False, False, False)
    End Sub


    Private Sub txtXI_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtXI.KeyPress
        Trata_Keypress(eventArgs, True, True, True, False, False, False)
    End Sub


    ''' <summary>
    ''' Leaving any of the four limit boxes recomputes the extents, so the labels follow edits that
    ''' the KeyPress filter let through.
    ''' </summary>
    Private Sub txtXI_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtXI.Leave

        On Error Resume Next 'Não ocorrerão erros.

        CalculaComprimento()

    End Sub


    Private Sub txtXS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtXS.KeyPress
        Trata_Keypress(eventArgs, True, True, True, False, False, False)
    End Sub


    Private Sub txtXS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtXS.Leave

        On Error Resume Next 'Não ocorrerão erros.

        CalculaComprimento()
    End Sub


    Private Sub txtYI_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtYI.KeyPress
        Trata_Keypress(eventArgs, True, True, True, False, False, False)
    End Sub


    Private Sub txtYI_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYI.Leave

        On Error Resume Next 'Não ocorrerão erros.

        CalculaComprimento()
    End Sub

    Private Sub txtYS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtYS.KeyPress
        Trata_Keypress(eventArgs, True, True, True, False, False, False)
    End Sub


    Private Sub txtYS_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtYS.Leave

        On Error Resume Next 'Não ocorrerão erros.

        CalculaComprimento()
    End Sub

    ''' <summary>
    ''' Saves the controls to the drawing's cfg file, then sets USERR2 and USERR3 in the active
    ''' document. Returns True after the success message, or False when an AutoCAD runtime exception
    ''' is caught and shown.
    ''' </summary>
    Public Function GravaDesenho() As Object
        Dim Ret As Object

        Dim Projeto As String, PathConfig As String

        Dim Ok As Boolean

        Dim HandleAcad As Object

        Dim LimiteCIE As String

        Dim RefApp As String, cmdScale As String, cmdUserR2 As String

        LimiteCIE = ""

        Dim strEscala As String

        Try
            Projeto = GetAppInstall() & APPLICATION_Library.ProjetoAtual & "\"

            PathConfig = Projeto & APPLICATION_Library.DesenhoAtual & ".cfg"

            ' With no unit selected (index -1), the UNIDADE_MEDIDA key is not written and keeps
            ' its previous value in the file.
            If cmbUnidade.SelectedIndex = 2 Then
                'mm  -  milimetro.
                Ok = Galravan_SetCfg("DRAWING", "UNIDADE_MEDIDA", "MM", PathConfig)
            ElseIf cmbUnidade.SelectedIndex = 1 Then
                'cm  -  centimetro.
                Ok = Galravan_SetCfg("DRAWING", "UNIDADE_MEDIDA", "CM", PathConfig)
            ElseIf cmbUnidade.SelectedIndex = 0 Then
                'm  -  metro.
                Ok = Galravan_SetCfg("DRAWING", "UNIDADE_MEDIDA", "M", PathConfig)
            End If

            ' Only leading spaces are removed before writing, so trailing spaces are stored as
            ' typed. On load, only ESCALA is trimmed.
            Ok = Galravan_SetCfg("DRAWING", "ESCALA", LTrim(cmbEscala.Text), PathConfig)
            Ok = Galravan_SetCfg("DRAWING", "DIMSCALE", LTrim(txtCotas.Text), PathConfig)
            Ok = Galravan_SetCfg("DRAWING", "LIMITXS", LTrim(txtXS.Text), PathConfig)
            Ok = Galravan_SetCfg("DRAWING", "LIMITYS", LTrim(txtYS.Text), PathConfig)
            Ok = Galravan_SetCfg("DRAWING", "LIMITXI", LTrim(txtXI.Text), PathConfig)
            Ok = Galravan_SetCfg("DRAWING", "LIMITYI", LTrim(txtYI.Text), PathConfig)
            Ok = Galravan_SetCfg("DRAWING", "LTSCALE", LTrim(txtLTScale.Text), PathConfig)
            Ok = Galravan_SetCfg("DRAWING", "GRID", LTrim(txtGrid.Text), PathConfig)
            Ok = Galravan_SetCfg("DRAWING", "SNAP", LTrim(txtSnap.Text), PathConfig)


            ' The factor is chosen from the unit's display text, not its index: Metro gives 0.001,
            ' Centímetro 0.1, Milímetro 1, and anything else 0. For Centímetro the command becomes
            ' (Setvar "USERR2" 0.1).
            Select Case cmbUnidade.Text

                Case "Metro"
                    strEscala = "0.001"

                Case "Centímetro"
                    strEscala = "0.1"

                Case "Milímetro"
                    strEscala = "1"

                Case Else
                    strEscala = "0"

            End Select

            ' The reference application name comes from the Configuration section of Iniapp.ini in
            ' the install folder. Only its first five characters, lower-cased, choose the branch
            ' below.
            RefApp = Galravan_GetCfg("Configuration", "RefApplication", GetAppInstall & "Iniapp.ini")
            cmdUserR2 = "(Setvar ""USERR2"" " & strEscala & ")"
            HandleAcad = AcadApp

            Select Case Mid(RefApp.ToLower(), 1, 5)
                Case "gstar"
                    ' Both branches send the same two LISP expressions to the active document.
                    ' SendStringToExecute queues them for the command line rather than running
                    ' them at once. This branch ends each expression with a carriage return, while
                    ' the other ends each with a space.
                    Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.SendStringToExecute(cmdUserR2 & vbCr, True, False, False)
                    ' CDbl turns the scale text into a number, so choosing 50 yields (Setvar
                    ' "USERR3" 50).
                    cmdUserR2 = "(Setvar ""USERR3"" " & CDbl(cmbEscala.Text) & ")"
                    Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.SendStringToExecute(cmdUserR2 & vbCr, True, False, False)

                Case Else

                    cmdScale = ""
                    cmdScale = "(SetVar ""USERR2"" " & strEscala & ")"
                    Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.SendStringToExecute(cmdScale & " ", True, False, False)

                    cmdScale = "(SetVar ""USERR3"" " & CDbl(cmbEscala.Text) & ")"
                    Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.SendStringToExecute(cmdScale & " ", True, False, False)
            End Select

            ' DoEvents lets the form process pending window messages before the success message
            ' box appears.
            System.Windows.Forms.Application.DoEvents()

            HandleAcad = Nothing
            MsgBox("Dados gravados com sucesso !", MsgBoxStyle.Information, "Dados salvos")
            Ret = True

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            MsgBox("Ocorrencia de restrição - Atualizacao de dados - " & ex.Message, MsgBoxStyle.Information, "Restrição ao configurar")
            Ret = False

        End Try

        Return Ret
    End Function


    ''' <summary>
    ''' Performs the same reads as the load handler, except the unit, with the file path built from
    ''' DiretorioCorrente and ProjetoAtual. Any runtime error jumps to TrataErro, so fields after
    ''' the failing read keep their earlier contents.
    ''' </summary>
    Private Sub BuscaConfig()

        Dim strArq As String
        Dim CfgFile As String

        On Error GoTo TrataErro

        CfgFile = DiretorioCorrente & ProjetoAtual & "\" & APPLICATION_Library.DesenhoAtual & ".cfg"

        strArq = Galravan_GetCfg("DRAWING", "ESCALA", CfgFile)
        strArq = Trim(strArq)

        If strArq = "1" Then
            cmbEscala.SelectedIndex = 0
        ElseIf strArq = "10" Then
            cmbEscala.SelectedIndex = 1
        ElseIf strArq = "20" Then
            cmbEscala.SelectedIndex = 2
        ElseIf strArq = "25" Then
            cmbEscala.SelectedIndex = 3
        ElseIf strArq = "50" Then
            cmbEscala.SelectedIndex = 4
        ElseIf strArq = "75" Then
            cmbEscala.SelectedIndex = 5
        ElseIf strArq = "100" Then
            cmbEscala.SelectedIndex = 6
        ElseIf strArq = "125" Then
            cmbEscala.SelectedIndex = 7
        ElseIf strArq = "200" Then
            cmbEscala.SelectedIndex = 8
        ElseIf strArq = "250" Then
            cmbEscala.SelectedIndex = 9
        ElseIf strArq = "500" Then
            cmbEscala.SelectedIndex = 10
        ElseIf strArq = "1000" Then
            cmbEscala.SelectedIndex = 11
        ElseIf strArq = "2000" Then
            cmbEscala.SelectedIndex = 12
        ElseIf strArq = "5000" Then
            cmbEscala.SelectedIndex = 13
        End If

        txtCotas.Text = Galravan_GetCfg("DRAWING", "DIMSCALE", CfgFile)

        txtXS.Text = Galravan_GetCfg("DRAWING", "LIMITXS", CfgFile)
        txtYS.Text = Galravan_GetCfg("DRAWING", "LIMITYS", CfgFile)
        txtXI.Text = Galravan_GetCfg("DRAWING", "LIMITXI", CfgFile)
        txtYI.Text = Galravan_GetCfg("DRAWING", "LIMITYI", CfgFile)

        CalculaComprimento()

        txtLTScale.Text = Galravan_GetCfg("DRAWING", "LTSCALE", CfgFile)

        txtGrid.Text = Galravan_GetCfg("DRAWING", "GRID", CfgFile)
        txtSnap.Text = Galravan_GetCfg("DRAWING", "SNAP", CfgFile)

        Exit Sub

TrataErro:

        ' Passes Err to the shared error routine with a code string and False, then the sub ends.
        GALRAVAN_ShowError(Err, "1963", False)

    End Sub

    ''' <summary>
    ''' Shows the absolute span of each axis from its lower and upper limits, so entry order does
    ''' not matter: XI 10 and XS 110 give 100, as do 110 and 10. An axis updates only when both of
    ''' its boxes are non-empty. A non-numeric value makes CDbl fail, and Resume Next skips that
    ''' assignment, leaving the label's old text.
    ''' </summary>
    Public Sub CalculaComprimento()
        On Error Resume Next 'Não ocorrerão erros.

        If txtYI.Text <> "" And txtYS.Text <> "" Then labCompY.Text = CStr(Math.Abs(CDbl(txtYI.Text) - CDbl(txtYS.Text)))

        If txtXI.Text <> "" And txtXS.Text <> "" Then labCompX.Text = CStr(Math.Abs(CDbl(txtXI.Text) - CDbl(txtXS.Text)))

    End Sub

    ''' <summary>
    ''' Closes without writing anything. Dispose releases the form right after the result is set.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)

    End Sub

    ''' <summary>
    ''' GravaDesenho shows its own success or error message, and the form closes whatever it
    ''' returns.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click

        GravaDesenho()
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)

    End Sub

    Private Sub txtLTScale_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLTScale.TextChanged

    End Sub

    Private Sub txtGrid_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGrid.TextChanged

    End Sub

End Class
