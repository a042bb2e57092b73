''' <summary>
''' The captor insertion as the Lisp menu opens it (Load_InsertSymbol through the CAD's dispatch).
''' </summary>
<Collection("Plugin")>
Public Class InsertSymbolTests
    Inherits BrazilianCulture

    <Fact>
    Public Sub Load_InsertSymbol_QueuesTheHeightTypedForTheFirstCaptor_UnderBrazilianSettings()
        PluginLoad()
        Dim IniFile As String = Path.Combine(AppFolder(), "IniApp.ini")
        Dim Original As String = File.ReadAllText(IniFile)
        ' Desenhar with the first captor of the list as the form opens, at heights 3 and 5.
        Dim Insert As Func(Of String, Action(Of Form)) =
            Function(Height) Sub(f)
                                 Driver.Ctl(Of TextBox)(f, "txtAltura").Text = Height
                                 Driver.Click(f, "btnDraw")
                             End Sub
        Dim Dialog As New Driver
        Dialog.On("frmInsertSymbol", Insert("3"), Insert("5"))
        Dim Saida As String = ""
        Try
            Dialog.Run(Sub() Saida = Host.Run("(Load_InsertSymbol)", "(Load_InsertSymbol)"))
        Finally
            File.WriteAllText(IniFile, Original)
        End Try

        ' The InsertBlock_Generic call queued gives the block file, layer, input, height, description,
        ' quantity and scale, the scale with a decimal point as the CAD reads it.
        Dim Calls As Text.RegularExpressions.Match() = Text.RegularExpressions.Regex.Matches(Saida, "\(InsertBlock_Generic ""[^""]*"" ""[^""]*"" ""[^""]*"" ""([^""]*)"" ""[^""]*"" ""[^""]*"" ""([^""]*)""").
            Cast(Of Text.RegularExpressions.Match)().ToArray()
        Assert.Empty(Dialog.Messages)
        Assert.Equal({"3", "5"}, Calls.Select(Function(m) m.Groups(1).Value))
        Assert.Equal({"0.05", "0.05"}, Calls.Select(Function(m) m.Groups(2).Value))
    End Sub

End Class
