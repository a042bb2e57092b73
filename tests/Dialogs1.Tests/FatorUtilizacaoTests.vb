Imports System.IO
Imports Xunit

''' <summary>
''' 018: utilization factors of a luminaire (CDialogFatorUtilizacao.DoModal), saved per row and
''' exported to the data file on closing.
''' </summary>
Public Class FatorUtilizacaoTests

    <Fact>
    Public Sub DoModal_SavesEditedFactorAndExportsDataFile()
        OpenProject(7, "P1", "D1")
        Reset("APOWER", "AeleUtil", "AELELUX", "TFluxoLuminoso", "TIntensidadeLuminosa")
        ' Class 0100 and its two luminaires are deleted and inserted again so the test reruns
        ' without duplicate keys and cbdLuminaria offers 900001 and 900002.
        Exec("APOWER", "Delete From AeleClas Where CODCLAS = '0100'")
        Exec("APOWER", "Delete From AeleBase Where CODCLAS = '0100'")
        Exec("APOWER", "Insert Into AeleClas (CODCLAS, CLASDES, CODGRP) Values ('0100', 'Luminárias', 33)")
        Exec("APOWER", "Insert Into AeleBase (CODELE, CODCLAS, ELELEG) Values ('900001', '0100', 'Luminária A')")
        Exec("APOWER", "Insert Into AeleBase (CODELE, CODCLAS, ELELEG) Values ('900002', '0100', 'Luminária B')")
        ' The data file the dialog exports on closing; it is deleted first so the Contains
        ' assertion can only pass on a file written by this run.
        Dim DataFile As String = Path.Combine(AppFolder(), "Aengedt3.dll")
        File.Delete(DataFile)

        Dim Opened As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmFatUtil",
                  Sub(f)
                      ' The first luminaire's factors show on opening.
                      Opened = CStr(Driver.Ctl(Of DataGridView)(f, "tdgFatUtil").Rows(0).Cells(2).Value)
                      ' Picking the second luminaire loads its factor rows into the grid that the
                      ' next step edits.
                      Driver.Ctl(Of ComboBox)(f, "cbdLuminaria").SelectedValue = "900002"
                  End Sub,
                  Sub(f)
                      ' Shows the reflectance 551 column, as ticking it in the list does.
                      Dim Reflec As CheckedListBox = Driver.Ctl(Of CheckedListBox)(f, "lisReflec")
                      ' The item is both selected and checked, as a tick in the list does, so the
                      ' R551 column is shown before the grid cell is addressed by that name.
                      Reflec.SelectedIndex = Reflec.Items.IndexOf("551")
                      Reflec.SetItemChecked(Reflec.SelectedIndex, True)
                      Dim Grid As DataGridView = Driver.Ctl(Of DataGridView)(f, "tdgFatUtil")
                      Grid.CurrentCell = Grid.Rows(0).Cells("R551")
                      Grid.CurrentCell.Value = "0.45"
                      ' Moving the current cell to row 1 ends the edit of row 0, and that edit is
                      ' what the AeleUtil query finds after btnClose.
                      Grid.CurrentCell = Grid.Rows(1).Cells("R551")
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))

        ' The value DoModal returns is not checked here; only the saved rows and the exported file
        ' are.
        Dialog.Run(Sub() Call New APWRFUTI.CDialogFatorUtilizacao().DoModal())

        Assert.Equal("0.60", Opened)
        Dim Util As DataTable = Query("APOWER", "Select FatLocal, R551 From AeleUtil Where CodEle = '900002'")
        ' 900002 has 10 factor rows, and the edited one is the row whose FatLocal is 0.60, the
        ' same local factor that showed first on opening.
        Assert.Equal(10, Util.Rows.Count)
        ' Compared to 3 decimal places, so the stored 0.45 does not have to match exactly as a
        ' double.
        Assert.Equal(0.45, CDbl(Util.Select("FatLocal = '0.60'").Single()("R551")), 3)
        Assert.Contains("[TAB_AELEUTIL]", File.ReadAllText(DataFile))
    End Sub

    ''' <summary>
    ''' Under Brazilian settings, a factor saved for this project only: the luminaire picked again in
    ''' the same session shows the factor just saved.
    ''' </summary>
    <Fact>
    Public Sub DoModal_LuminairePickedAgainShowsTheFactorSavedForThisProject()
        ' The culture is switched to pt-BR and put back in the Finally below, so a failing dialog
        ' does not leave Brazilian settings for later tests.
        Dim Previous As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        OpenProject(7, "P1", "D1")
        Reset("APOWER", "AeleUtil", "AELELUX", "TFluxoLuminoso", "TIntensidadeLuminosa")
        Exec("APOWER", "Delete From AeleClas Where CODCLAS = '0100'")
        Exec("APOWER", "Delete From AeleBase Where CODCLAS = '0100'")
        Exec("APOWER", "Insert Into AeleClas (CODCLAS, CLASDES, CODGRP) Values ('0100', 'Luminárias', 33)")
        Exec("APOWER", "Insert Into AeleBase (CODELE, CODCLAS, ELELEG) Values ('900001', '0100', 'Luminária A')")
        Exec("APOWER", "Insert Into AeleBase (CODELE, CODCLAS, ELELEG) Values ('900002', '0100', 'Luminária B')")

        Dim Shown As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmFatUtil",
                  Sub(f)
                      ' Chooses saving for the current project only, which is why the row checked
                      ' at the end carries Id 7.
                      Driver.Ctl(Of RadioButton)(f, "optUpdProjAtual").Checked = True
                      Driver.Ctl(Of ComboBox)(f, "cbdLuminaria").SelectedValue = "900002"
                  End Sub,
                  Sub(f)
                      Dim Reflec As CheckedListBox = Driver.Ctl(Of CheckedListBox)(f, "lisReflec")
                      Reflec.SelectedIndex = Reflec.Items.IndexOf("551")
                      Reflec.SetItemChecked(Reflec.SelectedIndex, True)
                      Dim Grid As DataGridView = Driver.Ctl(Of DataGridView)(f, "tdgFatUtil")
                      Grid.CurrentCell = Grid.Rows(0).Cells("R551")
                      ' Typed with a comma as the decimal separator, as pt-BR expects.
                      Grid.CurrentCell.Value = "0,45"
                      Grid.CurrentCell = Grid.Rows(1).Cells("R551")
                  End Sub,
                  Sub(f)
                      ' Picking the other luminaire and then 900002 again reloads 900002's rows
                      ' within the same session, so Shown comes from the reload and not from the
                      ' cell just typed.
                      Driver.Ctl(Of ComboBox)(f, "cbdLuminaria").SelectedValue = "900001"
                      Driver.Ctl(Of ComboBox)(f, "cbdLuminaria").SelectedValue = "900002"
                      ' Read as the grid formats it under pt-BR, hence the comma in the "0,45"
                      ' asserted.
                      Shown = CStr(Driver.Ctl(Of DataGridView)(f, "tdgFatUtil").Rows(0).Cells("R551").Value)
                  End Sub,
                  Sub(f) Driver.Click(f, "btnClose"))
        Try
            Dialog.Run(Sub() Call New APWRFUTI.CDialogFatorUtilizacao().DoModal())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Previous
        End Try

        Assert.Equal("0,45", Shown)
        ' The row with FatLocal 0.60 carries Id 7, the project opened above, which shows the
        ' factor was stored for this project.
        Assert.Equal(7, CInt(Query("APOWER", "Select Id From AeleUtil Where CodEle = '900002' And FatLocal = '0.60'").Rows(0)("Id")))
    End Sub

End Class
