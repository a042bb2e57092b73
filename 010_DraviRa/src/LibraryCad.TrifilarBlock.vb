' Rebuilds a selected AutoCAD block from calculated panel data, as a function that AutoLISP can
' call. It reads the calculated rows from the shared table RsQuadIn, which must be filled before
' the call, and reads block-name prefixes and lists from the application's ini file. It explodes
' the chosen block and drops the nested block references whose names match phases or devices the
' 'SOMA' circuit does not need. It regroups the remaining entities into a newly named block that
' carries the original attributes. It also refills the shared ArrayTrifilarTable with three cable
' rows, and returns the new block's handle to Lisp inside a list.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCad.Colors
Imports System.Math
Imports System.Data
Imports System.Data.OleDb
Imports System.Security
Imports System
Imports System.Collections
Imports acadApp = Autodesk.AutoCAD.ApplicationServices.Application
Imports Galravan.Librarys
Imports System.Windows.Forms.DataVisualization.Charting
Imports Galravan.Library.Relato
Imports System.Windows.Forms
Imports System.Deployment.Application

Partial Public Class LibraryCad
    Implements IExtensionApplication

#Region "Trifilar Deslocado"

    ''' <summary>
    ''' Returns nil on any early exit, so the Lisp caller can test the result before using the
    ''' handle.
    ''' </summary>
    <LispFunction("Trifilar_DrawingBlock")>
    Function Trifilar_DrawingBlock(ByVal Rbf As ResultBuffer) As ResultBuffer

        Try

            ' RsQuadIn is filled elsewhere by the calculation screen; without it there is no SOMA
            ' row to read, so the function stops here.
            If RsQuadIn Is Nothing = True Then
                MsgBox("Alguns dados do Esquema Trifilar não foram calculados. Chame a tela de configuração do Esquema Trifilar e após confirmar as informações, clique em 'Desenhar' !", vbInformation, "Calculos incompletos")
                Return Nothing
            End If

            ' Every ini read and write below uses a path built from the install folder plus the
            ' configured ini file name.
            Dim BlockSource As String = Component_Library.GetAppInstall()

            Dim VarDps As String = Galravan_GetCfg("EsquemaTrifilar", "Dps", BlockSource & My.Settings.File_IniApp)
            Dim VarDr As String = Galravan_GetCfg("EsquemaTrifilar", "Dr", BlockSource & My.Settings.File_IniApp)
            Dim VarFase As String = Galravan_GetCfg("EsquemaTrifilar", "Fase", BlockSource & My.Settings.File_IniApp)

            ' The table must hold a row whose circuito, trimmed, is SOMA, and only the first match
            ' is used; with no match the indexing throws, and the AutoCAD-only handler below does
            ' not catch it.
            Dim dr As DataRow = RsQuadIn.Select("TRIM(circuito) = 'SOMA'")(0)
            Dim Fases As String = ""
            Dim ParamListaF As String = Galravan_GetCfg("EsquemaTrifilar", "ListaF", BlockSource & My.Settings.File_IniApp)
            Dim ParamListaFull As String = Galravan_GetCfg("EsquemaTrifilar", "ListaFull", BlockSource & My.Settings.File_IniApp)
            Dim ParamUnitrifiTb As String = Galravan_GetCfg("EsquemaTrifilar", "Unitrifilartable", BlockSource & My.Settings.File_IniApp)

            Dim Blks As New ArrayList
            Dim BlksDps As String = ""
            Dim BlksDr As String = ""

            If dr("fases").ToString.Trim = "" Then
                MsgBox("O circuito SOMA não foi calculado corretamente. Verifique se todos os cálculos de dimensionamento foram efetuados corretamente. Caso persista esta mensagem, entre em contato com nosso suporte técnico para auxílio !", vbInformation, "Cálculos incompletos")
                Return Nothing
            End If

            Fases = dr("fases").ToString

            ' Each letter of ListaF that is missing from the SOMA phases yields three block names
            ' to remove; e.g. ListaF "ABC" and fases "AB" add the Dps, Dr and Fase prefixes each
            ' followed by "C.dwg".
            For Each itens As Char In ParamListaF
                If Fases.Contains(itens) = False Then
                    Blks.Add(VarDps & itens & ".dwg")
                    BlksDps = BlksDps & VarDps & itens & "|"
                    Blks.Add(VarDr & itens & ".dwg")
                    BlksDr = BlksDr & VarDr & itens & "|"
                    Blks.Add(VarFase & itens & ".dwg")
                End If
            Next

            ' With no CirDps value ("0" or blank), every ListaFull entry also gets a Dps name,
            ' unless that entry's text already occurs anywhere inside BlksDps; the test is a
            ' substring match, not an exact one.
            If dr("CirDps").ToString.Trim = "0" Or dr("CirDps").ToString.Trim = "" Then
                For Each vl As String In ParamListaFull.ToString.Split("|")
                    If BlksDps.Contains(vl) = False Then
                        Blks.Add(VarDps & vl & ".dwg")
                    End If
                Next
            End If

            ' Same rule as above for the dr column, checked against BlksDr.
            If dr("dr").ToString.Trim = "0" Or dr("dr").ToString.Trim = "" Then
                For Each vl As String In ParamListaFull.ToString.Split("|")
                    If BlksDr.Contains(vl) = False Then
                        Blks.Add(VarDr & vl & ".dwg")
                    End If
                Next
            End If

            Dim rbf_Sample As New ResultBuffer

            Dim doc As Document = acadApp.DocumentManager.MdiActiveDocument
            Dim db As Database = doc.Database
            Dim ed As Editor = doc.Editor

            ' The Lisp argument is checked only here, after the lists are built; a null or empty
            ' first value still returns before the drawing is touched.
            If Rbf Is Nothing = True Then Return Nothing
            If Rbf.AsArray(0).Value.ToString = "" Then Return Nothing

            ' The first value must read "handle|ext"; without a pipe, index 1 throws.
            Dim Ext As String = Rbf.AsArray(0).Value.ToString.Split("|")(1)
            Dim handle_CuadroSelected As String = Rbf.AsArray(0).Value.ToString.Split("|")(0)
            Dim CuadroSelected As Object = ObjectFromHandle(handle_CuadroSelected, Nothing)

            Using Tr As Transaction = db.TransactionManager.StartTransaction()

                Dim objCol As New DBObjectCollection
                Dim objColHidden As New DBObjectCollection

                Dim cb As Entity = Tr.GetObject(CuadroSelected.objectId, OpenMode.ForRead)

                Dim ext_block As Object = GetAttributesBlock(cb)

                Dim id_block As Object = ext_block(0)
                Dim model_block As Object = ext_block(1)

                ' The id and model values were read before the explode, because the source block
                ' is erased right after; the exploded copies in objCol outlive it and become the
                ' new block's content.
                cb.Explode(objCol)
                cb.UpgradeOpen()
                cb.Erase()

                'Cria nova Caixinha
                Dim acCurDb2 As BlockTableRecord
                acCurDb2 = Tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite)

                Dim locksId As New ArrayList
                Dim blkPnl As Object = Nothing
                Dim entTb As Table = Nothing

                ' Only the first Table found is kept as entTb, and it still falls through into the
                ' kept set. A block reference whose lowercased name, minus ".dwg", contains any
                ' Blks name is disposed and skipped. Everything else goes into objColHidden.
                For Each ent1 As DBObject In objCol
                    Dim ent As Entity = ent1

                    If TypeOf (ent) Is Table And entTb Is Nothing Then
                        entTb = ent
                    Else
                        For Each lInst As String In Blks
                            If TypeOf (ent) Is BlockReference Then
                                If CType(ent, BlockReference).Name.ToString.ToLower.Replace(".dwg".ToLower, "").Contains(lInst.ToString.ToLower.Replace(".dwg".ToLower, "")) Then
                                    blkPnl = ent
                                    ent.Dispose()
                                    GoTo NextEnt
                                End If
                            End If
                        Next
                    End If

                    locksId.Add(ent)
                    objColHidden.Add(ent)
NextEnt:
                Next

                Dim lFasesE As String = ""
                If dr("fases").ToString.Trim <> "" Then
                    For Each itemFase As Char In dr("fases").ToString
                        If itemFase.ToString.ToUpper <> "N" And itemFase.ToString.ToUpper <> "T" Then lFasesE &= itemFase.ToString
                    Next
                End If

                ' ArrayTrifilarTable is shared state, and it is replaced on each call, so it holds
                ' only this call's three rows.
                ArrayTrifilarTable = Nothing
                ArrayTrifilarTable = New ArrayList

                Dim lLin1 As String = ""
                Dim lLin2 As String = ""
                Dim lLin3 As String = ""
                Dim lDescCab As String = ""
                Dim counter As Integer = 0
                Dim VarCount As Integer = 0

                ' Each row has the form label|gauge unit|cable; e.g. bitola 10 with unit "mm²"
                ' gives "3F|10 mm²|" plus cabo when VerDesCol1 is T.
                lLin1 = lFasesE.ToString.Length & "F|"
                lLin2 = "N|"
                lLin3 = "PE|"
                lDescCab = dr("cabo").ToString
                If lDescCab = "" Then lDescCab = "-"

                Dim cfgColF As String = Galravan_GetCfg("EsquemaTrifilar", "VerDesCol1", BlockSource & My.Settings.File_IniApp)
                Dim cfgColN As String = Galravan_GetCfg("EsquemaTrifilar", "VerDesCol2", BlockSource & My.Settings.File_IniApp)
                Dim cfgColT As String = Galravan_GetCfg("EsquemaTrifilar", "VerDesCol3", BlockSource & My.Settings.File_IniApp)

                ' A missing column flag defaults to "T" and is written back to the ini, so later
                ' reads find it set; only "T" appends the cable text to its row.
                If cfgColF = "" Then
                    Galravan_SetCfg("EsquemaTrifilar", "VerDesCol1", "T", BlockSource & My.Settings.File_IniApp)
                    cfgColF = "T"
                End If
                If cfgColN = "" Then
                    Galravan_SetCfg("EsquemaTrifilar", "VerDesCol2", "T", BlockSource & My.Settings.File_IniApp)
                    cfgColN = "T"
                End If
                If cfgColT = "" Then
                    Galravan_SetCfg("EsquemaTrifilar", "VerDesCol3", "T", BlockSource & My.Settings.File_IniApp)
                    cfgColT = "T"
                End If

                lLin1 &= dr("bitola").ToString & " " & ParamUnitrifiTb & "|"
                If cfgColF = "T" Then lLin1 &= dr("cabo").ToString

                lLin2 &= dr("bitolaneutro").ToString & " " & ParamUnitrifiTb & "|"
                If cfgColN = "T" Then lLin2 &= dr("cabo").ToString

                lLin3 &= dr("bitolaterra").ToString & " " & ParamUnitrifiTb & "|"
                If cfgColT = "T" Then lLin3 &= dr("cabo").ToString

                ArrayTrifilarTable.Add(lLin1)
                ArrayTrifilarTable.Add(lLin2)
                ArrayTrifilarTable.Add(lLin3)

                ' Hour, minute, second and millisecond are joined without padding, e.g.
                ' 9:05:07.030 gives the suffix "95730".
                Dim BlkName As String = My.Settings.NameTrifilarBlock.ToString & (Date.Now.Hour.ToString & Date.Now.Minute.ToString & Date.Now.Second.ToString & Date.Now.Millisecond.ToString)
                ' The new block is built from the kept entities only, and it reuses the id read
                ' from the original block.
                Dim acBlkRef As BlockReference = CreateBlockCad(BlkName, Nothing, Nothing, False, objColHidden, id_block)
                Dim handle_blkRef As String = acBlkRef.Handle.ToString

                ' The attributes read from the erased block are copied onto the new reference
                ' inside the same transaction.
                AppendAttribute(Tr, acBlkRef, model_block, id_block)

                ' Lisp receives a one-element list holding the new block's handle as text.
                With rbf_Sample

                    .Add(New TypedValue(LispDataType.ListBegin))
                    .Add(New TypedValue(LispDataType.Text, handle_blkRef))
                    .Add(New TypedValue(LispDataType.ListEnd))

                End With

                ' Without this commit, the erase of the original and the new block are both rolled
                ' back when the Using block ends.
                Tr.Commit()

            End Using

            Return rbf_Sample

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' Only AutoCAD runtime exceptions become nil here; the transaction is disposed
            ' uncommitted, so the drawing keeps its prior state.
            Return Nothing

        End Try

    End Function

#End Region

End Class
