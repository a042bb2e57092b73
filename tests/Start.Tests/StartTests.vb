Imports Xunit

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
    End Sub

    ''' <summary>
    ''' Behind the licence check: the CAD is created through its ProgId and the plug-ins named in
    ''' the settings are NETLOADed before (Load_ApwrIni) is sent.
    ''' </summary>
    <Fact>
    Public Sub CadStart_CreatesTheCadAndLoadsThePlugIns()
        Dim frm As New APWR.frmInicial
        Using d As New Dialogs(Function(f) True)
            Dim Cad As Object = frm.InitializeCad()
            Assert.NotNull(Cad)
            Assert.True(CBool(frm.LoadParameters_Application(Cad)))
        End Using
        Dim Carregados = AppDomain.CurrentDomain.GetAssemblies().Select(Function(a) a.GetName().Name).ToList()
        Assert.Contains("DraviRa", Carregados)
        Assert.Contains("GalravanCadSolutionTable", Carregados)
    End Sub

End Class
