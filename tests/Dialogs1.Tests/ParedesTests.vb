Imports System.IO
Imports Xunit

''' <summary>
''' 016: the walls form as the configuration dialog opens it (CDialogApwrCfg.DoModal, "Paredes"),
''' under the Brazilian settings the form is written for.
''' </summary>
Public Class ParedesTests
    Inherits BrazilianCulture

    <Fact>
    Public Sub Paredes_ReopensWithTheCeilingHeightSaved()
        OpenProject(7, "P1", "D1")
        ' A drawing made by 010's new drawing, whose ceiling height is 3.
        File.Copy(Path.Combine(AppFolder(), "Projeto.cfg"), Path.Combine(AppFolder(), "P1", "D1.cfg"), True)
        Kernel32.WritePrivateProfileString("GENERAL", "PEDIREITO", "3", Path.Combine(AppFolder(), "P1", "D1.cfg"))

        Dim Shown As New List(Of String)
        Dim Save As Func(Of String, Action(Of Form)) =
            Function(Height) Sub(f)
                                 Shown.Add(Driver.Ctl(Of TextBox)(f, "txtPeDireito").Text)
                                 Driver.Ctl(Of TextBox)(f, "txtPeDireito").Text = Height
                                 Driver.Click(f, "cmdOk")
                             End Sub
        Dim Dialog As New Driver
        Dialog.On("frmConfig", Sub(f) Driver.Click(f, "Command3"), Sub(f) Driver.Click(f, "Command3"),
                  Sub(f) Driver.Click(f, "Command3"), Sub(f) Driver.Click(f, "cmdCancelar"))
        Dialog.On("frmParedes", Save("2,8"), Save("3,1"), Save("3,1"))
        Dialog.Run(Sub() Call New EVTEMEX.CDialogApwrCfg().DoModal(True, Nothing, Nothing))

        Assert.Equal({"3", "2,8", "3,1"}, Shown)
    End Sub

End Class
