''' <summary>
''' Clients and projects, opened by their commands through the CAD host.
''' </summary>
<Collection("Plugin")>
Public Class ProjetoTests

    <Fact>
    Public Sub CadastroCliente_SavesTheClientEnteredInTheForm()
        OpenProject(45, "P1", "D1")
        PluginStart()
        Reset("GALRAVAN", "GALRAVANCLI")

        Dim Dialog As New Driver
        Dialog.On("frmClient",
                  Sub(f)
                      Driver.Ctl(Of TextBox)(f, "txtDes_Nome").Text = "Construtora Alfa"
                      Driver.Ctl(Of TextBox)(f, "txtDES_CIDADE").Text = "Curitiba"
                      Driver.Ctl(Of TextBox)(f, "txtDES_EMAIL").Text = "obras@alfa.example"
                      Driver.Click(f, "btnSave")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Dialog.Run(Sub() Host.Run("CadastroCliente"))

        Dim Cli As DataTable = Query("GALRAVAN", "Select * From GALRAVANCLI")
        Assert.Equal(1, Cli.Rows.Count)
        Assert.Equal("Construtora Alfa", Cli.Rows(0)("DES_NOME"))
        Assert.Equal("Curitiba", Cli.Rows(0)("DES_CIDADE"))
        Assert.Equal("obras@alfa.example", Cli.Rows(0)("DES_EMAIL"))
    End Sub

End Class
