Imports System.IO
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Xunit

''' <summary>
''' 019: installed load (cDialogIPot.DoModal) from the blocks of the open drawing that carry the
''' program's extended data.
''' </summary>
Public Class PotenciaTests

    ''' <summary>
    ''' Adds one TOMADA block reference at the origin of the active document's model space, with
    ''' APWR extended data holding class, an empty string, board, circuit and power, in that order.
    ''' </summary>
    Private Shared Sub InsertDevice(ByVal Classe As String, ByVal Quadro As String, ByVal Circuito As String, ByVal Potencia As String)
        Dim Db As Database = Application.DocumentManager.MdiActiveDocument.Database
        Using Tr As Transaction = Db.TransactionManager.StartTransaction()
            Dim Bt As BlockTable = Tr.GetObject(Db.BlockTableId, OpenMode.ForWrite)
            Dim Def As BlockTableRecord
            ' The block definition is created once and reused, so repeated calls do not add a
            ' second record with the same name.
            If Bt.Has("TOMADA") Then
                Def = Tr.GetObject(Bt("TOMADA"), OpenMode.ForRead)
            Else
                Def = New BlockTableRecord With {.Name = "TOMADA"}
                Bt.Add(Def)
                Tr.AddNewlyCreatedDBObject(Def, True)
            End If
            Dim Rat As RegAppTable = Tr.GetObject(Db.RegAppTableId, OpenMode.ForWrite)
            ' Extended data can only be attached under a registered application name, so APWR is
            ' registered before XData is set.
            If Not Rat.Has("APWR") Then
                Dim App As New RegAppTableRecord With {.Name = "APWR"}
                Rat.Add(App)
                Tr.AddNewlyCreatedDBObject(App, True)
            End If
            Dim Ms As BlockTableRecord = Tr.GetObject(Bt(BlockTableRecord.ModelSpace), OpenMode.ForWrite)
            Dim Br As New BlockReference(Point3d.Origin, Def.ObjectId)
            Ms.AppendEntity(Br)
            Tr.AddNewlyCreatedDBObject(Br, True)
            ' Group code 1001 opens the APWR group, and each 1000 that follows is a string value;
            ' the second string stays empty.
            Br.XData = New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, Classe), New TypedValue(1000, ""),
                                        New TypedValue(1000, Quadro), New TypedValue(1000, Circuito), New TypedValue(1000, Potencia))
            ' Without Commit, disposing the transaction discards the definition, the app record
            ' and the reference.
            Tr.Commit()
        End Using
    End Sub

    <Fact>
    Public Sub DoModal_CountsDevicesPerBoardAndWritesLoadTable()
        Reset("APOWER", "AeleGer", "AelePot")
        ' The project id that the dialog's AelePot rows are expected to carry, checked with ID = 7
        ' below.
        Exec("APOWER", "Update TactualProject Set Id = ?", 7)
        ' Two class 0001 devices of 100 on QD1 circuit 1, and one class 0009 device of 500 on
        ' circuit 2.
        InsertDevice("0001", "QD1", "1", "100")
        InsertDevice("0001", "QD1", "1", "100")
        InsertDevice("0009", "QD1", "2", "500")
        Dim Table As String = Path.Combine(AppFolder(), "layout4.txt")
        File.Delete(Table)

        Dim Dialog As New Driver
        Dialog.On("frmPot",
                  Sub(f) Driver.Click(f, "btnCalc"),
                  Sub(f) Driver.Ctl(Of RadioButton)(f, "optAll").Checked = True,
                  Sub(f) Driver.Click(f, "btnInsert"))

        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRIPOT.cDialogIPot().DoModal())

        Assert.Equal(2, Result)
        ' Class 0009 is not in the list of classes that count.
        Dim Pot As DataRow = Query("APOWER", "Select QUANT, POT, QDC From AelePot Where ID = 7").Rows.Cast(Of DataRow).Single()
        ' Only the two class 0001 devices count: QUANT is 2 and POT is the 100 of each, while the
        ' table shows 2 x 100 = 200 W, and the 500 of class 0009 appears nowhere.
        Assert.Equal(2, CInt(Pot("QUANT")))
        Assert.Equal(100, CDbl(Pot("POT")))
        Assert.Contains("200 W", File.ReadAllText(Table, System.Text.Encoding.Default))
    End Sub

    ''' <summary>
    ''' The current project's id, as the plug-in writes it into the shipped TactualProject row when the
    ''' project's drawing is activated: the powers of two panels are totalled and saved with that id.
    ''' </summary>
    <Fact>
    Public Sub DoModal_TotalsEachPanelAndSavesItWithTheCurrentProjectId()
        Reset("APOWER", "AeleGer", "AelePot")
        ' Id 8 differs from the other test's 7, so rows found with ID 8 can only come from this
        ' run.
        Exec("APOWER", "Update TactualProject Set Id = ?", 8)
        Dim Drawing As Document = Application.DocumentManager.MdiActiveDocument
        ' The devices below go into the active document, and the Finally puts back the drawing
        ' that was active before.
        Application.DocumentManager.Add("")
        InsertDevice("0001", "QDA", "1", "600")
        InsertDevice("0001", "QDA", "2", "1000")
        InsertDevice("0001", "QDB", "1", "1500")

        Dim Totals As New List(Of String)
        Dim Dialog As New Driver
        Dialog.On("frmPot",
                  Sub(f) Driver.Click(f, "btnCalc"),
                  Sub(f)
                      For Each Panel As String In {"QDA", "QDB"}
                          ' Setting Text on the list box selects the matching board, and lblTotal
                          ' is read for that board.
                          Driver.Ctl(Of ListBox)(f, "lstQUADRO").Text = Panel
                          Totals.Add(Driver.Ctl(Of Label)(f, "lblTotal").Text)
                      Next
                      Driver.Click(f, "btnClose")
                  End Sub)
        Try
            Dialog.Run(Sub() Call New APWRIPOT.cDialogIPot().DoModal())
        Finally
            Application.DocumentManager.MdiActiveDocument = Drawing
        End Try

        ' No message box may appear while the dialog runs.
        Assert.Empty(Dialog.Messages)
        ' QDA totals 600 + 1000 = 1600 W, and QDB has a single 1500 W device.
        Assert.Equal({"1600 W", "1500 W"}, Totals)
        Assert.Equal({"QDA", "QDB"}, Query("APOWER", "Select Distinct QDC From AelePot Where ID = 8 Order By QDC").Rows.Cast(Of DataRow).Select(Function(r) r("QDC").ToString))
    End Sub

End Class
