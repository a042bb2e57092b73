' Edits the SPDA section of the application's INI file: three layer names with their AutoCAD color
' indexes, two hatch pattern names and four T/F flags. On load, GetDataFields reads each key from
' the file built as GetAppInstall plus My.Settings.File_IniApp, keeps a hard-coded default when
' the stored value is empty (or non-numeric for colors), fills the text boxes and checkboxes, and
' tints each color box. The color and hatch buttons only change the text boxes, so nothing reaches
' the file until Save runs SaveConfig. SaveConfig applies the same defaults to blank fields and
' writes every key back.
Imports System.Windows.Forms
Imports System.Drawing

Public Class frmConfigSpda
    ''' <summary>
    ''' Fills every field from the INI file before the form is shown; the True returned by
    ''' GetDataFields is ignored, and GetDataFields has no Try, so its exceptions surface from this
    ''' handler.
    ''' </summary>
    Private Sub frmConfigSpda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GetDataFields()
    End Sub

    ''' <summary>
    ''' Fills the pattern for the protected-area hatch, which SaveConfig stores under the
    ''' HachuraArea key.
    ''' </summary>
    Private Sub btnHachuraArea_Click(sender As Object, e As EventArgs) Handles btnHachuraArea.Click
        Dim FormSpda = New CDialogApwrSpda
        Dim hachura As String = ""

        With FormSpda
            ' Whatever string the dialog returns, empty included, replaces the text box; an empty
            ' value becomes ansi38 when saved.
            hachura = .ShowHatchDialog
        End With

        txtHachuraArea.Text = hachura

        FormSpda = Nothing

    End Sub

    ''' <summary>
    ''' Same flow as btnHachuraArea_Click, but the result goes to txtHachura, which SaveConfig
    ''' stores under the Hachura key.
    ''' </summary>
    Private Sub btnHatch_Click(sender As Object, e As EventArgs) Handles btnHatch.Click
        Dim FormSpda = New CDialogApwrSpda
        Dim hachura As String = ""

        With FormSpda
            hachura = .ShowHatchDialog
        End With

        txtHachura.Text = hachura

        FormSpda = Nothing
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Call SaveConfig()
    End Sub

    ''' <summary>
    ''' txtColor2 holds the color saved under LayerColorVis, paired with the layer name in
    ''' txtLayerF.
    ''' </summary>
    Private Sub BtnColor2_Click(sender As Object, e As EventArgs) Handles BtnColor2.Click
        SelectColorCad(txtColor2)
    End Sub

    ''' <summary>
    ''' Closes the form without saving, so edits made since the last Save are discarded.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' txtColor1 holds the color saved under LayerColorVisE, paired with txtLayerE.
    ''' </summary>
    Private Sub BtnColor1_Click(sender As Object, e As EventArgs) Handles BtnColor1.Click
        SelectColorCad(txtColor1)
    End Sub

    ''' <summary>
    ''' txtColorA holds the color saved under LayerColorVisA, paired with txtLayerA.
    ''' </summary>
    Private Sub BtnColorA_Click(sender As Object, e As EventArgs) Handles BtnColorA.Click
        SelectColorCad(txtColorA)
    End Sub

    ''' <summary>
    ''' Opens the AutoCAD color picker and writes the chosen color's ColorIndex into the given box
    ''' as text, with its ColorValue as the box's back color. On cancel the box keeps its old text
    ''' and color. It returns True whether or not a color was chosen, and Nothing only when an
    ''' exception is caught.
    ''' </summary>
    Function SelectColorCad(ByVal txt As TextBox)
        Try
            With New Autodesk.AutoCAD.Windows.ColorDialog()
                If .ShowDialog = DialogResult.OK Then
                    Dim myColor As Color = .Color.ColorValue
                    txt.BackColor = myColor
                    ' The text holds the index, not the RGB value, because SaveConfig stores this
                    ' text and GetDataFields rebuilds the color from it with ColorMethod.ByAci.
                    txt.Text = .Color.ColorIndex.ToString

                Else
                    MsgBox("Não foi selecionada uma cor válida !", MsgBoxStyle.Information, "Cor inválida")
                End If
            End With

            Return True
        Catch ex As Exception
            MsgBox("Ocorrência de restrição - Seleção de cores - " & ex.Message,
                   MsgBoxStyle.Information,
                   "Restrição de cor")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Same picker flow as SelectColorCad, but fixed to txtColor1, and the back color comes from
    ''' Color.FromName applied to the AutoCAD color name rather than from ColorValue.
    ''' </summary>
    Function SelectColorCad_Method1()
        Try
            'Uso do autoCad
            With New Autodesk.AutoCAD.Windows.ColorDialog()
                If .ShowDialog = DialogResult.OK Then
                    Dim myColor As Color = Color.FromName(.Color.ColorName)
                    txtColor1.Text = .Color.ColorIndex.ToString
                    txtColor1.BackColor = myColor
                Else
                    MsgBox("Não foi selecionada uma cor válida !", MsgBoxStyle.Information, "Cor inválida")
                End If
            End With
            'Fim uso do autoCad

            Return True

        Catch ex As Exception
            MsgBox("Ocorrência de restrição - Seleção de cores - " & ex.Message,
                   MsgBoxStyle.Information,
                   "Restrição de cor")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Applies defaults to blank or invalid fields, then writes twelve keys to the SPDA section. It
    ''' returns True after showing the success message, or False after showing the exception text.
    ''' </summary>
    Function SaveConfig()
        ' The INI path is the install location joined to the file name from settings by plain
        ' concatenation; GetDataFields builds the same path, so both read and write one file.
        Dim ArquivoINI As String = Component_Library.GetAppInstall

        ' The four flags start as T and are switched to F only for unchecked boxes, so the file
        ' only ever receives T or F for them.
        Dim InserirHachura As String = "T"
        Dim InserirHachuraArea As String = "T"
        Dim VisualizarProt As String = "T"
        Dim VisualizarArea As String = "T"

        Try
            ' Defaults are written into the text boxes themselves, so after saving the form shows
            ' the values that were stored; they match the defaults GetDataFields uses when a key
            ' is empty.
            If txtLayerE.Text = "" Then
                txtLayerE.Text = "VISUALIZACAO DE PROTECAO - EletroGeometrico"
            End If

            If txtLayerF.Text = "" Then
                txtLayerF.Text = "VISUALIZACAO DE PROTECAO - Franklin"
            End If

            If txtLayerA.Text = "" Then
                txtLayerA.Text = "VISUALIZACAO DE PROTECAO - AreaProteger"
            End If

            If txtHachura.Text = "" Then
                txtHachura.Text = "ansi38"
            End If

            If txtHachuraArea.Text = "" Then
                txtHachuraArea.Text = "ansi38"
            End If

            ' IsNumeric accepts values such as -3 or 1.5, which are saved unchanged. Only
            ' non-numeric text, such as an empty box, is replaced, for example with 150 for
            ' txtColor1; the integer becomes the text 150.
            If IsNumeric(txtColor1.Text) = False Then
                txtColor1.Text = 150
            End If

            If IsNumeric(txtColor2.Text) = False Then
                txtColor2.Text = 94
            End If

            If IsNumeric(txtColorA.Text) = False Then
                txtColorA.Text = 11
            End If

            'config visuais
            Call Galravan_SetCfg("SPDA",
                              "LayerColorVis",
                              txtColor2.Text,
                              ArquivoINI & My.Settings.File_IniApp)
            ' Pairing of boxes and keys: txtColor2 and txtLayerF use the unsuffixed LayerColorVis
            ' and LayerNameVis, txtColorA and txtLayerA the A keys, and txtColor1 and txtLayerE
            ' the E keys. GetDataFields reads them back with the same pairing.
            Call Galravan_SetCfg("SPDA",
                          "LayerNameVis",
                          txtLayerF.Text,
                          ArquivoINI & My.Settings.File_IniApp)

            Call Galravan_SetCfg("SPDA",
                              "LayerColorVisA",
                              txtColorA.Text,
                              ArquivoINI & My.Settings.File_IniApp)
            Call Galravan_SetCfg("SPDA",
                          "LayerNameVisA",
                          txtLayerA.Text,
                          ArquivoINI & My.Settings.File_IniApp)

            Call Galravan_SetCfg("SPDA",
                              "LayerColorVisE",
                              txtColor1.Text,
                              ArquivoINI & My.Settings.File_IniApp)
            Call Galravan_SetCfg("SPDA",
                          "LayerNameVisE",
                          txtLayerE.Text,
                          ArquivoINI & My.Settings.File_IniApp)
            'fim

            If Not chkUtil.Checked Then
                ' Checkbox to key: chkUtil to InserirHachura, chkVis to VisualizarProt, chkArea to
                ' InserirHachuraArea, chkAlwaysVisArea to VisualizarArea.
                InserirHachura = "F"
            End If
            If Not chkVis.Checked Then
                VisualizarProt = "F"
            End If
            If Not chkArea.Checked Then
                InserirHachuraArea = "F"
            End If
            If Not chkAlwaysVisArea.Checked Then
                VisualizarArea = "F"
            End If

            Call Galravan_SetCfg("SPDA",
                              "Hachura",
                              txtHachura.Text,
                              ArquivoINI & My.Settings.File_IniApp)

            Call Galravan_SetCfg("SPDA",
                              "HachuraArea",
                              txtHachuraArea.Text,
                              ArquivoINI & My.Settings.File_IniApp)

            Call Galravan_SetCfg("SPDA",
                              "VisualizarProt",
                              VisualizarProt,
                              ArquivoINI & My.Settings.File_IniApp)

            Call Galravan_SetCfg("SPDA",
                              "VisualizarArea",
                              VisualizarArea,
                              ArquivoINI & My.Settings.File_IniApp)

            Call Galravan_SetCfg("SPDA",
                              "InserirHachura",
                              InserirHachura,
                              ArquivoINI & My.Settings.File_IniApp)

            Call Galravan_SetCfg("SPDA",
                              "InserirHachuraArea",
                              InserirHachuraArea,
                              ArquivoINI & My.Settings.File_IniApp)

            ' Reached only if no write threw. If one throws, the keys after it in this order are
            ' not written, while earlier ones stay written.
            MsgBox("Configurações salvas com sucesso !",
                   MsgBoxStyle.Information,
                   "Dados salvos")
            Return True
        Catch ex As Exception
            MsgBox("Ocorrência de restrição ao salvar - " & ex.Message,
                   MsgBoxStyle.Information,
                   "Restrição de configuração")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Loads every SPDA key into the form. Each key is read once to test and again to assign, and a
    ''' value is used only when it is non-empty, or numeric for colors. Otherwise the local default
    ''' stands.
    ''' </summary>
    Function GetDataFields()
        '---------------------------------------------------
        Dim ArquivoINI As String = Component_Library.GetAppInstall

        Dim InserirHachura As String = "T"
        Dim InserirHachuraArea As String = "T"
        Dim VisualizarProt As String = "T"

        'config visuais
        Dim LayerNameVis As String = "VISUALIZACAO DE PROTECAO - Franklin"
        Dim LayerNameVisE As String = "VISUALIZACAO DE PROTECAO - EletroGeometrico"
        Dim LayerNameVisA As String = "VISUALIZACAO DE PROTECAO - AreaProteger"
        ' These default color indexes match those SaveConfig substitutes for non-numeric input:
        ' 150 for E, 94 for the Franklin layer and 11 for the area layer.
        Dim LayerColorVisE = 150
        Dim LayerColorVisF = 94
        Dim LayerColorVisA = 11
        Dim Hachura = "ansi38"
        Dim HachuraArea = "ansi38"
        'Fim

        Dim VisualizarAreaConf As String = "T"

        If ModFramework.Galravan_GetCfg("SPDA",
                                "LayerNameVis",
                                ArquivoINI & My.Settings.File_IniApp).ToString <> "" Then
            LayerNameVis = ModFramework.Galravan_GetCfg("SPDA",
                                "LayerNameVis",
                                ArquivoINI & My.Settings.File_IniApp)
        End If

        If ModFramework.Galravan_GetCfg("SPDA",
                                "LayerNameVisE",
                                ArquivoINI & My.Settings.File_IniApp).ToString <> "" Then
            LayerNameVisE = ModFramework.Galravan_GetCfg("SPDA",
                                "LayerNameVisE",
                                ArquivoINI & My.Settings.File_IniApp)
        End If

        If ModFramework.Galravan_GetCfg("SPDA",
                                "LayerNameVisA",
                                ArquivoINI & My.Settings.File_IniApp).ToString <> "" Then
            LayerNameVisA = ModFramework.Galravan_GetCfg("SPDA",
                                "LayerNameVisA",
                                ArquivoINI & My.Settings.File_IniApp)
        End If

        If ModFramework.Galravan_GetCfg("SPDA",
                                "Hachura",
                                ArquivoINI & My.Settings.File_IniApp).ToString <> "" Then
            Hachura = ModFramework.Galravan_GetCfg("SPDA",
                                "Hachura",
                                ArquivoINI & My.Settings.File_IniApp)
        End If

        If ModFramework.Galravan_GetCfg("SPDA",
                                "HachuraArea",
                                ArquivoINI & My.Settings.File_IniApp).ToString <> "" Then
            HachuraArea = ModFramework.Galravan_GetCfg("SPDA",
                                "HachuraArea",
                                ArquivoINI & My.Settings.File_IniApp)
        End If

        If ModFramework.Galravan_GetCfg("SPDA",
                                "VisualizarProt",
                                ArquivoINI & My.Settings.File_IniApp).ToString <> "" Then
            VisualizarProt = ModFramework.Galravan_GetCfg("SPDA",
                                "VisualizarProt",
                                ArquivoINI & My.Settings.File_IniApp)
        End If

        If ModFramework.Galravan_GetCfg("SPDA",
                                "InserirHachura",
                                ArquivoINI & My.Settings.File_IniApp).ToString <> "" Then
            InserirHachura = ModFramework.Galravan_GetCfg("SPDA",
                                "InserirHachura",
                                ArquivoINI & My.Settings.File_IniApp)
        End If

        If ModFramework.Galravan_GetCfg("SPDA",
                               "InserirHachuraArea",
                               ArquivoINI & My.Settings.File_IniApp).ToString <> "" Then
            InserirHachuraArea = ModFramework.Galravan_GetCfg("SPDA",
                                "InserirHachuraArea",
                                ArquivoINI & My.Settings.File_IniApp)
        End If

        If ModFramework.Galravan_GetCfg("SPDA",
                               "VisualizarArea",
                               ArquivoINI & My.Settings.File_IniApp).ToString <> "" Then
            VisualizarAreaConf = ModFramework.Galravan_GetCfg("SPDA",
                                "VisualizarArea",
                               ArquivoINI & My.Settings.File_IniApp)
        End If


        ' Only the stored value T checks the box; F or any other text clears it. A missing or
        ' empty key keeps the T default, so a fresh file shows all four boxes checked.
        If VisualizarAreaConf = "T" Then
            chkAlwaysVisArea.Checked = True
        Else
            chkAlwaysVisArea.Checked = False
        End If

        If InserirHachuraArea = "T" Then
            chkArea.Checked = True
        Else
            chkArea.Checked = False
        End If


        If VisualizarProt = "T" Then
            chkVis.Checked = True
        Else
            chkVis.Checked = False
        End If

        If InserirHachura = "T" Then
            chkUtil.Checked = True
        Else
            chkUtil.Checked = False
        End If

        '------------------------------------------------
        'TESTE
        Dim Hachura_E As String = "ansi38"

        ' Color keys must pass IsNumeric, not just be non-empty. A stored value like abc leaves
        ' LayerColorVisF at 94, while 7 replaces it.
        If IsNumeric(ModFramework.Galravan_GetCfg("SPDA",
                                "LayerColorVis",
                                ArquivoINI & My.Settings.File_IniApp).ToString) Then
            LayerColorVisF = ModFramework.Galravan_GetCfg("SPDA",
                               "LayerColorVis",
                                ArquivoINI & My.Settings.File_IniApp)
        End If

        If IsNumeric(ModFramework.Galravan_GetCfg("SPDA",
                                "LayerColorVisE",
                                ArquivoINI & My.Settings.File_IniApp).ToString) Then
            LayerColorVisE = ModFramework.Galravan_GetCfg("SPDA",
                               "LayerColorVisE",
                                ArquivoINI & My.Settings.File_IniApp)
        End If

        If IsNumeric(ModFramework.Galravan_GetCfg("SPDA",
                                "LayerColorVisA",
                                ArquivoINI & My.Settings.File_IniApp).ToString) Then
            LayerColorVisA = ModFramework.Galravan_GetCfg("SPDA",
                               "LayerColorVisA",
                                ArquivoINI & My.Settings.File_IniApp)
        End If

        ' txtHachura is filled from Hachura_E, read again from the Hachura key with the same
        ' ansi38 fallback, while txtHachuraArea takes HachuraArea from the earlier read.
        If ModFramework.Galravan_GetCfg("SPDA",
                                "Hachura",
                                ArquivoINI & My.Settings.File_IniApp).ToString <> "" Then
            Hachura_E = ModFramework.Galravan_GetCfg("SPDA",
                                "Hachura",
                                ArquivoINI & My.Settings.File_IniApp)
        End If

        ' The indexes go into the text boxes first because the tinting below reads them back from
        ' the boxes, not from the variables.
        txtColor1.Text = LayerColorVisE.ToString
        txtColor2.Text = LayerColorVisF.ToString
        txtColorA.Text = LayerColorVisA.ToString
        txtLayerE.Text = LayerNameVisE
        txtLayerF.Text = LayerNameVis
        txtLayerA.Text = LayerNameVisA

        txtHachura.Text = Hachura_E
        txtHachuraArea.Text = HachuraArea

        'FIM TESTE
        '------------------------------------------------

        Dim cor1 As Autodesk.AutoCAD.Colors.Color = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, Convert.ToInt16(txtColor1.Text))
        ' Each box's text is parsed as Int16 and turned into an AutoCAD index color, whose
        ' ColorValue gives the RGB used for tinting. Text that IsNumeric accepted but Int16
        ' parsing rejects, such as 1.5, throws here, and with no Try the exception leaves the Load
        ' handler.
        Dim cor2 As Autodesk.AutoCAD.Colors.Color = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, Convert.ToInt16(txtColor2.Text))
        Dim cor3 As Autodesk.AutoCAD.Colors.Color = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, Convert.ToInt16(txtColorA.Text))

        Dim _cor1 As System.Drawing.Color = cor1.ColorValue
        Dim _cor2 As System.Drawing.Color = cor2.ColorValue
        Dim _cor3 As System.Drawing.Color = cor3.ColorValue

        ' Tinting the boxes here gives the same look SelectColorCad gives after a pick, so each
        ' box shows its stored color when the form opens.
        txtColor1.BackColor = _cor1
        txtColor2.BackColor = _cor2
        txtColorA.BackColor = _cor3


        '--------------------------------------------------
        Return True

    End Function

End Class
