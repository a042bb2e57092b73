Imports System
Imports System.Xml.Serialization
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices

'Namespaces implementadas
Imports System.Runtime.CompilerServices

Partial Public Class LibraryCad
    Implements IExtensionApplication

#Region "Funções de Aplicação do object autocad"

#Region "Autodesk - xdata"

    ''' <summary>
    ''' Lisp function setxdata_circuit. Argument 0 is a text of circuit values separated by
    ''' bars, and every later argument is the handle of a symbol to update. For each handle that
    ''' gives a block reference, the APWR xdata is rebuilt entry by entry. The attributes tagged
    ''' 009, 030, 031, 032, 033 and 040 are then rewritten.
    ''' </summary>
    <LispFunction("setxdata_circuit")>
    Public Function SetXData_Circuit(Rbf As ResultBuffer) As ResultBuffer
        ' The active document is read once at entry. Its Editor reaches the same Database through
        ' ed.Document, and the transaction below is started there, so every handle in this call is
        ' worked on in the drawing that was active when the Lisp call began.
        Dim Doc As Autodesk.AutoCAD.ApplicationServices.Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Autodesk.AutoCAD.DatabaseServices.Database = Doc.Database
        Dim ed As Editor = Application.DocumentManager.MdiActiveDocument.Editor
        Dim Tag As String = ""
        ' Ten slots, indices 0 to 9, each starting as an empty string. An unset slot therefore
        ' passes the same blank test below as an input part written as "" or as spaces, and both
        ' mean "keep what is stored".
        Dim Tags() As String = {"", "", "", "", "", "", "", "", "", ""}
        Dim Count As Integer
        Dim handle As String
        Dim rbfAttr As ResultBuffer = Nothing
        Dim Dados As String
        Dim i As Integer
        Dim k As Integer
        Dim strAttribute As String
        Dim Att_Coll As Object
        Dim count_Att As Integer
        Dim Obj As Object
        Dim xRow As Integer
        Dim D As String
        Dim ent As DBObject
        Dim Delete_RegAp As Boolean
        Dim blnStart As Boolean
        Dim idSE As ObjectId
        Dim XRow_Lin As Integer
        Dim strLine As String
        Dim MyTypedValue As TypedValue
        Dim idatref As ObjectId
        Dim myAtRef As AttributeReference

        ' The Try covers the parsing, the whole transaction and every write. The Catch takes only
        ' exceptions of type Autodesk.AutoCAD.Runtime.Exception and logs them under code
        ' LibraryCad003; exceptions of other types are not caught here.
        Try
            Dim NomesAtributos() As TypedValue
            Dim Nome_Bloco As String
            Dim MyTypeValue_2 As TypedValue
            Dim MyTypedValue2 As TypedValue

            ' Argument 0 is assigned to a String, so its value must convert to text. Tag and all
            ' ten slots are cut from this one string by the splits below.
            Nome_Bloco = Rbf.AsArray(0).Value

            Dim FirstTag As Integer
            ' FirstTag counts the parts after Tag, so "T|a|b" gives 2.
            FirstTag = Nome_Bloco.Split("|"c).Count - 1
            Tag = Nome_Bloco.Split("|"c)(0)
            ' Part 0 of the text goes to Tag, and parts 1 to 10 fill Tags(0) to Tags(9) (blank when not given).
            ' Tags(k) is always taken from part k+1. With eleven parts, as in
            ' "T|a|b|c|d|e|f|g|h|i|j", Tags(0) is "a", Tags(6) is "g" and Tags(9) is "j".
            ' Tags(0) to Tags(5) feed both the xdata and the visible attributes. Tags(6) to
            ' Tags(9) only reach the xdata.
            If FirstTag >= 1 Then Tags(0) = Nome_Bloco.Split("|"c)(1).ToString
            ' Each guard compares the part count with the slot's source index, so Split(...)(n) is
            ' read only when part n exists. For "T|a|b", FirstTag is 2, only Tags(0)="a" and
            ' Tags(1)="b" are set, and the other eight slots stay "".
            If FirstTag >= 2 Then Tags(1) = Nome_Bloco.Split("|"c)(2).ToString
            If FirstTag >= 3 Then Tags(2) = Nome_Bloco.Split("|"c)(3).ToString
            If FirstTag >= 4 Then Tags(3) = Nome_Bloco.Split("|"c)(4).ToString
            If FirstTag >= 5 Then Tags(4) = Nome_Bloco.Split("|"c)(5).ToString
            If FirstTag >= 6 Then Tags(5) = Nome_Bloco.Split("|"c)(6).ToString
            If FirstTag >= 7 Then Tags(6) = Nome_Bloco.Split("|"c)(7).ToString
            If FirstTag >= 8 Then Tags(7) = Nome_Bloco.Split("|"c)(8).ToString
            If FirstTag >= 9 Then Tags(8) = Nome_Bloco.Split("|"c)(9).ToString
            ' Parts past index 10 are never read. "T|a|b|c|d|e|f|g|h|i|j|k" ends with Tags(9)="j",
            ' and "k" has no effect on the xdata or the attributes.
            If FirstTag >= 10 Then Tags(9) = Nome_Bloco.Split("|"c)(10).ToString

            '50 A3C6
            Dim Linha As Integer = 1

            Dim j As Integer
            ' Arguments 1 to j are handles, and index 0 is the bar text, so the loop starts at
            ' Linha = 1. With the bar text and three handles, j is 3.
            j = Rbf.AsArray.Length - 1
            Count = 0
            ' One transaction covers every handle, and Commit runs only after the last one. If
            ' an AutoCAD exception is thrown first, the Using block disposes the transaction
            ' uncommitted. Then none of the symbols keep their changes, not even those already
            ' processed.
            Using Trans = ed.Document.Database.TransactionManager.StartTransaction()
                ' Handles are processed in argument order. With only the bar text, j is 0, so the
                ' loop runs no times and the transaction commits with nothing changed.
                For i = Linha To j

                    Dim objID As Object
                    ' Each argument from index 1 on is turned into text with ToString before the
                    ' lookup, so the handles are expected as Lisp strings.
                    handle = Rbf.AsArray(i).Value.ToString
                    ' A handle that does not give a BlockReference, or gives one with no
                    ' APWR xdata, is skipped without a message.
                    objID = ObjectFromHandle(handle, Nothing)
                    ' Att_Coll is cleared for each handle, so entries read from the previous
                    ' symbol are never written onto this one.
                    Att_Coll = Nothing

                    ' AndAlso evaluates the xdata test only after the type test passes, so the
                    ' cast to BlockReference never runs on another kind of object. Only an object
                    ' that passes both tests is opened for write below.
                    If TypeOf objID Is BlockReference AndAlso CType(objID, BlockReference).GetXDataForApplication("APWR") IsNot Nothing Then

                        ' The APWR data is taken only when it has at least one entry. Its
                        ' entries are then walked in stored order.
                        If CType(objID, BlockReference).GetXDataForApplication("APWR").AsArray.Count > 0 Then
                            ' Att_Coll holds the stored APWR entries as an array, and these are
                            ' the values the rebuild walks. ent.XData is assigned only after the
                            ' walk ends, so the walk never reads its own output.
                            Att_Coll = CType(objID, BlockReference).GetXDataForApplication("APWR").AsArray
                            Count = CType(objID, BlockReference).GetXDataForApplication("APWR").AsArray.Count
                        End If
                        ' The object from the handle lookup is used only for the tests above and
                        ' for its id. Every change goes to the copy reopened from idSE.
                        idSE = objID.ObjectId
                        ' The entity is opened for write through Trans, so the new xdata and
                        ' attribute text belong to this transaction.
                        ent = Trans.GetObject(idSE, OpenMode.ForWrite)
                        ' strLine is cleared for each symbol so that the previous symbol's record
                        ' type cannot carry over. If this symbol's xdata had fewer than two
                        ' entries, strLine would stay "", which matches no record type below.
                        strLine = ""
                        blnStart = True
                        ' The xdata written below is under APWR. AutoCAD accepts xdata only
                        ' for an application name that is in the RegApp table, and this call
                        ' comes before that write.
                        AddRegAppTableRecord("APWR")
                        ' rbfAttr is the output list, and its order is the order of the Add calls
                        ' in the loop. For that reason each position may add at most one value.
                        rbfAttr = New ResultBuffer()
                        XRow_Lin = 1
                        Delete_RegAp = True
                        ' This per-symbol state is reset so nothing carries over from the
                        ' previous handle. XRow_Lin is the 1-based position in the stored
                        ' xdata. xRow is the next index into Tags(0) to Tags(5), so each
                        ' symbol starts again from Tags(0).
                        xRow = 0

                        ' Each Att_XValue is one element of the stored array, typed Object here.
                        ' It is cast to TypedValue wherever its TypeCode or Value is read. The
                        ' loop visits only entries that already exist, so the output never has
                        ' more entries than the stored xdata.
                        For Each Att_XValue In Att_Coll

                            ' Three bands are handled: positions 1 to 4, position 5, and 6 onward.
                            ' Only the last band looks at the record type. The first two copy the
                            ' entry whatever the type, so position 6 is the earliest place any
                            ' record type can change.
                            Select Case XRow_Lin
                                Case Is <= 4
                                    ' The type is read inside the first band. The Add after this
                                    ' If still runs, so position 2 itself is copied like its
                                    ' neighbours.
                                    If XRow_Lin = 2 Then
                                        ' Position 2 holds the record type code, kept in
                                        ' strLine for the Select below. Positions are visited
                                        ' in order, so strLine is set before any position it
                                        ' affects.
                                        MyTypedValue = Att_XValue
                                        strLine = MyTypedValue.Value
                                    End If
                                    ' Positions 1 to 5 are always copied unchanged. Position 1
                                    ' is the application name that starts the xdata of each
                                    ' application. Copying it keeps the rebuilt buffer under
                                    ' APWR when it is written back.
                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, CType(Att_XValue, TypedValue).Value))
                                Case Is = 5
                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, CType(Att_XValue, TypedValue).Value))
                                Case Else

                                    ' Delete_RegAp means "this position was replaced". It
                                    ' starts False at every position from 6 on, and each
                                    ' branch that adds a new value sets it True. If no branch
                                    ' does, the stored entry is copied after this Select. This
                                    ' gives exactly one output entry per input entry, so the
                                    ' xdata keeps its length and its order. A branch that adds
                                    ' a value must also set the flag, or that position is
                                    ' written twice.
                                    Delete_RegAp = False

                                    ' The record type read from xdata position 2 decides which
                                    ' input value goes to each position from 6 on. There are
                                    ' two kinds of source. One is the running index xRow,
                                    ' which walks Tags(0), Tags(1) and so on through
                                    ' consecutive positions. The other is the fixed slots
                                    ' Tags(6), Tags(7), Tags(8) and Tags(9). For example,
                                    ' "0087" puts Tags(0) to Tags(3) at positions 6 to 9 and
                                    ' Tags(9) at position 10. "0069" puts Tags(0) to Tags(2)
                                    ' at 6 to 8, Tags(6) at 9 and Tags(9) at 10. There is no
                                    ' Case Else, so a type not listed here keeps every stored
                                    ' entry. The match is on the exact text, so "60" is not
                                    ' "0060".
                                    Select Case strLine

                                        ' "0060" to "0066" use no running index, only fixed
                                        ' slots. "0060" takes Tags(6) at 6 and Tags(9) at 7.
                                        ' "0066" takes Tags(6), Tags(7), Tags(8) and Tags(9)
                                        ' at positions 6 to 9.
                                        Case "0060"
                                            ' Each position test is its own If rather than an
                                            ' ElseIf, but XRow_Lin holds one value per pass, so at
                                            ' most one of them adds. For "0060" with Tags(6)="x"
                                            ' and Tags(9) blank, position 6 becomes "x" and
                                            ' position 7 keeps its stored value.
                                            If XRow_Lin = 6 Then
                                                If Not ((Tags(6)).ToString.Trim = "") Then
                                                    ' The new entry keeps the TypeCode of the stored one
                                                    ' and swaps only the value, so the group codes in
                                                    ' the xdata never change. A value whose trimmed text
                                                    ' is empty leaves the stored value in place, so a
                                                    ' blank field in the input means no change for that
                                                    ' field.
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                            ' In every record type Tags(9) is tied to a fixed
                                            ' position, here 7, and not to xRow. A blank running
                                            ' value therefore never moves where Tags(9) lands.
                                            If XRow_Lin = 7 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        ' "0061" uses the "0060" layout with Tags(7) in place of
                                        ' Tags(6): Tags(7) goes to position 6 and Tags(9) to
                                        ' position 7.
                                        Case "0061"
                                            If XRow_Lin = 6 Then
                                                If Not ((Tags(7)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(7)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 7 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        ' Across "0060" to "0063" the field at position 6 comes
                                        ' from a different source in each type: Tags(6), Tags(7),
                                        ' the running Tags(0), and Tags(8). Position 7 always
                                        ' takes Tags(9).
                                        Case "0062"
                                            If XRow_Lin = 6 Then
                                                ' xRow is still 0 here, since this is the only
                                                ' running position of this type. This always reads
                                                ' Tags(0).
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            ' Position 7 here is one past the single running
                                            ' position. For "0062" with Tags(0) blank and
                                            ' Tags(9)="Z", position 6 keeps its stored value, xRow
                                            ' stays 0, and position 7 still becomes "Z".
                                            If XRow_Lin = 7 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        ' "0085" to "0089" take 2 to 6 running values from
                                        ' position 6 on, then Tags(9) right after them. "0062"
                                        ' is the same layout with a single running value.
                                        Case "0085"
                                            ' "0085" puts Tags(0) at position 6, Tags(1) at
                                            ' position 7 and Tags(9) at position 8. Both running
                                            ' positions share one If joined with Or, and xRow
                                            ' decides which slot each one reads. It is 0 at
                                            ' position 6, and 1 at position 7 only if position 6
                                            ' was written.
                                            If XRow_Lin = 6 Or XRow_Lin = 7 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            ' Trace for "0085" with Tags(0)="A", Tags(1)="B" and
                                            ' Tags(9)="Z": positions 6, 7 and 8 become "A", "B"
                                            ' and "Z". Any stored entry from position 9 on is
                                            ' copied.
                                            If XRow_Lin = 8 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        ' "0086" puts Tags(0) to Tags(2) at positions 6 to 8 and
                                        ' Tags(9) at position 9.
                                        Case "0086"
                                            If XRow_Lin = 6 Or XRow_Lin = 7 Or XRow_Lin = 8 Then
                                                ' xRow moves on only when a value is taken. If
                                                ' Tags(xRow) is blank, xRow stays where it is. Every
                                                ' later running position then checks the same blank
                                                ' value and keeps its stored entry. For example,
                                                ' with "0086", Tags(0)="A" and Tags(1)=" ": position
                                                ' 6 gets "A", positions 7 and 8 keep what they had,
                                                ' and position 9 still takes Tags(9).
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 9 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        Case "0087"
                                            ' Trace with the bar text "T|10|A|B|||X" on a "0087"
                                            ' symbol. Positions 6, 7 and 8 become "10", "A" and
                                            ' "B", and xRow ends at 3. Position 9 tests Tags(3),
                                            ' which is "", so the stored value stays. Position 10
                                            ' tests Tags(9), which was never given, so it also
                                            ' stays.
                                            If XRow_Lin = 6 Or XRow_Lin = 7 Or XRow_Lin = 8 Or XRow_Lin = 9 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 10 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        ' "0088" puts Tags(0) to Tags(4) at positions 6 to 10 and
                                        ' Tags(9) at position 11.
                                        Case "0088"
                                            If XRow_Lin = 6 Or XRow_Lin = 7 Or XRow_Lin = 8 Or XRow_Lin = 9 Or XRow_Lin = 10 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 11 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        Case "0089"
                                            ' Six running positions is the most any record type
                                            ' uses, here and in "0072", "0084" and "0078". So
                                            ' xRow reaches at most 5, and the running values
                                            ' never read Tags(6) to Tags(9).
                                            If XRow_Lin = 6 Or XRow_Lin = 7 Or XRow_Lin = 8 Or XRow_Lin = 9 Or XRow_Lin = 10 Or XRow_Lin = 11 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            ' For "0089", position 12 comes right after the six
                                            ' running positions 6 to 11, which read Tags(0) to
                                            ' Tags(5) when none of them is blank.
                                            If XRow_Lin = 12 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        ' "0063" puts Tags(8) at position 6 and Tags(9) at
                                        ' position 7. Tags(6) and Tags(7) do not reach this type's
                                        ' xdata.
                                        Case "0063"
                                            If XRow_Lin = 6 Then
                                                If Not ((Tags(8)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(8)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                            If XRow_Lin = 7 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        ' "0064" puts Tags(6) at position 6, Tags(7) at position 7
                                        ' and Tags(9) at position 8.
                                        Case "0064"
                                            If XRow_Lin = 6 Then
                                                If Not ((Tags(6)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                    Delete_RegAp = True
                                                End If

                                            End If
                                            If XRow_Lin = 7 Then
                                                If Not ((Tags(7)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(7)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 8 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        ' "0065" puts Tags(6) at position 6, Tags(8) at position 7
                                        ' and Tags(9) at position 8. Tags(7) is skipped, so input
                                        ' part 8 has no effect on this type's xdata.
                                        Case "0065"
                                            If XRow_Lin = 6 Then
                                                If Not ((Tags(6)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                    Delete_RegAp = True
                                                End If

                                            End If
                                            If XRow_Lin = 7 Then
                                                If Not ((Tags(8)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(8)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 8 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        Case "0066"
                                            If XRow_Lin = 6 Then
                                                If Not ((Tags(6)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 7 Then
                                                If Not ((Tags(7)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(7)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 8 Then
                                                If Not ((Tags(8)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(8)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 9 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        ' "0067" and "0079" both take the running value at
                                        ' position 6 and Tags(9) at position 8. They differ
                                        ' only at position 7, where "0067" takes Tags(6) and
                                        ' "0079" takes Tags(7). The pairs 0068/0080 through
                                        ' 0072/0084 follow the same pattern. Each extra
                                        ' running value moves the later fields one position
                                        ' on.
                                        Case "0067", "0079"
                                            ' Both types of this shared Case take the running
                                            ' value at position 6. For "0067" with Tags(0)="A",
                                            ' Tags(6)="S" and Tags(9)="Z", positions 6, 7 and 8
                                            ' become "A", "S" and "Z".
                                            If XRow_Lin = 6 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                            ' strLine is tested again because one Case line serves
                                            ' two types. If both inner Ifs ran, position 7 would
                                            ' get two values, and every later entry would shift
                                            ' one place along in the rebuilt xdata.
                                            If strLine = "0067" Then
                                                If XRow_Lin = 7 Then
                                                    If Not ((Tags(6)).ToString.Trim = "") Then
                                                        rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                        Delete_RegAp = True
                                                    End If
                                                End If

                                            ElseIf strLine = "0079" Then
                                                If XRow_Lin = 7 Then
                                                    If Not ((Tags(7)).ToString.Trim = "") Then
                                                        rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(7)))
                                                        Delete_RegAp = True
                                                    End If
                                                End If

                                            End If

                                            ' For "0079" with Tags(0)="A", Tags(7)="P" and
                                            ' Tags(9)="Z", positions 6, 7 and 8 become "A", "P"
                                            ' and "Z". A Tags(6) value has no effect on this type.
                                            If XRow_Lin = 8 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        ' "0068" and "0080" put Tags(0) and Tags(1) at positions 6
                                        ' and 7. Then "0068" puts Tags(6) at position 8 and "0080"
                                        ' puts Tags(7) there, and both put Tags(9) at position 9.
                                        Case "0068", "0080"
                                            If XRow_Lin = 6 Or XRow_Lin = 7 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                            If strLine = "0068" Then
                                                If XRow_Lin = 8 Then
                                                    If Not ((Tags(6)).ToString.Trim = "") Then
                                                        rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                        Delete_RegAp = True
                                                    End If
                                                End If

                                            ElseIf strLine = "0080" Then
                                                If XRow_Lin = 8 Then
                                                    If Not ((Tags(7)).ToString.Trim = "") Then
                                                        rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(7)))
                                                        Delete_RegAp = True
                                                    End If
                                                End If

                                            End If

                                            If XRow_Lin = 9 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        ' "0081" puts Tags(0) to Tags(2) at positions 6 to 8,
                                        ' Tags(7) at position 9 and Tags(9) at position 10. "0069"
                                        ' differs only by taking Tags(6) at position 9.
                                        Case "0069", "0081"
                                            If XRow_Lin = 6 Or XRow_Lin = 7 Or XRow_Lin = 8 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                            If strLine = "0069" Then
                                                If XRow_Lin = 9 Then
                                                    If Not ((Tags(6)).ToString.Trim = "") Then
                                                        rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                        Delete_RegAp = True
                                                    End If
                                                End If

                                            ElseIf strLine = "0081" Then
                                                If XRow_Lin = 9 Then
                                                    If Not ((Tags(7)).ToString.Trim = "") Then
                                                        rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(7)))
                                                        Delete_RegAp = True
                                                    End If
                                                End If

                                            End If

                                            If XRow_Lin = 10 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        ' "0070" and "0082" put Tags(0) to Tags(3) at positions 6
                                        ' to 9. Then "0070" puts Tags(6) at position 10 and "0082"
                                        ' puts Tags(7) there, and both put Tags(9) at position 11.
                                        Case "0070", "0082"
                                            If XRow_Lin = 6 Or XRow_Lin = 7 Or XRow_Lin = 8 Or XRow_Lin = 9 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                            If strLine = "0070" Then
                                                If XRow_Lin = 10 Then
                                                    If Not ((Tags(6)).ToString.Trim = "") Then
                                                        rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                        Delete_RegAp = True
                                                    End If
                                                End If

                                            ElseIf strLine = "0082" Then
                                                If XRow_Lin = 10 Then
                                                    If Not ((Tags(7)).ToString.Trim = "") Then
                                                        rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(7)))
                                                        Delete_RegAp = True
                                                    End If
                                                End If

                                            End If

                                            If XRow_Lin = 11 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        ' "0071" and "0083" put five running values at positions 6
                                        ' to 10. Then "0071" puts Tags(6) at position 11 and
                                        ' "0083" puts Tags(7) there, and both put Tags(9) at
                                        ' position 12.
                                        Case "0071", "0083"
                                            If XRow_Lin = 6 Or XRow_Lin = 7 Or XRow_Lin = 8 Or XRow_Lin = 9 Or XRow_Lin = 10 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                            If strLine = "0071" Then
                                                If XRow_Lin = 11 Then
                                                    If Not ((Tags(6)).ToString.Trim = "") Then
                                                        rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                        Delete_RegAp = True
                                                    End If
                                                End If

                                            ElseIf strLine = "0083" Then
                                                If XRow_Lin = 11 Then
                                                    If Not ((Tags(7)).ToString.Trim = "") Then
                                                        rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(7)))
                                                        Delete_RegAp = True
                                                    End If
                                                End If

                                            End If

                                            If XRow_Lin = 12 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        ' "0072" and "0084" put six running values at positions 6
                                        ' to 11, the type's own fixed slot at position 12, and
                                        ' Tags(9) at position 13. Tags(9) is written only when the
                                        ' stored xdata has at least 13 entries.
                                        Case "0072", "0084"
                                            If XRow_Lin = 6 Or XRow_Lin = 7 Or XRow_Lin = 8 Or XRow_Lin = 9 Or XRow_Lin = 10 Or XRow_Lin = 11 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If strLine = "0072" Then
                                                If XRow_Lin = 12 Then
                                                    If Not ((Tags(6)).ToString.Trim = "") Then
                                                        rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                        Delete_RegAp = True
                                                    End If
                                                End If

                                            ElseIf strLine = "0084" Then
                                                If XRow_Lin = 12 Then
                                                    If Not ((Tags(7)).ToString.Trim = "") Then
                                                        rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(7)))
                                                        Delete_RegAp = True
                                                    End If
                                                End If

                                            End If

                                            If XRow_Lin = 13 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                        ' "0073" to "0078" use both fixed slots. After 1 to 6
                                        ' running values come Tags(6), then Tags(7), then
                                        ' Tags(9). For "0073" that is Tags(0) at 6, Tags(6) at
                                        ' 7, Tags(7) at 8 and Tags(9) at 9.
                                        Case "0073"

                                            If XRow_Lin = 6 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                            ' Positions 7 and 8 test XRow_Lin and not xRow. They
                                            ' therefore take Tags(6) and Tags(7) even when a blank
                                            ' Tags(0) left position 6 unchanged.
                                            If XRow_Lin = 7 Then
                                                If Not ((Tags(6)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                            If XRow_Lin = 8 Then
                                                If Not ((Tags(7)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(7)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 9 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                        ' "0074" puts Tags(0) and Tags(1) at positions 6 and 7,
                                        ' Tags(6) at position 8, Tags(7) at position 9 and Tags(9)
                                        ' at position 10.
                                        Case "0074"
                                            If XRow_Lin = 6 Or XRow_Lin = 7 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 8 Then
                                                If Not ((Tags(6)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                            If XRow_Lin = 9 Then
                                                If Not ((Tags(7)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(7)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 10 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                        ' "0075" puts three running values at positions 6 to 8,
                                        ' then Tags(6) at position 9, Tags(7) at position 10 and
                                        ' Tags(9) at position 11.
                                        Case "0075"
                                            If XRow_Lin = 6 Or XRow_Lin = 7 Or XRow_Lin = 8 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                            If XRow_Lin = 9 Then
                                                If Not ((Tags(6)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                            If XRow_Lin = 10 Then
                                                If Not ((Tags(7)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(7)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                            If XRow_Lin = 11 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                        ' "0076" puts four running values at positions 6 to 9,
                                        ' then Tags(6) at position 10, Tags(7) at position 11 and
                                        ' Tags(9) at position 12.
                                        Case "0076"
                                            If XRow_Lin = 6 Or XRow_Lin = 7 Or XRow_Lin = 8 Or XRow_Lin = 9 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 10 Then
                                                If Not ((Tags(6)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 11 Then
                                                If Not ((Tags(7)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(7)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 12 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                        ' "0077" puts five running values at positions 6 to 10,
                                        ' then Tags(6) at position 11, Tags(7) at position 12 and
                                        ' Tags(9) at position 13.
                                        Case "0077"
                                            If XRow_Lin = 6 Or XRow_Lin = 7 Or XRow_Lin = 8 Or XRow_Lin = 9 Or XRow_Lin = 10 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 11 Then
                                                If Not ((Tags(6)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 12 Then
                                                If Not ((Tags(7)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(7)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            If XRow_Lin = 13 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                        ' "0078" puts six running values at positions 6 to 11,
                                        ' then Tags(6) at position 12, Tags(7) at position 13 and
                                        ' Tags(9) at position 14.
                                        Case "0078"
                                            If XRow_Lin = 6 Or XRow_Lin = 7 Or XRow_Lin = 8 Or XRow_Lin = 9 Or XRow_Lin = 10 Or XRow_Lin = 11 Then
                                                If Not ((Tags(xRow)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(xRow)))
                                                    xRow += 1
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                            If XRow_Lin = 12 Then
                                                If Not ((Tags(6)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(6)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                            If XRow_Lin = 13 Then
                                                If Not ((Tags(7)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(7)))
                                                    Delete_RegAp = True
                                                End If
                                            End If
                                            ' Position 14 is the furthest that any record type
                                            ' writes. Since the loop walks only the stored
                                            ' entries, a shorter xdata never reaches the fields
                                            ' past its end, and nothing is appended to it.
                                            If XRow_Lin = 14 Then
                                                If Not ((Tags(9)).ToString.Trim = "") Then
                                                    rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, Tags(9)))
                                                    Delete_RegAp = True
                                                End If
                                            End If

                                    End Select

                                    ' The stored entry is kept when no branch above replaced
                                    ' it. This covers unlisted types, positions past the last
                                    ' field of the type, and blank input values.
                                    If Not Delete_RegAp Then
                                        ' The copy keeps the stored TypeCode and Value, so a kept
                                        ' position is the same as its input entry.
                                        rbfAttr.Add(New TypedValue(CType(Att_XValue, TypedValue).TypeCode, CType(Att_XValue, TypedValue).Value))
                                    End If
                            End Select

                            ' The position advances for every entry, written or not, so it
                            ' stays in step with the stored layout.
                            XRow_Lin += 1
                        Next

                        ' Assigning XData replaces only the APWR entries on this entity. Xdata
                        ' of other applications stays as it is.
                        ent.XData = rbfAttr

                        ' ent has the same id as the BlockReference tested above, so this cast
                        ' succeeds. The attribute work runs after ent.XData is set, in the same
                        ' transaction.
                        If Not CType(ent, BlockReference).AttributeCollection Is Nothing Then
                            ' The collection yields the ObjectIds of the attribute references.
                            ' Each one is opened in turn, changed if its tag matches, and returned
                            ' to read before the next one is opened.
                            For Each attID In CType(ent, BlockReference).AttributeCollection
                                ' DirectCast needs each element to be an ObjectId already, and no
                                ' conversion is done.
                                idatref = DirectCast(attID, ObjectId)

                                ' ObjectId.GetObject opens through the top transaction, which
                                ' here is Trans. The attribute text therefore commits or
                                ' aborts together with the xdata.
                                myAtRef = TryCast(idatref.GetObject(OpenMode.ForRead, False), AttributeReference)

                                ' Obtain write access to the attribute reference
                                myAtRef.UpgradeOpen()
                                ' D holds the whole tag text, and the Select below compares it
                                ' with the six codes exactly. A tag such as "09" or "0090" matches
                                ' none of them and keeps its text.
                                D = myAtRef.Tag

                                ' Attribute tags map to the input as follows: 009 takes
                                ' Tags(0), 030 to 033 take Tags(1) to Tags(4), and 040 takes
                                ' Tags(5). A blank value keeps the current text, and other
                                ' tags are left alone.
                                Select Case D

                                    ' Trace with the bar text "T|10|A|B|||X". Tag 009 gets "10",
                                    ' 030 gets "A" and 031 gets "B". Tags 032 and 033 keep their
                                    ' text because Tags(3) and Tags(4) are empty, and 040 gets
                                    ' "X".
                                    Case "009"
                                        If Not ((Tags(0)).ToString.Trim = "") Then
                                            ' The untrimmed input is written, because Trim is used
                                            ' only for the blank test. A value such as " A " goes
                                            ' into the attribute with its spaces, as it does into
                                            ' the xdata.
                                            myAtRef.TextString = Tags(0)
                                        End If
                                    Case "030"
                                        If Not ((Tags(1)).ToString.Trim = "") Then
                                            myAtRef.TextString = Tags(1)
                                        End If
                                    Case "031"
                                        If Not ((Tags(2)).ToString.Trim = "") Then
                                            myAtRef.TextString = Tags(2)
                                        End If
                                    Case "032"
                                        If Not ((Tags(3)).ToString.Trim = "") Then
                                            myAtRef.TextString = Tags(3)
                                        End If
                                    Case "033"
                                        If Not ((Tags(4)).ToString.Trim = "") Then
                                            myAtRef.TextString = Tags(4)
                                        End If
                                    ' Tags(5) comes from part 6 of the bar text. An input with
                                    ' fewer than seven parts therefore leaves tag 040 unchanged.
                                    Case "040"
                                        If Not ((Tags(5)).ToString.Trim = "") Then
                                            myAtRef.TextString = Tags(5)
                                        End If
                                End Select
                                ' The reference goes back to read-only once its text is set,
                                ' before the next attribute is opened.
                                myAtRef.DowngradeOpen()
                            Next
                        End If
                        ' A new buffer is built for every symbol, and this one is released
                        ' once its xdata has been assigned.
                        rbfAttr.Dispose()
                    End If
                Next
                Trans.Commit()
            End Using

        Catch Ex_Circuit As Autodesk.AutoCAD.Runtime.Exception

            'grava error
            Me.LibraryError.CreateErrorGalravan(Err, "Ocorrência de erro : " & Ex_Circuit.Message, False, mVar_NameApplication, mVar_NameOwner, Me.mVar_NameClass, "LibraryCad003", False, "", "suporte@exemplo.example", Nothing)

            Dim rbfRetorno As New ResultBuffer(New TypedValue(LispDataType.Text, "False"))

        End Try
        ' Always returns Nothing, so the Lisp caller gets nil whether the update ran or an
        ' AutoCAD error was logged.
        Return Nothing

    End Function

#End Region

#End Region

End Class
