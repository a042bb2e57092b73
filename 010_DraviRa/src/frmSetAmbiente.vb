' Drives a WinForms dialog that lists rooms and output types from an OLE DB database and lets the
' user pick a sort order. It then either prints the room and circuit data of the project's objects
' or exports it to an Excel template. Load opens the shared connection, fills both list boxes and
' restores the sort choice stored under GENERAL/ORDERAMBIENTE in PROJETO.cfg. Both the print and
' the export buttons fetch a DataTable, wrap it in a sorted DataView through OrderDt_Fields, and
' pass both to PrintRelato or to one of the two Excel writers. A successful print or export ends
' the dialog with DialogResult.Cancel.
Imports Galravan.Library.Component
Imports Galravan.Library.Db
Imports Autodesk.AutoCAD.DatabaseServices
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Array
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.String
Public Class frmSetAmbiente

    ''' <summary>
    ''' Created lazily by whichever list-filling method runs first, then reused to bind both list
    ''' boxes.
    ''' </summary>
    Private LibraryComponent As LibraryComponent
    Private LibraryError As LibraryError
    Private ConnApwr As OleDb.OleDbConnection
    Private LibraryConnection As LibraryConnection
    Private LibraryReference As LibraryReference

    ''' <summary>
    ''' Shared by every instance of the form, so the connection opened by the first Load is reused
    ''' by later instances and by the list refreshes.
    ''' </summary>
    Private Shared Conn As OleDb.OleDbConnection
    Private Diretorio As String = ""
    Private Shared mVar_NameClass As String = "frmSetAmbiente"
    Private Shared IdTactual As Int16 = 1 ' Objeto auxiliar para recuperar o id de Tactual
    ''' <summary>
    ''' Shared and created lazily in CreateRsPrint; any instance that reaches that method reuses the
    ''' first instance.
    ''' </summary>
    Shared LibraryCad As LibraryCad

    ''' <summary>
    ''' Only the error logger is created here; the connection, reference and component helpers are
    ''' created on first use in Load or in the list and print methods.
    ''' </summary>
    Public Sub New()
        ' Esta chamada é exigida pelo designer.
        InitializeComponent()
        LibraryError = New LibraryError

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
    End Sub
    ' UPDATE
    Public UpdateLst_AmbienteSaida As Boolean = False
    ' I - FORM EVENTS

    Private Sub frmSetAmbiente_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The public flag is raised from outside the form; activation reloads the lists only when
        ' it is set, and clears it afterwards, so a plain refocus does not hit the database.
        If UpdateLst_AmbienteSaida = False Then
            Exit Sub
        End If

        Dim ValuectrlAmbiente As String = lstAmbiente.Text
        Dim ValuectrlTSaida As String = lstTSaida.Text

        FillLst_Ambiente()
        FillLst_TSaida()

        ' Retorna valores
        If Not ValuectrlAmbiente.Trim = "" Then
            ' Selections are restored by display text because the reload clears and rebinds both
            ' lists. If the saved text is no longer in the refreshed list, the assignment finds no
            ' match.
            lstAmbiente.Text = ValuectrlAmbiente
        End If

        If Not ValuectrlTSaida.Trim = "" Then
            lstTSaida.Text = ValuectrlTSaida
        End If

        UpdateLst_AmbienteSaida = False
    End Sub

    Private Sub frmSetAmbiente_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Clears the shared form variable so it no longer refers to a disposed instance.
        frm_SetAmbiente = Nothing
    End Sub

    Private Sub frmSetAmbiente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' TypeDb is only assigned here, so the later reconnects in the list methods rely on
            ' Load having run first.
            If LibraryConnection Is Nothing Then
                LibraryConnection = New LibraryConnection
            End If

            ' TypeDb is set before Galravan_OpenConnectionDB is called, which opens the connection.
            LibraryConnection.TypeDb = "APOWER"

            ' The connection is opened only when the shared field is empty; a second instance of
            ' the form skips the open and uses the existing connection.
            If Conn Is Nothing Then
                Conn = LibraryConnection.Galravan_OpenConnectionDB
            End If

            If LibraryReference Is Nothing Then
                LibraryReference = New LibraryReference
            End If
            ' The returned id replaces the shared default of 1 and filters the room query in
            ' FillLst_Ambiente, so it must be read before the lists are filled.
            IdTactual = LibraryReference.Return_TactualID()
            Diretorio = LibraryReference.ReturnPathApplication

            FillLst_Ambiente()
            FillLst_TSaida()
            ' Preenche tipos de saída
            UpdateLst_AmbienteSaida = False

            txtTitulo.Text = My.Settings.Auto_TitRelato_Out

            Dim Value_Order As String = ""

            ' The config file is looked up in the application directory returned just above; an
            ' unset key comes back as an empty string and is handled below.
            Value_Order = Galravan_GetCfg("GENERAL", "ORDERAMBIENTE", Diretorio & "PROJETO.cfg")

            ' Only "0", "1" and "2" map to a radio button; any other stored value leaves the
            ' buttons in their designer state and is not rewritten.
            Select Case Value_Order
                Case "0"
                    rdoTextNum.Checked = True
                    rdoSub1.Checked = False
                    rdoSub2.Checked = False
                Case "1"
                    rdoTextNum.Checked = False
                    rdoSub1.Checked = True
                    rdoSub2.Checked = False
                Case "2"
                    rdoTextNum.Checked = False
                    rdoSub1.Checked = False
                    rdoSub2.Checked = True
                ' A missing key is treated as text/number order, and "0" is written back so the
                ' next Load finds an explicit value.
                Case ""
                    ' Update arquivo
                    rdoTextNum.Checked = True
                    rdoSub1.Checked = False
                    rdoSub2.Checked = False
                    Galravan_SetCfg("GENERAL", "ORDERAMBIENTE", "0", Diretorio & "PROJETO.cfg")
            End Select

            ' Font setup runs on the shared form variable rather than on Me, so it affects
            ' whichever instance that variable currently holds.
            Dim AenLib As New Galravan.Library.Component.LibraryComponent
            AenLib.ConfigFont_Component(frm_SetAmbiente)
            AenLib = Nothing
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao carregar as informações do formulário de ambientes e impressão - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmSetAmbiente009", False, "", "suporte@empresa.example", Nothing)
        End Try

    End Sub

    Private Sub btnOkOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOkOrder.Click
        ' Closes the order panel and resets the label to its collapsed "+" form, matching the
        ' toggle in lblConfig_Click.
        pnlOrder.Visible = False
        lblConfig.Text = "+ Definir ordenação"

        ' The Else branch also catches the case where no radio button is checked, so such a state
        ' is stored as "2".
        If rdoTextNum.Checked = True Then
            Galravan_SetCfg("GENERAL", "ORDERAMBIENTE", "0", Diretorio & "PROJETO.cfg")
        ElseIf rdoSub1.Checked = True Then
            Galravan_SetCfg("GENERAL", "ORDERAMBIENTE", "1", Diretorio & "PROJETO.cfg")
        Else
            ' Ordenar considerando as letras de retorno
            Galravan_SetCfg("GENERAL", "ORDERAMBIENTE", "2", Diretorio & "PROJETO.cfg")
        End If

        Application.DoEvents()
    End Sub

    Private Sub btnSelectTSaida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SelectionSetInfo("tsaida")
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        SelectionSetInfo("")
    End Sub

    Private Sub btnExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        Dim TypeOrderData As String = "numberstring" ' Padrão, valor : numberstring - Substring_1

        Dim DView As DataView
        Dim DResultObjectsSaida As New Data.DataTable

        If rdoSub1.Checked = True Then
            TypeOrderData = "substring_1"
        End If

        ' The checks run in sequence, so if both substring buttons were checked the later one,
        ' substring_2, would win. The default numberstring remains only when neither is checked.
        If rdoSub2.Checked = True Then
            TypeOrderData = "substring_2"
        End If

        Try
            ' The form is hidden while the export runs so Excel can take the foreground; the
            ' Finally block decides whether to show it again.
            Me.Hide()
            Application.DoEvents()

            ' The first argument passed to PrintAllObjects_AutomationOut follows the output/input
            ' choice: True for output (saída), False for input (entrada). Each branch then uses
            ' the matching Excel writer.
            If optSaida.Checked Then
                ' Chama o excel
                DResultObjectsSaida = PrintAllObjects_AutomationOut(True, True)
                DView = OrderDt_Fields(DResultObjectsSaida, TypeOrderData)
                ExportExcelOut_Print(DResultObjectsSaida, DView)
            Else
                DResultObjectsSaida = PrintAllObjects_AutomationOut(False, True)

                DView = OrderDt_Fields(DResultObjectsSaida, TypeOrderData)
                ExportExcelIn_Print(DResultObjectsSaida, DView)
            End If
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro de chamada de exportação - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmSetAmbiente008", False, "", "suporte@empresa.example", Nothing)
        Finally
            ' A finished export closes the form (DialogResult set); any other end shows it again.
            If Me.DialogResult = DialogResult.None Then Me.Show()
            Application.DoEvents()
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim TypeOrderData As String = "numberstring" ' Padrão, valor : numberstring - Substring_1

        Dim DView As DataView
        Dim DResultObjects As Data.DataTable

        If rdoSub1.Checked = True Then
            TypeOrderData = "substring_1"
        End If

        If rdoSub2.Checked = True Then
            TypeOrderData = "substring_2"
        End If

        ' Both branches below differ only in the flag passed to PrintAllObjects_AutomationOut; a
        ' Nothing table aborts silently, while an empty table shows a message first.
        If optEntrada.Checked = True Then
            ' Exporta as info de entrada
            DResultObjects = PrintAllObjects_AutomationOut(False, True)

            If DResultObjects Is Nothing Then
                Exit Sub
            End If

            If DResultObjects.Rows.Count <= 0 Then
                MsgBox("Não foi encontrado nenhum objeto. Por favor, verifique se foram inseridos objetos do Autopower válidos no projeto !", 0 + 0, "Objetos não encontrados")
                Exit Sub
            Else
                ' PrintRelato returns an empty string on failure or when nothing was written, and
                ' that stops the flow before the print-layout step.
                DView = OrderDt_Fields(DResultObjects, TypeOrderData)
                ' IMPRESSÃO
                If PrintRelato(DResultObjects, DView) = "" Then
                    Exit Sub
                End If
                ' ****************
            End If
        Else
            ' Exporta as info de saída
            DResultObjects = PrintAllObjects_AutomationOut(True, True)

            If DResultObjects Is Nothing Then
                Exit Sub
            End If

            If DResultObjects.Rows.Count <= 0 Then
                MsgBox("Não foi encontrado nenhum objeto. Por favor, verifique se foram inseridos objetos do Autopower válidos no projeto !", 0 + 0, "Objetos não encontrados")
                Exit Sub
            Else
                DView = OrderDt_Fields(DResultObjects, TypeOrderData)

                ' IMPRESSÃO
                If PrintRelato(DResultObjects, DView) = "" Then
                    Exit Sub
                End If
                ' ****************
            End If

        End If

        ' PRINT LAYOUT NEW 2
        Dim APrints As New LibraryTable
        ' Runs only after PrintRelato has written the text report file without error.
        APrints.SetFileRTF_PrintLayout4(Nothing)
        APrints = Nothing

        Application.DoEvents()
        ' Setting DialogResult before Dispose lets a caller that used ShowDialog see the dialog as
        ' cancelled rather than as None.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel uses the same close sequence as a completed print.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Sub optSaida_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles optSaida.CheckedChanged
        ' Switching direction replaces any title the user typed with the stored default for that
        ' direction; the same happens in the input handler below.
        txtTitulo.Text = My.Settings.Auto_TitRelato_Out
    End Sub

    Private Sub optEntrada_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles optEntrada.CheckedChanged
        txtTitulo.Text = My.Settings.Auto_TitRelato_In
    End Sub
    Private Sub lblConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblConfig.Click
        ' A single label acts as an expand/collapse toggle; its "+" or "-" prefix mirrors the
        ' panel's new visibility.
        pnlOrder.Visible = Not pnlOrder.Visible

        If pnlOrder.Visible = True Then
            lblConfig.Text = "- Definir ordenação"
        Else
            lblConfig.Text = "+ Definir ordenação"
        End If
    End Sub
#Region "LISTAR"
    ' ********************************************************************
    ' Função Lista os Ambientes
    ' ********************************************************************

    Public Function FillLst_Ambiente()
        ' Returns True or False as an untyped Object. The list shows Des_Amb and carries Cod_Amb
        ' as its value, and only rooms whose Id equals the shared IdTactual are listed.
        Dim tableConfig As New Data.DataTable
        Dim rs As OleDbDataAdapter
        Dim tableTemp As New DataTable
        ' DataSource is cleared first because WinForms does not allow Items to be modified while a
        ' list box is data-bound.
        lstAmbiente.DataSource = Nothing
        lstAmbiente.Items.Clear()

        Try
            ' Reconnection relies on LibraryConnection already existing, which Load guarantees.
            If Conn Is Nothing Then
                Conn = LibraryConnection.Galravan_OpenConnectionDB
            End If

            ' IdTactual is numeric, so it is concatenated into the SQL text without quotes; the
            ' database does the sorting by description.
            rs = New OleDbDataAdapter("SELECT * FROM AELEAMB " & _
                                     "WHERE Id = " & IdTactual & " ORDER BY Des_Amb ASC", Conn)

            rs.Fill(tableConfig)

            If LibraryComponent Is Nothing Then
                LibraryComponent = New LibraryComponent
            End If
            With LibraryComponent
                .FillListBox(lstAmbiente, tableConfig, "Des_Amb", "Cod_Amb", False)
            End With
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Error in fill list of ambient - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmSetAmbiente002", False, "", "suporte@empresa.example", Nothing)
            ' Failures are logged and reported as False; the Activated handler ignores the result.
            Return False
        End Try
        tableTemp = Nothing
        Return True
    End Function

    ' ********************************************************************
    ' Função Lista os TIPOS DE SAIDA
    ' ********************************************************************

    Public Function FillLst_TSaida()
        ' Works like FillLst_Ambiente, but lists every output type with no id filter and binds
        ' Des_TSaida as the display text and Cod_TSaida as the value.
        Dim tableConfig As New Data.DataTable
        Dim rs As OleDbDataAdapter
        Try
            ' Clearing the binding sits inside the Try here, so a failure while clearing is logged
            ' instead of thrown.
            lstTSaida.DataSource = Nothing
            lstTSaida.Items.Clear()

            If Conn Is Nothing Then
                Conn = LibraryConnection.Galravan_OpenConnectionDB
            End If

            rs = New OleDbDataAdapter("SELECT * FROM AELETSAIDA ORDER BY Des_TSaida ASC", Conn)

            rs.Fill(tableConfig)

            If LibraryComponent Is Nothing Then
                LibraryComponent = New LibraryComponent
            End If
            With LibraryComponent
                ' The same component helper instance serves both lists.
                .FillListBox(lstTSaida, tableConfig, "Des_TSaida", "Cod_TSaida", False)
            End With
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Error in fill list of typeout - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmSetAmbiente001", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try
        Return True
    End Function

#End Region

#Region "FUNCTION PRINT INFORMATIONS"
    ' ********************************************************************
    ' Função que recebe o Datatable de campos e ordena os mesmos
    ' ********************************************************************
    Function OrderDt_Fields(ByVal DtFields As Data.DataTable, ByVal TypeOrder As String)
        ' Returns a DataView over the caller's table, so sorting never reorders the table's own
        ' rows.
        Dim DTemp As New DataTable
        Dim DResTemp As New DataTable

        Dim DtRs As New DataTable

        Dim DView As DataView = Nothing

        ' Every order groups by Circuito first. Within one circuit, rows are ordered by Retorno,
        ' Campo1 or Campo2, then by Ambiente and Tipo. For example, two rows in circuit 3 with
        ' Campo1 values "b" and "a" come out "a" then "b" under substring_1.
        Select Case TypeOrder
            Case "numberstring"
                ' Ordena pelo campo de retorno tudo alfanumérico. Valores 1 1 / 1.1 / aa
                DView = New DataView(DtFields)
                DView.Sort = "Circuito ASC, Retorno ASC, Ambiente ASC, Tipo ASC"

            Case "substring_1"
                DView = New DataView(DtFields)
                DView.Sort = "Circuito ASC, Campo1 ASC, Ambiente ASC, Tipo ASC"

            Case "substring_2"
                DView = New DataView(DtFields)
                DView.Sort = "Circuito ASC, Campo2 ASC, Ambiente ASC, Tipo ASC"
        End Select

        ' Any TypeOrder other than the three handled strings returns Nothing.
        Return DView
    End Function

    ' ********************************************************************
    ' Função que retorna o caminho do excel modelo para a impressão destes itens
    ' ********************************************************************
    Function CopyExcelMat(Optional ByVal TypeOut As String = "out", Optional ByVal id As String = "1") As String
        ' Uses unstructured error handling: on any failure it shows a message box and returns
        ' Nothing. Callers compare the result with "", and VB's string equality treats Nothing as
        ' equal to "", so this still counts as a failure.
        On Error GoTo ErrorHandler

        Dim FileName As String

        Dim DirectMat As String

        ' Caminho modelo
        Dim DirectoryExcel As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' Coloca o \ no diretório 
        If Not DirectoryExcel.ToString.EndsWith("\") Then DirectoryExcel &= "\"

        ' The template comes from the application directory, while the copy is placed in the
        ' user's My Documents folder.
        Dim DirectoryDef As String

        If LibraryReference Is Nothing Then
            LibraryReference = New LibraryReference
        End If
        DirectoryDef = LibraryReference.ReturnPathApplication

        If TypeOut = "out" Then
            DirectMat = DirectoryDef & "automacaoOut.xls"
            ' The timestamp parts are joined without padding or separators. Day 1 of month 12 and
            ' day 11 of month 2 therefore both start with "112", and hour 1 minute 11 reads the
            ' same as hour 11 minute 1.
            FileName = DirectoryExcel & "AutomacaoOut_" & DateTime.Now.Day & DateTime.Now.Month & DateTime.Now.Year & "_" & DateTime.Now.Hour & DateTime.Now.Minute & DateTime.Now.Second & ".xls"
        Else
            DirectMat = DirectoryDef & "automacaoIn.xls"
            FileName = DirectoryExcel & "AutomacaoIn_" & DateTime.Now.Day & DateTime.Now.Month & DateTime.Now.Year & "_" & DateTime.Now.Hour & DateTime.Now.Minute & DateTime.Now.Second & ".xls"
        End If

        ' Creating the folder first lets CopyFile succeed even when My Documents does not exist
        ' yet.
        With My.Computer.FileSystem
            ' 1 - Verifica se o diretório existe
            If Not .DirectoryExists(DirectoryExcel) Then
                .CreateDirectory(DirectoryExcel)
            End If

            ' 2 - Copia o arquivo para o destino
            If .FileExists(DirectMat) Then
                ' Overwrite is True, so two exports within the same second replace the earlier
                ' copy.
                .CopyFile(DirectMat, FileName, True)
                CopyExcelMat = FileName
            Else
                ' The function ends by returning "" whenever the template is missing, after
                ' showing the user a message.
                CopyExcelMat = False
                MsgBox("O arquivo de configuração do Excel não foi encontrado! Entre em contato com o suporte técnico ", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Atenção - ERRO")
                CopyExcelMat = ""
            End If
        End With
        ' Exit Function keeps the success path from falling into the error handler below.
        Exit Function
ErrorHandler:
        ' Reached on any runtime error above; no value is assigned, so the function returns
        ' Nothing.
        MsgBox("Ocorrência de erro - " & Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Erro copyExcel model")
    End Function

    ' ********************************************************************
    ' Função que converte os valores para o excel - OUT
    ' ********************************************************************
    Function ExportExcelOut_Print(ByVal RsExcel As Data.DataTable, DView As DataView)
        ' Returns True only after writing rows. It returns False for an empty table, a missing
        ' template or any exception. Excel is driven through late binding, so no interop reference
        ' is needed.
        Dim ValuesExcel(3)

        Try
            ' Criando a animação com o aguarde
            PEx.Visible = True
            Application.DoEvents()

            ' Verifica se existe objetos
            If RsExcel.Rows.Count <= 0 Then
                ' Aviso que não foram encontrados objetos
                MsgBox("Não foram encontrados objetos para a exportação de dados. Verifique por favor o projeto !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Campos inválidos")
                ' This early return bypasses the Finally block's work only in appearance, since
                ' Finally still runs and hides the progress indicator again.
                PEx.Visible = False
                Return False
            End If

            ' Variáveis para o gerenciamento do excel
            Dim VisualBasic As String = "com"

            Dim DocumentoCopiado As String
            Dim ExcelFixaIni As Integer = 0

            Dim ApXLApp As Object
            ' Excel is started before the template copy, so a failed copy has to call Quit
            ' explicitly to avoid leaving an invisible Excel process.
            ApXLApp = CreateObject("Excel.Application")

            ' The template for this writer is automacaoOut.xls.
            DocumentoCopiado = CopyExcelMat("out")

            If DocumentoCopiado = "" Then
                ApXLApp.Quit()
                Return False
            End If

            ' Verifica se existe objetos
            Dim DT As Data.DataTable = RsExcel
            If DT.Rows.Count <= 0 Then
                MsgBox("Não há registros no intervalo desejado.")
            Else
                DT = Nothing

                Dim APXls As Object
                APXls = ApXLApp
                With APXls
                    ' The copied file is opened writable and Excel is made visible, so the user
                    ' watches the rows fill in and keeps the workbook open at the end.
                    .Workbooks.Open(FileName:=DocumentoCopiado, ReadOnly:=False, ignoreReadOnlyRecommended:=True)
                    .Caption = "Relatório de lista de materiais (Automação). Exportando registros, aguarde..."
                    .Visible = True

                    'MUDA TÍTULO
                    .ActiveSheet.Cells(1, 1).Value = txtTitulo.Text
                    ' Data starts at row 12; the title goes into cell A1 of the active sheet.
                    Dim Linha As Int32 = 12

                    ' The DataView supplies the order; the table argument is only used for the row
                    ' count.
                    For Each row As DataRowView In DView
                        If Not Strings.Trim(row("Circuito").ToString) = "" And Not Strings.Trim(row("Retorno").ToString) = "" Then
                            ' Inserting cells at the target row shifts the template's existing
                            ' cells in columns A–E down, so content below the data area stays
                            ' beneath the last written row.
                            For i = 1 To 5 'copy the first line
                                .ActiveSheet.Cells(Linha, i).Insert()
                            Next
                            .ActiveSheet.Cells(Linha, 1).Value = row("Retorno").ToString
                            .ActiveSheet.Cells(Linha, 2).Value = row("TSaida").ToString
                            .ActiveSheet.Cells(Linha, 3).Value = row("Circuito").ToString
                            .ActiveSheet.Cells(Linha, 4).Value = row("Tipo").ToString
                            .ActiveSheet.Cells(Linha, 5).Value = row("Ambiente").ToString
                            Linha += 1
                        End If
                    Next

                    .Caption = "Relatório de lista de materiais."
                End With

                PEx.Visible = False

                Application.DoEvents()
                ' Cancel is set before closing, so the caller's Finally block, which only reshows
                ' on DialogResult.None, leaves the form hidden.
                Me.DialogResult = DialogResult.Cancel
                Me.Close()
            End If

            RsExcel = Nothing
            Return True

        Catch ex As Exception
            ' In a Catch block VB also fills Err; 429 is the runtime's "ActiveX component can't
            ' create object" code, raised when CreateObject cannot start Excel.
            Select Case Err.Number
                Case 429 : MsgBox("Ocorrência de erro : " & Err.Number & " - Verifique se o Microsoft Excel se encontra instalado em sua máquina !", vbInformation, "Erro")
                Case Else : LibraryError.CreateErrorGalravan(ex, "Error expOut - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@empresa.example", Nothing)
            End Select

            Return False
        Finally
            ' Runs on every exit path, so the progress indicator is hidden even after an
            ' exception.
            RsExcel = Nothing
            PEx.Visible = False
        End Try

    End Function
    ' ********************************************************************
    ' Função que converte os valores para o excel - IN
    ' ********************************************************************
    Function ExportExcelIn_Print(ByVal RsExcel As Data.DataTable, DView As DataView)
        ' Mirrors ExportExcelOut_Print with the automacaoIn.xls template and its own error id.
        ' Here the close and the DialogResult assignment sit inside the With block, before Return
        ' True.
        Dim ValuesExcel(3)

        Try
            ' Criando a animação com o aguarde
            PEx.Visible = True
            Application.DoEvents()

            ' Verifica se existe objetos
            If RsExcel.Rows.Count <= 0 Then
                ' Aviso que não foram encontrados objetos
                MsgBox("Não foram encontrados objetos para a exportação de dados. Verifique por favor o projeto !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Campos inválidos")
                PEx.Visible = False
                Return False
            End If

            ' Variáveis para o gerenciamento do excel
            Dim VisualBasic As String = "com"

            Dim DocumentoCopiado As String
            Dim ExcelFixaIni As Integer = 0

            Dim ApXLApp As Object
            ApXLApp = CreateObject("Excel.Application")

            ' The "in" argument selects the input template and the AutomacaoIn_ file prefix in
            ' CopyExcelMat.
            DocumentoCopiado = CopyExcelMat("in")

            If DocumentoCopiado = "" Then
                ApXLApp.Quit()
                Return False
            End If

            ' Verifica se existe objetos
            Dim DT As Data.DataTable = RsExcel
            ' The table's row count was already checked above, so this branch can only be reached
            ' if that count changes in between.
            If DT.Rows.Count <= 0 Then
                MsgBox("Não há registros no intervalo desejado.")
                Return False
            Else
                DT = Nothing

                Dim APXls As Object
                APXls = ApXLApp
                With APXls
                    'Open Excel
                    .Workbooks.Open(FileName:=DocumentoCopiado, ReadOnly:=False, ignoreReadOnlyRecommended:=True)
                    .Caption = "Relatório de lista de materiais (Automação). Exportando registros, aguarde..."
                    .Visible = True

                    .ActiveSheet.Cells(1, 1).Value = txtTitulo.Text
                    'MUDA TÍTULO

                    Dim Linha As Int32 = 12
                    ' The row filter, column layout and starting row 12 match the output writer.
                    For Each row As DataRowView In DView
                        If Not Strings.Trim(row("Circuito").ToString) = "" And Not Strings.Trim(row("Retorno").ToString) = "" Then
                            For i = 1 To 5 'copy the first line
                                .ActiveSheet.Cells(Linha, i).Insert()
                            Next
                            .ActiveSheet.Cells(Linha, 1).Value = row("Retorno").ToString
                            .ActiveSheet.Cells(Linha, 2).Value = row("TSaida").ToString
                            .ActiveSheet.Cells(Linha, 3).Value = row("Circuito").ToString
                            .ActiveSheet.Cells(Linha, 4).Value = row("Tipo").ToString
                            .ActiveSheet.Cells(Linha, 5).Value = row("Ambiente").ToString
                            Linha += 1
                        End If
                    Next

                    .Caption = "Relatório de lista de materiais."

                    PEx.Visible = False

                    Application.DoEvents()
                    ' As in the output writer, closing with Cancel keeps the export button's
                    ' Finally block from showing the form again.
                    Me.DialogResult = DialogResult.Cancel
                    Me.Close()
                End With

                Return True
            End If

        Catch ex As Exception
            Select Case Err.Number
                Case 429 : MsgBox("Ocorrência de erro : " & Err.Number & " - Verifique se o Microsoft Excel se encontra instalado em sua máquina !", vbInformation, "Erro")
                Case Else : LibraryError.CreateErrorGalravan(ex, "Error Export Info - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmSetAmbiente006", False, "", "suporte@empresa.example", Nothing)
            End Select

            Return False
        Finally
            RsExcel = Nothing
            PEx.Visible = False
        End Try

    End Function

#End Region
#Region "FUNCTION PRINT END"
    ''' <summary>
    ''' Builds an empty table named apau_printambiente through the shared CAD helper. On error it
    ''' logs the failure and returns Nothing.
    ''' </summary>
    Public Function CreateRsPrint() As System.Data.DataTable
        Try
            ' The shared helper is created on first use and kept for later calls and instances.
            If LibraryCad Is Nothing Then
                LibraryCad = New LibraryCad
            End If

            Return LibraryCad.CreateDataTable("apau_printambiente")
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Error in create rsPrinter - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmSetAmbiente003", False, "", "suporte@empresa.example", Nothing)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Writes a plain-text report and returns "relato" on success or "" on any failure. Its lines
    ''' are the title, a pipe-separated header, then one line per view row in the DataView's order.
    ''' </summary>
    Public Function PrintRelato(ByVal Rs As Data.DataTable, DView As DataView) As String
        Try
            ' Recebe o valor de ambiente, circuito, tipo e retorno do banco de dados
            Dim MySet As New Collections.ArrayList

            ' Line order matters: the title must come first and the header second, before any data
            ' lines.
            MySet.Add(txtTitulo.Text)
            MySet.Add("Retorno|Tipo de Saida|Circuito|Tipo|Ambiente|")

            ' The check uses the table, while the rows written come from the view; both cover the
            ' same rows because the view wraps this table.
            If Rs.Rows.Count <= 0 Then
                MsgBox("Não foram encontrados objetos para a impressão da lista de material. Verifique por favor o projeto !", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Objetos não selecionados")
                Return ""
            Else
                For Each row As DataRowView In DView
                    ' Only an empty Retorno skips a row here, unlike the Excel writers, which also
                    ' skip a blank Circuito. For example, Retorno "1", TSaida "A", Circuito "2",
                    ' Tipo "L", Ambiente "Sala" is written as " 1 | A | 2 | L | Sala |".
                    If Not row("Retorno").ToString = "" Then
                        ' Adiciona os valores vindos da referêcia
                        MySet.Add(" " & row("Retorno").ToString & " | " & row("TSaida").ToString & " | " & row("Circuito").ToString & " | " & row("Tipo").ToString & " | " & row("Ambiente").ToString & " |")
                    End If

                Next
                ' **************************

#Region "ESCREVENDO RELATO"
                ' ***********************
                ' SEGUNDA PARTE - ESCREVENDO RELATO FINAL
                ' **********************
                Dim strArquivo As String
                Dim smallNumber As Long

                ' NOME DO ARQUIVO
                If LibraryReference Is Nothing Then
                    LibraryReference = New LibraryReference
                End If
                ' The report is written next to the application, under the constant file name
                ' declared at the end of the class.
                strArquivo = LibraryReference.ReturnPathApplication & FilePrint.ToString

                smallNumber = FreeFile()

                ' Append is False, so each print replaces the previous file. Encoding.Default
                ' writes in the system's ANSI code page rather than UTF-8.
                Dim objWriter As New System.IO.StreamWriter(strArquivo, False, System.Text.Encoding.Default)
                For Each i In MySet
                    objWriter.WriteLine(i.ToString)
                Next
                objWriter.Close()

                ' Any non-empty value means success to btnPrint_Click, which only tests for "".
                Return "relato"
#End Region
            End If
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Error PrintRelato - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmSetAmbiente005", False, "", "suporte@empresa.example", Nothing)
            Return ""
        End Try
    End Function
#End Region

    ''' <summary>
    ''' The file name PrintRelato joins to the application path for the report text.
    ''' </summary>
    Public Const FilePrint As String = "layout4.txt"
End Class
