' Handles the general data, drawing and capture-device parts of the lightning-rod form.
' GetCaptoresNivelProt looks up the protection angle for the chosen protection level and capture
' height. SaveDadosGeral validates the calculated fields and writes them to ApwrSpda_EstrutCalc,
' choosing insert or update from the cached rows. It then reloads that cache for the current
' project, Id_Atual, which GetFieldsProject_Atual reads from the config file. The drawing routines
' set up the visualization layers and draw pairs of circles at points the user picks in the CAD
' document.
Imports System.Data.OleDb
Imports Galravan.Library.Component
Imports Galravan.Library.Db
Imports System.Math
Imports Galravan.Library.Relato
Imports Microsoft.Reporting.WinForms
Imports Galravan.SolutionApp.SpdaApp2015

Partial Friend Class frmParaRaio
    Inherits Form

#Region "Geral"

    ''' <summary>
    ''' Finds the APARCAPT row for the given level whose HMIN..HMAX range contains the capture
    ''' height, and copies its angle into the form. The Double return value is never assigned.
    ''' </summary>
    Public Function GetCaptoresNivelProt(ByRef Nivel As String) As Double

        Dim strNum As String

        ' Defaults the height box to 1 before the level check, so this happens even when Nivel is
        ' empty.
        If txtAlt.Text = "" Then
            txtAlt.Text = 1
        End If

        If Nivel = "" Then Exit Function
        Dim Dt_Nivel As New DataTable
        Dim DA As OleDbDataAdapter

        ' Plan code "4" takes the height from the txtCap1_PredioCom box instead of txtCap1. Both
        ' branches run the same query.
        If txtCodTPlano.Text = "4" Then
            strNum = Replace(txtCap1_PredioCom.Text, ",", ".")
            DA = New OleDbDataAdapter("Select * from APARCAPT WHERE " & _
                                      "NIVEL = ? and HMIN <= ?" & _
                                      " AND HMAX >= ?", Component_Library.ConnApower_)
        Else
            strNum = Replace(txtCap1.Text, ",", ".")
            DA = New OleDbDataAdapter("Select * from APARCAPT WHERE " & _
                             "NIVEL = ? and HMIN <= ?" & _
                             " AND HMAX >= ?", Component_Library.ConnApower_)

        End If

        ' OleDb binds "?" placeholders by position, not by name, so these three calls must stay in
        ' this order. The same height fills both bounds. For example, "12,5" becomes "012.5",
        ' which is 12.5 and matches a row with HMIN 0 and HMAX 20. An empty box gives Val("0") =
        ' 0.
        DA.SelectCommand.Parameters.AddWithValue("@NIVEL", Nivel)
        DA.SelectCommand.Parameters.AddWithValue("@HMIN", Val("0" & strNum))
        DA.SelectCommand.Parameters.AddWithValue("@HMAX", Val("0" & strNum))

        DA.Fill(Dt_Nivel)
        ' Only the first matching row is used.
        If Dt_Nivel.Rows.Count > 0 Then
            Dim dRaw As DataRow = Dt_Nivel.Rows(0)
            If dRaw.Item("ANGULO").ToString <> "" Then
                txtAng.Text = dRaw.Item("ANGULO").ToString
                txtAng_PredioCom.Text = dRaw.Item("ANGULO").ToString
                ' An angle of "0" means the table gives no angle for this height. Its OBS note is
                ' shown and txtAng is cleared, which later makes SaveDadosGeral refuse to save.
                ' txtAng_PredioCom keeps "0".
                If txtAng.Text = "0" Then
                    lblObs.Text = dRaw.Item("OBS").ToString
                    txtAng.Text = ""
                Else
                    lblObs.Text = "-"
                End If
            Else
                txtAng.Text = ""
                lblObs.Text = "-"
            End If

        Else
            ' When no range matches, the level combo is cleared so the user must pick again.
            cboNivel.Text = ""
            lblObs.Text = "-"
        End If

        Dt_Nivel = Nothing

    End Function

    ''' <summary>
    ''' Loads the current project's name, drawing, id and page count from the AppData section of the
    ''' config file into form-level fields.
    ''' </summary>
    Public Function GetFieldsProject_Atual()

        Dim ConfigOwner As Object = Component_Library.GetAppInstall()

        Try

            Dim vProjTactual As String = Galravan_GetCfg("AppData", "AENGEPROJ", ConfigOwner & gsDratevioCFG)
            Dim vDrawTactual As String = Galravan_GetCfg("AppData", "AENGEDWG", ConfigOwner & gsDratevioCFG)
            Dim vDirTactual As String = Galravan_GetCfg("AppData", "AENGEPATH", ConfigOwner & gsDratevioCFG)
            ' Id_Atual is assigned before the later reads, so it stays set even if a later read
            ' throws.
            Id_Atual = Galravan_GetCfg("AppData", "AENGEPROJID", ConfigOwner & gsDratevioCFG)

            ' An empty page-count key becomes 0 instead of an empty string.
            If Galravan_GetCfg("AppData", "AENGENPAG", ConfigOwner & gsDratevioCFG) <> "" Then
                NPagTactual = Galravan_GetCfg("AppData", "AENGENPAG", ConfigOwner & gsDratevioCFG)
            Else
                NPagTactual = 0
            End If

            ProjTactual = vProjTactual
            DrawTactual = vDrawTactual

        Catch exApp As Exception

            LibraryError.CreateErrorGalravan(Nothing, "Ocorrência de restrição - GetFieldsProject - " & exApp.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "GetFieldsProject", False, "", "suporte@fornecedor.example", False)

        End Try

    End Function

    ''' <summary>
    ''' Returns True only after a statement has run and the cache has been reloaded. Every
    ''' validation failure, a "No" at the confirmation, or an exception returns False.
    ''' </summary>
    Public Function SaveDadosGeral()

        Dim IsInsert As Boolean = True

        Try

            ' These two must have values, because the UPDATE writes CAP1 and ANGULO without a
            ' fallback.
            If txtAng.Text.Trim = "" Or txtCap1.Text.Trim = "" Then
                MsgBox("Verifique se os cálculos foram efetuados corretamente ou se algum campo não foi informado de forma correta. Caso persista a mensagem, entre em contato com nosso departamento de suporte técnico !", MsgBoxStyle.Information, "Campos não calculados")
                txtAng.Focus()
                Return False
            End If

            If txtCodPlano.Text <> "" Then
                If MsgBox("Deseja salvar os dados dos cálculos de Para-Raios ?", MsgBoxStyle.YesNo, "Editar") = MsgBoxResult.No Then
                    Return False
                End If
            Else
                MsgBox("Informe um plano válido primeiro !", MsgBoxStyle.Information, "Plano inválido")
                cboPlano.Focus()
                Return False
            End If

            ' Fields of the visible panels are added to the check, matching the columns appended
            ' to the SQL further down.
            Dim CamposNumericos As New List(Of Control) From {txtCap1, txtAng, txtC1, txtC2, txtC3, txtRaioE, txtDistC, txtR1, txtRaioF, txtLargura, txtCompFaraday, txtLargFaraday, txtCompMalha, txtLargMalha, txtRaio_Torre}
            If PicPredioCom.Visible = True Then CamposNumericos.AddRange(New Control() {txtX_CCaixa, txtY_CCaixa, txtAlt_CCaixa})
            If picQuadra.Visible = True Then CamposNumericos.Add(txtY_Isolada)
            If picAreaIsolada.Visible = True Then CamposNumericos.AddRange(New Control() {txtX_Area, txtY_Area})

            For Each Campo As Control In CamposNumericos
                If Not IsValorNumerico(Campo.Text) Then
                    MsgBox("Informe apenas valores numéricos nos campos de cálculo !", MsgBoxStyle.Information, "Valor inválido")
                    Campo.Focus()
                    Return False
                End If
            Next

            ' The cached table decides insert or update. A plan code of "7" yields the filter
            ' "Id_Estrut = 07", and an empty code gives 0.
            Dim VarSeledID() As DataRow
            VarSeledID = Dt_ApwrSpda_EstrutCalc.Select("Id_Estrut = 0" & txtCodPlano.Text)
            If VarSeledID.Length > 0 Then IsInsert = False

            Dim strQuery As String = "Update ApwrSpda_EstrutCalc "
            Dim strQueryI, strValuesI As String

            Dim Da As OleDbDataAdapter
            Dim Dt_EstrutCalc As New DataTable
            Dim Cmd As OleDbCommand
            Dim IdReturn As Integer

            ' The INSERT column list and value list are built in step. Each optional block below
            ' appends to both in the same order, so columns and values stay aligned.
            strQueryI = "Insert Into ApwrSpda_EstrutCalc (Cap1, Angulo"
            ' The "0" prefix turns an empty box into 0 and "5,2" into 05.2. Commas are swapped for
            ' dots so SQL reads them as decimals.
            strValuesI = " Values (0" & txtCap1.Text.Replace(",", ".") & ", 0" & txtAng.Text.Replace(",", ".")

            strQueryI = strQueryI & ", RCAP1, RCAP2, RCAP3, RAIOE, [DISTR], R1, RAIOF, LARGURA, LINHA_COMP, LINHA_LARG, MALHA_COMP, MALHA_LARG, INDEX_PLANO, ID, ID_ESTRUT"
            strValuesI = strValuesI & ", 0" & txtC1.Text.Replace(",", ".") & ", 0" & txtC2.Text.Replace(",", ".") & ", 0" & txtC3.Text.Replace(",", ".") & ""
            strValuesI = strValuesI & ", 0" & txtRaioE.Text.Replace(",", ".") & ", 0" & txtDistC.Text.Replace(",", ".") & ", 0" & txtR1.Text.Replace(",", ".") & "" & _
                                      ", 0" & txtRaioF.Text.Replace(",", ".") & ","

            strValuesI = strValuesI & " 0" & txtLargura.Text.Replace(",", ".") & ", 0" & txtCompFaraday.Text.Replace(",", ".") & ", 0" & txtLargFaraday.Text.Replace(",", ".") & ""
            strValuesI = strValuesI & ", 0" & txtCompMalha.Text.Replace(",", ".") & ", 0" & txtLargMalha.Text.Replace(",", ".") & ", " & txtTPlano.SelectedIndex & ", "
            ' Closes the fixed value list with INDEX_PLANO, ID and ID_ESTRUT, matching the last
            ' three fixed column names.
            strValuesI = strValuesI + ((Id_Atual & ", " & cboPlano.SelectedValue) & " ")


            strQuery = strQuery & " Set CAP1 = " & txtCap1.Text.Replace(",", ".") & ", "
            strQuery = strQuery & " ANGULO = '" & txtAng.Text.Replace(",", ".") & "'"

            ' In the UPDATE, an empty optional field is left out, so its stored value is kept. The
            ' INSERT writes 0 for the same empty field.
            If txtC1.Text <> "" Then
                strQuery = strQuery & ", RCAP1 = 0" & txtC1.Text.Replace(",", ".")
            End If
            If txtC2.Text <> "" Then
                strQuery = strQuery & ", RCAP2 = 0" & txtC2.Text.Replace(",", ".")
            End If
            If txtC3.Text <> "" Then
                strQuery = strQuery & ", RCAP3 = 0" & txtC3.Text.Replace(",", ".")
            End If
            If txtRaioE.Text <> "" Then
                strQuery = strQuery & ", RAIOE = 0" & txtRaioE.Text.Replace(",", ".")
            End If
            If txtDistC.Text <> "" Then
                strQuery = strQuery & ", [DISTR] = 0" & txtDistC.Text.Replace(",", ".")
            End If
            If txtR1.Text <> "" Then
                strQuery = strQuery & ", R1 = 0" & txtR1.Text.Replace(",", ".")
            End If
            If txtRaioF.Text <> "" Then
                strQuery = strQuery & ", RAIOF = 0" & txtRaioF.Text.Replace(",", ".")
            End If

            If txtLargura.Text <> "" Then
                strQuery = strQuery & ", LARGURA = 0" & txtLargura.Text.Replace(",", ".")
            End If
            If txtCompFaraday.Text <> "" Then
                strQuery = strQuery & ", LINHA_COMP = 0" & txtCompFaraday.Text.Replace(",", ".")
            End If
            If txtLargFaraday.Text <> "" Then
                strQuery = strQuery & ", LINHA_LARG = 0" & txtLargFaraday.Text.Replace(",", ".")
            End If
            If txtCompMalha.Text <> "" Then
                strQuery = strQuery & ", MALHA_COMP = 0" & txtCompMalha.Text.Replace(",", ".")
            End If
            If txtLargMalha.Text <> "" Then
                strQuery = strQuery & ", MALHA_LARG = 0" & txtLargMalha.Text.Replace(",", ".")
            End If

            strQuery = strQuery & " , INDEX_PLANO = " & txtTPlano.SelectedIndex

            If PicPredioCom.Visible = True Then
                strQuery = strQuery & ", DESLOC_X = 0" & txtX_CCaixa.Text.Replace(",", ".")
                strQuery = strQuery & ", DESLOC_Y = 0" & txtY_CCaixa.Text.Replace(",", ".")
                strQuery = strQuery & ", ALTURA_1 = 0" & txtAlt_CCaixa.Text.Replace(",", ".")

                strQueryI = strQueryI & ", DESLOC_X, DESLOC_Y, ALTURA_1"
                strValuesI = strValuesI & ", 0" & txtX_CCaixa.Text.Replace(",", ".") & ", 0" & txtY_CCaixa.Text.Replace(",", ".") & ", 0" & txtAlt_CCaixa.Text.Replace(",", ".") & " "
            End If

            If picQuadra.Visible = True Then
                strQuery = strQuery & ", DESLOC_Y = 0" & txtY_Isolada.Text.Replace(",", ".")

                strQueryI = strQueryI & ", DESLOC_Y"
                strValuesI = strValuesI & ", 0" & txtY_Isolada.Text.Replace(",", ".")
            End If

            strQuery = strQuery & ", RAIO_TORRE = 0" & txtRaio_Torre.Text.Replace(",", ".")

            strQueryI = strQueryI & ", RAIO_TORRE"
            strValuesI = strValuesI & ", 0" & txtRaio_Torre.Text.Replace(",", ".")

            If picAreaIsolada.Visible = True Then
                strQuery = strQuery & ", DESLOC_X = 0" & txtX_Area.Text.Replace(",", ".")
                strQuery = strQuery & ", DESLOC_Y = 0" & txtY_Area.Text.Replace(",", ".")

                strQueryI = strQueryI & ", DESLOC_X, DESLOC_Y "
                strValuesI = strValuesI & ", 0" & txtX_Area.Text.Replace(",", ".") & ", 0" & txtY_Area.Text.Replace(",", ".")
            End If

            ' The UPDATE is limited to this plan and the current project's Id_Atual.
            strQuery = strQuery & " Where ID_ESTRUT = 0" & cboPlano.SelectedValue & " AND Id = " & Id_Atual
            strQueryI = strQueryI & ")"
            strValuesI = strValuesI & ")"

            Cmd = New OleDbCommand
            With Cmd
                .CommandType = CommandType.Text
                .Connection = Component_Library.ConnApower_
                If IsInsert = True Then
                    .CommandText = strQueryI & strValuesI
                Else : .CommandText = strQuery
                End If

                IdReturn = .ExecuteNonQuery()

            End With

            ' Reloads the cache for the current project so the next save finds this row and
            ' updates it instead of inserting again.
            Dt_ApwrSpda_EstrutCalc = Nothing
            Dt_ApwrSpda_EstrutCalc = New DataTable
            Da = New OleDbDataAdapter("Select * From ApwrSpda_EstrutCalc Where Id = " & Id_Atual, Component_Library.ConnApower_)
            Da.Fill(Dt_ApwrSpda_EstrutCalc)

            MsgBox("Dados dos registros salvos com sucesso !", MsgBoxStyle.Information, "Salvo")

            Cmd = Nothing

            Return True

        Catch exApp As Exception

            LibraryError.CreateErrorGalravan(Nothing, "Restrição ao salvar os dados do formulário - " & exApp.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "SaveDadosGeral", False, "", "suporte@fornecedor.example", False)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Empty or Nothing counts as valid, because the SQL builders write empty fields as 0. Commas
    ''' become dots and the text is parsed with the invariant culture. For example, "1,5" passes,
    ''' while "1.234,5" becomes "1.234.5" and fails.
    ''' </summary>
    Private Function IsValorNumerico(ByVal Texto As String) As Boolean

        If Texto Is Nothing OrElse Texto.Trim = "" Then Return True

        Dim Valor As Double
        Return Double.TryParse(Texto.Replace(",", "."), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, Valor)

    End Function

#End Region

#Region "Desenho"

    ''' <summary>
    ''' Creates three layers, reading each name and colour pair from the SPDA section of the app INI
    ''' file.
    ''' </summary>
    Public Function ValidateLayers()

        Dim AcadLayer As LibraryCad
        Dim LayerName, LayerColor As String

        Try

            AcadLayer = New LibraryCad
            Dim _Config_owner As String = Component_Library.GetAppInstall()

            LayerName = Galravan_GetCfg("SPDA", "LayerNameVisA", _Config_owner & My.Settings.File_IniApp)
            LayerColor = Galravan_GetCfg("SPDA", "LayerColorVisA", _Config_owner & My.Settings.File_IniApp)

            ' CShort throws on an empty or non-numeric colour entry. The Catch then logs it and
            ' the function returns False.
            AcadLayer.CreateAndAssignALayer(LayerName, CShort(LayerColor), True)

            LayerName = Galravan_GetCfg("SPDA", "LayerNameVisE", _Config_owner & My.Settings.File_IniApp)
            LayerColor = Galravan_GetCfg("SPDA", "LayerColorVisE", _Config_owner & My.Settings.File_IniApp)

            AcadLayer.CreateAndAssignALayer(LayerName, CShort(LayerColor), True)

            LayerName = Galravan_GetCfg("SPDA", "LayerNameVis", _Config_owner & My.Settings.File_IniApp)
            LayerColor = Galravan_GetCfg("SPDA", "LayerColorVis", _Config_owner & My.Settings.File_IniApp)

            AcadLayer.CreateAndAssignALayer(LayerName, CShort(LayerColor), True)

            AcadLayer = Nothing

            Return True

        Catch exApp As Exception

            LibraryError.CreateErrorGalravan(exApp, "Restrição ao carregar as informações dos layers de Para-Raios - " & exApp.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@fornecedor.example", False)
            Return False

        End Try

    End Function

#End Region

#Region "Encapsulation"

    ''' <summary>
    ''' Fills lstCaptor from mVar_ListaCaptores. It returns False when the list is Nothing or empty,
    ''' and on any exception.
    ''' </summary>
    Public Function ObtemCaptores()

        Try

            Dim mVar_CapAlt As Object

            If mVar_ListaCaptores Is Nothing Then
                Return False
            ElseIf mVar_ListaCaptores.Count <= 0 Then
                Return False
            End If

            lstCaptor.Items.Clear()

            For Each mVar_CapAlt In mVar_ListaCaptores

                ' Each entry is a "|"-separated string and needs at least four parts. Part 3 is
                ' shown as the height and part 2 as the description. For example, "a|b|Captor
                ' X|12" shows "Alt : 12 - Captor X". Shorter entries are skipped.
                If mVar_CapAlt.ToString.Split("|"c).Count >= 4 Then
                    lstCaptor.Items.Add("Alt : " & mVar_CapAlt.ToString.Split("|"c)(3) & " - " & mVar_CapAlt.ToString.Split("|"c)(2))
                End If

            Next

            Return True

        Catch ex As Exception

            MsgBox("Restrição de leitura de dados dos captores - Altura e descrição - " & ex.Message, MsgBoxStyle.Information, "Restrição de captores")
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Asks for points in the active drawing and draws two red circles at each one, one with radius
    ''' 5 and one with radius Raio. It repeats until the user answers No.
    ''' </summary>
    Public Function DesenhaVisualização(ByRef Raio As Double)

        Dim ColorAciI As Object
        Dim ColorAci As Object
        Dim OldColor As Object
        Dim NewColor As Object
        Dim ptInsert As Object

        Dim Ang As Double

        Dim mVar_FatorEscala As Double

        ' A non-numeric drawing scale falls back to a factor of 1, so the division below always
        ' has a value.
        If IsNumeric(ESCALA_DESENHO) Then
            mVar_FatorEscala = 1 * ESCALA_DESENHO
        Else : mVar_FatorEscala = 1
        End If

        ' DoEvents gives the CAD window a chance to appear before the document is used.
        AcadRef.Visible = True 'Exibe o AutoCAD

        System.Windows.Forms.Application.DoEvents()

        '-------------------------------------------------------
        'Instância e inicialização do documento ativo:
        '-------------------------------------------------------
        ThisDrawing = AcadRef.ActiveDocument

        Ang = 5
        ' Both circles are drawn red (AutoCAD colour index 1).
        ColorAci = 1
        ColorAciI = 1

' Re-entry point for each extra point. The error handler is re-armed on each pass.
AddItem:
        On Error GoTo Erro

        With ThisDrawing

            ' Definição dos pontos representados pelos Array's
            ptInsert = .Utility.GetPoint(, "Informe o ponto para visualização :")

            OldColor = .ModelSpace.AddCircle(ptInsert, Ang)
            NewColor = .ModelSpace.AddCircle(ptInsert, Raio)

            OldColor.Color = ColorAci
            NewColor.Color = ColorAciI

            'Scale
            OldColor.ScaleEntity(ptInsert, (1 / mVar_FatorEscala))
            NewColor.ScaleEntity(ptInsert, (1 / mVar_FatorEscala))

        End With

        If MsgBox("Deseja inserir outro ponto de visualização ?", MsgBoxStyle.YesNo, "Inserção de pontos") = MsgBoxResult.Yes Then
            GoTo AddItem
        End If

        ' Return comes before the Erro label, so the message only shows when an error was raised.
        ' After that message the function ends without an explicit return value.
        Return True

Erro:
        MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, MsgBoxStyle.Information, "Erro")

    End Function

#End Region

    ''' <summary>
    ''' Each edit to the width, length or Faraday mesh boxes re-runs the same
    ''' GALRAVAN_ValidateFieldsPrintCaptor_Malha routine.
    ''' </summary>
    Private Sub txtLargura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLargura.TextChanged
        GALRAVAN_ValidateFieldsPrintCaptor_Malha()
    End Sub

    Private Sub txtCompFaraday_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompFaraday.TextChanged
        GALRAVAN_ValidateFieldsPrintCaptor_Malha()
    End Sub

    Private Sub txtLargFaraday_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLargFaraday.TextChanged
        GALRAVAN_ValidateFieldsPrintCaptor_Malha()
    End Sub

    Private Sub txtComp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComp.TextChanged
        GALRAVAN_ValidateFieldsPrintCaptor_Malha()
    End Sub

    Private Sub txtLarg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLarg.TextChanged
        GALRAVAN_ValidateFieldsPrintCaptor_Malha()
    End Sub
End Class
