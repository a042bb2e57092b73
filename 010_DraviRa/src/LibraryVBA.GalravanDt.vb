' Three AutoLISP-callable functions read element tables from an OLE DB database and write
' pipe-delimited text files into the folder returned by ReturnPathApplication. Each one sets
' TypeDb to "APOWER" before opening the connection. ReturnData_GalravanDt turns a pipe-separated
' argument into a parameterized filter on AeleBase joined with AeleClas and writes the matching
' rows to GalravanDt.dll. ReturnData_GalravanDt2Full dumps every Aelepval row to GalravanDt2.dll.
' ReturnData_GalravanDt2 writes one element's Aelepval row to that same file, first overwriting
' its voltage column from the drawing's cfg file, and returns that row's text to LISP. The
' class-level LibraryConnection and LibraryReference are created lazily on first use, though
' ReturnData_GalravanDt2 uses a local LibraryReference.
Imports Galravan
Imports DraviRa.My
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports System.Text
Imports JalriRa
Imports System.IO
Imports Component_Library
Imports System.Data.OleDb
Imports System.Xml.Serialization
Imports Microsoft.Win32
Imports Autodesk.AutoCAD

Partial Public Class LibraryVBA

#Region "Atributes"

#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Comando que busca dados da aeledt em txt e converte para dadt
    ''' </summary>
    <LispFunction("ReturnData_GalravanDt")>
    Public Function ReturnData_GalravanDt(rBf As ResultBuffer) As ResultBuffer
        If rBf Is Nothing Then Return Nothing
        ' With no argument, or an empty first value, the function returns Nothing without touching
        ' the database or the file.
        If rBf.AsArray()(0).Value.ToString = "" Then Return Nothing

        'Varíaveis
        Dim Res_Sql As String = ""

        Dim cod_eleclas_array() As String = Nothing
        Dim Cod_Ele As String = ""
        Dim cod_eleclas_array_aux As String = ""
        Dim cod_eleclas_aux As String = ""
        Dim des_eleclas As String = ""
        Dim elenome As String = ""
        Dim dwgname As String = ""
        Dim ParamValues As New List(Of String)

        ' The argument is one string with up to six "|" fields: element code, ";"-list of class
        ' codes, description filter, legend filter, element name and drawing name. Fields that are
        ' missing at the end stay empty. For example, "E1|C1;C2" sets Cod_Ele to "E1" and the
        ' class array to {"C1","C2"}, with no other filters.
        Dim Str_Param As String = rBf.AsArray()(0).Value.ToString
        Try
            Dim arrayString As Object = Split(Str_Param, "|")
            Dim UbArray As Integer = UBound(arrayString)
            'Validações
            If UbArray >= 0 Then Cod_Ele = arrayString(0)
            If UbArray >= 1 Then cod_eleclas_array_aux = arrayString(1)
            If UbArray >= 1 Then cod_eleclas_array = Split(cod_eleclas_array_aux, ";")
            If UbArray >= 2 Then cod_eleclas_aux = arrayString(2)
            If UbArray >= 3 Then des_eleclas = arrayString(3)
            If UbArray >= 4 Then elenome = arrayString(4)
            If UbArray >= 5 Then dwgname = arrayString(5)

            'filtro codigo
            If Not Cod_Ele = "" Then
                ' Each filter appends a "?" placeholder and pushes its value onto ParamValues in
                ' the same order. OLE DB binds "?" parameters by position, so clause order and
                ' value order must stay in step.
                Res_Sql &= "AND Codele = ?"
                ParamValues.Add(Cod_Ele)
            End If

            'FILTRO DESCRIÇÃO
            If Not cod_eleclas_aux = "" Then
                ' Description entries are separated by "@@". The match mode comes from the first
                ' three characters of the whole filter, and each entry then drops its own first
                ' three characters and keeps up to 255 more. For example, "*  abc@@*  def" yields
                ' "%abc" and "%def".
                Dim Vtemp As String() = Split(cod_eleclas_aux, "@@")
                Res_Sql &= "AND ( "
                'filtro Tipo like de descrição   *%
                Dim ft As String = Trim(Mid(cod_eleclas_aux, 1, 3))

                ' "*" matches the end of ClasDes (leading %), "**" matches anywhere, "***" matches
                ' the start, and any other prefix compares for equality.
                If ft = "*" Then
                    For Each ar As Object In Vtemp
                        Res_Sql &= " OR ClasDes like ?"
                        ParamValues.Add("%" & Mid(ar, 4, 255))
                    Next
                ElseIf ft = "**" Then
                    For Each ar As Object In Vtemp
                        Res_Sql &= " OR ClasDes like ?"
                        ParamValues.Add("%" & Mid(ar, 4, 255) & "%")
                    Next
                ElseIf ft = "***" Then
                    For Each ar As Object In Vtemp
                        Res_Sql &= " OR ClasDes like ?"
                        ParamValues.Add(Mid(ar, 4, 255) & "%")
                    Next
                Else
                    For Each ar As Object In Vtemp
                        Res_Sql &= " OR ClasDes = ?"
                        ParamValues.Add(Mid(ar, 4, 255))
                    Next
                End If
                ' Every entry begins with " OR ", so the group opens as "(  OR ". Replacing that
                ' with "(" turns "AND (  OR ClasDes like ? OR ClasDes like ?)" into "AND (ClasDes
                ' like ? OR ClasDes like ?)".
                Res_Sql = Replace(Res_Sql & ")", "(  OR ", "(")
            End If
            '---------------------------------------------------------------------------------------
            'FILTRO ELELEG
            If Not des_eleclas = "" Then
                ' The legend filter reuses the same three-character prefix rule. Unlike the
                ' description filter, an unrecognized prefix adds no condition and no parameter.
                Dim ft As String = Trim(Mid(des_eleclas, 1, 3))

                If ft = "*" Then
                    Res_Sql &= " AND Eleleg like ?"
                    ParamValues.Add("%" & Mid(des_eleclas, 4, 255))
                ElseIf ft = "**" Then
                    Res_Sql &= " AND Eleleg like ?"
                    ParamValues.Add("%" & Mid(des_eleclas, 4, 255) & "%")
                ElseIf ft = "***" Then
                    Res_Sql &= " AND Eleleg like ?"
                    ParamValues.Add(Mid(des_eleclas, 4, 255) & "%")
                End If
            End If

            '----------------------------------------------------------------------------------------
            Dim ClassSql As String = ""
            ' All class codes go into one parenthesized OR group, and seq only tells the first
            ' placeholder apart from the rest. For example, "C1;C2" gives " AND (Aelebase.CodClas
            ' = ? OR Aelebase.CodClas = ?)" with parameters "C1" and "C2".
            If Not cod_eleclas_array_aux = "" Then
                Dim seq As Integer = 1
                ClassSql = " AND (Aelebase.CodClas = "
                For Each cod_sele As Object In cod_eleclas_array

                    If seq <= 1 Then

                        ClassSql = ClassSql & "?"
                    Else

                        ClassSql = ClassSql & " OR Aelebase.CodClas = " & "?"
                    End If
                    ParamValues.Add(CStr(cod_sele))

                    seq = seq + 1
                Next
                ClassSql = ClassSql & ")"
            End If

            If Not ClassSql = "" Then
                Res_Sql &= ClassSql
            End If


            '--------------------------------------------------------------------------------
            'filtro nome do ele
            If Not elenome = "" Then
                Res_Sql &= "AND Elenome = ?"
                ParamValues.Add(elenome)
            End If
            'filtro arquivo dwg
            If Not dwgname = "" Then
                Res_Sql &= "AND (Aelebase.EleNome + '.dwg') = ?"
                ParamValues.Add(dwgname)
            End If

            Dim DTb As DataTable
            DTb = New DataTable
            ' These are shared class-level objects, created on the first call and then reused by
            ' later calls.
            If LibraryConnection Is Nothing Then LibraryConnection = New Galravan.Library.Db.LibraryConnection
            If LibraryReference Is Nothing Then LibraryReference = New LibraryReference

            'Acessa banco de dados aeledt.mdb
            LibraryConnection.TypeDb = "APOWER"
            ' TypeDb has to be set before this call, because it selects which database the
            ' connection opens.
            Dim cnAeledt As OleDbConnection = LibraryConnection.Galravan_OpenConnectionDB
            Dim arqip As String = LibraryReference.ReturnPathApplication()

            'Seta ordenação para BD
            Dim ordenacao_bd As String = Galravan_GetCfg("Caracteres", "TipoOrdenacao", arqip & My.Settings.File_IniApp).ToString() 'tipoordenacao: 0=asc; 1=desc
            ' An empty sort setting is written back to the ini file as "0" so later calls find a
            ' value, and this call uses 0 too.
            If ordenacao_bd.ToString.Trim = "" Then
                Galravan_SetCfg("Caracteres", "TipoOrdenacao", "0", arqip & My.Settings.File_IniApp)
                ordenacao_bd = 0
            End If

            ' The always-true WHERE clause lets every optional filter start with AND, even when no
            ' earlier filter was added.
            Dim Sql As String = "SELECT AeleBase.Codele, Aelebase.CodClas, AeleClas.ClasDes, Aelebase.EleLeg, Aelebase.Elenome, (Aelebase.EleNome + '.dwg') AS DwgFileCompl " & _
                                "FROM AeleBase " & _
                                "INNER JOIN AeleClas ON AeleClas.CodClas = AeleBase.CodClas " & _
                                "WHERE 1 = 1 " & Res_Sql & ""

            ' Only "0" adds ascending order by EleLeg. Any other value leaves the row order
            ' unspecified by the query.
            If ordenacao_bd = "0" Then
                Sql &= " Order By Aelebase.EleLeg ASC"
            End If

            Dim daAct As New OleDbDataAdapter(Sql, cnAeledt)
            For Each ParamValue As String In ParamValues
                ' The parameter name "?" is not used for matching, so only the insertion order
                ' taken from ParamValues decides the binding.
                daAct.SelectCommand.Parameters.AddWithValue("?", ParamValue)
            Next
            daAct.Fill(DTb)

            ' The file is opened only when rows were found, so a query with no results leaves any
            ' earlier GalravanDt.dll unchanged. When it is written, it is overwritten in the
            ' system default ANSI encoding, with the header line first.
            If DTb.Rows.Count > 0 Then
                'verificação de dircaddt para gravação do txt
                Dim objStreamWriter As New StreamWriter(arqip & "GalravanDt.dll", False, System.Text.Encoding.Default)

                Dim DataConteudo As String = "CODSYMB||CLASSE|DESCR|??????|DWGFILE"
                objStreamWriter.WriteLine(DataConteudo)

                For Each row As DataRow In DTb.Rows


                    ' The row values are stored back into the filter variables, and an empty
                    ' column keeps the value from the previous row. For the first row, that is the
                    ' value parsed from the argument.
                    If Not row.Item(0).ToString = "" Then Cod_Ele = row.Item(0).ToString
                    If Not row.Item(1).ToString = "" Then cod_eleclas_array_aux = row.Item(1).ToString
                    If Not row.Item(2).ToString = "" Then cod_eleclas_aux = row.Item(2).ToString
                    If Not row.Item(3).ToString = "" Then des_eleclas = row.Item(3).ToString
                    If Not row.Item(4).ToString = "" Then elenome = row.Item(4).ToString
                    If Not row.Item(5).ToString = "" Then dwgname = row.Item(5).ToString

                    objStreamWriter.WriteLine(Cod_Ele & "|" & cod_eleclas_array_aux & "|" & cod_eleclas_aux & "|" & des_eleclas & "|" & elenome & "|" & dwgname)

                Next
                objStreamWriter.Close()
            End If

            DTb = Nothing
            cnAeledt.Close()
            cnAeledt = Nothing

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught and logged here. OLE DB, IO and other
            ' exceptions propagate to the caller.
            LibraryError.CreateErrorGalravan(Err, "Error settings ReturnDADt - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0014", False, "", "suporte@company.example", Nothing)
        Finally

        End Try
        ' The result is always Nothing, because the caller reads the written file instead.
        Return Nothing
    End Function

    ''' <summary>
    ''' Comando que busca dados da aelepval em txt e converte para dadt2
    ''' </summary>
    <LispFunction("ReturnData_GalravanDt2Full")>
    Public Function ReturnData_GalravanDt2Full(rBf As ResultBuffer)

        ' The argument is ignored, and every Aelepval row is written to GalravanDt2.dll, replacing
        ' its contents.
        Try

            If LibraryReference Is Nothing Then LibraryReference = New LibraryReference
            If LibraryConnection Is Nothing Then LibraryConnection = New Galravan.Library.Db.LibraryConnection

            Dim DTb2 As DataTable
            DTb2 = New DataTable

            'Acessa banco de dados aeledt.mdb
            LibraryConnection.TypeDb = "APOWER"
            Dim cnDb As OleDbConnection = LibraryConnection.Galravan_OpenConnectionDB
            Dim arqip As String = LibraryReference.ReturnPathApplication()
            Dim daPval As New OleDbDataAdapter("SELECT * FROM Aelepval", cnDb)
            daPval.Fill(DTb2)

            '------------------------------------------------
            Dim objStreamWriter As New StreamWriter(arqip & "GalravanDt2.dll", False, System.Text.Encoding.Default)

            Dim DataConteudo As String = "CODSYMB|QDC|PR01"
            objStreamWriter.WriteLine(DataConteudo)


            For Each row As DataRow In DTb2.Rows
                Dim DadosPval As String = ""
                ' The loop covers columns 1 through Count-2, so the first and last columns are
                ' left out. An empty cell is written as "_", and the fields are joined with "|".
                ' For example, cells "", "Q1", "5" give "_|Q1|5".
                For k As Integer = 1 To DTb2.Columns.Count - 2 'Apenas o Cod,Qdc, pr01, pr02, pr03... 20 campos
                    If row.Item(k).ToString = "" Then
                        DadosPval = IIf(Len(DadosPval) <= 0, "_", DadosPval & "|" & "_")
                    Else
                        If DadosPval = "" Then
                            ' DadosPval is empty in this branch, so the IIf always takes the cell
                            ' value, and that value starts the line.
                            DadosPval = IIf(Len(DadosPval) <= 0, row.Item(k).ToString, DadosPval & "|" & "_")
                        Else
                            DadosPval &= "|" & row.Item(k).ToString
                        End If
                    End If
                Next
                ' Each database row becomes exactly one text line, even when all its cells are
                ' empty.
                objStreamWriter.WriteLine(DadosPval)
            Next
            objStreamWriter.Close()
            cnDb.Close()
            cnDb = Nothing
            DTb2 = Nothing
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(Err, "Error settings ReturnDADt2Full - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0015", False, "", "suporte@company.example", Nothing)
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Comando que busca dados da aepval em txt e converte para dadt2
    ''' </summary>
    <LispFunction("ReturnData_GalravanDt2")>
    Public Function ReturnData_GalravanDt2(Rbf As ResultBuffer) As ResultBuffer

        ' Unlike ReturnData_GalravanDt2Full, this writes at most one data row and hands its text
        ' back to LISP.
        Try
            Dim result As ResultBuffer = Nothing
            Dim Ten_DBL As Double = 0
            If Rbf Is Nothing Then Return Nothing
            ' An empty first value falls through to the final Return Nothing without opening the
            ' database or writing the file.
            If Not Rbf.AsArray()(0).Value.ToString = "" Then

                Dim Strparam1 As String = Rbf.AsArray()(0).Value.ToString
                If LibraryConnection Is Nothing Then LibraryConnection = New Galravan.Library.Db.LibraryConnection
                ' This local instance hides the class field, so the field is neither created nor
                ' changed by this function.
                Dim LibraryReference As New LibraryReference

                'Acessa banco de dados aeledt.mdb
                LibraryConnection.TypeDb = "APOWER"
                Dim cnDb As OleDbConnection = LibraryConnection.Galravan_OpenConnectionDB
                Dim arqip As String = LibraryReference.ReturnPathApplication()

                'Recupera código da classe e pega o FieldName que contém o campo tensão
                Dim Dtb As DataTable = New DataTable

                'Query das informações
                Dim AELEBASE_BLL As AeleBaseBLL = New AeleBaseBLL()
                Dim APWRCLASSE_BLL As ApwrPropClasBLL = New ApwrPropClasBLL()
                Dim DT_AELEBASEBLL As DataTable = New DataTable
                Dim DT_APWRPROPCLASBLL As DataTable = New DataTable

                ' The BLL objects load the AeleBase rows for this element code and the class
                ' property rows, with an empty class code passed. Both tables are searched in
                ' memory later.
                With AELEBASE_BLL
                    .CODELE = Strparam1
                    .CODCLAS = ""
                    DT_AELEBASEBLL = DirectCast(.S_sp_AeleBase_CodEle(), DataTable)
                End With

                With APWRCLASSE_BLL
                    .CODCLAS = ""
                    DT_APWRPROPCLASBLL = DirectCast(.S_sp_ApwrPropClas(), DataTable)
                End With

                Dim DadosTxtApwr As String = arqip & "GalravanDt2.dll"
                Dim daPval As OleDbDataAdapter
                If Not Strparam1 = "" Then
                    daPval = New OleDbDataAdapter("SELECT * FROM Aelepval WHERE CodEle = ?", cnDb)
                    daPval.SelectCommand.Parameters.AddWithValue("?", Strparam1)
                Else
                    daPval = New OleDbDataAdapter("SELECT * FROM Aelepval", cnDb)
                End If

                ' The cfg file is found from the install path, the current project folder and the
                ' current drawing name, and its DIMENSIONAMENTO/TENSAO entry supplies the voltage.
                Dim Curr_Proj_Path As String = GetAppInstall() & ReturnCurrent_Project() & "\" & ReturnCurrent_Dwg() & ".cfg"
                Dim Tensao As Object = LibraryReference.Return_FieldCfg("DIMENSIONAMENTO", "TENSAO", Curr_Proj_Path).ToString
                ' Prefixing "0" lets an empty entry parse as 0, and "220" becomes "0220", which
                ' parses to 220. A non-numeric entry throws a FormatException, which the
                ' AutoCAD-only catch does not handle.
                Ten_DBL = Double.Parse("0" & Tensao)

                daPval.Fill(Dtb)

                Dim DR_aebase() As DataRow = Nothing
                Dim objStreamWriter As New StreamWriter(DadosTxtApwr, False, System.Text.Encoding.Default)

                '--------------Campos APWR-----------------------------
                Dim DataConteudo As String = "CODSYMB|QDC|PR01"
                objStreamWriter.WriteLine(DataConteudo)
                Dim CodClass_Ele As String = ""

                Dim RR As Integer = 0
                Dim Txt_TenAttr As String = ""
                For Each row As DataRow In Dtb.Rows
                    CodClass_Ele = ""
                    RR = -1
                    ' The class code is looked up by the argument's code, not by the row's own
                    ' column. Quotes are doubled so the DataTable.Select filter string stays well
                    ' formed.
                    If Not DT_AELEBASEBLL Is Nothing Then
                        'BUSCAR NA TABELA AEBASE
                        DR_aebase = DT_AELEBASEBLL.Select(AELEBASE_BLL._CODELE & " = '" & Replace(Strparam1, "'", "''") & "'")

                        If DR_aebase.Count > 0 Then
                            CodClass_Ele = DR_aebase(0).Item(AELEBASE_BLL._CODCLAS).ToString
                        End If
                    End If


                    If DT_APWRPROPCLASBLL.Rows.Count > 0 And Not CodClass_Ele = "" Then
                        DR_aebase = Nothing
                        DR_aebase = DT_APWRPROPCLASBLL.Select(APWRCLASSE_BLL._CODCLAS & "= '" & Replace(CodClass_Ele, "'", "''") & "'")
                        If DR_aebase.Count > 0 Then
                            Txt_TenAttr = DR_aebase(0).Item(APWRCLASSE_BLL._DES_FIELD).ToString 'Tensao da classe 
                            ' DES_FIELD holds "|"-separated field names, and RR counts up to the
                            ' position of the name equal to APWR_FieldTensao. If no name matches,
                            ' the loop ends with RR at the last index. If no class row is found,
                            ' RR stays -1 and nothing is written.
                            Dim ArrayP As Object = Txt_TenAttr.Split("|")
                            For Each Elem As Object In ArrayP
                                RR = RR + 1
                                If Elem.ToString = My.Settings.APWR_FieldTensao Then
                                    Exit For
                                End If
                            Next
                        End If

                        If RR >= 0 And Not CodClass_Ele = "" Then 'Só vai adicionar o valor auto aos ele que contém o campo tensão
                            row.BeginEdit()
                            ' An offset of 2 maps field position to DataTable column. With names
                            ' "PR01|TENSAO" and a setting of "TENSAO", RR is 1, so column 3
                            ' receives Ten_DBL.
                            row.Item(RR + 2) = Ten_DBL
                            row.EndEdit()
                        End If
                    End If

                    Dim DadosPval As String = ""
                    ' The row is encoded the same way as in ReturnData_GalravanDt2Full, with
                    ' column 0 and the last column skipped and "_" used for empty cells.
                    For k As Short = 1 To Dtb.Columns.Count - 2 'Apenas o Cod,Qdc, pr01, pr02, pr03... 20 campos
                        If row.Item(k).ToString = "" Then
                            DadosPval = IIf(Len(DadosPval) <= 0, "_", DadosPval & "|" & "_")
                        Else
                            If DadosPval = "" Then
                                DadosPval = IIf(Len(DadosPval) <= 0, row.Item(k).ToString, DadosPval & "|" & "_")
                            Else
                                DadosPval &= "|" & row.Item(k).ToString
                            End If
                        End If
                    Next

                    objStreamWriter.WriteLine(DadosPval)
                    ' The code is always non-empty here, so the first row is returned as a single
                    ' LISP text value and the loop stops. The file then holds the header and at
                    ' most one row, and when no rows are found the function returns Nothing.
                    If Not Strparam1 = "" Then
                        result = New ResultBuffer
                        With result
                            .Add(New TypedValue(LispDataType.Text, DadosPval))
                        End With
                        Exit For
                    End If
                Next
                objStreamWriter.Close()
                Dtb = Nothing
                AELEBASE_BLL = Nothing
                APWRCLASSE_BLL = Nothing
                ' Only the local LibraryReference is cleared here, and the class-level field is
                ' unchanged.
                LibraryReference = Nothing
                Return result
            End If
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' A runtime error is logged with its own error code, and LISP receives nil.
            LibraryError.CreateErrorGalravan(Err, "Error settings Aegdt2 - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0016", False, "", "suporte@company.example", Nothing)
            Return Nothing
        End Try
        Return Nothing
    End Function

#End Region


End Class
