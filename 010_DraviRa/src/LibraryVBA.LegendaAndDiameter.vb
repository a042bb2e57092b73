' These routines expose AutoCAD LISP functions that build a photovoltaic legend from the drawing
' and look up conduit and cable diameters in a database. The legend routine scans block references
' that carry APWR extended data and matches each block name against an element list loaded for a
' configured class. It keeps one entry per block name and passes those entries, plus an optional
' conduit entry, to a table writer. The diameter routines get an OLE DB connection from the shared
' LibraryConnection field after setting its TypeDb to APOWER, run a parameterized query and read
' the first returned row. Failures are logged through LibraryError instead of being rethrown.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Imports Galravan.Library.Db

Partial Public Class LibraryVBA

#Region "NameClass"

#End Region

#Region "Legenda"
    ''' <summary>
    ''' Returns Nothing on every path, so its only effect is the legend written by
    ''' SetFileRTF_PrintLayoutLeg. The LISP arguments are not read.
    ''' </summary>
    <LispFunction("Load_ApwrLMat_ReadLegenda")>
    Public Function Load_ApwrLMat_ReadLegenda(ByVal Rbf As ResultBuffer) As ResultBuffer
        ' Declaração de variáveis
        Dim Inc As Integer = 0
        Try
            ' Chamada de função
            Dim YC_tblLege As New DataTable
            Dim YB_YBase As Integer = 0
            Dim YB_XBase As Integer = 0
            Dim YC_SearchRows() As DataRow
            Dim YB_CodBase As New JalriRa.AeleBaseBLL
            ' Loads the element rows for the class code held in settings. The column names used to
            ' query this table come from the BLL's _ELENOME, _CODCLAS and _ELELEG members, not
            ' from literals.
            With YB_CodBase
                .CODCLAS = My.MySettings.Default.FtV_ListClass
                YC_tblLege = .S_sp_AeleBase_ListEleNome_FotoVoltaico
            End With
            'Cooletando sinbolos insertados
            Dim YA_TypesFilter(2) As TypedValue
            ' XDataStart followed by a registered application name restricts the selection to
            ' INSERT entities that carry xdata under APWR.
            YA_TypesFilter(0) = New TypedValue(DxfCode.Start, "INSERT")
            YA_TypesFilter(1) = New TypedValue(DxfCode.XDataStart)
            YA_TypesFilter(2) = New TypedValue(DxfCode.ExtendedDataRegAppName, "APWR")
            Dim YA_Filter As New SelectionFilter(YA_TypesFilter)
            Dim YB_EleCod As Object = Nothing
            Dim YB_EleNome As String = ""
            Dim YB_EleLeg As String = ""
            Dim YB_ActEditor As Editor = Application.DocumentManager.MdiActiveDocument.Editor
            Dim YB_Trc As String = ""
            Dim YB_TEleNome As String = ""
            ' SelectAll searches the whole drawing without prompting. When the status is not OK,
            ' for example when nothing matches, the rest of the body is skipped and the function
            ' returns Nothing without a message.
            Dim YE_Filter As PromptSelectionResult = YB_ActEditor.SelectAll(YA_Filter)
            If YE_Filter.Status = PromptStatus.OK Then
                Dim YE_SelectAll As SelectionSet = YE_Filter.Value
                Dim YB_RegLay As New LibraryRegister
                Dim YE_tblLege As New DataTable
                ' The columns filled below (HandleObj, BlockName, CodClas, CodEle, EleLeg, Layer)
                ' must exist in the table that CreateTable builds, or the assignments throw and
                ' land in the Catch.
                YE_tblLege = YB_RegLay.CreateTable("legenda", 20)
                YB_RegLay = Nothing
                'Determinando atual banco de dados 
                Dim YA_doc As Document = Application.DocumentManager.MdiActiveDocument
                Dim YA_db As Database = YA_doc.Database
                ' The transaction only reads objects and is never committed, so disposing it at
                ' End Using leaves the drawing unchanged.
                Using YA_Trans As Transaction = YA_db.TransactionManager.StartTransaction
                    ' Carregando referências 
                    For Each YB_Id As ObjectId In YE_SelectAll.GetObjectIds
                        Dim YA_Blc As BlockReference = YA_Trans.GetObject(YB_Id, OpenMode.ForRead)
                        Dim YB_SymNome As String = YA_Blc.Name.ToString
                        'Pesquisando dados associados com a descrição 
                        YC_SearchRows = YC_tblLege.Select(YB_CodBase._ELENOME + " = '" + Replace(YB_SymNome, "'", "''") + "'")
                        If YC_SearchRows.Count > 0 Then
                            'Filtrando somente uma inserção de cada bloco
                            If YE_tblLege.Select("BlockName = '" + Replace(YB_SymNome, "'", "''") + "'").Length <= 0 Then
                                Dim YC_Lege As DataRow = YE_tblLege.NewRow
                                YC_Lege("HandleObj") = YA_Blc.Handle.ToString
                                YC_Lege("BlockName") = YB_SymNome
                                YC_Lege("CodClas") = YC_SearchRows(0).Item(YB_CodBase._CODCLAS)
                                YC_Lege("CodEle") = ""
                                YC_Lege("EleLeg") = ""
                                YC_Lege("Layer") = YA_Blc.Layer.ToString
                                YE_tblLege.Rows.Add(YC_Lege)
                            End If
                        End If
                    Next
                End Using
                ' Each entry in YE_tblBloLeg is a "BlockName|CodClas|EleLeg" string. For example,
                ' block X1 with class 12 and legend text Module gives "X1|12|Module".
                Dim YE_tblBloLeg As New ArrayList
                Dim YE_tblFiLeg As New ArrayList
                For Each YC_Row As DataRow In YE_tblLege.Rows
                    ' Repeats the lookup made during the scan. Rows only reached the table when
                    ' that lookup matched, so this normally produces one entry per row.
                    Dim YD_SearchRows() As DataRow = YC_tblLege.Select(YB_CodBase._ELENOME + " = '" & Replace(CStr(YC_Row.Item("BlockName")), "'", "''") & "'")
                    If YD_SearchRows.Count > 0 Then
                        YE_tblBloLeg.Add(YC_Row.Item("BlockName") & "|" & YC_Row.Item("CodClas") & "|" & YD_SearchRows(0).Item(YB_CodBase._ELELEG))
                    End If
                Next
                'Cooletando sinbolos insertados
                Dim YA_TypesFilter1(1) As TypedValue
                ' A second selection with no entity-type filter, matching any object whose xdata
                ' is registered under the application name set in XDataName_FtvTub.
                YA_TypesFilter1(0) = New TypedValue(DxfCode.XDataStart)
                YA_TypesFilter1(1) = New TypedValue(DxfCode.ExtendedDataRegAppName, My.Settings.XDataName_FtvTub)
                Dim YA_Filter1 As New SelectionFilter(YA_TypesFilter1)
                Dim YE_Filter1 As PromptSelectionResult = YB_ActEditor.SelectAll(YA_Filter1)
                ' Any match adds one fixed conduit line in the same three-field format as the
                ' block entries, whatever the number of conduit objects found.
                If YE_Filter1.Status = PromptStatus.OK Then
                    Dim YE_SelectAll1 As SelectionSet = YE_Filter.Value
                    YE_tblFiLeg.Add("@tub|1004|Representação de tubulação - Fotovoltaico")
                End If

                'Compondo legenda 
                If YE_tblBloLeg.Count <= 0 Then
                    MsgBox("Não foram encontrados símbolos fotovoltaicos para a impressão da legenda!", MsgBoxStyle.Information, "Legenda automática")
                    Return Nothing
                End If

                Dim YF_Table As New LibraryTable
                Dim YF_Titult As String
                ' The title is read from the application INI file under Diretorio. When it is
                ' empty, the default title is written back so the key exists on the next run.
                YF_Titult = Galravan_GetCfg("Fotovoltaico", "TituloLegenda", Diretorio + My.Settings.File_IniApp)
                If YF_Titult = "" Then
                    YF_Titult = "LEGENDA FOTOVOLTAICO"
                    Galravan_SetCfg("Fotovoltaico", "TituloLegenda", YF_Titult, Diretorio + My.Settings.File_IniApp)
                End If
                YF_Table.SetFileRTF_PrintLayoutLeg(YF_Titult, YE_tblBloLeg, YE_tblFiLeg)
            End If
        Catch ex As Exception
            ' The error is logged under the routine name Filter_DescriptionObject and is not
            ' rethrown. Execution then falls through to Return Nothing.
            LibraryError.CreateErrorGalravan(ex, "Restrição de leitura de descrições (" + CStr(Inc) + ") - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Filter_DescriptionObject", False, "", "support@vendor.example", Nothing)
        End Try
        Return Nothing
    End Function
#End Region

    ''' <summary>
    ''' Creates LibraryReference if it is missing, then clears the field after the call, so each
    ''' call works on a fresh instance. The Dwg and Id variants below follow the same pattern.
    ''' </summary>
    Public Function ReturnCurrent_Project() As String
        If LibraryReference Is Nothing Then LibraryReference = New LibraryReference
        Dim YA_Retorno As String = LibraryReference.Return_TactualProject()
        LibraryReference = Nothing
        Return YA_Retorno
    End Function

    Public Function ReturnCurrent_Dwg() As String
        If LibraryReference Is Nothing Then LibraryReference = New LibraryReference
        Dim YA_Retorno As String = LibraryReference.Return_TactualDrawing()
        LibraryReference = Nothing
        Return YA_Retorno
    End Function

    Public Function ReturnCurrent_Id() As String
        If LibraryReference Is Nothing Then LibraryReference = New LibraryReference
        Dim YA_Retorno As String = LibraryReference.Return_TactualID()
        LibraryReference = Nothing
        Return YA_Retorno
    End Function
    ' Rotina para associar um bloco a um arquivo de definição template
    <LispFunctionAttribute("InsertApoliTemp")>
    Public Function InsertApoliTemp(ByVal Rbf As ResultBuffer) As ResultBuffer
        Try
            ' Returns nil for a missing or empty argument list. Otherwise the whole buffer goes
            ' unchanged to LibrarySymbol.InsertApoliTemp.
            If Rbf Is Nothing Then Return Nothing
            If Rbf.AsArray.Count <= 0 Then Return Nothing
            Dim YA_LibSymb As New LibrarySymbol
            YA_LibSymb.InsertApoliTemp(Rbf)
            YA_LibSymb = Nothing
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Error settings InsertApoliTemp - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "InsertApoliTemp", False, "", "support@vendor.example", Nothing)
        End Try
        Return Nothing
    End Function
    ' Calculo de dimensão no tubo Fotovoltaico 
    <LispFunctionAttribute("Calc_DimensionTub")>
    Public Function Calc_DimensionTub(Optional ByVal Rbf As ResultBuffer = Nothing) As Double
        Dim YB_tblDial As New DataTable
        Dim YB_AedAc As OleDb.OleDbConnection
        Dim YB_AedDa As OleDb.OleDbDataAdapter
        If LibraryConnection Is Nothing Then LibraryConnection = New Galravan.Library.Db.LibraryConnection
        LibraryConnection.TypeDb = "APOWER"
        YB_AedAc = LibraryConnection.Galravan_OpenConnectionDB
        Dim YB_ReturnDiameter As Double = 0
        Dim YB_Area As Double = Convert.ToDouble(My.Settings.Calc_Area_Eletroduto_Minima)
        Try
            Dim YC_RowsSearch As DataRow
            YB_AedAc = LibraryConnection.Galravan_OpenConnectionDB
            ' Keeps rows whose squared inner diameter is at least the configured minimum area. For
            ' example, DiametroExt 25 and Espessura 2 give an inner diameter of 21, so the squared
            ' value is 441. With no ORDER BY, the row used is whichever the provider returns first.
            YB_AedDa = New OleDb.OleDbDataAdapter("SELECT * FROM AELEPCONCEE WHERE (DiametroExt - (2 * Espessura)) * (DiametroExt - (2 * Espessura)) >= ?", YB_AedAc)
            ' OLE DB binds ? placeholders by position, so the parameter name is only a label and
            ' the order of the Add calls must match the order of the placeholders.
            YB_AedDa.SelectCommand.Parameters.AddWithValue("@AreaMinima", YB_Area)
            YB_AedDa.Fill(YB_tblDial)
            If YB_tblDial.Rows.Count > 0 Then
                YC_RowsSearch = YB_tblDial.Rows(0)
                YB_ReturnDiameter = YC_RowsSearch.Item("Diametro")
            End If
            YB_AedAc.Close()
            YB_AedAc = Nothing
            YB_tblDial = Nothing
            Dim YB_Rbf As New ResultBuffer
            With YB_Rbf
                .Add(New TypedValue(LispDataType.Double, YB_ReturnDiameter))
            End With
            Return YB_ReturnDiameter
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Err, "Error settings BlockAtt - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA005", False, "", "support@vendor.example", Nothing)
            ' Errors are logged under the code LibraryVBA005, and 0 is returned, the same value as
            ' when no row is found.
            Return 0
        End Try
    End Function
    ' Rotina para retornar o diametro do circuito 
    <LispFunctionAttribute("RetornaDiametroCircuito")>
    Public Function RetornaDiametroCircuito(ByVal rbf As ResultBuffer) As ResultBuffer
        ' The first argument must be text of the form "CodEle|Secao". An empty string returns nil.
        ' The result is DiametroExt converted to text, which is "0" when no row matches.
        Dim Rtr As New ResultBuffer
        If rbf Is Nothing Then Return Nothing
        If rbf.AsArray(0).Value.ToString = "" Then Return Nothing
        Dim YB_RD As Object = ReturnData_Circuit("diametroext", rbf)
        Rtr.Add(New TypedValue(LispDataType.Text, CStr(YB_RD)))
        Return Rtr
    End Function

    <LispFunctionAttribute("RetornaDiametroTub")>
    Public Function RetornaDiametroTub(ByVal Rbf As ResultBuffer) As ResultBuffer
        Dim Rtr As New ResultBuffer
        ' Unlike the circuit routine, this one has no guard. A missing argument fails inside
        ' ReturnData_Tubulacao's Try, which logs the error and returns Nothing.
        Dim YB_RD As Object = ReturnData_Tubulacao("diametroext", Rbf)
        Rtr.Add(New TypedValue(LispDataType.Text, CStr(YB_RD)))
        Return Rtr
    End Function
    ' Rotina para retornar os dados do circuito 
    Public Function ReturnData_Circuit(Optional ByVal TReturn As String = "diametroext",
                                       Optional ByVal Rbf As ResultBuffer = Nothing) As Object
        Dim YC_AedAc As OleDb.OleDbConnection = Nothing
        Try
            Dim YB_Data As New DataTable

            If LibraryConnection Is Nothing Then LibraryConnection = New Galravan.Library.Db.LibraryConnection
            LibraryConnection.TypeDb = "APOWER"
            YC_AedAc = LibraryConnection.Galravan_OpenConnectionDB


            ' Splits the "CodEle|Secao" text, so "C10|2,5" gives code C10 and section 2,5. Input
            ' without a pipe raises an index error that the Catch handles. A blank section becomes
            ' 0.
            Dim YB_ActSplit As Object = Split(Rbf.AsArray(0).Value.ToString, "|")
            Dim YB_EleCod As String = Trim(YB_ActSplit(0))
            Dim YB_Bitola As String = Trim(YB_ActSplit(1))
            If YB_Bitola = "" Then YB_Bitola = "0"
            ' Isto só retornara parametro 
            Dim YD_Dta As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM AELEPCONCON WHERE CodEle = ? AND Tipo = 'FASE' AND Secao = ?", YC_AedAc)
            YD_Dta.SelectCommand.Parameters.AddWithValue("@CodEle", YB_EleCod)
            ' CDbl parses with the current culture, so 2,5 reads as 2.5 only where the comma is
            ' the decimal separator.
            YD_Dta.SelectCommand.Parameters.AddWithValue("@Secao", CDbl(YB_Bitola))
            YD_Dta.Fill(YB_Data)
            ' Only phase conductors (Tipo = 'FASE') are matched. When no row exists, the Double
            ' keeps its default of 0.
            Dim YB_RetornoDiametro As Double
            If YB_Data.Rows.Count > 0 Then
                Dim YC_RowsSearch As DataRow = YB_Data.Rows(0)
                YB_RetornoDiametro = YC_RowsSearch.Item("DiametroExt")
            End If
            YC_AedAc.Close()
            YC_AedAc = Nothing
            YB_Data = Nothing
            Dim YA_Rbf As New ResultBuffer
            ' Only an empty TReturn changes the outcome, returning Nothing. Any other value,
            ' including the default, returns the same diameter, because TReturn does not choose a
            ' column.
            Select Case TReturn
                Case ""
                    Return Nothing
                Case Else
                    Return YB_RetornoDiametro
            End Select
        Catch ex As Exception
            ' Closes the connection if it was opened before the failure, then logs the error under
            ' LibraryVBA008.
            If YC_AedAc IsNot Nothing Then YC_AedAc.Close()
            LibraryError.CreateErrorGalravan(Err, "Error settings ReturnData_Circuit - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA008", False, "", "support@vendor.example", Nothing)
            Return Nothing
        End Try
    End Function
    ' Rotina para retornar cor e layer de um objeto
    <LispFunctionAttribute("ReturnData_LayerObject")>
    Public Function ReturnData_LayerObject(Rbf As ResultBuffer) As ResultBuffer
        ' Both guards run before the Try, so an empty argument list makes AsArray(0) throw out of
        ' the LISP call instead of being logged.
        If Rbf Is Nothing Then Return Nothing
        If Rbf.AsArray(0).Value.ToString = "" Then Return Nothing
        Try
            Dim YB_tblEquip As New DataTable
            Dim YB_Rst As New ResultBuffer
            If LibraryConnection Is Nothing Then LibraryConnection = New Galravan.Library.Db.LibraryConnection
            LibraryConnection.TypeDb = "APOWER".ToUpper
            Dim YE_AedAc As OleDb.OleDbConnection = LibraryConnection.Galravan_OpenConnectionDB
            Dim YB_EleCod As String = Rbf.AsArray(0).Value.ToString
            ' EleLeg and CodLay are selected but only LayNome and LayCor are read. The inner join
            ' drops elements whose CodLay has no row in AeleLay.
            Dim YB_Query As New OleDb.OleDbDataAdapter("SELECT EleLeg, AeleBase.CodLay, AeleLay.LayNome, AeleLay.LayCor FROM AeleBase " &
                                                        " INNER JOIN AeleLay ON AeleLay.CodLay = AeleBase.CodLay" &
                                                        " WHERE CodEle = ?", YE_AedAc)
            YB_Query.SelectCommand.Parameters.AddWithValue("@CodEle", YB_EleCod)
            YB_Query.Fill(YB_tblEquip)
            If YB_tblEquip.Rows.Count > 0 Then
                Dim YD_RowsSchear As DataRow = YB_tblEquip.Rows(0)
                ' Returns "LayNome|LayCor". For example, layer PV with color 3 gives "PV|3". An
                ' unknown element gives empty text, and an error returns nil.
                YB_Rst.Add(New TypedValue(LispDataType.Text, YD_RowsSchear.Item("LayNome") & "|" & YD_RowsSchear.Item("LayCor")))
            Else
                YB_Rst.Add(New TypedValue(LispDataType.Text, ""))
            End If

            YB_tblEquip = Nothing
            YE_AedAc.Close()
            YE_AedAc = Nothing
            Return YB_Rst

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Err, "Error settings RDta_LayObj - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA009", False, "", "support@vendor.example", Nothing)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the Diametro of the first row for an element whose squared inner diameter reaches
    ''' the value after the pipe. For example, DiametroExt 32 and Espessura 2.5 give an inner
    ''' diameter of 27, so 729, which passes for "CodEle|500".
    ''' </summary>
    Public Function ReturnData_Tubulacao(Optional ByVal TReturn As String = "diametroext",
                                         Optional ByVal Rbf As ResultBuffer = Nothing) As Object
        Dim YB_AedAc As OleDb.OleDbConnection = Nothing
        Try
            Dim YB_Data As New DataTable

            If LibraryConnection Is Nothing Then LibraryConnection = New Galravan.Library.Db.LibraryConnection
            LibraryConnection.TypeDb = "APOWER"
            YB_AedAc = LibraryConnection.Galravan_OpenConnectionDB
            Dim YB_ActSplit As Object = Split(Rbf.AsArray(0).Value.ToString, "|")
            Dim YB_EleCod As String = Trim(YB_ActSplit(0))
            Dim YB_Bitola As String = Trim(YB_ActSplit(1))
            If YB_Bitola = "" Then YB_Bitola = "0"
            ' GROUP BY with HAVING collapses rows that share the same Diametro and squared inner
            ' diameter before the threshold is applied. Without ORDER BY, the first group returned
            ' is not guaranteed to be the smallest.
            Dim YD_Dta As New OleDb.OleDbDataAdapter("SELECT Diametro, (DiametroExt - 2 * Espessura) * (DiametroExt - 2 * Espessura) AS AreaMinima FROM AELEPCONCEE WHERE CodEle = ? GROUP BY Diametro, (DiametroExt - 2 * Espessura) * (DiametroExt - 2 * Espessura)  HAVING (DiametroExt - 2 * Espessura) * (DiametroExt - 2 * Espessura) >= ?", YB_AedAc)
            YD_Dta.SelectCommand.Parameters.AddWithValue("@CodEle", YB_EleCod)
            ' Replacing the comma and parsing with the invariant culture makes "2,5" and "2.5"
            ' both read as 2.5 on any machine, unlike the CDbl call in the circuit routine.
            YD_Dta.SelectCommand.Parameters.AddWithValue("@AreaMinima", Double.Parse(Replace(YB_Bitola, ",", "."), Globalization.CultureInfo.InvariantCulture))
            YD_Dta.Fill(YB_Data)
            Dim YB_RetornoDiametro As Double
            If YB_Data.Rows.Count > 0 Then
                Dim YC_RowsSearch As DataRow = YB_Data.Rows(0)
                YB_RetornoDiametro = YC_RowsSearch.Item("Diametro")
            End If
            YB_Data = Nothing
            YB_AedAc.Close()
            YB_AedAc = Nothing
            Select Case TReturn
                Case ""
                    Return Nothing
                Case Else
                    Return YB_RetornoDiametro
            End Select

        Catch ex As Exception
            ' The connection is closed on failure, the error is logged under LibraryVBA010, and
            ' Nothing becomes "" or nil for the LISP caller.
            If YB_AedAc IsNot Nothing Then YB_AedAc.Close()
            LibraryError.CreateErrorGalravan(Err, "Error settings ReturnData_Tubulacao - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA010", False, "", "support@vendor.example", Nothing)
            Return Nothing
        End Try
    End Function


End Class
