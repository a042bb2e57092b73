Imports System.IO
Imports Xunit

''' <summary>
''' 016: the configuration dialog as the plug-in opens it (CDialogApwrCfg.DoModal).
''' </summary>
Public Class ConfigTests

    <Fact>
    Public Sub DoModal_SavesColourLineTypeAndTableLayout()
        ' Writes project 7, folder P1 and drawing D1 into Dratevio.cfg, and creates the P1 folder.
        OpenProject(7, "P1", "D1")
        ' The drawing's file says colour 4 and the project's file says 2, so the label shows which
        ' file the dialog read: the expected sequence is "True", "2", "4".
        File.WriteAllText(Path.Combine(AppFolder(), "P1", "D1.cfg"), "[INSERCAO DE LEGENDA]" & vbCrLf & "COR=4" & vbCrLf)
        File.WriteAllText(Path.Combine(AppFolder(), "P1", "Projeto.cfg"), "[INSERCAO DE LEGENDA]" & vbCrLf & "COR=2" & vbCrLf)

        Dim Dialog As New Driver
        Dim Shown As New List(Of String)
        ' frmConfig gets three steps, each run when it is on top again. The first ends by opening
        ' frmCores, the second opens frmTipoLinha, and the third presses OK.
        Dialog.On("frmConfig",
                  Sub(f)
                      ' Activated (raised once the window manager activates the form) checks the
                      ' drawing scope; each scope then reads its own file.
                      Shown.Add(CStr(Driver.Ctl(Of RadioButton)(f, "optDesenho").Checked))
                      Driver.Ctl(Of RadioButton)(f, "optProjeto").Checked = True
                      Shown.Add(Driver.Ctl(Of Label)(f, "labCorLeg").Text)
                      ' Coming back to the drawing scope reloads D1.cfg, so the colour picked next
                      ' is saved into D1.cfg, not Projeto.cfg.
                      Driver.Ctl(Of RadioButton)(f, "optDesenho").Checked = True
                      Shown.Add(Driver.Ctl(Of Label)(f, "labCorLeg").Text)
                      Driver.Click(f, "cmdCorLeg")
                  End Sub,
                  Sub(f) Driver.Click(f, "cmdTLinLeg"),
                  Sub(f)
                      Driver.Ctl(Of RadioButton)(f, "rdoLayout1").Checked = True
                      ' The selected key is written under [Layout] in IniApp.ini with the value 5.
                      Driver.Ctl(Of ListBox)(f, "lstLayout").SelectedValue = "EspacoVazio_PrintRelatorio1"
                      Driver.Ctl(Of TextBox)(f, "txtValueFieldTable").Text = "5"
                      Driver.Click(f, "cmdOk")
                  End Sub)
        Dialog.On("frmCores", Sub(f)
                                  Driver.Ctl(Of TextBox)(f, "txtCor").Text = "3"
                                  Driver.Click(f, "cmdOk")
                              End Sub)
        Dialog.On("frmTipoLinha", Sub(f)
                                      ' The second line type is picked, which the .cfg is expected
                                      ' to hold as DASHED.
                                      Driver.Ctl(Of ListBox)(f, "lstTipoLinha").SelectedIndex = 1
                                      Driver.Click(f, "cmdOk")
                                  End Sub)

        Dim Result As Short
        ' DoModal runs inside Run, so the timer drives the modal forms. OK returns 1.
        Dialog.Run(Sub() Result = New EVTEMEX.CDialogApwrCfg().DoModal(True, Nothing, Nothing))

        Assert.Equal(1, Result)
        Assert.Equal({"True", "2", "4"}, Shown)
        ' Both save paths (Gravar and SetValueCFG) write the legend colour and line type each to its
        ' own key.
        Assert.Equal("3", Ini("INSERCAO DE LEGENDA", "COR", "P1\D1.cfg"))
        Assert.Equal("DASHED", Ini("INSERCAO DE LEGENDA", "TIPOLINHA", "P1\D1.cfg"))
        Assert.Equal("5", Ini("Layout", "EspacoVazio_PrintRelatorio1", "IniApp.ini"))
    End Sub

    ''' <summary>The windows form of a new drawing, whose .cfg is a copy of the program's Projeto.cfg (010's new drawing).</summary>
    <Fact>
    Public Sub Janelas_OpensWithTheColourOfANewDrawing()
        OpenProject(7, "P1", "D1")
        ' A new drawing's file is a copy of Projeto.cfg, whose window colour is expected to be 1.
        File.Copy(Path.Combine(AppFolder(), "Projeto.cfg"), Path.Combine(AppFolder(), "P1", "D1.cfg"), True)

        Dim Dialog As New Driver
        Dim Colour As String = ""
        ' Command2 opens frmJanelas. When that closes, frmConfig is on top again and its second
        ' step cancels it.
        Dialog.On("frmConfig", Sub(f) Driver.Click(f, "Command2"), Sub(f) Driver.Click(f, "cmdCancelar"))
        Dialog.On("frmJanelas", Sub(f)
                                    Colour = Driver.Ctl(Of Label)(f, "labCorJanela").Text
                                    Driver.Click(f, "cmdCancelar")
                                End Sub)
        Dialog.Run(Sub() Call New EVTEMEX.CDialogApwrCfg().DoModal(True, Nothing, Nothing))

        ' No form opened without queued steps, such as a message box.
        Assert.Empty(Dialog.Messages)
        Assert.Equal("1", Colour)
    End Sub

    <Fact>
    Public Sub Janelas_ColourPickKeepsTheLayerName()
        OpenProject(7, "P1", "D1")
        File.Copy(Path.Combine(AppFolder(), "Projeto.cfg"), Path.Combine(AppFolder(), "P1", "D1.cfg"), True)

        Dim Dialog As New Driver
        Dim Layers As New List(Of String)
        Dialog.On("frmConfig", Sub(f) Driver.Click(f, "Command2"), Sub(f) Driver.Click(f, "cmdCancelar"))
        Dialog.On("frmJanelas", Sub(f)
                                    Driver.Ctl(Of TextBox)(f, "txtLayerJanela").Text = "JANELAS"
                                    ' The colour window (closed as it opens) keeps the colour it had.
                                    Driver.Click(f, "cmdCorJanela")
                                    Layers.Add(Driver.Ctl(Of TextBox)(f, "txtLayerJanela").Text)
                                    Driver.Click(f, "cmdCancelar")
                                End Sub)
        Dialog.Run(Sub() Call New EVTEMEX.CDialogApwrCfg().DoModal(True, Nothing, Nothing))

        Assert.Equal({"JANELAS"}, Layers)
    End Sub

    ''' <summary>Clicks a colour swatch of frmCores (a picture box), then OK.</summary>
    Private Shared Function Swatch(ByVal Number As Integer) As Action(Of Form)
        Return Sub(f)
                   Dim Pic As Control = Driver.Ctl(Of PictureBox)(f, "_Image1_" & Number)
                   ' OnClick is protected on Control and PictureBox has no PerformClick, so it is
                   ' called through reflection.
                   GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Pic, {EventArgs.Empty})
                   Driver.Click(f, "cmdOk")
               End Sub
    End Function

    <Fact>
    Public Sub DoModal_SavesTheColourSwatchesPicked()
        OpenProject(7, "P1", "D1")
        ' D1.cfg starts empty, so each key read back was written by this run.
        File.WriteAllText(Path.Combine(AppFolder(), "P1", "D1.cfg"), "")

        Dim Dialog As New Driver
        Dialog.On("frmConfig",
                  Sub(f)
                      Driver.Ctl(Of RadioButton)(f, "optDesenho").Checked = True
                      Driver.Click(f, "cmdCorUnif")
                  End Sub,
                  Sub(f) Driver.Click(f, "cmdCorLeg"),
                  Sub(f)
                      ' This radio button makes the colour button set the demand table's title
                      ' key, COR_TIT.
                      Driver.Ctl(Of RadioButton)(f, "optTituloCalcDemanda").Checked = True
                      Driver.Click(f, "cmdCorCalcDemanda")
                  End Sub,
                  Sub(f) Driver.Click(f, "cmdOk"))
        ' The swatches 1 to 7 show the colour's name, which OK reads back as its number.
        Dialog.On("frmCores", Swatch(3), Swatch(5), Swatch(6))

        Dim Result As Short
        Dialog.Run(Sub() Result = New EVTEMEX.CDialogApwrCfg().DoModal(True, Nothing, Nothing))

        Assert.Equal(1, Result)
        Assert.Equal("3", Ini("ESQUEMA UNIFILAR", "COR", "P1\D1.cfg"))
        Assert.Equal("5", Ini("INSERCAO DE LEGENDA", "COR", "P1\D1.cfg"))
        Assert.Equal("6", Ini("CALCULO DEMANDA", "COR_TIT", "P1\D1.cfg"))
    End Sub

End Class
