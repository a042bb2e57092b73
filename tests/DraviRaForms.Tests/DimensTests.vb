Imports Xunit

''' <summary>
''' Panel dimensioning dialogs, opened as frmDimens opens them.
''' </summary>
Public Class DimensTests

    <Fact>
    Public Sub Criterios_Geral_SavesTheCriteriaOnEveryCircuitOfTheProject()
        OpenProject(46, "P1", "D1")
        PluginStart()
        Exec("APOWER", "Delete From AeleCir Where Id In (46, 47)")
        Exec("APOWER", "Insert Into AeleCir (Id, CirQdc, CirCod, CirCritQt, CirCritPs, CirCritCc, CirCritCi) Values (46, 'QDC1', '1', 0, 1, 0, 0)")
        Exec("APOWER", "Insert Into AeleCir (Id, CirQdc, CirCod, CirCritQt, CirCritPs, CirCritCc, CirCritCi) Values (46, 'QDC1', '2', 0, 1, 0, 0)")
        Exec("APOWER", "Insert Into AeleCir (Id, CirQdc, CirCod, CirCritQt, CirCritPs, CirCritCc, CirCritCi) Values (47, 'QDC1', '1', 0, 1, 0, 0)")

        Dim Dialog As New Driver
        Dialog.On("frmCriterios",
                  Sub(f)
                      Driver.Ctl(Of CheckBox)(f, "chkQuedaTensao").Checked = True
                      Driver.Ctl(Of CheckBox)(f, "chkCurtoCircuito").Checked = True
                      Driver.Click(f, "cmdOk")
                  End Sub)
        Dialog.Run(Sub()
                       Dim Criterios As New DraviRa.frmCriterios With {.CriterioGeral = "geral"}
                       Criterios.ShowDialog()
                   End Sub)

        Dim Cir As DataTable = Query("APOWER", "Select Id, CirCritQt, CirCritPs, CirCritCc, CirCritCi From AeleCir Where Id In (46, 47) Order By Id, CirCod")
        Exec("APOWER", "Delete From AeleCir Where Id In (46, 47)")
        For i As Integer = 0 To 1
            Assert.Equal(1, CInt(Cir.Rows(i)("CirCritQt")))
            Assert.Equal(1, CInt(Cir.Rows(i)("CirCritPs")))
            Assert.Equal(1, CInt(Cir.Rows(i)("CirCritCc")))
            Assert.Equal(0, CInt(Cir.Rows(i)("CirCritCi")))
        Next
        ' Another project's circuits keep their criteria.
        Assert.Equal(0, CInt(Cir.Rows(2)("CirCritQt")))
    End Sub

End Class
