' Turns the lightning-protection (SPDA) calculation shown on the calculation form into a
' plain-text technical report, and on request writes it out as a tagged layout file. On Load,
' ConfiguraDados copies label values from frm_Calculo and appends six report sections to RDados.
' The insert button runs PrintInfo, which puts a *HEAD* marker, the title and the report into
' RDados_Codigo. PrintInfo then hands the lines to WriteFileTxt_PrintLayout and, on success, sets
' global close flags and disposes this form and the calculation form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO

Friend Class frmImp
    Inherits System.Windows.Forms.Form

    Public IdAtualProject As Short
    Dim TabDelete As DataTable
    Dim LibraryFunction As Library_ObviNix.LibraryFunction = New Library_ObviNix.LibraryFunction()
    Private Const FilePrint As String = "layout1.txt"

    ''' <summary>
    ''' Builds the report by appending to RDados and returns no value. The sections are: concept,
    ''' weighting factors, formulas, a memorial filled with frm_Calculo values, fixed interpretation
    ''' thresholds and the conclusion. Under On Error Resume Next, a failing label read leaves its
    ''' variable empty and the text is still built.
    ''' </summary>
    Public Function ConfiguraDados()
#If AUCOMP_WITHOUT_ERRORHANDLING = 0 Then
        On Error Resume Next
#End If
        Dim sLagura As String
        Dim sComprimento As String
        Dim sAltura As String
        Dim sIndice As String
        Dim sAreaEquivalente As String
        Dim sTipoOcupacao As String
        Dim sLocalConstrucao As String
        Dim sContEstrutura As String
        Dim sLocalizEstrutura As String
        Dim sAlturaEstrutura As String
        Dim sTipo As String
        Dim sNd As String
        Dim sNc As String
        Dim sNg As String
        Dim sRes As String
        Dim sA As String
        Dim sE As String
        Dim sNivel As String
        Dim sNivelProtecao As String
        Dim sNg1 As String
        Dim sNd1 As String

        'Precisa privatizar estas variáveis para que seja possível reolve-las do form já que o objeto não será destruido em tempo de Execução.
        Dim sFrom As frmInfo
        ' The label texts are copied into locals so the report shows exactly what the calculation
        ' form displays; sFrom is released afterwards, but the conclusion section reads
        ' frm_Calculo again directly.
        sFrom = frm_Calculo

        sLagura = sFrom.lblLarg.Text
        sComprimento = sFrom.lblcomp.Text
        sAltura = sFrom.lblAlt.Text
        sIndice = sFrom.lblIndice.Text
        sAreaEquivalente = sFrom.lblAe.Text
        sTipoOcupacao = ""
        sLocalConstrucao = sFrom.lblNd.Text
        sContEstrutura = sFrom.lblNc.Text
        ' The Td (thunderstorm days) figure in the memorial comes from lblIndice, the same label
        ' that fills sIndice.
        sLocalizEstrutura = sFrom.lblIndice.Text
        sAlturaEstrutura = sFrom.lblProt.Text
        sTipo = sFrom.lblNivel.Text

        sA = sFrom.Label26.Text
        sE = sFrom.Label28.Text
        sNivel = sFrom.Label30.Text
        sNivelProtecao = sFrom.Label32.Text
        sNd1 = sFrom.Label34.Text

        ' CStr formats these members with the current culture, so the decimal separator follows
        ' regional settings.
        sNg = CStr(sFrom.Ng)
        sNg1 = CStr(sFrom.Ae)
        sNd = sFrom.lblNd.Text
        sNc = sFrom.lblNc.Text
        sRes = sFrom.lblResult.Text

        sFrom = Nothing


        ' Every statement appends to .Text, so a second call would duplicate the whole report;
        ' only Load calls it. Headings joined with vbCr & vbCrLf end in an extra carriage return
        ' before the line break.
        With RDados
        ' The title goes into txtTitulo rather than RDados; PrintInfo and SetaVar later trim it
        ' and use it as the document title.
        txtTitulo.text = "MÉTODO DE SELEÇÃO DE NÍVEL DE PROTEÇÃO"
        .Text = .Text & vbNewLine
        .Text = .Text & "Plano a ser analisado : " & frm_Calculo.cboPlano.Text & vbNewLine
        .Text = .Text & vbNewLine

        .Text = .Text & "1 - CONCEITO : " & vbCr & vbCrLf
        .Text = .Text & "Sistema de proteção contra descarga atmosférica (SPDA): Sistema completo destinado a " & vbCr & vbCrLf
        .Text = .Text & "proteger uma estrutura contra os efeitos das descargas atmosféricas. É composto de um " & vbCr & vbCrLf
        .Text = .Text & "sistema externo e de um sistema interno de proteção." & vbNewLine
        .Text = .Text & vbNewLine

        .Text = .Text & "2 - MÉTODO PARA DETERMINAR SE UM SPDA É NECESSÁRIO : " & vbNewLine
        .Text = .Text & "Alguns fatores que devem ser levados em consideração(fatores de ponderação) :" & vbNewLine
        .Text = .Text & "fator A - O tipo de ocupação da estrutura;" & vbNewLine
        .Text = .Text & "fator B - A natureza de sua construção;" & vbNewLine
        .Text = .Text & "fator C - Conteúdo da estrutura, ou efeitos indiretos;" & vbNewLine
        .Text = .Text & "fator D - A localização da estrutura;" & vbNewLine
        .Text = .Text & "fator E - A altura da estrutura;" & vbNewLine
        .Text = .Text & vbNewLine

        .Text = .Text & "3 - DETERMINAÇÃO : " & vbNewLine
        .Text = .Text & "Densidade de descargas atmosféricas para a terra(Ng)" & vbNewLine
        .Text = .Text & "Ng = 0,04 x Td ^ 1,25 (por Km² / ano)" & vbNewLine
        .Text = .Text & "Área de exposição equivalente(Ae)" & vbNewLine
        .Text = .Text & "Ae = LW + 2LH + 2WH + Pi x H²(m²), Onde: L = Comprimento, W = Largura, H = Altura" & vbNewLine
        .Text = .Text & "Frequência média anual previsivel (Nd)" & vbNewLine
        .Text = .Text & "Nd = Ng x Ae x 10 ^ -6" & vbNewLine
        .Text = .Text & vbNewLine

        .Text = .Text & "4 - MEMORIAL : " & vbCr & vbCrLf
        .Text = .Text & "Curvas isocerâunicas(Td) = Número médio de dias de trovoada por ano = " & sLocalizEstrutura & vbNewLine
        .Text = .Text & "Determinação do Ng" & vbNewLine
        .Text = .Text & "Ng = " & sNg & " (raios para a terra / Km² / ano)" & vbNewLine
        .Text = .Text & "Determinação a área de exposição equivalente Ae" & vbNewLine
        .Text = .Text & "L = " & sComprimento & " m     W = " & sLagura & " m     H = " & sAltura & " m" & vbNewLine
        .Text = .Text & "Ae = " & sNg1 & " (m²)" & vbNewLine

        .Text = .Text & "Determinação dos fatores de ponderação : A, B, C, D, E (NBR 5419)" & vbNewLine
        ' Factors B to E are filled, in order, from sE, sNivel, sNivelProtecao and sNd1, which
        ' were read from Label28 to Label34.
        .Text = .Text & "A = " & sA & "    B = " & sE & "    C = " & sNivel & "    D =  " & sNivelProtecao & "    E = " & sNd1 & vbNewLine
        .Text = .Text & "Determinação da frequência média anual previsivel" & vbNewLine
        .Text = .Text & "Nd  = " & sNd & vbNewLine
        .Text = .Text & "Determinação da frequência admissível de danos" & vbNewLine
        .Text = .Text & "Nc  = " & sNc & vbNewLine
        .Text = .Text & vbNewLine

        .Text = .Text & "5 - INTERPRETAÇÃO DOS RESULTADOS : " & vbNewLine
        ' These thresholds are fixed text only; Nc is not compared here, and the verdict shown in
        ' section 6 is whatever lblResult displays.
        .Text = .Text & "a) Se Nc >= 10^-3, a estrutura requer um SPDA;" & vbNewLine
        .Text = .Text & "b) Se 10^-3 > Nc > 10^-5, a conveniencia de um SPDA deve ser decidida por" & vbNewLine
        .Text = .Text & "acordo entre projetista e usuário;" & vbNewLine
        .Text = .Text & "c) Se Nc <= 10^-5, a estrutura dispensa um SPDA" & vbNewLine
        .Text = .Text & vbNewLine

        .Text = .Text & "6 - CONCLUSÃO : " & vbNewLine
            .Text = .Text & frm_Calculo.lblResult.Text & "  " & vbNewLine
            .Text = .Text & "Classificação da estutura : " & sTipo & " - Nível de proteção : " & sAlturaEstrutura & vbCr & vbLf
        End With
    End Function
    ''' <summary>
    ''' Deletes every row of AELEDEM through the shared connection Conn. On a failure, CreateErr
    ''' records the error and Resume Next continues after the failing statement.
    ''' </summary>
    Private Sub LimpaAELEDEM()
#If AUCOMP_WITHOUT_ERRORHANDLING = 0 Then
        On Error GoTo TrataErro
#End If
        Dim DeleteCmd As New OleDb.OleDbCommand
        With DeleteCmd
            .CommandType = CommandType.Text
            .CommandText = "DELETE * from AELEDEM"
            .Connection = Conn
            .ExecuteNonQuery()
        End With
        DeleteCmd = Nothing
        Exit Sub

TrataErro:
        CreateErr(Err.Number, Err.Description)
        Resume Next

    End Sub
    ''' <summary>
    ''' Writes print settings for the calculation. The install directory, the project name
    ''' (AENGECAPP) and the project data folder (AENGEPROJ) are resolved from DrateVio.cfg. The
    ''' CALCULO SPDA section of apower.cfg under install\project receives the source query, title
    ''' and formatting options, and the title also goes to projeto.cfg in the project data folder.
    ''' </summary>
    Private Sub SetaVar()
#If AUCOMP_WITHOUT_ERRORHANDLING = 0 Then
        On Error GoTo TrataErro
#End If
        Dim sPath As String
        Dim bSts As Boolean
        Dim sProject As String
        Dim sCfg As String
        sCfg = APWR_sGetInstallationDirectory()
        sProject = Galravan_GetCfg("APPDATA", "AENGECAPP", sCfg & "DrateVio.cfg")
        sPath = sCfg & Galravan_GetCfg("APPDATA", "AENGEPROJ", sCfg & "DrateVio.cfg") & "\" & sProject & "\"

        bSts = Galravan_SetCfg("CALCULO SPDA", "SQL", "Select DEMTEXTO From AELEDEM", sCfg & sProject & "\apower.cfg")
        ' Only the SQL write is checked; the later results overwrite bSts and are not tested.
        If Not bSts Then
            MsgBox("Não Gravou SQL no APOWER.CFG!", MsgBoxStyle.Critical, "SETA CFG")
        End If
        bSts = Galravan_SetCfg("CALCULO SPDA", "TITULO", VB.Trim(txtTitulo.Text), sCfg & sProject & "\apower.cfg")
        bSts = Galravan_SetCfg("CALCULO SPDA", "LISTA", ".;", sCfg & sProject & "\apower.cfg")
        bSts = Galravan_SetCfg("CALCULO SPDA", "ANGULO", "0;", sCfg & sProject & "\apower.cfg")
        bSts = Galravan_SetCfg("CALCULO SPDA", "FORMATO", "S;", sCfg & sProject & "\apower.cfg")
        bSts = Galravan_SetCfg("CALCULO SPDA", "VALORNULO", " ;", sCfg & sProject & "\apower.cfg")
        bSts = Galravan_SetCfg("CALCULO SPDA", "FORMATABELA", "2", sCfg & sProject & "\apower.cfg")

        bSts = Galravan_SetCfg("CALCULO SPDA", "TITULO", VB.Trim(txtTitulo.Text), sPath & "projeto.cfg")
        Exit Sub

TrataErro:
        ' Any error is reported through GALRAVAN_ShowError and leaves the remaining settings
        ' unwritten.
        GALRAVAN_ShowError(Err.Number, "2677APower.mdb", False)

    End Sub

    Private Sub frmImp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' TabDelete gets an empty table before the report is built.
        TabDelete = New System.Data.DataTable

        ConfiguraDados()

    End Sub

    Private Sub btnInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        PrintInfo()
    End Sub

    ''' <summary>
    ''' Writes each element's ToString as one line to the named file in the install directory,
    ''' replacing any existing file (append False) and using the system default encoding. It returns
    ''' True on success; on an exception it shows the message and returns False.
    ''' </summary>
    Public Function WriteFileTxt_PrintLayout(ByVal FieldText As Object, ByVal NameFileTxt As String)
        Dim userDataFile As StreamWriter

        Dim fileNumber As Long
        Dim FolderPath As String
        Dim oItem As Object

        FolderPath = GALRAVAN_Library.GetAppInstall & NameFileTxt ' layout1.txt'
        Try

            fileNumber = FreeFile()
            userDataFile = New StreamWriter(FolderPath, False, System.Text.Encoding.Default)
            ' FieldText is late-bound, so any enumerable works; a non-enumerable argument raises
            ' an error that the Catch turns into False.
            For Each oItem In FieldText
                userDataFile.WriteLine(oItem.ToString)
            Next
            userDataFile.Close()
            userDataFile = Nothing
            Return True
        Catch msg As Exception
            MsgBox("Error write file for priting - " & msg.Message, MsgBoxStyle.Information, "Erro")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Assembles the layout text: a "*HEAD*" line, the trimmed title, an optional "*BODY*" marker
    ''' line, then the report. For example, title "T" and report lines R1, R2 give the file lines
    ''' *HEAD*, T, *BODY* (when added), R1, R2. It returns True after writing the file and closing
    ''' the forms, and False if writing fails.
    ''' </summary>
    Public Function PrintInfo()
        Dim sFieldArr As New ArrayList
        Dim obj As Object
        Dim RefApplication As String

        ' RefApplication comes from the Configuration section of IniApp.ini in the install
        ' directory.
        RefApplication = Galravan_GetCfg("Configuration", "RefApplication", GALRAVAN_Library.GetAppInstall & "IniApp.ini")

        Try

            With RDados_Codigo

            .Text = "*HEAD*" & vbCrLf

            .Text = .Text & txtTitulo.Text.Trim
            If RefApplication.ToString.ToLower.Contains("".ToLower) Then
                .Text &= vbCrLf & "*BODY*" & vbCrLf
            End If

            .Text = .Text & RDados.Text

            ' Lines splits the text box content at its line breaks, so each report line becomes
            ' one line in the file.
            For Each obj In .Lines
                sFieldArr.Add(obj.ToString)
            Next

            If Not WriteFileTxt_PrintLayout(sFieldArr, "Layout1.txt") Then
                Return False
            End If
            End With

            ' The global flags are set before any form is disposed, so they are already in place
            ' when the calling code resumes.
            giReturnDoModal_Class = 2
            gbReadyToClose = True

            ' Both the shared frm_Imp and frm_Calculo are disposed before this instance; neither
            ' can be shown or read again afterwards.
            frm_Imp.Dispose()
            frm_Calculo.Dispose()

            Me.Dispose(True)

            Return True
        Catch ex As Exception
            MsgBox("Erro ao imprimir os dados - " & ex.Message, MsgBoxStyle.Information, "Erro")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Closes with Cancel and writes no file, so the caller's print flags stay unchanged.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

End Class
