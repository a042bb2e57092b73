Imports Xunit
Imports Library_ObviNix

''' <summary>035 licence framework jobs, run on a machine with no licence.</summary>
Public Class LicenceTests

    Private Shared Function Find(Of T As Control)(ByVal frm As Form, ByVal name As String) As T
        Return CType(frm.Controls.Find(name, True)(0), T)
    End Function

    <Fact>
    Public Sub SerialForm_RefusesASerialOfAnotherInstallation()
        Dim setup As String = "[SNAP_PRE]" & vbCrLf & "DISKCOST=004" & vbCrLf & "[CMILB]" & vbCrLf & "DISKCOST=005" & vbCrLf &
                              "[VCREDIST2005SP1ATLX64]" & vbCrLf & "VC_PARAM=x{6}" & vbCrLf
        WithFile("CadSetup.ini", setup,
            Sub()
                Using frm As New frmSerial
                    frm.Show()
                    Find(Of MaskedTextBox)(frm, "txtNroSerie").Text = "123-457-45678-10"
                    Dim titles = CloseModals(Sub() Find(Of Button)(frm, "btnSave").PerformClick())
                    Assert.Equal({"Número de série inválido"}, titles)
                    Assert.False(frm.IsDisposed)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub SubscriptionRunCounter_CountsRunsAndRefusesAtTheLimit()
        Dim today As Date = Date.Today, renewal As Date = Date.Today.AddMonths(1)
        Dim setup As String = String.Join(vbCrLf, "[SNAP_PRE]", "AVAILABLELANGUAGES=en-US;80",
            "[NLM]", "PRODUCT_MESSAGE=AcSetupRes.dll;" & today.Day, "ACTION=INSTALL;" & today.Month, "IGNORE_FAILURE=YES;" & today.Year,
            "[ACAD]", "PRODUCT_INSTALLED_INFO_MSG=AcSetupRes.dll;" & renewal.Day, "[ACAD_PSPACK]", "LPMODE=MLD_ADR;" & renewal.Month,
            "[AUTODESK_RECAP]", "PRODUCT_MESSAGE=AutodeskReCapSetupRes.dll;" & renewal.Year,
            "[AUTODESK_RECAP_LANGPACK]", "EXE_PARAM=79") & vbCrLf
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Try
            WithFile("CadSetup.ini", setup,
                Sub()
                    Dim lv As New LibraryValidation
                    Assert.True(CBool(lv.AddQtOL_IApplicationWindows()))
                    Assert.Contains("EXE_PARAM=80", IO.File.ReadAllText(IO.Path.Combine(AppFolder(), "CadSetup.ini")))
                    Assert.False(CBool(lv.ActOL_IApplicationWindows()))
                    lv.ClrQtOL_IApplicationWindows()
                    Assert.Contains("EXE_PARAM=0", IO.File.ReadAllText(IO.Path.Combine(AppFolder(), "CadSetup.ini")))
                End Sub)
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
                Assert.Equal({"Projeto", "Pasta", "123-457-45678-10", "03052012", "EDIT", "S"}, fields)
            End Sub)
    End Sub

    <Fact>
    Public Sub TrialRequest_ChecksCpfAndCnpjBeforeCallingTheService()
        Dim frm As frmCad = Nothing
        CloseModals(Sub()
                        frm = New frmCad
                        frm.Show()
                    End Sub)
        Using frm
            Find(Of TextBox)(frm, "txtName").Text = "Fulano"
            Dim doc As MaskedTextBox = Find(Of MaskedTextBox)(frm, "txtCpfCnpj")
            Dim refused As Func(Of String, Control) = Function(value)
                                                           doc.Text = value
                                                           CloseModals(Sub() Assert.False(frm.ValidateFields()))
                                                           Return frm.ActiveControl
                                                       End Function
            Assert.Equal("txtCpfCnpj", refused("52998224724").Name)
            Assert.Equal("txtDDD", refused("52998224725").Name)
            Find(Of RadioButton)(frm, "rdoCnpj").Checked = True
            Assert.Equal("txtCpfCnpj", refused("11222333000180").Name)
            Assert.Equal("txtDDD", refused("11222333000181").Name)
        End Using
    End Sub

    <Fact>
    Public Sub LicenceRelease_IsNotDoneWithoutTheServiceConsent()
        Dim frm As frmLiberaSerial = Nothing
        WithFile("Apower.cfg", "[GENERAL]" & vbCrLf & "US3=123-457-45678-10" & vbCrLf,
            Sub()
                CloseModals(Sub()
                                frm = New frmLiberaSerial
                                frm.Show()
                            End Sub)
                Using frm
                    Dim titles As List(Of String) = Nothing
                    WithLicenceService(Sub() titles = CloseModals(Sub() Find(Of Button)(frm, "btnClear").PerformClick()))
                    Assert.Equal({"Restrição"}, titles)
                    Assert.False(frm.IsDisposed)
                    Assert.EndsWith("recusada pelo serviço de licenças. - Details (@@F01)", Find(Of Label)(frm, "lblReturn").Text)
                End Using
            End Sub)
    End Sub

End Class
