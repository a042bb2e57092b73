' Exports lighting tables from the "APOWER" OleDb database into a pipe-delimited text file named
' GalravanDt3.dll in the application folder, for use from AutoCAD LISP. ReturnData_GalravanDt3
' takes a "tag|arg|arg…" string, picks a per-table export from the tag and passes it the whole
' split array. Aengedt3_Full rewrites the file with five bracketed sections, adds placeholder
' intensity rows and ends with an end marker. Aengedt3_Intensidade rewrites the same file with
' only the filtered intensity section. All three share the class-level LibraryConnection and
' LibraryReference objects, which are created on first use.
Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Geometry
Imports System.Data.OleDb.OleDbConnection
Imports System.Data.SqlClient.SqlConnection
Imports System.Globalization
Imports Autodesk.AutoCAD.Colors
Imports System.Runtime.InteropServices.Marshal
Imports Galravan.Library.ScreenClass

Imports CultureInfo = System.Globalization.CultureInfo
Imports System.Text
Imports Autodesk.AutoCAD.GraphicsInterface

Imports DraviRa.PositionUCS
Imports Galravan.Library.Types.AeBoxModel.AeBox
Imports Galravan.Library.Types.AeBoxModel.AeBox.ModelStruct

Imports Galravan.Library.Db.Database

Imports Galravan.Library.Types.Common.BFunctions
Imports System.Data.OleDb

Imports Galravan.Library.Types.AeCatModel.AeCatalogDt
Imports Galravan.Library.Types.AeCatModel.AeCat
Imports Galravan.Library.Types.AeCatModel.AeCatalogCmp
Imports System.IO

Imports Galravan.Library.Types.AeTypesModel.AeTemplates
Imports Galravan.Library.Component.Graphic.File
Imports Galravan.Library.Component.Graphic.GraphicModify


Imports Galravan.Library.Component.Graphic.Symbol

Partial Public Class LibraryVBA

    ' Geral

    '******************************************************
    '* < Retorno de ResultBuffer, no modo local"
    '******************************************************
    <LispFunction("ReturnData_GalravanDt3")> _
     Public Function ReturnData_GalravanDt3(rbF As ResultBuffer) As ResultBuffer

        Dim oReturn As New ResultBuffer

        'Entrada
        If IsNothing(rbF) Then Return Nothing
        ' Only the first item of the buffer is read, and an empty value ends the call with nil
        ' before any export runs.
        If rbF.AsArray()(0).Value.ToString = "" Then Return Nothing

        Dim Sel As String = rbF.AsArray()(0).Value.ToString

        Try
            ' Splitting on "|" puts the tag at index 0 and the arguments after it, so
            ' "tab_intensidade|L1|30|0" gives tag, CodEle "L1", angle "30" and intensity "0". The
            ' whole array is handed on, so handlers read their arguments from index 1.
            Dim Str As Object = Split(Sel, "|")
            ' Both the tag and each case label are lowercased, so "TAB_Luminoso" and
            ' "tab_luminoso" pick the same branch.
            Select Case CStr(Str(0)).ToLower

                Case "tab_aelelux".ToLower
                    Call Aengedt3_AeleLux(Str)

                Case "tab_aelereg".ToLower
                    Call Aengedt3_AeleReg(Str)

                Case "tab_aeleutil".ToLower
                    Call Aengedt3_AeleUtil(Str)

                Case "tab_luminoso".ToLower
                    Call Aengedt3_Luminoso(Str)

                Case "tab_intensidade".ToLower
                    Call Aengedt3_Intensidade(Str)

                ' An unrecognised tag is handled the same way as "tab_aelelux".
                Case Else
                    Call Aengedt3_AeleLux(Str)

            End Select

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' This handler catches only AutoCAD runtime exceptions; other exception types pass out
            ' to the caller.
            Call LibraryError.CreateErrorGalravan(Err, "Error settings AengDt3 - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0017", False, "", "suporte@fornecedor.example", Nothing)

        End Try

        ' The LISP caller always gets nil; the result of the call is the file written by the
        ' chosen handler.
        Return Nothing

    End Function

    '******************************************************
    '* < Gera TXT para Manutenção Completa Aengedt3.dll"
    '******************************************************
    <LispFunction("Aengedt3_Full")> _
   Public Function Aengedt3_Full(Rbf As ResultBuffer) As ResultBuffer

        If IsNothing(LibraryConnection) Then LibraryConnection = New Galravan.Library.Db.LibraryConnection
        If LibraryReference Is Nothing Then LibraryReference = New LibraryReference

        ' TypeDb is set before the connection is opened, so the open uses the "APOWER" database.
        LibraryConnection.TypeDb = "APOWER"
        Dim oConn As System.Data.OleDb.OleDbConnection = LibraryConnection.Galravan_OpenConnectionDB()
        Dim sPath As System.String = LibraryReference.ReturnPathApplication()
        Dim sw As StreamWriter = Nothing

        Try

            ' Despite the extension, the file is plain text. It is overwritten on each run (append
            ' is False) and written in the system default encoding.
            Dim sAeDt3Dll As System.String = sPath & "GalravanDt3.dll"
            Dim dt As New System.Data.DataTable()
            Dim da As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM Aelelux", oConn)
            da.Fill(dt)
            sw = New StreamWriter(sAeDt3Dll, False, System.Text.Encoding.Default)
            sw.WriteLine("[TAB_AELELUX]")

            Dim bL As String = ""
            ' Each row becomes one line with its fields in a fixed order, joined by "|". A null
            ' column converts to an empty string, so it leaves an empty field; for example a row
            ' with a null Descricao writes "A1||500".
            For Each dr As DataRow In dt.Rows
                bL = ""
                'Campos
                bL = IIf(dr("CodLux").ToString <> "", dr("CodLux").ToString, "") & "|" & _
                     IIf(dr("Descricao").ToString <> "", dr("Descricao").ToString, "") & "|" & _
                     IIf(dr("Lux").ToString <> "", dr("Lux").ToString, "")
                sw.WriteLine(bL)
            Next

            '-------------------------------------------------------------------------------------------------------

            dt = Nothing
            ' A new table is used for each query, so rows and columns from the previous table do
            ' not carry into the next section.
            dt = New System.Data.DataTable()
            da = Nothing
            da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM Aelereg", oConn)
            da.Fill(dt)
            sw.WriteLine("[TAB_AELEREG]")

            ' Every line has ten fields in this order. Readers split each line on "|" and find
            ' values by position, so the order must not change.
            For Each dr As DataRow In dt.Rows
                bL = ""
                'Campos
                bL = IIf(dr("CodReg").ToString <> "", dr("CodReg").ToString, "") & "|" & _
                     IIf(dr("RegNome").ToString <> "", dr("RegNome").ToString, "") & "|" & _
                     IIf(dr("RegEst").ToString <> "", dr("RegEst").ToString, "") & "|" & _
                     IIf(dr("RegEstU").ToString <> "", dr("RegEstU").ToString, "") & "|" & _
                     IIf(dr("RegAlt").ToString <> "", dr("RegAlt").ToString, "") & "|" & _
                     IIf(dr("RegAltU").ToString <> "", dr("RegAltU").ToString, "") & "|" & _
                     IIf(dr("RegRot").ToString <> "", dr("RegRot").ToString, "") & "|" & _
                     IIf(dr("RegRotU").ToString <> "", dr("RegRotU").ToString, "") & "|" & _
                     IIf(dr("RegCor").ToString <> "", dr("RegCor").ToString, "") & "|" & _
                     IIf(dr("RegCorU").ToString <> "", dr("RegCorU").ToString, "")
                sw.WriteLine(bL)
            Next

            '-------------------------------------------------------------------------------------------------------

            dt = Nothing
            dt = New System.Data.DataTable()
            da = Nothing
            da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM AeleUtil", oConn)
            da.Fill(dt)
            sw.WriteLine("[TAB_AELEUTIL]")

            ' Each line has sixteen fields, the last fourteen taken from the R-columns in the
            ' listed order.
            For Each dr As DataRow In dt.Rows
                bL = ""
                'Campos
                bL = IIf(dr("Id").ToString <> "", dr("Id").ToString, "") & "|" & _
                     IIf(dr("CodEle").ToString <> "", dr("CodEle").ToString, "") & "|" & _
                     IIf(dr("FatLocal").ToString <> "", dr("FatLocal").ToString, "") & "|" & _
                     IIf(dr("R853").ToString <> "", dr("R853").ToString, "") & "|" & _
                     IIf(dr("R851").ToString <> "", dr("R851").ToString, "") & "|" & _
                     IIf(dr("R831").ToString <> "", dr("R831").ToString, "") & "|" & _
                     IIf(dr("R753").ToString <> "", dr("R753").ToString, "") & "|" & _
                     IIf(dr("R751").ToString <> "", dr("R751").ToString, "") & "|" & _
                     IIf(dr("R733").ToString <> "", dr("R733").ToString, "") & "|" & _
                     IIf(dr("R731").ToString <> "", dr("R731").ToString, "") & "|" & _
                     IIf(dr("R711").ToString <> "", dr("R711").ToString, "") & "|" & _
                     IIf(dr("R551").ToString <> "", dr("R551").ToString, "") & "|" & _
                     IIf(dr("R531").ToString <> "", dr("R531").ToString, "") & "|" & _
                     IIf(dr("R511").ToString <> "", dr("R511").ToString, "") & "|" & _
                     IIf(dr("R331").ToString <> "", dr("R331").ToString, "") & "|" & _
                     IIf(dr("R311").ToString <> "", dr("R311").ToString, "")
                sw.WriteLine(bL)
            Next

            '-------------------------------------------------------------------------------------------------------

            dt = Nothing
            dt = New System.Data.DataTable()
            da = Nothing
            da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TFluxoLuminoso", oConn)
            da.Fill(dt)
            sw.WriteLine("[TAB_LUMINOSO]")

            For Each dr As DataRow In dt.Rows
                bL = ""
                'Campos
                bL = IIf(dr("CodEle").ToString <> "", dr("CodEle").ToString, "") & "|" & _
                     IIf(dr("FluxoHor").ToString <> "", dr("FluxoHor").ToString, "") & "|" & _
                     IIf(dr("FluxOver").ToString <> "", dr("FluxOver").ToString, "")
                sw.WriteLine(bL)
            Next

            '-------------------------------------------------------------------------------------------------------

            dt = Nothing
            dt = New System.Data.DataTable()
            da = Nothing
            da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TIntensidadeLuminosa", oConn)
            da.Fill(dt)
            ' The real intensity rows go under this header, and the placeholder rows written below
            ' also land in this section because no new header comes before them.
            sw.WriteLine("[TAB_INTENSIDADE]")

            For Each dr As DataRow In dt.Rows
                bL = ""
                'Campos
                bL = IIf(dr("CodEle").ToString <> "", dr("CodEle").ToString, "") & "|" & _
                     IIf(dr("ANGINCIDENCIA").ToString <> "", dr("ANGINCIDENCIA").ToString, "") & "|" & _
                     IIf(dr("INTLUMINOSA").ToString <> "", dr("INTLUMINOSA").ToString, "")
                sw.WriteLine(bL)
            Next

            Dim Inc As Integer = 7
            Dim Int As Integer = 10

            dt = Nothing
            dt = New System.Data.DataTable()
            da = Nothing
            ' Only elements that have luminous-flux rows but no intensity rows are selected, so an
            ' element is never listed twice under TAB_INTENSIDADE.
            da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM TFluxoLuminoso WHERE CodEle NOT IN (SELECT CodEle FROM TIntensidadeLuminosa)", oConn)
            da.Fill(dt)

            For Each dr As DataRow In dt.Rows
                bL = ""
                Dim i As Double = 0

                ' The loop runs 0 To 7 inclusive, which gives 8 rows per element, each with
                ' intensity 0. Every element gets angles 10, 20 … 80, since the reset below
                ' restores the starting angle.
                For i = 0 To 7

                    'Campos
                    bL = IIf(dr("CodEle").ToString <> "", dr("CodEle").ToString, "") & "|" & Int & "|0"
                    ' For an element "L7", the lines written are "L7|10|0" up to "L7|80|0".
                    sw.WriteLine(bL)
                    Int = Int + 10

                Next

                Int = 10
            Next

            ' The end marker comes from application settings and is written only by this full
            ' export, after every section.
            sw.WriteLine(My.Settings.CharEndFile)
            sw.Close()

        Catch ex As System.Exception

            Call LibraryError.CreateErrorGalravan(ex, "Error executing - GalravanD3Full - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0018", False, "", "suporte@fornecedor.example", Nothing)

        Finally
            ' Finally closes the writer even after a logged error, so the file is released. A
            ' second Close after the one in the Try has no effect.
            If sw IsNot Nothing Then sw.Close()
        End Try

        ' Returns nil to LISP on success and on a handled error alike.
        Return Nothing

    End Function

    '******************************************************
    '* < Gera TXT para Manutenção Intensidade - Aengedt3.dll"
    '******************************************************
    Public Function Aengedt3_Intensidade(ByVal ArrayInfo As Object) As Object

        Dim sL As String = ""
        ' Holds the filter values in the same order as the "?" placeholders appended to sL.
        Dim sP As New List(Of Object)

        If LibraryReference Is Nothing Then LibraryReference = New LibraryReference
        Dim sw As StreamWriter = Nothing

        Try

            Dim sPath As System.String = LibraryReference.ReturnPathApplication()
            Dim sAeDt3Dll As System.String = sPath & "GalravanDt3.dll"
            ' The same file as the full export is overwritten, so after this call it holds only
            ' the intensity section and no end marker.
            sw = New StreamWriter(sAeDt3Dll, False, System.Text.Encoding.Default)
            sw.WriteLine("[TAB_INTENSIDADE]")

            ' Index 0 holds the dispatch tag, so the filter values are read from indexes 1 to 3.
            Dim CodEle As String = ArrayInfo(1)
            Dim ANGINCIDENCIA As Object = ArrayInfo(2)
            Dim INTLUMINOSA As Object = ArrayInfo(3)

            If CodEle <> "" Then
                sL = sL & " AND CodEle = ?"
                sP.Add(CodEle)
            End If
            ' An empty value or "0" adds no filter, so rows with angle 0 cannot be selected on
            ' their own. And evaluates both comparisons.
            If ANGINCIDENCIA <> "" And CStr(ANGINCIDENCIA) <> "0" Then
                sL = sL & " AND ANGINCIDENCIA = ?"
                Dim dAng As Double
                ' The value is parsed with the invariant culture, so "12.5" binds as the number
                ' 12.5 whatever the machine locale. A value that does not parse is bound as text.
                If Double.TryParse(CStr(ANGINCIDENCIA), NumberStyles.Float, CultureInfo.InvariantCulture, dAng) Then sP.Add(dAng) Else sP.Add(CStr(ANGINCIDENCIA))
            End If
            If INTLUMINOSA <> "" And CStr(INTLUMINOSA) <> "0" Then
                sL = sL & " AND INTLUMINOSA = ?"
                Dim dInt As Double
                If Double.TryParse(CStr(INTLUMINOSA), NumberStyles.Float, CultureInfo.InvariantCulture, dInt) Then sP.Add(dInt) Else sP.Add(CStr(INTLUMINOSA))
            End If

            Dim dt As New DataTable
            If IsNothing(LibraryConnection) Then LibraryConnection = New Galravan.Library.Db.LibraryConnection
            LibraryConnection.TypeDb = "APOWER"
            Dim oConn As OleDbConnection = LibraryConnection.Galravan_OpenConnectionDB()
            ' "WHERE 1 = 1" lets every filter start with " AND". With no filters, all rows in the
            ' table are returned.
            Dim da As OleDbDataAdapter = New OleDbDataAdapter("SELECT * FROM TIntensidadeLuminosa WHERE 1 = 1 " & sL, oConn)
            For Each oP As Object In sP
                ' OleDb ignores parameter names and binds them by position, so the order in which
                ' values are added must match the order of the clauses in sL.
                da.SelectCommand.Parameters.AddWithValue("?", oP)
            Next
            da.Fill(dt)

            Dim dL As String = ""
            For Each dr As DataRow In dt.Rows
                dL = ""
                'Campos
                dL = IIf(dr("CodEle").ToString <> "", dr("CodEle").ToString, "") & "|" & _
                     IIf(dr("ANGINCIDENCIA").ToString <> "", dr("ANGINCIDENCIA").ToString, "") & "|" & _
                     IIf(dr("INTLUMINOSA").ToString <> "", dr("INTLUMINOSA").ToString, "")
                sw.WriteLine(dL)
            Next

            ' Closing here flushes the rows. The Finally block below covers the case where a step
            ' above throws.
            sw.Close()

        Catch ex As System.Exception

            Call LibraryError.CreateErrorGalravan(ex, "Error executing - GalravanD3_Intensidade - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0019", False, "", "suporte@fornecedor.example", Nothing)

        Finally
            If sw IsNot Nothing Then sw.Close()
        End Try

        ' Returns True even when an error was caught and logged, so the result does not signal
        ' success.
        Return True

    End Function

End Class
