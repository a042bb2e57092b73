' Computes a point count for the current project (IDProj) from the screen's inputs and stores it
' in the ATELQUANTPTOS table. Load fills the in-memory TabQuantPtos and TabContAptos for the
' project and fills Combo1 with three installation types. BuscaDadosProjeto then copies any saved
' row back into the controls. Combo1 enables Frame2's controls, Frame3's, or both, and that
' Enabled state later decides which fields CalculaPtos zero-fills and AtualizaBase writes.
' TextChanged handlers derive per-unit counts from areas into Text3/Label7, Text7/Label12 and
' Text9/Label17, and edits to Text1–Text5, Text7 and Text9 clear the total in Text10. Calculate
' computes Text10 and writes it at once, and Ok writes every column through SalvaDados.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports System.Drawing
Friend Class frmCalcPtos
    Inherits System.Windows.Forms.Form

#Region " Windows API para Help "
    ''' <summary>
    ''' Declares the ANSI HtmlHelp entry point of hhctrl.ocx. uCommand takes one of the HH_
    ''' constants below, and dwData carries that command's argument.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hwndCaller As Int32, ByVal pszFile As String, ByVal uCommand As Int32, ByVal dwData As Int32) As Int32

    '       Constant Value  Description (Windows Help)
    '       ---------------------------------------------------------------------
    '       HH_DISPLAY_TOPIC    0
    '       HH_SET_WIN_TYPE     4
    '       HH_GET_WIN_TYPE     5
    '       HH_GET_WIN_HANDLE   6
    '       HH_DISPLAY_TEXT_POPUP   14 (WinHelp equivalent)
    '       HH_HELP_CONTEXT         15 (WinHelp equivalent)
    '       HH_TP_HELP_CONTEXTMENU  16 (WinHelp equivalent)
    '       HH_TP_HELP_WM_HELP      17 (WinHelp equivalent)
    '       ---------------------------------------------------------------------

    Private Const HH_DISPLAY_TOPIC = &H0
    Private Const HH_SET_WIN_TYPE = &H4
    Private Const HH_GET_WIN_TYPE = &H5
    Private Const HH_GET_WIN_HANDLE = &H6
    Private Const HH_DISPLAY_TEXT_POPUP = &HE    ' help topic as text popup
    Private Const HH_HELP_CONTEXT = &HF     ' display mapped numeric value in dwData
    Private Const HH_TP_HELP_CONTEXTMENU = &H10    ' text popup help, same as WinHelp HELP_CONTEXTMENU
    Private Const HH_TP_HELP_WM_HELP = &H11    ' text popup help, same as WinHelp HELP_WM_HELP


#End Region
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        ' Help display is handed to the shared library routine.
        APPLICATION_Library.CallHelp()
    End Sub

    Private Sub btnClc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClc.Click
        ' CalculaPtos validates the inputs, fills Text10 and then calls AtualizaBase, so Calculate
        ' already writes the project's row before Ok is pressed.
        Call CalculaPtos()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        On Error GoTo TrataErro
        ' A 0 here and a 1 from btnOk_Click tell the caller whether the dialog was confirmed.
        ' gbReadyToClose marks that the form may now go away.
        giReturnDoModal_Class = 0
        gbReadyToClose = True

        ' The Nothing test comes first because reading State on a connection that was never
        ' created would throw. Close is only called when the connection is open.
        If (Not Conn Is Nothing) Then
            If (Conn.State = ConnectionState.Open) Then Conn.Close()
        End If

        ' Dispose frees the form at once, which also ends it as a dialog.
        Me.Dispose()
        Exit Sub
TrataErro:
        GALRAVAN_ShowError(Err, "3903", False)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        On Error GoTo TrataErro
        ' SalvaDados has its own error handler that reports the failure and returns normally, so
        ' this handler only catches failures in the steps after it.
        SalvaDados()
        ' A 1 marks the dialog as confirmed, unlike the 0 that btnClose_Click sets.
        giReturnDoModal_Class = 1
        gbReadyToClose = True
        Me.Close()
        Exit Sub
TrataErro:
        GALRAVAN_ShowError(Err, "3904", False)

    End Sub

    ''' <summary>
    ''' Fixes the apartment point count at 3 and shows the same count in Label7. Assigning Text3
    ''' raises Text3_TextChanged, which clears Text10.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option1.CheckedChanged
        Label7.Text = "3 ptos"
        ' With Option Strict Off, the integer 3 is converted to the text "3".
        Text3.Text = 3   '*Pontos no primeiro acesso
    End Sub

    Private Sub Option2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option2.CheckedChanged
        Label7.Text = ""
        Text3.Text = ""
        ' Calls the Text6 handler directly so that Label7 and Text3 are derived again from
        ' whatever area is already in Text6.
        text6_TextChanged(Text6, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Enables Frame2's controls and disables Frame3's. Frame2.Enabled and Frame3.Enabled are later
    ''' read by CalculaPtos, AtualizaBase and AtualContagemPrimAptos to pick which fields to
    ''' zero-fill and write, so this choice also selects what gets saved.
    ''' </summary>
    Private Sub AtivaFrameRes()
        ' With Resume Next, a failing assignment is skipped and the remaining controls still
        ' change state.
        On Error Resume Next
        Frame2.Enabled = True
        Text6.Enabled = True
        Text3.Enabled = True
        Text4.Enabled = True
        Text5.Enabled = True
        Label3.Enabled = True
        Label4.Enabled = True
        Label5.Enabled = True
        Label6.Enabled = True
        Label7.Enabled = True
        Label8.Enabled = True
        Label9.Enabled = True
        Option1.Enabled = True
        Option2.Enabled = True

        ' While Frame3 is disabled, AtualizaBase leaves out the commercial fields. SalvaDados
        ' writes them regardless of this state.
        Frame3.Enabled = False
        Text8.Enabled = False
        Text12.Enabled = False
        Text13.Enabled = False
        Text7.Enabled = False
        Text11.Enabled = False
        Text9.Enabled = False
        Label10.Enabled = False
        Label11.Enabled = False
        Label12.Enabled = False
        Label13.Enabled = False
        Label14.Enabled = False
        Label15.Enabled = False
        Label16.Enabled = False
        Label17.Enabled = False
        Label18.Enabled = False
        Label19.Enabled = False
    End Sub

    ''' <summary>
    ''' Mirror of AtivaFrameRes: Frame3's controls become usable and Frame2's are locked, so only
    ''' the commercial fields take part in calculation and in AtualizaBase.
    ''' </summary>
    Private Sub AtivaFrameCom()
        On Error Resume Next
        Frame2.Enabled = False
        Text6.Enabled = False
        Text3.Enabled = False
        Text4.Enabled = False
        Text5.Enabled = False
        Label3.Enabled = False
        Label4.Enabled = False
        Label5.Enabled = False
        Label6.Enabled = False
        Label7.Enabled = False
        Label8.Enabled = False
        Label9.Enabled = False
        Option1.Enabled = False
        Option2.Enabled = False

        Frame3.Enabled = True
        Text8.Enabled = True
        Text12.Enabled = True
        Text13.Enabled = True
        Text7.Enabled = True
        Text11.Enabled = True
        Text9.Enabled = True
        Label10.Enabled = True
        Label11.Enabled = True
        Label12.Enabled = True
        Label13.Enabled = True
        Label14.Enabled = True
        Label15.Enabled = True
        Label16.Enabled = True
        Label17.Enabled = True
        Label18.Enabled = True
        Label19.Enabled = True
    End Sub

    ''' <summary>
    ''' Enables both groups for the mixed installation type. CalculaPtos then zero-fills and
    ''' validates both groups, and AtualizaBase writes both.
    ''' </summary>
    Private Sub AtivaFrameGeral()
        On Error Resume Next
        Frame2.Enabled = True
        Text6.Enabled = True
        Text3.Enabled = True
        Text4.Enabled = True
        Text5.Enabled = True
        Label3.Enabled = True
        Label4.Enabled = True
        Label5.Enabled = True
        Label6.Enabled = True
        Label7.Enabled = True
        Label8.Enabled = True
        Label9.Enabled = True
        Option1.Enabled = True
        Option2.Enabled = True

        Frame3.Enabled = True
        Text8.Enabled = True
        Text12.Enabled = True
        Text13.Enabled = True
        Text7.Enabled = True
        Text11.Enabled = True
        Text9.Enabled = True
        Label10.Enabled = True
        Label11.Enabled = True
        Label12.Enabled = True
        Label13.Enabled = True
        Label14.Enabled = True
        Label15.Enabled = True
        Label16.Enabled = True
        Label17.Enabled = True
        Label18.Enabled = True
        Label19.Enabled = True
    End Sub

    ''' <summary>
    ''' The Activated handler does no work beyond its error scaffold.
    ''' </summary>
    Private Sub frmCalcPtos_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        On Error GoTo TrataErro

        Exit Sub
TrataErro:
        GALRAVAN_ShowError(Err, "3915", False)

    End Sub

    ''' <summary>
    ''' The order of steps matters: both tables are filled first, the combo and options get their
    ''' defaults next, and BuscaDadosProjeto runs last so that saved values overwrite those
    ''' defaults.
    ''' </summary>
    Private Sub frmCalcPtos_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo TrataErro
        Dim DAQuantPtos As OleDb.OleDbDataAdapter
        Dim DAContAptos As OleDb.OleDbDataAdapter

        ' Repaints the form before the database work below.
        Me.Refresh()
        ' If the shared library cannot initialize, the form disposes itself before any query runs.
        If APPLICATION_Library.Initialize = False Then
            Me.Dispose()
            Exit Sub
        End If

        '* Busca tabelas do projeto: 1 - Dados Quant. Ptos /   2 - Dados Resumo de Quant Ptos
        DAQuantPtos = New OleDb.OleDbDataAdapter("select * from ATELQUANTPTOS where id = " & IDProj & "", APPLICATION_Library.Conn)
        ' TabQuantPtos and TabContAptos stay in memory. Later Select("ID = ...") calls on them
        ' decide between INSERT and UPDATE. TabQuantPtos is read afresh on each opening, so the
        ' project's row shown is the one saved.
        APPLICATION_Library.TabQuantPtos.Clear()
        ' The rows loaded here are what every later Select("ID = ...") sees, so both saves depend
        ' on this Fill having run.
        DAQuantPtos.Fill(APPLICATION_Library.TabQuantPtos)
        DAQuantPtos = Nothing
        ' Supplies TabContAptos, which AtualContagemPrimAptos checks to choose between INSERT and
        ' UPDATE. Unlike TabQuantPtos, it is not cleared first.
        DAContAptos = New OleDb.OleDbDataAdapter("select * from ATELCONTAPTOS where id = " & IDProj & "", APPLICATION_Library.Conn)
        DAContAptos.Fill(APPLICATION_Library.TabContAptos)
        DAContAptos = Nothing

        ' The position of each item is its code. Index 0, 1 and 2 drive the Select Case blocks in
        ' combo1_SelectedIndexChanged, CalculaPtos and the save routines, and they are stored as
        ' INSTALACAO 0, 1 and 2. Inserting or reordering items would change the meaning of saved
        ' rows.
        With Combo1.Items
            .Add("RESIDENCIAL")
            .Add("COMERCIAL/INDUSTRIAL")
            .Add("RESIDENCIAL/COMERCIAL")
        End With
        ' Moving the index from no selection to 0 raises combo1_SelectedIndexChanged, which calls
        ' AtivaFrameRes.
        Combo1.SelectedIndex = 0

        '* Habilita os controles para o caso de Residencial (sempre o primeiro).
        Option2.Checked = True

        ' Returns without any change when the project has no saved row, so the defaults set above
        ' stay in place.
        Call BuscaDadosProjeto()

        Exit Sub
TrataErro:
        GALRAVAN_ShowError(Err, "3901", False)

    End Sub

    ''' <summary>
    ''' Runs whenever Combo1's index changes, both from the user and from code.
    ''' </summary>
    Private Sub combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
        On Error GoTo TrataErro

        With Combo1
            ' Index -1 (no selection) matches no case and leaves the frames as they are.
            Select Case .SelectedIndex
                Case 0 : Call AtivaFrameRes()
                Case 1 : Call AtivaFrameCom()
                Case 2 : Call AtivaFrameGeral()
            End Select
        End With

        Exit Sub
TrataErro:
        GALRAVAN_ShowError(Err, "3902", False)
    End Sub


    Private Sub SSCommand2_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Private Sub SSCommand3_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    ''' <summary>
    ''' The stored total stops matching the inputs once Text1 changes, so Text10 is emptied.
    ''' AtualizaBase then leaves TOTAL out, and SalvaDados writes 0 for it.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged

        Text10.Text = ""
    End Sub

    ''' <summary>
    ''' Selects the whole content on entry, so typing replaces the value.
    ''' </summary>
    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        On Error Resume Next
        FocaText(Text1)
    End Sub

    ''' <summary>
    ''' Maps the area in Text6 to a per-apartment count. Empty or non-positive input gives nothing,
    ''' up to 60 gives 1 and above 60 gives 2. For example, 45 gives "1 Pto" and Text3 = 1, and 75
    ''' gives "2 Ptos" and Text3 = 2.
    ''' </summary>
    Private Sub text6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.TextChanged
        On Error GoTo TrataErro

        ' An empty box is handled before CDbl, because CDbl("") would throw.
        If Text6.Text = "" Then
            Label7.Text = ""
            Text3.Text = ""
            Exit Sub
        End If

        ' CDbl reads the text in the current culture. Non-numeric text throws and is reported by
        ' the handler below.
        If CDbl(Text6.Text) <= 0 Then
            Label7.Text = ""
            Text3.Text = ""
        ElseIf CDbl(Text6.Text) <= 60 Then
            ' The "Pto"/"Ptos" suffix is relied on by CalculaPrevMin, which strips it by checking
            ' whether the last character is "s".
            Label7.Text = "1 Pto"
            ' This assignment raises Text3_TextChanged, which in turn clears Text10.
            Text3.Text = 1
        Else
            Label7.Text = "2 Ptos"
            Text3.Text = 2
        End If
        Exit Sub
TrataErro:
        GALRAVAN_ShowError(Err, "3906", False)
    End Sub

    Private Sub text6_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text6.Enter
        On Error Resume Next
        FocaText(Text6)
    End Sub

    Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged

        Text10.Text = ""
    End Sub

    Private Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.TextChanged

        Text10.Text = ""
    End Sub

    Private Sub Text3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.Enter
        On Error Resume Next
        FocaText(Text3)
    End Sub

    Private Sub Text4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.TextChanged

        Text10.Text = ""
    End Sub

    Private Sub Text4_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.Enter
        On Error Resume Next
        FocaText(Text4)
    End Sub

    Private Sub Text5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.TextChanged

        Text10.Text = ""
    End Sub

    Private Sub Text5_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.Enter
        On Error Resume Next
        FocaText(Text5)
    End Sub

    ''' <summary>
    ''' Derives the store point count as Text8 / 40 + 1, rounded up by Arredonda. For example, 100
    ''' gives 3.5 and then 4, shown as "4 Ptos"; 40 gives exactly 2; 0 gives 1, shown as "1 Pto".
    ''' </summary>
    Private Sub text8_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.TextChanged
        Dim var As Double
        On Error GoTo TrataErro

        ' Clearing the area also clears the derived count and its label.
        If Text8.Text = "" Then
            Text7.Text = ""
            Label12.Text = ""
        Else
            '* Calculos do Text7
            var = ((CDbl(Text8.Text) / 40) + 1)
            ' The Double goes into Text7 first because Arredonda works on a TextBox's text and not
            ' on a number. The assignment also raises Text7_TextChanged, which clears Text10.
            Text7.Text = var
            ' Arredonda's Double is converted back to text, so Text7 ends up holding a whole
            ' number.
            Text7.Text = Arredonda(Text7)
            Label12.Text = Text7.Text
            ' One or less is shown in the singular; anything larger gets the plural suffix that
            ' CalculaPrevMin expects.
            If CDbl(Text7.Text) <= 1 Then
                Label12.Text = "1 Pto"
            Else
                Label12.Text = Text7.Text & " Ptos"
            End If
        End If

        Exit Sub
TrataErro:
        GALRAVAN_ShowError(Err, "3907", False)

    End Sub

    Private Sub text8_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.Enter
        On Error Resume Next
        FocaText(Text8)
    End Sub

    Private Sub Text7_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.TextChanged

        Text10.Text = ""
    End Sub

    Private Sub Text7_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.Enter
        On Error Resume Next
        FocaText(Text7)
    End Sub

    ''' <summary>
    ''' Derives the room point count as Text11 / 10, rounded up. For example, 25 gives 2.5 and then
    ''' 3 ("3 Ptos"), and 8 gives 0.8 and then 1 ("1 Pto").
    ''' </summary>
    Private Sub text11_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text11.TextChanged
        On Error GoTo TrataErro

        If Text11.Text = "" Then
            Label17.Text = ""
            Text9.Text = ""
        Else
            '* Calculos do Text9
            Text9.Text = CDbl(Text11.Text) / 10
            ' Arredonda turns a fractional quotient into the next whole number. A quotient of
            ' exactly 0 stays 0, and Label17 still reads "1 Pto" through the branch below.
            Text9.Text = Arredonda(Text9)
            ' Any value up to 1, including 0, is labelled "1 Pto".
            If CDbl(Text9.Text) <= 1 Then
                Label17.Text = "1 Pto"
            Else
                Label17.Text = Text9.Text & " Ptos"
            End If
        End If


        Exit Sub
TrataErro:
        GALRAVAN_ShowError(Err, "3908", False)

    End Sub

    ''' <summary>
    ''' Checks Text1, Text3, Text4 and Text5 in that order, and stops at the first empty one with a
    ''' message and focus on that box. It returns True only when all four have text.
    ''' </summary>
    Public Function VerificaCamposResid() As Boolean
        Dim Msg As String
        On Error Resume Next
        ' The result starts as False, so every early Exit Function reports failure.
        VerificaCamposResid = False
        ' CalculaPtos does not zero-fill Text1, so this check can stop there. Zero-filling an
        ' empty Text6 clears Text3 again through text6_TextChanged, so the Text3 check can stop
        ' there as well.
        If Text1.Text = "" Then
            Msg = APWR_sGetMsgRsc("14544")
            MsgBox(Msg, MsgBoxStyle.Information, "Campo faltando !!!")
            Text1.Focus()
            Exit Function
        End If
        ' The messages come from the resource lookup by number, while the caption is a fixed
        ' string.
        If Text3.Text = "" Then
            Msg = APWR_sGetMsgRsc("14545")
            MsgBox(Msg, MsgBoxStyle.Information, "Campo faltando !!!")
            Text3.Focus()
            Exit Function
        End If
        If Text4.Text = "" Then
            Msg = APWR_sGetMsgRsc("14546") '* Informe, por favor, o quant. de apto/ andar.
            MsgBox(Msg, MsgBoxStyle.Information, "Campo faltando !!!")
            Text4.Focus()
            Exit Function
        End If
        If Text5.Text = "" Then
            Msg = APWR_sGetMsgRsc("14547") '* Informe, por favor, o quant. de aptos no térreo.
            MsgBox(Msg, MsgBoxStyle.Information, "Campo faltando !!!")
            Text5.Focus()
            Exit Function
        End If
        VerificaCamposResid = True
    End Function

    ''' <summary>
    ''' Requires Text7 and Text9 only; the area boxes and quantity boxes of the commercial group are
    ''' not checked here.
    ''' </summary>
    Public Function VerificaCamposComercial() As Boolean
        Dim Msg As String
        On Error Resume Next
        VerificaCamposComercial = False
        ' When called from CalculaPtos with Frame3 enabled, Text7 and Text9 have already been
        ' filled with 0 or a derived value before this check runs.
        If Text7.Text = "" Then
            Msg = APWR_sGetMsgRsc("14548") '* Informe por favor, o quant. de pontos na loja.
            MsgBox(Msg, MsgBoxStyle.Information, "Campo faltando !!!")
            Text7.Focus()
            Exit Function
        End If
        If Text9.Text = "" Then
            Msg = APWR_sGetMsgRsc("14549") '* Informe, por favor, o quant. de pontos na sala.
            MsgBox(Msg, MsgBoxStyle.Information, "Campo faltando !!!")
            Text9.Focus()
            Exit Function
        End If
        VerificaCamposComercial = True
    End Function

    ''' <summary>
    ''' Recovers the numbers from the label texts rather than from the boxes, adds them per
    ''' installation type and writes the result to Label20. It returns True on success; on an error
    ''' it reports the failure and returns Nothing. CalculaPtos ignores the return value.
    ''' </summary>
    Public Function CalculaPrevMin(ByRef Tipo As String) As Object
        Dim MinPtosSalaApto As String
        Dim MinPtosSalaLoja As String
        Dim MinPtosSala As String
        Dim Total As Double
        On Error GoTo TrataErro

        ' All three start empty, so any label that is blank adds nothing; in "rescom" a blank
        ' label later becomes "0".
        MinPtosSalaApto = ""
        MinPtosSalaLoja = ""
        MinPtosSala = ""
        ' Tipo takes "res", "com" or "rescom". Any other string matches no case and leaves Label20
        ' unchanged.
        Select Case Tipo
            Case "res"
                If Label7.Text <> "" Then
                    ' A last character of "s" means a plural suffix of 4 letters ("Ptos"/"ptos"),
                    ' otherwise a 3-letter "Pto". For example, "2 Ptos" becomes "2 " and "1 Pto"
                    ' becomes "1 ". The trailing space is accepted by CDbl. Saved MINPTOS texts
                    ' reloaded into the labels must keep the same form.
                    If Microsoft.VisualBasic.Right(Label7.Text, 1) = "s" Then
                        '* 2 ptos
                        MinPtosSalaApto = Microsoft.VisualBasic.Left(Label7.Text, Len(Label7.Text) - 4)
                    Else
                        '* 1 pto
                        MinPtosSalaApto = Microsoft.VisualBasic.Left(Label7.Text, Len(Label7.Text) - 3)
                    End If
                    ' For "res", Label20 simply repeats Label7's number. A blank Label7 leaves
                    ' Label20 as it was.
                    If CDbl(MinPtosSalaApto) <= 1 Then
                        Label20.Text = MinPtosSalaApto & " Pto"
                    Else
                        Label20.Text = MinPtosSalaApto & " Ptos"
                    End If
                End If

            ' Adds the store count and the room count. For example, "4 Ptos" and "3 Ptos" give 7
            ' ("7 Ptos"), and two blank labels give 0 ("0 Pto").
            Case "com"
                If Label12.Text <> "" Then
                    If Microsoft.VisualBasic.Right(Label12.Text, 1) = "s" Then
                        '* 2 ptos
                        MinPtosSalaLoja = Microsoft.VisualBasic.Left(Label12.Text, Len(Label12.Text) - 4)
                    Else
                        '* 1 pto
                        MinPtosSalaLoja = Microsoft.VisualBasic.Left(Label12.Text, Len(Label12.Text) - 3)
                    End If
                End If
                If Label17.Text <> "" Then
                    If Microsoft.VisualBasic.Right(Label17.Text, 1) = "s" Then
                        '* 2 ptos
                        MinPtosSala = Microsoft.VisualBasic.Left(Label17.Text, Len(Label17.Text) - 4)
                    Else
                        '* 1 pto
                        MinPtosSala = Microsoft.VisualBasic.Left(Label17.Text, Len(Label17.Text) - 3)
                    End If
                End If
                ' The four branches avoid CDbl on an empty string, which would throw.
                If Trim(MinPtosSalaLoja) <> "" Then
                    If Trim(MinPtosSala) <> "" Then
                        Total = CDbl(MinPtosSalaLoja) + CDbl(MinPtosSala)
                    Else
                        Total = CDbl(MinPtosSalaLoja)
                    End If
                Else
                    If Trim(MinPtosSala) <> "" Then
                        Total = CDbl(MinPtosSala)
                    Else
                        Total = 0
                    End If
                End If
                ' Zero and one share the singular suffix, matching the labels' own convention.
                If Total <= 1 Then
                    Label20.Text = Total & " Pto"
                Else
                    Label20.Text = Total & " Ptos"
                End If

            ' Sums all three labels. For example, "1 Pto", "4 Ptos" and "3 Ptos" give 1 + 4 + 3 =
            ' 8 ("8 Ptos").
            Case "rescom"
                If Label7.Text <> "" Then
                    If Microsoft.VisualBasic.Right(Label7.Text, 1) = "s" Then
                        '* 2 ptos
                        MinPtosSalaApto = Microsoft.VisualBasic.Left(Label7.Text, Len(Label7.Text) - 4)
                    Else
                        '* 1 pto
                        MinPtosSalaApto = Microsoft.VisualBasic.Left(Label7.Text, Len(Label7.Text) - 3)
                    End If
                End If
                If Label12.Text <> "" Then
                    If Microsoft.VisualBasic.Right(Label12.Text, 1) = "s" Then
                        '* 2 ptos
                        MinPtosSalaLoja = Microsoft.VisualBasic.Left(Label12.Text, Len(Label12.Text) - 4)
                    Else
                        '* 1 pto
                        MinPtosSalaLoja = Microsoft.VisualBasic.Left(Label12.Text, Len(Label12.Text) - 3)
                    End If
                End If
                If Label17.Text <> "" Then
                    If Microsoft.VisualBasic.Right(Label17.Text, 1) = "s" Then
                        '* 2 ptos
                        MinPtosSala = Microsoft.VisualBasic.Left(Label17.Text, Len(Label17.Text) - 4)
                    Else
                        '* 1 pto
                        MinPtosSala = Microsoft.VisualBasic.Left(Label17.Text, Len(Label17.Text) - 3)
                    End If
                End If
                ' Blank parts are replaced by "0" before the sum, so a missing group adds nothing
                ' instead of throwing.
                If Trim(MinPtosSalaApto) = "" Then
                    MinPtosSalaApto = "0"
                End If
                If Trim(MinPtosSalaLoja) = "" Then
                    MinPtosSalaLoja = "0"
                End If
                If Trim(MinPtosSala) = "" Then
                    MinPtosSala = "0"
                End If
                ' CDbl accepts the trailing space left by the suffix strip.
                Total = CDbl(MinPtosSalaApto) + CDbl(MinPtosSalaLoja) + CDbl(MinPtosSala)
                If Total <= 1 Then
                    Label20.Text = Total & " Pto"
                Else
                    Label20.Text = Total & " Ptos"
                End If
        End Select
        ' Return leaves before the handler label, so the error report only runs after a failure.
        Return (True)

' Reached only through On Error, and the function then returns Nothing.
TrataErro:
        GALRAVAN_ShowError(Err, "3909", False)

    End Function

    ''' <summary>
    ''' Fills empty inputs of the enabled groups with 0, validates for the selected type, computes
    ''' the total into Text10, updates Label20 through CalculaPrevMin and writes the row through
    ''' AtualizaBase. Any validation failure exits before Text10 or the database is touched.
    ''' </summary>
    Private Sub CalculaPtos()
        ' Short holds the result of Double arithmetic, rounded on assignment. A total above 32767
        ' raises an overflow, so the handler reports it, and neither Text10 nor the database is
        ' updated.
        Dim TotalPtos As Short
        Dim Tipo As String

        On Error GoTo TrataErro

        TotalPtos = 0
        ' Only the groups the combo enabled are zero-filled; a disabled group's boxes keep their
        ' text.
        If Frame2.Enabled = True Then
            If Text3.Text = "" Then Text3.Text = 0
            If Text4.Text = "" Then Text4.Text = 0
            If Text5.Text = "" Then Text5.Text = 0
            ' Writing 0 into an empty Text6 runs text6_TextChanged, which clears Label7 and Text3
            ' again. With no area entered, validation therefore stops at Text3.
            If Text6.Text = "" Then Text6.Text = 0
        End If
        If Frame3.Enabled = True Then
            If Text7.Text = "" Then Text7.Text = 0
            ' Writing 0 into an empty Text8 runs text8_TextChanged, which sets Text7 to 1 and
            ' Label12 to "1 Pto".
            If Text8.Text = "" Then Text8.Text = 0
            If Text9.Text = "" Then Text9.Text = 0
            ' Writing 0 into an empty Text11 sets Text9 to 0 through text11_TextChanged.
            If Text11.Text = "" Then Text11.Text = 0
            If Text12.Text = "" Then Text12.Text = 0
            If Text13.Text = "" Then Text13.Text = 0
        End If

        '* Instrução
        Select Case Combo1.SelectedIndex
            ' The case numbers must match the order of the Combo1 items added in Load.
            Case 0  '* RESIDENCIAL :
                If VerificaCamposResid() = False Then Exit Sub
                ' With Option Strict Off, the strings are multiplied as numbers. For example,
                ' Text1 = 10, Text4 = 4, Text3 = 2 and Text5 = 2 give 10*4*2 + 2*2 = 84.
                TotalPtos = Text1.Text * Text4.Text * Text3.Text + Text3.Text * Text5.Text
                CalculaPrevMin("res")

            Case 1  '* COMERCIAL/INDUSTRIAL :
                If VerificaCamposComercial() = False Then Exit Sub
                ' Points per store times store count plus points per room times room count. For
                ' example, Text7 = 4, Text13 = 3, Text9 = 3 and Text12 = 5 give 12 + 15 = 27.
                TotalPtos = (Text7.Text * Text13.Text) + (Text9.Text * Text12.Text)
                CalculaPrevMin("com")

            Case 2  '* RESIDENCIAL/COMERCIAL :
                If VerificaCamposResid() = False Then Exit Sub
                If VerificaCamposComercial() = False Then Exit Sub
                ' The mixed type first takes the residential formula and then adds the commercial
                ' one. Both validations must have passed, so both groups hold numbers.
                TotalPtos = Text1.Text * Text4.Text * Text3.Text + Text3.Text * Text5.Text   ' Residencial
                TotalPtos = TotalPtos + ((Text7.Text * Text13.Text) + (Text9.Text * Text12.Text))  '  Comercial/Industrial
                CalculaPrevMin("rescom")

        End Select

        ' The extra points in Text2 are added whatever the type. Empty text adds nothing, and
        ' non-numeric text makes CDbl throw.
        If Text2.Text <> "" Then TotalPtos = TotalPtos + CDbl(Text2.Text)
        ' Text10 is written after every input assignment above, so no TextChanged handler clears
        ' it before AtualizaBase reads it.
        Text10.Text = CStr(TotalPtos)

        '* Estando tudo certo atualizar a tabela de Ptos da residencia ... Ok() !!!
        Call AtualizaBase()

        Exit Sub
TrataErro:
        GALRAVAN_ShowError(Err, "3910", False)

    End Sub

    Private Sub text11_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text11.Enter
        On Error Resume Next
        FocaText(Text11)
    End Sub

    Private Sub Text9_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text9.TextChanged

        Text10.Text = ""
    End Sub

    Private Sub Text9_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text9.Enter
        On Error Resume Next
        FocaText(Text9)
    End Sub

    ''' <summary>
    ''' Writes only the fields of the enabled groups plus Text2 and Text10 to ATELQUANTPTOS. INSERT
    ''' and UPDATE texts are built side by side, and the in-memory TabQuantPtos picks which one
    ''' runs.
    ''' </summary>
    Private Sub AtualizaBase()
        '* Esta rotina SALVA a tabela - ATELQUANTPTOS -
        On Error GoTo TrataErro

        Dim CMD As OleDb.OleDbCommand
        Dim SqlCampos As String
        Dim SqlValores As String
        Dim sqlUPD As String
        ' Each "?" added to the SQL strings is paired with one value added here in the same step.
        ' OLE DB binds "?" by position, so the list order must match the placeholder order in both
        ' statements.
        Dim Valores As New List(Of Object)

        Dim InsertInto As Boolean

        ' Monta tabela ATELQUANTPTOS
        ' Prepara as instruções SQL
        SqlCampos = "Insert into ATELQUANTPTOS (Id"
        ' IDProj is concatenated directly as the first value, matching the "(Id" column opening
        ' the INSERT column list.
        SqlValores = "Values (" & IDProj
        sqlUPD = "Update ATELQUANTPTOS Set "

        InsertInto = False
        ' No cached row for the project means the row has never been saved, so an INSERT is built.
        ' Otherwise an UPDATE is built.
        If TabQuantPtos.Select("ID = " & IDProj).Length <= 0 Then InsertInto = True


        ' INSTALACAO always comes first in the UPDATE without a leading comma, so every later
        ' piece can begin with ", ". Case Else covers index 2 and also no selection.
        Select Case Combo1.SelectedIndex
            Case 0
                SqlCampos = SqlCampos & ", INSTALACAO"
                SqlValores = SqlValores & ", 0"
                sqlUPD = sqlUPD & "INSTALACAO = 0"
            Case 1
                SqlCampos = SqlCampos & ", INSTALACAO"
                SqlValores = SqlValores & ", 1"
                sqlUPD = sqlUPD & "INSTALACAO = 1"
            Case Else
                SqlCampos = SqlCampos & ", INSTALACAO"
                SqlValores = SqlValores & ", 2"
                sqlUPD = sqlUPD & "INSTALACAO = 2"
        End Select

        '* Atualiza os dados de Residencial
        If Frame2.Enabled = True Then
            ' An empty box is left out of both statements. An UPDATE then keeps the column's
            ' current value, and an INSERT does not name it.
            If Text1.Text <> "" Then
                SqlCampos = SqlCampos & ", Pav"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", Pav = ?"
                ' Numeric fields go through ValorSql, which reads them as the screen's math does,
                ' in the current culture (for example "12,5" under pt-BR). Anything else throws,
                ' and the handler below reports it.
                Valores.Add(ValorSql(Text1.Text))
            End If
            If Text6.Text <> "" Then
                SqlCampos = SqlCampos & ", AAPto"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", AAPto = ?"
                Valores.Add(ValorSql(Text6.Text))
            End If

            If Text3.Text <> "" Then
                SqlCampos = SqlCampos & ", QPAPTO"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", QPAPTO = ?"
                Valores.Add(ValorSql(Text3.Text))
            End If
            ' The label text is stored with its suffix, for example "2 Ptos", and
            ' BuscaDadosProjeto puts it back into the label as it is.
            If Label7.Text <> "" Then
                SqlCampos = SqlCampos & ", MINPTOSAPTO"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", MINPTOSAPTO = ?"
                ' The label text goes in as a string, not through ValorSql.
                Valores.Add(Label7.Text)
            End If
            If Text4.Text <> "" Then
                SqlCampos = SqlCampos & ", QANDAR"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", QANDAR = ?"
                Valores.Add(ValorSql(Text4.Text))
            End If
            If Text5.Text <> "" Then
                SqlCampos = SqlCampos & ", QTERREO"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", QTERREO = ?"
                Valores.Add(ValorSql(Text5.Text))
            End If
            ' QQUARTO is written as a literal 1 or 0, so no value is added to Valores for it.
            If Option1.Checked = True Then
                SqlCampos = SqlCampos & ", QQUARTO"
                SqlValores = SqlValores & ", 1"
                sqlUPD = sqlUPD & ", QQUARTO = 1"
            Else
                SqlCampos = SqlCampos & ", QQUARTO"
                SqlValores = SqlValores & ", 0"
                sqlUPD = sqlUPD & ", QQUARTO = 0"
            End If
        End If

        '* Atualiza os dados do comercial 
        If Frame3.Enabled = True Then
            ' The commercial block adds its values after the residential ones, keeping
            ' placeholders and values in the same order.
            If Text7.Text <> "" Then
                SqlCampos = SqlCampos & ", QPLOJA"
                SqlValores = SqlValores & ", ?" 'qtde de ptos na loja
                sqlUPD = sqlUPD & ", QPLOJA = ?"
                Valores.Add(ValorSql(Text7.Text))
            End If
            If Text8.Text <> "" Then
                SqlCampos = SqlCampos & ", ALOJA"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", ALOJA = ?"
                Valores.Add(ValorSql(Text8.Text))
            End If
            If Text12.Text <> "" Then
                SqlCampos = SqlCampos & ", QUANTSALA"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", QUANTSALA = ?"
                Valores.Add(ValorSql(Text12.Text))
            End If
            If Text13.Text <> "" Then
                SqlCampos = SqlCampos & ", QUANTLOJA"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", QUANTLOJA = ?"
                Valores.Add(ValorSql(Text13.Text))
            End If
            If Label12.Text <> "" Then
                SqlCampos = SqlCampos & ", MINPTOSLOJA"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", MINPTOSLOJA = ?"
                Valores.Add(Label12.Text)
            End If
            If Text11.Text <> "" Then
                SqlCampos = SqlCampos & ", ASALA"
                SqlValores = SqlValores & ", ?"  'Area da sala/ Apart
                sqlUPD = sqlUPD & ", ASALA = ?"
                Valores.Add(ValorSql(Text11.Text))
            End If
            If Text9.Text <> "" Then
                SqlCampos = SqlCampos & ", QPSALA"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", QPSALA = ?"
                Valores.Add(ValorSql(Text9.Text))
            End If
            If Label17.Text <> "" Then
                SqlCampos = SqlCampos & ", MINPTOSSALA"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", MINPTOSSALA = ?"
                Valores.Add(Label17.Text)
            End If
        End If

        '* Outros Pontos ( Ponto complementar residencial ou comercial dado pelo usuario)
        If Text2.Text <> "" Then
            ' Text2 is saved whatever the enabled groups are, just as CalculaPtos adds it for
            ' every type.
            SqlCampos = SqlCampos & ", OPTOS"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", OPTOS = ?"
            Valores.Add(ValorSql(Text2.Text))
        End If

        '* Total de pontos calculados
        If Text10.Text <> "" Then
            ' An empty Text10 leaves TOTAL out of the statement. Text10 is empty after any input
            ' edit that has not been followed by a new calculation.
            SqlCampos = SqlCampos & ", TOTAL"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", TOTAL = ?"
            Valores.Add(ValorSql(Text10.Text))
        End If

        SqlCampos = SqlCampos & ")"
        SqlValores = SqlValores & ")"
        ' Only the UPDATE gets a WHERE clause; the INSERT carries the ID as its first value
        ' instead.
        sqlUPD = sqlUPD & " Where Id = " & IDProj

        CMD = New OleDb.OleDbCommand()
        With CMD
            .CommandType = CommandType.Text
            .Connection = APPLICATION_Library.Conn

            If InsertInto = True Then
                ' The two statements were built from the same pieces, so either one matches
                ' Valores.
                .CommandText = SqlCampos & SqlValores
            Else
                .CommandText = sqlUPD
            End If

            ' The name "?" is ignored by OLE DB; only the position counts.
            For Each Valor As Object In Valores
                .Parameters.AddWithValue("?", Valor)
            Next

            ' A failure jumps to TrataErro and skips the cache update below, so TabQuantPtos still
            ' reports no row and the next save tries an INSERT again.
            .ExecuteNonQuery()
        End With
        ' Any Select("ID = ...") match is enough for the later saves to choose UPDATE.
        CMD = Nothing
        ' The row just inserted is the one Ok updates.
        If InsertInto Then TabQuantPtos.LoadDataRow(New Object() {IDProj}, True)

        ' Lets pending window messages, such as repaints, run after the write.
        System.Windows.Forms.Application.DoEvents()

        Exit Sub
TrataErro:
        GALRAVAN_ShowError(Err, "3911", False)

    End Sub

    ''' <summary>
    ''' Builds the same field set as AtualizaBase for ATELCONTAPTOS, with TabContAptos deciding
    ''' between INSERT and UPDATE. The Instalacao column is named at the start of the column list,
    ''' and its value comes from the Select Case below.
    ''' </summary>
    Private Sub AtualContagemPrimAptos()
        '* Esta rotina SALVA a tabela - PRIMEIRO ACESSO - para ajudar na
        '* parte de contage de pontos de cada apto.
        On Error GoTo TrataErro

        Dim CMD As OleDb.OleDbCommand
        Dim SqlCampos As String
        Dim SqlValores As String
        Dim sqlUPD As String
        Dim InsertInto As Boolean
        Dim Valores As New List(Of Object)

        ' Prepara as instruções SQL
        SqlCampos = "Insert Into ATELCONTAPTOS (Id, Instalacao"
        ' The ID value comes first, matching the "(Id, Instalacao" column opening.
        SqlValores = "Values (" & IDProj
        sqlUPD = "Update ATELCONTAPTOS Set "

        InsertInto = False
        ' TabContAptos was filled in Load for this project only.
        If TabContAptos.Select("ID = " & IDProj).Length <= 0 Then InsertInto = True

        ' Each case adds one literal to the values and starts the SET clause, keeping the
        ' Instalacao column paired with its value.
        Select Case Combo1.SelectedIndex
            Case 0
                SqlValores = SqlValores & ", 0"
                sqlUPD = sqlUPD & "Instalacao = 0"
            Case 1
                SqlValores = SqlValores & ", 1"
                sqlUPD = sqlUPD & "Instalacao = 1"
            Case 2
                SqlValores = SqlValores & ", 2"
                sqlUPD = sqlUPD & "Instalacao = 2"
        End Select

        '* Atualiza os dados de Residencial
        If Frame2.Enabled = True Then
            ' Each block appends to both statement strings and to Valores together, as in
            ' AtualizaBase.
            If Text1.Text <> "" Then
                SqlCampos = SqlCampos & ", Pav"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", Pav = ?"
                Valores.Add(ValorSql(Text1.Text))
            End If
            If Text6.Text <> "" Then
                SqlCampos = SqlCampos & ", AAPto"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", AAPto = ?"
                Valores.Add(ValorSql(Text6.Text))
            End If

            If Text3.Text <> "" Then
                SqlCampos = SqlCampos & ", QPAPTO"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", QPAPTO = ?"
                Valores.Add(ValorSql(Text3.Text))
            End If
            If Label7.Text <> "" Then
                SqlCampos = SqlCampos & ", MINPTOSAPTO"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", MINPTOSAPTO = ?"
                Valores.Add(Label7.Text)
            End If
            If Text4.Text <> "" Then
                SqlCampos = SqlCampos & ", QANDAR"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", QANDAR = ?"
                Valores.Add(ValorSql(Text4.Text))
            End If
            If Text5.Text <> "" Then
                SqlCampos = SqlCampos & ", QTERREO"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", QTERREO = ?"
                Valores.Add(ValorSql(Text5.Text))
            End If
            If Option1.Checked = True Then
                SqlCampos = SqlCampos & ", QQUARTO"
                SqlValores = SqlValores & ", 1"
                sqlUPD = sqlUPD & ", QQUARTO = 1"
            Else
                SqlCampos = SqlCampos & ", QQUARTO"
                SqlValores = SqlValores & ", 0"
                sqlUPD = sqlUPD & ", QQUARTO = 0"
            End If
        End If

        '* Atualiza os dados do comercial 
        If Frame3.Enabled = True Then
            If Text7.Text <> "" Then
                SqlCampos = SqlCampos & ", QPLOJA"
                SqlValores = SqlValores & ", ?" 'qtde de ptos na loja
                sqlUPD = sqlUPD & ", QPLOJA = ?"
                Valores.Add(ValorSql(Text7.Text))
            End If
            If Text8.Text <> "" Then
                SqlCampos = SqlCampos & ", ALOJA"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", ALOJA = ?"
                Valores.Add(ValorSql(Text8.Text))
            End If
            If Text12.Text <> "" Then
                SqlCampos = SqlCampos & ", QUANTSALA"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", QUANTSALA = ?"
                Valores.Add(ValorSql(Text12.Text))
            End If
            If Text13.Text <> "" Then
                SqlCampos = SqlCampos & ", QUANTLOJA"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", QUANTLOJA = ?"
                Valores.Add(ValorSql(Text13.Text))
            End If
            If Label12.Text <> "" Then
                SqlCampos = SqlCampos & ", MINPTOSLOJA"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", MINPTOSLOJA = ?"
                Valores.Add(Label12.Text)
            End If
            If Text11.Text <> "" Then
                SqlCampos = SqlCampos & ", ASALA"
                SqlValores = SqlValores & ", ?"  'Area da sala/ Apart
                sqlUPD = sqlUPD & ", ASALA = ?"
                Valores.Add(ValorSql(Text11.Text))
            End If
            If Text9.Text <> "" Then
                SqlCampos = SqlCampos & ", QPSALA"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", QPSALA = ?"
                Valores.Add(ValorSql(Text9.Text))
            End If
            If Label7.Text <> "" Then
                SqlCampos = SqlCampos & ", MINPTOSSALA"
                SqlValores = SqlValores & ", ?"
                sqlUPD = sqlUPD & ", MINPTOSSALA = ?"
                Valores.Add(Label7.Text)
            End If
        End If

        '* Outros Pontos ( Ponto complementar residencial ou comercial dado pelo usuario)
        If Text2.Text <> "" Then
            SqlCampos = SqlCampos & ", OPTOS"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", OPTOS = ?"
            Valores.Add(ValorSql(Text2.Text))
        End If

        '* Total de pontos calculados
        If Text10.Text <> "" Then
            SqlCampos = SqlCampos & ", TOTAL"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", TOTAL = ?"
            Valores.Add(ValorSql(Text10.Text))
        End If

        '* Terminando a linha de instrução SQL
        SqlCampos = SqlCampos & ")"
        SqlValores = SqlValores & ")"

        ' The command is built and run the same way as in AtualizaBase.
        CMD = New OleDb.OleDbCommand()
        With CMD
            .CommandType = CommandType.Text
            .Connection = APPLICATION_Library.Conn

            If InsertInto = True Then
                .CommandText = SqlCampos & SqlValores
            Else
                .CommandText = sqlUPD
            End If

            ' Values are bound by position to the "?" markers in the chosen statement.
            For Each Valor As Object In Valores
                .Parameters.AddWithValue("?", Valor)
            Next

            .ExecuteNonQuery()
        End With
        CMD = Nothing

        Exit Sub
TrataErro:
        GALRAVAN_ShowError(Err, "3912", False)

    End Sub

    ''' <summary>
    ''' Copies the project's saved row from TabQuantPtos into the boxes and labels, then restores
    ''' the combo and enable state from INSTALACAO. Each box is assigned in a set order so that
    ''' TextChanged side effects are overwritten by saved values.
    ''' </summary>
    Private Sub BuscaDadosProjeto()
        '* Esta rotina atualiza os dados caso seja resgatado uma contagem de ptos
        '* jah efetuada anteriormente.

        Dim drAtelQuantPtos As DataRow
        Dim Instalacao As String
        On Error GoTo TrataErro

        ' Does nothing when the project has no saved row, so the defaults from Load remain.
        If TabQuantPtos.Select("ID = " & IDProj).Length > 0 Then
            drAtelQuantPtos = TabQuantPtos.Select("ID = " & IDProj)(0)

            ' DBNull.ToString returns an empty string, so a null column leaves its box empty.
            If drAtelQuantPtos.Item("PAV").ToString.Trim = "" Then
                Text1.Text = ""
            Else
                Text1.Text = drAtelQuantPtos.Item("PAV").ToString
            End If

            ' Setting Text6 runs text6_TextChanged, which rewrites Label7 and Text3. Both are
            ' assigned from the row further down, so the saved values win.
            If drAtelQuantPtos.Item("AAPTO").ToString.Trim = "" Then
                Text6.Text = ""
            Else
                Text6.Text = drAtelQuantPtos.Item("AAPTO").ToString
            End If
            ' Checking Option1 runs its handler, which sets Text3 to 3. Text3 is assigned from
            ' QPAPTO afterwards.
            If drAtelQuantPtos.Item("QQUARTO").ToString.Trim = "" Then
                Option1.Checked = True
            Else
                If CDbl(drAtelQuantPtos.Item("QQUARTO").ToString) = 0 Then
                    Option1.Checked = False
                Else
                    Option1.Checked = True
                End If
            End If
            If drAtelQuantPtos.Item("QANDAR").ToString.Trim = "" Then
                Text4.Text = ""
            Else
                Text4.Text = drAtelQuantPtos.Item("QANDAR").ToString
            End If
            If drAtelQuantPtos.Item("MINPTOSAPTO").ToString.Trim = "" Then
                Label7.Text = ""
            Else
                Label7.Text = drAtelQuantPtos.Item("MINPTOSAPTO").ToString
            End If
            ' QPAPTO is read after AAPTO and QQUARTO, whose handlers would otherwise leave their
            ' own value in Text3.
            If drAtelQuantPtos.Item("QPAPTO").ToString.Trim = "" Then
                Text3.Text = ""
            Else
                Text3.Text = drAtelQuantPtos.Item("QPAPTO").ToString
            End If
            If drAtelQuantPtos.Item("QTERREO").ToString.Trim = "" Then
                Text5.Text = ""
            Else
                Text5.Text = drAtelQuantPtos.Item("QTERREO").ToString
            End If
            ' Setting Text8 derives Text7 and Label12 through text8_TextChanged. QPLOJA and
            ' MINPTOSLOJA are assigned afterwards and replace them.
            If drAtelQuantPtos.Item("ALOJA").ToString.Trim = "" Then
                Text8.Text = ""
            Else
                Text8.Text = drAtelQuantPtos.Item("ALOJA").ToString
            End If
            If drAtelQuantPtos.Item("QUANTLOJA").ToString.Trim = "" Then
                Text13.Text = ""
            Else
                Text13.Text = drAtelQuantPtos.Item("QUANTLOJA").ToString
            End If
            If drAtelQuantPtos.Item("QUANTSALA").ToString.Trim = "" Then
                Text12.Text = ""
            Else
                Text12.Text = drAtelQuantPtos.Item("QUANTSALA").ToString
            End If
            If drAtelQuantPtos.Item("QPLOJA").ToString.Trim = "" Then
                Text7.Text = ""
            Else
                Text7.Text = drAtelQuantPtos.Item("QPLOJA").ToString
            End If
            If drAtelQuantPtos.Item("MINPTOSLOJA").ToString.Trim = "" Then
                Label12.Text = ""
            Else
                Label12.Text = drAtelQuantPtos.Item("MINPTOSLOJA").ToString
            End If
            ' Setting Text11 derives Text9 and Label17 through text11_TextChanged. Text9 is not
            ' read from QPSALA here, so it shows the value derived from ASALA, while Label17 is
            ' then replaced by MINPTOSSALA.
            If drAtelQuantPtos.Item("ASALA").ToString.Trim = "" Then
                Text11.Text = ""
            Else
                Text11.Text = drAtelQuantPtos.Item("ASALA").ToString
            End If
            If drAtelQuantPtos.Item("MINPTOSSALA").ToString.Trim = "" Then
                Label17.Text = ""
            Else
                Label17.Text = drAtelQuantPtos.Item("MINPTOSSALA").ToString
            End If
            If drAtelQuantPtos.Item("OPTOS").ToString.Trim = "" Then
                Text2.Text = ""
            Else
                Text2.Text = drAtelQuantPtos.Item("OPTOS").ToString
            End If
            ' TOTAL is assigned after every box whose change clears Text10, so the saved total
            ' stays visible.
            If drAtelQuantPtos.Item("TOTAL").ToString.Trim = "" Then
                Text10.Text = ""
            Else
                Text10.Text = drAtelQuantPtos.Item("TOTAL").ToString
            End If
            ' INSTALACAO is read as text; a null gives an empty string.
            Instalacao = drAtelQuantPtos.Item("INSTALACAO").ToString

            ' With Option Strict Off, the string is compared numerically with 0, 1 and 2.
            Select Case Instalacao
                Case 0
                    AtivaFrameRes()
                    ' Assigning an index the combo already has raises no event, which is why the
                    ' matching AtivaFrame routine is called directly first.
                    Combo1.SelectedIndex = 0
                Case 1
                    AtivaFrameCom()
                    Combo1.SelectedIndex = 1
                Case 2
                    AtivaFrameGeral()
                    Combo1.SelectedIndex = 2
            End Select

        End If

        Exit Sub
TrataErro:
        GALRAVAN_ShowError(Err, "3913", False)

    End Sub

    ''' <summary>
    ''' Saves every column of ATELQUANTPTOS whatever the enabled groups are. An empty box becomes a
    ''' literal 0, or '' for the MINPTOS texts, so an UPDATE overwrites all saved fields.
    ''' </summary>
    Private Sub SalvaDados()
        On Error GoTo TrataErro
        Dim CMD As System.Data.OleDb.OleDbCommand
        Dim SqlCampos As String
        Dim SqlValores As String
        Dim sqlUPD As String
        Dim Valores As New List(Of Object)

        Dim InsertInto As Boolean

        ' Monta tabela ATELQUANTPTOS
        ' Prepara as instruções SQL
        SqlCampos = "Insert into ATELQUANTPTOS(Id"
        SqlValores = "Values (" & IDProj
        sqlUPD = "Update ATELQUANTPTOS Set "

        InsertInto = False
        ' After Calculate has inserted the row, AtualizaBase has already added the ID to
        ' TabQuantPtos, so this save chooses UPDATE.
        If TabQuantPtos.Select("ID = " & IDProj).Length <= 0 Then InsertInto = True

        ' PAV opens the SET clause without a leading comma; every later column starts with ", ".
        ' Reordering columns means moving that comma too.
        If Text1.Text <> "" Then
            SqlCampos = SqlCampos & ", PAV"
            SqlValores = SqlValores & ", ?"
            ' Each "?" here is matched by the value added next, and list order follows the order
            ' of the If blocks.
            sqlUPD = sqlUPD & "PAV = ?"
            Valores.Add(ValorSql(Text1.Text))
        Else
            SqlCampos = SqlCampos & ", PAV"
            SqlValores = SqlValores & ", 0"
            sqlUPD = sqlUPD & "PAV = 0"
        End If
        If Text6.Text <> "" Then
            SqlCampos = SqlCampos & ", AAPTO"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", AAPTO = ?"
            Valores.Add(ValorSql(Text6.Text))
        Else
            SqlCampos = SqlCampos & ", AAPTO"
            SqlValores = SqlValores & ", 0"
            sqlUPD = sqlUPD & ", AAPTO = 0"
        End If

        If Option1.Checked = False Then
            SqlCampos = SqlCampos & ", QQUARTO"
            SqlValores = SqlValores & ", 0"
            sqlUPD = sqlUPD & ", QQUARTO = 0"
        Else
            SqlCampos = SqlCampos & ", QQUARTO"
            SqlValores = SqlValores & ", 1"
            sqlUPD = sqlUPD & ", QQUARTO = 1"
        End If

        If Text4.Text <> "" Then
            SqlCampos = SqlCampos & ", QANDAR"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", QANDAR = ?"
            Valores.Add(ValorSql(Text4.Text))
        Else
            SqlCampos = SqlCampos & ", QANDAR"
            SqlValores = SqlValores & ", 0"
            sqlUPD = sqlUPD & ", QANDAR = 0"
        End If
        ' The MINPTOS columns take the label text with its suffix, so their empty form is the
        ' literal '' rather than 0.
        If Label7.Text <> "" Then
            SqlCampos = SqlCampos & ", MINPTOSAPTO"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", MINPTOSAPTO = ?"
            Valores.Add(Label7.Text)
        Else
            SqlCampos = SqlCampos & ", MINPTOSAPTO"
            ' The literal is written straight into the SQL text, so nothing is added to Valores
            ' for it.
            SqlValores = SqlValores & ", ''"
            sqlUPD = sqlUPD & ", MINPTOSAPTO = ''"
        End If
        If Text3.Text <> "" Then
            SqlCampos = SqlCampos & ", QPAPTO"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", QPAPTO = ?"
            Valores.Add(ValorSql(Text3.Text))
        Else
            SqlCampos = SqlCampos & ", QPAPTO"
            SqlValores = SqlValores & ", 0"
            sqlUPD = sqlUPD & ", QPAPTO = 0"
        End If
        If Text5.Text <> "" Then
            SqlCampos = SqlCampos & ", QTERREO"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", QTERREO = ?"
            Valores.Add(ValorSql(Text5.Text))
        Else
            SqlCampos = SqlCampos & ", QTERREO"
            SqlValores = SqlValores & ", 0"
            sqlUPD = sqlUPD & ", QTERREO = 0"
        End If
        If Text8.Text <> "" Then
            SqlCampos = SqlCampos & ", ALOJA"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", ALOJA = ?"
            Valores.Add(ValorSql(Text8.Text))
        Else
            SqlCampos = SqlCampos & ", ALOJA"
            SqlValores = SqlValores & ", 0"
            sqlUPD = sqlUPD & ", ALOJA = 0"
        End If
        If Text13.Text <> "" Then
            SqlCampos = SqlCampos & ", QUANTLOJA"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", QUANTLOJA = ?"
            Valores.Add(ValorSql(Text13.Text))
        Else
            SqlCampos = SqlCampos & ", QUANTLOJA"
            SqlValores = SqlValores & ", 0"
            sqlUPD = sqlUPD & ", QUANTLOJA = 0"
        End If
        If Text12.Text <> "" Then
            SqlCampos = SqlCampos & ", QUANTSALA"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", QUANTSALA = ?"
            Valores.Add(ValorSql(Text12.Text))
        Else
            SqlCampos = SqlCampos & ", QUANTSALA"
            SqlValores = SqlValores & ", 0"
            sqlUPD = sqlUPD & ", QUANTSALA = 0"
        End If
        If Text7.Text <> "" Then
            SqlCampos = SqlCampos & ", QPLOJA"
            SqlValores = SqlValores & ", ?" 'qtde de ptos na loja
            sqlUPD = sqlUPD & ", QPLOJA = ?"
            Valores.Add(ValorSql(Text7.Text))
        Else
            SqlCampos = SqlCampos & ", QPLOJA"
            SqlValores = SqlValores & ", 0"
            sqlUPD = sqlUPD & ", QPLOJA = 0"
        End If
        If Label12.Text <> "" Then
            SqlCampos = SqlCampos & ", MINPTOSLOJA"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", MINPTOSLOJA = ?"
            Valores.Add(Label12.Text)
        Else
            SqlCampos = SqlCampos & ", MINPTOSLOJA"
            SqlValores = SqlValores & ", ''"
            sqlUPD = sqlUPD & ", MINPTOSLOJA = ''"
        End If
        If Text11.Text <> "" Then
            SqlCampos = SqlCampos & ", ASALA"
            SqlValores = SqlValores & ", ?"  'Area da sala/ Apart
            sqlUPD = sqlUPD & ", ASALA = ?"
            Valores.Add(ValorSql(Text11.Text))
        Else
            SqlCampos = SqlCampos & ", ASALA"
            SqlValores = SqlValores & ", 0"
            sqlUPD = sqlUPD & ", ASALA = 0"
        End If

        If Label17.Text <> "" Then
            SqlCampos = SqlCampos & ", MINPTOSSALA"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", MINPTOSSALA = ?"
            Valores.Add(Label17.Text)
        Else
            SqlCampos = SqlCampos & ", MINPTOSSALA"
            SqlValores = SqlValores & ", ''"
            sqlUPD = sqlUPD & ", MINPTOSSALA = ''"
        End If
        If Text10.Text <> "" Then
            SqlCampos = SqlCampos & ", TOTAL"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", TOTAL = ?"
            Valores.Add(ValorSql(Text10.Text))
        Else
            SqlCampos = SqlCampos & ", TOTAL"
            SqlValores = SqlValores & ", 0"
            sqlUPD = sqlUPD & ", TOTAL = 0"
        End If
        If Text9.Text <> "" Then
            SqlCampos = SqlCampos & ", QPSALA"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", QPSALA = ?"
            Valores.Add(ValorSql(Text9.Text))
        Else
            SqlCampos = SqlCampos & ", QPSALA"
            SqlValores = SqlValores & ", 0"
            sqlUPD = sqlUPD & ", QPSALA = 0"
        End If

        If Text2.Text <> "" Then
            SqlCampos = SqlCampos & ", OPTOS"
            SqlValores = SqlValores & ", ?"
            sqlUPD = sqlUPD & ", OPTOS = ?"
            Valores.Add(ValorSql(Text2.Text))
        Else
            SqlCampos = SqlCampos & ", OPTOS"
            SqlValores = SqlValores & ", 0"
            sqlUPD = sqlUPD & ", OPTOS = 0"
        End If

        ' INSTALACAO is appended last here, so it keeps the leading comma.
        Select Case Combo1.SelectedIndex
            Case 0
                SqlCampos = SqlCampos & ", INSTALACAO"
                SqlValores = SqlValores & ", 0"
                sqlUPD = sqlUPD & ", INSTALACAO = 0"
            Case 1
                SqlCampos = SqlCampos & ", INSTALACAO"
                SqlValores = SqlValores & ", 1"
                sqlUPD = sqlUPD & ", INSTALACAO = 1"
            Case 2
                SqlCampos = SqlCampos & ", INSTALACAO"
                SqlValores = SqlValores & ", 2"
                sqlUPD = sqlUPD & ", INSTALACAO = 2"
            ' No selection (-1) is stored as 0, the same as residential.
            Case Else
                SqlCampos = SqlCampos & ", INSTALACAO"
                SqlValores = SqlValores & ", 0"
                sqlUPD = sqlUPD & ", INSTALACAO = 0"
        End Select

        ' Terminando a linha de instrução SQL
        SqlCampos = SqlCampos & ")"
        SqlValores = SqlValores & ")"
        ' IDProj is concatenated into the WHERE clause; the INSERT carries it as its first value
        ' instead.
        sqlUPD = sqlUPD & " Where Id = " & IDProj

        CMD = New OleDb.OleDbCommand()
        With CMD
            .CommandType = CommandType.Text
            .Connection = APPLICATION_Library.Conn

            If InsertInto = True Then
                .CommandText = SqlCampos & SqlValores
            Else
                .CommandText = sqlUPD
            End If

            ' Values are bound in list order to the "?" markers of whichever statement was chosen.
            For Each Valor As Object In Valores
                .Parameters.AddWithValue("?", Valor)
            Next

            .ExecuteNonQuery()
        End With
        CMD = Nothing

        Exit Sub
TrataErro:
        GALRAVAN_ShowError(Err, "3913", False)
    End Sub

    ''' <summary>
    ''' Selects all of a box's text from position 0, so typing on entry replaces the old value.
    ''' Callers ignore its result.
    ''' </summary>
    Public Function FocaText(ByRef texto As System.Windows.Forms.TextBox)
        On Error Resume Next
        With texto
            ' Length comes from Len on the current text, so an empty box gives a length of 0.
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With
    End Function

    ''' <summary>
    ''' Rounds the number in a TextBox up to a whole number. It keeps the characters before the
    ''' first "," or "." and adds 1 when any decimal mark is found; otherwise it returns the whole
    ''' text converted. Empty text returns 0.
    ''' </summary>
    Public Function Arredonda(ByRef texto As System.Windows.Forms.TextBox) As Double
        Dim i As Short
        Dim Ponteiro As Boolean
        Dim varText As String
        Dim valor As String
        On Error GoTo TrataErro

        Ponteiro = False
        valor = ""
        ' Mid is 1-based, so scanning starts at 1 and runs through Len inclusive.
        i = 1
        With texto
            .SelectionStart = 0
            If .Text = "" Then
                Exit Function
            End If
            ' Text written from a Double carries no group separator, so the first separator found
            ' is the decimal mark.
            Do While i <= Len(.Text)
                varText = Mid(texto.Text, i, 1)
                ' Both marks are accepted, so the rounding works whichever decimal separator the
                ' culture produces.
                If varText = "," Or varText = "." Then
                    ' For example, "3,5" or "3.5" gives 3 + 1 = 4, and "0,8" gives 1. Text that
                    ' begins with the mark leaves valor empty, so CDbl throws.
                    Arredonda = CDbl(valor) + 1
                    Exit Function
                Else
                    valor = valor & varText
                End If
                i = i + 1
            Loop
            ' Reached only when no decimal mark was found. For example, "2" returns 2.
            Arredonda = CDbl(.Text)
        End With

        Exit Function
TrataErro:
        ' After reporting the error, the function returns its default of 0.
        GALRAVAN_ShowError(Err, "3914", False)
    End Function

    '* Converte o texto numérico digitado para o valor do parâmetro SQL
    Private Function ValorSql(ByVal texto As String) As Double
        ' Parses with the current culture, as CDbl does for the screen's math and as the boxes are
        ' filled from Doubles. Group separators or empty text throw FormatException.
        Return Double.Parse(texto, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.CurrentCulture)
    End Function

End Class
