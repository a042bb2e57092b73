' Exports filtered luminaire rows from an OleDb table to a pipe-delimited text file, and exposes
' LISP-callable entry points to AutoCAD. Placing an indication takes two stages. Load_Indicacao
' maps the indication kind to a settings code and prepares the layer, then queues a CLAYER command
' and a call to Load_IndicacaoInsert on the command line. Load_IndicacaoInsert asks for a conduit
' polyline, rewrites the second ResultBuffer in the shared ArrayReturnForm with that conduit's
' data, and inserts the drawing. Both stages share TamanhoSubidaTub, which the first resets and
' the second sets. The remaining functions open dialogs or start camera selection once an
' IsMenuValid check passes.
Imports CadApplication = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports System.IO
Imports System.Windows.Forms

Imports Galravan.Library.Db

Partial Public Class LibraryVBA

#Region "Variables"

#End Region

    ''' <summary>
    ''' Exports the luminaires matching ArrayInfo(1) code, (2) description pattern and (3) lux to
    ''' GalravanDt3.dll in the application folder. Returns True on success and False when an AutoCAD
    ''' exception is caught. Other exceptions propagate.
    ''' </summary>
    Public Function Aengedt3_AeleLux(ByVal ArrayInfo As Object) As Object

        ' Str_Search collects " AND ..." clauses with ? placeholders, and Parametros holds their
        ' values in the same order, because OleDb binds ? parameters by position, not by name.
        Dim Str_Search As String = ""
        Dim Parametros As New List(Of Object)

        If LibraryReference Is Nothing Then LibraryReference = New LibraryReference
        ' Declared outside the Try so that the Finally block can reach it on every exit path.
        Dim swArq As StreamWriter = Nothing

        Try
            Dim Str_Registro As String

            Dim Path_Dt3 As String = LibraryReference.ReturnPathApplication

            Dim File_Dt3 As String = Path_Dt3 & "GalravanDt3.dll"

            ' Passing False overwrites any existing file on each call; Encoding.Default writes in
            ' the system ANSI code page.
            swArq = New StreamWriter(File_Dt3, False, System.Text.Encoding.Default)

            swArq.WriteLine("[TAB_AELELUX]")

            ' Only indices 1 to 3 of ArrayInfo are read: the code, the description pattern and the
            ' lux value.
            Dim Dt3_CodLuminaria As String = ArrayInfo(1)
            Dim Dt3_Descricao As Object = ArrayInfo(2)
            Dim Dt3_Lux As Object = ArrayInfo(3)

            If Dt3_CodLuminaria <> "" Then
                Str_Search = Str_Search & " AND CodLux = ?"
                Parametros.Add(Dt3_CodLuminaria)
            End If

            ' The lux filter is added only when the value is neither empty nor zero.
            If Dt3_Lux <> "" AndAlso Dt3_Lux <> 0 Then
                Str_Search = Str_Search & " AND Lux = ?"
                Parametros.Add(Dt3_Lux)
            End If

            Dim TipoCondicao As String

            If Dt3_Descricao <> "" Then
                ' The first three characters, trimmed, choose the match mode, and the text from
                ' position 4 (up to 255 characters) is the pattern. For example, "** LED" gives
                ' "**" and the parameter "%LED%" (contains); "***PAR" gives "PAR%" (starts with);
                ' "*  X" gives "%X" (ends with). Any other prefix adds no description filter.
                TipoCondicao = Trim(Mid(Dt3_Descricao, 1, 3))
                If TipoCondicao = "*" Then
                    Str_Search = Str_Search & " AND Descricao like ?"
                    Parametros.Add("%" & Mid(Dt3_Descricao, 4, 255))
                ElseIf TipoCondicao = "**" Then
                    Str_Search = Str_Search & " AND Descricao like ?"
                    Parametros.Add("%" & Mid(Dt3_Descricao, 4, 255) & "%")
                ElseIf TipoCondicao = "***" Then
                    Str_Search = Str_Search & " AND Descricao like ?"
                    Parametros.Add(Mid(Dt3_Descricao, 4, 255) & "%")
                End If
            End If

            Dim dt As New System.Data.DataTable

            If LibraryConnection Is Nothing Then LibraryConnection = New Galravan.Library.Db.LibraryConnection()
            ' TypeDb is set before the open call, so the shared connection opens against that
            ' database type.
            LibraryConnection.TypeDb = "APOWER"
            Dim conn As OleDb.OleDbConnection = LibraryConnection.Galravan_OpenConnectionDB()

            ' "WHERE 1 = 1" lets every optional clause start with AND in the same way; with no
            ' filters, every row of the table is returned.
            Dim adapter = New OleDb.OleDbDataAdapter("SELECT * FROM Aelelux WHERE 1 = 1 " & Str_Search, conn)

            ' The parameters are added in the same order their placeholders were appended, which
            ' keeps the positional binding aligned.
            For Each Parametro As Object In Parametros
                adapter.SelectCommand.Parameters.AddWithValue("?", Parametro)
            Next

            adapter.Fill(dt)

            For Each Covrinfo As System.Data.DataRow In dt.Rows
                Str_Registro = ""

                Str_Registro = ""

                ' Each row becomes "CodLux|Descricao|Lux"; a DBNull column turns into an empty
                ' string through ToString.
                Str_Registro = IIf(Covrinfo("CodLux").ToString <> "", Covrinfo("CodLux").ToString, "") & "|" & _
                          IIf(Covrinfo("Descricao").ToString <> "", Covrinfo("Descricao").ToString, "") & "|" & _
                          IIf(Covrinfo("Lux").ToString <> "", Covrinfo("Lux").ToString, "")

                swArq.WriteLine(Str_Registro)


            Next

            ' "[]" closes the section that the "[TAB_AELELUX]" header opened.
            swArq.WriteLine("[]")
            swArq.Close()

        Catch ex As System.Exception
            ' Any exception type is caught here, logged through LibraryError and answered with
            ' False; the Finally block still runs and closes the writer.
            LibraryError.CreateErrorGalravan( _
                ex, "Error executing - GalravanD3_AeleLux - " & ex.Message, False, _
                mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LibraryVBA0023", _
                False, "", "suporte@fornecedor.example", Nothing)
            Return False
        Finally
            If swArq IsNot Nothing Then swArq.Close()
        End Try

        ' Reached only when the Try block finished without an exception.
        Return True
    End Function

    <LispFunction("Load_Indicacao")>
    Public Function Load_Indicacao(ByVal Rbf As ResultBuffer) As ResultBuffer

        If Rbf Is Nothing Then Return Nothing

        ' The first LISP argument is the indication kind, matched against the four keys below.
        Dim TypeIndic As String = Rbf.AsArray(0).Value.ToString

        Dim Cod_Ele As String

        Dim Cod_Eletrodo As String = ""
        Dim Lay_Nome As String = ""
        Dim Lay_Cor As Object = 0
        ' Cleared before each new indication; Load_IndicacaoInsert later fills it from the
        ' selected conduit's real values.
        TamanhoSubidaTub = 0

        Try
            Select Case TypeIndic
                Case "logica" : Cod_Eletrodo = My.Settings.CodEle_CLogica.ToString
                Case "telefone" : Cod_Eletrodo = My.Settings.CodEle_CTelefone.ToString
                Case "alarme" : Cod_Eletrodo = My.Settings.CodEle_CAlarme.ToString
                Case "cftv" : Cod_Eletrodo = My.Settings.CodEle_CFTV.ToString
                ' Any other key prints a message and returns nil before any layer or command work
                ' is done.
                Case Else
                    CadApplication.DocumentManager.MdiActiveDocument.Editor.WriteMessage("Comando cancelado. Selecione uma indicação válida !")

                    Return Nothing
            End Select

            Dim LibrarySymbol As New LibrarySymbol

            With LibrarySymbol
                ' Cod_Ele names the drawing file that Load_IndicacaoInsert later inserts from the
                ' Dwg folder.
                Cod_Ele = .GetEleNome_Object(Cod_Eletrodo)
            End With

            ' The current layer is stored in the class-level LayerCurrentApplication before CLAYER
            ' is queued below.
            LayerCurrentApplication = CadApplication.GetSystemVariable("CLayer")

            Dim Rwe As System.Data.DataRow = LibrarySymbol.GetRow_CodEle(Cod_Eletrodo)

            ' When no row exists for the code, layer creation is skipped and Lay_Nome keeps its
            ' initial value.
            If Not Rwe Is Nothing Then
                Dim Cod_Lay As String = Rwe("CodLay").ToString

                Dim Rwl As System.Data.DataRow = LibrarySymbol.GetRow_Layer(Rwe("CodLay"))

                Lay_Nome = Rwl("LayNome").ToString
                Lay_Cor = Rwl("LayCor")

                ' An empty layer name falls back to DIVERSOS before the layer is created and
                ' assigned.
                If Lay_Nome = "" Then Lay_Nome = "DIVERSOS"

                With New LibraryCad
                    .CreateAndAssignALayer(Lay_Nome, Lay_Cor, False)
                End With


            End If

            ' SendStringToExecute queues text instead of running it inline, so both commands run
            ' after this function returns and in order: first CLAYER switches the layer, then
            ' Load_IndicacaoInsert receives "code|name" as one quoted string. Chr(34) quotes the
            ' arguments and Chr(13) submits each line.
            CadApplication.DocumentManager.MdiActiveDocument.SendStringToExecute("(Command " & Chr(34) & "CLAYER" & Chr(34) & " " & Chr(34) & Lay_Nome & Chr(34) & ")" & Chr(13), True, False, False)

            CadApplication.DocumentManager.MdiActiveDocument.SendStringToExecute("(Load_IndicacaoInsert " & Chr(34) & Cod_Eletrodo & "|" & Cod_Ele & Chr(34) & ")" & Chr(13), True, False, False)

            ' Pumps the Windows message queue so that pending UI messages are processed before
            ' control returns to AutoCAD.
            Application.DoEvents()

            Return Nothing

        Catch ex As Autodesk.AutoCAD.Runtime.Exception
            ' Only AutoCAD runtime exceptions are swallowed here; any other exception propagates
            ' to the caller.
            Return Nothing
        End Try

    End Function

    <LispFunction("Load_IndicacaoInsert")>
    Public Function Load_IndicacaoInsert(ByVal Rbf As ResultBuffer) As ResultBuffer

        Dim LibraryCad As New LibraryCad
        Dim LibrarySymbol As New LibrarySymbol

        'inserir logica

        Dim Lay_Logica As String = "LOG" 'Layer da logica, pode mudar

        If Rbf Is Nothing Then Return Nothing

        ' The argument has the form "Cod_Eletrodo|Cod_Ele" built by Load_Indicacao; index 0 of the
        ' split is the code and index 1 is the drawing name.
        Dim Cod_Eletrodo As String = ((Rbf.AsArray(0).Value).ToString.Split(New [Char]() {"|"c}))(0)
        Dim Cod_Ele As String = ((Rbf.AsArray(0).Value).ToString.Split(New [Char]() {"|"c}))(1)

        Try

            Dim Block As ArrayList = EditBlockProperties("", "", "", "", Lay_Logica, "", Cod_Eletrodo, Nothing)

            'Seleciona a tubulação correspondente

            Dim Ed As Editor = CadApplication.DocumentManager.MdiActiveDocument.Editor

            Dim Db As Database = CadApplication.DocumentManager.MdiActiveDocument.Database

            Dim Peo As New Autodesk.AutoCAD.EditorInput.PromptEntityOptions("" & Chr(10) & "Selecione a tubulação da indicação : ")

            Dim Val_DXF As String = ""

            ' The AutoCAD API expects SetRejectMessage before AddAllowedClass; passing False to
            ' AddAllowedClass also accepts classes derived from Polyline.
            Peo.SetRejectMessage("Você deve selecionar uma tubulação válida !" & vbCrLf)
            Peo.AddAllowedClass(GetType(Polyline), False)

            Dim Plr As Polyline
            Dim ArrayTub As ArrayList

' An invalid pick jumps back to this label, so the prompt repeats until the user picks a
' recognised conduit, cancels, or hits an error.
FoobarSubGetTub:

            Dim PtRf = Ed.GetEntity(Peo)
            Select Case PtRf.Status
                Case PromptStatus.OK

                    Dim Trans As Transaction = _
                        Db.TransactionManager.StartTransaction
                    Using Trans
                        Plr = CType( _
                            Trans.GetObject(PtRf.ObjectId, _
                                            OpenMode.ForRead) _
                            , Polyline)
                        Trans.Commit()
                    End Using

                    ' The conduit handle is kept as text so that it can be written into the form
                    ' data below.
                    Val_DXF = Plr.Handle.ToString

                    ' Returns Nothing for polylines that are not recognised conduits. Otherwise
                    ' indices 0 and 1 are copied into the form data, and index 2, when present, is
                    ' a buffer whose 1040 (real) entries supply the rise length.
                    ArrayTub = LibrarySymbol.IsTubulacao(Plr, Db)

                    If ArrayTub Is Nothing Then
                        MsgBox("A tubulação selecionada não é uma tubulação do software. Verifique por favor !", vbInformation, "Tubulação inválida")
                        GoTo FoobarSubGetTub
                    End If

                    If Not ArrayTub(2) Is Nothing Then

                        Dim ArraySecCode As New ArrayList

                        For Each TVint As TypedValue In CType(ArrayTub(2).AsArray, TypedValue())

                            Select Case TVint.TypeCode
                                Case 1040 : ArraySecCode.Add(TVint)
                            End Select

                        Next

                        ' With exactly two real values, the second one is used; with any other
                        ' count, the third one is used.
                        If ArraySecCode.Count = 2 Then
                            Dim TVint As TypedValue = ArraySecCode.Item(1)
                            TamanhoSubidaTub = TVint.Value
                        Else
                            Dim TVint As TypedValue = ArraySecCode.Item(2)
                            TamanhoSubidaTub = TVint.Value
                        End If

                        Dim ii As Int16 = 0
                        Dim J_2dHorario As Int16 = 0
                        Dim StrElement As String = ""


                        Dim IntMC As Int16 = 0

                        Dim nArrayTub As New ResultBuffer()

                        Dim nArray As String = CType(Rbf.AsArray(0).Value, String)
                        ' Walks ArrayReturnForm and skips the first ResultBuffer (IntMC moves from
                        ' 0 to 1). It rebuilds the second buffer entry by entry with a 1-based
                        ' counter: the 5th entry takes the conduit handle, the 6th and 7th take
                        ' ArrayTub(0) and ArrayTub(1), and any other 1040 entry takes
                        ' TamanhoSubidaTub. All remaining entries are copied unchanged with their
                        ' type codes.
                        For ii = 0 To ArrayReturnForm.Count - 1
                            If TypeOf (ArrayReturnForm(ii)) Is ResultBuffer Then
                                Select Case IntMC
                                    Case 0 : IntMC = IntMC + 1

                                    Case 1
                                        IntMC = IntMC + 1
                                        For Each IntGet As TypedValue In ArrayReturnForm(ii)
                                            J_2dHorario = J_2dHorario + 1

                                            Select Case J_2dHorario

                                                Case 5 ' Substituir dados do objeto anterior
                                                    nArrayTub.Add(New TypedValue(IntGet.TypeCode, Val_DXF))

                                                Case 6 ' Substituir dados do objeto anterior
                                                    nArrayTub.Add(New TypedValue(IntGet.TypeCode, ArrayTub(0)))

                                                Case 7 ' Substituir dados do objeto anterior
                                                    nArrayTub.Add(New TypedValue(IntGet.TypeCode, ArrayTub(1)))

                                                Case Else
                                                    Select Case IntGet.TypeCode
                                                        Case 1040 : nArrayTub.Add(New TypedValue(IntGet.TypeCode, TamanhoSubidaTub))
                                                        Case Else : nArrayTub.Add(New TypedValue(IntGet.TypeCode, IntGet.Value))
                                                    End Select
                                            End Select
                                        Next
                                        ' The rebuilt buffer replaces the original in the shared
                                        ' list, and Exit For makes sure that no later buffer is
                                        ' touched.
                                        ArrayReturnForm(ii) = nArrayTub
                                        Exit For
                                End Select

                            End If
                        Next

                    End If

                ' Cancelling returns nil without inserting anything.
                Case PromptStatus.Cancel
                    Ed.WriteMessage("Comando cancelado pelo usuário...")
                    Return Nothing

                Case PromptStatus.Error
                    Ed.WriteMessage("Erro ao selecionar a tubulação da indicação. Tente novamente !")
                    Return Nothing

                ' Any other prompt status also ends the command without insertion.
                Case Else
                    Return Nothing
            End Select

            Dim ArrayDiversos As _
               New ArrayList

            ArrayDiversos.Add(0)
            ArrayDiversos.Add(0)
            ArrayDiversos.Add(0)

            Dim Esc_Obj As String = ""
            With LibrarySymbol
                ' The returned value is passed to InsertObj as its last argument.
                Esc_Obj = .GetEleEsc_Object(Cod_Eletrodo)
            End With

            With LibraryCad
                ' Execution reaches this point only through the OK branch, so Plr and ArrayTub
                ' always hold a recognised conduit. The path is the install folder plus "Dwg\"
                ' plus the drawing name, and the object goes on the LOG layer.
                .InsertObj(Component_Library.GetAppInstall & "Dwg\" & Cod_Ele & ".dwg", ArrayDiversos, _
                         ArrayTub, Lay_Logica, Plr.Handle.ToString, Esc_Obj)
            End With
            LibraryCad = Nothing

            Return Nothing

        Catch ex As Autodesk.AutoCAD.Runtime.Exception

            ' AutoCAD runtime errors are reported in a message box, and nil is returned.
            MsgBox("Erro ao selecionar e inserir a indicação de lógica. Tente novamente por favor (" & ex.Message & ")", vbInformation, "Indicação não inserida")
            Return Nothing

        End Try

    End Function

    <LispFunction("Load_ApwrLogCal")>
    Public Function Load_ApwrLogCal(ByVal rBf As ResultBuffer) As ResultBuffer

        ' Exit Function in a Function returns Nothing, so both branches return nil to LISP; the
        ' dialog opens only when the "cab" check passes.
        If IsMenuValid("cab") Then

            Dim MenuListar As New APWRLOGCAL.CDialogEletroCalhas
            ' DoModal blocks until the user closes the dialog.
            MenuListar.DoModal()
            MenuListar = Nothing
        Else
            Exit Function
        End If
        Return Nothing
    End Function
    <LispFunction("Load_ApwrLogDut")>
    Public Function Load_ApwrLogDut(ByVal rBf As ResultBuffer) As ResultBuffer

        If IsMenuValid("cab") Then


            Dim MenuListar As New APWRLOGDUT.CDialogEletroDuto
            MenuListar.DoModal()
            MenuListar = Nothing
        Else
            Exit Function
        End If
        Return Nothing
    End Function
    <LispFunction("Load_ApwrCamera")>
    Public Function Load_ApwrCamera(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("seg") Then
            Dim Cam As New frmSelectCam
            With Cam
                ' TypeForm is set before ShowDialog, which blocks until the form closes.
                .TypeForm = "visao"
                .ShowDialog()
            End With
            Cam = Nothing
        Else
            Exit Function
        End If
        Return Nothing
    End Function
    <LispFunction("Load_ReturnApwrVisao")>
    Public Function Load_ReturnApwrVisao(ByVal rBf As ResultBuffer) As ResultBuffer
        ' Re-shows the existing view form only when it exists and has not been disposed; otherwise
        ' nothing happens.
        If Not frm_Visao Is Nothing Then
            If frm_Visao.IsDisposed = False Then
                frm_Visao.Visible = True
            End If
        End If


        Return Nothing
    End Function
    <LispFunction("Load_ApwrVisao")>
    Public Function Load_ApwrVisao(ByVal rBf As ResultBuffer) As ResultBuffer
        If IsMenuValid("seg") Then
            Dim selArr As ResultBuffer = _
                    New ResultBuffer()
            With selArr
                ' A single text value, "camera", is passed to SelectObject_Cam as its selection
                ' argument.
                .Add(New TypedValue(LispDataType.Text, "camera"))
            End With

            With New LibraryCad
                .SelectObject_Cam(selArr)
            End With


        Else
            Exit Function
        End If
        Return Nothing
    End Function
    <LispFunction("Load_ApwrTele")>
    Public Function Load_ApwrTele(ByVal rBf As ResultBuffer) As ResultBuffer

        ' Uses the same pattern as the other dialog launchers: check the "cab" menu, show the
        ' modal dialog, then release the reference.
        If IsMenuValid("cab") Then


            Dim MenuListar As New APWRTELE.CDialogEdificacao
            MenuListar.DoModal()
            MenuListar = Nothing
        Else
            Exit Function
        End If
        Return Nothing
    End Function
    <LispFunction("Load_ApwrTela")>
    Public Function Load_ApwrTela(ByVal rBf As ResultBuffer) As ResultBuffer

        If IsMenuValid("cab") Then


            Dim MenuListar As New APWRTELA.CDialogApto
            MenuListar.DoModal()
            MenuListar = Nothing
        Else
            Exit Function
        End If
        Return Nothing
    End Function
    <LispFunction("Load_ApwrTelc")>
    Public Function Load_ApwrTelc(ByVal rBf As ResultBuffer) As ResultBuffer

        If IsMenuValid("cab") Then


            Dim MenuListar As New APWRTELC.CDialogCaixa
            MenuListar.DoModal()
            MenuListar = Nothing
        Else
            Exit Function
        End If
        Return Nothing
    End Function
    <LispFunction("Load_ApwrTeli")>
    Public Function Load_ApwrTeli(ByVal rBf As ResultBuffer) As ResultBuffer

        If IsMenuValid("cab") Then


            Dim MenuListar As New APWRTELI.CDialogInt
            MenuListar.DoModal()
            MenuListar = Nothing
        Else
            Exit Function
        End If
        Return Nothing
    End Function
    <LispFunction("Load_ApwrTelT")>
    Public Function Load_ApwrTelT(ByVal rBf As ResultBuffer) As ResultBuffer

        ' An unsuccessful "cab" check leaves without opening the dialog and returns nil, the same
        ' as the other launchers.
        If IsMenuValid("cab") Then


            Dim MenuListar As New APWRTELT.CDialogTub
            MenuListar.DoModal()
            MenuListar = Nothing
        Else
            Exit Function
        End If
        Return Nothing
    End Function
End Class
