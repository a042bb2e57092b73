''' <summary>
''' 021's material list (Load_ApwrLMat) from what the drawing holds: the steps the entry runs after
''' its licence check (the indications' and details' totals, the drawing's materials), then the list,
''' under Brazilian settings (decimal comma), as its users run it.
''' </summary>
<Collection("Plugin")>
Public Class ListaMaterialTests
    Inherits BrazilianCulture

    ''' <summary>
    ''' The shared constructor runs PluginStart once for the class; tests that open another project
    ''' call it again after OpenProject.
    ''' </summary>
    Shared Sub New()
        PluginStart()
    End Sub

    ''' <summary>
    ''' Load_ApwrLMat behind its check; the inputs the list shows (description|unit|quantity), or its
    ''' compositions (description|quantity|unit price|price).
    ''' </summary>
    Private Shared Function Lista(Optional ByVal Composicoes As Boolean = False) As String()
        ' Linhas is filled inside the frmListaMat handler and read only after Dialog.Run returns,
        ' so it holds the rows the grid showed while the form was open.
        Dim Linhas As New List(Of String)
        Dim Dialog As New Driver
        Dialog.On("frmInicial")
        Dialog.On("frmListaMat",
                  Sub(f)
                      ' The radio button is checked before tdgLmts is read, because it picks the
                      ' rows the grid shows: compositions with optComp, inputs with optIns. The
                      ' cell indices read below depend on this choice.
                      Driver.Ctl(Of RadioButton)(f, If(Composicoes, "optComp", "optIns")).Checked = True
                      For Each Linha As DataGridViewRow In Driver.Ctl(Of DataGridView)(f, "tdgLmts").Rows
                          If Composicoes Then
                              ' Cells 2, 7, 8 and 9 are passed through CDbl before concatenation,
                              ' so they are written with the current culture's decimal comma. For
                              ' example, 0.15 becomes "0,15", which is the form the assertions
                              ' use.
                              Linhas.Add(Linha.Cells(2).Value & "|" & CDbl(Linha.Cells(7).Value) & "|" & CDbl(Linha.Cells(8).Value) & "|" & CDbl(Linha.Cells(9).Value))
                          Else
                              ' For inputs, the quantity in cell 4 is converted to Double while
                              ' the description and unit are taken as they are. Under the
                              ' Brazilian settings a quantity of 4.5 reads "4,5".
                              Linhas.Add(Linha.Cells(1).Value & "|" & Linha.Cells(3).Value & "|" & CDbl(Linha.Cells(4).Value))
                          End If
                      Next
                      ' Cancelling closes the list so DoModal returns; Lista then requires that
                      ' return value to be 0.
                      Driver.Click(f, "cmdCancelar")
                  End Sub)
        Dim Result As Short
        ' The three preparation steps run before the dialog, in this order, inside one Host.Run.
        ' CDialogListaMaterial reads what they computed, so building the dialog before them would
        ' list nothing from the drawing.
        Dialog.Run(Sub() Host.Run(Sub()
                                      Call New DraviRa.LibraryVBA().Load_ApwrLMat_Indicacao(Nothing)
                                      Host.Execute("(Load_ApwrLMat_Details)")
                                      Host.Execute("(Load_ApwrLMat_Retorno)")
                                      Result = New APWRMAT.CDialogListaMaterial().DoModal()
                                  End Sub))
        Assert.Equal(0, Result)
        ' Sorting makes the assertions independent of grid order; "Conector RJ11" sorts before
        ' "Conector RJ45".
        Return Linhas.OrderBy(Function(l) l).ToArray()
    End Function

    <Fact>
    Public Sub ListsTheInputOfADetailRegisteredAndRelatedToTwoObjects()
        ' Project 96 is opened and the plugin restarted, so the Reset and Exec calls act on that
        ' project's APOWER data.
        OpenProject(96, "P1", "LMAT96")
        PluginStart()
        ' The compositions and inputs the user registered (the detail's take the codes after the highest).
        Reset("APOWER", "AelePConSym", "AeleComp", "AeleConj", "AeleInsu")
        Dim Propria As New OwnDrawing()
        ' Codigo is set by the second frmDetail handler and then read by Relaciona to find the
        ' grid row and by the Finally block to delete the detail's rows.
        Dim Codigo As String = ""
        Try
            ' Two logic points drawn, the electrical detail's class chosen in the detail form.
            Dim Pontos As String() = Enumerable.Range(1, 2).Select(Function(i) InsertBlock("RJ45", New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "0205"), New TypedValue(1000, "000005")), Position:=New Point3d(10 * i, 0, 0))).ToArray()
            Dim Dialog As New Driver
            Dim Relaciona As Action(Of Form) = Sub(f)
                                                   Dim Grid As DataGridView = Driver.Ctl(Of DataGridView)(f, "gridDetail")
                                                   ' The current cell becomes column 4 of the row whose
                                                   ' CODELE matches the detail just saved. First throws
                                                   ' if the grid has no such row.
                                                   Grid.CurrentCell = Grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("CODELE").Value.ToString = Codigo).Cells(4)
                                                   ' A quantity of 2 on each of the two points gives
                                                   ' the 4 that the list assertion expects.
                                                   Driver.Ctl(Of TextBox)(f, "txtQtd").Text = "2"
                                                   Driver.Ctl(Of RadioButton)(f, "rdoObj").Checked = True
                                                   Driver.Click(f, "btnSelectObj")
                                               End Sub
            ' The handlers are used in turn, one per showing of frmDetail. The first creates and
            ' saves the detail, the second reads its code and closes the register, the next two
            ' relate it to one point each, and the last closes the form.
            Dialog.On("frmDetail",
                      Sub(f)
                          Driver.Ctl(Of ComboBox)(f, "cboClasse").SelectedValue = "0291"
                          Driver.Click(f, "btnGDetail")
                          Driver.Ctl(Of TextBox)(f, "txtDescRes").Text = "CX44"
                          Driver.Ctl(Of TextBox)(f, "txtDescricaoDet").Text = "Caixa de passagem 4x4"
                          Driver.Click(f, "btnSaveDetail")
                      End Sub,
                      Sub(f)
                          Codigo = Driver.Ctl(Of TextBox)(f, "txtCodEleSel").Text
                          Driver.Click(f, "btnCloseCad")
                      End Sub,
                      Relaciona, Relaciona, Sub(f) f.Close())
            ' There are two confirmations, one for each btnSelectObj click made by the two
            ' Relaciona passes.
            Dialog.On("frmSelObject", Sub(f) Driver.Click(f, "pnlConfirmSel"), Sub(f) Driver.Click(f, "pnlConfirmSel"))
            ' Pontos is handed to Host.Run as the handles that answer the object selections, in
            ' drawing order.
            Dialog.Run(Sub() Host.Run(Sub() Call New DraviRa.frmDetail With {.CODGRP = 11, .GRPACTIVATE = False}.ShowDialog(), Pontos))

            ' The detail's input, one per detail: 2 on each of the two points.
            Assert.Equal({"Caixa de passagem 4x4|Unidade|4"}, Lista())
        Finally
            Propria.Dispose()
            Reset("APOWER", "AelePConSym", "AeleComp", "AeleConj", "AeleInsu")
            ' The detail's rows in AeleBase and TObj are removed by the code read from the form,
            ' since Reset does not cover these tables.
            Exec("APOWER", "Delete From AeleBase Where CodEle = ?", Codigo)
            Exec("APOWER", "Delete From TObj Where CodEle = ?", Codigo)
        End Try
    End Sub

    ''' <summary>
    ''' The points composed as the user registers them (composition, input, its description, quantity
    ''' and price, the points it is on), two RJ45 points (000005) and an RJ11 point (000006) drawn: the
    ''' list's inputs or compositions; the rows are removed after.
    ''' </summary>
    Private Shared Function ListaDosPontos(ByVal Composicoes As Boolean, ParamArray Itens As Object()()) As String()
        ' Each call opens project 96 and restarts the plugin, so the inserts below land in that
        ' project's APOWER tables.
        OpenProject(96, "P1", "LMAT96")
        PluginStart()
        ' Each item holds, in order: composition code, input code, description, input quantity,
        ' input price, and the element codes the composition is on.
        For Each Item As Object() In Itens
            ' One AelePConSym row per element code ties the composition to that point; an item
            ' listing both 000005 and 000006 covers all three drawn points.
            For Each CodEle As String In Item(5)
                Exec("APOWER", "Insert Into AelePConSym (ID, CodEle, CodComp) Values (0, ?, ?)", CodEle, Item(0))
            Next
            ' The item's description is used for both the composition (CompDes here) and the input
            ' (InsuDes below).
            Exec("APOWER", "Insert Into AeleComp (CodComp, CompDes, CompVol, CompVolF, CompUser) Values (?, ?, '1', '1', 'U')", Item(0), Item(2))
            Exec("APOWER", "Insert Into AeleConj (CodComp, CodInsu, InsuQte) Values (?, ?, ?)", Item(0), Item(1), Item(3))
            Exec("APOWER", "Insert Into AeleInsu (CodInsu, InsuDes, InsuVol, CodUnit, InsuPrec) Values (?, ?, '-', '0003', ?)", Item(1), Item(2), Item(4))
        Next
        Dim Propria As New OwnDrawing()
        Try
            ' Two 000005 points and one 000006 point are drawn. With input quantity 1, this gives
            ' RJ45 a count of 2 and RJ11 a count of 1.
            For Each Ponto As String() In {New String() {"0205", "000005"}, New String() {"0205", "000005"}, New String() {"0206", "000006"}}
                InsertBlock("RJ", New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, Ponto(0)), New TypedValue(1000, Ponto(1))))
            Next
            Return Lista(Composicoes)
        Finally
            Propria.Dispose()
            ' Cleanup matches the C94 and I94 prefixes, so it removes only what callers insert as
            ' long as their codes keep those prefixes.
            For Each Tabela As String In {"AelePConSym", "AeleComp", "AeleConj"}
                Exec("APOWER", "Delete From " & Tabela & " Where CodComp Like 'C94%'")
            Next
            Exec("APOWER", "Delete From AeleInsu Where CodInsu Like 'I94%'")
        End Try
    End Function

    <Fact>
    Public Sub CountsEachIndicationDrawnOnce()
        ' One connector each.
        Assert.Equal({"Conector RJ11|Unidade|1", "Conector RJ45|Unidade|2"},
                     ListaDosPontos(False, New Object() {"C94005", "I94005", "Conector RJ45", 1, 10, New String() {"000005"}},
                                    New Object() {"C94006", "I94006", "Conector RJ11", 1, 10, New String() {"000006"}}))
    End Sub

    ''' <summary>A detail of 1,5 conduits on each of three sockets: 4,5 conduits in the list.</summary>
    <Fact>
    Public Sub SumsTheFractionalQuantityOfADetailOnThreeObjects()
        OpenProject(96, "P1", "LMAT96")
        PluginStart()
        ' These catalogue rows give element 950301 (class 0291) composition C95001, which holds
        ' one unit of input I95001 priced at 5.
        Exec("APOWER", "Insert Into AeleBase (ID, CodEle, CodClas, EleLeg, EleNome) Values (0, '950301', '0291', 'Eletroduto 3/4', 'S950301')")
        Exec("APOWER", "Insert Into AelePConSym (ID, CodEle, CodComp) Values (0, '950301', 'C95001')")
        Exec("APOWER", "Insert Into AeleComp (CodComp, CompDes, CompVol, CompVolF, CompUser) Values ('C95001', 'Eletroduto 3/4', '1', '1', 'U')")
        Exec("APOWER", "Insert Into AeleConj (CodComp, CodInsu, InsuQte) Values ('C95001', 'I95001', 1)")
        Exec("APOWER", "Insert Into AeleInsu (CodInsu, InsuDes, InsuVol, CodUnit, InsuPrec) Values ('I95001', 'Eletroduto PVC 3/4', '-', '0003', 5)")
        Dim Propria As New OwnDrawing()
        Try
            For i As Integer = 1 To 3
                ' Each block carries the APWR point data plus a detail group APWR_DET_950301 with
                ' class 0291, element 950301 and the real quantity 1.5. Three blocks give 3 × 1.5
                ' = 4.5.
                InsertBlock("RJ45", New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "0205"), New TypedValue(1000, "000005"),
                                                    New TypedValue(1001, "APWR_DETFULL"), New TypedValue(1000, "APWR_DET_950301"),
                                                    New TypedValue(1001, "APWR_DET_950301"), New TypedValue(1000, "0291"), New TypedValue(1000, "950301"), New TypedValue(1040, 1.5), New TypedValue(1000, "0")),
                            Position:=New Point3d(10 * i, 0, 0))
            Next
            Assert.Equal({"Eletroduto PVC 3/4|Unidade|4,5"}, Lista())
        Finally
            Propria.Dispose()
            Exec("APOWER", "Delete From AeleBase Where CodEle = '950301'")
            For Each Tabela As String In {"AelePConSym", "AeleComp", "AeleConj"}
                Exec("APOWER", "Delete From " & Tabela & " Where CodComp = 'C95001'")
            Next
            Exec("APOWER", "Delete From AeleInsu Where CodInsu = 'I95001'")
            ' AeleLMtsC rows keyed by 950301 are cleared as well, alongside the catalogue rows
            ' inserted above.
            Exec("APOWER", "Delete From AeleLMtsC Where CodComp = '950301'")
        End Try
    End Sub

    ''' <summary>One composition on the three points, of 0,5 of an input priced 0,20 each.</summary>
    <Fact>
    Public Sub PricesACompositionOfInputsWithDecimals()
        ' The composition is on 000005 and 000006, so all three points count: quantity 3 × 0,5 =
        ' 1,5. Unit price is 0,5 × 0,20 = 0,1, and the total is 1,5 × 0,1 = 0,15.
        Assert.Equal({"Bucha|1,5|0,1|0,15"}, ListaDosPontos(True, New Object() {"C94007", "I94007", "Bucha", 0.5, 0.2, New String() {"000005", "000006"}}))
    End Sub

End Class
