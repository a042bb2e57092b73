' Turns three point counts into sizing results for boxes, conduits and cables, then loads them
' from and saves them to the project's stored data. The counts are the building total in Text2,
' the distribution box in Text1 and the pass-through box in Text3. On Load, the form reads the
' project's points summary (ATELQUANTPTOS) and its saved results (ATELDADOS) into shared tables
' and restores the text boxes. CalculaGeral first applies fixed threshold rules. It then fills
' lookup tables filtered by the building type chosen on SSTab1 and hands each remaining step to an
' external Calc routine with the boxes it should write. SalvaDados writes every result box back to
' ATELDADOS for IDProj, either as an insert or an update. The save button returns 1 through
' giReturnDoModal_Class and the close button returns 0.
Option Strict Off
Option Explicit On
Imports APWR_Library
Imports APPLICATION_Library
Imports GALRAVAN_Library

Friend Class frmCalculo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Command codes for the uCommand argument of the HtmlHelp API declared below.
    ''' </summary>
    Const HH_DISPLAY_TOPIC As Integer = &H0
    Const HH_SET_WIN_TYPE As Integer = &H4
    Const HH_GET_WIN_TYPE As Integer = &H5
    Const HH_GET_WIN_HANDLE As Integer = &H6
    Const HH_DISPLAY_TEXT_POPUP As Integer = &HE
    Const HH_HELP_CONTEXT As Integer = &HF
    Const HH_TP_HELP_CONTEXTMENU As Integer = &H10
    Const HH_TP_HELP_WM_HELP As Integer = &H11

    ''' <summary>
    ''' Binds to the ANSI entry point HtmlHelpA in hhctrl.ocx; the window handle and dwData are
    ''' passed as 32-bit Integers.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" _
                              (ByVal hwndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, _
                               ByVal dwData As Integer) As Integer

    ''' <summary>
    ''' Blanks the primary internal box results (DG, distribution, pass-through and their
    ''' designations); Resume Next lets the remaining boxes clear even if one assignment fails.
    ''' </summary>
    Private Sub LimpaCxPrimInterna()
        On Error Resume Next
        Text5.Text = "" 'CIP DG
        Text4.Text = "" 'CIP Distr
        Text7.Text = "" 'CIP Passagem
        Text16.Text = "" 'Sala DG
        Text14.Text = "" 'Poço de elevacao
        Text17.Text = "" 'Caixa subterrânea
    End Sub
    ''' <summary>
    ''' Blanks the four underground entry box results: type, length, width and depth.
    ''' </summary>
    Private Sub LimpaCxSubEntrada()
        On Error Resume Next
        Text9.Text = "" 'CSE
        Text10.Text = "" 'CSC
        Text18.Text = "" 'CSL (largura)
        Text19.Text = "" 'CSP (profundidade)
    End Sub
    ''' <summary>
    ''' Blanks the underground entry tube note, diameter and duct count, ignoring errors the same
    ''' way as the other clearing routines.
    ''' </summary>
    Public Function LimpaTubEntSub()
        On Error Resume Next
        info1.Text = "" 'Tub Entrada Sub
        Text8.Text = "" 'TED -> tubulcao de entrada, diametro
        Text20.Text = "" 'TENRO --> n° de dutos
    End Function


    ''' <summary>
    ''' Works in two stages: fixed rules on the three counts write direct answers and switch off
    ''' matching Calc* flags, then the steps whose flag is still True get table-driven results. Each
    ''' flag governs one output group, so a group is written either by a rule here or by its Calc
    ''' routine in one run.
    ''' </summary>
    Private Sub CalculaGeral()
        On Error GoTo Error_Handler
        Dim CalcTubEntrada As Boolean
        Dim CalcTubIntPrim As Boolean
        Dim CalcCaboEntGer As Boolean
        Dim CalcCaboCaixaPas As Boolean
        Dim CalcCaboCaixaDist As Boolean
        Dim CalcCxDist As Boolean
        Dim CalcCxPass As Boolean
        Dim CalcCxSubt As Boolean
        Dim CalcCxDG As Boolean
        Dim infor As String
        Dim TipoEd As Short
        Dim resp As Integer

        'Quantidade de ptos acumulados no prédio em branco
        If Text2.Text = "" Then
            ' A blank building total stops the whole calculation before any result box changes;
            ' the message text comes from resource 14067 and focus goes back to Text2.
            resp = "14067"
            MsgBox(APWR_sGetMsgRsc(resp), MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Campo faltando !!!")
            Text2.Focus()
            Exit Sub
        End If

        'Limpar os dados quando mudar as opçoes
        infor = ""
        ' Every step starts enabled; the rules below can only switch steps off, never back on.
        CalcTubEntrada = True
        CalcCaboCaixaPas = True
        CalcCaboCaixaDist = True
        CalcCaboEntGer = True
        CalcTubIntPrim = True
        CalcCxDist = True
        CalcCxPass = True
        CalcCxSubt = True
        CalcCxDG = True

        If Not Text2.Text = "" Then 'Calculo das Caixas
            ' Above 500 building points, no DG box is sized and the designation becomes a DG room;
            ' e.g. 520 points give "--" and "Sala de DG", and CalcCaixaDG is skipped.
            If CDbl(Text2.Text) > 500 Then
                'c100 -- sala de DG
                Text5.Text = "--"
                Text16.Text = "Sala de DG"
                CalcCxDG = False
            End If
        Else
            CalcCxDG = False
        End If
        If Text3.Text <> "" Then 'Calculo das Caixas
            ' Above 432 points on the pass-through box, it is replaced by an elevation shaft. A
            ' blank Text3 skips the pass-through box step entirely.
            If CDbl(Text3.Text) > 432 Then
                'C101 - cxe_crc_r
                Text7.Text = "--" 'CIP Passagem
                Text14.Text = "Poço de Elevação"
                CalcCxPass = False
            End If
        Else
            CalcCxPass = False
        End If


        ' The underground box threshold depends on the building-type tab: 500 on tab 0 and 556 on
        ' tab 1. Above it, fixed dimensions are written (type I, 210 x 130 x 190). Example: 520
        ' points on tab 1 is not above 556, so CalcCxSubEntrada still runs from the table.
        If SSTab1.SelectedIndex = 0 Then 'Calculo das Caixas
            If Text2.Text <> "" Then 'Calculo das Caixas
                If CDbl(Text2.Text) > 500 Then
                    'C100 - cxc_cst_r
                    Text9.Text = "I"  'CSE
                    Text10.Text = 210 ' CSC
                    Text18.Text = 130 'CSL (largura)
                    Text19.Text = 190  'CSP (profundidade)
                    CalcCxSubt = False
                End If
            Else
                CalcCxSubt = False
            End If
        Else
            If Text2.Text <> "" Then 'Calculo das Caixas
                If CDbl(Text2.Text) > 556 Then
                    'C115 - cxc_cst_c
                    Text9.Text = "I"  'CSE
                    Text10.Text = 210 ' CSC
                    Text18.Text = 130 'CSL (largura)
                    Text19.Text = 190  'CSP (profundidade)
                    CalcCxSubt = False
                End If
            Else
                CalcCxSubt = False
            End If
        End If


        'Calculo das tubulacoes internas primarias
        If SSTab1.SelectedIndex = 0 Then
            ' Above 432 points on tab 0, or 380 on tab 1, the distribution count leads to an
            ' elevation shaft. In that case both the internal primary tubing and the distribution
            ' box are cleared and marked, and both table steps are switched off; a blank Text1
            ' switches off both as well.
            If Text1.Text <> "" Then 'Calculo das tubulacoes
                If CDbl(Text1.Text) > 432 Then
                    'T201 - ced_tbi_r
                    Text6.Text = "" 'TIP Diametro
                    Text15.Text = "Poço de Elevação" 'TIP n° de tubos
                    Text4.Text = "" 'CIP Distr
                    Text17.Text = "Poço de Elevação"
                    CalcTubIntPrim = False
                    CalcCxDist = False
                End If
            Else
                CalcTubIntPrim = False
                CalcCxDist = False
            End If
        Else
            If Text1.Text <> "" Then 'Calculo das tubulacoes
                If CDbl(Text1.Text) > 380 Then
                    'T217 - ctc_tbi_c
                    Text6.Text = "" 'TIP Diametro
                    Text15.Text = "Poço de Elevação" 'TIP n° de tubos
                    Text4.Text = "" 'CIP Distr
                    Text17.Text = "Poço de Elevação"
                    CalcTubIntPrim = False
                    CalcCxDist = False
                End If

            Else
                CalcTubIntPrim = False
                CalcCxDist = False
            End If
        End If


        'Calculo dos Cabos
        If Text2.Text = "" Then
            CalcCaboEntGer = False
            CalcTubEntrada = False
            Text11.Text = "--" 'CC n°
            Text21.Text = "FIOS FI" 'CC Designação
            Text8.Text = "--" 'TE diametro
            Text20.Text = "--" 'TE n° de dutos
            info1.Text = ""
        Else
            ' Six points or fewer need plain wires ("FIOS FI") instead of a general entry cable.
            ' Only the cable step is switched off, so e.g. 4 points still size the entry tube.
            If CDbl(Text2.Text) <= 6 Then
                'C123 - cbe_cnc
                'C124 - cbr_cnc
                'C125 - cbs_cnc
                'C126 - ctb_cnc
                Text11.Text = "--" 'CC n°
                Text21.Text = "FIOS FI" 'CC Designação
                CalcCaboEntGer = False
            End If
            If SSTab1.SelectedIndex = 0 Then
                ' Above 1200 points (tab 0) or 1380 (tab 1), no entry tube is sized and info1
                ' refers the case to the operator; 1300 points therefore differ between the two
                ' tabs.
                If CDbl(Text2.Text) > 1200 Then
                    'Nao faz o cabo de Entrada geral e nem o tubo de entrada
                    Text8.Text = "--" 'TE diametro
                    Text20.Text = "--" 'TE n° de dutos
                    info1.Text = "Estudos com a operadora"
                    CalcTubEntrada = False
                End If
            Else
                If CDbl(Text2.Text) > 1380 Then
                    'Nao faz o cabo de Entrada geral e nem o tubo de entrada
                    Text8.Text = "--" 'TE diametro
                    Text20.Text = "--" 'TE n° de dutos
                    info1.Text = "Estudos com a operadora"
                    CalcTubEntrada = False
                End If
            End If
        End If

        If Text1.Text = "" Then
            CalcCaboCaixaDist = False
        Else
            ' The same six-point wire rule, applied to the cable feeding the distribution box.
            If CDbl(Text1.Text) <= 6 Then
                'C120 - cbe_rst
                'C121 - cbr_rst
                'C122 - cbs_rst
                Text12.Text = "--" 'CD n°
                Text22.Text = "FIOS FI" 'CD Designação
                CalcCaboCaixaDist = False
            End If
        End If

        If Text3.Text = "" Then
            CalcCaboCaixaPas = False
        Else
            ' The six-point wire rule for the cable feeding the pass-through box; a blank Text3
            ' skips that cable step.
            If CDbl(Text3.Text) <= 6 Then
                'C120
                'C121
                'C122
                Text13.Text = "--" 'CP n°
                Text23.Text = "FIOS FI" 'CP Designação
                CalcCaboCaixaPas = False
            End If
        End If

        ' The selected tab decides the building type (0 or 1), which filters each lookup query by
        ' TIPOEDIFICIO.
        If SSTab1.SelectedIndex = 0 Then
            TipoEd = 0
        Else
            TipoEd = 1
        End If

        ' Each lookup query is built by concatenating TipoEd and fills a table shared at form or
        ' module level; those tables are what the Calc routines below receive.
        Dim daAdapterCXPRIMINT As New System.Data.OleDb.OleDbDataAdapter("select * from ATELDCAIXAPRIM Where TIPOEDIFICIO = " & TipoEd & "", Conn)

        daAdapterCXPRIMINT.Fill(TabCxPrimInterna)
        daAdapterCXPRIMINT = Nothing

        Dim daAdapterCXSUBENT As New System.Data.OleDb.OleDbDataAdapter("select * from ATELDCAIXASUB Where TIPOEDIFICIO = " & TipoEd & "", Conn)

        daAdapterCXSUBENT.Fill(TabCxSubEntrada)
        daAdapterCXSUBENT = Nothing

        Dim daAdapterENTSUB As New System.Data.OleDb.OleDbDataAdapter("select * from ATELDTENTSUB Where TIPOEDIFICIO = " & TipoEd & "", Conn)

        daAdapterENTSUB.Fill(TabEntradaSub)
        daAdapterENTSUB = Nothing

        Dim daAdapterTUBPRIM As New System.Data.OleDb.OleDbDataAdapter("select * from ATELDTPRIM Where TIPOEDIFICIO = " & TipoEd & "", Conn)

        daAdapterTUBPRIM.Fill(TabTubPrim)
        daAdapterTUBPRIM = Nothing

        Dim daAdapterCABOINTER As New System.Data.OleDb.OleDbDataAdapter("select * from ATELDCABOINT Where TIPOEDIFICIO = " & TipoEd & "", Conn)

        daAdapterCABOINTER.Fill(TabCaboInt)
        daAdapterCABOINTER = Nothing

        ' Cable types are loaded without a building-type filter, unlike the other lookups.
        Dim daAdapterTIPOCABO As New System.Data.OleDb.OleDbDataAdapter("select * from ATELDTIPOCABO", Conn)

        daAdapterTIPOCABO.Fill(TabTipoCabo)

        ' These start as empty tables and are only replaced by copies when the matching cable step
        ' is still enabled.
        Dim TabTempCaboEntGer As New DataTable
        Dim TabTempCaboCaixaPas As New DataTable
        Dim TabTempTipoEntGer As New DataTable
        Dim TabTempTipoCaixaPas As New DataTable

        If CalcCaboCaixaDist Then
            ' The distribution-box and pass-through-box cable routines get their own copies (rows
            ' included) of TabCaboInt and TabTipoCabo.
            TabTempCaboEntGer = TabCaboInt.Copy
            TabTempTipoEntGer = TabTipoCabo.Copy
        End If

        If CalcCaboCaixaPas Then
            TabTempCaboCaixaPas = TabCaboInt.Copy
            TabTempTipoCaixaPas = TabTipoCabo.Copy
        End If

        ' Each enabled step gets its lookup table, the relevant count converted with CDbl, the
        ' text boxes for its results and, where taken, an extra string argument.
        If CalcCxDG Then
            CalcCaixaDG(TabCxPrimInterna, CDbl(Text2.Text), Text5, Text16, "")
        End If

        If CalcCxDist Then
            CalcCaixaDistribuicao(TabCxPrimInterna, CDbl(Text1.Text), Text4, Text17, "")
        End If

        If CalcCxPass Then
            CalcCaixaPassagem(TabCxPrimInterna, CDbl(Text3.Text), Text7, Text14, "")
        End If


        If CalcCxSubt Then
            CalcCxSubEntrada(TabCxSubEntrada, CDbl(Text2.Text), Text9, Text10, Text18, Text19, "")
        End If


        If CalcTubIntPrim Then
            CalcTubIntPrimaria(TabTubPrim, CDbl(Text1.Text), Text6, Text15, "")
        End If


        If CalcTubEntrada Then
            ' Only the entry tube step passes a variable for the extra string; info1 is then set
            ' to whatever infor holds after the call.
            CalculaTubEntrada(TabEntradaSub, CDbl(Text2.Text), Text8, Text20, infor)
            info1.Text = infor
        End If


        If CalcCaboEntGer Then
            ' The general entry cable works on the shared TabCaboInt and TabTipoCabo themselves,
            ' while the two box cables below get the copies made earlier.
            CalcCaboEntGeral(TabCaboInt, TabTipoCabo, CDbl(Text2.Text), Text11, Text21)
        End If


        If CalcCaboCaixaDist Then
            CalcCaboCxDist(TabTempCaboEntGer, TabTempTipoEntGer, CDbl(Text1.Text), Text12, Text22)
        End If

        If CalcCaboCaixaPas Then
            CalcCaboCxPas(TabTempCaboCaixaPas, TabTempTipoCaixaPas, CDbl(Text3.Text), Text13, Text23)
        End If

        ' Drops the references to the temporary copies once all steps have run.
        TabTempCaboEntGer = Nothing
        TabTempCaboCaixaPas = Nothing
        TabTempTipoEntGer = Nothing
        TabTempTipoCaixaPas = Nothing

        Exit Sub
' Any runtime error jumps here, including CDbl on text that is not a number, and is reported with
' code "3751". Results already written before the error stay in their boxes.
Error_Handler:
        GALRAVAN_ShowError(Err, "3751", False)
    End Sub

    ''' <summary>
    ''' Applies the localized captions from message resources each time the form becomes active, so
    ''' they are set again whenever it regains focus; Label27 and Label30 share resource 14024.
    ''' </summary>
    Private Sub frmCalculo_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        On Error GoTo Error_Handler

        SSTab1.TabPages.Item(0).Text = APWR_sGetMsgRsc(14051)
        SSTab1.TabPages.Item(1).Text = APWR_sGetMsgRsc(14052)
        Label1.Text = APWR_sGetMsgRsc(14053)
        Label4.Text = APWR_sGetMsgRsc(14054)
        Label6.Text = APWR_sGetMsgRsc(14055)
        Label10.Text = APWR_sGetMsgRsc(14056)
        Label3.Text = APWR_sGetMsgRsc(14057)
        Label5.Text = APWR_sGetMsgRsc(14058)
        Label8.Text = APWR_sGetMsgRsc(14059)
        Label22.Text = APWR_sGetMsgRsc(14060)
        Label24.Text = APWR_sGetMsgRsc(14061)
        Label28.Text = APWR_sGetMsgRsc(14062)
        Label29.Text = APWR_sGetMsgRsc(14063)
        Label26.Text = APWR_sGetMsgRsc(14064)
        Label23.Text = APWR_sGetMsgRsc(14065)
        Label25.Text = APWR_sGetMsgRsc(14066)
        Label2.Text = APWR_sGetMsgRsc(14021)
        Label7.Text = APWR_sGetMsgRsc(14022)
        Label11.Text = APWR_sGetMsgRsc(14023)
        Label27.Text = APWR_sGetMsgRsc(14024)
        Label30.Text = APWR_sGetMsgRsc(14024)
        Label14.Text = APWR_sGetMsgRsc(14027)
        Label16.Text = APWR_sGetMsgRsc(14028)
        Label12.Text = APWR_sGetMsgRsc(14029)
        Label15.Text = APWR_sGetMsgRsc(14030)
        Label45.Text = APWR_sGetMsgRsc(14031)
        Label13.Text = APWR_sGetMsgRsc(14032)
        Label17.Text = APWR_sGetMsgRsc(14033)
        Label42.Text = APWR_sGetMsgRsc(14034)
        Label18.Text = APWR_sGetMsgRsc(14035)
        Label39.Text = APWR_sGetMsgRsc(14036)
        Label40.Text = APWR_sGetMsgRsc(14037)
        Label41.Text = APWR_sGetMsgRsc(14038)
        Label37.Text = APWR_sGetMsgRsc(14039)
        Label38.Text = APWR_sGetMsgRsc(14040)
        Frame4.Text = APWR_sGetMsgRsc(14041)

        Label19.Text = APWR_sGetMsgRsc(14042)
        Label20.Text = APWR_sGetMsgRsc(14043)
        Label21.Text = APWR_sGetMsgRsc(14044)
        Label46.Text = APWR_sGetMsgRsc(14045)
        Label47.Text = APWR_sGetMsgRsc(14046)

        Exit Sub
Error_Handler:
        GALRAVAN_ShowError(Err, "3752", False)
    End Sub

    ''' <summary>
    ''' Startup order matters: Initialize must succeed, then the summary and saved-data tables are
    ''' filled for IDProj before any text box is restored from them.
    ''' </summary>
    Private Sub frmCalculo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo Error_Handler
        Me.Refresh()

        ' If initialization fails, the form is disposed before any query runs.
        If Not Initialize() Then
            Me.Dispose(True)
            Exit Sub
        End If

        ' Fills the shared points-summary table with the row for the current project;
        ' BuscaDadosProjeto reads from it.
        Dim daQuantPtos As New System.Data.OleDb.OleDbDataAdapter("select * from ATELQUANTPTOS where id = " & IDProj & "", Conn)
        daQuantPtos.Fill(TabQuantPtos)
        daQuantPtos = Nothing

        Dim daDadosPadrao As New System.Data.OleDb.OleDbDataAdapter("select * from ATELDADOS where id = " & IDProj & "", Conn)
        ' Fills the saved-results table for the project; SalvaDados later checks it to choose
        ' between insert and update.
        daDadosPadrao.Fill(TabDadosPadrao)

        ' Without a points-summary row the form cannot calculate, so it returns 0 and closes;
        ' BuscaDadosProjeto also returns False if it hits an error.
        If Not BuscaDadosProjeto() Then
            MsgBox("Informe antes os dados da edificação !", MsgBoxStyle.Information, Nothing)
            giReturnDoModal_Class = 0
            gbReadyToClose = True
            Me.Dispose(True)
            Exit Sub
        End If

        On Error GoTo Error_Handler
        Dim TabTemp As DataTable = TabDadosPadrao
        Dim LinT As DataRow

        ' Restores each saved result into its box when a saved row exists. The ToString.Trim test
        ' turns DBNull and blank values into an empty box rather than an error.
        If (TabTemp.Select("ID = " & IDProj).Length > 0) Then
            LinT = TabTemp.Select("ID = " & IDProj)(0)

            If LinT("PTOSPREDIO").ToString.Trim = "" Then
                Text2.Text = ""
            Else
                Text2.Text = LinT("PTOSPREDIO")
            End If

            If LinT("PTOSCD").ToString.Trim = "" Then
                Text1.Text = ""
            Else
                Text1.Text = LinT("PTOSCD")
            End If

            If LinT("PTOSPAS").ToString.Trim = "" Then
                Text3.Text = ""
            Else
                Text3.Text = LinT("PTOSPAS")
            End If

            If LinT("TID").ToString.Trim = "" Then
                Text6.Text = ""
            Else
                Text6.Text = LinT("TID").ToString
            End If

            If LinT("TINRO").ToString.Trim = "" Then
                Text15.Text = ""
            Else
                Text15.Text = LinT("TINRO").ToString
            End If

            If LinT("TDGD").ToString.Trim = "" Then
                Text5.Text = ""
            Else
                Text5.Text = LinT("TDGD").ToString
            End If

            If LinT("TDGNRO").ToString.Trim = "" Then
                Text16.Text = ""
            Else
                Text16.Text = LinT("TDGNRO").ToString
            End If

            If LinT("TCDD").ToString.Trim = "" Then
                Text4.Text = ""
            Else
                Text4.Text = LinT("TCDD").ToString
            End If

            If LinT("TCDNRO").ToString.Trim = "" Then
                Text17.Text = ""
            Else
                Text17.Text = LinT("TCDNRO").ToString
            End If

            If LinT("TCPD").ToString.Trim = "" Then
                Text7.Text = ""
            Else
                Text7.Text = LinT("TCPD").ToString
            End If

            If LinT("TCPNRO").ToString.Trim = "" Then
                Text14.Text = ""
            Else
                Text14.Text = LinT("TCPNRO").ToString
            End If

            If LinT("TED").ToString.Trim = "" Then
                Text8.Text = ""
            Else
                Text8.Text = LinT("TED").ToString
            End If

            If LinT("TENRO").ToString.Trim = "" Then
                Text20.Text = ""
            Else
                Text20.Text = LinT("TENRO").ToString
            End If

            If LinT("TCST").ToString.Trim = "" Then
                Text9.Text = ""
            Else
                Text9.Text = LinT("TCST").ToString
            End If

            If LinT("TCSC").ToString.Trim = "" Then
                Text10.Text = ""
            Else
                Text10.Text = LinT("TCSC").ToString
            End If

            If LinT("TCSL").ToString.Trim = "" Then
                Text18.Text = ""
            Else
                Text18.Text = LinT("TCSL").ToString
            End If

            If LinT("TCSP").ToString.Trim = "" Then
                Text19.Text = ""
            Else
                Text19.Text = LinT("TCSP").ToString
            End If

            If LinT("TCNRO").ToString.Trim = "" Then
                Text11.Text = ""
            Else
                Text11.Text = LinT("TCNRO").ToString
            End If

            If LinT("TCDES").ToString.Trim = "" Then
                Text21.Text = ""
            Else
                Text21.Text = LinT("TCDES").ToString
            End If

            If LinT("TCCDNRO").ToString.Trim = "" Then
                Text12.Text = ""
            Else
                Text12.Text = LinT("TCCDNRO").ToString
            End If

            If LinT("TCCDDES").ToString.Trim = "" Then
                Text22.Text = ""
            Else
                Text22.Text = LinT("TCCDDES").ToString
            End If

            If LinT("TCCPNRO").ToString.Trim = "" Then
                Text13.Text = ""
            Else
                Text13.Text = LinT("TCCPNRO").ToString
            End If

            If LinT("TCCPDES").ToString.Trim = "" Then
                Text23.Text = ""
            Else
                Text23.Text = LinT("TCCPDES").ToString
            End If

            ' Running the summary load again overwrites Text2 with the summary's TOTAL, so that
            ' value wins over the stored PTOSPREDIO. It also re-applies the tab enabling and
            ' selection.
            BuscaDadosProjeto()
        End If
        TabTemp = Nothing
        Exit Sub
Error_Handler:
        GALRAVAN_ShowError(Err, "3753", False)
    End Sub

    ''' <summary>
    ''' Copies the project's points summary into the display fields and sets the building-type tabs.
    ''' It returns True only when a row for IDProj was found and read without error; otherwise it
    ''' keeps the default False.
    ''' </summary>
    Function BuscaDadosProjeto() As Boolean
        On Error GoTo Error_Handler
        Dim LinT As DataRow
        Dim InstType As String
        Dim TabTemp As DataTable = TabQuantPtos

        'Tabela com o resumo de pontos
        If (TabTemp.Select("ID = " & IDProj).Length > 0) Then
            LinT = TabTemp.Select("ID = " & IDProj)(0)

            If LinT("PAV").ToString.Trim = "" Then
                Me.pav.Text = ""
                PCom.Text = ""
            Else
                Me.pav.Text = LinT("PAV").ToString
                PCom.Text = LinT("PAV").ToString
            End If

            If LinT("AAPTO").ToString.Trim = "" Then
                area.Text = ""
            Else
                area.Text = LinT("AAPTO").ToString
            End If

            If LinT("QQUARTO").ToString.Trim = "" Then
                quartos.Text = ""
            Else
                ' The room count is shown only as yes or no: a numeric 0 gives "Não" and any other
                ' number gives "Sim".
                If CDbl(LinT("QQUARTO").ToString) = 0 Then
                    quartos.Text = "Não"
                Else
                    quartos.Text = "Sim"
                End If
            End If

            If LinT("QANDAR").ToString.Trim = "" Then
                andar.Text = ""
            Else
                andar.Text = LinT("QANDAR").ToString
            End If
            If LinT("MINPTOSAPTO").ToString.Trim = "" Then
                ptoex.Text = ""
            Else
                ptoex.Text = LinT("MINPTOSAPTO").ToString
            End If
            If LinT("QPAPTO").ToString.Trim = "" Then
                quant.Text = ""
            Else
                quant.Text = LinT("QPAPTO").ToString
            End If
            If LinT("QTERREO").ToString.Trim = "" Then
                Label9.Text = ""
            Else
                Label9.Text = LinT("QTERREO").ToString
            End If

            If LinT("ALOJA").ToString.Trim = "" Then
                ALoja.Text = ""
            Else
                ALoja.Text = LinT("ALOJA").ToString
            End If

            If LinT("QPLOJA").ToString.Trim = "" Then
                QuantLoja.Text = ""
            Else
                QuantLoja.Text = LinT("QPLOJA").ToString
            End If

            If LinT("MINPTOSLOJA").ToString.Trim = "" Then
                PtoLoja.Text = ""
            Else
                PtoLoja.Text = LinT("MINPTOSLOJA").ToString
            End If

            If LinT("ASALA").ToString.Trim = "" Then
                sala.Text = ""
            Else
                sala.Text = LinT("ASALA").ToString
            End If

            If LinT("QPSALA").ToString.Trim = "" Then
                PtoSala.Text = ""
            Else
                PtoSala.Text = LinT("QPSALA").ToString
            End If

            If LinT("MINPTOSSALA").ToString.Trim = "" Then
                QuantSala.Text = ""
            Else
                QuantSala.Text = LinT("MINPTOSSALA").ToString
            End If

            If LinT("TOTAL").ToString.Trim = "" Then
                Text2.Text = ""
            Else
                Text2.Text = LinT("TOTAL").ToString
            End If

            ' INSTALACAO "0" allows only tab 0 and "1" only tab 1; "2" allows both and selects tab
            ' 0. Any other value leaves the tabs as they were, and the selected tab later decides
            ' TipoEd in CalculaGeral.
            InstType = LinT("INSTALACAO").ToString
            If InstType = CStr(0) Then
                SSTab1.TabPages(0).Enabled = True
                SSTab1.TabPages(1).Enabled = False
                SSTab1.SelectedIndex = 0
            ElseIf InstType = CStr(1) Then
                SSTab1.TabPages(0).Enabled = False
                SSTab1.TabPages(1).Enabled = True
                SSTab1.SelectedIndex = 1
            ElseIf InstType = CStr(2) Then
                SSTab1.TabPages(0).Enabled = True
                SSTab1.TabPages(1).Enabled = True
                SSTab1.SelectedIndex = 0
            End If
        Else
            Exit Function
        End If

        TabTemp = Nothing
        BuscaDadosProjeto = True
        Exit Function
Error_Handler:
        GALRAVAN_ShowError(Err, "3754", False)
    End Function

    ''' <summary>
    ''' Writes every result box of the form to ATELDADOS for IDProj in one command.
    ''' </summary>
    Private Sub SalvaDados()
        On Error GoTo Error_Handler
        Dim Existe As Boolean = False
        ' Three strings grow in lockstep: Sql1 is the insert column list, Sql2 the insert values
        ' and Sql3 the update assignments. Every column is always written, whether or not its box
        ' has text.
        Dim Sql1 As String = "Insert Into ATELDADOS(Id, PTOSPREDIO, "
        Dim Sql2 As String = " Values (" & IDProj
        Dim Sql3 As String = "Update ATELDADOS Set PTOSPREDIO = "
        Dim Valores As New List(Of String)
        Dim comm As OleDb.OleDbCommand
        Dim TabTemp As DataTable = TabDadosPadrao

        ' Existe ends up True when the loaded table has no row for the project, and that selects
        ' the INSERT further down; otherwise an UPDATE is built.
        If Not (TabTemp.Select("ID = " & IDProj).Length > 0) Then
            Existe = True
        End If

        'Criando a string Text2 = Qtd ptos predio
        If Text2.Text <> "" Then
            ' A non-empty box adds a "?" placeholder and pushes its text onto Valores in the same
            ' order. For example, Text2 "120" with Text1 blank gives Sql3 "Update ATELDADOS Set
            ' PTOSPREDIO = ?, PTOSCD = 0" and one value in Valores.
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & "?"
            Valores.Add(Text2.Text)
        Else
            Sql2 = Sql2 & ", 0"
            Sql3 = Sql3 & "0"
        End If

        'Criando a string Text1 = Qtd ptos da Caixa de Distribuicao
        If Text1.Text <> "" Then
            ' PTOSCD has no leading comma because Sql1 already ends with "PTOSPREDIO, "; every
            ' later column adds its own ", ".
            Sql1 = Sql1 & " PTOSCD"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", PTOSCD = ?"
            Valores.Add(Text1.Text)
        Else
            Sql1 = Sql1 & " PTOSCD"
            Sql2 = Sql2 & ", 0"
            Sql3 = Sql3 & ", PTOSCD = 0"
        End If

        'Criando a string Text3 = Qtd ptos da Caixa de Passagem
        If Text3.Text <> "" Then
            Sql1 = Sql1 & ", PTOSPAS"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", PTOSPAS = ?"
            Valores.Add(Text3.Text)
        Else
            Sql1 = Sql1 & ", PTOSPAS"
            Sql2 = Sql2 & ", 0"
            Sql3 = Sql3 & ", PTOSPAS = 0"
        End If

        'Criando a string Text6 = Tubulacao interna diametro
        If Text6.Text <> "" Then
            Sql1 = Sql1 & ", TID"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TID = ?"
            Valores.Add(Text6.Text)
        Else
            Sql1 = Sql1 & ", TID"
            Sql2 = Sql2 & ", 0"
            Sql3 = Sql3 & ", TID = 0"
        End If

        'Criando a string Text15 = Tubulacao interna n° de tubos
        If Text15.Text <> "" Then
            Sql1 = Sql1 & ", TINRO"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TINRO = ?"
            Valores.Add(Text15.Text)
        Else
            Sql1 = Sql1 & ", TINRO"
            ' Designation-style columns are blanked with an empty string literal, while the
            ' numeric-style columns above get a literal 0.
            Sql2 = Sql2 & ", ''"
            Sql3 = Sql3 & ", TINRO = ''"
        End If

        'Criando a string Text5 = Caixa de DG diametr
        If Text5.Text <> "" Then
            Sql1 = Sql1 & ", TDGD"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TDGD = ?"
            Valores.Add(Text5.Text)
        Else
            Sql1 = Sql1 & ", TDGD"
            Sql2 = Sql2 & ", 0"
            Sql3 = Sql3 & ", TDGD = 0"
        End If

        'Criando a string Text16 = Caixa de DG Designação
        If Text16.Text <> "" Then
            Sql1 = Sql1 & ", TDGNRO"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TDGNRO = ?"
            Valores.Add(Text16.Text)
        Else
            Sql1 = Sql1 & ", TDGNRO"
            Sql2 = Sql2 & ", ''"
            Sql3 = Sql3 & ", TDGNRO = ''"
        End If

        'Criando a string Text4 = Caixa de Distribuicao Diametro
        If Text4.Text <> "" Then
            Sql1 = Sql1 & ", TCDD"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TCDD = ?"
            Valores.Add(Text4.Text)
        Else
            Sql1 = Sql1 & ", TCDD"
            Sql2 = Sql2 & ", 0"
            Sql3 = Sql3 & ", TCDD = 0"
        End If

        'Criando a string Text17 = Caixa de Distribuicao n°
        If Text17.Text <> "" Then
            Sql1 = Sql1 & ", TCDNRO"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TCDNRO = ?"
            Valores.Add(Text17.Text)
        Else
            Sql1 = Sql1 & ", TCDNRO"
            Sql2 = Sql2 & ", ''"
            Sql3 = Sql3 & ", TCDNRO = ''"
        End If

        'Criando a string Text7 = Caixa de Passagem Diametro
        If Text7.Text <> "" Then
            Sql1 = Sql1 & ", TCPD"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TCPD = ?"
            Valores.Add(Text7.Text)
        Else
            Sql1 = Sql1 & ", TCPD"
            Sql2 = Sql2 & ", 0"
            Sql3 = Sql3 & ", TCPD = 0"
        End If

        'Criando a string Text14 = Caixa de Passagem Designacao
        If Text14.Text <> "" Then
            Sql1 = Sql1 & ", TCPNRO"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TCPNRO = ?"
            Valores.Add(Text14.Text)
        Else
            Sql1 = Sql1 & ", TCPNRO"
            Sql2 = Sql2 & ", ''"
            Sql3 = Sql3 & ", TCPNRO = ''"
        End If

        'Criando a string Text8 = entrada subterranea diametro
        If Text8.Text <> "" Then
            Sql1 = Sql1 & ", TED"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TED = ?"
            Valores.Add(Text8.Text)
        Else
            Sql1 = Sql1 & ", TED"
            Sql2 = Sql2 & ", 0"
            Sql3 = Sql3 & ", TED = 0"
        End If

        'Criando a string Text20 = entrada subterranea n°
        If Text20.Text <> "" Then
            Sql1 = Sql1 & ", TENRO"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TENRO = ?"
            Valores.Add(Text20.Text)
        Else
            Sql1 = Sql1 & ", TENRO"
            Sql2 = Sql2 & ", 0"
            Sql3 = Sql3 & ", TENRO = 0"
        End If

        'Criando a string Text9 =  Caixa Subterrarnea Tipo
        If Text9.Text <> "" Then
            Sql1 = Sql1 & ", TCST"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TCST = ?"
            Valores.Add(Text9.Text)
        Else
            Sql1 = Sql1 & ", TCST"
            Sql2 = Sql2 & ", ''"
            Sql3 = Sql3 & ", TCST = ''"
        End If

        'Criando a string Text10 =  Caixa Subterrarnea Comprimento
        If Text10.Text <> "" Then
            Sql1 = Sql1 & ", TCSC"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TCSC = ?"
            Valores.Add(Text10.Text)
        Else
            Sql1 = Sql1 & ", TCSC"
            Sql2 = Sql2 & ", ''"
            Sql3 = Sql3 & ", TCSC = ''"
        End If

        'Criando a string Text18 =  Caixa Subterrarnea largura
        If Text18.Text <> "" Then
            Sql1 = Sql1 & ", TCSL"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TCSL = ?"
            Valores.Add(Text18.Text)
        Else
            Sql1 = Sql1 & ", TCSL"
            Sql2 = Sql2 & ", ''"
            Sql3 = Sql3 & ", TCSL = ''"
        End If

        'Criando a string Text19 =  Caixa Subterrarnea profundidade
        If Text19.Text <> "" Then
            Sql1 = Sql1 & ", TCSP"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TCSP = ?"
            Valores.Add(Text19.Text)
        Else
            Sql1 = Sql1 & ", TCSP"
            Sql2 = Sql2 & ", ''"
            Sql3 = Sql3 & ", TCSP = ''"
        End If

        'Criando a string Text11 =  Cabo que alimenta CxDG
        'Text21 = designacao
        If Text11.Text <> "" Then
            Sql1 = Sql1 & ", TCNRO"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TCNRO = ?"
            Valores.Add(Text11.Text)
        Else
            Sql1 = Sql1 & ", TCNRO"
            Sql2 = Sql2 & ", ''"
            Sql3 = Sql3 & ", TCNRO = ''"
        End If
        If Text21.Text <> "" Then
            Sql1 = Sql1 & ", TCDES"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TCDES = ?"
            Valores.Add(Text21.Text)
        Else
            Sql1 = Sql1 & ", TCDES"
            Sql2 = Sql2 & ", ''"
            Sql3 = Sql3 & ", TCDES = ''"
        End If

        'Criando a string Text12 =  Cabo que alimenta CxD
        'Text22 = designacao
        If Text12.Text <> "" Then
            Sql1 = Sql1 & ", TCCDNRO"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TCCDNRO = ?"
            Valores.Add(Text12.Text)
        Else
            Sql1 = Sql1 & ", TCCDNRO"
            Sql2 = Sql2 & ", ''"
            Sql3 = Sql3 & ", TCCDNRO = ''"
        End If
        If Text22.Text <> "" Then
            Sql1 = Sql1 & ", TCCDDES"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TCCDDES = ?"
            Valores.Add(Text22.Text)
        Else
            Sql1 = Sql1 & ", TCCDDES"
            Sql2 = Sql2 & ", ''"
            Sql3 = Sql3 & ", TCCDDES = ''"
        End If

        'Criando a string Text13 =  Cabo que alimenta CxP
        'Text23 = designacao
        If Text13.Text <> "" Then
            Sql1 = Sql1 & ", TCCPNRO"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TCCPNRO = ?"
            Valores.Add(Text13.Text)
        Else
            Sql1 = Sql1 & ", TCCPNRO"
            Sql2 = Sql2 & ", ''"
            Sql3 = Sql3 & ", TCCPNRO = ''"
        End If
        If Text23.Text <> "" Then
            Sql1 = Sql1 & ", TCCPDES"
            Sql2 = Sql2 & ", ?"
            Sql3 = Sql3 & ", TCCPDES = ?"
            Valores.Add(Text23.Text)
        Else
            Sql1 = Sql1 & ", TCCPDES"
            Sql2 = Sql2 & ", ''"
            Sql3 = Sql3 & ", TCCPDES = ''"
        End If


        Sql1 = Sql1 & ")"
        Sql2 = Sql2 & ")"

        ' The update is limited to the current project's row by concatenating IDProj into the
        ' WHERE clause.
        Sql3 = Sql3 & " Where ID = " & IDProj

        comm = New OleDb.OleDbCommand
        With comm
            .CommandType = CommandType.Text
            ' Sql1 and Sql2 join into one INSERT statement; the UPDATE stands alone in Sql3.
            If Existe Then
                .CommandText = Sql1 & Sql2
            Else
                .CommandText = Sql3
            End If
            ' OleDb binds "?" placeholders by position and ignores the parameter names, so Valores
            ' must stay in the exact order the placeholders were appended; every value is passed
            ' as a string.
            For Each Valor As String In Valores
                .Parameters.AddWithValue("?", Valor)
            Next
            .Connection = Conn
            .ExecuteNonQuery()
        End With
        comm = Nothing

        ' Lets pending window messages run after the write, before the form moves on.
        Application.DoEvents()
        TabTemp = Nothing

        Exit Sub
' Failures in building or running the command are reported with code "3767" and handled here, so
' the caller carries on afterwards.
Error_Handler:
        GALRAVAN_ShowError(Err, "3767", False)
    End Sub

    Private Sub SSPanel2_Click()

    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        ' Runs the full calculation on demand; nothing is saved until the save button is pressed.
        CalculaGeral()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo Error_Handler
        ' SalvaDados handles its own errors, so this handler does not see them: the form still
        ' sets the return value to 1 and closes after a save that reported an error.
        SalvaDados()

        giReturnDoModal_Class = 1
        gbReadyToClose = True
        Me.Close()
        Exit Sub
Error_Handler:
        GALRAVAN_ShowError(Err, "3755", False)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        On Error GoTo Error_Handler
        ' Closing without saving returns 0 to the caller and marks the form ready to close.
        giReturnDoModal_Class = 0
        gbReadyToClose = True
        Me.Close()
        Exit Sub
Error_Handler:
        GALRAVAN_ShowError(Err, "3756", False)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        CallHelp()
    End Sub

    Private Sub Text2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        ' All three point-count boxes route their keystrokes through Trata_Keypress with the same
        ' flag set.
        Trata_Keypress(e, True, True, False, False, False, False)
    End Sub
    
    Private Sub Text2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text2.TextChanged
        
    End Sub

    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        Trata_Keypress(e, True, True, False, False, False, False)
    End Sub
    
    Private Sub Text1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.TextChanged
        
    End Sub

    Private Sub Text3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
        Trata_Keypress(e, True, True, False, False, False, False)
    End Sub
    
    Private Sub Text3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text3.TextChanged
        
    End Sub
End Class
