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
        ' The catalogue rows are deleted and inserted again so reruns do not hit duplicate keys.
        Exec("APOWER", "Delete From AELECLAS Where CODCLAS = '0001'")
        Exec("APOWER", "Delete From AELEBASE Where CODELE In ('900010', '900011', '900012')")
        Exec("APOWER", "Delete From AELEUNIT Where CODUNIT = 'UN'")
        Reset("APOWER", "AELEPCONSYM", "AELECOMP", "AELECONJ", "AELEINSU",
              "APWRLMAT", "AELELMTSC", "AELELMTS", "AELEMINS")
        Exec("APOWER", "Insert Into AELECLAS (CODCLAS, CLASDES, CLASPCON, CLASCOMP) Values ('0001', 'Tomadas', 'SYM', 'O')")
        Exec("APOWER", "Insert Into AELEBASE (CODELE, CODCLAS, ELELEG) Values ('900010', '0001', 'Tomada')")
        ' The chain the list follows for the outlet: element 900010 maps to composition C00001,
        ' which holds 2 of input I00001 at price 5, in unit UN.
        Exec("APOWER", "Insert Into AELEPCONSYM (ID, CODELE, CODCOMP) Values (1, '900010', 'C00001')")
        Exec("APOWER", "Insert Into AELECOMP (CODCOMP, COMPDES, COMPVOL, COMPVOLF, COMPUSER) Values ('C00001', 'Ponto de tomada', '1', '1', 'U')")
        Exec("APOWER", "Insert Into AELECONJ (CODCOMP, CODINSU, INSUQTE) Values ('C00001', 'I00001', 2)")
        Exec("APOWER", "Insert Into AELEINSU (CODINSU, INSUDES, CODUNIT, INSUPREC) Values ('I00001', 'Tomada 10 A', 'UN', 5)")
        Exec("APOWER", "Insert Into AELEUNIT (CODUNIT, UNITDES, UNITCONV, UNITINT) Values ('UN', 'Unidade', 1, 'Sim')")
        ' The rise/fall list of the drawing adds its own rows, each copied into the list.
        Exec("APOWER", "Insert Into AELEBASE (CODELE, CODCLAS, ELELEG) Values ('900011', '0001', 'Interruptor')")
        Exec("APOWER", "Insert Into AELEBASE (CODELE, CODCLAS, ELELEG) Values ('900012', '0001', 'Interruptor duplo')")
        Exec("APOWER", "Insert Into AELEPCONSYM (ID, CODELE, CODCOMP) Values (2, '900011', 'C00002')")
        Exec("APOWER", "Insert Into AELEPCONSYM (ID, CODELE, CODCOMP) Values (3, '900012', 'C00003')")
        Exec("APOWER", "Insert Into AELECOMP (CODCOMP, COMPDES, COMPVOL, COMPVOLF, COMPUSER) Values ('C00002', 'Ponto de interruptor', '1', '1', 'U')")
        Exec("APOWER", "Insert Into AELECOMP (CODCOMP, COMPDES, COMPVOL, COMPVOLF, COMPUSER) Values ('C00003', 'Ponto de interruptor duplo', '1', '1', 'U')")
        Exec("APOWER", "Insert Into AELECONJ (CODCOMP, CODINSU, INSUQTE) Values ('C00002', 'I00002', 1)")
        Exec("APOWER", "Insert Into AELECONJ (CODCOMP, CODINSU, INSUQTE) Values ('C00003', 'I00003', 1)")
        ' An input that three compositions share is summed over all three.
        Exec("APOWER", "Insert Into AELECONJ (CODCOMP, CODINSU, INSUQTE) Values ('C00002', 'I00001', 1)")
        Exec("APOWER", "Insert Into AELECONJ (CODCOMP, CODINSU, INSUQTE) Values ('C00003', 'I00001', 1)")
        Exec("APOWER", "Insert Into AELEINSU (CODINSU, INSUDES, CODUNIT, INSUPREC) Values ('I00002', 'Interruptor simples', 'UN', 4)")
        Exec("APOWER", "Insert Into AELEINSU (CODINSU, INSUDES, CODUNIT, INSUPREC) Values ('I00003', 'Interruptor duplo', 'UN', 7)")
        ' Project 7's rows for the two switches: 4 of 900011 and 1 of 900012, the quantity in the
        ' tenth column, next to type 'T'.
        Exec("APOWER", "Insert Into APWRLMAT Values (7, 'PROJETO', '900011', '0001', 0, 0, 0, 0, 'T', 4, '', '')")
        Exec("APOWER", "Insert Into APWRLMAT Values (7, 'PROJETO', '900012', '0001', 0, 0, 0, 0, 'T', 1, '', '')")
        ' Three outlets read from the drawing: code|class|side A|side B|section|conductors|type|quantity||
        File.WriteAllText(Path.Combine(AppFolder(), "P1", "ApwrLMat.txt"), "900010|0001|||||T|3||" & vbCrLf)

        Dim Dialog As New Driver
        Dialog.On("frmInicial")
        ' cmdDesenhar is the step that leads to frmEscolha, where the columns of the drawing table
        ' are chosen.
        Dialog.On("frmListaMat", Sub(f) Driver.Click(f, "cmdDesenhar"))
        Dialog.On("frmEscolha",
                  Sub(f)
                      ' Columns of the table: code and description of each composition.
                      For i As Integer = 1 To 2
                          ' Index 0 is picked on both passes, and the two picks become the table's
                          ' two columns.
                          Driver.Ctl(Of ListBox)(f, "lstInicial").SelectedIndex = 0
                          Driver.Click(f, "btnAddItem")
                      Next
                      Driver.Click(f, "btnInsertTable")
                  End Sub)
        ' layout4.txt is deleted first so the Contains assertion reads a table written by this
        ' run.
        Dim Table As String = Path.Combine(AppFolder(), "layout4.txt")
        File.Delete(Table)

        Dim Result As Short
        ' DoModal_Other returns 2 here, after the table is inserted.
        Dialog.Run(Sub() Result = New APWRMAT.CDialogListaMaterial().DoModal_Other())

        Assert.Equal(2, Result)
        Assert.Contains("C00001|Ponto de tomada|", File.ReadAllText(Table, System.Text.Encoding.Default))
        ' Worked numbers: I00001 is 2 x 3 outlets + 1 x 4 switches + 1 x 1 double switch = 11, and
        ' 11 x 5 = 55; I00002 is 1 x 4 = 4, and 4 x 4 = 16; I00003 is 1 x 1, and 1 x 7 = 7. CDbl
        ' makes whole values print without decimals.
        Dim Insumos As String() = Query("APOWER", "Select CODINSU, INSUQTE, INSUPREC From AELEMINS Order By CODINSU").Rows.Cast(Of DataRow) _
            .Select(Function(r) CStr(r("CODINSU")) & "|" & CDbl(r("INSUQTE")) & "|" & CDbl(r("INSUPREC"))).ToArray()
        ' 2 inputs per outlet x 3 outlets and 1 per switch x (4 + 1) switches at 5 each; the switches of
        ' the rise/fall list, 4 at 4 and 1 at 7.
        Assert.Equal({"I00001|11|55", "I00002|4|16", "I00003|1|7"}, Insumos)
    End Sub

End Class
