' Turns the SPDA inputs and results shown on frm_Pararaio into an indented plain-text report in
' RDados, then exports it for printing. On Load the indentation prefix is read from Iniapp.ini.
' ConfiguraDados then copies the source form's fields into variables and appends the report
' sections chosen by the four check boxes on frm_SelImp. The print button calls PrintInfo, which
' wraps the report in *HEAD* (and optionally *BODY*) markers, writes it line by line to
' Layout1.txt, sets the shared return flags and disposes this form, frm_Imp and frm_Pararaio.
' PrintInfo_AnteriorFuncionando is another export path: it stores the lines in the AELEDEM table
' and records query and title settings in configuration files.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.IO
Imports System.Collections
Imports System.Text
Friend Class frmImp
    Inherits System.Windows.Forms.Form
    Public IdAtualProject As Short
    Dim TabDelete As New DataTable
    Dim TipoPlano As String
    ''' <summary>
    ''' Numeric plan type code read from txtCodTPlano. It decides which source fields ConfiguraDados
    ''' reads and which report layout it writes: 4 uses the water-tank fields and 3 the two-object
    ''' profile fields.
    ''' </summary>
    Dim CodTipoPlano As Double
    ''' <summary>
    ''' Indentation put before every report line. frmImp_Load replaces this initializer before
    ''' ConfiguraDados runs, so the effective prefix comes from Iniapp.ini and holds at most 3
    ''' spaces.
    ''' </summary>
    Dim SpaceBefore As String = "  "
    ''' <summary>
    ''' These fields are used only when CodTipoPlano is 4. They hold the captor heights and counts
    ''' on and off the water tank for the Frankling and electrogeometric methods, copied as text
    ''' straight from the form.
    ''' </summary>
    Dim Altura1_Frank4 As String
    Dim TotalCaptor1_Frank4 As String
    Dim TotalCaptor2_Frank4 As String
    Dim Altura2_Frank4 As String
    Dim Altura1_Eletro4 As String
    Dim TotalCaptor1_Eletro4 As String
    Dim TotalCaptor2_Eletro4 As String
    Dim Altura2_Eletro4 As String
    Dim Distc_Eletro4 As String
    Dim Ang1_Frank4 As String
    Dim Raio_Eletro4 As String
    ''' <summary>
    ''' Read from result labels on frm_Pararaio; printed only in the case 3 (two-object) sections of
    ''' the report.
    ''' </summary>
    Dim ResultadoFrank As String
    Dim ResultadoEletro As String
    Dim DistanciaEmFuncao As String
    Dim NroCaptor2_Frank As String
    Dim AlturaCaptor_Frank As String

    ''' <summary>
    ''' Works as snapshot then render. It first copies the current field texts of frm_Pararaio into
    ''' variables, then appends the report to RDados. Values stay as text, so what the user sees,
    ''' decimal separator included, is what gets printed. The report is appended, not replaced, so
    ''' it relies on being called once per form instance, which frmImp_Load does.
    ''' </summary>
    Public Function ConfiguraDados()
        ' A failing read or conversion is skipped and execution continues with the next statement,
        ' leaving that variable at its previous value. For example, a non-numeric txtCodTPlano
        ' leaves CodTipoPlano at 0 on a fresh form, so the case 0 layout is printed.
        On Error Resume Next

        With frm_Pararaio

            Plano = .cboPlano.Text

            Largura = .txtLarg.Text

            Altura = .txtAlt.Text

            Comprimento = .txtComp.Text

            DescNivel = .cboNivel.Text

            Nivel = .TXTnIVEL.Text

            EspHorizontal = .Label2.Text


            TipoPlano = .txtTPlano.Text

            ' CDbl turns the text code into the number that both Select Case blocks switch on.
            CodTipoPlano = CDbl(.txtCodTPlano.Text)

            MalhaCompComp_Faraday = .txtCompFaraday.Text

            MalhaComplarg_Faraday = .txtLargFaraday.Text

            MalhalargComp_Faraday = .txtCompMalha.Text

            MalhalargLarg_Faraday = .txtLargMalha.Text

            Raio_Faraday = .txtRaioF.Text

            Largura_Faraday = .txtLargura.Text


            ' Case 4 reads its own set of controls for the on-tank and off-tank captors; every
            ' other code shares the generic Frankling and electrogeometric controls.
            Select Case CodTipoPlano

                Case 4
                    TotalCaptor1_Frank4 = .txtNroCaptor_Frank_PredioCom.Text
                    TotalCaptor2_Frank4 = .txtNroCaptor_Frank_PredioComFora.Text
                    Altura1_Frank4 = .txtCap1_PredioCom.Text
                    Altura2_Frank4 = .txtCap2_PredioCom.Text
                    Ang1_Frank4 = .txtAng_PredioCom.Text
                    TotalCaptor1_Eletro4 = .txtNroCaptor_Eletro_PredioCom.Text
                    TotalCaptor2_Eletro4 = .txtNroCaptor_Eletro_PredioComFora.Text
                    Altura1_Eletro4 = .txtAlt_Eletro_PredioCom.Text
                    Altura2_Eletro4 = .txtAlt2_Eletro_PredioCom.Text
                    Distc_Eletro4 = .txtDistC_PredioCom.Text
                    Raio_Eletro4 = .txtRaioE_PredioCom.Text
                Case Else
                    Ang_Frank = .txtAng.Text
                    Captor1_Frank = .txtC1.Text
                    NroCaptor_Frank = .txtNroCaptor_Frank.Text
                    NroCaptor2_Frank = .txtNroCaptorLarg_Frank.Text
                    ResultadoFrank = .Label106.Text
                    AlturaCaptor_Frank = .txtCap1.Text

                    DistanciaEmFuncao = .txtDistC.Text

                    NroCaptor_Eletro = .txtNroCaptor_Eletro.Text
                    NroCaptor2_Eletro = .txtNroCaptorLarg_Eletro.Text
                    ResultadoEletro = .Label108.Text
                    AlturaCaptor_Eletro = .txtAlt_Eletro.Text

            End Select

        End With

        ' Ocupacao, Topografia, DiasTempestade, Material, Quantidade, EspDescidas, Eletrodo,
        ' Aterramento and EspVertical are only read here, so they must already hold their values
        ' when the form loads.
        With RDados
            ' The title goes to txtTitulo, not RDados; PrintInfo and SetaVar take it from there.
            txtTitulo.Text = SpaceBefore & " CÁLCULO DO SISTEMA DE SPDA"
            .Text += SpaceBefore & vbCrLf

            .Text = .Text & SpaceBefore & "Plano a ser protegido : " & Plano & vbCrLf
            .Text += SpaceBefore & vbCrLf

            .Text += SpaceBefore & "DADOS DO PROJETO :" & vbCrLf
            .Text = .Text & SpaceBefore & "Ocupação : " & Ocupacao & vbCrLf
            .Text = .Text & SpaceBefore & "Topografia : " & Topografia & vbCrLf
            .Text = .Text & SpaceBefore & "Dias tempestade/ano : " & DiasTempestade & vbCrLf


            .Text = .Text & SpaceBefore & "Altura x Largura x Comprimento : " & Altura & "m x" & Largura & "m x" & Comprimento & "m" & vbCrLf
            .Text = .Text & SpaceBefore & "Nível de proteção: " & Nivel & vbCrLf
            .Text += SpaceBefore & vbCrLf

            ' In each case the electrogeometric block (frm_SelImp.CheckBox2) comes before the
            ' Frankling block (CheckBox1). If neither box is checked, the case adds nothing to the
            ' report.
            Select Case CodTipoPlano

                ' Case 0 reports the captor count per side separately for the length and the
                ' width.
                Case 0

                    If frm_SelImp.CheckBox2.Checked = True Then

                        .Text += SpaceBefore & "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO : " & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do captor : " & AlturaCaptor_Eletro & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Quantidade de captores de cada lado comprimento : " & NroCaptor_Eletro & vbCrLf
                        .Text = .Text & SpaceBefore & "Quantidade de captores de cada lado largura : " & NroCaptor2_Eletro & vbCrLf
                        .Text += SpaceBefore & vbCrLf

                    End If

                    If frm_SelImp.CheckBox1.Checked = True Then

                        .Text += SpaceBefore & "CÁLCULO PELO MÉTODO FRANKLING : " & vbCrLf
                        .Text = .Text & SpaceBefore & "Ângulo de proteção : " & Ang_Frank & "° " & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do captor : " & AlturaCaptor_Frank & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Quantidade de captores de cada lado comprimento : " & NroCaptor_Frank & vbCrLf
                        .Text = .Text & SpaceBefore & "Quantidade de captores de cada lado largura : " & NroCaptor2_Frank & vbCrLf
                        .Text += SpaceBefore & vbCrLf

                    End If

                ' These plan codes share a short layout with a single captor count per method.
                Case 1, 2, 5, 6, 7, 8


                    If frm_SelImp.CheckBox2.Checked = True Then

                        .Text += SpaceBefore & "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO : " & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do captor : " & AlturaCaptor_Eletro & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Número de captores : " & NroCaptor_Eletro & vbCrLf
                        .Text += SpaceBefore & vbCrLf
                    End If

                    If frm_SelImp.CheckBox1.Checked = True Then


                        .Text += SpaceBefore & "CÁLCULO PELO MÉTODO FRANKLING : " & vbCrLf
                        .Text = .Text & SpaceBefore & "Ângulo de proteção : " & Ang_Frank & "° " & vbCrLf
                        .Text = .Text & SpaceBefore & "Numero de Captores : " & NroCaptor_Frank & vbCrLf
                        .Text += SpaceBefore & vbCrLf

                    End If

                ' Case 3 compares an existing object with a new one. Its heights and distance are
                ' read from frm_Pararaio at this point, not from the snapshot taken above.
                Case 3

                    If frm_SelImp.CheckBox2.Checked = True Then

                        .Text += SpaceBefore & "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO : " & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do objeto existente : " & frm_Pararaio.txtAltura1_Perfil.Text & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Distancia entre os objetos : " & frm_Pararaio.txtDist_Obj.Text & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do objeto novo : " & frm_Pararaio.txtAltura2_Perfil.Text & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do captor : " & AlturaCaptor_Eletro & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Resultado : " & ResultadoEletro & vbCrLf
                        .Text += SpaceBefore & vbCrLf
                    End If

                    If frm_SelImp.CheckBox1.Checked = True Then

                        .Text += SpaceBefore & "CÁLCULO PELO MÉTODO FRANKLING : " & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do objeto existente : " & frm_Pararaio.txtAltura1_Perfil.Text & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Distancia entre os objetos : " & frm_Pararaio.txtDist_Obj.Text & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do objeto novo : " & frm_Pararaio.txtAltura2_Perfil.Text & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Ângulo de proteção : " & Ang_Frank & "° " & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do captor : " & AlturaCaptor_Frank & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Resultado : " & ResultadoFrank & vbCrLf
                        .Text += SpaceBefore & vbCrLf

                    End If

                ' Case 4 prints only the values captured in the case 4 branch of the first Select.
                Case 4

                    If frm_SelImp.CheckBox2.Checked = True Then

                        .Text += SpaceBefore & "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO : " & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do captor a ser colocado sobre a caixa d´agua : " & Altura1_Eletro4 & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do captor a ser colocado fora da caixa d´agua : " & Altura2_Eletro4 & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Quantidade de captores sobre a caixa d´agua : " & TotalCaptor1_Eletro4 & vbCrLf
                        .Text = .Text & SpaceBefore & "Quantidade de captores fora da caixa d´agua : " & TotalCaptor2_Eletro4 & vbCrLf
                        .Text += SpaceBefore & vbCrLf

                    End If

                    If frm_SelImp.CheckBox1.Checked = True Then

                        .Text += SpaceBefore & "CÁLCULO PELO MÉTODO FRANKLING : " & vbCrLf
                        .Text = .Text & SpaceBefore & "Ângulo de proteção : " & Ang1_Frank4 & "° " & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do captor sobre a caixa d´agua: " & Altura1_Frank4 & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do captor a ser colocado fora da caixa d´agua : " & Altura2_Frank4 & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Quantidade de captores sobre a caixa d´agua : " & TotalCaptor1_Frank4 & vbCrLf
                        .Text = .Text & SpaceBefore & "Quantidade de captores fora da caixa d´agua : " & TotalCaptor2_Frank4 & vbCrLf
                        .Text += SpaceBefore & vbCrLf

                    End If

                ' Here the Frankling block prints NroCaptor2_Frank, the same field case 0 labels
                ' as the width-side count, while the electrogeometric block prints
                ' NroCaptor_Eletro.
                Case 9

                    If frm_SelImp.CheckBox2.Checked = True Then

                        .Text += SpaceBefore & "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO : " & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do captor : " & AlturaCaptor_Eletro & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Quantidade mínima de captores em cada lado da quadra : " & NroCaptor_Eletro & vbCrLf
                        .Text += SpaceBefore & vbCrLf
                    End If

                    If frm_SelImp.CheckBox1.Checked = True Then

                        .Text += SpaceBefore & "CÁLCULO PELO MÉTODO FRANKLING : " & vbCrLf
                        .Text = .Text & SpaceBefore & "Ângulo de proteção : " & Ang_Frank & "° " & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do captor : " & AlturaCaptor_Frank & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Quantidade mínima de captores em cada lado da quadra : " & NroCaptor2_Frank & vbCrLf
                        .Text += SpaceBefore & vbCrLf

                    End If

                Case 10

                    If frm_SelImp.CheckBox2.Checked = True Then

                        .Text += SpaceBefore & "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO : " & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do captor : " & AlturaCaptor_Eletro & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Total de captores : " & NroCaptor_Eletro & vbCrLf
                        .Text += SpaceBefore & vbCrLf

                    End If

                    If frm_SelImp.CheckBox1.Checked = True Then

                        .Text += SpaceBefore & "CÁLCULO PELO MÉTODO FRANKLING : " & vbCrLf
                        .Text = .Text & SpaceBefore & "Ângulo relacionado : " & Ang_Frank & "° " & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do captor : " & AlturaCaptor_Frank & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Total de captores : " & NroCaptor_Frank & vbCrLf
                        .Text += SpaceBefore & vbCrLf

                    End If

                ' Any code not listed above, for example 11, falls back to one captor count per
                ' method.
                Case Else

                    If frm_SelImp.CheckBox2.Checked = True Then

                        .Text += SpaceBefore & "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO : " & vbCrLf
                        .Text = .Text & SpaceBefore & "Altura do captor : " & AlturaCaptor_Eletro & " m" & vbCrLf
                        .Text = .Text & SpaceBefore & "Número de captores : " & NroCaptor_Eletro & vbCrLf
                        .Text += SpaceBefore & vbCrLf

                    End If

                    If frm_SelImp.CheckBox1.Checked = True Then

                        .Text += SpaceBefore & "CÁLCULO PELO MÉTODO FRANKLING : " & vbCrLf
                        .Text = .Text & SpaceBefore & "Ângulo de proteção : " & Ang_Frank & "° " & vbCrLf
                        .Text = .Text & SpaceBefore & "Nro. Captores : " & NroCaptor_Frank & vbCrLf
                        .Text += SpaceBefore & vbCrLf

                    End If

            End Select

            ' The Faraday and natural-capture sections do not depend on the plan code and follow
            ' whichever method blocks were printed.
            If frm_SelImp.CheckBox3.Checked = True Then

                .Text += SpaceBefore & "CÁLCULO PELO MÉTODO GAIOLA DE FARADAY : " & vbCrLf
                .Text += SpaceBefore & "Orientação :              Comprimento                               Largura " & vbCrLf
                ' Mesh sizes for the length orientation come first, then those for the width
                ' orientation, lined up under the header by fixed runs of spaces.
                .Text = .Text & SpaceBefore & "Malha (X x Y) :    " & MalhaCompComp_Faraday & " m  x " & MalhaComplarg_Faraday & " m                                      " & MalhalargComp_Faraday & " m x " & MalhalargLarg_Faraday & " m" & vbCrLf
                .Text += SpaceBefore & "Cabo da malha : " & vbCrLf
                .Text += SpaceBefore & vbCrLf

            End If

            If frm_SelImp.CheckBox4.Checked = True Then

                .Text += SpaceBefore & "CÁLCULO PELO MÉTODO DE CAPTAÇÃO NATURAL : " & vbCrLf
                .Text += SpaceBefore & "Metodo Aplicado: Captor natural" & vbCrLf
                .Text += SpaceBefore & "Para proteção de captação será utilizado a cobertura da estrutura" & vbCrLf
                .Text += SpaceBefore & "que atende as condições seguintes: " & vbCrLf
                .Text += SpaceBefore & "a) a espessura do elemento metálico de cobertura(telhado) é superior a 0,5 mm" & vbCrLf
                .Text += SpaceBefore & "b) o elemento metálico de cobertura(telhado) não será revestido de material isolante" & vbCrLf
                .Text += SpaceBefore & "c) a continuidade elétrica entre as diversas partes será executada" & vbCrLf
                .Text += SpaceBefore & vbCrLf

            End If

            .Text += SpaceBefore & vbCrLf

            ' The results section is always printed, whatever boxes are checked.
            .Text += SpaceBefore & "RESULTADOS : " & vbCrLf
            .Text = .Text & SpaceBefore & "Material a ser utilizado nas descidas: " & Material & vbCrLf
            .Text = .Text & SpaceBefore & "Número minimo de descidas : " & Quantidade & vbCrLf
            ' vbCr & vbLf is the same two-character break as vbCrLf, so the line splitting in
            ' PrintInfo_AnteriorFuncionando still finds it.
            .Text = .Text & SpaceBefore & "Espaçamento minimo entre descidas : " & EspDescidas & " m" & vbCr & vbLf
            .Text = .Text & SpaceBefore & "Cabo de descida : " & Eletrodo & " mm²" & vbCrLf
            .Text = .Text & SpaceBefore & "Eletrodo de aterramento : " & Aterramento & " mm²" & vbCrLf


            .Text = .Text & SpaceBefore & "Profundidade minima dos eletrodos de aterramento : 0,5 m " & vbCrLf
            .Text = .Text & SpaceBefore & EspVertical & vbCrLf


        End With

    End Function

    Private Sub LimpaAELEDEM()

        On Error GoTo oErr

        Dim DeleteObj As New OleDb.OleDbCommand

        With DeleteObj

            .CommandType = CommandType.Text
            .CommandText = "DELETE * from AELEDEM"
            .Connection = Conn

            .ExecuteNonQuery()

        End With

        DeleteObj = Nothing
        Exit Sub

oErr:
        CreateErr(Err.Number, Err.Description)
        Resume Next

    End Sub

    ''' <summary>
    ''' Writes each item of FieldText, through ToString, as one line of a file in the installation
    ''' directory. Any existing file is replaced, and the system default ANSI code page is used.
    ''' Returns True on success. On any exception it shows a message, closes the writer if it was
    ''' opened and returns False. The return value is untyped, so callers convert it with CBool.
    ''' </summary>
    Function WriteFileTxt_PrintLayout(ByVal FieldText As Object, ByVal NameFileTxt As String)

        ' The name is appended directly to GetAppInstall(), with no separator added in between.
        Dim FileName As String = GetAppInstall() + NameFileTxt
        Dim intFileNumber As Long
        Dim MyFile As StreamWriter
        Dim line As Object

        Try
            intFileNumber = FreeFile()
            MyFile = New StreamWriter(FileName, False, System.Text.Encoding.Default)
            For Each line In FieldText
                MyFile.WriteLine(line.ToString())
            Next line
            MyFile.Close()
            Return True
        Catch ex As Exception
            MsgBox("Error write file for priting - " & ex.Message, MsgBoxStyle.Information, "Erro")
            If MyFile IsNot Nothing Then MyFile.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the print layout in RDadosPrint: a *HEAD* marker line, the title, an optional *BODY*
    ''' marker, then the report text. The control's Lines property splits that text at line breaks,
    ''' and the lines go to Layout1.txt. If the write fails, it returns False before any flag is set
    ''' and the forms stay open.
    ''' </summary>
    Function PrintInfo()
        'DECLARAR AS VARIAVEIS LOCAL
        Dim arryLine As New ArrayList()
        Dim strRefApp As String
        ' The RefApplication entry in Iniapp.ini decides below whether a *BODY* marker separates
        ' the title from the report.
        strRefApp = GALRAVAN_Library.Galravan_GetCfg("Configuration", "RefApplication", GetAppInstall() + "Iniapp.ini")
        Dim strLine As Object

        Try
            With RDadosPrint
                .Text = "*HEAD*" + vbCrLf
                .Text += txtTitulo.Text.Trim
                ' Case-insensitive check for "zw" anywhere in the reference. Without the marker
                ' nothing ends the title line, so the report's first line, which holds only
                ' SpaceBefore, is joined to the title.
                If strRefApp.ToLower.Contains("zw".ToLower) Then
                    .Text += vbCrLf & "*BODY*" + vbCrLf
                End If
                .Text += RDados.Text
                For Each strLine In .Lines
                    arryLine.Add(strLine.ToString)
                Next strLine

                If Not CBool(WriteFileTxt_PrintLayout(arryLine, "Layout1.txt")) Then Return False

            End With

            ' The return flags are set before the forms are disposed, once the layout file is
            ' written. frm_Pararaio can go because ConfiguraDados already copied what the report
            ' needs.
            GALRAVAN_Library.giReturnDoModal_Class = 2
            gbReadyToClose = True
            frm_Imp.Dispose()
            frm_Pararaio.Dispose()
            Me.Dispose(True)
            Return True
        Catch ex As Exception
            MsgBox("Erro ao imprimir os dados - " & ex.Message, MsgBoxStyle.Information, "Erro")
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Stores the report in the database instead of a file. It clears AELEDEM, then inserts each
    ''' report line with a running number in DEMLINHA and its text in DEMTEXTO. SetaVar then records
    ''' the query and title settings. Any error shows the message, sets Cancel and disposes the
    ''' form.
    ''' </summary>
    Function PrintInfo_AnteriorFuncionando()

        On Error GoTo oErr

        LimpaAELEDEM()

        Dim CmdAux As New OleDb.OleDbCommand
        Dim Count As Short, Start As Short, Length As Short, Linha As Short
        Dim Texto As String

        With CmdAux

            .CommandType = CommandType.Text
            .Connection = Conn

        End With

        With TabDelete

            Linha = 1
            Length = 0
            Start = 1
            ' A closing vbCrLf is added so that the last line also ends in a break and gets
            ' inserted.
            Texto = RDados.Text & vbCrLf

            For Count = 1 To Len(Texto)

                If Mid(Texto, Count, 2) = vbCrLf Then

                    Length = Count - Start
                    Dim St1 As String = Mid(Texto, Start, Length)

                    ' Empty lines are stored as one space, so DEMTEXTO never receives an empty
                    ' string.
                    If St1 = "" Then St1 = " "

                    ' Only a blank line that would be number 2 is skipped. Linha is not advanced
                    ' then, so the next line takes number 2. A line made of more than one space is
                    ' not equal to " " and is kept.
                    If Linha <> 2 Or St1 <> " " Then

                        With CmdAux

                            .CommandText = "INSERT INTO AELEDEM(DEMLINHA, DEMTEXTO) VALUES(?, ?)"
                            ' The same command is reused, so its parameters are cleared each time.
                            ' OleDb binds them by position to the ? placeholders, so the order of
                            ' the two adds must match the column list.
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@DEMLINHA", Linha)
                            .Parameters.AddWithValue("@DEMTEXTO", St1)
                            .ExecuteNonQuery()

                        End With

                        Linha = Linha + 1

                    End If
                    ' Start skips both characters of the break, so the next segment begins after
                    ' the LF.
                    Start = Count + 2

                End If

            Next Count

        End With

        ' SetaVar runs only after every insert has gone through, and the flags below tell the
        ' caller the dialog has finished.
        Call SetaVar()
        giReturnDoModal_Class = 2
        PrintInfo_AnteriorFuncionando = True

        gbReadyToClose = True
        Exit Function
oErr:

        MsgBox(Err.Description)
        Me.DialogResult = DialogResult.Cancel
        Dispose(True)
        Exit Function

    End Function

    ''' <summary>
    ''' Writes the settings the report consumer reads. Under CALCULO ADICIONAL in apower.cfg of the
    ''' data folder it stores the SELECT on AELEDEM, the title and fixed format options. The title
    ''' is also written to projeto.cfg of the project folder. Both folder names come from
    ''' DrateVio.cfg in the installation directory.
    ''' </summary>
    Private Sub SetaVar()

        On Error GoTo oErr

        Dim strDirInstall As String
        Dim vContReturn As Boolean

        strDirInstall = APWR_Library.APWR_sGetInstallationDirectory


        Dim DADO As String = GALRAVAN_Library.Galravan_GetCfg("APPDATA", "AENGECAPP", strDirInstall & "DrateVio.cfg")
        Dim PROJ As String = GALRAVAN_Library.Galravan_GetCfg("APPDATA", "AENGEPROJ", strDirInstall & "DrateVio.cfg")
        ' Project folder is the install directory, then AENGEPROJ, then AENGECAPP, each followed
        ' by a backslash.
        Dim DIRPROJECT As String = strDirInstall & PROJ & "\" & DADO & "\"


        ' Only this first write is checked. The later results overwrite vContReturn and are not
        ' inspected.
        vContReturn = Galravan_SetCfg("CALCULO ADICIONAL", "SQL", "Select DEMTEXTO From AELEDEM", strDirInstall & DADO & "\apower.cfg")
        If vContReturn = False Then
            MsgBox("Não Gravou SQL no APOWER.CFG!", MsgBoxStyle.Critical, "SETA CFG")
        End If

        vContReturn = Galravan_SetCfg("CALCULO ADICIONAL", "TITULO", Trim(txtTitulo.Text), strDirInstall & DADO & "\apower.cfg")
        vContReturn = Galravan_SetCfg("CALCULO ADICIONAL", "LISTA", ".;", strDirInstall & DADO & "\apower.cfg")
        vContReturn = Galravan_SetCfg("CALCULO ADICIONAL", "ANGULO", "0;", strDirInstall & DADO & "\apower.cfg")
        vContReturn = Galravan_SetCfg("CALCULO ADICIONAL", "FORMATO", "S;", strDirInstall & DADO & "\apower.cfg")
        vContReturn = Galravan_SetCfg("CALCULO ADICIONAL", "VALORNULO", " ;", strDirInstall & DADO & "\apower.cfg")
        vContReturn = Galravan_SetCfg("CALCULO ADICIONAL", "FORMATABELA", "2", strDirInstall & DADO & "\apower.cfg")
        vContReturn = Galravan_SetCfg("CALCULO ADICIONAL", "TITULO", Trim(txtTitulo.Text), DIRPROJECT & "projeto.cfg")


        Exit Sub
oErr:
        ' Errors go to GALRAVAN_ShowError with their number, and the sub returns without writing
        ' the keys that follow the failing one.
        GALRAVAN_ShowError(Err.Number, "2677APower.mdb", False)
        Exit Sub

    End Sub
    ''' <summary>
    ''' Sets the indentation before ConfiguraDados runs, since every report line starts with it.
    ''' </summary>
    Private Sub frmImp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        SpaceBefore = Galravan_GetCfg("Configuration", "SpaceBefore", GetAppInstall() + "Iniapp.ini")
        Dim j, k As Byte

        ' A missing or non-numeric setting falls back to 2.
        If Not IsNumeric(SpaceBefore) Then SpaceBefore = 2
        k = SpaceBefore
        SpaceBefore = ""
        ' Adds one space per pass but stops after the third. A setting of 5 runs j = 1, 2, 3 and
        ' exits, giving 3 spaces; 0 leaves the prefix empty.
        For j = 1 To k
            SpaceBefore += " "
            If j > 2 Then
                Exit For
            End If
        Next

        ConfiguraDados()
    End Sub

    ''' <summary>
    ''' Closes without printing: no file is written and the return flags are left as they were.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub


    ''' <summary>
    ''' The Boolean from PrintInfo is not checked here. On failure PrintInfo shows its own message
    ''' and the form stays open for another try.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        PrintInfo()
    End Sub

End Class
