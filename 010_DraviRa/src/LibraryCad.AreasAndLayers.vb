' Gathers points, distances and areas from the user or from AutoLISP arguments in the active
' drawing, and changes layers in that drawing. The point and distance helpers prompt through the
' active document's Editor and hand the value back to their caller. CalculateRectanguleArea is
' called from LISP: it reads a handle, points and an optional text flag, and returns a LISP list.
' When that flag asks for it, the function also fills the frm_Planos form. The layer routines lock
' the document, open the layer table in a transaction and commit, so they can also be called from
' outside a command.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Galravan.CadSolution.Table.Table
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors
Imports System.Data.OleDb
Imports System.Threading
Imports System.ComponentModel
Imports System.Diagnostics
Imports Autodesk.AutoCAD
Imports System.Reflection.Emit
Imports System.Management
Imports Galravan
Imports Galravan.Library.Db
Imports Application = Autodesk.AutoCAD.ApplicationServices.Core.Application

Partial Public Class LibraryCad
    Implements Autodesk.AutoCAD.Runtime.IExtensionApplication

    Public Function GetDistanceAreaTwoPoints(Texto As String, Optional MsgAlert As Boolean = True)

        ' Always works on whichever document is active when called, so a drawing switch between
        ' calls changes the target.
        Dim AcadDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim StDistance As Double, StPointInicial As Point3d
        Dim ed As Editor = AcadDoc.Editor
        Dim ptRes5 As PromptPointResult, ptRes6 As PromptPointResult
        Dim PromptPoint As PromptPointOptions
        Dim PromptPoint2 As PromptCornerOptions
        Dim rBufferFindObject As New ResultBuffer

        StDistance = 0
        AcadDoc.Editor.WriteMessage("Iniciando seleção dos pontos..." & vbLf)
        AcadDoc.Editor.WriteMessage(vbLf)

        PromptPoint = New PromptPointOptions("Selecione o primeiro ponto da área a ser selecionada: " & vbLf)
        PromptPoint.AllowNone = False
        ptRes5 = ed.GetPoint(PromptPoint)

        ' When the first pick is cancelled or empty, Exit Function leaves without reaching the
        ' alert, and the untyped function returns Nothing.
        If ptRes5.Status <> PromptStatus.OK Then
            Exit Function
        End If

        StPointInicial = ptRes5.Value
        ' GetCorner draws a rubber-band rectangle from the first point while the opposite corner
        ' is picked.
        PromptPoint2 = New PromptCornerOptions("Selecione o ponto final da área a ser selecionada: " & vbLf, StPointInicial)
        ptRes6 = ed.GetCorner(PromptPoint2)

        If StDistance = 0 And MsgAlert = True Then
            MsgBox("Distância inválida ou não selecionada corretamente no desenho !", MsgBoxStyle.Information, "Pontos inválidos")
        End If

        AcadDoc.Editor.WriteMessage("Ponto selecionado...")
        AcadDoc.Editor.WriteMessage("")

        Return StDistance
    End Function

    Public Function GetDistanceBetweenTwoPoints(Texto As String, Optional MsgAlert As Boolean = True)

        Dim AcadDoc As Document = Application.DocumentManager.MdiActiveDocument
        Dim StDistance As Double
        Dim Reply As PromptDoubleResult
        Dim rBufferFindObject As New ResultBuffer

        StDistance = 0
        AcadDoc.Editor.WriteMessage(vbLf)

        AcadDoc.Editor.WriteMessage(vbLf)

        ' An empty prompt text is replaced by the default message, so callers may pass "" to get
        ' the standard prompt.
        If Texto = "" Then Texto = "Clique no ponto inicial e ponto final da distância desejada: "

        ' GetDistance accepts either two picked points or a typed value, and gives back the
        ' distance between them.
        Reply = AcadDoc.Editor.GetDistance(vbLf & Texto)
        StDistance = Reply.Value

        ' Rounds to two decimals through a formatted string, so 12.3456 becomes 12.35, and any
        ' distance below 0.005 becomes 0 and raises the alert below.
        StDistance = FormatNumber(StDistance, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

        If StDistance = 0 And MsgAlert = True Then
            MsgBox("Distância inválida ou não selecionada corretamente no desenho !", MsgBoxStyle.Information, "Pontos inválidos")
        End If

        AcadDoc.Editor.WriteMessage(vbLf & "Ponto selecionado...")
        AcadDoc.Editor.WriteMessage(vbLf)

        Return StDistance
    End Function

    <LispFunction("CalculateRectanguleArea")>
    Public Function CalculateRectanguleArea(rbf As ResultBuffer) As ResultBuffer
        Dim rb As New ResultBuffer
        Try
            'Coloquei o retorno como como uma lista de string para facilitar o tratamento no VBA
            'Caso se pretenda usar isso para tratar outra coisa pode facilmente tratar com o ResultBuffer aqui

            If rbf Is Nothing Then
                Return Nothing
            End If

            If rbf.AsArray.Count <= 0 Then
                Return Nothing
            End If

            Dim Objeto As String = rbf.AsArray(0).Value.ToString
            Dim sUnMed As String = ""

            ' Only a last argument with type code 5005, the LISP text type, is read as the flag.
            ' Otherwise sUnMed stays empty and the form is not touched.
            If rbf.AsArray(rbf.AsArray.Count - 1).TypeCode = 5005 Then
                sUnMed = CStr(rbf.AsArray(rbf.AsArray.Count - 1).Value)
            End If

            ' The object found for the handle is not used further in this function.
            Dim obj As Entity = ObjectFromHandle(Objeto, Nothing)

            Dim itemIndex As Integer = 1, ptPrimeiro As Point3d, ptSegundo As Point3d,
            ptTerceiro As Point3d, ptQuarto As Point3d

            ' Only items with type code 10 are counted, in order. A fifth or later point also goes
            ' to ptQuarto, so the last point wins. Any point that is not supplied stays at the
            ' Point3d default, the origin.
            For Each item In rbf.AsArray()
                If item.TypeCode = 10 Then
                    Select Case itemIndex
                        Case 1
                            ptPrimeiro = item.Value
                        Case 2
                            ptSegundo = item.Value
                        Case 3
                            ptTerceiro = item.Value
                        Case Else
                            ptQuarto = item.Value
                    End Select

                    itemIndex += 1
                End If
            Next

            Dim dbaseL1 As Object, dbaseL2 As Object, ptbase As String

            ' The first point is taken as a corner, and the second and fourth points as its two
            ' neighbours. For (0,0),(4,0),(4,3),(0,3) this gives L1 = 4 and L2 = 3.
            dbaseL1 = ptPrimeiro.DistanceTo(ptSegundo)
            dbaseL2 = ptPrimeiro.DistanceTo(ptQuarto)

            ptbase = "T"

            If Math.Round(ptPrimeiro.X, 2) <> Math.Round(ptPrimeiro.X, 2) And Math.Round(ptPrimeiro.Y, 2) <> Math.Round(ptPrimeiro.Y, 2) Then
                ptbase = "F"
            End If

            ' The base corner starts at the first point. Each later point replaces it only when it
            ' is lower or equal on both X and Y. With (4,3),(0,3),(0,0),(4,0) the base becomes
            ' (0,3), then (0,0), and stays there because (4,0) has the larger X.
            Dim ptBaseInsert As Point3d = ptPrimeiro

            If ptSegundo.X <= ptBaseInsert.X And
            ptSegundo.Y <= ptBaseInsert.Y Then
                ptBaseInsert = ptSegundo
            End If

            If ptTerceiro.X <= ptBaseInsert.X And
                ptTerceiro.Y <= ptBaseInsert.Y Then
                ptBaseInsert = ptTerceiro
            End If

            If ptQuarto.X <= ptBaseInsert.X And
                ptQuarto.Y <= ptBaseInsert.Y Then
                ptBaseInsert = ptQuarto
            End If

            ' The project and drawing names are read from the application config file. Together
            ' they locate the drawing's own .cfg, which holds its unit setting.
            mVar_NameProjTactual = Galravan_GetCfg("AppData", "AENGEPROJ", Diretorio & My.Settings.File_Dratevio)
            mVar_NameDgwTactual = Galravan_GetCfg("AppData", "AENGEDWG", Diretorio & My.Settings.File_Dratevio)

            Dim sUnidadeMedida As String = Galravan_GetCfg("DRAWING", "UNIDADE_MEDIDA", Diretorio & mVar_NameProjTactual & "\" & mVar_NameDgwTactual & ".cfg")

            Dim sConvUnMed As Integer = 1

            ' The unit setting is compared without case. CM divides lengths by 100, MM divides by
            ' 1000, and any other value or an empty one leaves them unchanged. For example, 2500
            ' in MM shows as 2.50.
            Select Case sUnidadeMedida.ToLower
                Case "CM".ToLower
                    sConvUnMed = 100
                Case "MM".ToLower
                    sConvUnMed = 1000
                Case Else
                    sConvUnMed = 1
            End Select

            ' The unit division applies only to the form fields (L2 as length, L1 as width). The
            ' list returned to LISP keeps the drawing-unit values.
            If sUnMed.ToLower = "areaprot".ToLower Then
                If Not frm_Planos Is Nothing Then
                    Dim frmPlanos As frmPlanos = frm_Planos
                    frmPlanos.Visible = True
                    frmPlanos.txt_NUM_COMPR.Text = FormatNumber(dbaseL2 / sConvUnMed, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    frmPlanos.txt_NUM_LARG.Text = FormatNumber(dbaseL1 / sConvUnMed, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    frmPlanos.BringToFront()
                    ' SaveReg runs right after the fields are filled, so the form stores the new
                    ' values before the function returns to LISP.
                    frmPlanos.SaveReg(False)
                    frmPlanos = Nothing
                End If
            End If

            ' The result is built as a LISP list of (corner point, L2, L1), with both lengths
            ' rounded to two decimals.
            Dim newrb As New ResultBuffer
            With newrb
                .Add(New TypedValue(LispDataType.ListBegin))
                .Add(New TypedValue(LispDataType.Point3d, ptBaseInsert))
                .Add(New TypedValue(LispDataType.Double, FormatNumber(dbaseL2, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)))
                .Add(New TypedValue(LispDataType.Double, FormatNumber(dbaseL1, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)))
                .Add(New TypedValue(LispDataType.ListEnd))
            End With

            Return newrb

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            MsgBox("Ocorrência de restrição de seleção - area de visualização - " & ex.Message, MsgBoxStyle.Information, "Restrição de seleção")
            Return Nothing
        End Try
    End Function

    <CommandMethod("CalculateDefinedArea")>
    Public Sub CalculateDefinedArea()

        Dim doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim pts As New Point2dCollection

        Dim pointOptions As New PromptPointOptions("")
        pointOptions.Message = vbLf & "Specify first point: "

        Dim pointResult As PromptPointResult = doc.Editor.GetPoint(pointOptions)

        pts.Add(New Point2d(pointResult.Value.X, pointResult.Value.Y))

        If pointResult.Status = PromptStatus.Cancel Then
            Exit Sub
        End If

        Dim pointIndex As Integer
        For pointIndex = 1 To 4
            Select Case pointIndex
                Case 1
                    pointOptions.Message = vbLf & "Specify second point: "
                Case 2
                    pointOptions.Message = vbLf & "Specify third point: "
                Case 3
                    pointOptions.Message = vbLf & "Specify fourth point: "
                Case 4
                    pointOptions.Message = vbLf & "Specify fifth point: "
            End Select

            ' The base point is the last picked point, so each prompt's rubber band starts where
            ' the previous pick ended.
            pointOptions.UseBasePoint = True
            pointOptions.BasePoint = pointResult.Value
            pointResult = doc.Editor.GetPoint(pointOptions)
            pts.Add(New Point2d(pointResult.Value.X, pointResult.Value.Y))

            '04/10/2013 - restrição ao processar a opção "enter" sem validação

            If pointResult.Status = PromptStatus.Cancel Then
                Exit Sub
            End If

        Next

        Dim pLine As New Polyline()
        Try

            ' Vertices are added with zero bulge and widths, so all five edges are straight.
            ' Closing the polyline adds the edge from the fifth point back to the first before
            ' Area is read.
            pLine.AddVertexAt(0, pts(0), 0.0, 0.0, 0.0)
            pLine.AddVertexAt(1, pts(1), 0.0, 0.0, 0.0)
            pLine.AddVertexAt(2, pts(2), 0.0, 0.0, 0.0)
            pLine.AddVertexAt(3, pts(3), 0.0, 0.0, 0.0)
            pLine.AddVertexAt(4, pts(4), 0.0, 0.0, 0.0)
            pLine.Closed = True

            Application.ShowAlertDialog("Area of polyline: " & pLine.Area.ToString())

        Finally
            If Not pLine Is Nothing Then
                pLine.Dispose()
            End If
        End Try
    End Sub

    <CommandMethod("CriaArco", "cra3p", CommandFlags.UsePickSet Or CommandFlags.Redraw)>
    Public Sub CreateArcByThreePoints()
        ' OSMODE is set to 0 so object snaps cannot move the picked points. Every exit path, the
        ' three early returns, a failed arc construction and the Finally, puts the saved value back.
        Dim editorOsmodeValue As Short = Application.GetSystemVariable("osmode")
        Application.SetSystemVariable("osmode", 0)

        Dim acadApp As Document = Application.DocumentManager.MdiActiveDocument
        Dim edAd As Editor = acadApp.Editor
        Dim dbCurDwg As Database = acadApp.Database

        Dim ppo As PromptPointOptions = New PromptPointOptions(vbLf & "First point: ")
        Dim ppr As PromptPointResult = edAd.GetPoint(ppo)
        If (ppr.Status <> PromptStatus.OK) Then
            Application.SetSystemVariable("osmode", editorOsmodeValue)
            Return
        End If

        Dim p1 As Point3d = ppr.Value
        ppo = New PromptPointOptions(vbLf & "Second point: ")
        ppr = edAd.GetPoint(ppo)
        If (ppr.Status <> PromptStatus.OK) Then
            Application.SetSystemVariable("osmode", editorOsmodeValue)
            Return
        End If

        Dim p2 As Point3d = ppr.Value
        ppo = New PromptPointOptions(vbLf & "Third point: ")
        ppr = edAd.GetPoint(ppo)
        If (ppr.Status <> PromptStatus.OK) Then
            Application.SetSystemVariable("osmode", editorOsmodeValue)
            Return
        End If

        Dim p3 As Point3d = ppr.Value
        Dim pArc As Arc = Nothing
        Try
            ' The CircularArc3d constructor fits the arc through the three points in order. The
            ' catch below restores OSMODE and rethrows, for example when the points are collinear.
            Dim carc As CircularArc3d = New CircularArc3d(p1, p2, p3)

            Dim c1 As Point3d = carc.Center
            Dim n1 As Vector3d = carc.Normal
            Dim x1 As Vector3d = carc.ReferenceVector
            Dim p As Plane = New Plane(c1, n1)
            ' CircularArc3d angles are measured from its reference vector, while an Arc entity
            ' measures them from its plane's X axis. Adding the reference vector's angle on that
            ' plane converts the start and end angles, so the entity matches the picked points.
            Dim angle As Double = x1.AngleOnPlane(p)
            pArc = New Arc(c1, n1, carc.Radius, carc.StartAngle + angle, carc.EndAngle + angle)
            pArc.SetDatabaseDefaults()
            carc.Dispose()
        Catch
            Application.SetSystemVariable("osmode", editorOsmodeValue)
            Throw
        End Try

        Using tr As Transaction = dbCurDwg.TransactionManager.StartTransaction
            Try
                ' CurrentSpaceId puts the arc in whichever space is active, model or a layout.
                Dim btr As BlockTableRecord = tr.GetObject(dbCurDwg.CurrentSpaceId, OpenMode.ForWrite)
                btr.AppendEntity(pArc)
                tr.AddNewlyCreatedDBObject(pArc, True)
                tr.Commit()
            Catch ex As Autodesk.AutoCAD.Runtime.Exception
                edAd.WriteMessage((ex.Message + ("" & vbLf & ex.StackTrace)))
            Finally
                Application.SetSystemVariable("osmode", editorOsmodeValue)
            End Try
        End Using
    End Sub

    Public Function ExecuteCommandLisp(Comm As String)
        Rem Executa o comando sem emitir mensagens ao usuario
        Dim VarTmp

        Rem Define a flag para saber o documento corrente e ler o conteudo
        Dim acadApp As Document = Application.DocumentManager.MdiActiveDocument
        Dim LibVBA As New LibraryVBA

        'Ativa o comando para setar a configuração de leitura das linhas de comando
        VarTmp = Application.GetSystemVariable("CmdEcho")
        LibVBA.SetCmdEcho(0)

        ' The arguments activate the document, do not wrap up an inactive document and do not echo
        ' the string.
        acadApp.SendStringToExecute(Comm & vbCr, True, False, False)
        ' CMDECHO is set back by a string queued after the command, as the command runs only later.
        acadApp.SendStringToExecute("(setvar ""CMDECHO"" " & CStr(VarTmp) & ")" & vbCr, True, False, False)

        LibVBA = Nothing

        ' DoEvents lets pending Windows messages be processed before control returns to the
        ' caller.
        System.Windows.Forms.Application.DoEvents()

        Return True

    End Function

    ''' <summary>
    ''' Creates the layer with the given ACI colour if it does not exist. If it exists, the colour
    ''' changes only when UpdateColor is True, and otherwise the layer is left as it is.
    ''' </summary>
    Public Sub CreateAndAssignALayer(sLayerName As String, ColorIndex As Short, Optional ByVal UpdateColor As Boolean = False)
        'Obtém o documento e a instância ativas
        Dim Doc As Document = Application.DocumentManager.MdiActiveDocument
        Dim db As Database = Doc.Database

        Dim LayerTableRecord As LayerTableRecord

        ' The explicit lock lets the change be made when the call does not come from a command
        ' context, such as from a form. The Finally block releases it even when the transaction
        ' throws.
        Dim Lock As DocumentLock = Doc.LockDocument()
        Try

            'Inicia a rotina para criar o layer
            Using tr As Transaction = db.TransactionManager.StartTransaction
                Dim lt As LayerTable = tr.GetObject(db.LayerTableId, OpenMode.ForWrite)

                'Não cria o layer cáso já exista
                If Not lt.Has(sLayerName) Then
                    Using ltr As New LayerTableRecord
                        ltr.Color = Color.FromColorIndex(ColorMethod.ByAci, ColorIndex)
                        ltr.Name = sLayerName
                        lt.UpgradeOpen()
                        lt.Add(ltr)
                        tr.AddNewlyCreatedDBObject(ltr, True)
                    End Using
                Else
                    If UpdateColor = True Then
                        ' lt(sLayerName) gives the ObjectId of the existing record, which is
                        ' opened for write only to change its colour.
                        LayerTableRecord = TryCast(tr.GetObject(lt(sLayerName), OpenMode.ForWrite), LayerTableRecord)
                        LayerTableRecord.Color = Color.FromColorIndex(ColorMethod.ByAci, ColorIndex)
                    End If
                End If

                tr.Commit()
                tr.Dispose()
            End Using

        Finally
            If Not Lock Is Nothing Then Lock.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Turns the named layer off when SetOff is True and on when False. It returns True after the
    ''' commit, and False once an AutoCAD runtime exception has been logged.
    ''' </summary>
    Function ACAD_SetLayerOnOff(ByVal SetOff As Boolean, SLayerName As String) As Boolean 'Close = True / ON = False
        Try

            'Obtém o documento e a instância ativas
            Dim Doc As Document = Application.DocumentManager.MdiActiveDocument
            Dim db As Database = Doc.Database
            Using Lock As DocumentLock = Doc.LockDocument()
                Dim LayerTableRecord As LayerTableRecord

                Using tr As Transaction = db.TransactionManager.StartTransaction
                    Dim lt As LayerTable = tr.GetObject(db.LayerTableId, OpenMode.ForRead)

                    ' Indexing the layer table with a name it does not hold throws an AutoCAD
                    ' runtime exception, so a missing layer ends in the Catch and a False result.
                    LayerTableRecord = tr.GetObject(lt(SLayerName), OpenMode.ForWrite)

                    LayerTableRecord.IsOff = SetOff

                    tr.Commit()
                End Using
            End Using

            Return True
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' The error is logged with code LibraryCad035, the same code ACAD_SetLayerLocked uses,
            ' so the two callers cannot be told apart by that code.
            LibraryError.CreateErrorGalravan(ex, "Restrição ao setar o estado do layer para visualização - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad035", False, "", "support@vendor.example", Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Locks the named layer when SetOff is True and unlocks it when False. Like
    ''' ACAD_SetLayerOnOff, it returns True on commit and False after logging an AutoCAD runtime
    ''' exception.
    ''' </summary>
    Function ACAD_SetLayerLocked(ByVal SetOff As Boolean, SLayerName As String) As Boolean
        Try
            'SetOff = True / On = False
            'Obtém o documento e a instância ativas
            Dim Doc As Document = Application.DocumentManager.MdiActiveDocument
            Dim db As Database = Doc.Database
            Using Lock As DocumentLock = Doc.LockDocument()
                Dim LayerTableRecord As LayerTableRecord

                Using tr As Transaction = db.TransactionManager.StartTransaction
                    Dim lt As LayerTable = tr.GetObject(db.LayerTableId, OpenMode.ForRead)

                    ' A missing layer name throws at the table indexer before the null check below
                    ' is reached, so that case reports False through the Catch.
                    LayerTableRecord = tr.GetObject(lt(SLayerName), OpenMode.ForWrite)

                    If Not LayerTableRecord Is Nothing Then
                        LayerTableRecord.IsLocked = SetOff
                    End If

                    tr.Commit()
                End Using
            End Using

            Return True
        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao setar o estado do layer para visualização - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryCad035", False, "", "support@vendor.example", Nothing)
            Return False
        End Try
    End Function


End Class
