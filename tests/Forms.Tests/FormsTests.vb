
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One form of each part that has forms (the one the part's entry point opens), built by its
''' constructor and shown as the program shows it: its designer must find its resources (.resx,
''' My.Resources) and give the images it loads to its controls. The form's job is not run: boxes
''' that its Load opens (no database, no licence) are closed as they come. 001's start opens 035's
''' frmLiberaSerial.
''' </summary>
Public Class FormsTests

    Private ReadOnly Output As ITestOutputHelper

    Public Sub New(ByVal Output As ITestOutputHelper)
        Me.Output = Output
    End Sub

    ''' <param name="Images">Controls whose image the designer loads.</param>
    ''' <param name="Shows">False where Load always ends the process (009, 013) or reads what the
    ''' dialog's Main sets up before it (031): only built.</param>
    <Theory>
    <InlineData("LibraryObviNix", "Library_ObviNix.frmLiberaSerial", "PictureBox1")>
    <InlineData("GalravanCadSolutionConfiguraCAD", "Galravan.CadSolution.ConfiguraCAD.frmConfigureCad", "PictureBox1 PictureBox2")>
    <InlineData("Galravan.CodeValidator", "Galravan.CodeValidator.frmEnterCode", "PictureBox1 btnAjuda btnCodigo btnFechar")>
    <InlineData("GalravanLibraryComponent", "Galravan.Library.Component.frmInfoIndisp", "")>
    <InlineData("GalravanLibraryDb", "Galravan.Library.Db.frmMessage", "")>
    <InlineData("GalravanLibraryRelato", "Galravan.Library.Relato.frmRelato", "")>
    <InlineData("GalravanSetConfiguration", "Galravan.SetConfiguration.frmConfiguration", "PictureBox1", False)>
    <InlineData("DraviRa", "DraviRa.frmClient", "PictureBox1")>
    <InlineData("APWR", "APWR.frmInicial", "", False)>
    <InlineData("APWRCON", "APWRCON.frmConcessionaria", "")>
    <InlineData("EVTEMEX", "EVTEMEX.frmConfig", "PictureBox1 PicLayout1 PicLayout4 Image4 Image5 Image6 Image7 Image8 Image9 Image10")>
    <InlineData("APWRDEM", "APWRDEM.frmCalcDem", "")>
    <InlineData("APWRFUTI", "APWRFUTI.frmFatUtil", "")>
    <InlineData("APWRIPOT", "APWRIPOT.frmPot", "")>
    <InlineData("APWRLOGDUT", "APWRLOGDUT.frmEletroDuto", "")>
    <InlineData("APWRMAT", "APWRMAT.frmListaMat", "")>
    <InlineData("TORROTIX", "TORROTIX.frmParaRaio", "Image1 Image2 Image3 Image4 Image9")>
    <InlineData("APWRPANI", "APWRPANI.frmInfo", "")>
    <InlineData("APWRPANV", "APWRPANV.frmCalculo", "")>
    <InlineData("APWRPASI", "APWRPASI.frmDif", "Image2 Image3 Image4 Image5")>
    <InlineData("APWRPRJMG", "APWRPRJMG.frmGerProjetos", "btnRestProjDes btnRestaurar btnSelDir")>
    <InlineData("APWRSCH", "APWRSCH.frmAgenda", "")>
    <InlineData("APWRTELA", "APWRTELA.frmContApto", "")>
    <InlineData("APWRTELC", "APWRTELC.frmDimens", "")>
    <InlineData("APWRTELE", "APWRTELE.frmCalcPtos", "")>
    <InlineData("APWRTELI", "APWRTELI.frmTubInter", "", False)>
    <InlineData("APWRTELT", "APWRTELT.frmCalculo", "")>
    <InlineData("APWRVIS", "APWRVIS.frmView", "")>
    <InlineData("APWRVISAO", "APWRVISAO.frmImp", "")>
    <InlineData("LibraryObviNix", "Library_ObviNix.frmValidateAssign", "PictureBox1")>
    Public Sub Form_OpensWithItsResources(ByVal Part As String, ByVal FormName As String, ByVal Images As String, Optional ByVal Shows As Boolean = True)
        Dim FormType As Type = Assembly.Load(Part).GetType(FormName, True)
        Dim Closed As New List(Of String)
        Dim T As New Timer With {.Interval = 50}
        AddHandler T.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                   Closed.Add(f.Text)
                                   f.Close()
                               Next
                           End Sub
        T.Start()
        Try
            Dim Frm As Form = DirectCast(Activator.CreateInstance(FormType, True), Form)
            Assert.NotEmpty(Frm.Controls)
            For Each Name As String In Images.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim Ctl As Control = Frm.Controls.Find(Name, True).Single()
                Assert.True(CallByName(Ctl, "Image", CallType.Get) IsNot Nothing, Name & ".Image")
            Next
            If Shows Then
                Frm.Show()
                For i As Integer = 1 To 10
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                Next
                ' Load may close the form itself (a licence check refusing it).
                If Not Frm.IsDisposed Then Frm.Close()
            End If
        Finally
            T.Stop()
            T.Dispose()
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                f.Dispose()
            Next
        End Try
        If Closed.Count > 0 Then Output.WriteLine(FormName & ": " & String.Join(" | ", Closed))
    End Sub

End Class
