' These three functions each export one database table to a pipe-delimited text section in the
' file GalravanDt3.dll in the application folder. Each call takes up to three filter values from
' positions 1 to 3 of ArrayInfo and builds a WHERE clause with one positional parameter per
' filter. It opens an "APOWER" connection, fills a DataTable, and writes a header, one line per
' row and a closing "[]". The LibraryReference and LibraryConnection fields are created on first
' use and shared. Each call overwrites the file, so it holds only the section of the last function
' that ran.
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Data.OleDb

Imports Galravan.Library.Db
Imports Galravan.Library.Log

Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices

Partial Public Class LibraryVBA

#Region "Galravan Dt3 - Registro externos"
    ''' <summary>
    ''' Writes the [TAB_LUMINOSO] section from TFluxoLuminoso, filtered by CodEle, FluxoHor and
    ''' FluxOver, with each line holding those three columns.
    ''' </summary>
    Public Function Aengedt3_Luminoso(ArrayInfo As Object)
        If LibraryReference Is Nothing Then LibraryReference = New LibraryReference()
        Dim tSW As System.IO.StreamWriter = Nothing

        Try
            Dim strPathApp As String
            Dim strPathFiledt3 As String
            Dim strWrite As String
            Dim strWhere As String = ""
            Dim lstParam As New List(Of Object)

            Dim strCodEle As String
            Dim strFluxoHor As Object
            Dim strFluxOver As Object

            Dim ds As DataTable
            Dim dr As DataRow

            strPathApp = LibraryReference.ReturnPathApplication
            strPathFiledt3 = strPathApp & "GalravanDt3.dll"
            ' Passing False for append truncates any existing file, so the previous section is
            ' lost as soon as the writer opens. Encoding.Default writes in the system code page.
            tSW = New System.IO.StreamWriter(strPathFiledt3, False, System.Text.Encoding.Default)

            tSW.WriteLine("[TAB_LUMINOSO]")

            strCodEle = ArrayInfo(1)
            strFluxoHor = ArrayInfo(2)
            strFluxOver = ArrayInfo(3)

            ' An empty code adds no filter. Each filter adds its clause and its parameter in the
            ' same order, because OleDb binds "?" markers by position.
            If strCodEle <> "" Then
                strWhere &= " AND CodEle = ?"
                lstParam.Add(strCodEle)
            End If

            ' Both empty and "0" mean no filter for the flux values. Val reads digits up to the
            ' first invalid character, with a period as the decimal separator. For example, "1500"
            ' becomes 1500 and "12,5" becomes 12.
            If strFluxoHor <> "" And CStr(strFluxoHor) <> "0" Then
                strWhere &= " AND FluxoHor = ?"
                lstParam.Add(Val(strFluxoHor))
            End If
            If strFluxOver <> "" And CStr(strFluxOver) <> "0" Then
                strWhere &= " AND FluxOver = ?"
                lstParam.Add(Val(strFluxOver))
            End If

            ' Setting TypeDb to "APOWER" before Galravan_OpenConnectionDB selects which database
            ' the connection opens.
            ds = New DataTable

            If LibraryConnection Is Nothing Then LibraryConnection = New LibraryConnection()

            LibraryConnection.TypeDb = "APOWER"
            Dim oleConn As OleDbConnection = LibraryConnection.Galravan_OpenConnectionDB()
            ' "1 = 1" lets every optional condition start with " AND", so an empty strWhere still
            ' gives valid SQL that returns all rows.
            Dim dsDA As New OleDbDataAdapter("SELECT * FROM TFluxoLuminoso WHERE 1 = 1 " & strWhere, oleConn)
            For Each objParam As Object In lstParam
                ' The name passed to AddWithValue is ignored by OleDb; only the order of the Add
                ' calls matters.
                dsDA.SelectCommand.Parameters.AddWithValue("?", objParam)
            Next
            dsDA.Fill(ds)

            For Each dr In ds.Rows
                strWrite = ""

                ' A DBNull column's ToString is empty, so a null value gives an empty field
                ' without shifting the others. A row might be written as "A1|1200|800".
                strWrite = IIf(dr.Item("CodEle").ToString <> "", dr.Item("CodEle").ToString, "") & "|" &
                            IIf(dr.Item("FluxoHor").ToString <> "", dr.Item("FluxoHor").ToString, "") & "|" &
                            IIf(dr.Item("FluxOver").ToString <> "", dr.Item("FluxOver").ToString, "")

                tSW.WriteLine(strWrite)
            Next

            ' "[]" marks the end of the section after the last row. With no matching rows, the
            ' file holds only the header and this marker.
            tSW.WriteLine("[]")
            tSW.Close()
        Catch ex As System.Exception
            ' The exception is passed to the error library with code LibraryVBA0020, and the
            ' Finally block still closes the writer.
            LibraryError.CreateErrorGalravan(ex, "Error executing - GalravanD3_Luminoso - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "LibraryVBA0020", False, "", "suporte@fornecedor.example", Nothing)
        Finally
            If tSW IsNot Nothing Then tSW.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Writes the [TAB_AELEUTIL] section from AeleUtil, with 16 fields per line: Id, CodEle,
    ''' FatLocal and then the thirteen R columns in a fixed order.
    ''' </summary>
    Public Function Aengedt3_AeleUtil(ArrayInfo As Object)
        If LibraryReference Is Nothing Then LibraryReference = New LibraryReference()
        Dim tSW As System.IO.StreamWriter = Nothing

        Try
            Dim strPathApp As String
            Dim strPathFiledt3 As String
            Dim strWrite As String
            Dim strWhere As String = ""
            Dim lstParam As New List(Of Object)

            Dim strId As Object
            Dim strCodElet As String
            Dim strFatLocal As Object

            Dim ds As DataTable
            Dim dr As DataRow

            strPathApp = LibraryReference.ReturnPathApplication
            strPathFiledt3 = strPathApp & "GalravanDt3.dll"
            tSW = New System.IO.StreamWriter(strPathFiledt3, False, System.Text.Encoding.Default)

            tSW.WriteLine("[TAB_AELEUTIL]")

            strId = ArrayInfo(1)
            strCodElet = ArrayInfo(2)
            strFatLocal = ArrayInfo(3)

            ' For Id, both empty and 0 mean no filter. AndAlso keeps the numeric comparison from
            ' running on an empty value. The value is converted with Val, while the CodEle and
            ' FatLocal filters pass their values unchanged.
            If strId <> "" AndAlso strId <> 0 Then
                strWhere &= " AND Id = ?"
                lstParam.Add(Val(strId))
            End If
            If strCodElet <> "" Then
                strWhere &= " AND CodEle = ?"
                lstParam.Add(strCodElet)
            End If
            If strFatLocal <> "" Then
                strWhere &= " AND FatLocal = ?"
                lstParam.Add(strFatLocal)
            End If

            ds = New DataTable

            If LibraryConnection Is Nothing Then LibraryConnection = New LibraryConnection()

            LibraryConnection.TypeDb = "APOWER"
            Dim oleConn As OleDbConnection = LibraryConnection.Galravan_OpenConnectionDB()
            Dim dsDA As New OleDbDataAdapter("SELECT * FROM AeleUtil WHERE 1 = 1 " & strWhere, oleConn)
            For Each objParam As Object In lstParam
                dsDA.SelectCommand.Parameters.AddWithValue("?", objParam)
            Next
            dsDA.Fill(ds)

            For Each dr In ds.Rows
                strWrite = ""

                ' The field order here is what readers of the file depend on, so any change in
                ' columns must keep the same order on both sides.
                strWrite = IIf(dr.Item("Id").ToString <> "", dr.Item("Id").ToString, "") & "|" &
                            IIf(dr.Item("CodEle").ToString <> "", dr.Item("CodEle").ToString, "") & "|" &
                            IIf(dr.Item("FatLocal").ToString <> "", dr.Item("FatLocal").ToString, "") & "|" &
                            IIf(dr.Item("R853").ToString <> "", dr.Item("R853").ToString, "") & "|" &
                            IIf(dr.Item("R851").ToString <> "", dr.Item("R851").ToString, "") & "|" &
                            IIf(dr.Item("R831").ToString <> "", dr.Item("R831").ToString, "") & "|" &
                            IIf(dr.Item("R753").ToString <> "", dr.Item("R753").ToString, "") & "|" &
                            IIf(dr.Item("R751").ToString <> "", dr.Item("R751").ToString, "") & "|" &
                            IIf(dr.Item("R733").ToString <> "", dr.Item("R733").ToString, "") & "|" &
                            IIf(dr.Item("R731").ToString <> "", dr.Item("R731").ToString, "") & "|" &
                            IIf(dr.Item("R711").ToString <> "", dr.Item("R711").ToString, "") & "|" &
                            IIf(dr.Item("R551").ToString <> "", dr.Item("R551").ToString, "") & "|" &
                            IIf(dr.Item("R531").ToString <> "", dr.Item("R531").ToString, "") & "|" &
                            IIf(dr.Item("R511").ToString <> "", dr.Item("R511").ToString, "") & "|" &
                            IIf(dr.Item("R331").ToString <> "", dr.Item("R331").ToString, "") & "|" &
                            IIf(dr.Item("R311").ToString <> "", dr.Item("R311").ToString, "")

                tSW.WriteLine(strWrite)
            Next

            tSW.WriteLine("[]")
            tSW.Close()
        Catch ex As System.Exception
            ' Logged with code LibraryVBA0021. The function then returns False, which tells the
            ' caller that the section may be incomplete.
            LibraryError.CreateErrorGalravan(ex, "Error executing - GalravanD3_AeleUtil - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "LibraryVBA0021", False, "", "suporte@fornecedor.example", Nothing)

            Return False
        Finally
            If tSW IsNot Nothing Then tSW.Close()
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Writes the [TAB_AELEREG] section from Aelereg. RegNome and RegEst can be matched by pattern
    ''' when the value starts with a star marker.
    ''' </summary>
    Public Function Aengedt3_AeleReg(ArrayInfo As Object)
        If LibraryReference Is Nothing Then LibraryReference = New LibraryReference()
        Dim tsw As System.IO.StreamWriter = Nothing

        Try
            Dim strPathApp As String
            Dim strPathFiledt3 As String
            Dim strWrite As String
            Dim strWhere As String = ""
            Dim lstParam As New List(Of Object)
            Dim strCodRege As String
            Dim strRegNome As Object
            Dim strRegEst As Object
            Dim strValInclu As String
            Dim strValInclu1 As String
            Dim ds As DataTable
            Dim dr As DataRow
            strPathApp = LibraryReference.ReturnPathApplication
            strPathFiledt3 = strPathApp & "GalravanDt3.dll"
            tsw = New System.IO.StreamWriter(strPathFiledt3, False, System.Text.Encoding.Default)
            tsw.WriteLine("[TAB_AELEREG]")
            strCodRege = ArrayInfo(1)
            strRegNome = ArrayInfo(2)
            strRegEst = ArrayInfo(3)
            ' The argument filters the CodReg column with an exact match when it is not empty.
            If strCodRege <> "" Then
                strWhere &= " AND CodReg = ?"
                lstParam.Add(strCodRege)
            End If
            ' A name with a star marker is matched by the LIKE below instead.
            If strRegNome <> "" And Not {"*", "**", "***"}.Contains(Trim(Mid(strRegNome, 1, 3))) Then
                strWhere &= " AND RegNome = ?"
                lstParam.Add(strRegNome)
            End If
            ' The marker is the first three characters, trimmed, and the text from the fourth
            ' character on is the search term. For example, "**ABC" gives "**A", which is not a
            ' marker, so it is matched exactly. "** ABC" gives "**" and the pattern "%ABC%". "*"
            ' makes an ends-with match, "**" a contains match and "***" a starts-with match.
            If strRegNome <> "" Then
                strValInclu = Trim(Mid(strRegNome, 1, 3))
                If strValInclu = "*" Then
                    strWhere &= " AND RegNome like ?"
                    ' Mid(…, 4, 255) takes at most 255 characters after the marker.
                    lstParam.Add("%" & Mid(strRegNome, 4, 255))
                ElseIf strValInclu = "**" Then
                    strWhere &= " AND RegNome like ?"
                    lstParam.Add("%" & Mid(strRegNome, 4, 255) & "%")
                ElseIf strValInclu = "***" Then
                    strWhere &= " AND RegNome like ?"
                    lstParam.Add(Mid(strRegNome, 4, 255) & "%")
                End If
            End If
            ' Unlike RegNome, RegEst has no exact-match branch, so a value without a star marker
            ' adds no filter.
            If strRegEst <> "" Then
                strValInclu1 = Trim(Mid(strRegEst, 1, 3))
                If strValInclu1 = "*" Then
                    strWhere &= " AND RegEst like ?"
                    lstParam.Add("%" & Mid(strRegEst, 4, 255))
                ElseIf strValInclu1 = "**" Then
                    strWhere &= " AND RegEst like ?"
                    lstParam.Add("%" & Mid(strRegEst, 4, 255) & "%")
                ElseIf strValInclu1 = "***" Then
                    strWhere &= " AND RegEst like ?"
                    lstParam.Add(Mid(strRegEst, 4, 255) & "%")
                End If
            End If
            ds = New DataTable
            If LibraryConnection Is Nothing Then LibraryConnection = New LibraryConnection()
            LibraryConnection.TypeDb = "APOWER"
            Dim oleConn As OleDbConnection = LibraryConnection.Galravan_OpenConnectionDB()
            Dim dsDA As New OleDbDataAdapter("SELECT * FROM Aelereg WHERE 1 = 1 " & strWhere, oleConn)
            For Each objParam As Object In lstParam
                dsDA.SelectCommand.Parameters.AddWithValue("?", objParam)
            Next
            dsDA.Fill(ds)
            For Each dr In ds.Rows
                strWrite = ""
                ' Ten fields per line, with each base column such as RegEst followed by its "U"
                ' counterpart, in the order listed.
                strWrite = IIf(dr.Item("CodReg").ToString <> "", dr.Item("CodReg").ToString, "") & "|" &
                            IIf(dr.Item("RegNome").ToString <> "", dr.Item("RegNome").ToString, "") & "|" &
                            IIf(dr.Item("RegEst").ToString <> "", dr.Item("RegEst").ToString, "") & "|" &
                            IIf(dr.Item("RegEstU").ToString <> "", dr.Item("RegEstU").ToString, "") & "|" &
                            IIf(dr.Item("RegAlt").ToString <> "", dr.Item("RegAlt").ToString, "") & "|" &
                            IIf(dr.Item("RegAltU").ToString <> "", dr.Item("RegAltU").ToString, "") & "|" &
                            IIf(dr.Item("RegRot").ToString <> "", dr.Item("RegRot").ToString, "") & "|" &
                            IIf(dr.Item("RegRotU").ToString <> "", dr.Item("RegRotU").ToString, "") & "|" &
                            IIf(dr.Item("RegCor").ToString <> "", dr.Item("RegCor").ToString, "") & "|" &
                            IIf(dr.Item("RegCorU").ToString <> "", dr.Item("RegCorU").ToString, "")
                tsw.WriteLine(strWrite)
            Next
            tsw.WriteLine("[]")
            tsw.Close()
        Catch ex As System.Exception
            ' Logged with code LibraryVBA0022. The function then returns False, and the Finally
            ' block closes the partly written file.
            LibraryError.CreateErrorGalravan(ex, "Error executing - GalravanD3_AeleReg - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "LibraryVBA0022", False, "", "suporte@fornecedor.example", Nothing)

            Return False
        Finally
            If tsw IsNot Nothing Then tsw.Close()
        End Try

        Return True
    End Function
#End Region

End Class
