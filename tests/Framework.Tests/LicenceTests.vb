Imports Xunit
Imports Library_ObviNix

''' <summary>035 licence framework jobs, run on a machine with no licence.</summary>
Public Class LicenceTests

    ''' <summary>
    ''' Searches the form's controls recursively and casts the first match; a name that is not found
    ''' throws on the index.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal frm As Form, ByVal name As String) As T
        Return CType(frm.Controls.Find(name, True)(0), T)
    End Function

    <Fact>
    Public Sub SerialForm_RefusesASerialOfAnotherInstallation()
        ' The installation data shipped with the program (CadSetup.ini).
        Using frm As New frmSerial
            frm.Show()
            Find(Of MaskedTextBox)(frm, "txtNroSerie").Text = "123-457-45678-10"
            ' The serial does not match the installation data of the shipped CadSetup.ini, so one
            ' box titled "Número de série inválido" is expected and the form stays open.
            Dim titles = CloseModals(Sub() Find(Of Button)(frm, "btnSave").PerformClick())
            Assert.Equal({"Número de série inválido"}, titles)
            Assert.False(frm.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub SubscriptionRunCounter_CountsRunsAndRefusesAtTheLimit()
        ' After the semicolons the setup text holds today's day, month and year and a renewal date
        ' one month ahead; EXE_PARAM holds the run count the asserts follow.
        Dim today As Date = Date.Today, renewal As Date = Date.Today.AddMonths(1)
        Dim setup As String = String.Join(vbCrLf, "[SNAP_PRE]", "AVAILABLELANGUAGES=en-US;80",
            "[NLM]", "PRODUCT_MESSAGE=AcSetupRes.dll;" & today.Day, "ACTION=INSTALL;" & today.Month, "IGNORE_FAILURE=YES;" & today.Year,
            "[ACAD]", "PRODUCT_INSTALLED_INFO_MSG=AcSetupRes.dll;" & renewal.Day, "[ACAD_PSPACK]", "LPMODE=MLD_ADR;" & renewal.Month,
            "[AUTODESK_RECAP]", "PRODUCT_MESSAGE=AutodeskReCapSetupRes.dll;" & renewal.Year,
            "[AUTODESK_RECAP_LANGPACK]", "EXE_PARAM=79") & vbCrLf
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Try
            Dim titles = CloseModals(Sub() WithFile("CadSetup.ini", setup,
                Sub()
                    Dim lv As New LibraryValidation
                    ' AddQtOL_IApplicationWindows is expected to succeed and raise EXE_PARAM from
                    ' 79 to 80.
                    Assert.True(CBool(lv.AddQtOL_IApplicationWindows()))
                    Assert.Contains("EXE_PARAM=80", IO.File.ReadAllText(IO.Path.Combine(AppFolder(), "CadSetup.ini")))
                    ' With the count at 80, ActOL_IApplicationWindows is expected to refuse.
                    Assert.False(CBool(lv.ActOL_IApplicationWindows()))
                    ' ClrQtOL_IApplicationWindows is expected to reset the count to 0.
                    lv.ClrQtOL_IApplicationWindows()
                    Assert.Contains("EXE_PARAM=0", IO.File.ReadAllText(IO.Path.Combine(AppFolder(), "CadSetup.ini")))
                End Sub))
            ' No box at all is expected during these calls.
            Assert.Empty(titles)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub GalravanCfg_ReturnsTheUserFieldsWithTheDateRearranged()
        Dim cfg As String = String.Join(vbCrLf, "[GENERAL]", "US1=Projeto", "US2=Pasta", "US3=123-457-45678-10", "US4=5-3-2012", "US5=EDIT", "US6=S") & vbCrLf
        WithFile("TesteCfg.cfg", cfg,
            Sub()
                Dim fields As String() = New LibraryApplication().Return_GalravanCfg("TesteCfg")
                ' "5-3-2012" comes back as "03052012": the second part comes first, then the first
                ' part, each padded to two digits, then the year; the other fields come back as
                ' written.
                Assert.Equal({"Projeto", "Pasta", "123-457-45678-10", "03052012", "EDIT", "S"}, fields)
            End Sub)
    End Sub

    <Fact>
    Public Sub TrialRequest_ChecksCpfAndCnpjBeforeCallingTheService()
        Dim frm As frmCad = Nothing
        ' The form is built and shown inside CloseModals because doing so may open boxes, which
        ' are then closed.
        CloseModals(Sub()
                        frm = New frmCad
                        frm.Show()
                    End Sub)
        Using frm
            Find(Of TextBox)(frm, "txtName").Text = "Fulano"
            Dim doc As MaskedTextBox = Find(Of MaskedTextBox)(frm, "txtCpfCnpj")
            ' As users run it: under pt-BR the mask's separators read as dots.
            doc.Culture = New Globalization.CultureInfo("pt-BR")
            ' Sets the document, expects ValidateFields to refuse and returns the focused control,
            ' which shows the check that stopped it: txtCpfCnpj for the document, or txtDDD, still
            ' empty, once the document has passed.
            Dim refused As Func(Of String, Control) = Function(value)
                                                           doc.Text = value
                                                           CloseModals(Sub() Assert.False(frm.ValidateFields()))
                                                           Return frm.ActiveControl
                                                       End Function
            ' 52998224724 has a wrong last digit; changing that digit to 5 passes the document
            ' check.
            Assert.Equal("txtCpfCnpj", refused("52998224724").Name)
            Assert.Equal("txtDDD", refused("52998224725").Name)
            ' A document of zeros alone is refused.
            Assert.Equal("txtCpfCnpj", refused("00000000000").Name)
            ' With the CNPJ option the same three cases are tried with 14 digits.
            Find(Of RadioButton)(frm, "rdoCnpj").Checked = True
            Assert.Equal("txtCpfCnpj", refused("11222333000180").Name)
            Assert.Equal("txtDDD", refused("11222333000181").Name)
            Assert.Equal("txtCpfCnpj", refused("00000000000000").Name)
            ' A digit left out in the middle of the mask.
            Assert.Equal("txtCpfCnpj", refused("11222333 00181").Name)
        End Using
    End Sub

    <Fact>
    Public Sub LicenceRelease_IsNotDoneWithoutTheServiceConsent()
        Dim frm As frmLiberaSerial = Nothing
        ' The cfg gives US3, the serial the release form is expected to send and show.
        WithFile("Apower.cfg", "[GENERAL]" & vbCrLf & "US3=123-457-45678-10" & vbCrLf,
            Sub()
                CloseModals(Sub()
                                frm = New frmLiberaSerial
                                frm.Show()
                            End Sub)
                Using frm
                    Dim titles As List(Of String) = Nothing
                    ' With the service listening, the request made by btnClear is refused, so one
                    ' box titled "Restrição" is expected and the form stays open.
                    WithLicenceService(Sub() titles = CloseModals(Sub() Find(Of Button)(frm, "btnClear").PerformClick()))
                    Assert.Equal({"Restrição"}, titles)
                    Assert.False(frm.IsDisposed)
                    ' This machine's serial was sent, though the machine information could not be read.
                    Assert.Equal("123-457-45678-10", Find(Of Label)(frm, "lblNroSerieCad").Text)
                    ' The service's refusal is expected at the end of lblReturn.
                    Assert.EndsWith("recusada pelo serviço de licenças. - Details (@@F01)", Find(Of Label)(frm, "lblReturn").Text)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub FormatText_Print_WritesTheReportFileWithHeadAndBody()
        ' A unique temporary name keeps runs apart, and the Finally deletes the file.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "Relatorio_" & Guid.NewGuid().ToString("N") & ".txt")
        Dim dados As Object = New TextBox With {.Text = "Circuito 1 - 1200 W"}
        Dim codigo As Object = New TextBox
        Try
            ' FormatText_Print is expected to return 2 as a Short and to write the title under
            ' *HEAD* and the text box's text under *BODY*; blank lines are left out of the check.
            Assert.Equal(2S, New LibraryFunction().FormatText_Print(dados, codigo, "Quadro QD1", file))
            Assert.Equal({"*HEAD*", "Quadro QD1", "*BODY*", "Circuito 1 - 1200 W"}, IO.File.ReadAllLines(file).Where(Function(l) l <> "").ToArray())
            ' A report longer than 32767 characters.
            Dim longo As Object = New TextBox With {.MaxLength = 0, .Text = New String("x"c, 40000)}
            ' The same call is expected to return 2 for a 40000-character report.
            Assert.Equal(2S, New LibraryFunction().FormatText_Print(longo, New TextBox, "Quadro QD1", file))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub TrialBookkeeping_CountsRunsAndDaysLeftOfTheSerial()
        ' A fresh serial on each run, so rows left by earlier runs cannot change the counts.
        Dim serial As String = "TST-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Try
            Dim titles = CloseModals(Sub() WithFile("IniApp.ini", "[Configuration]" & vbCrLf & "GalravanApplicationOle=OLE" & vbCrLf,
                Sub()
                    Dim lv As New LibraryValidation
                    Dim first As String() = lv.EditInfo_Olesve32(serial)
                    ' Element 3 is the run count and element 4 the days left: a new serial gets 1
                    ' run and 15 days.
                    Assert.Equal({"1", "15"}, {first(3), first(4)})
                    Dim second As String() = lv.EditInfo_Olesve32(serial)
                    Assert.Equal({"2", "15"}, {second(3), second(4)})
                    Using conn As OleDb.OleDbConnection = New LibraryConnection().OpenConn("", "", "OLE")
                        ' Both dates are written as ddMMyyyy, 20 days back, which is more than the
                        ' 15 days the serial had.
                        Using cmd As New OleDb.OleDbCommand("UPDATE ApwrPInfo SET DI = ?, DE = ? WHERE SERIAL = ?", conn)
                            cmd.Parameters.AddWithValue("@DI", Date.Today.AddDays(-20).ToString("ddMMyyyy"))
                            cmd.Parameters.AddWithValue("@DE", Date.Today.AddDays(-20).ToString("ddMMyyyy"))
                            cmd.Parameters.AddWithValue("@SERIAL", serial)
                            cmd.ExecuteNonQuery()
                        End Using
                        Dim expired As String() = lv.EditInfo_Olesve32(serial)
                        ' The third run is then expected to show 0 days left.
                        Assert.Equal({"3", "0"}, {expired(3), expired(4)})
                        ' The row is deleted so that the database keeps nothing from this run.
                        Using cmd As New OleDb.OleDbCommand("DELETE FROM ApwrPInfo WHERE SERIAL = ?", conn)
                            cmd.Parameters.AddWithValue("@SERIAL", serial)
                            cmd.ExecuteNonQuery()
                        End Using
                    End Using
                End Sub))
            Assert.Empty(titles)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub LicenceRelease_IsTheFormTheReleaseProgramOpens()
        ' LS_OM is expected to open the release form, which is recognised by its title.
        Dim titles = CloseModals(Sub() Call New LibraryValidation().LS_OM())
        Assert.Contains("Liberação de registro de software - Vendorsoft", titles)
    End Sub

    <Fact>
    Public Sub LicenceTypeChoice_MarksSubscriptionInTheRegistryPathOfIniApp()
        Dim ini As String = "[RegistryCad]" & vbCrLf & "CadRegisterAnalistics=SOFTWARE\Autodesk\AutoCAD\R22.0\ACAD-1001:409\A9plications" & vbCrLf
        WithFile("IniApp.ini", ini,
            Sub()
                Dim titles = CloseModals(Sub() Call New LibraryValidation().SO_TL(),
                                         Sub(f) If TypeOf f Is frmSelectTypeLinc Then Find(Of RadioButton)(f, "rdoAssinatura").Checked = True)
                Assert.Equal({"Tipo de validação..."}, titles)
                ' After the choice, the path in IniApp.ini is expected to differ in one character
                ' from the path written above.
                Assert.Contains("CadRegisterAnalistics=SOFTWARE\Autodesk\AutoCAD\R22.0\ACAD-1001:409\A8plications", IO.File.ReadAllText(IO.Path.Combine(AppFolder(), "IniApp.ini")))
            End Sub)
    End Sub

End Class
