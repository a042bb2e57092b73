Imports System.Globalization
Imports System.Threading

''' <summary>
''' Numbers with decimals saved through the business layer as the forms save them, under the
''' Brazilian settings (decimal comma) the program runs with.
''' </summary>
Public Class BrazilianNumbersTests
    Implements IDisposable

    Private ReadOnly Previous As CultureInfo = Thread.CurrentThread.CurrentCulture

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pt-BR")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = Previous
    End Sub

    <Fact>
    Public Sub AComp_KeepsTheEntriesWithFractionalHours()
        Reset("GALRAVAN_", "GALRAVANACOMP")
        Dim AComp As New GalravanACompBLL
        ' As frmClient's Memorial saves two entries typed as "3" and "1,5".
        For Each Horas As String In {"3", "1,5"}
            AComp.ID_ACOMP = 0 : AComp.ID = 20 : AComp.PRJDWGNOME = "Planta baixa" : AComp.DES_ACOMP = "Revisão"
            AComp.DT_ACOMP = "14/12/2026" : AComp.NUM_HORAS = CDbl(Horas) : AComp.IDT_ATIVO = "T" : AComp.ID_CLIENTE = 3
            AComp.IU_sp_GalravanAcomp()
        Next

        Assert.Equal({3.0, 1.5}, Rows(AComp.S_sp_GalravanAComp_ProjDwg()).Select(Function(r) CDbl(r("NUM_HORAS"))).OrderByDescending(Function(h) h))
    End Sub

End Class
