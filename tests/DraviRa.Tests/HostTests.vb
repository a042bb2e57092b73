Imports System.IO
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports Xunit
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports AutoCADHost

''' <summary>
''' The plug-in's jobs run as the CAD runs them: DraviRa NETLOADed by the host, its Lisp functions
''' and commands dispatched from input lines, the drawing and the files read back.
''' </summary>
Public Class HostTests

    ''' <summary>
    ''' Folder holding the test assembly, used as the program folder: the plug-in, the APower
    ''' database, Dratevio.cfg and the files the jobs write are all looked up or read back here.
    ''' </summary>
    Private Shared ReadOnly Pasta As String = Path.GetDirectoryName(GetType(HostTests).Assembly.Location)

    ''' <summary>
    ''' A shared constructor runs once, before the first test of the class touches it, so the
    ''' plug-in is NETLOADed a single time and every test after that dispatches into the same loaded
    ''' assembly.
    ''' </summary>
    Shared Sub New()
        Host.NetLoad(Path.Combine(Pasta, "DraviRa.dll"))
    End Sub

    ''' <summary>Runs the lines while every modal window that opens is read (title and texts) and cancelled.</summary>
    Private Shared Function RunClosingWindows(ByVal Titulos As List(Of String), ParamArray lines() As String) As String
        ' Cancel is the answer for every window, so any dialog the job opens ends as if the user
        ' dismissed it.
        Return RunAnsweringWindows(Titulos, DialogResult.Cancel, lines)
    End Function

    ''' <summary>Runs the lines while every modal window that opens is read and closed with the answer given.</summary>
    Private Shared Function RunAnsweringWindows(ByVal Titulos As List(Of String), ByVal Resposta As DialogResult, ParamArray lines() As String) As String
        ' Host.Run blocks while a job shows a dialog, but the dialog's own message loop still
        ' raises Application.Idle. That is when this handler gets to read and close the window.
        Dim AoOcioso As EventHandler =
            Sub(s, e)
                ' The open forms are copied to a list first, so closing one inside the loop does
                ' not change the collection being enumerated.
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    ' Only visible modal windows are answered; modeless palettes and hidden forms
                    ' stay open.
                    If f.Visible AndAlso f.Modal Then
                        ' Each window is recorded as "title|text|text…", using the texts of its
                        ' top-level controls only. Tests match on "title|" so that a longer title
                        ' starting with the same words does not count.
                        Titulos.Add(f.Text & "|" & String.Join("|", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                        ' Setting DialogResult is what ShowDialog returns to the job, so the code
                        ' path taken is the one for that answer.
                        f.DialogResult = Resposta
                        f.Close()
                    End If
                Next
            End Sub
        ' Attached only for the duration of this run and detached in Finally, even when Host.Run
        ' throws, so a later test is never answered by a stale handler.
        AddHandler Application.Idle, AoOcioso
        Try
            ' Returns the text the host echoed while running the lines, which the tests search for
            ' results and entity messages.
            Return Host.Run(lines)
        Finally
            RemoveHandler Application.Idle, AoOcioso
        End Try
    End Function

    ''' <summary>Runs SQL on the program's APower database.</summary>
    Private Shared Sub Banco(ParamArray Sqls() As String)
        ' Each call opens its own connection to APower.mdb beside the assembly and closes it at
        ' the end of the Using.
        Using Conn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Pasta, "APower.mdb"))
            Conn.Open()
            ' Statements run in the order given, each on its own and without a transaction, so if
            ' one fails the earlier ones stay applied.
            For Each Sql As String In Sqls
                Using Cmd As New OleDbCommand(Sql, Conn)
                    Cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ReturnPath_Install_GivesTheProgramFolder()
        ' A Lisp expression sent as an input line. Its return value appears in the output as Lisp
        ' text.
        Dim Saida As String = Host.Run("(ReturnPath_Install)")

        ' The leading quote makes the match require a Lisp string that begins with the program
        ' folder.
        Assert.Contains("""" & Pasta, Saida)
    End Sub

    <Fact>
    Public Sub MenuDialog_IsRefused_WhenNoLicenceIsRegistered()
        Dim Janelas As New List(Of String)

        Dim Saida As String = RunClosingWindows(Janelas, "(Load_Apwrcon)")

        ' The licence check shows its own window, and the result is nil.
        Assert.Contains(Janelas, Function(j) j.StartsWith("Software nao válidado|"))
        ' The Concession menu dialog must never come up.
        Assert.DoesNotContain(Janelas, Function(j) j.StartsWith("Concession"))
        Assert.Contains("nil", Saida)
    End Sub

    <Fact>
    Public Sub Load_ApwrPrjMg_OpensTheProjectManagerUpToItsDoModalReturn()
        Dim Janelas As New List(Of String)

        Dim Saida As String = RunClosingWindows(Janelas, "(Load_ApwrPrjMg)")

        ' Exactly one modal window, the project manager, opens. Cancelling it ends its DoModal and
        ' the function returns nil.
        Assert.Equal(1, Janelas.Count)
        Assert.Contains("nil", Saida)
    End Sub

    <Fact>
    Public Sub EstiloTexto_OpensTheTextStyleForm()
        Dim Janelas As New List(Of String)

        ' A command name rather than a Lisp call, so it is dispatched as a command.
        RunClosingWindows(Janelas, "EstiloTexto")

        Assert.Equal(1, Janelas.Count)
    End Sub

    <Fact>
    Public Sub IniciarAutoPOWER_StopsBehindTheLicenceCheck()
        Dim Janelas As New List(Of String)

        Dim Saida As String = RunClosingWindows(Janelas, "IniciarAutoPOWER")

        ' With no licence registered the serial-number dialog is shown; closed, the load stops
        ' before the framework table is NETLOADed.
        Assert.Contains(Janelas, Function(j) j.StartsWith("Cadastro de número de série"))
        Assert.DoesNotContain("NETLOAD", Saida)
    End Sub

    <Fact>
    Public Sub CircuitoAuto_CreateTree_WalksEveryConduitOfTheCircuitOnce()
        ' Panel Q1 feeds conduits A1 and A2; the object at the end of A2 feeds A3. Each call
        ' reports the object reached and returns the next pending branch (from, conduit, key).
        Dim Saida As String = Host.Run(
            "(CircuitoAuto_CreateTree ""0"" ""Q1"" ""C1"" ""T"" ""N|"" ""A1|C1"" ""A2|C1"")",
            "(CircuitoAuto_CreateTree ""2"" ""L2"" ""C1"" ""N"" ""N|"" ""A3|C1"")",
            "(CircuitoAuto_CreateTree ""2.1"" ""L3"" ""C1"" ""N"" ""N|"")",
            "(CircuitoAuto_CreateTree ""1"" ""L1"" ""C1"" ""N"" ""N|"")")

        ' Only the output lines that start with "(" are the lists returned by the calls; echoed
        ' input and messages are dropped.
        Dim Ramos As String() = Saida.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) l.StartsWith("(")).ToArray()
        ' Trace: Q1 lists A1 and A2 and hands back A2 first, with key "2". L2 at the end of A2
        ' adds A3 and returns it with key "2.1". L3 adds nothing, so the pending A1 comes back
        ' with key "1". Once L1 is reached, nothing is left and the call returns F F F.
        Assert.Equal({"(""Q1"" ""A2"" ""2"")", "(""L2"" ""A3"" ""2.1"")", "(""Q1"" ""A1"" ""1"")", "(""F"" ""F"" ""F"")"}, Ramos)
    End Sub

    <Fact>
    Public Sub CriaArco_DrawsTheArcThroughThreePickedPoints()
        ' The three input lines after the command answer its three point prompts.
        Dim Saida As String = Host.Run("cra3p", "0,0", "10,10", "20,0")

        Dim Ms As BlockTableRecord = SymbolUtilityServices.GetBlockModelSpaceId(Host.ActiveDocument.Database).GetObject(OpenMode.ForRead)
        ' Entities are appended in order, so the last arc in model space is the one this run drew,
        ' even if earlier tests left arcs behind.
        Dim Arco As Arc = Ms.Cast(Of ObjectId)().Select(Function(i) i.GetObject(OpenMode.ForRead)).OfType(Of Arc)().Last()
        Assert.Contains("+ Arc", Saida)
        ' The circle through (0,0), (10,10) and (20,0) has its centre at (10,0), and each point
        ' lies at distance 10 from it.
        Assert.Equal(10, Arco.Radius, 6)
        Assert.Equal(New Autodesk.AutoCAD.Geometry.Point3d(10, 0, 0), Arco.Center)
    End Sub

    <Fact>
    Public Sub ReturnData_GalravanDt_WritesTheSymbolsOfTheCodeToTheExchangeFile()
        Dim Arquivo As String = Path.Combine(Pasta, "GalravanDt.dll")
        ' The stale file is removed first so the lines read below can only come from this run.
        If File.Exists(Arquivo) Then File.Delete(Arquivo)
        ' Throwaway class 9901 and symbol 990001 are removed in Finally, even if the job throws.
        Banco("INSERT INTO AeleClas (CodClas, ClasDes) VALUES ('9901', 'Tomada teste')",
              "INSERT INTO AeleBase (CodEle, CodClas, EleLeg, EleNome) VALUES ('990001', '9901', 'TUG 100VA', 'TOM01')")
        Try
            Host.Run("(ReturnData_GalravanDt ""990001"")")
        Finally
            Banco("DELETE FROM AeleBase WHERE CodEle = '990001'", "DELETE FROM AeleClas WHERE CodClas = '9901'")
        End Try

        ' The file is read in the system's default ANSI code page.
        Dim Linhas As String() = File.ReadAllLines(Arquivo, System.Text.Encoding.Default)
        Assert.Equal("CODSYMB||CLASSE|DESCR|??????|DWGFILE", Linhas(0))
        ' Fields in order are symbol code, class, class description (ClasDes), legend (EleLeg),
        ' name (EleNome), and the name with ".dwg" appended.
        Assert.Equal("990001|9901|Tomada teste|TUG 100VA|TOM01|TOM01.dwg", Linhas(1))
    End Sub

    ''' <summary>
    ''' Draws what the conduit and symbol commands leave in the drawing: a socket block (class 9911, its
    ''' height in the field Altura) and, in a group, a 5000-long conduit polyline of class 9910 from the
    ''' socket, 3000 high, carrying circuit C1 of panel Q1; the classes' fields are registered.
    ''' </summary>
    Private Shared Function DesenhaTubulacao(Optional ByVal NomeGrupo As String = "AENGETUB", Optional ByVal Altura As String = "3000", Optional ByVal ObjInicial As String = Nothing) As Handle
        ' Earlier rows are deleted so repeated calls leave one field list per class. The five
        ' names for 9910 match, in order, the five values after the code in the group's XData; the
        ' single name for 9911 matches the socket's one value, 300.
        Banco("DELETE FROM ApwrPropClas WHERE CodClas IN ('9910', '9911')",
              "INSERT INTO ApwrPropClas (CodClas, Des_Field) VALUES ('9910', 'Quadro|CompV|ObjInicial|ObjFinal|Circuitos')",
              "INSERT INTO ApwrPropClas (CodClas, Des_Field) VALUES ('9911', 'Altura')")
        ' Everything is drawn into whichever document is active when the helper is called.
        Dim Db As Database = Host.ActiveDocument.Database
        Using Tr As Transaction = Db.TransactionManager.StartTransaction()
            Dim Bt As BlockTable = Tr.GetObject(Db.BlockTableId, OpenMode.ForWrite)
            Dim Ms As BlockTableRecord = Tr.GetObject(SymbolUtilityServices.GetBlockModelSpaceId(Db), OpenMode.ForWrite)
            ' A fresh Guid in the name keeps block definitions from colliding when the helper runs
            ' several times in one drawing.
            Dim Bloco As New BlockTableRecord With {.Name = "TOM" & Guid.NewGuid.ToString("N")}
            Dim Tomada As New BlockReference(New Point3d(0, 0, 0), Bt.Add(Bloco))
            Tr.AddNewlyCreatedDBObject(Bloco, True)
            Ms.AppendEntity(Tomada)
            Tr.AddNewlyCreatedDBObject(Tomada, True)
            ' XData layout: the application name, then class 9911, code 990011 and the height
            ' value 300.
            Tomada.XData = New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "9911"), New TypedValue(1000, "990011"), New TypedValue(1000, "300"))
            Dim Tubo As New Polyline()
            ' Both vertices lie at Z 0: the conduit starts at the socket's insertion point and
            ' ends 5000 units along X.
            Tubo.AddVertexAt(0, New Point2d(0, 0), 0, 0, 0)
            Tubo.AddVertexAt(1, New Point2d(5000, 0), 0, 0, 0)
            Tubo.Layer = "0"
            Ms.AppendEntity(Tubo)
            Tr.AddNewlyCreatedDBObject(Tubo, True)
            Dim Grupo As New Group("", True)
            ' The group is keyed by the name prefix plus the polyline's handle, which is why the
            ' polyline is added first. The rise/fall test passes "GALRAVANTUB" here, the name the
            ' list looks for.
            CType(Tr.GetObject(Db.GroupDictionaryId, OpenMode.ForWrite), DBDictionary).SetAt(NomeGrupo & Tubo.Handle.ToString, Grupo)
            Tr.AddNewlyCreatedDBObject(Grupo, True)
            ' Appending is done once the group belongs to the dictionary and the transaction.
            Grupo.Append(Tubo.ObjectId)
            ' The values are panel Q1, the height, the start object, "0" and the circuit text.
            ' Without an explicit start object, the socket's handle is used, so the conduit starts
            ' at the socket.
            Grupo.XData = New ResultBuffer(New TypedValue(1001, "APWR"), New TypedValue(1000, "9910"), New TypedValue(1000, "990010"), New TypedValue(1000, "Q1"),
                                           New TypedValue(1000, Altura), New TypedValue(1000, If(ObjInicial, Tomada.Handle.ToString)), New TypedValue(1000, "0"), New TypedValue(1000, "{C1@2F1N1T0R}"))
            Tr.Commit()
            ' The socket's handle is returned so callers can open the block again through
            ' Database.GetObjectId.
            Return Tomada.Handle
        End Using
    End Function

    ''' <summary>Runs the code with project PLMAT (Id 9, drawing D1) current, as the program's Dratevio.cfg names it.</summary>
    Private Shared Sub EmProjeto(ByVal Codigo As Action)
        Dim Cfg As String = Path.Combine(Pasta, "Dratevio.cfg")
        ' The current cfg text is kept and written back in Finally, so the project switch lasts
        ' only while the code runs.
        Dim CfgAntes As String = File.ReadAllText(Cfg)
        ' This is where ApwrLMat.txt and D1.cfg are read and written. CreateDirectory does nothing
        ' if the folder already exists.
        Directory.CreateDirectory(Path.Combine(Pasta, "PLMAT"))
        ' Names project PLMAT, drawing D1 and project id 9 under [AppData]. Database rows keyed Id
        ' 9 in other tests belong to this project.
        File.WriteAllText(Cfg, "[AppData]" & vbCrLf & "AENGEPROJ=PLMAT" & vbCrLf & "AENGEDWG=D1" & vbCrLf & "AENGEPROJID=9" & vbCrLf)
        Try
            Codigo()
        Finally
            File.WriteAllText(Cfg, CfgAntes)
        End Try
    End Sub

    <Fact>
    Public Sub Load_ApwrLMat_Retorno_WritesTheDrawingsMaterialsForTheMaterialList()
        EmProjeto(Sub()
                      DesenhaTubulacao()
                      Host.Run("(Load_ApwrLMat_Retorno)")
                  End Sub)
        Banco("DELETE FROM ApwrPropClas WHERE CodClas IN ('9910', '9911')")

        ' The lines are read by the material list (APWRMAT) as code|class|side A|side B|section|
        ' conductors|type|quantity|field1|field2.
        Dim Linhas As String() = File.ReadAllLines(Path.Combine(Pasta, "PLMAT", "ApwrLMat.txt"))
        ' The socket counts as 1 unit and the 5000-long conduit as 5000, both in the eighth field,
        ' quantity.
        Assert.Contains("990011|9911||||||1||", Linhas)
        Assert.Contains("990010|9910||||||5000||", Linhas)
    End Sub

    ''' <summary>
    ''' Case one: both conduits are 3000 high and start at the socket, which is 300 high. Each rises
    ''' 2700 mm and falls 3000 mm, giving 5.7 m, and 11.4 m for the two. Case two: the first conduit
    ''' has height "0" and start "0", so only the second conduit's 5.7 m remains.
    ''' </summary>
    <Theory>
    <InlineData("3000", Nothing, 2 * 5.7)>
    <InlineData("0", "0", 5.7)>
    Public Sub Load_ApwrLMat_SubidaDescida_SumsTheRisesOfTheConduitsOfOneKindInOneRow(ByVal PrimeiraAltura As String, ByVal PrimeiroInicio As String, ByVal Soma As Double)
        ' A drawing of its own holding two conduits, their groups named as the rise/fall list looks for them,
        ' drawn in millimetres (as the settings' Desenho page writes it), under Brazilian settings.
        Dim Antes As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument
        ' The caller's culture and drawing are saved here and restored in Finally, so later tests
        ' run under the previous settings.
        Dim Cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.Add("")
        ' pt-BR uses a comma as the decimal separator, so the job's number handling runs under
        ' that convention.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        Dim Lista As New DataTable
        Try
            EmProjeto(Sub()
                          ' Drawing D1's settings declare millimetres. The file is deleted in
                          ' Finally.
                          File.WriteAllText(Path.Combine(Pasta, "PLMAT", "D1.cfg"), "[DRAWING]" & vbCrLf & "UNIDADE_MEDIDA=MM" & vbCrLf)
                          DesenhaTubulacao("GALRAVANTUB", PrimeiraAltura, PrimeiroInicio)
                          DesenhaTubulacao("GALRAVANTUB")
                          ' Old rows for code 990010 are cleared, so the single row asserted below
                          ' comes from this run.
                          Banco("DELETE FROM ApwrLMat WHERE BomCodEle = '990010'")
                          Host.Run("(Load_ApwrLMat_SubidaDescida)")
                      End Sub)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Cultura
            File.Delete(Path.Combine(Pasta, "PLMAT", "D1.cfg"))
            Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument = Antes
        End Try
        ' Read after Finally has run, once the culture and the active document are back.
        Using Da As New OleDbDataAdapter("SELECT * FROM ApwrLMat WHERE BomCodEle = '990010'", "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Path.Combine(Pasta, "APower.mdb"))
            Da.Fill(Lista)
        End Using
        Banco("DELETE FROM ApwrPropClas WHERE CodClas IN ('9910', '9911')", "DELETE FROM ApwrLMat WHERE BomCodEle = '990010'")

        ' Each conduit 3000 high rises 3000 - 300 mm from the socket and falls 3000 mm at its open end: 5,7 m
        ' each, one row for the kind. A first conduit on the floor with no start object adds nothing.
        Dim Linha As DataRow = Lista.Rows.Cast(Of DataRow).Single()
        ' The origin column holds the drawing name D1 from the cfg; the code and class are the
        ' conduit's.
        Assert.Equal({"D1", "990010", "9910"}, {CStr(Linha("BOMORIGEM")), CStr(Linha("BOMCODELE")), CStr(Linha("BOMCODCLAS"))})
        Assert.Equal(Soma, CDbl(Linha("BOMQUANT")), 6)
    End Sub

    <Fact>
    Public Sub Ver3dTubVert_DrawsTheRiseFromTheSocketToTheConduitHeight()
        DesenhaTubulacao()

        ' Ver3dTubVert reads the socket's height (300) and the conduit group's height (3000).
        Dim Saida As String = Host.Run("Ver3dTubVert")
        Banco("DELETE FROM ApwrPropClas WHERE CodClas IN ('9910', '9911')")

        Dim Ms As BlockTableRecord = SymbolUtilityServices.GetBlockModelSpaceId(Host.ActiveDocument.Database).GetObject(OpenMode.ForRead)
        Dim Linhas As IEnumerable(Of Line) = Ms.Cast(Of ObjectId)().Select(Function(i) i.GetObject(OpenMode.ForRead)).OfType(Of Line)()
        Assert.Contains("+ Line", Saida)
        ' The rise is vertical, at the socket's point (0,0), from Z 300 up to Z 3000.
        Assert.Contains(Linhas, Function(l) l.StartPoint = New Point3d(0, 0, 300) AndAlso l.EndPoint = New Point3d(0, 0, 3000))
    End Sub

    <Fact>
    Public Sub Ver3d_Ver3dTub_RaiseTheSocketAndTheConduitToTheirOwnHeights()
        Dim Tomada As Handle = DesenhaTubulacao()

        ' Both commands run in one session. Ver3d handles the socket block and Ver3dTub handles
        ' the conduit polyline.
        Host.Run("Ver3d", "Ver3dTub")
        Banco("DELETE FROM ApwrPropClas WHERE CodClas IN ('9910', '9911')")

        Dim Db As Database = Host.ActiveDocument.Database
        Dim Ms As BlockTableRecord = SymbolUtilityServices.GetBlockModelSpaceId(Db).GetObject(OpenMode.ForRead)
        ' The socket is found again by the handle DesenhaTubulacao returned, and its Z now equals
        ' its height field.
        Assert.Equal(300.0, CType(Db.GetObjectId(False, Tomada, 0).GetObject(OpenMode.ForRead), BlockReference).Position.Z)
        ' The last polyline is the conduit just drawn, and its elevation is the group's height.
        Assert.Equal(3000.0, Ms.Cast(Of ObjectId)().Select(Function(i) i.GetObject(OpenMode.ForRead)).OfType(Of Polyline)().Last().Elevation)
    End Sub

    <Fact>
    Public Sub ValidateQtdCaptor_Spda_StopsTheAirTerminalsWhenTheUserRefuses()
        Dim Janelas As New List(Of String)

        ' Every window is answered No, as a refusal to insert.
        Dim Saida As String = RunAnsweringWindows(Janelas, DialogResult.No, "(ValidateQtdCaptor_Spda ""5"" ""4"")")

        Assert.Contains(Janelas, Function(j) j.StartsWith("Confirmação de inserção|"))
        ' The refusal is reported to Lisp as the string "F".
        Assert.Contains("""F""", Saida)
    End Sub

    <Fact>
    Public Sub DeleteObject_CaptorArea_ErasesTheProtectionAreasOfTheAirTerminalsOnly()
        ' The protection area drawn around an air terminal (a circle with the SPDA XData) and another circle.
        Dim Area, Outro As Circle
        Dim Db As Database = Host.ActiveDocument.Database
        Using Tr As Transaction = Db.TransactionManager.StartTransaction()
            Dim Ms As BlockTableRecord = Tr.GetObject(SymbolUtilityServices.GetBlockModelSpaceId(Db), OpenMode.ForWrite)
            Area = New Circle(New Point3d(0, 0, 0), Vector3d.ZAxis, 5)
            Outro = New Circle(New Point3d(20, 0, 0), Vector3d.ZAxis, 5)
            For Each C As Circle In {Area, Outro}
                Ms.AppendEntity(C)
                Tr.AddNewlyCreatedDBObject(C, True)
            Next
            ' Only this circle gets the SPDA XData, so only it should be treated as a protection
            ' area.
            Area.XData = New ResultBuffer(New TypedValue(1001, "SPDA"), New TypedValue(1000, "5"))
            Tr.Commit()
        End Using
        Dim Janelas As New List(Of String)

        RunAnsweringWindows(Janelas, DialogResult.Yes, "(DeleteObject_CaptorArea)")

        ' Exactly one window opens, the confirmation titled "Excluir áreas", and it is answered
        ' Yes.
        Assert.Equal({"Excluir áreas"}, Janelas.Select(Function(j) j.Split("|"c)(0)))
        Assert.True(Area.IsErased)
        Assert.False(Outro.IsErased)
    End Sub

    <Fact>
    Public Sub CreateTableSample_InsertsATableListingTheDrawingsBlocks()
        Dim Db As Database = Host.ActiveDocument.Database
        Using Tr As Transaction = Db.TransactionManager.StartTransaction()
            Dim Bt As BlockTable = Tr.GetObject(Db.BlockTableId, OpenMode.ForWrite)
            ' The block is added only when absent, so reruns against the same drawing do not fail
            ' on a duplicate name.
            If Not Bt.Has("QUADRO_TESTE") Then
                Bt.Add(New BlockTableRecord With {.Name = "QUADRO_TESTE"})
            End If
            Tr.Commit()
        End Using

        ' "5,5" answers the prompt for where to place the table.
        Dim Saida As String = Host.Run("(CreateTableSample)", "5,5")

        Dim Ms As BlockTableRecord = SymbolUtilityServices.GetBlockModelSpaceId(Db).GetObject(OpenMode.ForRead)
        Dim Tabela As Table = Ms.Cast(Of ObjectId)().Select(Function(i) i.GetObject(OpenMode.ForRead)).OfType(Of Table)().Last()
        Assert.Contains("+ Table", Saida)
        ' Row 0 is skipped, and the block names are searched for in the first column of the
        ' remaining rows.
        Assert.Contains("QUADRO_TESTE", Enumerable.Range(1, Tabela.Rows.Count - 1).Select(Function(r) CStr(Tabela.Cells(r, 0).Value)))
    End Sub

    <Fact>
    Public Sub Load_FotoVoltaico_ReadTubLegenda_ListsEachPhotovoltaicCableOnce()
        Dim Db As Database = Host.ActiveDocument.Database
        Using Tr As Transaction = Db.TransactionManager.StartTransaction()
            Dim Ms As BlockTableRecord = Tr.GetObject(SymbolUtilityServices.GetBlockModelSpaceId(Db), OpenMode.ForWrite)
            ' Two conduits are drawn, from x 0 to 50 and from x 100 to 150, each with the same
            ' XData, so both carry cable CC1.
            For Each Ponta As Integer In {0, 100}
                Dim Tubo As New Polyline2d(Poly2dType.SimplePoly, New Point3dCollection({New Point3d(Ponta, 0, 0), New Point3d(Ponta + 50, 0, 0)}), 0, False, 0, 0, Nothing)
                Ms.AppendEntity(Tubo)
                Tr.AddNewlyCreatedDBObject(Tubo, True)
                ' XData: application APWR_FTVTUB followed by eleven strings; the third, CC1, is
                ' the cable.
                Tubo.XData = New ResultBuffer({New TypedValue(1001, "APWR_FTVTUB")}.Concat(
                    {"1004", "U1", "CC1", "6mm", "", "25", "P1", "", "C1", "CMD", "BLK"}.Select(Function(v) New TypedValue(1000, v))).ToArray())
            Next
            Tr.Commit()
        End Using

        ' Duplicates are collapsed, so CC1 yields one row even though two conduits carry it.
        Dim Saida As String = Host.Run("(Load_FotoVoltaico_ReadTubLegenda)")

        ' One legend row (six texts) for the cable CC1 carried by both conduits.
        Assert.Contains("(""CC1"" ""CC1FOTOVOLTAICO"" ""FOTOVOLTAICO"" ""CC1FOTOVOLTAICOFOTOVOLTAICOBYLAYERBYLAYER"" ""BYLAYER"" ""BYLAYER"")", Saida)
    End Sub

    <Fact>
    Public Sub APWR_EhSomaUnifilar_TellsWhetherAPanelIsSummedInTheSingleLineDiagram()
        Dim Saida As String = ""
        ' Id 9 is the project id EmProjeto sets, and the row records Q1 as summed into QG.
        Banco("INSERT INTO AeleSoma (Id, CirQdc, CirSoma) VALUES (9, 'Q1', 'QG')")
        Try
            ' Load_ApwrIni runs first, inside the project, with any windows it opens closed. The
            ' two queries follow in the same session.
            EmProjeto(Sub() Saida = RunClosingWindows(New List(Of String), "(Load_ApwrIni)", "(APWR_EhSomaUnifilar ""QG"" ""Q1"")", "(APWR_EhSomaUnifilar ""QG"" ""Q2"")"))
        Finally
            Banco("DELETE FROM AeleSoma WHERE CirSoma = 'QG'")
        End Try

        ' Only lines starting with a quote are the string results: one for Q1, then one for Q2.
        Dim Respostas As String() = Saida.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) l.StartsWith("""")).ToArray()
        Assert.Equal({"""T""", """F"""}, Respostas)
    End Sub

    ''' <summary>The pending tasks of the project (Agenda) are shown in the task palette with their dates as day/month/year.</summary>
    <Fact>
    Public Sub Agenda_ShowsTheTasksOfTheProjectWithTheirDates()
        ' One task for project 9, not concluded. The earlier row is deleted first so the insert
        ' starts clean, and the row is removed again in Finally.
        Banco("DELETE FROM TTarefas WHERE Id = 9", "INSERT INTO TTarefas (Id, IdTarefa, Data, Hora, Assunto, Descricao, Concluida) VALUES (9, 1, '2026-03-05 00:00:00', '10:30:00', 'Rever', 'Rever quadros', False)")
        Try
            EmProjeto(Sub() Host.Run("(Agenda)"))
        Finally
            Banco("DELETE FROM TTarefas WHERE Id = 9")
        End Try

        ' Reflection on DraviRa.ModFramework's shared field _UsrC_General and its private
        ' _trvInfo, read as they stand, reaches the tree the palette shows.
        Dim Painel As Object = GetType(DraviRa.LibraryCad).Assembly.GetType("DraviRa.ModFramework").GetField("_UsrC_General").GetValue(Nothing)
        Dim Arvore As TreeView = Painel.GetType().GetField("_trvInfo", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Painel)
        ' The first node carries the task's date, shown as day/month/year.
        Assert.Contains("05/03/2026", Arvore.Nodes(0).Text)
    End Sub

End Class
