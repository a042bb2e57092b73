' Saves a detail record from the form into the database behind ConnApower, links it to a new
' composition and input, and gets the grid ready to pick more inputs for it. GALRAVAN_SaveDetail
' checks the form, fills in a default drawing if none was given, and works out the class symbol,
' layer and image name. For a new element it runs a chain of inserts and, if any step throws,
' deletes those rows again; for an existing element it only updates the text columns. It then
' mirrors the change into the cached DtAeleBase table. InsertInsumoComp and GetInsumoComp link a
' picked input to the chosen composition and reload gridInsumo from it.
Imports System.Windows.Forms
Imports Galravan.Library
Imports Galravan.Ddi
Imports System
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Geometry
Imports System.Data
Imports System.Data.OleDb
Imports Galravan.CadSolution.Table

Partial Public Class frmDetail
    Inherits System.Windows.Forms.Form

    '**************************************************************************************
    'Rotinas para manipular os dados de detalhamento

    Public Function GALRAVAN_SaveDetail()
        Dim CodEleNew As String
        Dim CodElePCon As String
        Dim CodCompNew As String
        Dim CodInsu As String
        Dim DescCodEle As String
        Dim DescricaoInsu As String
        Dim CodClas As String
        Dim DescSimb As String
        Dim CodLay As String
        Dim CodCor As Integer
        Dim CodEsc As String
        Dim CodLTyp As String
        Dim CodLTWid As Integer
        Dim CodDLine As Integer
        Dim CodTub As String
        Dim DescImg As String = ""
        Dim CmdText As String
        Dim CmdSQLDel As String
        Dim IniDetail As Boolean = True
        Dim CountIns As Integer = 0
        CodEleNew = "" : CodClas = "" : DescCodEle = "" : DescricaoInsu = "" : DescImg = ""
        ' Defaults for the layer, colour, scale, line type, width and line flags; only CodLay can
        ' change below, from an existing element of the same class.
        CodLay = My.Settings.Detail_CodLay_Default : CodCor = 256 : CodEsc = "PAPEL" : CodLTyp = "BYLAYER" : CodLTWid = 0
        CodDLine = 0 : CodTub = ""
        Dim CmdSql As New OleDb.OleDbCommand
        With CmdSql
            .Connection = ConnApower
            .CommandType = CommandType.Text
        End With
        ' OleDb binds "?" markers by position, so each statement below must call AddParam in the
        ' same order as its markers. A Nothing value is sent as an empty string.
        Dim AddParam As Action(Of Object) = Sub(Valor As Object) CmdSql.Parameters.AddWithValue("?", If(Valor, ""))
        Try
            CmdSQLDel = "" : CmdText = "" : DescSimb = "SYM" : CodElePCon = "" : CodCompNew = "" : CodInsu = ""
            ' The business objects are kept in form fields and only created on first use, so later
            ' calls reuse them.
            If AeleBaseBLL Is Nothing Then AeleBaseBLL = New JalriRa.AeleBaseBLL
            If AeleCompBLL Is Nothing Then AeleCompBLL = New JalriRa.AeleCompBLL
            If AeleInsuBLL Is Nothing Then AeleInsuBLL = New JalriRa.AeleInsuBLL
            If AeleClasBLL Is Nothing Then AeleClasBLL = New JalriRa.AeleClasBLL

            'Validar se a Descrição foi informada, efetuarmos a gravação dos dados
            If txtDescricaoDet.Text.Trim = "" Then
                MsgBox("Informe uma descrição válida primeiro para que possa ser salvo os dados relacionados ao detalhamento!", MsgBoxStyle.Information, "Salvar detalhamento")
                txtDescricaoDet.Focus()
                Return False
            End If
            'Validar se realmente quer salvar os dados informados na tela
            If MsgBox("Deseja salvar os dados relacionados ao detalhe " + txtDescricaoDet.Text + "?", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then
                Return False
            End If
            ' With no picture, the default detail DWG from the settings folder is placed in
            ' txtDwgPath, so the image step below still finds a file and gets an image name. The
            ' PNG preview is loaded only if that file is there too.
            If PicDetailCad.Image Is Nothing Then
                MsgBox("Não foi informado uma imagem para o detalhamento. Será atribuido o DWG padrão de detalhes para o mesmo. Se desejar, você poderá depois alterar o DWG!", MsgBoxStyle.Information, "Dwg padrão informado")
                If My.Computer.FileSystem.FileExists(Diretorio + My.Settings.Folder_Dwg + "\" + My.Settings.Detail_BlockDefault.ToString) = True Then
                    txtDwgPath.Text = Diretorio + My.Settings.Folder_Dwg + "\" + My.Settings.Detail_BlockDefault.ToString
                    If My.Computer.FileSystem.FileExists(Diretorio + My.Settings.Folder_Dwg + "\" + My.Settings.Detail_BlockDefaultPng.ToString) = True Then
                        PicDetailCad.Image = Image.FromFile(IO.Path.GetFullPath(Diretorio + My.Settings.Folder_Dwg + "\" + My.Settings.Detail_BlockDefaultPng.ToString))
                    End If
                End If
            End If

            'Carrego o DtAeleBase se estiver vazio
            If DtAeleBaseFull Is Nothing = False Then
                If DtAeleBaseFull.Rows.Count <= 0 Then
                    DtAeleBaseFull = Nothing
                End If
            End If
            If DtAeleBaseFull Is Nothing Then
                With AeleBaseBLL
                    .CODELE = ""
                    .CODCLAS = ""
                    DtAeleBaseFull = .S_sp_AeleBase
                End With
            End If

            CodClas = cboClasse.SelectedValue
            If DtAeleClas Is Nothing = False Then
                If DtAeleClas.Rows.Count <= 0 Then
                    DtAeleClas = Nothing
                End If
            End If
            ' The class table is cached the same way. It is used to read the symbol suffix of the
            ' class chosen in cboClasse.
            If DtAeleClas Is Nothing Then
                AeleClasBLL.CODCLAS = ""
                DtAeleClas = AeleClasBLL.S_sp_AeleClas
            End If
            Dim DvClas As DataView
            DvClas = New DataView(DtAeleClas)
            DvClas.RowFilter = AeleClasBLL._CODCLAS + " = '" + CodClas + "'"
            If DvClas.ToTable.Rows.Count > 0 Then
                DescSimb = DvClas.ToTable.Rows(0).Item(AeleClasBLL._CLASPCON)
            End If
            ' DescSimb becomes part of a table name further down, so a class with no CLASPCON
            ' value falls back to "SYM", which gives AELEPConSYM.
            If DescSimb = "" Then DescSimb = "SYM"
            ' An empty txtCodEleSel means a new element: its code comes from the next-code query.
            ' Otherwise the typed code is used and IniDetail goes to False, so only an update is
            ' run.
            If txtCodEleSel.Text = "" Then
                'Pesquiso o próximo registro de acordo com a última sequência
                CodEleNew = AeleBaseBLL.S_sp_AeleBase_NextCodEle
                'LOCALIZAR A CLASSE RELACIONADA COM O último símbolo utilizado para atribuir o Código de Layer e a Camada
                Dim DtAeleBaseLast As DataRow()
                ' The first cached element of the same class supplies the layer code. When the
                ' class has no elements yet, the default from the settings stays.
                DtAeleBaseLast = DtAeleBaseFull.Select("CodClas = '" + CodClas + "'")
                If DtAeleBaseLast.Count > 0 Then
                    CodLay = DtAeleBaseLast(0).Item(AeleBaseBLL._CODLAY).ToString
                End If
            Else
                CodEleNew = txtCodEleSel.Text
                'VERIFICAR SE O INCLUSÃO OU ATUALIZAÇÃO DO CÓDIGO DO ELEMENTO
                IniDetail = False
            End If
            ' Commas become dots and single quotes become acute accents in both descriptions
            ' before they are stored.
            DescCodEle = txtDescRes.Text.ToString.Replace(",", ".").Replace("'", "´")
            DescricaoInsu = txtDescricaoDet.Text.ToString.Replace(",", ".").Replace("'", "´")
            'Validar se existe a imagem colocada, caso não exista atribuir o padrão
            If My.Computer.FileSystem.FileExists(txtDwgPath.Text.ToString) = True Then
                Dim Extension As String = My.Computer.FileSystem.GetFileInfo(txtDwgPath.Text).Extension
                Dim TempImg As String = My.Computer.FileSystem.GetFileInfo(txtDwgPath.Text).Name
                TempImg = TempImg.ToString.Replace(Extension, "")
                'Verifico se já contem a imagem na pasta de imagens, caso não esteja, copio a imagem
                If txtDwgPath.Text.ToString.ToLower.Contains((Diretorio + My.Settings.Folder_Dwg).ToString.ToLower) = True Then
                    DescImg = TempImg
                Else
                    'Analizo se o arquivo já existe, se já existir, proceder com um novo nome
                    If My.Computer.FileSystem.FileExists(Diretorio + My.Settings.Folder_Dwg + "\" + TempImg + Extension) = True Then
                        ' If the name is taken, the current minute and second are added to it, so
                        ' "det" at 10:05:09 becomes "det_59".
                        TempImg = TempImg + "_" + Now.Minute.ToString + Now.Second.ToString
                    End If
                    My.Computer.FileSystem.CopyFile(txtDwgPath.Text, Diretorio + My.Settings.Folder_Dwg + "\" + TempImg + Extension, True)
                    DescImg = TempImg
                End If
            End If

            'Gravando o código do insumo
            If IniDetail = True Then

                CmdText = "Insert Into TOBJ Values (?)"
                With CmdSql
                    .CommandText = CmdText
                    .Parameters.Clear()
                    AddParam(CodEleNew)
                    .ExecuteNonQuery()
                End With
                ' Twelve markers match the twelve AddParam calls below. ID is always written as 0.
                CmdText = "Insert Into AeleBase (ID, CODELE, CODCLAS, ELEMENU, ELELEG, ELENOME, CODLAY, ELECOR, ELEESC, ELELTYPE, ELELTWID, ELEDLINE, CODTUB) Values " + _
                            "(0, ?, ?, ?, ?, ?, ?, ?, ?, " + _
                            "?, ?,  ?,  ?)"
                With CmdSql
                    .CommandText = CmdText
                    .Parameters.Clear()
                    AddParam(CodEleNew)
                    AddParam(CodClas)
                    AddParam(DescCodEle)
                    AddParam(DescricaoInsu)
                    AddParam(DescImg)
                    AddParam(CodLay)
                    AddParam(CStr(CodCor))
                    AddParam(CodEsc)
                    AddParam(CodLTyp)
                    AddParam(CodLTWid)
                    AddParam(CodDLine)
                    AddParam(CodTub)
                    .ExecuteNonQuery()
                End With
                'Agora, atribuir o insumo de descrição no detalhamento, para permitir a montagem do MDL
                CodCompNew = AeleCompBLL.S_sp_AeleComp_NextCodComp
                CmdText = "Insert Into AeleComp (CODCOMP, COMPDES, COMPVOLF) Values " + _
                          "(?, ?, 'D')"
                With CmdSql
                    .CommandText = CmdText
                    .Parameters.Clear()
                    AddParam(CodCompNew)
                    AddParam(DescricaoInsu)
                    .ExecuteNonQuery()
                End With
                'Agora, a Relação do insumo com a composição
                CodInsu = AeleInsuBLL.S_sp_AeleInsu_NextCod_CodInsu
                CmdText = "Insert Into AeleInsu (CODINSU, INSUDES, CODUNIT) Values " + _
                          "(?, ?, '0003')"
                With CmdSql
                    .CommandText = CmdText
                    .Parameters.Clear()
                    AddParam(CodInsu)
                    AddParam(DescricaoInsu)
                    .ExecuteNonQuery()
                End With
                CmdText = "Insert Into AeleConj (CODCOMP, CODINSU, INSUQTE) Values " + _
                          "(?, ?, 1)"
                With CmdSql
                    .CommandText = CmdText
                    .Parameters.Clear()
                    AddParam(CodCompNew)
                    AddParam(CodInsu)
                    .ExecuteNonQuery()
                End With
                'E a relação do código existente com a nova composição vinculada
                CmdText = "Insert Into AELEPCon" + DescSimb + " (ID, CODELE, CODCOMP) Values " + _
                          "(0, ?, ?)"
                With CmdSql
                    .CommandText = CmdText
                    .Parameters.Clear()
                    AddParam(CodEleNew)
                    AddParam(CodCompNew)
                    .ExecuteNonQuery()
                End With

            Else
                'Já está cadastrado, portanto vamos apenas atualizar o registro
                CmdText = "Update AeleBase Set ELEMENU = ?, ELELEG = ?, ELENOME = ?"
                CmdText = CmdText + " Where CodEle = ?"
                With CmdSql
                    .CommandText = CmdText
                    .Parameters.Clear()
                    AddParam(DescCodEle)
                    AddParam(DescricaoInsu)
                    AddParam(DescImg)
                    AddParam(CodEleNew)
                    .ExecuteNonQuery()
                End With
            End If

            'Executa a inclusão ou a gravação dos dados
            Dim DtAeleBaseRow As DataRow
            ' The cached DtAeleBase is updated by hand so the list refresh below shows the change
            ' without querying the database again.
            If IniDetail = True Then
                DtAeleBaseRow = DtAeleBase.NewRow
                DtAeleBaseRow("ID") = 0
                DtAeleBaseRow("CODELE") = CodEleNew
                DtAeleBaseRow("CODCLAS") = CodClas
                DtAeleBaseRow("CODLAY") = CodLay
                DtAeleBaseRow("ELECOR") = CodCor
                DtAeleBaseRow("ELEESC") = CodEsc
                DtAeleBaseRow("ELELTYPE") = CodLTyp
                DtAeleBaseRow("ELELTWID") = CodLTWid
                DtAeleBaseRow("ELEDLINE") = CodDLine
                DtAeleBaseRow("CODTUB") = CodTub
                DtAeleBaseRow("CodGrp") = cboGrupo.SelectedValue
                ' EhConsultaDetalhe is False while txtCodEleSel gets the new code, which makes the
                ' next save an update. The Finally block sets it back to True.
                EhConsultaDetalhe = False
                txtCodEleSel.Text = CodEleNew
                EhConsultaDetalhe = False
            Else
                ' The first cached row with this code is edited. If there is no such row, the
                ' indexing throws and the Catch returns False; no rollback runs, because IniDetail
                ' is False.
                DtAeleBaseRow = DtAeleBase.Select("CodEle = '" + CodEleNew + "'")(0)
                DtAeleBaseRow.BeginEdit()
            End If
            DtAeleBaseRow("ELEMENU") = DescCodEle
            DtAeleBaseRow("ELELEG") = DescricaoInsu
            DtAeleBaseRow("ELENOME") = DescImg
            If IniDetail = True Then
                DtAeleBase.Rows.Add(DtAeleBaseRow)
            Else
                DtAeleBaseRow.EndEdit()
            End If

            'Faço o refresh do Dataview
            GALRAVAN_FilterClassDetail()
            Return True
        Catch ex As System.Exception
            ' Rollback runs only for a new element. Codes not reached before the failure are still
            ' empty strings, so their deletes are sent with empty values.
            If IniDetail = True Then
                LibError.CreateErrorGalravan(ex, "Restrição ao salvar as informações do detalhamento - " + ex.Message.ToString, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", False)
                ' Any failure in the deletes is caught here and logged, so the method still
                ' returns False and never throws.
                Try
                    'Executar um RollBack dos dados gravados
                    If CmdSql Is Nothing Then CmdSql = New OleDb.OleDbCommand
                    CmdSQLDel = ""
                    CmdSQLDel = "Delete * From AeleConj Where CODCOMP = ? And CODINSU = ?"
                    With CmdSql
                        .CommandText = CmdSQLDel
                        .CommandType = CommandType.Text
                        .Connection = ConnApower
                        .Parameters.Clear()
                        AddParam(CodCompNew)
                        AddParam(CodInsu)
                        .ExecuteNonQuery()
                        CmdSQLDel = "Delete * From AeleInsu Where CodInsu = ?"
                        .CommandText = CmdSQLDel
                        .Parameters.Clear()
                        AddParam(CodInsu)
                        .ExecuteNonQuery()
                        CmdSQLDel = "Delete * From AeleComp Where CodComp = ?"
                        .CommandText = CmdSQLDel
                        .Parameters.Clear()
                        AddParam(CodCompNew)
                        .ExecuteNonQuery()
                        CmdSQLDel = "Delete * From AelePConSym Where CodEle = ?"
                        .CommandText = CmdSQLDel
                        .Parameters.Clear()
                        AddParam(CodEleNew)
                        .ExecuteNonQuery()
                        CmdSQLDel = "Delete * From AeleBase Where CodEle = ?"
                        .CommandText = CmdSQLDel
                        .Parameters.Clear()
                        AddParam(CodEleNew)
                        .ExecuteNonQuery()
                        CmdSQLDel = "Delete * From TObj Where CodEle = ?"
                        .CommandText = CmdSQLDel
                        .Parameters.Clear()
                        AddParam(CodEleNew)
                        .ExecuteNonQuery()
                    End With
                Catch exR As System.Exception
                    LibError.CreateErrorGalravan(ex, "Restrição ao executar o RollBack das informações do detalhamento - " + ex.Message.ToString, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", False)
                End Try
            End If
            Return False
        Finally
            ' Runs on every exit, including the early returns and the error path, so the command
            ' is always released and the flag restored.
            CmdSql = Nothing
            EhConsultaDetalhe = True
        End Try
    End Function
    ''' <summary>
    ''' RetornoSelecao must be "code|description", for example "0045|Cable" gives input 0045 shown
    ''' as Cable. Without a "|", Split(...)(1) throws and the Catch returns False.
    ''' </summary>
    Public Function InsertInsumoComp(ByVal RetornoSelecao As String)
        'Verificar se já existe alguém selecionado
        Try
            ' Nothing is linked unless a selection value was set beforehand. The Finally block
            ' clears it, so each selection can be used only once.
            If ModFramework2017.ValorSelecionado Is Nothing = True Then
                Return False
            ElseIf ModFramework2017.ValorSelecionado.ToString.Trim = "" Then
                Return False
            End If
            Dim CodInsu As String = RetornoSelecao.ToString.Split("|")(0)
            Dim DescSel As String = RetornoSelecao.ToString.Split("|")(1)
            If MsgBox("Deseja relacionar o insumo " + DescSel + " com a composição " + cboComp.Text, MsgBoxStyle.YesNo, "Relacionar insumo") = MsgBoxResult.No Then
                Return False
            End If
            'Insere o registro
            Dim CodComp As String
            Dim RetInsert As Object
            CodComp = cboComp.SelectedValue
            ' AeleConjBLL is not created here and is set to Nothing afterwards, so the caller must
            ' assign it before each call. If it is Nothing, the With block throws and the method
            ' returns False.
            With AeleConjBLL
                .CODCOMP = CodComp
                .CODINSU = CodInsu
                .INSUQTE = 1
                RetInsert = .IU_sp_AeleConj
            End With
            ' The grid is reloaded only when the insert reports success.
            If RetInsert Then
                GetInsumoComp()
            End If
            AeleConjBLL = Nothing
            Return True
        Catch ex As System.Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações dos símbolos - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDetail008", True, "", "suporte@empresa.example", False)
            Return False
        Finally
            ModFramework2017.ValorSelecionado = Nothing
        End Try
    End Function
    ''' <summary>
    ''' The grid is emptied first, so it stays blank when no numeric composition is chosen.
    ''' </summary>
    Public Function GetInsumoComp()
        gridInsumo.DataSource = Nothing
        If cboComp.SelectedValue Is Nothing = True Then
            Return False
        ElseIf IsNumeric(cboComp.SelectedValue) = False Then
            Return False
        End If
        DtAeleInsu = Nothing
        DtAeleInsu = New DataTable
        If AeleInsuBLL Is Nothing Then AeleInsuBLL = New JalriRa.AeleInsuBLL
        AeleInsuBLL.CODCOMP = cboComp.SelectedValue
        AeleInsuBLL.CODINSU = ""
        DtAeleInsu = AeleInsuBLL.S_sp_AeleInsu_Comp
        gridInsumo.DataSource = DtAeleInsu
        ' The result is assumed to have at least six columns. Only column 1 (input) and column 5
        ' (quantity) stay visible, with new headers.
        With gridInsumo
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Insumo"
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(4).Visible = False
            .Columns(5).HeaderText = "Qtd"
        End With
        Return True
    End Function
End Class
