''' <summary>
''' Rooms of the building automation: assigned to the objects picked, listed for the report.
''' </summary>
<Collection("Plugin")>
Public Class AutomacaoTests

    Shared Sub New()
        PluginStart()
    End Sub

    <Fact>
    Public Sub SelectionSetInfo_AssignsTheRoomChosenToTheObjectsPicked()
        OpenProject(61, "P1", "D1")
        Exec("APOWER", "Delete From AELEAMB Where ID = 61")
        Exec("APOWER", "Insert Into AELEAMB (ID, DES_AMB) Values (61, ?)", "Sala automação")
        Dim Db As Database = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument.Database
        Dim Handle As String
        Using Tr As Transaction = Db.TransactionManager.StartTransaction()
            Dim Bt As BlockTable = Tr.GetObject(Db.BlockTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            Dim Def As New BlockTableRecord With {.Name = "SAUT0005"}
            Bt.Add(Def)
            Tr.AddNewlyCreatedDBObject(Def, True)
            Dim Rat As RegAppTable = Tr.GetObject(Db.RegAppTableId, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            If Not Rat.Has("APWR") Then
                Dim App As New RegAppTableRecord With {.Name = "APWR"}
                Rat.Add(App)
                Tr.AddNewlyCreatedDBObject(App, True)
            End If
            Dim Ms As BlockTableRecord = Tr.GetObject(Bt(BlockTableRecord.ModelSpace), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForWrite)
            Dim Br As New BlockReference(Point3d.Origin, Def.ObjectId)
            Ms.AppendEntity(Br)
            Tr.AddNewlyCreatedDBObject(Br, True)
            Br.XData = New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "0005"), New TypedValue(1000, "000501"))
            Tr.Commit()
            Handle = Br.Handle.ToString()
        End Using

        Dim Dialog As New Driver
        Dialog.On("frmAmbiente",
                  Sub(f)
                      Driver.Ctl(Of ListBox)(f, "lstAmbiente").Text = "Sala automação"
                      Driver.Click(f, "btnOk")
                  End Sub,
                  Sub(f) f.Close())
        Dim Selection = GetType(DraviRa.frmSetAmbiente).Assembly.GetType("DraviRa.ModFramework").GetMethod("SelectionSetInfo")
        Dialog.Run(Sub() Host.Run(Sub() Selection.Invoke(Nothing, {""}), Handle))

        Dim Relato As New DraviRa.frmSetAmbiente
        Dim Rs As DataTable = GetType(DraviRa.frmSetAmbiente).GetMethod("PrintAllObjects_AutomationOut", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Relato, {False, True})
        Relato.Dispose()
        Exec("APOWER", "Delete From AELEAMB Where ID = 61")
        Assert.Equal("Sala automação", Rs.Select("Handle = '" & Handle & "'").Single()("Ambiente"))
    End Sub

End Class
