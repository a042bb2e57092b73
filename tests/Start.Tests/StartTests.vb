
''' <summary>
''' The suite's start (013 frmInicial) up to its licence check, and the steps behind the check.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' frmInicial_Load runs the user and provider checks, then the serial check of 035; with no
    ''' serial stored the serial form asks for one, and refusing it ends the start.
    ''' </summary>
    <Fact>
    Public Sub Start_PassesItsChecksAndStopsAtTheLicence()
        Dim Ini As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "IniApp.ini")
        Dim Antes As String = IO.File.ReadAllText(Ini)
        Try
            ' The user set up by 009.
            WritePrivateProfileString("Configuration", "UserCurrent", Environment.UserName, Ini)
            Dim frm As New APWR.frmInicial
            Assert.True(CBool(frm.SetPermission()))
            Assert.False(CBool(frm.ValidateProvider()))

            Dim Liberado As Boolean
            Using d As New Dialogs(Function(f) True)
                With New Library_ObviNix.LibraryValidation
                    Liberado = .EX_SN() OrElse .CF_SN()
                End With
                Assert.False(Liberado)
                Assert.Contains(d.Shown, Function(s) s.StartsWith("Cadastro de número de série"))
            End Using
        Finally
            IO.File.WriteAllText(Ini, Antes)
        End Try
    End Sub

    ''' <summary>
    ''' Behind the licence check, in frmInicial_Load's order: the CAD is created through its ProgId,
    ''' the splash and configuration screens show, and the plug-ins named in the settings are
    ''' NETLOADed before (Load_ApwrIni) is sent.
    ''' </summary>
    <Fact>
    Public Sub CadStart_CreatesTheCadAndLoadsThePlugIns()
        Dim frm As New APWR.frmInicial
        Using d As New Dialogs(Function(f) True)
            Dim Cad As Object = frm.InitializeCad()
            Assert.NotNull(Cad)
            Call New APWR.frmSplash().ShowDialog()
            Call New APWR.frmConfig().ShowDialog()
            Assert.Contains(d.Shown, Function(s) s.Contains("Configurando aplicação..."))
            ' The CAD's command line is read from its console.
            Dim Console_ As IO.TextWriter = Console.Out
            Dim Linha As New IO.StringWriter
            Console.SetOut(Linha)
            Try
                Assert.True(CBool(frm.LoadParameters_Application(Cad)))
            Finally
                Console.SetOut(Console_)
            End Try
            Assert.DoesNotContain("no function definition", Linha.ToString())
            Assert.DoesNotContain("Cannot load assembly", Linha.ToString())
            Assert.DoesNotContain("defined twice", Linha.ToString())
            Assert.Equal(1, CInt(Cad.ActiveDocument.GetVariable("MENUBAR")))
        End Using
        Dim Carregados = AppDomain.CurrentDomain.GetAssemblies().Select(Function(a) a.GetName().Name).ToList()
        Assert.Contains("DraviRa", Carregados)
    End Sub

    ''' <summary>
    ''' Another user in IniApp.ini: the start runs 009 (the user configuration program, from the
    ''' program folder) and stops.
    ''' </summary>
    <Fact>
    Public Sub OtherUser_StartsTheUserConfigurationAndStops()
        Dim Ini As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "IniApp.ini")
        Dim Antes As String = IO.File.ReadAllText(Ini)
        Dim Iniciado As Process = Nothing
        Try
            WritePrivateProfileString("Configuration", "UserCurrent", "outro", Ini)
            Assert.False(CBool(New APWR.frmInicial().SetPermission()))
            For Tentativa As Integer = 1 To 50
                Iniciado = Process.GetProcesses().FirstOrDefault(Function(p) LinhaDeComando(p).Contains(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GalravanSetConfiguration.exe")))
                If Iniciado IsNot Nothing Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.NotNull(Iniciado)
        Finally
            If Iniciado IsNot Nothing Then Iniciado.Kill()
            IO.File.WriteAllText(Ini, Antes)
        End Try
    End Sub

    ''' <summary>
    ''' The serial form's trial link: with the licence service down the request shows the form's
    ''' message and the form stays; Cancelar brings back a usable serial form.
    ''' </summary>
    <Fact>
    Public Sub TrialRequest_WithTheServiceDown_ShowsItsMessageAndLeavesTheSerialFormUsable()
        Dim Retorno As String = "", Usavel As Boolean
        Dim Config = CType(GetType(Library_ObviNix.frmCad).Assembly.GetType("Library_ObviNix.My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
        Dim Url As Object = Config("Library_ObviNix_WsTrial_Service")
        ' A port of this machine where nothing listens.
        Dim Livre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Livre.Start()
        Config("Library_ObviNix_WsTrial_Service") = "http://127.0.0.1:" & CType(Livre.LocalEndpoint, Net.IPEndPoint).Port & "/"
        Livre.Stop()
        Try
            Using d As New Dialogs(Function(f)
                                       If TypeOf f Is Library_ObviNix.frmSerial Then
                                           Dim Link As Control = f.Controls.Find("lbltrial", True)(0)
                                           GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Link, {EventArgs.Empty})
                                           Usavel = f.Enabled
                                           f.DialogResult = DialogResult.Cancel
                                       ElseIf TypeOf f Is Library_ObviNix.frmCad Then
                                           For Each Campo As String() In {({"txtName", "Fulano"}), ({"txtCpfCnpj", "52998224725"}), ({"txtDDD", "11"}), ({"txtPhone", "55555555"}), ({"txtMail", "a@b.example"})}
                                               f.Controls.Find(Campo(0), True)(0).Text = Campo(1)
                                           Next
                                           CType(f.Controls.Find("btnSave", True)(0), Button).PerformClick()
                                           Retorno = f.Controls.Find("lblReturn", True)(0).Text
                                           CType(f.Controls.Find("btnCancelar", True)(0), Button).PerformClick()
                                           Return False
                                       End If
                                       Return True
                                   End Function)
                Assert.False(New Library_ObviNix.LibraryValidation().CF_SN())
            End Using
        Finally
            Config("Library_ObviNix_WsTrial_Service") = Url
        End Try
        Assert.StartsWith("Ocorrência de restrição na validação ONLINE - ", Retorno)
        Assert.True(Usavel)
    End Sub

    Private Shared Function LinhaDeComando(p As Process) As String
        Try
            Return IO.File.ReadAllText("/proc/" & p.Id & "/cmdline")
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Class
