' Lets the user pick and order the columns of a material list, then writes that list out in one of
' several forms: a delimited text file for a drawing layout, the same format saved through a
' RichTextBox, a report built with the reporting library, or a spreadsheet filled by Excel
' automation. On load, the option chosen on frm_ListaMat selects a pipe-separated settings list of
' "description@field" pairs. The descriptions fill lstInicial, and the same list later maps each
' chosen description back to a column name. The add and remove buttons move entries between
' lstInicial and lstOrdem, and the order of lstOrdem becomes the output column order. Every output
' reads its rows from the shared report table, which must be assigned through DataTable_Report
' before the form loads.
Imports System.Data
Imports System.Data.SqlClient
Imports Galravan.Library.Log
Imports Galravan.Library.Relato

Public Class frmEscolha
    Dim LibError As LibraryError
    ''' <summary>
    ''' Untyped holder for the split settings entries, filled in Load; FillLstOptions and
    ''' ReturnFieldDb both read it, so they depend on Load having run first.
    ''' </summary>
    Dim ArrayInfo

    Private DtPrint As New DataTable
    ''' <summary>
    ''' The backing fields below are Shared, so a report type or table set through the properties
    ''' belongs to the class and stays visible to any later instance of this form until it is
    ''' replaced.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmEscolha"
    Private Shared mVar_TypeReport As String = ""
    Private Shared mVar_DataTable_Report As DataTable

    Public Sub New()
        InitializeComponent()
        LibError = New LibraryError
    End Sub


    Property TypeReport() As String
        Get
            Return mVar_TypeReport
        End Get
        Set(ByVal _Value As String)
            mVar_TypeReport = _Value
        End Set
    End Property
    ''' <summary>
    ''' The rows read from this table must carry the columns named by the settings list and the
    ''' fixed names used below (COMPDES, UNIDADE, QUANT, PRECOUNT, PRECO, INSUDES, UNITDES, INSUQTE,
    ''' INSUPREC); a missing column raises inside the caller's Try.
    ''' </summary>
    Property DataTable_Report() As DataTable
        Get
            Return mVar_DataTable_Report
        End Get
        Set(ByVal _Value As DataTable)
            mVar_DataTable_Report = _Value
        End Set
    End Property

    ''' <summary>
    ''' Writes the layout file; on success that path also closes this form and the two calling
    ''' forms.
    ''' </summary>
    Private Sub btnInsertTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertTable.Click
        FormataPrintLayout4()
    End Sub

    Private Sub btnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddItem.Click
        If lstInicial.SelectedItems.Count <= 0 Then
            MsgBox("Selecione um item da coluna a ser incluido primeiro !", MsgBoxStyle.Information, "Item não selecionado")
            lstInicial.Focus()
            Exit Sub
        End If
        ' Add runs before Remove because removing the item clears SelectedItem, and Add would then
        ' receive Nothing.
        lstOrdem.Items.Add(lstInicial.SelectedItem)
        lstInicial.Items.Remove(lstInicial.SelectedItem)
    End Sub

    Private Sub btnDelItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelItem.Click
        If lstOrdem.SelectedItems.Count <= 0 Then
            MsgBox("Selecione um item da coluna a ser retirado primeiro !", MsgBoxStyle.Information, "Item não selecionado")
            lstOrdem.Focus()
            Exit Sub
        End If
        ' lstInicial is Sorted, so a returned item goes back to its alphabetical place rather than
        ' to the end.
        lstInicial.Items.Add(lstOrdem.SelectedItem)
        lstOrdem.Items.Remove(lstOrdem.SelectedItem)
    End Sub

    Private Sub frmEscolha_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Diretorio is filled from the install folder when empty, so the config and layout file
        ' paths built from it later still resolve.
        If Diretorio = "" Then
            Diretorio = GetAppInstall()
        End If

        'Verifica se é coluna para insumos ou composições
        If frm_ListaMat.optComp.Checked = True Then
            ArrayInfo = My.Settings.ListPrint_Comp.Split("|")
        ElseIf frm_ListaMat.optIns.Checked = True Then
            ArrayInfo = My.Settings.ListPrint_Insu.Split("|")
        Else
            ArrayInfo = My.Settings.ListPrint_CompInsu.Split("|")
        End If
        ' FillLstOptions reads ArrayInfo, so the list must be chosen first.
        FillLstOptions()
        VerificaTitulo()

        ' Each call adds the ten columns to the same DtPrint, so a second call would fail on
        ' duplicate names; Load is its only caller here.
        CreateDataTable_Print()

        GridView.DataSource = mVar_DataTable_Report
    End Sub
    Private Sub btnReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReport.Click
        Dim objRelatos As New Galravan.Library.Relato.LibraryRelato
        Dim row As DataRow
        Dim dtTable As DataTable
        Dim PathReport As String

        ' FolderReport is placed between the install folder and the file name only when
        ' ExistFolderReport is set.
        If My.Settings.ExistFolderReport = True Then
            PathReport = GetAppInstall() & My.Settings.FolderReport & "\" & My.Settings.NameFileReport
        Else
            PathReport = GetAppInstall() & My.Settings.NameFileReport
        End If


        dtTable = New DataTable
        ' The library supplies the target table. Column lookups on the source rows ignore case
        ' when names are unique, so "CompDes" finds a COMPDES column.
        dtTable = objRelatos.GetTableForReport_Spda("DtRelato")

        ' Five source columns map to Field1, Field2, Field11, Field12 and Field13; the other Field
        ' columns of each new row keep their defaults.
        For Each myRowReport As DataRow In mVar_DataTable_Report.Rows
            row = dtTable.NewRow
            row.Item("Field1") = myRowReport.Item("CompDes")
            row.Item("Field2") = myRowReport.Item("Unidade")
            row.Item("Field11") = myRowReport.Item("Quant")
            row.Item("Field12") = myRowReport.Item("PreCount")
            row.Item("Field13") = myRowReport.Item("Preco")
            dtTable.Rows.Add(row)
        Next

        PathReport = PathReport.ToString.Replace("\\", "\")

        With objRelatos
            .BodyText = "Relatórios personalizados"
            .TitleReport = "Relatórios personalizados"

            If frm_ListaMat.optComp.Checked = True Then
                .DataTitleTable = "Composições"
            ElseIf frm_ListaMat.optIns.Checked = True Then
                .DataTitleTable = "Insumos"
            Else
                .DataTitleTable = "Composições e insumos"
            End If

            .TypeReport = ".rdlc"

            .Dt_Source = dtTable
            ' TableReport uses the same "DtRelato" name that was passed to GetTableForReport_Spda.
            .TableReport = "DtRelato"

            .FillReport_DataSource_DtRelato("Relatorio_LstMaterial")
        End With
        objRelatos = Nothing
    End Sub

    Private Sub btnExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportExcel.Click
        Try
            'Cria pnl
            pnlExport.Visible = True
            pnlExport.Refresh()
            Me.Refresh()

            RelatoExcel()
        Catch ex As Exception

        Finally
            pnlExport.Visible = False
            pnlExport.Refresh()
            Me.Refresh()
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Dim sValue As String = ""

        ' Stores the chosen order, for example "A" then "B" becomes "A|B|", under
        ' ListaMaterial/UltimoPrint in the application ini file; blank entries are skipped.
        For Each item In lstOrdem.Items
            If item.ToString.Trim <> "" Then
                sValue += item & "|"
            End If
        Next

        ' When lstOrdem is empty nothing is written, so any previously stored order remains.
        If sValue <> "" Then
            Call Galravan_SetCfg("ListaMaterial", "UltimoPrint", sValue, Diretorio & My.Settings.FileIniApp)
        End If

        ' The global reference is cleared before disposal, so other code sees that the dialog is
        ' gone.
        frm_Escolha = Nothing
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose()
    End Sub

    Private Sub VerificaTitulo()
        Dim info As String = ""
        ' Reads TITULO from the section named by My.Settings.Secao in projeto.cfg; a blank value
        ' falls back to the default title.
        info = Galravan_GetCfg(My.Settings.Secao, "TITULO", Diretorio & "projeto.cfg")
        If info.ToString.Trim <> "" Then
            txtTitulo.Text = info
        Else
            txtTitulo.Text = "Quantitativo de Materiais"
        End If
    End Sub


    Function CreateDataTable_Print() As DataTable
        With Me.DtPrint
            .Columns.Add("FIELD1", Type.GetType("System.String"))
            .Columns.Add("FIELD2", Type.GetType("System.String"))
            .Columns.Add("FIELD3", Type.GetType("System.String"))
            .Columns.Add("FIELD4", Type.GetType("System.String"))
            .Columns.Add("FIELD5", Type.GetType("System.String"))
            .Columns.Add("FIELD6", Type.GetType("System.String"))
            .Columns.Add("FIELD7", Type.GetType("System.String"))
            .Columns.Add("FIELD8", Type.GetType("System.String"))
            .Columns.Add("FIELD9", Type.GetType("System.String"))
            .Columns.Add("FIELD10", Type.GetType("System.String"))
        End With
        Return Me.DtPrint
    End Function

    Private Sub FillLstOptions()
        Try
            ' Each non-blank entry shows its text before "@", so "Quantidade@QUANT" lists
            ' "Quantidade". The empty element produced by a trailing "|" fails the Trim check and
            ' is skipped.
            For Each item As String In ArrayInfo
                If item.ToString.Trim <> "" Then
                    lstInicial.Items.Add(item.ToString.Split("@")(0))
                End If
            Next
            ' Setting Sorted after filling sorts the existing items and keeps later additions in
            ' order.
            lstInicial.Sorted = True
        Catch ex As Exception
            LibError.CreateErrorGalravan(Nothing, "Restrição de fill de componentes - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmEscolha001", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Has no As clause, so it returns an Object holding True or False.
    ''' </summary>
    Public Function FormataPrintLayout4()
        Dim SWO As System.IO.StreamWriter = Nothing
        Try
            Dim itemFormat As String
            Dim nfl As Long
            Dim fa As String, fla As String

            ' At least two columns are required here; the RichTextBox variant accepts one.
            If lstOrdem.Items.Count <= 1 Then
                MsgBox("Informe ao menos dois campos a serem impressos !", MsgBoxStyle.Information, "Campos não informados")
                lstInicial.Focus()
                Return False
            End If

            If Diretorio = "" Then
                Diretorio = GetAppInstall()
            End If


            'Definindo tipo unico
            fla = ""
            fa = ""
            ' StreamWriter with append set to False overwrites any earlier layout file;
            ' Encoding.Default writes in the system's ANSI code page.
            fa = Diretorio & My.Settings.PrintLayout4
            nfl = FreeFile()
            SWO = New System.IO.StreamWriter(fa, False, System.Text.Encoding.Default)
            With SWO
                ' File layout: the title on the first line, the column descriptions on the second,
                ' then one line per report row.
                .WriteLine(txtTitulo.Text.Trim)

                'Preparando Itens - Valor Descritivo
                itemFormat = ""
                For Each item In lstOrdem.Items
                    ' Matching against the three title settings ignores case; matching entries get
                    ' a "¹" prefix. With items X (equal to Tit_Comp) and Qtd, the line is
                    ' "¹X|Qtd|". Trim removes only spaces, so the trailing "|" stays.
                    If item.ToString.ToLower = My.Settings.Tit_Comp.ToLower Or item.ToString.ToLower = My.Settings.Tit_CompInsu.ToLower Or item.ToString.ToLower = My.Settings.Tit_Insumo.ToLower Then
                        itemFormat += "¹"
                    End If
                    itemFormat += item.ToString & "|"
                Next
                .WriteLine(itemFormat.Trim)

                'Preparando Itens - Valores do banco
                For Each row As DataRow In mVar_DataTable_Report.Rows
                    itemFormat = ""
                    For Each item As String In lstOrdem.Items
                        If item.ToString.ToLower = My.Settings.Tit_Comp.ToLower Or item.ToString.ToLower = My.Settings.Tit_CompInsu.ToLower Or item.ToString.ToLower = My.Settings.Tit_Insumo.ToLower Then
                            ' Each value comes from the column that ReturnFieldDb maps the
                            ' description to. An unmapped description yields "", and row.Item("")
                            ' then raises, which sends control to the Catch below.
                            itemFormat += "¹" & row.Item(ReturnFieldDb(item)) & "|"
                        Else
                            itemFormat += row.Item(ReturnFieldDb(item)) & "|"
                        End If
                    Next
                    .WriteLine(itemFormat.Trim)
                Next

                'Fechando StreamWriter
                SWO.Close()
                SWO = Nothing

            End With

            'Fechando o form
            Me.DialogResult = DialogResult.Cancel
            Me.Dispose()
            If Not frm_ListaMat Is Nothing Then frm_ListaMat.Dispose()
            If Not frm_Inicial Is Nothing Then frm_Inicial.Dispose()

            giReturnDoModal_Class = 2
            Return True
        Catch ex As Exception
            ' SWO is set to Nothing after a normal close, so this only closes a writer left open
            ' by an exception.
            If SWO IsNot Nothing Then SWO.Close()
            LibError.CreateErrorGalravan(Nothing, "Restrição ao carregar as informações para inserção no Dwg - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmEscolha002", False, "", "suporte@empresa.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Produces the same text format without closing any forms, but saves it through the
    ''' RichTextBox as UnicodePlainText (UTF-16) rather than the system code page.
    ''' </summary>
    Public Function FormataPrintLayout4_RDados()
        Try
            If lstOrdem.Items.Count <= 0 Then
                MsgBox("Informe pelo menos um campo a ser impresso !", MsgBoxStyle.Information, "Nenhum campo informado")
                lstInicial.Focus()
                Return False
            End If

            Dim Campos As String = ""
            Dim Codigos As String = ""
            ' The box is reset so each run starts from the title line alone.
            rDados_Codigo.Text = ""
            rDados_Codigo.Text = txtTitulo.Text & vbNewLine

            'Preparando Itens - Valor Descritivo
            For Each item In lstOrdem.Items
                If item.ToString.ToLower = My.Settings.Tit_Comp.ToLower Or item.ToString.ToLower = My.Settings.Tit_CompInsu.ToLower Or item.ToString.ToLower = My.Settings.Tit_Insumo.ToLower Then
                    Campos += "¹"
                End If
                Campos += item.ToString & "|"
            Next
            rDados_Codigo.Text += Campos & vbNewLine

            'Preparando Itens - Valores do banco
            For Each row As DataRow In mVar_DataTable_Report.Rows
                Codigos = ""
                For Each item As String In lstOrdem.Items
                    If item.ToString.ToLower = My.Settings.Tit_Comp.ToLower Or item.ToString.ToLower = My.Settings.Tit_CompInsu.ToLower Or item.ToString.ToLower = My.Settings.Tit_Insumo.ToLower Then
                        Codigos += "¹" & row.Item(ReturnFieldDb(item)) & "|"
                    Else
                        Codigos += row.Item(ReturnFieldDb(item)) & "|"
                    End If
                Next
                rDados_Codigo.Text += Codigos & vbNewLine
            Next

            ' SaveFile replaces the whole file with the current box text.
            rDados_Codigo.SaveFile(Diretorio & My.Settings.PrintLayout4, RichTextBoxStreamType.UnicodePlainText)

            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(Nothing, "Restrição ao carregar as informações para inserção no Dwg - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmEscolha002", False, "", "suporte@empresa.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the text after "@" from the first entry whose text before "@" equals Desc exactly,
    ''' with case counted, so "Quantidade@QUANT" gives "QUANT". With no match it returns "". A
    ''' matching entry without "@" makes index 1 raise, and the Catch also returns "".
    ''' </summary>
    Function ReturnFieldDb(ByVal Desc As String) As String
        Dim ret As String = ""
        Try
            For Each item As String In ArrayInfo
                If item.ToString.Trim <> "" Then
                    If item.ToString.Split("@")(0) = Desc Then
                        ret = item.ToString.Split("@")(1)
                        Exit For
                    End If
                End If
            Next
            Return ret
        Catch ex As Exception
            LibError.CreateErrorGalravan(Nothing, "Restrição de consulta de campos  " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", False)
            Return ""
        End Try
    End Function
    

    ''' <summary>
    ''' Returns an Object: "" when the template copy fails, False when there are no rows or on
    ''' error, and True when the export finishes.
    ''' </summary>
    Public Function RelatoExcel()
        Dim objView As DataView
        Dim iLin As Integer
        Dim iCol As Integer

        Dim dtMat_Copy As New DataTable
        Dim PathCopy As String = ""
        Dim opt As String = "com"

        Try

            ' Only the input option switches to "ins"; the composition and combined modes both
            ' export composition columns.
            If frm_ListaMat.optIns.Checked = True Then opt = "ins"
            Dim XlApp, xlWb As Object
            Dim iCountRow As Integer = 0

            PathCopy = CopyExcelMat()

            If PathCopy = "" Then
                Return ""
            End If

            With Me.mVar_DataTable_Report
                ' This check comes after the copy, so a template copy already exists in the list
                ' folder even when there is nothing to export.
                If .Rows.Count <= 0 Then
                    MsgBox("Não há registros gerados para a lista de material!", MsgBoxStyle.Information, "Lista não existente")
                    Return False
                End If
            End With

            ' A late-bound COM object; if Excel cannot be created, the outer Catch handles it.
            XlApp = CreateObject("Excel.Application")
            With XlApp
                .Workbooks.Open(FileName:=PathCopy, ReadOnly:=False, ignoreReadOnlyRecommended:=True)
                .Caption = "Relatório de lista de materiais. Exportando registros, aguarde..."
                .Visible = True
            End With

            ' Data starts at row 13 of the copied workbook's active sheet.
            iLin = 13
            objView = New DataView(Me.mVar_DataTable_Report)

            For Each row As DataRow In objView.ToTable.Rows
                If opt = "com" Then
                    ' A row with an empty description is skipped, but the jump still reaches iLin
                    ' += 1, so the next record is written one row further down.
                    If row.Item("COMPDES") = "" Then
                        GoTo Next_Rec
                    End If
                Else
                    If row.Item("INSUDES") = "" Then
                        GoTo Next_Rec
                    End If
                End If

                Try
                    For iCol = 1 To 5
                        ' Inserting at each of the five cells shifts existing content in columns 1
                        ' to 5 down one row, keeping the template's lower content below the
                        ' growing data block.
                        XlApp.ActiveSheet.Cells(iLin, iCol).Insert()
                    Next

                    ' Composition rows take COMPDES, UNIDADE, QUANT, PRECOUNT and PRECO; input
                    ' rows take INSUDES, UNITDES, INSUQTE, PRECOUNT and INSUPREC, in columns 1 to
                    ' 5.
                    If opt = "com" Then
                        XlApp.ActiveSheet.Cells(iLin, 1).Value = row.Item("COMPDES")
                        XlApp.ActiveSheet.Cells(iLin, 2).Value = row.Item("UNIDADE")
                        XlApp.ActiveSheet.Cells(iLin, 3).Value = row.Item("QUANT")
                        XlApp.ActiveSheet.Cells(iLin, 4).Value = row.Item("PRECOUNT")
                        XlApp.ActiveSheet.Cells(iLin, 5).Value = row.Item("PRECO")
                    Else
                        XlApp.ActiveSheet.Cells(iLin, 1).Value = row.Item("INSUDES")
                        XlApp.ActiveSheet.Cells(iLin, 2).Value = row.Item("UNITDES")
                        XlApp.ActiveSheet.Cells(iLin, 3).Value = row.Item("INSUQTE")
                        XlApp.ActiveSheet.Cells(iLin, 4).Value = row.Item("PRECOUNT")
                        XlApp.ActiveSheet.Cells(iLin, 5).Value = row.Item("INSUPREC")
                    End If

                Catch ex As Exception

                End Try
Next_Rec:
                iLin += 1
            Next

            ' The caption is restored and the workbook is left open and visible for the user.
            XlApp.Caption = "Relatório de lista de materiais."

            xlWb = Nothing
            XlApp = Nothing
            Return True

        Catch ex As Exception
            ' Error 429 is reported as Excel being unavailable; any other error shows its number
            ' and description.
            If Err.Number = 429 Then
                MsgBox("Ocorrência de erro : " & Err.Number & " - Verifique se o Microsoft Excel se encontra instalado em sua máquina !", MsgBoxStyle.Information, "Erro")
            Else
                MsgBox("Ocorrência de erro : " & Err.Number & " - " & Err.Description, MsgBoxStyle.Information, "Erro")
            End If
            LibError.CreateErrorGalravan(Nothing, "Restrição de geração do arquivo de lista de materiais - ", False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmEscolha005", False, "", "suporte@empresa.example", False)
            Return False
        Finally
            dtMat_Copy = Nothing
        End Try
    End Function

    Public Function CopyExcelMat() As String
        Dim vbFileStatus As String
        Dim PathOrigem As String = GetAppInstall()
        Dim PathDestino As String
        Dim vHora, vMin, vSec As String

        ' The parts are zero-padded to two digits, so different times of day give different
        ' names. CopyFile overwrites a copy that already has the same name.
        vHora = Now.Hour.ToString("00")
        vMin = Now.Minute.ToString("00")
        vSec = Now.Second.ToString("00")

        ' The three parts join into HHmmss, so 9:05:07 gives "090507".
        vHora = vHora & vMin & vSec

        Try

            With My.Computer.FileSystem

                ' The export folder under the install directory is created when missing, so the
                ' copy has somewhere to go.
                If Not .DirectoryExists(PathOrigem & My.Settings.FolderLista) Then
                    .CreateDirectory(PathOrigem & My.Settings.FolderLista)
                End If

                ' Assigning the global means later code also sees "Export" as the project name.
                If ProjectTactual = "" Then
                    ProjectTactual = "Export"
                End If

                PathOrigem = GetAppInstall() & "Materiais.xls"
                ' With project "Obra1" at 09:05:07, the copy is named Materiais_Obra1_090507.xls
                ' inside FolderLista.
                PathDestino = GetAppInstall() & My.Settings.FolderLista & "\Materiais_" & ProjectTactual & "_" & vHora & ".xls"

                ' A missing Materiais.xls template shows a message and returns "", which
                ' RelatoExcel treats as a reason to stop.
                If .FileExists(PathOrigem) Then
                    vbFileStatus = True

                    .CopyFile(PathOrigem, PathDestino, True)

                    vbFileStatus = True
                    PathOrigem = PathDestino
                Else
                    vbFileStatus = False
                    MsgBox("O arquivo de configuração do Excel não foi encontrado! Entre em contato com o suporte técnico ", MsgBoxStyle.Information, "Atenção - Arquivo não encontrado")
                    Return ""
                End If
            End With
            ' The returned path is the copy that RelatoExcel opens.
            Return PathDestino
        Catch ex As Exception
            ' Any file-system error is logged and returns "", the same signal as a missing
            ' template.
            LibError.CreateErrorGalravan(Nothing, "Restrição ao copiar os arquivos relacionados a geração de lista de materiais no Excel - " & ex.Message, False, mvar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmEscolha004", False, "", "suporte@empresa.example", False)
            Return ""
        End Try
    End Function

End Class
