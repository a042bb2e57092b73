' Builds a two-row legend table in model space from caller-supplied layout values and text
' entries, styled from settings in IniApp.ini. The first text entry, cut at its first "|", becomes
' the centred title in row 0, and every later entry is stacked line by line in row 1. The table is
' placed at a picked point or at (10,10,0) and committed. It is then scaled by a queued AutoLISP
' scale command that finds it by its handle and uses USERR2 times USERR3 as the factor.
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.PlottingServices
Partial Public Class LibraryTable

    ''' <summary>
    ''' ArrayLayoutTabela is read by position, with index 2 giving the row height and index 3 the
    ''' width of the inserted column. ArrayInfoTexto must be enumerable and indexable, with element
    ''' 0 present.
    ''' </summary>
    Public Sub FormatarTabela_Legenda1(ByVal ArrayLayoutTabela As ArrayList, ByVal ArrayInfoTexto As Object)
        Dim db As Database = HostApplicationServices.WorkingDatabase
        Dim y As Double
        Dim x As Double = 0
        y = 0
        Dim strBorderColor As String
        ' Each setting read here may come back empty, and empty values are replaced by defaults
        ' further down before use.
        Dim strTitleForeColor As String = Galravan_GetCfg("Layout", "ForeColor_PrintRelatorio1_Titulo", GetAppInstall & "IniApp.ini")
        Dim strTitleBackColor As String = Galravan_GetCfg("Layout", "BackGroundColor_PrintRelatorio1_Titulo", GetAppInstall & "IniApp.ini")
        Dim strColumnWidth As String = Galravan_GetCfg("Layout", "LarguraColuna_PrintRelatorio1", GetAppInstall & "IniApp.ini")
        strBorderColor = Galravan_GetCfg("Layout", "BordaTabela_PrintRelatorio1", GetAppInstall & "IniApp.ini")
        With db
            Using tr As Transaction = .TransactionManager.StartTransaction
                Dim bt As BlockTable = CType(tr.GetObject(.BlockTableId, OpenMode.ForRead), BlockTable)
                Dim oid As ObjectId = bt.Item(BlockTableRecord.ModelSpace)
                Dim btr As BlockTableRecord = CType(tr.GetObject(oid, OpenMode.ForWrite), BlockTableRecord)
                Dim objtable As New Autodesk.AutoCAD.DatabaseServices.Table()
                Dim strTableLayer As String
                Dim Escala As Double
                Dim A As Double
                Dim a1 As Integer
                Dim R As Integer
                Dim C As Byte
                Dim NumColunas As Byte
                objtable.TableStyle = .Tablestyle
                R = 2
                C = 1
                a1 = 1
                A = ArrayLayoutTabela.Item(2) 'Altura de cada Linha
                Escala = ArrayLayoutTabela.Item(3)
                strTableLayer = ArrayLayoutTabela.Item(5)
                NumColunas = ArrayLayoutTabela.Item(6) 'Numero de Colunas
                ' x and y are both still 0 here, so two rows of height A are inserted at index 0
                ' and one column of width Escala at index 0.
                objtable.InsertRows(CInt(x), A, R)
                objtable.InsertColumns(CInt(y), Escala, a1)
                objtable.SetRowHeight(A)
                objtable.SetColumnWidth(Escala)
                ' An empty border setting falls back to ACI 7, and any other value must parse as a
                ' Short or CShort throws.
                If strBorderColor = "" Then strBorderColor = "7"
                Dim BorderColor As Color = Color.FromColorIndex(ColorMethod.ByAci, CShort(strBorderColor))
                With objtable.Cells.Borders.Left
                    .Color = BorderColor
                End With
                With objtable.Cells.Borders.Right
                    .Color = BorderColor
                End With
                With objtable.Cells.Borders.Top
                    .Color = BorderColor
                End With
                With objtable.Cells.Borders.Bottom
                    .Color = BorderColor
                End With
                x = x + 1
                With objtable.Cells.Item(0, 0)
                    ' Only the text before the first "|" of entry 0 is shown, so "Legenda|x" gives
                    ' the title "Legenda".
                    .TextString = (ArrayInfoTexto(0)).ToString.Split("|")(0).ToString
                End With
                With objtable.Cells.Item(0, 0)
                    .TextHeight = 1
                    .Alignment = CellAlignment.MiddleCenter
                End With
                ' Removes the column at index 1, so all content lives in column 0.
                objtable.DeleteColumns(1, 1)
                With objtable.Cells.Item(2, 0)
                    .TextHeight = 0.5
                End With
                Dim doc As Document = Core.Application.DocumentManager.MdiActiveDocument
                Dim ed As Editor = doc.Editor
                Dim textLen As Int16 = 0
                Dim pPtRes As PromptPointResult
                pPtRes = ed.GetPoint("\nSelecione o ponto de inserção da tabela : ")
                ' A cancelled or otherwise failed pick leaves the table at the fixed point
                ' (10,10,0).
                If pPtRes.Status = PromptStatus.OK Then
                    objtable.Position = pPtRes.Value
                Else
                    Dim ExtMax As Point3d = db.Extmax
                    Dim ExtMin As Point3d = db.Extmin
                    Dim yvalor As Double = (ExtMax.Y + ExtMin.Y) * 0.5
                    objtable.Position = New Point3d(10, 10, 0)
                End If
                With objtable.Cells.Item(1, 0)
                    .TextHeight = 1
                    .Alignment = CellAlignment.TopLeft
                End With
                ' textLen counts entries so that entry 0, already used as the title, is skipped.
                ' Each later entry is appended whole with a CRLF, so {"T|a","L1","L2"} puts "L1",
                ' CRLF, "L2", CRLF into row 1.
                For Each item As Object In ArrayInfoTexto
                    If textLen <> 0 Then
                        With objtable.Cells.Item(1, 0)
                            .TextString += item & vbCrLf
                        End With
                    End If
                    textLen = textLen + 1
                Next
                Dim TblMText As New MText
                Dim backangle As Double = 0
                Dim BackLenY As Double = 0
                Dim BackHeight As Double = 1.25
                ' These are the defaults for empty settings: ACI 7 title text, ACI 161 title
                ' background and a column width of 60.
                If strTitleForeColor = "" Then strTitleForeColor = "7"
                If strTitleBackColor = "" Then strTitleBackColor = "161"
                If strColumnWidth = "" Then strColumnWidth = "60"
                With objtable.Cells.Item(0, 0)
                    .ContentColor = Color.FromColorIndex(ColorMethod.ByAci, CShort(strTitleForeColor))
                    .BackgroundColor = Color.FromColorIndex(ColorMethod.ByAci, CShort(strTitleBackColor))
                End With
                ' The width string is converted implicitly to Double, so a non-numeric setting
                ' throws here.
                objtable.Columns.Item(0).Width = strColumnWidth
                Dim strlayer As String
                strlayer = Galravan_GetCfg("Layout", "PrintRelatorio", GetAppInstall & "IniApp.ini")
                ' The layer is only changed when the setting is non-empty.
                If Not strlayer = "" Then objtable.Layer = strlayer
                objtable.GenerateLayout()
                btr.AppendEntity(objtable)
                ' Registering the new table with the transaction after AppendEntity and before
                ' Commit is what makes it persist in the drawing.
                tr.AddNewlyCreatedDBObject(objtable, True)
                tr.Commit()
                System.Windows.Forms.Application.DoEvents()
                Dim scaleOnX As Double = 1
                Dim scaleOnY As Double = 1
                Dim scale As Double = 1
                ' The handle is read after the commit and is used to find the table again from
                ' LISP.
                Dim tHand As Handle = objtable.Handle
                Dim VbrString As String = tHand.ToString
                ' A non-numeric USERR2 or USERR3 leaves its factor at 1.
                If IsNumeric(Core.Application.GetSystemVariable("USERR2")) Then scaleOnX = CDbl(Core.Application.GetSystemVariable("USERR2"))
                If IsNumeric(Core.Application.GetSystemVariable("USERR3")) Then scaleOnY = CDbl(Core.Application.GetSystemVariable("USERR3"))
                scale = scaleOnX * scaleOnY
                ' A product of zero is replaced by 0.05, so USERR2 = 0 gives 0.05, while USERR2 =
                ' 2 and USERR3 = 0.5 give 1.
                If scale = 0 Then
                    scale = 0.05
                End If
                ' The command scales the entity found by handle about its own group-10 point, its
                ' insertion point. The invariant culture keeps the dot decimal separator that LISP
                ' parses, giving "0.05" rather than "0,05".
                Dim Comando As String = "(command ""scale"" (handent " & """" & VbrString & """) """" (cdr(assoc 10(entget(handent " & """" & VbrString & """)))) " & scale.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                ' The string is queued to the command line and runs after this method returns, not
                ' inside the transaction.
                doc.SendStringToExecute(Comando & vbCr, True, False, False)
            End Using
        End With
    End Sub

End Class
