''' <summary>
''' Builds and prints a lightning-protection (SPDA) selection report. On load, ConfiguraDados reads
''' dimensions, weighting factors and the computed Ng, Ae, Nd and Nc from frm_Dif and adds them,
''' with fixed explanatory Portuguese text, to RDados, and sets the title box. The insert button
''' passes RDados, RDados_Codigo, the title and the layout file path to FormatText_Print, and a
''' return of 2 closes the form. LimpaAELEDEM empties the AELEDEM table through the shared Conn.
''' SetaVar writes print settings for the "CALCULO DA CAPTACAO" section into apower.cfg and the
''' title into projeto.cfg.
''' </summary>
Friend Class frmImp
    Public IdAtualProject As Short

    Private TabDelete As DataTable = New DataTable
    ''' <summary>
    ''' Layout file name, appended to the install directory when printing.
    ''' </summary>
    Private Const FilePrint As String = "layout1.txt"

    Private Sub frmImp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call ConfiguraDados()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Cancel is returned to the caller on every close path, including after a successful
        ' print.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        ' The name is joined straight onto the install path, so no separator is added here.
        Dim FileName As String = GALRAVAN_Library.GetAppInstall & FilePrint
        ' Declared as Object, so FormatText_Print is bound at run time rather than checked when
        ' compiling.
        Dim objPrint As Object = New Library_ObviNix.LibraryFunction

        ' The result is stored in a shared library field, so other code can still read it after
        ' this form is disposed.
        GALRAVAN_Library.giReturnDoModal_Class = objPrint.FormatText_Print(RDados, RDados_Codigo, txtTitulo.Text, FileName)
        objPrint = Nothing

        ' Only a return of 2 closes the form; any other value leaves it open so the text can be
        ' edited and printed again.
        If GALRAVAN_Library.giReturnDoModal_Class = 2 Then  'OK
            GALRAVAN_Library.gbReadyToClose = True
            Me.DialogResult = DialogResult.Cancel
            Me.Dispose(True)
        End If

        Exit Sub
ErrTrap:
        Call Application_Library.CreateErr(Err.Number, Err.Description)
        Resume Next
    End Sub

    Public Function ConfiguraDados()
        ' If a control is missing on frm_Dif or a conversion fails, that line is skipped and the
        ' variable keeps its default (Nothing or 0), so the report shows a blank or zero instead
        ' of aborting the load.
        On Error Resume Next
        Dim Largura As String
        Dim Comprimento As String
        Dim Altura As String
        Dim Densidade As String
        Dim Ae As Double
        Dim FatorA As String
        Dim FatorB As String
        Dim FatorC As String
        Dim FatorD As String
        Dim FatorE As String
        Dim Indice As String
        Dim Protecao As String
        Dim Nivel As String
        Dim NdTexto As String
        Dim Ng As Double
        Dim Nd As Double
        Dim NC_Aux As Double
        Dim Legenda As String
        Dim AeX As String
        ' Late binding on frm_Dif lets both .Text and .Caption be read from its labels without
        ' compile-time checks.
        Dim Frm As Object = frm_Dif
        Dim resultado As String
        Dim ResultadoObtido As Object
        Dim Memor_Proj As String

        Largura = Frm.lblLarg.Text
        Comprimento = Frm.lblcomp.Text
        Altura = Frm.lblAlt.Text
        Indice = Frm.lblIndice.Caption
        Densidade = Frm.lblAe.Text
        Memor_Proj = ""
        NdTexto = Frm.lblNd.Text
        AeX = Frm.lblNc.Text
        Legenda = Frm.lblIndice.Caption
        Protecao = Frm.lblProt.Caption
        Nivel = Frm.lblNivel.Caption
        FatorA = Frm.Label26.Caption
        FatorB = Frm.Label28.Caption
        FatorC = Frm.Label30.Caption
        FatorD = Frm.Label32.Caption
        FatorE = Frm.Label34.Caption
        ' These four values come from frm_Dif members rather than labels, so the report shows them
        ' in the default Double-to-String form of the current culture.
        Ng = Frm.Ng
        Ae = Frm.Ae
        Nd = Frm.Nd
        NC_Aux = Frm.Nc
        resultado = Frm.lblResult.Caption


        With RDados
            txtTitulo.Text = "MÉTODO DE SELEÇÃO DE NÍVEL DE PROTEÇÃO"
            ' Each later step puts a space before the whole text built so far, not just before the
            ' new line, so earlier lines gather extra leading spaces: after three steps the first
            ' line starts with three spaces.
            .Text = .Text & vbCrLf
            '  * Este documento tem como base a norma NBR-5419 - 1993

            .Text = " " & .Text & "CONCEITO : " & vbCr & vbCr & vbLf
            .Text = " " & .Text & "Sistema de proteção contra descarga atmosférica (SPDA): Sistema completo " &
                    "destianado a  proteger uma estrutura contra os efeitos das descargas atmosféricas. É " &
                    "composto de um sistema  externo e de um sistema interno de proteção." & vbCr & vbCr & vbCr &
                    vbCr & vbLf
            .Text = " " & .Text & "MÉTODO PARA DETERMINAR SE UM SPDA É / OU EXIGIDO : " & vbCr & vbCr & vbLf
            .Text = " " & .Text & "Alguns fatores que devem ser levado em consideração :" & vbCrLf
            .Text = " " & .Text & "A - O tipo de ocupação da estrutura;" & vbCrLf
            .Text = " " & .Text & "B - A natureza de sua construção;" & vbCrLf
            .Text = " " & .Text & "C - O valor de seu conteúdo, ou os efeitos indiretos;" & vbCrLf
            .Text = " " & .Text & "D - A localização da estrutura;" & vbCrLf
            .Text = " " & .Text & "E - A altura da estrutura;" & vbCr & vbCr & vbCr & vbCr & vbLf
            .Text = " " & .Text & "DETERMINAÇÃO : " & vbCr & vbCr & vbLf
            .Text = " " & .Text & "A - Densidade de descargas atmosféricas para a terra (Ng)" & vbCrLf
            .Text = " " & .Text & "Ng = 0,04 * Td ^ 1,25 (por Km² / ano)" & vbCrLf
            .Text = " " & .Text & "B - Área de exposição equivalente (Ae)" & vbCrLf
            .Text = " " & .Text & "Ae = LW + 2LH + 2WH + Pi * H² (m²)" & vbCrLf
            .Text = " " & .Text & "Onde :" & vbCrLf
            .Text = " " & .Text & "L - Comprimento" & vbCrLf
            .Text = " " & .Text & "W - Largura" & vbCrLf
            .Text = " " & .Text & "H - Altura" & vbCrLf
            .Text = " " & .Text & "C - Frequência média anual previcivel (Nd)" & vbCrLf
            .Text = " " & .Text & "Nd = Ng * Ae * 10 ^ -6" & vbCr & vbCr & vbCr & vbLf

            .Text = " " & .Text & "MEMORIAL : " & vbCr & vbCr & vbLf
            .Text = " " & .Text & "A - Curvas isocerâunicas" & vbCrLf
            ' Legenda holds the same lblIndice caption as Indice, which is not otherwise used in
            ' the report.
            .Text = " " & .Text & "Número médio de dias de trovoada por ano : " & Legenda & vbCrLf
            .Text = " " & .Text & "B - Determinação do Ng" & vbCrLf
            .Text = " " & .Text & "Ng = " & Ng & " (raios para a terra / Km² / Ano)" & vbCrLf
            .Text = " " & .Text & "Determinação a área de exposição equivalente Ae" & vbCrLf
            .Text = " " & .Text & "L = " & Comprimento & " m     W = " & Largura & " m     H = " & Altura & " m" & vbCrLf
            .Text = " " & .Text & "Ae = " & Ae & " (m²)" & vbCrLf
            .Text = " " & .Text & "D - Determinação dos fatores de ponteração : A, B, C, D, E (NBR 5419)" & vbCrLf
            ' Factors A to E are copied as label captions without formatting, so they print
            ' exactly as frm_Dif shows them.
            .Text = " " & .Text & "A = " & FatorA & "    B = " & FatorB & "    C = " & FatorC & "    D =  " & FatorD & "    E = " & FatorE & vbCrLf
            .Text = " " & .Text & "E - Determinação da frequência média anual previsicel" & vbCrLf
            .Text = " " & .Text & "Nd  = " & Nd & " (por ano)" & vbCrLf
            .Text = " " & .Text & "F - Determinação da frequência admissível de danos" & vbCrLf
            .Text = " " & .Text & "Nc  = " & NC_Aux & " (por ano)  -  Considerações aceitáveis" & vbCrLf
            .Text = " " & .Text & vbCr & vbCr & vbCr & vbCrLf
            .Text = " " & .Text & "INTERPRETAÇÃO DOS RESULTADOS : " & vbCr & vbCr & vbLf
            ' The thresholds are fixed text only; this method never compares Nd with them.
            .Text = " " & .Text & "a) Se Nd >= 10^-3, a estrutura requer um SPDA;" & vbCr & vbCr & vbCr & vbLf
            .Text = " " & .Text & "b) Se 10^-3 > ND > 10^-5, a conveniencia de um SPDA deve ser decidida por acordo entre projetista e usuário;" & vbCr & vbCr & vbCr & vbLf
            .Text = " " & .Text & "c) Se Nd <= 10^-5, a estrutura dispensa um SPDA" & vbCr & vbCr & vbCr & vbLf
            .Text = " " & .Text & "CONCLUSÃO : " & vbCr & vbCr & vbLf
            ' The conclusion is a fixed sentence with only the result caption inserted, so it is
            ' printed whatever that result is.
            .Text = " " & .Text & "Como resultado obtido " & resultado & " está muito próximo do valor frequência admissivel de danos" & " em que seria considerado necessário o SPDA, é conveniente providenciar sua instalação" & vbCr & vbCr & vbCr & vbLf
            .Text = " " & .Text & "Classificação da estutura : " & Nivel & " - Nível de proteção : " & Protecao & ResultadoObtido & vbCr & vbCr & vbCr & vbLf

        End With
    End Function

    ''' <summary>
    ''' Deletes every row of AELEDEM. The shared Conn must already be open. On an error the details
    ''' go to CreateErr and Resume Next carries on after the failing line, so the cleanup and exit
    ''' still run.
    ''' </summary>
    Private Sub LimpaAELEDEM()
        On Error GoTo LimpaErr
        Dim cmd As OleDb.OleDbCommand
        cmd = New OleDb.OleDbCommand
        '-----------------------------------------------------
        With cmd
            .CommandType = CommandType.Text
            .Connection = Conn
            ' "DELETE *" is the Jet/Access form of the statement.
            .CommandText = "DELETE * from AELEDEM"
            .ExecuteNonQuery()
        End With
        cmd = Nothing
        Exit Sub
LimpaErr:
        Call CreateErr(Err.Number, Err.Description)
        Resume Next
    End Sub

    ''' <summary>
    ''' Reads the application and project folder names from DrateVio.cfg in the install directory,
    ''' then writes report settings into those folders.
    ''' </summary>
    Private Sub SetaVar()
        On Error GoTo SetaErr
        Dim Returno As Boolean
        Dim AppDataDir As String
        Dim AppDataProj As String
        Dim AppDataDirWindows As String

        AppDataDirWindows = APWR_sGetInstallationDirectory()
        AppDataDir = Galravan_GetCfg("APPDATA", "AENGECAPP", AppDataDirWindows & "DrateVio.cfg")
        AppDataProj = Galravan_GetCfg("APPDATA", "AENGEPROJ", AppDataDirWindows & "DrateVio.cfg")

        ' For example, install "C:\App\", project "Proj" and data "Data" give "C:\App\Proj\Data\".
        Dim Dir_dados As String = AppDataDirWindows & AppDataProj & "\" & AppDataDir & "\"

        Returno = Galravan_SetCfg("CALCULO DA CAPTACAO", "SQL", "Select DEMTEXTO From AELEDEM", AppDataDirWindows & AppDataDir & "\apower.cfg")
        ' Only the result of this first write is checked; the later assignments to Returno are not
        ' tested.
        If Returno = False Then
            MsgBox("Não Gravou SQL no APOWER.CFG!", MsgBoxStyle.Critical, "SETA CFG")
        End If
        ' The title is trimmed before it is stored, both here and in projeto.cfg.
        Returno = Galravan_SetCfg("CALCULO DA CAPTACAO", "TITULO", Trim(txtTitulo.Text), AppDataDirWindows & AppDataDir & "\apower.cfg")
        Returno = Galravan_SetCfg("CALCULO DA CAPTACAO", "LISTA", ".;", AppDataDirWindows & AppDataDir & "\apower.cfg")
        Returno = Galravan_SetCfg("CALCULO DA CAPTACAO", "ANGULO", "0;", AppDataDirWindows & AppDataDir & "\apower.cfg")
        Returno = Galravan_SetCfg("CALCULO DA CAPTACAO", "FORMATO", "S;", AppDataDirWindows & AppDataDir & "\apower.cfg")
        Returno = Galravan_SetCfg("CALCULO DA CAPTACAO", "VALORNULO", " ;", AppDataDirWindows & AppDataDir & "\apower.cfg")
        Returno = Galravan_SetCfg("CALCULO DA CAPTACAO", "FORMATABELA", "2", AppDataDirWindows & AppDataDir & "\apower.cfg")
        Returno = Galravan_SetCfg("CALCULO DA CAPTACAO", "TITULO", Trim(txtTitulo.Text), Dir_dados & "projeto.cfg")
        Exit Sub
SetaErr:
        ' There is no Resume here, so an error ends the method and the remaining settings are not
        ' written.
        GALRAVAN_ShowError(Err.Number, "2677APower.mdb", False)
    End Sub
End Class
