' Builds empty DataTable schemas for report data and shows local ReportViewer reports in a modal
' frmRelato window, fed by tables and texts that the caller first puts into the properties. A
' caller sets Dt_Source (plus any extra tables, table names, title and body text), then calls one
' FillReport method with a report name. That method builds the report path from the install
' folder, Settings.FolderReport, the name and TypeReport. It wraps the tables in a temporary
' DataSet, binds them and the text parameters to the viewer, and shows the dialog. When the dialog
' closes it detaches the tables again. Every backing field is Shared, so all instances share one
' set of settings, and any defaults a method fills in carry over to later calls.
Imports Galravan.Library.Relato.My
Imports Microsoft.Reporting.WinForms
Imports System.Data
Imports System.Data.DataTable

Public Class LibraryRelato

    ''' <summary>
    ''' Because these fields are Shared, a value set for one report stays in force for every later
    ''' call on any instance until it is set again. This includes the defaults the Fill methods
    ''' write back into the fields.
    ''' </summary>
    Private Shared mVar_RBox As RichTextBox
    ''' <summary>
    ''' VB treats a Nothing string as equal to "", so the Fill methods' checks of the form mVar_X =
    ''' "" catch both unset and empty values and replace them with defaults.
    ''' </summary>
    Private Shared mVar_TitleReport As String, mVar_Dt_Source As DataTable, mVar_BodyText, mVar_TypeReport, mVar_Table_Report As String
    ''' <summary>
    ''' mVar_Dt_Source_Default is declared as Object. It is only written through the DataTable-typed
    ''' Dt_Source_Default property, and that property's getter hands it back as a DataTable.
    ''' </summary>
    Private Shared mVar_DtApwrResult As DataTable, mVar_Dt_Source_Default As Object, mVar_DtApwrRisco As DataTable
    ''' <summary>
    ''' Dt_Source1 to Dt_Source4 pair by number with TableReport1 to TableReport4.
    ''' FillReport_DataSource_SubReport registers table N under the name held in TableReportN.
    ''' </summary>
    Private Shared mVar_DtApwrEstrut As DataTable, mVar_DataTitleTable As String, mVar_Dt_Source1, mVar_Dt_Source2, mVar_Dt_Source3 As DataTable
    Private Shared mVar_Dt_Source4 As DataTable, mVar_Table_Report1, mVar_Table_Report2, mVar_Table_Report3 As String
    Private Shared mVar_Table_Report4 As String

    Private mVar_RptViewer As ReportViewer
    ''' <summary>
    ''' Per instance, not Shared. The Try-wrapped Fill methods create a new form for each call and
    ''' set this back to Nothing once the dialog is closed and disposed.
    ''' </summary>
    Private frm_Relato As frmRelato

    ''' <summary>
    ''' Sent as the report parameter txtReportTitle. Most methods skip the parameter when the title
    ''' is empty, but FillReport_DataSource_DtRelato first replaces an empty title with a fixed
    ''' default.
    ''' </summary>
    Public Property TitleReport() As String
        Get
            Return mVar_TitleReport
        End Get
        Set(ByVal value As String)
            mVar_TitleReport = value
        End Set
    End Property

    ''' <summary>
    ''' Only FillReport_DataSource_DtRelato reads this, and only when it is non-empty. It is sent as
    ''' the parameter txtDataTitle.
    ''' </summary>
    Public Property DataTitleTable() As String
        Get
            Return mVar_DataTitleTable
        End Get
        Set(ByVal value As String)
            mVar_DataTitleTable = value
        End Set
    End Property

    ''' <summary>
    ''' Name under which Dt_Source is registered as the main ReportDataSource, so it must match a
    ''' dataset name in the report definition. Each Fill method writes its own default here when it
    ''' is empty. Example: after FillReport_DataSource_DtRelato runs, this holds "DtRelato", so a
    ''' later FillReport_DataSource call uses "DtRelato" instead of "DtApwrLumens".
    ''' </summary>
    Public Property TableReport() As String
        Get
            Return mVar_Table_Report
        End Get
        Set(ByVal value As String)
            mVar_Table_Report = value
        End Set
    End Property

    Public Property TableReport4() As String
        Get
            Return mVar_Table_Report4
        End Get
        Set(ByVal value As String)
            mVar_Table_Report4 = value
        End Set
    End Property

    Public Property TableReport3() As String
        Get
            Return mVar_Table_Report3
        End Get
        Set(ByVal value As String)
            mVar_Table_Report3 = value
        End Set
    End Property

    Public Property TableReport2() As String
        Get
            Return mVar_Table_Report2
        End Get
        Set(ByVal value As String)
            mVar_Table_Report2 = value
        End Set
    End Property

    Public Property TableReport1() As String
        Get
            Return mVar_Table_Report1
        End Get
        Set(ByVal value As String)
            mVar_Table_Report1 = value
        End Set
    End Property

    ''' <summary>
    ''' Appended directly after ReportName with no separator when the report path is built. When it
    ''' is empty, it is filled from Settings.TypeReport and then kept in the shared field.
    ''' </summary>
    Public Property TypeReport() As String
        Get
            Return mVar_TypeReport
        End Get
        Set(ByVal value As String)
            mVar_TypeReport = value
        End Set
    End Property

    Public Property RBox() As RichTextBox
        Get
            Return mVar_RBox
        End Get
        Set(ByVal value As RichTextBox)
            mVar_RBox = value
        End Set
    End Property

    ''' <summary>
    ''' FillReport_DataSource_SubReport sends this as txtReportBodyText. FillReport_ParametersText
    ''' sends it as both txtBodyText and txtField.
    ''' </summary>
    Public Property BodyText() As String
        Get
            Return mVar_BodyText
        End Get
        Set(ByVal value As String)
            mVar_BodyText = value
        End Set
    End Property

    ''' <summary>
    ''' Main table for every DataSet-based Fill method. If it is Nothing, DataSet.Tables.Add throws,
    ''' the method shows a message and returns False.
    ''' </summary>
    Public Property Dt_Source() As DataTable
        Get
            Return mVar_Dt_Source
        End Get
        Set(ByVal value As DataTable)
            mVar_Dt_Source = value
        End Set
    End Property

    Public Property Dt_Source1() As DataTable
        Get
            Return mVar_Dt_Source1
        End Get
        Set(ByVal value As DataTable)
            mVar_Dt_Source1 = value
        End Set
    End Property

    Public Property Dt_Source2() As DataTable
        Get
            Return mVar_Dt_Source2
        End Get
        Set(ByVal value As DataTable)
            mVar_Dt_Source2 = value
        End Set
    End Property

    Public Property Dt_Source3() As DataTable
        Get
            Return mVar_Dt_Source3
        End Get
        Set(ByVal value As DataTable)
            mVar_Dt_Source3 = value
        End Set
    End Property

    Public Property Dt_Source4() As DataTable
        Get
            Return mVar_Dt_Source4
        End Get
        Set(ByVal value As DataTable)
            mVar_Dt_Source4 = value
        End Set
    End Property

    ''' <summary>
    ''' The three DtApwr tables and Dt_Source_Default are read only by
    ''' FillReport_DataSource_WithSubReport. That method hands them to the form rather than
    ''' registering them as viewer data sources.
    ''' </summary>
    Public Property Dt_Source_DtApwrResult() As DataTable
        Get
            Return mVar_DtApwrResult
        End Get
        Set(ByVal value As DataTable)
            mVar_DtApwrResult = value
        End Set
    End Property

    Public Property Dt_Source_DtApwrRisco() As DataTable
        Get
            Return mVar_DtApwrRisco
        End Get
        Set(ByVal value As DataTable)
            mVar_DtApwrRisco = value
        End Set
    End Property

    Public Property Dt_Source_DtApwrEstrut() As DataTable
        Get
            Return mVar_DtApwrEstrut
        End Get
        Set(ByVal value As DataTable)
            mVar_DtApwrEstrut = value
        End Set
    End Property

    Public Property Dt_Source_Default() As DataTable
        Get
            Return mVar_Dt_Source_Default
        End Get
        Set(ByVal value As DataTable)
            mVar_Dt_Source_Default = value
        End Set
    End Property

    ''' <summary>
    ''' Returns a new table with no rows. Columns.Add(name) without a type creates String columns,
    ''' so every column here holds text, and the order of the Add calls fixes each column's index.
    ''' </summary>
    Public Function CreateDataTable() As DataTable

        Dim oDt As New DataTable

        Try
            With oDt
                .Columns.Add("E_NG")
                .Columns.Add("E_L")
                .Columns.Add("E_W")
                .Columns.Add("E_CD")
                .Columns.Add("E_PB")
                .Columns.Add("E_PEB")
                .Columns.Add("E_KS1")

                .Columns.Add("LE_LL")
                .Columns.Add("LE_CI")
                .Columns.Add("LE_CT")
                .Columns.Add("LE_CE")
                .Columns.Add("LE_RS")
                .Columns.Add("LE_CLD")
                .Columns.Add("LE_CLI")
                .Columns.Add("LE_LJ")
                .Columns.Add("LE_WJ")
                .Columns.Add("LE_HJ")
                .Columns.Add("LE_CDJ")
                .Columns.Add("LE_UW")
                .Columns.Add("LE_KS4")
                .Columns.Add("LE_PLD")
                .Columns.Add("LE_PLI")

                .Columns.Add("LS_LL")
                .Columns.Add("LS_CI")
                .Columns.Add("LS_CT")
                .Columns.Add("LS_CE")
                .Columns.Add("LS_RS")
                .Columns.Add("LS_CLD")
                .Columns.Add("LS_CLI")
                .Columns.Add("LS_LJ")
                .Columns.Add("LS_WJ")
                .Columns.Add("LS_HJ")
                .Columns.Add("LS_CDJ")
                .Columns.Add("LS_UW")
                .Columns.Add("LS_KS4")
                .Columns.Add("LS_PLD")
                .Columns.Add("LS_PLI")

                .Columns.Add("Z_RT")
                .Columns.Add("Z_PTA")
                .Columns.Add("Z_PTU")
                .Columns.Add("Z_RF")
                .Columns.Add("Z_RP")
                .Columns.Add("Z_KS2")
                .Columns.Add("Z_KS3_E")
                .Columns.Add("Z_PSPD_E")
                .Columns.Add("Z_KS3_T")
                .Columns.Add("Z_PSPD_T")
                .Columns.Add("Z_HZ")
                .Columns.Add("Z_LT")
                .Columns.Add("Z_LF")
                .Columns.Add("Z_FATORPZONA")
                .Columns.Add("Z_LA")
                .Columns.Add("Z_LU")
                .Columns.Add("Z_LB")
                .Columns.Add("Z_LV")

                .Columns.Add("CR_AD")
                .Columns.Add("CR_AM")
                .Columns.Add("CR_ALP_E")
                .Columns.Add("CR_AIP_E")
                .Columns.Add("CR_ADJP_E")
                .Columns.Add("CR_ALP_T")
                .Columns.Add("CR_AIP_T")
                .Columns.Add("CR_ADJP_T")

                .Columns.Add("EP_ND")
                .Columns.Add("EP_NM")
                .Columns.Add("EP_NLP_E")
                .Columns.Add("EP_NIP_E")
                .Columns.Add("EP_NDJP_E")
                .Columns.Add("EP_NLP_T")
                .Columns.Add("EP_NIP_T")
                .Columns.Add("EP_NDJP_T")

                .Columns.Add("FIELD1")
                .Columns.Add("FIELD2")
                .Columns.Add("FIELD3")
                .Columns.Add("FIELD4")
                .Columns.Add("FIELD5")
                .Columns.Add("FIELD6")

                .Columns.Add("DES_ESTRUT")
                .Columns.Add("DES_ESTRUT_ADJ_E")
                .Columns.Add("DES_ESTRUT_ADJ_T")

                .Columns.Add("ID")
                .Columns.Add("ID_ESTRUT")
                .Columns.Add("ID_ZONA")

            End With

            ' The table is returned only after all columns were added. Any failure, such as a
            ' duplicate column name, goes to the Catch block instead of returning a partial
            ' schema.
            CreateDataTable = oDt
        Catch ex As Exception
            ' On failure the user gets a message and the caller gets Nothing, so callers must
            ' check for Nothing before using the result.
            MsgBox("Ocorrência de restrição - CDataTb - " & ex.Message, MsgBoxStyle.Information, "Restrição de criação na memória")
            CreateDataTable = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shows a single-table report and returns True, or False on any error; with no As clause the
    ''' result is an Object. Its differences from FillReport_DataSource are the "DtRelato" default
    ''' name, a default title and the optional txtDataTitle parameter.
    ''' </summary>
    Public Function FillReport_DataSource_DtRelato(ByVal ReportName As String)
        Dim myDataset As New DataSet
        Try

            If mVar_Table_Report = "" Then mVar_Table_Report = "DtRelato"

            If mVar_TypeReport = "" Then mVar_TypeReport = Settings.TypeReport.ToString

            ' Plain concatenation with no separators added. For example, with ReportName "A" and
            ' TypeReport "B", the path ends in "AB", directly after Settings.FolderReport.
            Dim strPath As String = GetAppInstall() & Settings.FolderReport & ReportName & mVar_TypeReport

            Dim ReportDataSource1 As New ReportDataSource
            Dim myRptParameters As New ReportParameter

            ' A DataTable can belong to only one DataSet at a time. Tables.Add throws if Dt_Source
            ' is Nothing or already belongs to another DataSet, which is why the table is removed
            ' again after the dialog.
            myDataset.Tables.Add(Dt_Source)

            ReportDataSource1.Name = mVar_Table_Report
            ' The DataSet is new, so index 0 is Dt_Source itself. The viewer receives the caller's
            ' own table, not a copy.
            ReportDataSource1.Value = myDataset.Tables(0)

            myRptParameters = New ReportParameter("txtReportTitle", TitleReport)

            frm_Relato = New frmRelato

            With frm_Relato.RptViewer
                .LocalReport.ReportPath = strPath
                .LocalReport.DataSources.Clear()
                .LocalReport.DataSources.Add(ReportDataSource1)
                ' The default is stored in the shared field, so every later report on any instance
                ' also gets this title until TitleReport is set again. After this line the title
                ' is never empty, so the check below always sends txtReportTitle.
                If mVar_TitleReport = "" Then mVar_TitleReport = "Relatório personalizado"
                If mVar_TitleReport <> "" Then
                    myRptParameters = New ReportParameter("txtReportTitle", mVar_TitleReport)
                    .LocalReport.SetParameters(myRptParameters)
                End If
                ' When DataTitleTable is empty, txtDataTitle is not set and the report uses
                ' whatever default its definition gives that parameter.
                If mVar_DataTitleTable <> "" Then
                    myRptParameters = New ReportParameter("txtDataTitle", mVar_DataTitleTable)
                    .LocalReport.SetParameters(myRptParameters)
                End If
                ' Refresh runs only after the path, data source and parameters are all in place,
                ' so the first render already uses them.
                .LocalReport.Refresh()
                .RefreshReport()
            End With

            ' ShowDialog blocks until the user closes the window. The viewer reads the bound
            ' tables during this time, so disposing the form and detaching the tables has to wait
            ' until after it returns.
            frm_Relato.ShowDialog()
            frm_Relato.Dispose()

            frm_Relato = Nothing

            ' Detaches the caller's table so it can be added to a DataSet again. Without this, a
            ' second Fill call with the same table would throw in Tables.Add.
            myDataset.Tables.Remove(Dt_Source)

            FillReport_DataSource_DtRelato = True
        Catch ex As Exception
            MsgBox("Restrição ao carregar as informações do relatório padrão - " & ex.Message, MsgBoxStyle.Information, "Restrição de relatório")
            ' Clearing on failure detaches any table added before the error, so the caller's
            ' tables stay reusable. The function then reports False.
            myDataset.Tables.Clear()
            FillReport_DataSource_DtRelato = False
        End Try
    End Function


    ''' <summary>
    ''' Same sequence as FillReport_DataSource_DtRelato, but the default source name is
    ''' "DtApwrLumens" and only txtReportTitle is sent. An empty title is left empty rather than
    ''' defaulted.
    ''' </summary>
    Public Function FillReport_DataSource(ByVal ReportName As String)
        Dim myDataset As New DataSet
        Try

            If mVar_Table_Report = "" Then mVar_Table_Report = "DtApwrLumens"

            If mVar_TypeReport = "" Then mVar_TypeReport = Settings.TypeReport.ToString

            Dim strPath As String = GetAppInstall() & Settings.FolderReport & ReportName & mVar_TypeReport

            Dim ReportDataSource1 As New ReportDataSource
            Dim myRptParameters As New ReportParameter

            myDataset.Tables.Add(Dt_Source)

            ReportDataSource1.Name = mVar_Table_Report
            ReportDataSource1.Value = myDataset.Tables(0)

            myRptParameters = New ReportParameter("txtReportTitle", TitleReport)

            frm_Relato = New frmRelato

            With frm_Relato.RptViewer
                .LocalReport.ReportPath = strPath
                .LocalReport.DataSources.Clear()
                .LocalReport.DataSources.Add(ReportDataSource1)
                ' An empty title means txtReportTitle is not set, so the report falls back to its
                ' own parameter default.
                If TitleReport <> "" Then
                    myRptParameters = New ReportParameter("txtReportTitle", TitleReport)
                    .LocalReport.SetParameters(myRptParameters)
                End If
                .LocalReport.Refresh()
                .RefreshReport()
            End With

            frm_Relato.ShowDialog()
            frm_Relato.Dispose()

            frm_Relato = Nothing

            myDataset.Tables.Remove(Dt_Source)

            FillReport_DataSource = True
        Catch ex As Exception
            MsgBox("Erro ao carregar as informações de relatório - " & ex.Message, MsgBoxStyle.Information, "Erro relatório")
            myDataset.Tables.Clear()
            FillReport_DataSource = False
        End Try
    End Function

    ''' <summary>
    ''' QtdSubReport is the total number of tables, counting the main one. For example, 3 adds
    ''' Dt_Source, Dt_Source1 and Dt_Source2 at indices 0, 1 and 2, bound under TableReport,
    ''' TableReport1 and TableReport2. Values of 1 or less bind only the main table, and values
    ''' above 5 act like 5.
    ''' </summary>
    Public Function FillReport_DataSource_SubReport(ByVal ReportName As String, ByVal SubReportName As String, ByVal QtdSubReport As Integer)
        Dim myDataset As New DataSet
        Try
            ' Default main source name for this method is "DtDefault", which matches the schema of
            ' the same name in GetTableForReport_Spda.
            If mVar_Table_Report = "" Then mVar_Table_Report = "DtDefault"

            If mVar_TypeReport = "" Then mVar_TypeReport = Settings.TypeReport.ToString

            Dim strPath As String = GetAppInstall() & Settings.FolderReport & ReportName & mVar_TypeReport

            Dim ReportDataSource1 As New ReportDataSource, ReportDataSource2 As New ReportDataSource
            Dim ReportDataSource3 As New ReportDataSource, ReportDataSource4 As New ReportDataSource
            Dim ReportDataSource5 As New ReportDataSource, myRptParameters, myRptParameters2 As New ReportParameter

            myDataset.Tables.Add(Dt_Source)
            ' The thresholds are cumulative, so the tables always fill indices 0 to QtdSubReport-1
            ' in order. Tables in one DataSet need distinct TableName values, so two extra tables
            ' with the same non-empty name make Tables.Add throw.
            If QtdSubReport >= 2 Then myDataset.Tables.Add(mVar_Dt_Source1)
            If QtdSubReport >= 3 Then myDataset.Tables.Add(mVar_Dt_Source2)
            If QtdSubReport >= 4 Then myDataset.Tables.Add(mVar_Dt_Source3)
            If QtdSubReport >= 5 Then myDataset.Tables.Add(mVar_Dt_Source4)

            ReportDataSource1.Name = mVar_Table_Report
            ReportDataSource1.Value = myDataset.Tables(0)

            ' TableReport1 to TableReport4 get no default here. Each name must be set to the
            ' dataset name the report expects before QtdSubReport reaches its number.
            If QtdSubReport >= 2 Then
                ReportDataSource2.Name = mVar_Table_Report1
                ReportDataSource2.Value = myDataset.Tables(1)
            End If

            If QtdSubReport >= 3 Then
                ReportDataSource3.Name = mVar_Table_Report2
                ReportDataSource3.Value = myDataset.Tables(2)
            End If

            If QtdSubReport >= 4 Then
                ReportDataSource4.Name = mVar_Table_Report3
                ReportDataSource4.Value = myDataset.Tables(3)
            End If

            If QtdSubReport >= 5 Then
                ReportDataSource5.Name = mVar_Table_Report4
                ReportDataSource5.Value = myDataset.Tables(4)
            End If

            ' These are only initial values. Each parameter is rebuilt and actually sent inside
            ' the With block, and only when its text is non-empty.
            myRptParameters = New ReportParameter("txtReportTitle", mVar_TitleReport)
            myRptParameters2 = New ReportParameter("txtReportBodyText", mVar_BodyText)

            frm_Relato = New frmRelato
            With frm_Relato.RptViewer
                frm_Relato.mVar_Id_Format = "2018"
                .LocalReport.ReportPath = strPath
                .LocalReport.DataSources.Clear()
                .LocalReport.DataSources.Add(ReportDataSource1)
                ' Each extra table is registered with the viewer and also handed to the form
                ' through DataSource_DtDefaultN, so the form holds the same tables the viewer
                ' binds.
                If QtdSubReport >= 2 Then
                    .LocalReport.DataSources.Add(ReportDataSource2)
                    frm_Relato.DataSource_DtDefault1 = myDataset.Tables(1)
                End If
                If QtdSubReport >= 3 Then
                    .LocalReport.DataSources.Add(ReportDataSource3)
                    frm_Relato.DataSource_DtDefault2 = myDataset.Tables(2)
                End If
                If QtdSubReport >= 4 Then
                    .LocalReport.DataSources.Add(ReportDataSource4)
                    frm_Relato.DataSource_DtDefault3 = myDataset.Tables(3)
                End If
                If QtdSubReport >= 5 Then
                    .LocalReport.DataSources.Add(ReportDataSource5)
                    frm_Relato.DataSource_DtDefault4 = myDataset.Tables(4)
                End If
                If TitleReport <> "" Then
                    myRptParameters = New ReportParameter("txtReportTitle", TitleReport)
                    .LocalReport.SetParameters(myRptParameters)
                End If
                If mVar_BodyText <> "" Then
                    myRptParameters2 = New ReportParameter("txtReportBodyText", mVar_BodyText)
                    .LocalReport.SetParameters(myRptParameters2)
                End If
                .LocalReport.Refresh()
                .RefreshReport()
            End With

            frm_Relato.ShowDialog()
            frm_Relato.Dispose()

            frm_Relato = Nothing

            '===================================================================
            '  Remove as tabelas no DataSet myDataset
            '===================================================================

            myDataset.Tables.Remove(Dt_Source)
            ' The removal uses the same thresholds, and the property getters return the same
            ' shared fields that were added. Exactly the tables added above are detached, in the
            ' same order.
            If QtdSubReport >= 2 Then myDataset.Tables.Remove(Dt_Source1)
            If QtdSubReport >= 3 Then myDataset.Tables.Remove(Dt_Source2)
            If QtdSubReport >= 4 Then myDataset.Tables.Remove(Dt_Source3)
            If QtdSubReport >= 5 Then myDataset.Tables.Remove(Dt_Source4)

            FillReport_DataSource_SubReport = True
        Catch ex As Exception
            MsgBox("Erro ao carregar as informações de relatório - " & ex.Message, MsgBoxStyle.Information, "Erro relatório")
            myDataset.Tables.Clear()
            FillReport_DataSource_SubReport = False
        End Try
    End Function

    ''' <summary>
    ''' Adds five tables to the DataSet but registers only Dt_Source with the viewer. The other four
    ''' go to the form's properties. All five must be set and distinct, and none may already belong
    ''' to another DataSet, or Tables.Add throws and the method returns False.
    ''' </summary>
    Public Function FillReport_DataSource_WithSubReport(ByVal ReportName As String, ByVal SubReportName As String)
        Dim myDataset As New DataSet
        Try

            If mVar_Table_Report = "" Then mVar_Table_Report = "DtApwrEstrut"

            If mVar_TypeReport = "" Then mVar_TypeReport = Settings.TypeReport.ToString

            Dim strPath As String = GetAppInstall() & Settings.FolderReport & ReportName & mVar_TypeReport

            Dim ReportDataSource1 As New ReportDataSource
            Dim myRptParameters As New ReportParameter

            ' The Add order fixes the indices read below: 0 main, 1 DtApwrEstrut, 2 Default, 3
            ' DtApwrResult, 4 DtApwrRisco.
            myDataset.Tables.Add(Dt_Source)
            myDataset.Tables.Add(Dt_Source_DtApwrEstrut)
            myDataset.Tables.Add(Dt_Source_Default)
            myDataset.Tables.Add(Dt_Source_DtApwrResult)
            myDataset.Tables.Add(Dt_Source_DtApwrRisco)

            ReportDataSource1.Name = mVar_Table_Report
            ReportDataSource1.Value = myDataset.Tables(0)

            myRptParameters = New ReportParameter("txtReportTitle", TitleReport)

            frm_Relato = New frmRelato

            With frm_Relato.RptViewer
                .LocalReport.ReportPath = strPath
                .LocalReport.DataSources.Clear()
                .LocalReport.DataSources.Add(ReportDataSource1)
                ' The index-to-property mapping must follow the Add order above. Swapping an Add
                ' would hand the form the wrong table.
                frm_Relato.DataSource_DtApwrEstrut = myDataset.Tables(1)
                frm_Relato.DataSource_DtDefault = myDataset.Tables(2)
                frm_Relato.DataSource_DtApwrResult = myDataset.Tables(3)
                frm_Relato.DataSource_DtApwrRisco = myDataset.Tables(4)
                If TitleReport <> "" Then
                    myRptParameters = New ReportParameter("txtReportTitle", TitleReport)
                    .LocalReport.SetParameters(myRptParameters)
                End If
                .LocalReport.Refresh()
                .RefreshReport()
            End With

            frm_Relato.ShowDialog()
            frm_Relato.Dispose()

            frm_Relato = Nothing


            '===================================================================
            '  Remove as tabelas no DataSet myDataset
            '===================================================================

            myDataset.Tables.Remove(Dt_Source)
            ' All five tables are detached after the dialog closes, so every one of them can be
            ' reused in a later call.
            myDataset.Tables.Remove(Dt_Source_DtApwrEstrut)
            myDataset.Tables.Remove(Dt_Source_Default)
            myDataset.Tables.Remove(Dt_Source_DtApwrResult)
            myDataset.Tables.Remove(Dt_Source_DtApwrRisco)

            FillReport_DataSource_WithSubReport = True
        Catch ex As Exception
            MsgBox("Erro ao carregar as informações de relatório - " & ex.Message, MsgBoxStyle.Information, "Erro relatório")
            myDataset.Tables.Clear()
            FillReport_DataSource_WithSubReport = False
        End Try
    End Function

    ''' <summary>
    ''' Shows a report that takes text parameters only, with no DataSet. There is no Try, so a bad
    ''' path or parameter error reaches the caller as an exception. When the method does return, the
    ''' result is always True, after the dialog has closed.
    ''' </summary>
    Public Function FillReport_ParametersText(ByVal ReportName As String)
        If mVar_TypeReport = "" Then mVar_TypeReport = Settings.TypeReport.ToString

        Dim strPath As String = GetAppInstall() & Settings.FolderReport & ReportName & mVar_TypeReport

        frm_Relato = New frmRelato

        With frm_Relato.RptViewer
            .LocalReport.ReportPath = strPath
            ' The title is sent here even when it is empty, unlike the Fill methods, which skip an
            ' empty title.
            Dim myRptParameters As New ReportParameter, myRptParameters2, myRptParameters3 As New ReportParameter
            myRptParameters = New ReportParameter("txtReportTitle", TitleReport)
            myRptParameters2 = New ReportParameter("txtBodyText", mVar_BodyText)
            ' txtField gets the same BodyText as txtBodyText, so both parameters always carry the
            ' same text.
            myRptParameters3 = New ReportParameter("txtField", mVar_BodyText)

            .LocalReport.SetParameters(myRptParameters)
            .LocalReport.SetParameters(myRptParameters2)
            .LocalReport.SetParameters(myRptParameters3)

            .RefreshReport()
            .Refresh()

            frm_Relato.ShowDialog()
        End With

        FillReport_ParametersText = True

    End Function


    ''' <summary>
    ''' Returns an empty table whose columns match the data-source name given, compared without
    ''' regard to case. An unknown name returns a table with no columns, not Nothing. A Nothing
    ''' argument fails in ToLower, and the Catch block then returns Nothing after a message.
    ''' </summary>
    Public Function GetTableForReport_Spda(ByVal TipoDataTable As String) As DataTable

        Dim oDt As New DataTable

        Try
            ' Both sides are lowercased, so "DTRELATO", "DtRelato" and "dtrelato" all select the
            ' same case.
            Select Case TipoDataTable.ToLower
                Case ("DtRelato".ToLower)
                    With oDt

                        ' Only this schema is typed: FIELD1 to FIELD10 are String and FIELD11 to
                        ' FIELD15 are Double. Text stored in the Double columns is converted on
                        ' assignment, and text that cannot be read as a number makes the
                        ' assignment fail.
                        .Columns.Add("FIELD1", GetType(String))
                        .Columns.Add("FIELD2", GetType(String))
                        .Columns.Add("FIELD3", GetType(String))
                        .Columns.Add("FIELD4", GetType(String))
                        .Columns.Add("FIELD5", GetType(String))
                        .Columns.Add("FIELD6", GetType(String))
                        .Columns.Add("FIELD7", GetType(String))
                        .Columns.Add("FIELD8", GetType(String))
                        .Columns.Add("FIELD9", GetType(String))
                        .Columns.Add("FIELD10", GetType(String))
                        .Columns.Add("FIELD11", GetType(Double))
                        .Columns.Add("FIELD12", GetType(Double))
                        .Columns.Add("FIELD13", GetType(Double))
                        .Columns.Add("FIELD14", GetType(Double))
                        .Columns.Add("FIELD15", GetType(Double))

                    End With
                Case ("DtApwrEstrut".ToLower)
                    With oDt
                        ' All columns are untyped String columns. Beside the value columns, this
                        ' schema adds LE_DES_, LS_DES_ and E_DES_ text columns that
                        ' CreateDataTable lacks, and it leaves out the Z_ columns.
                        .Columns.Add("E_NG")
                        .Columns.Add("E_L")
                        .Columns.Add("E_W")
                        .Columns.Add("E_CD")
                        .Columns.Add("E_PB")
                        .Columns.Add("E_PEB")
                        .Columns.Add("E_KS1")

                        .Columns.Add("LE_LL")
                        .Columns.Add("LE_CI")
                        .Columns.Add("LE_CT")
                        .Columns.Add("LE_CE")
                        .Columns.Add("LE_RS")
                        .Columns.Add("LE_CLD")
                        .Columns.Add("LE_CLI")
                        .Columns.Add("LE_LJ")
                        .Columns.Add("LE_WJ")
                        .Columns.Add("LE_HJ")
                        .Columns.Add("LE_CDJ")
                        .Columns.Add("LE_UW")
                        .Columns.Add("LE_KS4")
                        .Columns.Add("LE_PLD")
                        .Columns.Add("LE_PLI")

                        .Columns.Add("LS_LL")
                        .Columns.Add("LS_CI")
                        .Columns.Add("LS_CT")
                        .Columns.Add("LS_CE")
                        .Columns.Add("LS_RS")
                        .Columns.Add("LS_CLD")
                        .Columns.Add("LS_CLI")
                        .Columns.Add("LS_LJ")
                        .Columns.Add("LS_WJ")
                        .Columns.Add("LS_HJ")
                        .Columns.Add("LS_CDJ")
                        .Columns.Add("LS_UW")
                        .Columns.Add("LS_KS4")
                        .Columns.Add("LS_PLD")
                        .Columns.Add("LS_PLI")

                        .Columns.Add("LE_DES_CI")
                        .Columns.Add("LE_DES_CT")
                        .Columns.Add("LE_DES_CE")
                        .Columns.Add("LE_DES_RS")
                        .Columns.Add("LE_DES_CLD")

                        .Columns.Add("LS_DES_CI")
                        .Columns.Add("LS_DES_CT")
                        .Columns.Add("LS_DES_CE")
                        .Columns.Add("LS_DES_RS")
                        .Columns.Add("LS_DES_CLD")

                        .Columns.Add("CR_AD")
                        .Columns.Add("CR_AM")
                        .Columns.Add("CR_ALP_E")
                        .Columns.Add("CR_AIP_E")
                        .Columns.Add("CR_ADJP_E")
                        .Columns.Add("CR_ALP_T")
                        .Columns.Add("CR_AIP_T")
                        .Columns.Add("CR_ADJP_T")

                        .Columns.Add("EP_ND")
                        .Columns.Add("EP_NM")
                        .Columns.Add("EP_NLP_E")
                        .Columns.Add("EP_NIP_E")
                        .Columns.Add("EP_NDJP_E")
                        .Columns.Add("EP_NLP_T")
                        .Columns.Add("EP_NIP_T")
                        .Columns.Add("EP_NDJP_T")

                        .Columns.Add("FIELD1")
                        .Columns.Add("FIELD2")
                        .Columns.Add("FIELD3")
                        .Columns.Add("FIELD4")
                        .Columns.Add("FIELD5")
                        .Columns.Add("FIELD6")

                        .Columns.Add("DES_ESTRUT")
                        .Columns.Add("DES_ESTRUT_ADJ_E")
                        .Columns.Add("DES_ESTRUT_ADJ_T")

                        .Columns.Add("ID")
                        .Columns.Add("ID_ESTRUT")
                        .Columns.Add("ID_ZONA")

                        .Columns.Add("E_DES_CD")
                        .Columns.Add("E_DES_PB")
                        .Columns.Add("E_DES_PEB")
                        .Columns.Add("E_DES_KS1")

                        'Colunas extras utilizadas para os card final do relatório
                        .Columns.Add("COMPL1")
                        .Columns.Add("COMPL2")
                        .Columns.Add("COMPL3")
                        .Columns.Add("COMPL4")
                        .Columns.Add("COMPL5")

                    End With

                Case ("DtApwrResult".ToLower)
                    With oDt

                        ' The Z_DES_ columns hold text next to the matching Z_ columns. The EP_
                        ' block here has no EP_ND or EP_NM, unlike the DtApwrEstrut schema.
                        .Columns.Add("Z_DES_RT")
                        .Columns.Add("Z_DES_PTA")
                        .Columns.Add("Z_DES_PTU")
                        .Columns.Add("Z_DES_RF")
                        .Columns.Add("Z_DES_RP")
                        .Columns.Add("Z_DES_KS2")
                        .Columns.Add("Z_DES_KS3_E")
                        .Columns.Add("Z_DES_PSPD_E")
                        .Columns.Add("Z_DES_HZ")
                        .Columns.Add("Z_DES_LT")
                        .Columns.Add("Z_DES_LF")

                        .Columns.Add("Z_RT")
                        .Columns.Add("Z_PTA")
                        .Columns.Add("Z_PTU")
                        .Columns.Add("Z_RF")
                        .Columns.Add("Z_RP")
                        .Columns.Add("Z_KS2")
                        .Columns.Add("Z_KS3_E")
                        .Columns.Add("Z_PSPD_E")
                        .Columns.Add("Z_KS3_T")
                        .Columns.Add("Z_PSPD_T")
                        .Columns.Add("Z_HZ")
                        .Columns.Add("Z_LT")
                        .Columns.Add("Z_LF")
                        .Columns.Add("Z_FATORPZONA")
                        .Columns.Add("Z_LA")
                        .Columns.Add("Z_LU")
                        .Columns.Add("Z_LB")
                        .Columns.Add("Z_LV")

                        .Columns.Add("CR_AD")
                        .Columns.Add("CR_AM")
                        .Columns.Add("CR_ALP_E")
                        .Columns.Add("CR_AIP_E")
                        .Columns.Add("CR_ADJP_E")
                        .Columns.Add("CR_ALP_T")
                        .Columns.Add("CR_AIP_T")
                        .Columns.Add("CR_ADJP_T")

                        .Columns.Add("Z_DES_KS3_T")
                        .Columns.Add("Z_DES_PSPD_T")
                        .Columns.Add("EP_NLP_E")
                        .Columns.Add("EP_NIP_E")
                        .Columns.Add("EP_NDJP_E")
                        .Columns.Add("EP_NLP_T")
                        .Columns.Add("EP_NIP_T")
                        .Columns.Add("EP_NDJP_T")


                        .Columns.Add("FIELD1")
                        .Columns.Add("FIELD2")
                        .Columns.Add("FIELD3")
                        .Columns.Add("FIELD4")
                        .Columns.Add("FIELD5")
                        .Columns.Add("FIELD6")

                        .Columns.Add("DES_ESTRUT")
                        .Columns.Add("DES_ESTRUT_ADJ_E")
                        .Columns.Add("DES_ESTRUT_ADJ_T")

                        .Columns.Add("ID")
                        .Columns.Add("ID_ESTRUT")
                        .Columns.Add("ID_ZONA")

                    End With


                Case ("DtDefault".ToLower)
                    With oDt

                        ' ID plus FIELD1 to FIELD20, all String. This schema matches the
                        ' "DtDefault" name FillReport_DataSource_SubReport uses by default.
                        .Columns.Add("ID")
                        .Columns.Add("FIELD1")
                        .Columns.Add("FIELD2")
                        .Columns.Add("FIELD3")
                        .Columns.Add("FIELD4")
                        .Columns.Add("FIELD5")
                        .Columns.Add("FIELD6")
                        .Columns.Add("FIELD7")
                        .Columns.Add("FIELD8")
                        .Columns.Add("FIELD9")
                        .Columns.Add("FIELD10")
                        .Columns.Add("FIELD11")
                        .Columns.Add("FIELD12")
                        .Columns.Add("FIELD13")
                        .Columns.Add("FIELD14")
                        .Columns.Add("FIELD15")
                        .Columns.Add("FIELD16")
                        .Columns.Add("FIELD17")
                        .Columns.Add("FIELD18")
                        .Columns.Add("FIELD19")
                        .Columns.Add("FIELD20")

                    End With

                Case ("DtApwrRisco".ToLower)
                    With oDt

                        ' All String columns. ID, DES_ESTRUT, ID_ZONA and ID_ESTRUT carry the same
                        ' names as in the other DtApwr schemas.
                        .Columns.Add("ID")
                        .Columns.Add("DES_ESTRUT")
                        .Columns.Add("ID_ZONA")
                        .Columns.Add("RA")
                        .Columns.Add("RU")
                        .Columns.Add("RUP")
                        .Columns.Add("RUT")
                        .Columns.Add("RB")
                        .Columns.Add("RV")
                        .Columns.Add("RVP")
                        .Columns.Add("RVT")

                        .Columns.Add("FIELD1")
                        .Columns.Add("FIELD2")
                        .Columns.Add("FIELD3")
                        .Columns.Add("FIELD4")
                        .Columns.Add("FIELD5")
                        .Columns.Add("FIELD6")
                        .Columns.Add("FIELD7")

                        .Columns.Add("ID_ESTRUT")

                    End With

                ' These two cases return a table from a new DsReport instance, so the table still
                ' belongs to that DataSet. The Fill methods add Dt_Source to their own DataSet,
                ' which throws for a table already in another one, so these tables cannot be
                ' passed there as they are.
                Case ("dtdimens".ToLower)
                    Dim DsDimens As New DsReport
                    oDt = DsDimens.DtDimens
                Case ("acomp".ToLower)
                    Dim DsRel As New DsReport
                    oDt = DsRel.DtGalravanAComp

            End Select

            ' Reached for every case, including an unmatched name, which returns the empty table
            ' created at the start.
            GetTableForReport_Spda = oDt
        Catch ex As Exception
            MsgBox("Ocorrência de restrição - CDataTb - " & ex.Message, MsgBoxStyle.Information, "Restrição de criação na memória")
            GetTableForReport_Spda = Nothing
        End Try
    End Function

End Class
