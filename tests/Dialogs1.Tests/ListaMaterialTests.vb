Imports System.IO
Imports Xunit

''' <summary>
''' 021: material list (CDialogListaMaterial), from the materials the drawing exported for the
''' project to the compositions and inputs of the catalogue.
''' </summary>
Public Class ListaMaterialTests

    <Fact>
    Public Sub DoModalOther_ComputesTheListAndWritesTheDrawingTable()
        OpenProject(7, "P1", "D1")
        Exec("APOWER", "Delete From AELEBASE Where CODELE = '000010'")
        Reset("APOWER", "AELECLAS", "AELEPCONSYM", "AELECOMP", "AELECONJ", "AELEINSU", "AELEUNIT",
              "APWRLMAT", "AELELMTSC", "AELELMTS", "AELEMINS")
        Exec("APOWER", "Insert Into AELECLAS (CODCLAS, CLASDES, CLASPCON, CLASCOMP) Values ('0001', 'Tomadas', 'SYM', 'O')")
        Exec("APOWER", "Insert Into AELEBASE (CODELE, CODCLAS, ELELEG) Values ('000010', '0001', 'Tomada')")
        Exec("APOWER", "Insert Into AELEPCONSYM (ID, CODELE, CODCOMP) Values (1, '000010', 'C00001')")
        Exec("APOWER", "Insert Into AELECOMP (CODCOMP, COMPDES, COMPVOL, COMPVOLF, COMPUSER) Values ('C00001', 'Ponto de tomada', '1', '1', 'U')")
        Exec("APOWER", "Insert Into AELECONJ (CODCOMP, CODINSU, INSUQTE) Values ('C00001', 'I00001', 2)")
        Exec("APOWER", "Insert Into AELEINSU (CODINSU, INSUDES, CODUNIT, INSUPREC) Values ('I00001', 'Tomada 10 A', 'UN', 5)")
        Exec("APOWER", "Insert Into AELEUNIT (CODUNIT, UNITDES, UNITCONV, UNITINT) Values ('UN', 'Unidade', 1, 'Sim')")
        ' Three outlets read from the drawing: code|class|side A|side B|section|conductors|type|quantity||
        File.WriteAllText(Path.Combine(AppFolder(), "P1", "ApwrLMat.txt"), "000010|0001|||||T|3||" & vbCrLf)

        Dim Dialog As New Driver
        Dialog.On("frmInicial")
        Dialog.On("frmListaMat", Sub(f) Driver.Click(f, "cmdDesenhar"))
        Dialog.On("frmEscolha",
                  Sub(f)
                      ' Columns of the table: code and description of each composition.
                      For i As Integer = 1 To 2
                          Driver.Ctl(Of ListBox)(f, "lstInicial").SelectedIndex = 0
                          Driver.Click(f, "btnAddItem")
                      Next
                      Driver.Click(f, "btnInsertTable")
                  End Sub)
        Dim Table As String = Path.Combine(AppFolder(), "Layout4.txt")
        File.Delete(Table)

        Dim Result As Short
        Dialog.Run(Sub() Result = New APWRMAT.CDialogListaMaterial().DoModal_Other())

        Assert.Equal(2, Result)
        Assert.Contains("C00001|Ponto de tomada|", File.ReadAllText(Table, System.Text.Encoding.Default))
        Dim Insumo As DataRow = Query("APOWER", "Select INSUQTE, INSUPREC From AELEMINS Where CODINSU = 'I00001'").Rows.Cast(Of DataRow).Single()
        ' 2 inputs per composition x 3 outlets, at 5 each.
        Assert.Equal(6, CDbl(Insumo("INSUQTE")))
        Assert.Equal(30, CDbl(Insumo("INSUPREC")))
    End Sub

End Class
