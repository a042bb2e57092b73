' Partial form code for a configuration dialog that checks text characters, stops the form from
' closing until a shared flag allows it, and trims file paths and over-wide control text.
' SetValueCFG saves the form's choices to three settings files and swaps the menu file when the
' menu style changes. GetValueTable_Config fills the shared DtConfigTable with default
' table-layout rows, then calls FillLstLayout, which filters those rows by layout type into
' lstLayout. The table has no columns or rows until GetValueTable_Config runs, so FillLstLayout
' returns False before that.
Partial Friend Class frmConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SetValueCFG normalizes this box's text and writes it back into the control before saving it,
    ''' so the user sees the cleaned range afterwards.
    ''' </summary>
    Public WithEvents txtFaixaDisjuntor As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Scans the string from its last character to its first and returns False at the first
    ''' character code that GALRAVAN_sGetLayerValidCaracters rejects. After an error it shows error
    ''' 2026 and returns the Boolean default, False.
    ''' </summary>
    Function VerificaCaracteres(ByRef sCampo As String) As Boolean
        On Error GoTo erro

        Dim iTam, i As Short
        Dim CodChar As Short

        ' An empty string counts as valid and skips the library check.
        If Len(sCampo) = 0 Then Return True

        iTam = Len(sCampo)
        For i = 1 To iTam
            ' Takes the i-th character from the right: for "AB", i=1 gives Left("AB",2)="AB" and
            ' then "B", and i=2 gives Left("AB",1)="A".
            CodChar = Asc(Strings.Right(Strings.Left(sCampo, Len(sCampo) + 1 - i), 1))
            If Not GALRAVAN_Library.GALRAVAN_sGetLayerValidCaracters(CodChar) Then Return False

        Next

        Return True
erro:
        GALRAVAN_Library.GALRAVAN_ShowError(Err, "2026", False)

    End Function

    ''' <summary>
    ''' Frees the resource message first, then cancels any close, whatever its reason, while
    ''' gbReadyToClose is False.
    ''' </summary>
    Private Sub frmConfig_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo erro

        APWR_Library.APWR_FreeResourceMessage()
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' Other code must set gbReadyToClose to True before the form can actually close.
        Cancel = Not GALRAVAN_Library.gbReadyToClose
        eventArgs.Cancel = Cancel

        Exit Sub
erro:

        GALRAVAN_Library.GALRAVAN_ShowError(Err, "1989", True)

    End Sub    'Form Close

    'Retorna o caminho de um path completo de arquivo
    Function RetornaCaminhoArquivo(ByRef NomeArquivo As String) As String
        ' Returns the folder part of a full file name, lowercased and without its trailing
        ' backslash. After an error it shows error 2027 and returns Nothing.
        On Error GoTo erro
        Dim i As Short
        Dim varTemporario As String

        i = 0
        varTemporario = NomeArquivo
        ' Drops characters from the end until the last one is a backslash. "C:\Dir\File.txt"
        ' shrinks to "C:\Dir\". Only "\" counts as a separator, so a name with none shrinks to ""
        ' and the function returns "".
        Do While varTemporario <> "" And UCase(Strings.Left(Strings.Right(VarTemporario, 1), 1)) <> "\"
            i = i + 1
            VarTemporario = Strings.Left(VarTemporario, Len(VarTemporario) - 1)
        Loop
        If VarTemporario <> "" Then
            ' Removes the trailing backslash and lowercases, so "C:\Dir\" gives "c:\dir".
            RetornaCaminhoArquivo = LCase(Strings.Left(VarTemporario, Len(VarTemporario) - 1))
        Else
            RetornaCaminhoArquivo = ""
        End If


        Exit Function
erro:

        GALRAVAN_Library.GALRAVAN_ShowError(Err, "2027", False)

    End Function

    ''' <summary>
    ''' Shortens a late-bound control's Text with a trailing "..." while its Width exceeds iLargura,
    ''' then sets Width to iLargura. The object must expose Width and Text. The loop ends only when
    ''' Width falls as Text shrinks, as with an auto-sized control.
    ''' </summary>
    Function AlteraConteudoObjeto(ByRef oObjeto As Object, ByRef iLargura As Short) As String
        On Error GoTo erro

        Dim sConteudoFinal As String
        Dim conteudo
        Dim ConteudoAAlterarTamanho
        While oObjeto.Width > iLargura
            ' When the text already ends in "...", removing four characters drops the ellipsis
            ' plus one real character, so each pass shortens it by one. "ABCDEF" becomes
            ' "ABCDE...", then "ABCD...".
            If Strings.Right(oObjeto.Text, 3) = "..." Then
                ConteudoAAlterarTamanho = Strings.Left(oObjeto.Text, Len(oObjeto.Text) - 4)
            Else
                ConteudoAAlterarTamanho = Strings.Left(oObjeto.Text, Len(oObjeto.Text) - 1)
            End If
            oObjeto.Text = ConteudoAAlterarTamanho & "..."
            conteudo = oObjeto.Text
        End While
        sConteudoFinal = CStr(oObjeto.Text)
        oObjeto.Width = iLargura
        AlteraConteudoObjeto = sConteudoFinal
        Exit Function
erro:

        GALRAVAN_Library.GALRAVAN_ShowError(Err, "2028", False)

    End Function
    ''' <summary>
    ''' Writes the form to three files. The drawing table, diagram and legend sections go to
    ''' FullPath_Current, the menu and palettes go to DrateVio.cfg, and validation, breaker range,
    ''' profiles and online checking go to Iniapp.ini. Every path that completes returns True.
    ''' </summary>
    Public Function SetValueCFG(ByVal FullPath_Current As String) As Object

        ' Nothing assigns this variable, so SISTEMAPADRAO is always saved as an empty string.
        Dim sAutoCADVersion As String = ""
        Dim sAppDataLocation As String = ""

        ' The install folder is read once and reused for DrateVio.cfg and every menu file path
        ' below.
        sAppDataLocation = GALRAVAN_Library.GetAppInstall()


        ' Each call passes section, key, value and target file. The color and linetype labels'
        ' Text is saved exactly as shown.
        GALRAVAN_Library.Galravan_SetCfg(SecaoDimens, "CONCESSIONARIA", CStr(cbdConcesUtil.SelectedValue), FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoDimens, "SISTEMAPADRAO", sAutoCADVersion, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoDimens, "COR_TIT", labCorTitDimens.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoDimens, "COR_CAB", labCorCabDimens.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoDimens, "COR_TEXT", labCorTxtDimens.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoDimens, "COR_BORDA", labCorBorDimens.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoDimens, "TIPOLINHA_TIT", labTLinTitDimens.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoDimens, "TIPOLINHA_CAB", labTLinCabDimens.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoDimens, "TIPOLINHA_TEXT", labTLinTxtDimens.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoDimens, "TIPOLINHA_BORDA", labTLinBorDimens.Text, FullPath_Current)


        ' The materials table uses the same key names as the dimensions table, so only the section
        ' name keeps their values apart.
        GALRAVAN_Library.Galravan_SetCfg(SecaoMateriais, "COR_TIT", labCorTitMat.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoMateriais, "COR_CAB", labCorCabMat.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoMateriais, "COR_TEXT", labCorTxtMat.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoMateriais, "COR_BORDA", labCorBorMat.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoMateriais, "TIPOLINHA_TIT", labTLinTitMat.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoMateriais, "TIPOLINHA_CAB", labTLinCabMat.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoMateriais, "TIPOLINHA_TEXT", labTLinTxtMat.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoMateriais, "TIPOLINHA_BORDA", labTLinBorMat.Text, FullPath_Current)

        ' The single-line diagram and the legend each store one color and one linetype.
        GALRAVAN_Library.Galravan_SetCfg(SecaoUnifilar, "COR", labCorUnif.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoUnifilar, "TIPOLINHA", labTLinUnif.Text, FullPath_Current)

        GALRAVAN_Library.Galravan_SetCfg(SecaoLegenda, "COR", labCorLeg.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoLegenda, "TIPOLINHA", labTLinLeg.Text, FullPath_Current)

        ' The demand table stores title, border and text settings only, with no header keys.
        GALRAVAN_Library.Galravan_SetCfg(SecaoDemanda, "COR_TIT", labCorTitCalcDemanda.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoDemanda, "COR_BORDA", labCorBorCalcDemanda.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoDemanda, "COR_TEXT", labCorTxtCalcDemanda.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoDemanda, "TIPOLINHA_TIT", labTLinTitCalcDemanda.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoDemanda, "TIPOLINHA_BORDA", labTLinBorCalcDemanda.Text, FullPath_Current)
        GALRAVAN_Library.Galravan_SetCfg(SecaoDemanda, "TIPOLINHA_TEXT", labTLinTxtCalcDemanda.Text, FullPath_Current)

        ' The menu and palette choices go to DrateVio.cfg in the install folder, not to
        ' FullPath_Current. The path is built by plain concatenation, so GetAppInstall must return
        ' a folder ending in a separator.
        GALRAVAN_Library.Galravan_SetCfg(SecaoGeneral, "MENU", CStr(cboEstiloMenu.SelectedIndex), sAppDataLocation & "DrateVio.cfg")
        GALRAVAN_Library.Galravan_SetCfg(SecaoGeneral, "PALETTEPROJ", CStr(cboPaletteProj.SelectedIndex), sAppDataLocation & "DrateVio.cfg")
        GALRAVAN_Library.Galravan_SetCfg(SecaoGeneral, "PALETTEQDC", CStr(cboPaletteQuadro.SelectedIndex), sAppDataLocation & "DrateVio.cfg")

        ' Menu files are swapped only when the selected index, as text, differs from MenuTactual.
        ' Index 0 changes nothing, index 1 copies mnu_New over mnu_Tactual, and any other index,
        ' including -1 for no selection, copies mnu_Old.
        If MenuTactual <> CStr(cboEstiloMenu.SelectedIndex) Then
            With My.Computer.FileSystem
                Select Case cboEstiloMenu.SelectedIndex
                Case 0
                    'S DO NOTHING

                Case 1
                    'NEW MENU   
                    If .FileExists(sAppDataLocation & mnu_New) Then
                        ' If the source menu file is missing, nothing is deleted or copied and the
                        ' current menu stays. The old target is deleted before the copy, and
                        ' DoEvents runs between the two steps.
                        If .FileExists(sAppDataLocation & mnu_Tactual) Then
                            .DeleteFile(sAppDataLocation & mnu_Tactual)
                        End If
                        System.Windows.Forms.Application.DoEvents()
                        .CopyFile(sAppDataLocation & mnu_New, sAppDataLocation & mnu_Tactual, True)
                    End If

                Case Else
                    'DEFAULT MENU
                    If .FileExists(sAppDataLocation & mnu_Old) Then
                        If .FileExists(sAppDataLocation & mnu_Tactual) Then
                            .DeleteFile(sAppDataLocation & mnu_Tactual)
                        End If
                        System.Windows.Forms.Application.DoEvents()
                        .CopyFile(sAppDataLocation & mnu_Old, sAppDataLocation & mnu_Tactual, True)
                    End If

                End Select
            End With
        End If

        'SET IN APPDATA LOCATION
        Dim sValValidateFiled As String = ""
        Dim sValValidateSideWall As String = ""
        Dim sAppINILocation As String = ""

        ' ValidateFiled is "T" when the box is checked.
        If ChkFiled.Checked = True Then
            sValValidateFiled = "T"
        Else
            sValValidateFiled = "F"
        End If
        ' This flag is inverted: ValidateSideWall is "T" when ChkCurvaTub is unchecked.
        If ChkCurvaTub.Checked = False Then
            sValValidateSideWall = "T"
        Else
            sValValidateSideWall = "F"
        End If

        ' GetValueTable_Config reads "IniApp.ini" from the same folder. The two names differ only
        ' in case, so they refer to one file on the default Windows file system.
        sAppINILocation = GALRAVAN_Library.GetAppInstall() & "Iniapp.ini"

        GALRAVAN_Library.Galravan_SetCfg("Configuration", "ValidateFiled", sValValidateFiled, sAppINILocation)
        GALRAVAN_Library.Galravan_SetCfg("Configuration", "ValidateSideWall", sValValidateSideWall, sAppINILocation)

        'Atualiza faixa de proteção
        txtFaixaDisjuntor.Text = txtFaixaDisjuntor.Text.Replace(";", "|").Replace("-", "|").Replace("_", "|").Replace("/", "|").Replace("\", "|").Replace("@", "|").Replace("*", "|")
        GALRAVAN_Library.Galravan_SetCfg("DimenQuadro", "FProt", txtFaixaDisjuntor.Text, sAppINILocation)

        Dim sProfValue As String = ""
        ' An empty profile box skips the write, so the value already in the INI file stays rather
        ' than being cleared.
        If txtProfCad.Text <> "" Then
            GALRAVAN_Library.Galravan_SetCfg("Configuration", "Profile_Default", txtProfCad.Text, sAppINILocation)
        End If
        If txtProfPower.Text <> "" Then
            GALRAVAN_Library.Galravan_SetCfg("Configuration", "Profile_App", txtProfPower.Text, sAppINILocation)
        End If
        ' Profile_Active uses "S"/"N", unlike the "T"/"F" used by the other flags in this section.
        If chkProf.Checked = True Then
            sProfValue = "S"
        Else
            sProfValue = "N"
        End If
        GALRAVAN_Library.Galravan_SetCfg("Configuration", "Profile_Active", sProfValue, sAppINILocation)


        Dim sValOnline As String
        If chkOnline.Checked = True Then
            sValOnline = "T"
        Else
            sValOnline = "F"
        End If
        GALRAVAN_Library.Galravan_SetCfg("Configuration", "ValidaOnline", sValOnline, sAppINILocation)

        ' This method has no error handler, so a failed write raises an exception to the caller
        ' instead of returning False.
        Return True

    End Function

    ''' <summary>
    ''' Builds the default table-layout settings in DtConfigTable, shows them for the selected
    ''' layout and loads the PadraoTabela setting. Columns are added unconditionally, so a second
    ''' call on the same table fails at the first Columns.Add. The Catch then reports that failure
    ''' and returns False.
    ''' </summary>
    Public Function GetValueTable_Config() As Object

        Try

            DtConfigTable.Columns.Add("IdFieldTable", GetType(String))
            DtConfigTable.Columns.Add("DesFieldTable", GetType(String))
            DtConfigTable.Columns.Add("ValueFieldTable", GetType(String))
            DtConfigTable.Columns.Add("TypeLayout", GetType(Integer))

            Dim Row As DataRow
            ' The list shows the complete layout (4) unless rdoLayout1 is checked, which selects
            ' the simple layout (1).
            Dim TipoLayout As Integer = 4

            Row = DtConfigTable.NewRow

            If rdoLayout1.Checked = True Then
                TipoLayout = 1
            End If

            Row("IdFieldTable") = "ForeColor_PrintRelatorio1_Titulo"
            Row("DesFieldTable") = "Cor do texto - Título da tabela - Tabela simples"
            ' ValueFieldTable is a String column, so the number is stored as the text "7".
            Row("ValueFieldTable") = 7
            ' Rows with TypeLayout 1 hold the seven simple-table settings, and rows with 4 hold
            ' the nine complete-table settings.
            Row("TypeLayout") = 1
            DtConfigTable.Rows.Add(Row)

            Row = DtConfigTable.NewRow

            Row("IdFieldTable") = "BackGroundColor_PrintRelatorio1_Titulo"
            Row("DesFieldTable") = "Cor de fundo da célula - Título da tabela - Tabela simples"
            Row("ValueFieldTable") = 161
            Row("TypeLayout") = 1
            DtConfigTable.Rows.Add(Row)

            Row = DtConfigTable.NewRow

            Row("IdFieldTable") = "BordaTabela_PrintRelatorio1"
            Row("DesFieldTable") = "Cor da borda da tabela - Tabela simples"
            Row("ValueFieldTable") = 7
            Row("TypeLayout") = 1
            DtConfigTable.Rows.Add(Row)

            Row = DtConfigTable.NewRow

            Row("IdFieldTable") = "EspacoVazio_PrintRelatorio1"
            Row("DesFieldTable") = "Espaçamento da margem - Tabela simples"
            Row("ValueFieldTable") = 2
            Row("TypeLayout") = 1
            DtConfigTable.Rows.Add(Row)

            Row = DtConfigTable.NewRow

            Row("IdFieldTable") = "Estilo_PrintRelatorio1_Titulo"
            Row("DesFieldTable") = "Estilo de texto - Título - Tabela simples"
            Row("ValueFieldTable") = "Standard"
            Row("TypeLayout") = 1
            DtConfigTable.Rows.Add(Row)

            Row = DtConfigTable.NewRow

            Row("IdFieldTable") = "Estilo_PrintRelatorio1_Corpo"
            Row("DesFieldTable") = "Estilo de texto - Corpo da tabela - Tabela simples"
            Row("ValueFieldTable") = "Standard"
            Row("TypeLayout") = 1
            DtConfigTable.Rows.Add(Row)

            Row = DtConfigTable.NewRow

            Row("IdFieldTable") = "BackGroundColor_PrintRelatorio1_Corpo"
            Row("DesFieldTable") = "Cor de fundo da célula - Corpo da tabela - Tabela simples"
            Row("ValueFieldTable") = "None"
            Row("TypeLayout") = 1
            DtConfigTable.Rows.Add(Row)

            Row = DtConfigTable.NewRow

            ' The complete layout adds a header background row and a header text style row that
            ' the simple layout lacks.
            Row("IdFieldTable") = "ForeColor_PrintRelatorio4_Titulo"
            Row("DesFieldTable") = "Cor do texto - Título da tabela - Tabela completa"
            Row("ValueFieldTable") = 7
            Row("TypeLayout") = 4
            DtConfigTable.Rows.Add(Row)


            Row = DtConfigTable.NewRow

            Row("IdFieldTable") = "BackGroundColor_PrintRelatorio4_Titulo"
            Row("DesFieldTable") = "Cor de fundo da célula - Título da tabela - Tabela completa"
            Row("ValueFieldTable") = 161
            Row("TypeLayout") = 4
            DtConfigTable.Rows.Add(Row)

            Row = DtConfigTable.NewRow
            Row("IdFieldTable") = "BackGroundColor_PrintRelatorio4_Cabecalho"
            Row("DesFieldTable") = "Cor de fundo da célula - Cabeçalho da tabela - Tabela completa"
            Row("ValueFieldTable") = 142
            Row("TypeLayout") = 4
            DtConfigTable.Rows.Add(Row)

            Row = DtConfigTable.NewRow

            Row("IdFieldTable") = "BordaTabela_PrintRelatorio4"
            Row("DesFieldTable") = "Cor da borda da tabela - Tabela completa"
            Row("ValueFieldTable") = 7
            Row("TypeLayout") = 4
            DtConfigTable.Rows.Add(Row)

            Row = DtConfigTable.NewRow

            Row("IdFieldTable") = "EspacoVazio_PrintRelatorio4"
            Row("DesFieldTable") = "Espaçamento da margem - Tabela completa"
            Row("ValueFieldTable") = 2
            Row("TypeLayout") = 4
            DtConfigTable.Rows.Add(Row)

            Row = DtConfigTable.NewRow

            Row("IdFieldTable") = "Estilo_PrintRelatorio4_Titulo"
            Row("DesFieldTable") = "Estilo de texto - Título - Tabela completa"
            Row("ValueFieldTable") = "Standard"
            Row("TypeLayout") = 4
            DtConfigTable.Rows.Add(Row)

            Row = DtConfigTable.NewRow

            Row("IdFieldTable") = "Estilo_PrintRelatorio4_SubTitulo"
            Row("DesFieldTable") = "Estilo de texto - Cabeçalho - Tabela completa"
            Row("ValueFieldTable") = "Standard"
            Row("TypeLayout") = 4
            DtConfigTable.Rows.Add(Row)

            Row = DtConfigTable.NewRow

            Row("IdFieldTable") = "Estilo_PrintRelatorio4_Corpo"
            Row("DesFieldTable") = "Estilo de texto - Corpo da tabela - Tabela completa"
            Row("ValueFieldTable") = "Standard"
            Row("TypeLayout") = 4
            DtConfigTable.Rows.Add(Row)

            Row = DtConfigTable.NewRow

            Row("IdFieldTable") = "BackGroundColor_PrintRelatorio4_Corpo"
            Row("DesFieldTable") = "Cor de fundo da célula - Corpo da tabela - Tabela completa"
            Row("ValueFieldTable") = "None"
            Row("TypeLayout") = 4
            DtConfigTable.Rows.Add(Row)

            ' Runs after all sixteen default rows exist and before the list is filled, so the list
            ' reflects the table as it stands after this call.
            LeLayoutTabela()
            FillLstLayout(TipoLayout)
            '// Carrega campos
            Dim gsValPadraoTabela As String = ""

            'Carrega padrao de tabela
            gsValPadraoTabela = CStr(GALRAVAN_Library.Galravan_GetCfg("Layout", "PadraoTabela", GALRAVAN_Library.GetAppInstall() & "IniApp.ini"))

            ' A missing or empty PadraoTabela is written back as "0", so later reads find a value.
            If gsValPadraoTabela = "" Then
                gsValPadraoTabela = "0"
                GALRAVAN_Library.Galravan_SetCfg("Layout", "PadraoTabela", gsValPadraoTabela, GALRAVAN_Library.GetAppInstall() & "IniApp.ini")
            End If

            ' Only "0" checks chkformat. Any other value leaves the box as it was, without
            ' unchecking it.
            If gsValPadraoTabela = "0" Then
                chkformat.Checked = True
            End If

            Return True

        Catch ex As Exception

            ' Any failure, including one after columns or rows were already added, is shown to the
            ' user and turns the result into False.
            MsgBox("Ocorrência de restrição ao carregar as informações de configurações de tabelas - " & ex.Message, MsgBoxStyle.Information, "Restrição de configuração")
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Enables the preview picture for the given layout, then lists that layout's rows in lstLayout
    ''' sorted by description. The comparison with "1" converts types, so any value other than 1
    ''' enables PicLayout4.
    ''' </summary>
    Public Function FillLstLayout(ByVal TypeLayout As Integer) As Object
        Try

            If TypeLayout = "1" Then
                PicLayout1.Enabled = True
                PicLayout4.Enabled = False
            Else
                PicLayout1.Enabled = False
                PicLayout4.Enabled = True
            End If

            ' The pictures are already switched before this check, so they change even when the
            ' method returns False for a missing or empty table.
            If DtConfigTable Is Nothing Then
                Return False
            ElseIf DtConfigTable.Rows.Count <= 0 Then
                Return False
            End If

            Dim dv As DataView = New DataView(DtConfigTable)

            ' With TypeLayout 4 the filter reads "TypeLayout = 4" and keeps the nine
            ' complete-table rows, ordered by DesFieldTable.
            dv.RowFilter = "TypeLayout = " & TypeLayout
            dv.Sort = "DesFieldTable ASC"

            Dim objaenge As New Galravan.Library.Component.LibraryComponent

            With objaenge
                ' The list shows each row's DesFieldTable text and carries its IdFieldTable as the
                ' value.
                .FillListBox(lstLayout, dv.ToTable, "DesFieldTable", "IdFieldTable", False)
            End With
            objaenge = Nothing

            Return True

        Catch ex As Exception

            MsgBox("Ocorrência de restrição ao carregar as informações de configurações de tabelas na lista de visualização - " & ex.Message, MsgBoxStyle.Information, "Restrição de configuração")
            Return False

        End Try

    End Function

End Class
