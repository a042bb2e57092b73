' Exposes configuration values, panel circuit loads and stored drawing object records to AutoLISP
' as functions registered with the LispFunction attribute. Each function reads its arguments by
' position from the incoming ResultBuffer and answers with a ResultBuffer. In that buffer,
' ListBegin/ListEnd pairs build nested lists, and an empty pair reaches LISP as nil. Install paths
' and the current project, drawing and ID come from a new LibraryReference created per call, which
' also reads and writes configuration alongside Galravan_GetCfg. Both panel functions overwrite
' the shared Dt_QdcDraw table with a fresh sum from LibrarySymbol on every call, and the append
' command reuses one shared LibraryRegister.
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports System.Data.OleDb
Imports DraviRa.ModFramework
Imports Galravan.Library.Relato
Imports JalriRa
Imports Galravan.Library.Log
Imports System.Runtime.Remoting.Lifetime
Imports System.Security.AccessControl
Imports System.Windows.Ink
Imports System.Windows.Interop
Imports Microsoft.Office.Interop
Imports Autodesk.Windows
Imports Autodesk.AutoCAD.Geometry
Imports Galravan.Library.Db
Imports Autodesk.AutoCAD.ApplicationServices.Application
Imports System.Environment
Imports Autodesk.AutoCAD.Colors
Imports System.Runtime.InteropServices
Imports System.Windows

Partial Public Class LibraryCad
    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication 'Precisa ser adicionado

    ''' <summary>
    ''' Shared across all calls; AppendAllFilesDB_Project creates it on first use and reuses it
    ''' afterwards.
    ''' </summary>
    Shared Library_Register As LibraryRegister
    ''' <summary>
    ''' Passed to the error logger as the class name when object extraction fails.
    ''' </summary>
    Private Shared mVar_NameClass As String ' nome da class 

#Region "Retorna dados Gerais"
    ''' <summary>
    ''' Returns the application install path as a single text value.
    ''' </summary>
    <LispFunction("ReturnPath_Install")> _
    Public Function ReturnPath_Install(ByVal Rbf As ResultBuffer) As ResultBuffer

        Dim LispReturn As New ResultBuffer()
        Dim LibraryReference As New LibraryReference

        Dim PathApp As String = LibraryReference.ReturnPathApplication
        LispReturn.Add(New TypedValue(LispDataType.Text, PathApp))

        Return LispReturn

    End Function
    ''' <summary>
    ''' Expects three arguments: block name, field name and configuration kind. If any one is empty,
    ''' the result is nil.
    ''' </summary>
    <LispFunction("ReturnCfg_Field")> _
    Public Function ReturnCfg_Field(ByVal Rbf As ResultBuffer) As ResultBuffer

        If Rbf Is Nothing Then Return Nothing
        If Rbf.AsArray()(0).Value.ToString = "" Then Return Nothing
        If Rbf.AsArray()(1).Value.ToString = "" Then Return Nothing
        If Rbf.AsArray()(2).Value.ToString = "" Then Return Nothing
        Dim ResultBuffer As New ResultBuffer
        Dim LibraryReference As New LibraryReference

        Dim NameField As String = Rbf.AsArray()(1).Value.ToString
        Dim NameBloco As String = Rbf.AsArray()(0).Value.ToString
        Dim NameArquivoCFG As String = Rbf.AsArray()(2).Value.ToString
        Dim PathFileCfg As String = ""

        Dim ValueField As Object = Nothing
        Dim ResultBufferFieldModFramework As New ResultBuffer
        Try

            If LibraryReference Is Nothing Then LibraryReference = New LibraryReference
            ' The kind is matched case-insensitively. "app" reads Projeto.cfg in the install
            ' folder, "project" reads Projeto.cfg inside the current project's folder and "ini"
            ' reads Iniapp.ini. Anything else reads the current drawing's own cfg file, e.g.
            ' drawing "Planta1" in project "ObraA" gives the install path followed by
            ' "ObraA\Planta1.cfg".
            Select Case NameArquivoCFG.ToLower
                Case "app".ToLower
                    PathFileCfg = LibraryReference.ReturnPathApplication & "Projeto.cfg"
                Case "project".ToLower
                    PathFileCfg = LibraryReference.ReturnPathApplication & LibraryReference.Return_TactualProject & "\Projeto.cfg"
                Case "ini".ToLower
                    PathFileCfg = LibraryReference.ReturnPathApplication & "Iniapp.ini"
                Case Else
                    PathFileCfg = LibraryReference.ReturnPathApplication & LibraryReference.Return_TactualProject & "\" & LibraryReference.Return_TactualDrawing & ".cfg"
            End Select
            ValueField = Galravan_GetCfg(NameBloco, NameField, PathFileCfg)
            With ResultBufferFieldModFramework
                ' A missing value is sent as an empty list, which LISP reads as nil, rather than
                ' as empty text.
                If ValueField Is Nothing Then
                    .Add(New TypedValue(LispDataType.ListBegin))
                    .Add(New TypedValue(LispDataType.ListEnd))
                Else
                    .Add(New TypedValue(LispDataType.Text, ValueField))
                End If
            End With

        Catch ex As Exception
            ResultBuffer = Nothing
        Finally
            LibraryReference = Nothing
        End Try

        Return ResultBufferFieldModFramework

    End Function

    ''' <summary>
    ''' Arguments are block then field; the data comes from Return_AllFieldCfg_Cab, and any
    ''' exception becomes nil.
    ''' </summary>
    <LispFunction("ReturnCfg_Data")> _
    Public Function ReturnCfg_Data(ByVal Rbf As ResultBuffer) As ResultBuffer

        Dim LispReturn As New ResultBuffer()
        Dim LibraryReference As New LibraryReference

        Dim NameField As String = Rbf.AsArray()(1).Value.ToString
        Dim NameBloco As String = Rbf.AsArray()(0).Value.ToString
        Try
            LispReturn = LibraryReference.Return_AllFieldCfg_Cab(NameBloco, NameField)
        Catch ex As Exception
            LispReturn = Nothing
        Finally
            LibraryReference = Nothing
        End Try

        Return LispReturn

    End Function
    ''' <summary>
    ''' Same as ReturnCfg_Data, but reads through Return_Old_AllFieldCfg_Cab.
    ''' </summary>
    <LispFunction("ReturnCfg_Old_Data")> _
    Public Function ReturnCfg_Old_Data(ByVal Rbf As ResultBuffer) As ResultBuffer

        Dim LispReturn As New ResultBuffer()
        Dim LibraryReference As New LibraryReference

        Dim NameField As String = Rbf.AsArray()(1).Value.ToString
        Dim NameBloco As String = Rbf.AsArray()(0).Value.ToString
        Try
            LispReturn = LibraryReference.Return_Old_AllFieldCfg_Cab(NameBloco, NameField)
        Catch ex As Exception
            LispReturn = Nothing
        Finally
            LibraryReference = Nothing
        End Try

        Return LispReturn

    End Function

    ''' <summary>
    ''' The full buffer, including block and field at positions 0 and 1, is passed on so
    ''' SetCfg_DataFull can read the values that follow them. As a Sub it returns nothing to LISP,
    ''' and exceptions are discarded.
    ''' </summary>
    <LispFunction("SetCfg_Data")> _
    Public Sub SetCfg_DataFull(ByVal Rbf As ResultBuffer)

        Dim LispReturn As New ResultBuffer()
        Dim LibraryReference As New LibraryReference

        Dim NameBloco As String = Rbf.AsArray()(0).Value.ToString
        Dim NameField As String = Rbf.AsArray()(1).Value.ToString
        Try
            LispReturn = LibraryReference.SetCfg_DataFull(NameBloco, NameField, Rbf)
        Catch ex As Exception
            LispReturn = Nothing
        Finally
            LibraryReference = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Mirrors SetCfg_Data through SetCfg_Old_DataFull. It returns True once the call completes or
    ''' fails with an AutoCAD runtime exception; other exceptions propagate to the caller.
    ''' </summary>
    <LispFunction("SetCfg_Old_Data")> _
    Public Function SetCfg_Old_DataFull(ByVal Rbf As ResultBuffer)

        Dim LispReturn As New ResultBuffer()
        Dim LibraryReference As New LibraryReference

        Dim NameBloco As String = Rbf.AsArray()(0).Value.ToString
        Dim NameField As String = Rbf.AsArray()(1).Value.ToString
        Try
            LispReturn = LibraryReference.SetCfg_Old_DataFull(NameBloco, NameField, Rbf)
        Catch ei As Autodesk.AutoCAD.Runtime.Exception
            LispReturn = Nothing
        Finally
            LibraryReference = Nothing
        End Try

        Return True

    End Function


    ''' <summary>
    ''' Takes the panel name as its only argument and recomputes the drawing's panel table before
    ''' filtering it.
    ''' </summary>
    <LispFunction("ReturnQdc_ListPot")> _
    Public Function ReturnQdc_ListPot(ByVal Rbf As ResultBuffer) As ResultBuffer

        Dim NameQuadro As String
        Dim DataRowCABQDC As DataRow
        Dim ResultBufferField As ResultBuffer = Nothing

        NameQuadro = Rbf.AsArray()(0).Value.ToString
        ' Overwrites the shared Dt_QdcDraw, so other members see the table from the latest call.
        Dt_QdcDraw = New LibrarySymbol().SumQDC_Drawing()

        ' If the board table is null or empty, LISP gets nil. Otherwise each row of the board
        ' becomes one list of circuit, W, VA and voltage.
        If Dt_QdcDraw Is Nothing Then Return Nothing
        If Dt_QdcDraw.Rows.Count <= 0 Then Return Nothing

        ResultBufferField = New ResultBuffer
        With ResultBufferField
            ' Rows are emitted as one list per row with no outer list around them. The panel name
            ' is embedded in the filter expression as a quoted literal.
            For Each DataRowCABQDC In Dt_QdcDraw.Select("Quadro = '" & NameQuadro & "'")
                .Add(New TypedValue(LispDataType.ListBegin))
                .Add(New TypedValue(LispDataType.Text, DataRowCABQDC("Circuito")))
                .Add(New TypedValue(LispDataType.Double, DataRowCABQDC("PotW")))
                .Add(New TypedValue(LispDataType.Double, DataRowCABQDC("PotVA")))
                .Add(New TypedValue(LispDataType.Double, DataRowCABQDC("Tensao")))
                .Add(New TypedValue(LispDataType.ListEnd))
            Next
        End With
        Return ResultBufferField
    End Function

    ''' <summary>
    ''' Text variant of ReturnQdc_ListPot: the rows are wrapped in one outer list, sorted by
    ''' circuit, and the power values go out as strings with two decimals.
    ''' </summary>
    <LispFunction("ReturnQdc_ListPotS")> _
    Public Function ReturnQdc_ListPotS(ByVal Rbf As ResultBuffer) As ResultBuffer

        Dim NameQuadro As String
        Dim GridDtv As DataView
        Dim DrV As DataRowView
        Dim ResultBufferField As ResultBuffer = Nothing
        Dim bNullBuffer As Boolean = False

        ' With no arguments the name is empty, so only rows whose Quadro is empty match.
        If Rbf Is Nothing Then NameQuadro = "" Else NameQuadro = Rbf.AsArray()(0).Value.ToString
        Dt_QdcDraw = New LibrarySymbol().SumQDC_Drawing()

        ' A null table short-circuits before Rows is read. A null or empty table produces a list
        ' holding a single nil, (nil).
        If Dt_QdcDraw Is Nothing Then bNullBuffer = True Else If Dt_QdcDraw.Rows.Count <= 0 Then bNullBuffer = True
        ResultBufferField = New ResultBuffer
        If bNullBuffer = True Then
            With ResultBufferField
                .Add(New TypedValue(LispDataType.ListBegin))
                .Add(New TypedValue(LispDataType.Nil, Nothing))
                .Add(New TypedValue(LispDataType.ListEnd))
            End With
            Return ResultBufferField
        End If

        ' The view keeps only the current rows of the chosen panel and orders them by Circuito
        ' ascending.
        GridDtv = New DataView(Dt_QdcDraw, "Quadro = '" & NameQuadro & "'", ("Circuito ASC"), DataViewRowState.CurrentRows)

        With ResultBufferField
            .Add(New TypedValue(LispDataType.ListBegin))
            ' A panel with no rows yields an outer list holding one empty list, so LISP still
            ' receives a list.
            If GridDtv.Count <= 0 Then
                .Add(New TypedValue(LispDataType.ListBegin))
                .Add(New TypedValue(LispDataType.ListEnd))

            Else
                For Each DrV In GridDtv
                    .Add(New TypedValue(LispDataType.ListBegin))
                    .Add(New TypedValue(LispDataType.Text, DrV("Circuito").ToString))
                    ' PotW and PotVA are parsed and reformatted with the current culture, e.g.
                    ' 1500.5 becomes "1500.50" and 200 becomes "200.00". Tensao is sent
                    ' unformatted.
                    .Add(New TypedValue(LispDataType.Text, Double.Parse(CStr(DrV("PotW"))).ToString("0.00")))
                    .Add(New TypedValue(LispDataType.Text, Double.Parse(CStr(DrV("PotVA"))).ToString("0.00")))
                    .Add(New TypedValue(LispDataType.Text, DrV("Tensao")))
                    .Add(New TypedValue(LispDataType.ListEnd))
                Next
            End If
            .Add(New TypedValue(LispDataType.ListEnd))

        End With
        Return ResultBufferField
    End Function
#End Region

#Region "Extrai informações para preservar backup e arquivo DWG"

    ''' <summary>
    ''' The first argument selects the scope. "dwg" or "dwgs" return records of the current project
    ''' ID stored for this drawing, "all" returns every record of that ID, and any other word
    ''' returns nil.
    ''' </summary>
    <LispFunction("ReturnAllObjects_Galravan")> _
    Public Shared Function ReturnExtractObjectsFromFile(ByVal rBf As ResultBuffer) As ResultBuffer

        If rBf Is Nothing Then Return Nothing

        Dim LispReturn As New ResultBuffer()
        Dim OleDbDataTable As New DataTable
        Dim LibraryReferences As New LibraryReference
        Dim LibraryConnection As New LibraryConnection
        Dim ConnectionDb As OleDb.OleDbConnection = Nothing

        Try
            ' The drawing name is read before the connection opens; stored records refer to it
            ' with a "DB_" prefix.
            Dim NameDwg As String = LibraryReferences.Return_TactualDrawing
            With LibraryConnection
                .TypeDb = "APOWER"
                ' The connection goes to the database chosen by TypeDb. The Finally block closes
                ' it on every exit, including the early return for an unknown scope.
                ConnectionDb = .Galravan_OpenConnectionDB
            End With
            Dim OleDbDataAdapter As OleDb.OleDbDataAdapter
            Select Case rBf.AsArray()(0).Value.ToString.ToLower
                Case "DWG".ToLower
                    OleDbDataAdapter = New OleDb.OleDbDataAdapter("Select * From AeleObjC Where Id = " & LibraryReferences.Return_TactualID & " And Dwg = ?", ConnectionDb)
                    ' OleDb binds parameters by position to the ?, so the name "@Dwg" is only a
                    ' label.
                    OleDbDataAdapter.SelectCommand.Parameters.AddWithValue("@Dwg", "DB_" & NameDwg)
                Case "DWGS".ToLower
                    OleDbDataAdapter = New OleDb.OleDbDataAdapter("Select * From AeleObjC Where Id = " & LibraryReferences.Return_TactualID & " And Dwg = ?", ConnectionDb)
                    OleDbDataAdapter.SelectCommand.Parameters.AddWithValue("@Dwg", "DB_" & NameDwg)
                Case "ALL".ToLower
                    OleDbDataAdapter = New OleDb.OleDbDataAdapter("Select * From AeleObjC Where Id = " & LibraryReferences.Return_TactualID & "", ConnectionDb)
                Case Else
                    Return Nothing
            End Select

            OleDbDataAdapter.Fill(OleDbDataTable)
            Dim ValueAll
            With LispReturn

                If OleDbDataTable.Rows.Count <= 0 Then
                    .Add(New TypedValue(LispDataType.ListBegin))
                    .Add(New TypedValue(LispDataType.ListEnd))
                Else
                    .Add(New TypedValue(LispDataType.ListBegin))
                    ' Each record becomes a list holding one text, made by joining every column
                    ' except ID and DWG, each value followed by "|". For example, columns Id, Dwg,
                    ' Handle and Layer holding 7, DB_A, 2F and E-LUZ give ("2F|E-LUZ|"). The rows
                    ' are wrapped in one outer list, and with no rows the result is an empty list.
                    For Each OleDbDataRow As DataRow In OleDbDataTable.Rows
                        .Add(New TypedValue(LispDataType.ListBegin))
                        ValueAll = Nothing
                        For Each ColumnDataColumn As DataColumn In OleDbDataTable.Columns
                            ' Column names are compared in lower case, so Id, ID and id are all
                            ' skipped.
                            If ColumnDataColumn.ColumnName.ToString.ToLower <> "ID".ToLower And ColumnDataColumn.ColumnName.ToString.ToLower <> "DWG".ToLower Then
                                ValueAll += OleDbDataRow.Item(ColumnDataColumn.ColumnName.ToString).ToString + "|"
                            End If
                        Next
                        .Add(New TypedValue(LispDataType.Text, ValueAll))
                        .Add(New TypedValue(LispDataType.ListEnd))
                    Next
                    .Add(New TypedValue(LispDataType.ListEnd))

                End If
            End With

            Return LispReturn

        Catch ex As Exception
            ' Any failure is logged with the code "LibraryCad023", and LISP receives nil.
            Dim LibraryError As New LibraryError
            LibraryError.CreateErrorGalravan(Err, "", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad023", False, "", "suporte@fornecedor.example", Nothing)
            LibraryError = Nothing
            Return Nothing
        Finally
            If ConnectionDb IsNot Nothing Then ConnectionDb.Close()
        End Try

    End Function

    ''' <summary>
    ''' Runs AppendAllFilesDB_Project(False) on the shared LibraryRegister. It does nothing when
    ''' IsProjectValid is False, swallows exceptions and always returns nil to LISP.
    ''' </summary>
    <LispFunction("AppendAll")> _
    Public Function AppendAllFilesDB_Project(ByVal Rbuffer As ResultBuffer)
        Try
            If IsProjectValid() = False Then Return Nothing
            If Library_Register Is Nothing Then Library_Register = New LibraryRegister
            Library_Register.AppendAllFilesDB_Project(False)
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

#End Region

End Class
