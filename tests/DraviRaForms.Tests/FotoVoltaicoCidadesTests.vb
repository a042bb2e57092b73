''' <summary>
''' Photovoltaic systems of one project in two cities, opened as the system register's buttons open
''' the radiation and panel distance forms.
''' </summary>
<Collection("Plugin")>
Public Class FotoVoltaicoCidadesTests
    Implements IDisposable

    ''' <summary>The cities the test added leave the catalogue.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Exec("APOWER", "Delete From APWRFOTOV_CIDADE Where ID_CIDADE In (930101, 930102)")
        Exec("APOWER", "Delete From APWRFOTOV_CIDADERAD Where ID_CIDADE In (930101, 930102)")
    End Sub

    ''' <summary>As the register's buttons open the form: held in the plug-in's global of that name.</summary>
    Private Shared Sub Open(ByVal [Global] As String, ByVal Form As Form)
        GetType(DraviRa.frm_FotoV_DistPlaca).Assembly.GetType("DraviRa.ModFramework2017").GetField([Global]).SetValue(Nothing, Form)
        Form.ShowDialog()
    End Sub

    <Fact>
    Public Sub DistPlaca_GivesEachSystemItsOwnCitysGeneration_AfterTheRadiationOfTheOther()
        OpenProject(94, "P1", "D1")
        PluginStart()
        Reset("APOWER", "APWRFOTOV_SIST", "APWRFOTOV_PLACASINST")
        Dispose()
        ' Casa A in Curitiba (radiation 4), Casa B in Natal (radiation 6), both with efficiency 0.8.
        For Each Cidade As Object() In {New Object() {930101, "Curitiba", 4, "Casa A"}, New Object() {930102, "Natal", 6, "Casa B"}}
            Exec("APOWER", "Insert Into APWRFOTOV_CIDADE (ID_CIDADE, DES_CIDADE, NUM_EFICIENCIA, NUM_ANGSOL, DES_ORIENT, NUM_BIDEAL, NUM_MEDIASOLAR) Values (?, ?, 0.8, 45, 'Norte', 25, '5')", Cidade(0), Cidade(1))
            Exec("APOWER", "Insert Into APWRFOTOV_CIDADERAD (ID_CIDADE, DES_MES, NUM_VALRAD, NUM_EFICIENCIA) Values (?, 'JAN', ?, 0.8)", Cidade(0), Cidade(2))
            Exec("APOWER", "Insert Into APWRFOTOV_SIST (ID, ID_SIST, DES_SIST, ID_CIDADE, IDT_TIPOMEDIA) Values (94, ?, ?, ?, 'C')", Cidade(0), Cidade(3), Cidade(0))
        Next

        ' generation = radiation × 0.8 × Ftv_MediaAno 12: Curitiba 38.4, Natal 57.6
        For Each Caso As Object() In {New Object() {930101, 930102, 57.6}, New Object() {930102, 930101, 38.4}}
            Dim Gerado As String = ""
            Dim Dialog As New Driver
            Dialog.On("frm_FotoV_Radiacao", Sub(f) Driver.Click(f, "btnClose"))
            Dialog.On("frm_FotoV_DistPlaca",
                      Sub(f)
                          Gerado = Driver.Ctl(Of TextBox)(f, "txtNUM_POTGERADO").Text
                          Driver.Click(f, "btnClose")
                      End Sub)
            Dialog.Run(Sub()
                           Open("frm_FotoVRadiacao", New DraviRa.frm_FotoV_Radiacao With {.ID_SIST = CInt(Caso(0))})
                           Open("frm_FotoVDistPlaca", New DraviRa.frm_FotoV_DistPlaca With {.ID_SIST = CInt(Caso(1))})
                       End Sub)
            Assert.Equal(CDbl(Caso(2)), CDbl(Gerado))
        Next
    End Sub

End Class
