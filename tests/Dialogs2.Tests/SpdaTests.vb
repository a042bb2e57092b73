Imports System.IO
Imports Xunit

''' <summary>
''' 022-025: the lightning-protection dialogs over the plans of the open project (APARGERAL) and the
''' tables of the standard in APower.mdb.
''' </summary>
Public Class SpdaTests
    Inherits BrazilianCulture

    ''' <summary>
    ''' Project 3 with plan "Bloco" (20 x 10 x 5 m, 40 storm days, level 1, occupancy factors 1, 0,8,
    ''' 1, 0,5 and 1) and the level table.
    ''' </summary>
    Private Shared Sub Plan()
        OpenProject(3, "P1", "D1")
        Reset("APOWER", "APARGERAL", "APARNIVEL", "APARDESCOCUP", "APARINDICE")
        Exec("APOWER", "Insert Into APARGERAL (ID, NOMEPLANO, COMP, LARG, ALT, IND_CER, CODNIVEL, TIPO_OCUP, TIPO_CONSTR, TIPO_EFE, TIPO_LOC, TIPO_TOP, INDEX_PLANO) Values (3, 'Bloco', 20, 10, 5, 40, '1', '1', '2', '3', '4', '5', 5)")
        Exec("APOWER", "Insert Into APARNIVEL (COD_NIVEL, TIPO, NIVEL) Values ('1', 'Estrutura comum', 'II')")
        Exec("APOWER", "Insert Into APARINDICE (IND_CER) Values (40)")
        For Each Row As Object() In {New Object() {"1", "1", "Residência", 1}, New Object() {"2", "2", "Concreto", 0.8}, New Object() {"3", "3", "Comum", 1},
                                     New Object() {"4", "4", "Cercada", 0.5}, New Object() {"5", "5", "Planície", 1}}
            Exec("APOWER", "Insert Into APARDESCOCUP (COD_TIPO, COD_DESC, DESCRICAO, FATOR) Values (?, ?, ?, ?)", Row)
        Next
    End Sub

    <Fact>
    Public Sub Pani_DoModal_RatesThePlanAndPrintsTheMemo()
        Plan()
        Dim Layout As String = Path.Combine(AppFolder(), "Layout1.txt")
        File.Delete(Layout)
        Dim Shown As String = ""
        Dim Dialog As New Driver
        Dialog.On("frmInfo", AfterLoad(Sub(f)
                                           Driver.Click(f, "btnCalc")
                                           Shown = Driver.Ctl(Of Label)(f, "lblResult").Text
                                           Console.WriteLine("SHOWN " & Shown & " [" & String.Join("][", {"lblcomp", "lblLarg", "lblAlt", "lblIndice", "lblNg", "lblAe", "lblNd", "lblNc", "Label26"}.Select(Function(n) f.Controls.Find(n, True)(0).Text)) & "]")
                                           Driver.Click(f, "btnPrint")
                                       End Sub))
        Dialog.On("frmImp", Sub(f) Driver.Click(f, "btnInsert"))
        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRPANI.CDialogapwrpani().DoModal())

        Assert.Equal(2, Result)
        ' Ng = 0,04 x 40^1,25 = 4,02 -> 4; Ae = 200 + 200 + 100 + 78,5 -> 579; Nd = 4 x 579 x 10^-6;
        ' Nc = Nd x 1 x 0,8 x 1 x 0,5 x 1, between 10^-5 and 10^-3: decided by agreement.
        Assert.Contains("acordo entre projetista", Shown)
        Dim Text As String = File.ReadAllText(Layout, System.Text.Encoding.Default)
        Assert.Contains("Nd  = 0,002316 raios por ano", Text)
        Assert.Contains("Nc  = 0,0009264 raios por ano", Text)
    End Sub

End Class
