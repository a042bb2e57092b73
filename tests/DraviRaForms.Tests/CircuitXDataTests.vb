''' <summary>
''' setxdata_circuit as the Lisp menu calls it (through the CAD's dispatch): the circuit fields of a bar
''' text written into the symbols' xdata and attributes.
''' </summary>
<Collection("Plugin")>
Public Class CircuitXDataTests

    <Fact>
    Public Sub SetXData_Circuit_WritesTheFieldsGiven_AllElevenOrFewer()
        PluginLoad()
        ' A symbol of record type 0062: the circuit at xdata position 6, Tags(9) at position 7.
        Dim Simbolo As String = InsertBlock("CIRC9301", New ResultBuffer({New TypedValue(1001, "APWR")}.Concat(
            {"0062", "000931", "x", "y", "C1", "N0"}.Select(Function(v) New TypedValue(1000, v))).ToArray()),
            Attributes:={New AttributeReference With {.Tag = "009", .TextString = "C1"}, New AttributeReference With {.Tag = "030", .TextString = "r1"},
                         New AttributeReference With {.Tag = "040", .TextString = "p1"}})
        Dim Atributos As Func(Of String()) =
            Function()
                Using Tr As Transaction = Drawing().TransactionManager.StartTransaction()
                    Dim Br As BlockReference = Tr.GetObject(Drawing().GetObjectId(False, New Handle(Convert.ToInt64(Simbolo, 16)), 0), Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead)
                    Return Br.AttributeCollection.Cast(Of ObjectId)().Select(Function(i) CType(Tr.GetObject(i, Autodesk.AutoCAD.DatabaseServices.OpenMode.ForRead), AttributeReference).TextString).ToArray()
                End Using
            End Function

        ' A block with no APWR xdata picked before the symbol is passed over.
        Dim Bloco As String = InsertBlock("BLOCO9301", Nothing)
        Dim Saida As String = Host.Run("(setxdata_circuit ""T|C2|r2|c|d|e|p2|g|h|i|N1"" """ & Bloco & """ """ & Simbolo & """)")
        Dim Onze As String() = XData(Simbolo, "APWR").Skip(5).Select(Function(v) CStr(v.Value)).ToArray()
        Dim OnzeAtributos As String() = Atributos()
        Saida &= Host.Run("(setxdata_circuit ""T|C3|r3|c|d"" """ & Simbolo & """)")

        Assert.DoesNotContain("; error", Saida)
        Assert.Equal({"C2", "N1"}, Onze)
        Assert.Equal({"C2", "r2", "p2"}, OnzeAtributos)
        ' The fields not given keep what the symbol holds.
        Assert.Equal({"C3", "N1"}, XData(Simbolo, "APWR").Skip(5).Select(Function(v) CStr(v.Value)))
        Assert.Equal({"C3", "r3", "p2"}, Atributos())
    End Sub

End Class
