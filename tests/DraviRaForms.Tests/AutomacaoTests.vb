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
        Dim Handle As String = InsertBlock("SAUT0005", New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "0005"), New TypedValue(1000, "000501")))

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
