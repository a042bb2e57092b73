' Lets the user pick an environment and an output type from two lists read through a shared OLE DB
' connection, then export or print a report of drawing objects for the output or input flow. Load
' opens the connection if needed, reads the current work id and fills both lists. Activated
' refills them only when outside code sets UpdateLst_AmbienteSaida back to True. Export gets a
' DataTable from PrintAllObjects_AutomationOut, copies an Excel template into My Documents and
' writes one row per record through COM. Print writes the same rows as a pipe-separated text file
' instead. Disposing any instance closes the shared connection and clears
' ModFramework.frm_SetTSaida.
Imports Galravan.Library.Db
Imports System.Data.OleDb
Imports System.Data
Imports Library_ObviNix
Imports Galravan.Library.Log
Imports Galravan.Library.Component
Imports Galravan.Library.Relato
Imports Microsoft
Imports Galravan.CadSolution
Imports Galravan.CadSolution.Table

''' <summary>
''' Shared fields below are common to every open instance of this form, so one instance's Disposed
''' affects the connection the others use.
''' </summary>
Public Class frmSetTSaida

    '============================================================================================================
    'Variáveis globais para classes   
    '============================================================================================================
    Private LibraryComponent As LibraryComponent
    ''' <summary>
    ''' Created in the constructor, so every Catch block in the form can report through it even if
    ''' Load never ran.
    ''' </summary>
    Private LibraryError As LibraryError
    Private ConnApwr As OleDb.OleDbConnection
    ''' <summary>
    ''' Created on Load, and its TypeDb is set to "APOWER" before any connection is opened through
    ''' it.
    ''' </summary>
    Private LibraryConnection As Galravan.Library.Db.LibraryConnection
    ''' <summary>
    ''' Opened lazily by Load, FillLst_Ambiente and FillLst_TSaida whenever it is Nothing, and
    ''' closed and set to Nothing in Disposed.
    ''' </summary>
    Private Shared Conn As OleDb.OleDbConnection
    Dim LibraryReference As LibraryReference
    ''' <summary>
    ''' Built on the first CreateRsPrint call and reused after that.
    ''' </summary>
    Private Shared LibraryCad As LibraryCad

    '============================================================================================================
    'Variaveis globais
    '============================================================================================================
    Private Shared mVar_NameClass As String = "frmSetAmbiente"
    ''' <summary>
    ''' Starts at 1 and is replaced on Load by LibraryReference.Return_TactualID; it becomes the Id
    ''' filter in the environment query.
    ''' </summary>
    Private Shared IdTactual As Short = 1
    ''' <summary>
    ''' When True, the next Activated event reloads both lists; Load sets it to False, so the
    ''' activation right after loading does not query twice.
    ''' </summary>
    Public UpdateLst_AmbienteSaida As Boolean = True

    'Nome do arquivo de referencia para relato de impressao.
    Public Const FilePrint = "layout4.txt"

    '============================================================================================================
    'Inicializar class de erro
    '============================================================================================================
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.LibraryError = New LibraryError()

    End Sub

    '============================================================================================================
    'Evento ao ativar o formulário
    '============================================================================================================
    Private Sub frmSetTSaida_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' Only runs when a caller has asked for a refresh, so plain focus changes do not hit the
        ' database.
        If UpdateLst_AmbienteSaida Then
            'Resgatando o código do ambiente em que estava selecionado e o banco de dados tsaida.
            Dim ValueSelect_Ambiente As String = Me.lstAmbiente.Text
            ' Both current texts are captured first, because the Fill methods clear the lists and
            ' would lose the selection.
            Dim ValueSelect_TSaida As String = Me.lstTSaida.Text

            'Atualizando o banco de dados
            FillLst_Ambiente()
            ' Both lists are refilled before either selection is restored.
            FillLst_TSaida()

            'Marcando o ambiente selecionado inicialmente.
            If Not ValueSelect_Ambiente.Trim = "" Then
                ' Setting Text selects the item whose display text matches the saved value, if one
                ' still exists after the refill.
                Me.lstAmbiente.Text = ValueSelect_Ambiente
            End If

            'Marcando o banco de dados selecionado inicialmente.
            If Not ValueSelect_TSaida.Trim = "" Then
                ' A blank saved value is skipped, so an empty list keeps its default selection.
                Me.lstTSaida.Text = ValueSelect_TSaida
            End If

            'Atualizando o valor para que não fique atualizando quando não necessário
            UpdateLst_AmbienteSaida = False
        End If

    End Sub

    '============================================================================================================
    'Evento referente ao evendo de dispose do formulário
    '============================================================================================================
    Private Sub frmSetTSaida_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed

        ' The connection is closed only if it exists and is open, so disposing twice or before any
        ' query does not fail.
        If frmSetTSaida.Conn IsNot Nothing Then
            If frmSetTSaida.Conn.State = ConnectionState.Open Then
                frmSetTSaida.Conn.Close()
            End If
        End If
        ' Clearing it makes the next Load or Fill call open a fresh connection instead of reusing
        ' a closed one.
        frmSetTSaida.Conn = Nothing

        ' Clears the module-level reference so other code no longer holds a form that has been
        ' disposed.
        ModFramework.frm_SetTSaida = Nothing
    End Sub

    '============================================================================================================
    'Evento referente ao carregamento do formulário
    '============================================================================================================
    Private Sub frmSetTSaida_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Verificando LibraryConnection
        If LibraryConnection Is Nothing Then
            ' The existing instance is reused if one is already set.
            LibraryConnection = New Galravan.Library.Db.LibraryConnection()
        End If
        ' TypeDb must be set before Galravan_OpenConnectionDB is called below.
        LibraryConnection.TypeDb = "APOWER"

        'Verificando conexão com o banco de dados
        If frmSetTSaida.Conn Is Nothing Then
            ' A connection left open by another instance is reused as is.
            frmSetTSaida.Conn = Me.LibraryConnection.Galravan_OpenConnectionDB()
        End If

        'Verificando libraryref
        If Me.LibraryReference Is Nothing Then
            ' Needed before Return_TactualID is read on the next line.
            Me.LibraryReference = New LibraryReference()
        End If

        'Resgatando o código da obra atual
        IdTactual = LibraryReference.Return_TactualID

        'Preenchendo os dados
        FillLst_Ambiente()
        ' IdTactual has been updated by now, so the environment list is filtered by the current
        ' work.
        FillLst_TSaida()

        ' Desabilitando habilitando atualização
        UpdateLst_AmbienteSaida = False

        'Configurando Fonte
        Dim LibraryComponent As Galravan.Library.Component.LibraryComponent
        ' This local variable hides the class field of the same name, so the field used by the
        ' Fill methods is left untouched.
        LibraryComponent = New LibraryComponent
        ' Fonts are applied to the form held in ModFramework.frm_SetTSaida, not to Me, so that
        ' reference must already point at this form.
        LibraryComponent.ConfigFont_Component(ModFramework.frm_SetTSaida)
        LibraryComponent = Nothing

    End Sub

    '============================================================================================================
    'Seleção de objetos para o TIPO DE SAÍDA no AutoCAD
    '============================================================================================================
    Private Sub btnSelectTSaida_Click(sender As Object, e As System.EventArgs) Handles btnSelectTSaida.Click
        ' The argument "tsaida" selects the output-type mode of SelectionSetInfo.
        SelectionSetInfo("tsaida")
    End Sub
    '============================================================================================================
    'Add Info at objeto selecionado para o AMBIENTE no AutoCAD
    '============================================================================================================
    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click
        ' An empty argument selects the environment mode of the same routine.
        SelectionSetInfo("")
    End Sub

    '============================================================================================================
    'Exportando dados no arquivo Excel
    '============================================================================================================
    Private Sub btnExportar_Click(sender As System.Object, e As System.EventArgs) Handles btnExportar.Click

        'Verificando qual variável de tela o usuário esta selecionando para exportação do relatório.
        Dim RsExport As New DataTable
        ' With the output option checked, True is the first argument to
        ' PrintAllObjects_AutomationOut and the output layout is used; otherwise False and the
        ' input layout.
        If optSaida.Checked = True Then
            RsExport = PrintAllObjects_AutomationOut(True, True)
            ' On success this closes the form itself, through Dispose inside the export method.
            Call ExportExcelOut_Print(RsExport)
        Else
            ' The input flow uses the automacaoIn.xls template through ExportExcelIn_Print.
            RsExport = PrintAllObjects_AutomationOut(False, True)
            Call ExportExcelIn_Print(RsExport)
        End If

    End Sub

    '============================================================================================================
    'Chamada de impressão do relato
    '============================================================================================================
    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click

        'Verificando qual variável de tela o usuário esta selecionando para exportação do relatório.
        Dim RsPrint As DataTable
        ' The test here is on optEntrada, but the mapping matches export: input passes False and
        ' output passes True.
        If optEntrada.Checked = True Then
            RsPrint = PrintAllObjects_AutomationOut(False, True)
            ' PrintRelato writes the text file; its "relato" or "" result is not checked, so the
            ' steps below run either way.
            Call PrintRelato(RsPrint)
        Else
            RsPrint = PrintAllObjects_AutomationOut(True, True)
            Call PrintRelato(RsPrint)
        End If

        'Copiando arquivo de template do relat
        Dim LibraryTable As New LibraryTable
        ' Runs after the text file has been written by PrintRelato.
        LibraryTable.SetFileRTF_PrintLayout4(Nothing)
        LibraryTable = Nothing

        'Processando eventos.
        Call Application.DoEvents()

        'Fechando o formulario
        Me.Dispose(True)

    End Sub

    '============================================================================================================
    'Cancelamento do procedimento, fechamento do formulário
    '============================================================================================================
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Disposing raises Disposed, which closes the shared connection.
        Me.Dispose(True)
    End Sub

    '============================================================================================================
    'Preenchendo lista de instalações disponíveis no GALRAVAN Autopower
    '============================================================================================================
    Public Function FillLst_Ambiente()

        ' Returned as a boxed Boolean, since the function has no declared type: True on success,
        ' False after a logged error.
        Dim RsAmbiente As New DataTable
        Dim Rs As New DataTable

        'Limpando a lista de ambiente
        Me.lstAmbiente.DataSource = Nothing
        ' DataSource is cleared first, because a WinForms ListBox does not allow Items to be
        ' changed while it is data-bound.
        lstAmbiente.Items.Clear()

        ' Any failure below is logged and turned into a False result, not raised to the caller.
        Try

            'Verificando conexão com o banco
            If frmSetTSaida.Conn Is Nothing Then
                ' Covers a call made after Disposed cleared the shared connection.
                frmSetTSaida.Conn = Me.LibraryConnection.Galravan_OpenConnectionDB()
            End If

            'Lendo banco de dados e preenchendo grid
            Dim Adapter As New OleDbDataAdapter("SELECT * FROM AELEAMB WHERE Id = " & IdTactual & " ORDER BY Des_Amb ASC", frmSetTSaida.Conn)
            ' Fill opens the connection itself if it is closed and returns it to its earlier
            ' state. IdTactual is a Short concatenated into the SQL, so only a number can reach
            ' the query.
            Adapter.Fill(RsAmbiente)

            'Preenchendo grid
            If LibraryComponent Is Nothing Then
                ' The helper is created once and kept in the class field for later fills.
                LibraryComponent = New LibraryComponent()
            End If
            With LibraryComponent
                ' Shows Des_Amb to the user and keeps Cod_Amb as each item's value, in the Des_Amb
                ' order set by the query.
                .FillListBox(Me.lstAmbiente, RsAmbiente, "Des_Amb", "Cod_Amb", False)
            End With

        Catch ex As Exception
            ' The final False stops the error from being shown as a dialog; "frmSetAmbiente002"
            ' marks this call site in the log.
            Me.LibraryError.CreateErrorGalravan(ex, "Error in fill list of ambient - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmSetAmbiente002", False, "", "suporte@fornecedor.example", Nothing)
            ' The list stays empty after a failure, because it was cleared before the Try.
            Return False
        End Try

        'Liberando objetos
        Rs = Nothing

        ' Reached only when the query and binding both succeeded.
        Return True

    End Function

    '============================================================================================================
    'Preenchendo lista de tipos de saída
    '============================================================================================================
    Public Function FillLst_TSaida()

        ' Same pattern as FillLst_Ambiente, but all output types are read with no work filter.
        Dim RsTSaida As New DataTable

        ' Unlike the environment list, clearing happens inside the Try, so a failure there is also
        ' logged.
        Try

            'Limpando a lista de tipo de saida
            Me.lstTSaida.DataSource = Nothing
            ' DataSource is cleared before Items.Clear for the same data-binding reason as above.
            lstTSaida.Items.Clear()

            'Verificando conexão com o banco
            If frmSetTSaida.Conn Is Nothing Then
                ' Opens the shared connection if Disposed or nothing else has opened it yet.
                frmSetTSaida.Conn = Me.LibraryConnection.Galravan_OpenConnectionDB()
            End If

            'Lendo banco de dados e preenchendo grid
            Dim Adapter As New OleDbDataAdapter("SELECT * FROM AELETSAIDA ORDER BY Des_TSaida ASC", frmSetTSaida.Conn)
            ' The connection state after Fill is whatever it was before the call.
            Adapter.Fill(RsTSaida)

            'Preenchendo grid
            If LibraryComponent Is Nothing Then
                LibraryComponent = New LibraryComponent()
            End If
            With LibraryComponent
                ' Display field Des_TSaida, value field Cod_TSaida.
                .FillListBox(Me.lstTSaida, RsTSaida, "Des_TSaida", "Cod_TSaida", False)
            End With

        Catch ex As Exception
            ' "frmSetAmbiente001" marks this call site in the log.
            Me.LibraryError.CreateErrorGalravan(ex, "Error in fill list of typeout - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmSetAmbiente001", False, "", "suporte@fornecedor.example", Nothing)
            Return False
        End Try

        ' True tells the caller that the list was rebuilt.
        Return True

    End Function

    '============================================================================================================
    'Copiando modelos do relatório.
    '============================================================================================================
    Public Function CopyExcelMat(Optional ByVal TypeOut As String = "out", Optional ByVal id As String = "1") As String

        '############################################################
        On Error GoTo L0

        'Coletando local de destino dos arquivos
        Dim LocalDestiny As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' Ensures a separator before the file name is appended.
        If Not LocalDestiny.ToString.EndsWith("\") Then LocalDestiny = LocalDestiny & "\"
        Dim FileDestinySave As String

        ' ReturnPathApplication below needs this instance.
        If LibraryReference Is Nothing Then LibraryReference = New LibraryReference

        '############################################################
        'Resgatando path da mascara de atualização do relatório.
        Dim Path As String = LibraryReference.ReturnPathApplication()

        '############################################################
        'Arquivo mascara modelo
        Dim FileMode As String = Path & "automacaoOut.xls"

        'Verificando qual fluxo o usuário esta selecionando para a alteração do argumento que será passado para o excel.
        If TypeOut = "out" Then
            ' The date and time parts are joined without zero padding, so different moments can
            ' produce the same name, e.g. day 1 month 12 and day 11 month 2 both start with "112".
            FileMode = Path & "automacaoOut.xls"
            FileDestinySave = LocalDestiny & "AutomacaoOut_" & System.DateTime.Now.Day & System.DateTime.Now.Month & System.DateTime.Now.Year & "_" & System.DateTime.Now.Hour & System.DateTime.Now.Minute & System.DateTime.Now.Second & ".xls"
        Else
            FileMode = Path & "automacaoIn.xls"
            ' Any TypeOut other than "out" picks the input template and file prefix.
            FileDestinySave = LocalDestiny & "AutomacaoIn_" & System.DateTime.Now.Day & System.DateTime.Now.Month & System.DateTime.Now.Year & "_" & System.DateTime.Now.Hour & System.DateTime.Now.Minute & System.DateTime.Now.Second & ".xls"
        End If

        '############################################################
        'Verificação do diretório e dos arquivos
        With My.Computer.FileSystem

            'Criando um diretório caso ele não exista
            If .DirectoryExists(LocalDestiny) = False Then
                ' My Documents normally exists already; this covers the case where it does not.
                .CreateDirectory(LocalDestiny)
            End If

            'Verificando se o arquivo mascara existe
            If .FileExists(FileMode) Then
                'Copiando arquivo
                Call .CopyFile(FileMode, FileDestinySave, True)
                ' Overwrite is True, so a name collision replaces the older copy, and the path of
                ' the copy is returned.
                Return FileDestinySave
            Else
                Call MsgBox("O arquivo de configuração do Excel não foi encontrado! Entre em contato com o suporte técnico ", MsgBoxStyle.Information, "Atenção - ERRO")
                ' An empty string tells callers the template is missing; they quit Excel and stop.
                Return ""
            End If

        End With
        '############################################################

        Exit Function
L0:
        ' Runtime errors jump here and the function returns Nothing, which VB's = "" test treats
        ' like the missing-template case in the callers.
        Call MsgBox("Ocorrência de erro - " & Err.Description, MsgBoxStyle.Information, "Erro copyExcel model")

    End Function

    '############################################################
    'Relato de impressão para SAÍDA. 
    '############################################################
    Public Function ExportExcelOut_Print(ByVal RsExcel As DataTable)

        ' Every exit path goes through Finally, which hides the progress label.
        Try

            'Defindo variaveis
            Dim aData(3)

            'Mostrando label de processando exportação
            Me.PEx.Visible = True
            ' DoEvents lets the PEx label paint before the slower COM work starts.
            Call Application.DoEvents()

            'Verificando se existe dados para exportação.
            If RsExcel.Rows.Count <= 0 Then
                ' An empty table ends the export before Excel is started.
                MsgBox("Não foram encontrados objetos para a exportação de dados. Verifique por favor o projeto !", MsgBoxStyle.Information, "Campos inválidos")
                Me.PEx.Visible = False
                ' False keeps the form open, because Dispose is only reached after a full export.
                Return False
            End If

            Dim Conc As String = "com"
            Dim Exc_Conta As String

            'Colocando em ordem de campos para booleana.
            Dim RsExcelSorted As New DataView
            ' The view sorts rows for output without changing the order of the table passed in.
            RsExcelSorted = New DataView(RsExcel)

            'Exibindo dados ordernados para impressão
            RsExcelSorted.Sort = "Circuito ASC, Retorno ASC, Ambiente ASC, Tipo ASC"

            Dim ExExcel As Integer = 0
            ' Late-bound COM; if Excel cannot be created, the error lands in the Catch with
            ' Err.Number set.
            Dim Obj_Excel = CreateObject("Excel.Application")
            ' Copies the output template and returns the path of the copy, or an empty string.
            Dim FileMode_Excel As String = CopyExcelMat("out")

            If FileMode_Excel = "" Then
                ' Quits the Excel instance started just above, so no hidden process is left
                ' behind.
                Obj_Excel.Quit()
                Return False
            End If

            If RsExcel.Rows.Count <= 0 Then
                MsgBox("Não há registros no intervalo desejado.")
                Exit Function
            End If

            '------------------------------------------------------------------------------------------------------
            'Abrindo o arquivo do MS-Excel 
            '------------------------------------------------------------------------------------------------------
            Obj_Excel.Workbooks.Open(FileName:=FileMode_Excel, ReadOnly:=False, ignoreReadOnlyRecommended:=True)
            ' The caption shows progress text while rows are written and is reset after the loop.
            Obj_Excel.Caption = "Relatório de lista de materiais (Automação). Exportando registros, aguarde..."
            ' Excel is made visible so the user sees the rows being filled in and keeps the
            ' workbook open afterwards.
            Obj_Excel.Visible = True

            ' Data rows start at sheet row 12 of the template and move down one row per record.
            Dim lin_excel As Integer = 12
            Dim col_excel As Integer
            Dim obVals As Object()

            '------------------------------------------------------------------------------------------------------
            'Relato de impressão para SAÍDA. 
            '------------------------------------------------------------------------------------------------------
            For Each Rs As DataRowView In RsExcelSorted

                    ' Rows with a blank Circuito or Retorno are not written; And evaluates both
                    ' tests.
                    If Not Microsoft.VisualBasic.Trim(Rs("Circuito").ToString) = "" And
                        Not Microsoft.VisualBasic.Trim(Rs("Retorno").ToString) = "" Then

                        ' A cell is inserted at each of columns 1 to 5 of the current row before
                        ' writing, so existing template cells there are moved, not overwritten.
                        For j As Integer = 1 To 5 Step 1
                            Obj_Excel.ActiveSheet.Cells(lin_excel, j).Insert()
                        Next

                        ' Column order Retorno, TSaida, Circuito, Tipo, Ambiente matches the
                        ' header written by PrintRelato.
                        Obj_Excel.ActiveSheet.Cells(lin_excel, 1).Value = Rs("Retorno").ToString
                        Obj_Excel.ActiveSheet.Cells(lin_excel, 2).Value = Rs("TSaida").ToString
                        Obj_Excel.ActiveSheet.Cells(lin_excel, 3).Value = Rs("Circuito").ToString
                        Obj_Excel.ActiveSheet.Cells(lin_excel, 4).Value = Rs("Tipo").ToString
                        Obj_Excel.ActiveSheet.Cells(lin_excel, 5).Value = Rs("Ambiente").ToString

                    End If

                ' The row index advances for every record in the view, whether or not it was
                ' written.
                lin_excel = lin_excel + 1

            Next

            'Inserindo legenda do projeto e impressão diretamente na mascara
            Obj_Excel.Caption = "Relatório de lista de materiais."    'Altera a Legenda do Excel 

            '****************************************************************************************
            'Fechando processos.
            '****************************************************************************************
            Obj_Excel = Nothing
            ' The label is hidden here and again in Finally, so it is hidden on every exit path.
            Me.PEx.Visible = False
            Call Application.DoEvents()
            ' Closes the form after a completed export; Disposed then closes the shared
            ' connection.
            Me.Dispose(True)
            ' True is returned only after all rows were processed.
            Return True

        Catch ex As Exception

            ' Err.Number is also filled for exceptions inside a Try, so it can be tested here.
            Dim ErrorNum As Long = Err.Number
            ' Error 429 is the one case shown to the user as a hint to check that Excel is
            ' installed.
            If ErrorNum = 429 Then
                Call MsgBox("Ocorrência de erro : " & Err.Number & " - Verifique se o Microsoft Excel se encontra instalado em sua máquina !", MsgBoxStyle.Information, "Erro")
            Else
                ' All other errors go to the error log without a dialog.
                Me.LibraryError.CreateErrorGalravan(ex, "Error expOut - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@fornecedor.example", Nothing)
            End If
            Return False

        Finally

            ' Only the local parameter is cleared; the caller's table is not affected.
            RsExcel = Nothing
            ' Runs after Return too, so the label is hidden on each exit.
            Me.PEx.Visible = False

        End Try

    End Function

    '############################################################
    'Relato de impressão para ENTRADA. 
    '############################################################
    Public Function ExportExcelIn_Print(ByVal RsExcel As DataTable)

        ' Same flow as ExportExcelOut_Print, using the input template.
        Try

            'Defindo variaveis
            Dim aData(3)

            'Mostrando label de processando exportação
            Me.PEx.Visible = True
            ' Lets the progress label paint before the work starts.
            Call Application.DoEvents()


            'Verificando se existe dados para exportação.
            If RsExcel.Rows.Count <= 0 Then
                ' With no rows, the user is told and nothing is created.
                MsgBox("Não foram encontrados objetos para a exportação de dados. Verifique por favor o projeto !", MsgBoxStyle.Information, "Campos inválidos")
                Me.PEx.Visible = False
                ' The form stays open on this path.
                Return False
            End If

            Dim Conc As String = "com"
            Dim Exc_Conta As String

            'Colocando em ordem de campos para booleana.
            Dim RsExcelSorted As New DataView
            ' Sorting happens on a view, so the source table's order is unchanged.
            RsExcelSorted = New DataView(RsExcel)

            'Exibindo dados ordernados para impressão
            RsExcelSorted.Sort = "Circuito ASC, Retorno ASC, Ambiente ASC, Tipo ASC"

            Dim ExExcel As Integer = 0
            ' A creation failure surfaces as Err.Number in the Catch below.
            Dim Obj_Excel = CreateObject("Excel.Application")
            ' "in" makes CopyExcelMat copy automacaoIn.xls.
            Dim FileMode_Excel As String = CopyExcelMat("in")

            If FileMode_Excel = "" Then
                ' Quits the Excel instance started above before returning.
                Obj_Excel.Quit()
                Return False
            End If

            If RsExcel.Rows.Count <= 0 Then
                MsgBox("Não há registros no intervalo desejado.")
                ' Returns False here, the same as the earlier empty check.
                Return False
            End If

            '------------------------------------------------------------------------------------------------------
            'Abrindo o arquivo do MS-Excel 
            '------------------------------------------------------------------------------------------------------
            Obj_Excel.Workbooks.Open(FileName:=FileMode_Excel, ReadOnly:=False, ignoreReadOnlyRecommended:=True)
            Obj_Excel.Caption = "Relatório de lista de materiais (Automação). Exportando registros, aguarde..."
            ' Left visible so the user can work with the filled workbook.
            Obj_Excel.Visible = True

            ' Same starting row 12 as the output export.
            Dim lin_excel As Integer = 12
            Dim col_excel As Integer
            Dim obVals As Object()

            '------------------------------------------------------------------------------------------------------
            'Relato de impressão 
            '------------------------------------------------------------------------------------------------------
            For Each Rs As DataRowView In RsExcelSorted

                    ' Here the five cells are inserted before the blank check, so even skipped
                    ' records get a row of inserted cells.
                    For j As Integer = 1 To 5 Step 1
                        Obj_Excel.ActiveSheet.Cells(lin_excel, j).Insert()
                    Next

                    ' Values are written only when both Circuito and Retorno are not blank.
                    If Not Microsoft.VisualBasic.Trim(Rs("Circuito").ToString) = "" And
                        Not Microsoft.VisualBasic.Trim(Rs("Retorno").ToString) = "" Then
                        Obj_Excel.ActiveSheet.Cells(lin_excel, 1).Value = Rs("Retorno").ToString
                        Obj_Excel.ActiveSheet.Cells(lin_excel, 2).Value = Rs("TSaida").ToString
                        Obj_Excel.ActiveSheet.Cells(lin_excel, 3).Value = Rs("Circuito").ToString
                        Obj_Excel.ActiveSheet.Cells(lin_excel, 4).Value = Rs("Tipo").ToString
                        Obj_Excel.ActiveSheet.Cells(lin_excel, 5).Value = Rs("Ambiente").ToString
                    End If

                ' Advances once per record in the view.
                lin_excel = lin_excel + 1

            Next

            'Inserindo legenda do projeto e impressão diretamente na mascara
            Obj_Excel.Caption = "Relatório de lista de materiais."    'Altera a Legenda do Excel 

            '****************************************************************************************
            'Fechando processos.
            '****************************************************************************************
            Obj_Excel = Nothing
            Me.PEx.Visible = False
            Call Application.DoEvents()
            ' Disposing the form after success also closes the shared connection.
            Me.Dispose(True)
            Return True

        Catch ex As Exception

            Dim ErrorNum As Long = Err.Number
            If ErrorNum = 429 Then
                Call MsgBox("Ocorrência de erro : " & Err.Number & " - Verifique se o Microsoft Excel se encontra instalado em sua máquina !", MsgBoxStyle.Information, "Erro")
            Else
                ' "frmSetAmbiente006" marks this call site in the log.
                Me.LibraryError.CreateErrorGalravan(ex, "Error Export Info - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmSetAmbiente006", False, "", "suporte@fornecedor.example", Nothing)
            End If
            Return False

        Finally

            RsExcel = Nothing
            Me.PEx.Visible = False

        End Try

    End Function

    '============================================================================================================
    'Criando tabela para impressão.
    '============================================================================================================
    Public Function CreateRsPrint() As DataTable

        Try
            ' The shared LibraryCad is reused by later calls from any instance.
            If LibraryCad Is Nothing Then LibraryCad = New LibraryCad()
            ' The string names the table layout that LibraryCad builds.
            Return LibraryCad.CreateDataTable("apau_printambiente")

        Catch ex As Exception
            ' Failures are logged, and Nothing is returned to the caller.
            Me.LibraryError.CreateErrorGalravan(ex, "Error in create rsPrinter - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmSetAmbiente003", False, "", "suporte@fornecedor.example", Nothing)
            Return Nothing
        End Try

    End Function

    '============================================================================================================
    'Relato final de impressão.
    '============================================================================================================
    Public Function PrintRelato(ByVal Rs As DataTable) As String

        ' Returns "relato" when the file has been written and an empty string otherwise.
        Try

            'Array referente ao relato de impressão txt
            Dim aSaidaTxt As New System.Collections.ArrayList

            '############################################################################################
            'Variaveis referentes ao formulario.
            aSaidaTxt.Add(Me.txtTitulo.Text)                                                                'Retorno|Tipo de Saida|Circuito|Tipo|Ambiente
            ' The title from txtTitulo is line one and this header is line two; each data line
            ' below uses the same five fields, each ending with a pipe.
            aSaidaTxt.Add("Retorno|Tipo de Saida|Circuito|Tipo|Ambiente|")

            '############################################################################################
            'Processando dados para impressão
            '############################################################################################

            'Verificando se existe dados para exportação.
            If Rs.Rows.Count <= 0 Then
                ' Returns without writing, so the file from an earlier print is left as it was.
                MsgBox("Não foram encontrados objetos para a impressão da lista de material. Verifique por favor o projeto !", MsgBoxStyle.Information, "Objetos não selecionados")
                Return ""
            End If

            'Definindo dados do relatorio para impressão
            For Each dRows As DataRow In Rs.Rows
                ' Rows keep table order. For example, Retorno R1, TSaida S, Circuito C2, Tipo T
                ' and Ambiente Sala give the line "R1|S|C2|T|Sala|".
                aSaidaTxt.Add(dRows("Retorno").ToString & "|" & dRows("TSaida").ToString & "|" & dRows("Circuito").ToString & "|" & dRows("Tipo").ToString & "|" & dRows("Ambiente").ToString & "|")
            Next

            '############################################################################################
            'Definindo arquivo temporário para impressão do relatório filtrado para impressão.
            Dim FileTemp As String
            If Me.LibraryReference Is Nothing Then
                ' Needed for the application path lookup below.
                Me.LibraryReference = New LibraryReference()
            End If
            ' The file is layout4.txt in the application folder, and each print replaces it.
            FileTemp = Me.LibraryReference.ReturnPathApplication() & FilePrint
            Dim FileNum As Long = FreeFile()

            '############################################################################################
            'Definindo arquivo de impressão temporário.
            Dim STxt As New System.IO.StreamWriter(FileTemp, False)

            '############################################################################################
            'Escrevendo msg.
            For Each Str_txt In aSaidaTxt
                ' Lines are written in the order they were added: title, header, then data.
                STxt.WriteLine(Str_txt)
            Next

            'Fechando o arquivo
            STxt.Close()

            ' The caller in this form ignores this value.
            Return "relato"

        Catch ex As Exception
            ' "frmSetAmbiente005" marks this call site in the log; the StreamWriter is not closed
            ' on this path.
            Me.LibraryError.CreateErrorGalravan(ex, "Error PrintRelato - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmSetAmbiente005", False, "", "suporte@fornecedor.example", Nothing)
            Return ""

        End Try

    End Function

End Class
