Imports Xunit
Imports Galravan.Library.Component

''' <summary>005 LibraryComponent and 004 CodeValidator jobs.</summary>
Public Class ComponentTests

    <Fact>
    Public Sub FillCombo_BindsTheTableWithAnEmptyFirstRow()
        ' The table has two rows and the last argument asks FillCombo for an empty first row, so
        ' three items are expected.
        Dim dt As New DataTable
        dt.Columns.Add("Id", GetType(Integer)) : dt.Columns.Add("Nome", GetType(String))
        dt.Rows.Add(1, "Cobre") : dt.Rows.Add(2, "Aluminio")
        Dim cbo As New ComboBox
        ' The combo sits on a shown form so it has a binding context and its data source binding
        ' takes effect.
        Using frm As New Form
            frm.Controls.Add(cbo)
            frm.Show()
            Dim lib1 As New LibraryComponent
            lib1.FillCombo(cbo, dt, "Nome", "Id", True)
            Assert.Equal(3, cbo.Items.Count)
            Assert.Equal("Nome", cbo.DisplayMember)
            ' Index 2 is the second table row, because index 0 is the empty row.
            cbo.SelectedIndex = 2
            Assert.Equal("Aluminio", cbo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FormatNumber_Br_FollowsTheCultureSettingOfIniApp()
        Dim lib1 As New LibraryComponent
        ' With ActiveCultureInfo=F the number is expected in Brazilian style, with dots for
        ' thousands, a comma for decimals and two places, so 1234567.891 gives "1.234.567,89".
        WithFile("IniApp.ini", "[Caracteres]" & vbCrLf & "ActiveCultureInfo=F" & vbCrLf, Sub() Assert.Equal("1.234.567,89", lib1.FormatNumber_Br(1234567.891)))
        ' With T the value is expected back as the number 0.5, not as formatted text.
        WithFile("IniApp.ini", "[Caracteres]" & vbCrLf & "ActiveCultureInfo=T" & vbCrLf, Sub() Assert.Equal(0.5, lib1.FormatNumber_Br(0.5)))
    End Sub

    <Fact>
    Public Sub CodeValidator_RefusesToSendARequestWithoutTheCustomerName()
        Using frm As New Galravan.CodeValidator.frmEnterCode
            frm.Show()
            Dim btn As Button = CType(frm.Controls.Find("btnCodigo", True)(0), Button)
            ' The button is enabled here so the click reaches its handler whatever state the form
            ' left it in.
            btn.Enabled = True
            ' With no customer data entered, exactly one box is expected, titled "Campo inválido".
            Dim titles = CloseModals(Sub() btn.PerformClick())
            Assert.Equal({"Campo inválido"}, titles)
        End Using
    End Sub

    <Fact>
    Public Sub CodeValidator_ShowsTheServiceRefusalOfTheRequest()
        Using frm As New Galravan.CodeValidator.frmEnterCode
            frm.Show()
            ' Every field is filled so that the form's own checks pass and the request goes on to
            ' the licence service.
            For Each field As String() In {({"txtNome", "Fulano"}), ({"txtCnpj", "52998224725"}), ({"txtEmail", "a@b.example"}), ({"txtDdd", "11"}),
                                           ({"txtTelefone", "55555555"}), ({"txtNumeroSerie", "1230014567810"}), ({"txtInstalacao", "ABC123"})}
                frm.Controls.Find(field(0), True)(0).Text = field(1)
            Next
            Dim btn As Button = CType(frm.Controls.Find("btnCodigo", True)(0), Button)
            btn.Enabled = True
            Dim texts As New List(Of String)
            ' The box's text is read through reflection from its non-public field msgbox_text
            ' before CloseModals closes the box.
            WithLicenceService(Sub() CloseModals(Sub() btn.PerformClick(),
                Sub(f) texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))))
            Assert.Equal({"Ocorrência de erro : Solicitação de código de autorização recusada pelo serviço de licenças. - Entre em contato com o suporte técnico !"}, texts)
        End Using
    End Sub

    <Fact>
    Public Sub CodeValidator_AcceptsAValidCpfAndRejectsAWrongCheckDigit()
        Using frm As New Galravan.CodeValidator.frmEnterCode
            ' The two numbers differ only in the last digit: the first is expected to be accepted
            ' and the second refused.
            Assert.True(CBool(frm.ValidateCnpj_Cpf("52998224725")))
            Assert.False(CBool(frm.ValidateCnpj_Cpf("52998224724")))
        End Using
    End Sub

    <Fact>
    Public Sub LibraryReference_ReadsTheCurrentProjectAndDrawingOfDratevioCfg()
        WithFile("Dratevio.cfg", "[AppData]" & vbCrLf & "AENGEPROJ=P9" & vbCrLf & "AENGEDWG=D9" & vbCrLf & "AENGEPROJID=19" & vbCrLf,
            Sub()
                Dim ref As New DraviRa.LibraryReference
                Assert.Equal("P9", ref.Return_TactualProject())
                Assert.Equal("D9", ref.Return_TactualDrawing())
                Assert.Equal("19", ref.Return_TactualID())
                ' The old drawing file is built from the program path, the project as the folder
                ' and the drawing as the file name with .cfg.
                Assert.Equal(ref.ReturnPathApplication() & "P9\D9.cfg", ref.Return_Old_FileCfgDrawing())
            End Sub)
    End Sub

End Class
