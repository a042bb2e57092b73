' Computes the bill of materials for pipe rises and drops in the active drawing, as an AutoCAD
' Lisp function whose every return is nil. It gathers the tubulation groups, reads each group's
' XData codes and asks LibraryTubulacao for its dimensions, then writes ApwrLMat rows through an
' OLE DB connection. An in-memory DataTable keeps a running length per element and class pair, so
' the first group of a pair inserts and later groups update the stored total. A group with no
' length writes an ApwrAudit record instead, and a loading form stays open until the Finally block
' closes it.
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Collections
Imports System.Windows
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic.Devices
Imports System.Drawing 'Cores
Imports Autodesk.AutoCAD.Colors 'Cores
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO 'Instancia a biblioteca para tratamento de arquivos
Imports System.Security
Imports System.Management

Partial Public Class LibraryVBA
#Region "Cálculo - Lista de Materiais"
#End Region
    ''' <summary>
    ''' Rbf may be Nothing; when given, only its first item is read. Drawing objects are only read,
    ''' inside one transaction that the Finally block disposes on every path.
    ''' </summary>
    <LispFunction("Load_ApwrLMat_SubidaDescida")> _
    Public Function Load_ApwrLMat_SubidaDescida(Rbf As ResultBuffer) As ResultBuffer

        Dim ACCelulasNA As Object
        Dim LibrarySymbol As New LibrarySymbol
        Dim LibraryRegister As New LibraryRegister
        Dim LibraryCad As New LibraryCad
        Dim LibraryTubulacao As New LibraryTubulacao

        Dim ObjectID_Selected As Autodesk.AutoCAD.DatabaseServices.ObjectId

        Dim GroupName As String = ""
        Dim SQL As New OleDbCommand
        Dim LenTub As Double = 0
        Dim TagBar As String = ""
        Dim CodEle As String = ""
        Dim CodClas As String = ""
        Dim BomFracionado As Double = 0
        Dim NameLista As String = ""
        Dim RowCount As Integer = 0
        Dim CodTela As String = ""
        Dim frmLoading As New frmLoading
        Dim BomQuantAltura As Double = 1
        Dim BomLado As String = ""
        Dim tr As Autodesk.AutoCAD.DatabaseServices.Transaction = Nothing

        Dim LibraryFrameworkCad As LibraryFrameworkCad
        LibraryFrameworkCad = New LibraryFrameworkCad
        ' Unreferenced layers are purged before any group is gathered, and DoEvents lets the
        ' interface repaint before the long loop starts.
        LibraryFrameworkCad.PurgeUnreferencedLayers()
        LibraryFrameworkCad = Nothing
        System.Windows.Forms.Application.DoEvents()

        Try

            Dim fn_objRef = New LibraryReference
            Dim fn_contentDWG = ""
            Dim fn_cfgListOption3(4) As String
            fn_cfgListOption3(0) = Component_Library.GetAppInstall()
            fn_cfgListOption3(1) = fn_objRef.Return_TactualProject
            fn_cfgListOption3(2) = "\"
            fn_cfgListOption3(3) = fn_objRef.Return_TactualDrawing
            fn_cfgListOption3(4) = ".cfg"
            ' The parts join as the GetAppInstall path, the project, a backslash, the drawing name
            ' and ".cfg", so each drawing's settings file sits in a project subfolder.
            fn_contentDWG = String.Concat(fn_cfgListOption3)
            If My.Computer.FileSystem.FileExists(fn_contentDWG) = True Then
                'ele existe
                Dim fn_auxUnidadeMedida As String = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", fn_contentDWG).ToString.Trim.ToLower
                Dim FactorUnit As Double

                ' The unit is compared in lower case: "mm" gives 1, "cm" gives 0.1, and any other
                ' value gives 0.01.
                Select Case fn_auxUnidadeMedida
                    Case "MM".ToLower : FactorUnit = 1
                    Case "CM".ToLower : FactorUnit = 1 / 10
                    Case Else
                        FactorUnit = 1 / 100
                End Select
            End If

            ' The form is closed right after the commit and again in Finally, whichever runs
            ' first.
            With frmLoading
                .TituloForm = "Lista de materiais... calculando...."
                .InfoText = "Aguarde enquanto o sistema calcula as informações relacionadas a lista de materias - Subidas e descidas. Este procedimento pode demorar alguns segundos..."
                .IDForm = "lmat"
                .Show()
                .Visible = True
                .Refresh()
            End With


            If Not Rbf Is Nothing Then
                NameLista = Rbf.AsArray()(0).Value
            End If

            Dim AcEd As Editor : AcEd = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor
            AcEd.WriteMessage("Aguarde enquanto o sistema faz o cálculo da lista de materiais...")

            'methodo para cálculo e seleção de todas as ESCADAS
            With LibrarySymbol
                ' A Nothing result ends the function at the check below. Because that return sits
                ' inside Try, Finally still closes the loading form, while tr is still Nothing.
                ACCelulasNA = .ACAD_ReturnAllGroupTubulacao("lm")
            End With

            GroupName = LibraryRegister.GetNameDWG_Tactual
            Dim StrNameProject As String = LibraryRegister.GetNameProject_Tactual
            Dim dbManager As OleDbConnection = Component_Library.ValidateConnection("APOWER_")
            ' The drawing name fills BomOrigem in updates, the origin column in inserts and the
            ' drawing column in audit rows.
            Dim FileNameTacual = GroupName
            ' f_Dratevio is only written into audit rows.
            Dim f_Dratevio As String = Galravan_GetCfg("AppData", "AENGEPROJ", My.Settings.File_Dratevio)

            If ACCelulasNA Is Nothing Then
                Return Nothing
            End If


            ' One transaction spans the whole loop. Objects are only opened ForRead, so the commit
            ' after the loop just ends it.
            tr = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database.TransactionManager.StartTransaction()
            Dim AcDb As Autodesk.AutoCAD.DatabaseServices.Database : AcDb = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Database


            Dim EscadaScoreID As Object = ""
            Dim DbObject As DBObject
            Dim EscadaValue As Object
            Dim QuantValue As Double = 0
            Dim QuantMetalon As Double = 0
            Dim LenValue As Double = 1
            Dim DiamValue As Decimal = 0
            Dim GroupScoreIDHandle As Handle

            Dim SqlCmd As String = ""
            Dim SqlParams As Object() = Nothing
            Dim CountRowCount As Integer

            Dim dtrLista As System.Data.DataTable
            ' dtrLista tracks what this run has written to ApwrLMat, keyed by CodEle and CodClas,
            ' and chooses between insert and update.
            dtrLista = LibraryCad.CreateDataTable("listamaterial")

            For Each ObjectItem As Object In ACCelulasNA
                ' Each item must be the ObjectId of a Group, because the DirectCast below requires
                ' one.
                DbObject = tr.GetObject(ObjectItem, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)

                EscadaValue = DbObject.GetXDataForApplication(mVar_AdsAppName)

                GroupScoreIDHandle = DbObject.Handle
                ' The handle string identifies the group to ACAD_ReturnAlturaLength_Tubulacao.
                EscadaScoreID = GroupScoreIDHandle.ToString()



                ' Objects without this application's XData are skipped and write nothing. XData
                ' position 1 holds the class code, 2 the element code and 3 the tag; position 0 is
                ' not read.
                If Not EscadaValue Is Nothing Then
                    CodEle = EscadaValue.AsArray(2).Value.ToString
                    CodClas = EscadaValue.AsArray(1).Value.ToString
                    TagBar = EscadaValue.AsArray(3).Value.ToString

                    Dim ArrayDimensao As New ArrayList
                    Dim CotaSuportesQuedasA As Double = 0
                    Dim BomLadoA As Double = 0
                    Dim BomLadoB As Double = 0
                    Dim CotaFracionado As Double = 0
                    Dim BomLadoAdd As String = ""
                    Dim BomLadoAddB As String = ""

                    ArrayDimensao = LibraryTubulacao.ACAD_ReturnAlturaLength_Tubulacao(EscadaScoreID, DirectCast(DbObject, Autodesk.AutoCAD.DatabaseServices.Group).Name.ToString, ObjectID_Selected)


                    ' Each value is taken only when the list is long enough and stays 0 otherwise.
                    ' For example, a four-item list sets CotaSuportesQuedasA from item 0 and
                    ' BomLadoA from item 2, while BomLadoB stays 0.
                    If ArrayDimensao.Count > 1 Then CotaSuportesQuedasA = ArrayDimensao(0)
                    If ArrayDimensao.Count > 3 Then BomLadoA = ArrayDimensao(2)
                    If ArrayDimensao.Count > 4 Then BomLadoB = ArrayDimensao(3)
                    If ArrayDimensao.Count > 5 Then CotaFracionado = ArrayDimensao(4)

                    ' Side values are spliced into the SQL text, so a decimal comma becomes a
                    ' point: 12,5 becomes 12.5. A side of zero or less adds no assignment, so the
                    ' stored value is kept.
                    If BomLadoA > 0 Then BomLadoAdd = ", BomLadoA = " & BomLadoA.ToString.Replace(",", ".")
                    If BomLadoB > 0 Then BomLadoAddB = ", BomLadoB = " & BomLadoB.ToString.Replace(",", ".")

                    ' A match means an earlier group of the same pair was already written in this
                    ' run.
                    If dtrLista.Select("CodEle = '" & CodEle & "' and CodClas = '" & CodClas & "'").Length > 0 Then
                        'Seleciono a linha que eu quero alterar
                        Dim DataRowAlter As System.Data.DataRow
                        DataRowAlter = dtrLista.Select("CodEle = '" & CodEle & "' and CodClas = '" & CodClas & "'")(0)
                        'adiciono ao valor do comprimento <> mm um novo valor de uma outra bandeja afim de otimmizar o tempo de processamento , e escrever uma string mais light
                        CotaSuportesQuedasA += DataRowAlter.Item("LenTub")
                        'Escrevo o sql para atualizar este valor da lista de materias
                        SqlCmd = "Update ApwrLMat Set BomQuant = " & CotaSuportesQuedasA.ToString.Replace(",", ".") & BomLadoAdd & BomLadoAddB & " Where Id = " & Component_Library.Id_Tactual & " And BomOrigem = ? And BomCodEle = ? And BomCodClas = ?"
                        ' Example: a first group of 2.5 inserts 2.5. A second group of 1.5 with
                        ' the same codes makes the total 4, so BomQuant is set to the total, not
                        ' raised by 1.5. The parameters fill origin, element code and class code
                        ' in that order.
                        SqlParams = New Object() {FileNameTacual, CodEle, CodClas}
                        'Atualizo o Datatable
                        With DataRowAlter
                            .BeginEdit()
                            ' Column 3 holds the running total that the next group of the pair
                            ' reads back as LenTub.
                            .Item(3) = CotaSuportesQuedasA
                            .EndEdit()
                        End With
                    Else
                        'Crio uma nova linha 
                        Dim RowNew As System.Data.DataRow
                        RowNew = dtrLista.NewRow()
                        ' Columns 0 to 3 hold the project Id, element code, class code and length.
                        RowNew.Item(0) = Component_Library.Id_Tactual
                        RowNew.Item(1) = CodEle
                        RowNew.Item(2) = CodClas
                        RowNew.Item(3) = CotaSuportesQuedasA
                        ' A group of no length writes no row (see below), so it is not tracked
                        ' either, and the next group of the pair inserts.
                        If CotaSuportesQuedasA > 0 Then dtrLista.Rows.Add(RowNew)
                        'Sql para inerir uma linha nova no sistema ! 
                        SqlCmd = "Insert Into ApwrLMat Values (" & Component_Library.Id_Tactual & ", ?, ?, ?, " & BomLadoA.ToString.Replace(",", ".") & ", " & BomLadoB.ToString.Replace(",", ".") & ", " & BomFracionado & ", 0, '', " & CotaSuportesQuedasA.ToString.Replace(",", ".") & ", ?, ?)"
                        ' The OLE DB parameters are positional and fill the five question marks in
                        ' order: origin, element code, class code, tag and CodTela. BomFracionado
                        ' is never changed from 0 in this method.
                        SqlParams = New Object() {FileNameTacual, CodEle, CodClas, TagBar, CodTela}

                    End If

                    ' For a new pair, a length of zero or less replaces the insert just built with
                    ' an audit row. For an existing pair, the stored total has already been added,
                    ' so a zero-length group still leaves a positive sum and the update runs.
                    If CotaSuportesQuedasA <= 0 Then

                        Dim CotaAdd = "Os dados relacionados a subidas/descidas de tubulação não foram inseridas para o cálculo de lista de materiais - Motivo : o tamanho da tubulação selecionada se encontra com valor zero, o que pode significar que a mesma não foi selecionada corretamente ou que ela não possui os parâmetros relacionados ao Autopower ! (XDataNoF)"

                        ' Only the project Id is spliced in. The class name, the flag 'F' and the
                        ' method name are literals.
                        SqlCmd = "Insert Into ApwrAudit Values (?, 'LibraryVBA', ?, 'F', 'Load_ApwrLMat_SubidaDescida', ?, ?, " & Component_Library.Id_Tactual & ")"
                        ' The order must match the placeholders: date, message, f_Dratevio,
                        ' drawing name.
                        SqlParams = New Object() {System.DateTime.Now.ToString, CotaAdd, f_Dratevio, FileNameTacual}

                    End If

                    'Exectuo a instrução SQL gerada acima
                    If SQL Is Nothing Then SQL = New OleDbCommand
                    With SQL
                        .CommandType = System.Data.CommandType.Text
                        .Connection = dbManager
                        .CommandText = SqlCmd
                        .Parameters.Clear()
                        For Each SqlParam As Object In SqlParams
                            ' The command is reused on every pass, so its parameters are cleared
                            ' first. A Nothing value is bound as an empty string.
                            .Parameters.AddWithValue("?", If(SqlParam, ""))
                        Next
                        CountRowCount = .ExecuteNonQuery
                        ' RowCount sums the rows affected by every statement in the loop.
                        RowCount += CountRowCount
                    End With
                End If
            Next

            ' Each SQL statement has already run on its own. An exception partway through the loop
            ' therefore leaves the earlier rows in the database, while the transaction is disposed
            ' uncommitted.
            tr.Commit()

            AcEd.WriteMessage("Dados carregados...")

            If Not frmLoading Is Nothing Then
                frmLoading.Visible = False
                frmLoading.Dispose()
                frmLoading = Nothing
            End If

            Return Nothing

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are caught and shown. Any other exception, such as a
            ' failed cast or a database error, reaches the caller after Finally runs.
            MsgBox("Atenção - O cálculo de subidas e descidas de tubulações encontrou uma inconsistência no desenho - " & ex.Message, MsgBoxStyle.Information, "Atenção - Subidas e Descidas")
            Return Nothing
        Finally
            ' The transaction ends here on every path, committed or not.
            If Not tr Is Nothing Then tr.Dispose()
            LibraryCad = Nothing
            LibrarySymbol = Nothing
            LibraryRegister = Nothing
            ' After a successful run the form is already Nothing, so the check skips a second
            ' dispose.
            If Not frmLoading Is Nothing Then
                frmLoading.Visible = False
                frmLoading.Dispose()
                frmLoading = Nothing
            End If
            LibraryTubulacao = Nothing
        End Try
    End Function

End Class
