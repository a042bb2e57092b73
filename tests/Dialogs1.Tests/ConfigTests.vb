Imports System.IO
Imports Xunit

''' <summary>
''' 016: the configuration dialog as the plug-in opens it (CDialogApwrCfg.DoModal).
''' </summary>
Public Class ConfigTests

    <Fact>
    Public Sub DoModal_SavesColourLineTypeAndTableLayout()
        OpenProject(7, "P1", "D1")
        File.WriteAllText(Path.Combine(AppFolder(), "P1", "D1.cfg"), "")

        Dim Dialog As New Driver
        Dialog.On("frmConfig",
                  Sub(f)
                      Driver.Ctl(Of RadioButton)(f, "optDesenho").Checked = True
                      Driver.Click(f, "cmdCorLeg")
                  End Sub,
                  Sub(f) Driver.Click(f, "cmdTLinLeg"),
                  Sub(f)
                      Driver.Ctl(Of RadioButton)(f, "rdoLayout1").Checked = True
                      Driver.Ctl(Of ListBox)(f, "lstLayout").SelectedValue = "EspacoVazio_PrintRelatorio1"
                      Driver.Ctl(Of TextBox)(f, "txtValueFieldTable").Text = "5"
                      Driver.Click(f, "cmdOk")
                  End Sub)
        Dialog.On("frmCores", Sub(f)
                                  Driver.Ctl(Of TextBox)(f, "txtCor").Text = "3"
                                  Driver.Click(f, "cmdOk")
                              End Sub)
        Dialog.On("frmTipoLinha", Sub(f)
                                      Driver.Ctl(Of ListBox)(f, "lstTipoLinha").SelectedIndex = 1
                                      Driver.Click(f, "cmdOk")
                                  End Sub)

        Dim Result As Short
        Dialog.Run(Sub() Result = New EVTEMEX.CDialogApwrCfg().DoModal(True, Nothing, Nothing))

        Assert.Equal(1, Result)
        ' Both save paths (Gravar and SetValueCFG) write the legend colour and line type each to its
        ' own key.
        Assert.Equal("3", Ini("INSERCAO DE LEGENDA", "COR", "P1\D1.cfg"))
        Assert.Equal("DASHED", Ini("INSERCAO DE LEGENDA", "TIPOLINHA", "P1\D1.cfg"))
        Assert.Equal("5", Ini("Layout", "EspacoVazio_PrintRelatorio1", "IniApp.ini"))
    End Sub

End Class
