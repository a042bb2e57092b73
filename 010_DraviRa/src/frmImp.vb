' Builds a plain-text lightning protection (SPDA) calculation report from the values on
' frm_ParaRaio and the section choices on frm_SelImp, then writes it to a layout file for
' printing. On load the form reads an indent width from Iniapp.ini and calls ConfiguraDados.
' ConfiguraDados copies the input controls into fields and outer variables, looks up descriptive
' values in the shared data tables, and appends report lines to RDados according to the numeric
' plan type code. The print button calls PrintInfo, which adds header markers, turns the text into
' a list of lines and writes Layout1.txt through WriteFileTxt_PrintLayout. It then sets global
' flags and disposes this form and the forms the data came from, so the report must be built while
' frm_ParaRaio is still alive.
Imports Galravan.Library.Component

Friend Class frmImp

    Public IdAtualProject As Short
    Private TabDelete As New DataTable

    '::::::::::::::::::
    '-------------------------------------------------------------------
    Private TipoPlano As String
    ''' <summary>
    ''' Numeric plan type code, converted implicitly from the txtCodTPlano text; it picks the branch
    ''' of the report's Select Case. Non-numeric text makes the conversion throw, which the Catch in
    ''' ConfiguraDados turns into a message.
    ''' </summary>
    Private CodTipoPlano As Double
    ''' <summary>
    ''' Indent put in front of every report line, blank ones included. The two-space default is
    ''' replaced on load by the configured count, capped at three.
    ''' </summary>
    Private SpaceBefore As String = "  "
    '===================================================================
    '--------------------- Declarações globais de Variaveis
    '-------------------------------------------------------------------

    Private Altura1_Frank4 As String
    ''' <summary>
    ''' Fields ending in 4 are filled only when the plan code is 4 (commercial building) and are
    ''' printed only in the Case 4 branch. For other codes they remain Nothing.
    ''' </summary>
    Private TotalCaptor1_Frank4 As String
    Private TotalCaptor2_Frank4 As String
    Private Altura2_Frank4 As String
    Private Altura1_Eletro4 As String
    Private TotalCaptor1_Eletro4 As String
    Private TotalCaptor2_Eletro4 As String
    Private Altura2_Eletro4 As String
    Private Distc_Eletro4 As String
    Private Ang1_Frank4 As String
    Private Raio_Eletro4 As String
    '::::::::::::::::::
    Private ResultadoFrank As String
    ''' <summary>
    ''' ResultadoFrank and ResultadoEletro copy label text from frm_ParaRaio for plan codes other
    ''' than 4. Only the Case 3 branch prints them.
    ''' </summary>
    Private ResultadoEletro As String

    Private DistanciaEmFuncao As String
    ''' <summary>
    ''' Franklin values read for non-4 plans. NroCaptor2_Frank is printed for codes 0 and 9, and
    ''' AlturaCaptor_Frank for codes 0, 3, 9 and 10.
    ''' </summary>
    Private NroCaptor2_Frank As String
    Private AlturaCaptor_Frank As String
    '::::::::::::::::::
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closing this way disposes the form without writing the layout file or setting the global
        ' flags that PrintInfo sets.
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Prints whatever ConfiguraDados left in RDados at load time; the report is not rebuilt
        ' here.
        PrintInfo()
    End Sub

    '======================================================================================
    Private Sub frmImp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The value comes back as text from the Configuration section of Iniapp.ini in the install
        ' folder and is later used as a space count.
        SpaceBefore = CStr(ModFramework.Galravan_GetCfg("Configuration", "SpaceBefore", GetAppInstall() & "Iniapp.ini"))

        If Not IsNumeric(SpaceBefore) Then
            ' The fallback assigns the number 2, which becomes the string "2" because SpaceBefore
            ' is a String.
            SpaceBefore = 2
        End If

        ' Implicit String-to-Byte conversion. A negative value or one above 255 throws here,
        ' inside the Load handler.
        Dim nEsp As Byte = SpaceBefore
        SpaceBefore = ""
        ' Adds one space per pass and leaves after the third, so at most three spaces result. A
        ' setting of 5 gives three spaces, 2 gives two, and 0 skips the loop and leaves no indent.
        For i As Byte = 1 To nEsp
            SpaceBefore &= " "
            If i > 2 Then Exit For
        Next

        ' The report is built once, when the form loads; the return value is ignored, so a failed
        ' build still shows whatever text was appended.
        ConfiguraDados()
    End Sub

    ''' <summary>
    ''' Returns True once the whole report is appended and False after showing a message. It has no
    ''' declared type, so the result is an Object. RDados is only appended to and never cleared, so
    ''' a second call repeats the report body below the first.
    ''' </summary>
    Public Function ConfiguraDados()
        'Variaveis FRANK
        Dim Angulo As String
        Dim DistanciaLivre As String
        Dim NroCaptor As String

        'Variaveis ELETRO
        Dim NroCaptorLarg As String
        Dim NroCaptorL As String
        Dim Altura1 As String

        ' Malha
        Dim CompFaraday As String
        Dim LargFaraday As String
        Dim CompMalha As String
        Dim LargMalha As String

        Try
            With frm_ParaRaio
                ' Plano, Altura, Comprimento, DescNivel, Nivel and EspHorizontal are declared
                ' outside this class, so these assignments also change the values other code
                ' reads.
                Plano = .cboPlano.Text
                ModSpda.Largura = .txtLarg.Text
                Altura = .txtAlt.Text
                Comprimento = .txtComp.Text
                DescNivel = .cboNivel.Text
                Nivel = .TXTnIVEL.Text
                EspHorizontal = .Label2.Text
                TipoPlano = .txtTPlano.Text

                ' With no type code set, the type list is moved to the default from My.Settings (a
                ' 1-based setting turned into a 0-based index). The code text is set to "5"
                ' whatever that setting is, so the report takes the Case 1, 2, 5, 6, 7, 8 branch.
                If .txtCodTPlano.Text = "" Then
                    .txtTPlano.SelectedIndex = My.Settings.CodTipoPadrao - 1
                    .txtCodTPlano.Text = "5"
                End If

                ' Must run after the default above, so an empty code is never converted.
                CodTipoPlano = .txtCodTPlano.Text

                ' Malha
                CompFaraday = .txtCompFaraday.Text
                LargFaraday = .txtLargFaraday.Text
                CompMalha = .txtCompMalha.Text
                LargMalha = .txtLargMalha.Text

                '==============================================================================
                'Variavel defindas
                '=============================================================================
                Dim raioF As String = .txtRaioF.Text 'Raio utilizado em falso ponto

                'Variaveis FRANK
                Dim Largura As String = .txtLargura.Text

                '===================================================================
                'Condições para trabalhar com Predio Comercial
                If CodTipoPlano = 4 Then
                    ' Only code 4 reads the commercial-building controls (captors on and off the
                    ' water tank). Every other code reads the general Franklin and
                    ' electrogeometric controls in the Else branch.
                    TotalCaptor1_Frank4 = .txtNroCaptor_Frank_PredioCom.Text
                    TotalCaptor2_Frank4 = .txtNroCaptor_Frank_PredioComFora.Text
                    Altura1_Frank4 = .txtCap1_PredioCom.Text
                    Altura2_Frank4 = .txtCap2_PredioCom.Text
                    Ang1_Frank4 = .txtAng_PredioCom.Text

                    '::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
                    TotalCaptor1_Eletro4 = .txtNroCaptor_Eletro_PredioCom.Text
                    TotalCaptor2_Eletro4 = .txtNroCaptor_Eletro_PredioComFora.Text
                    Altura1_Eletro4 = .txtAlt_Eletro_PredioCom.Text
                    Altura2_Eletro4 = .txtAlt2_Eletro_PredioCom.Text
                    Distc_Eletro4 = .txtDistC_PredioCom.Text
                    Raio_Eletro4 = .txtRaioE_PredioCom.Text
                Else
                    'Condições demais plano
                    '======================================================================================================
                    'Dados Metodo Frank

                    Angulo = .txtAng.Text
                    ' Filled only outside code 4. The locals stay Nothing for code 4, where the
                    ' Case 4 branch does not print them.
                    DistanciaLivre = .txtC1.Text

                    NroCaptor = .txtNroCaptor_Frank.Text
                    NroCaptor2_Frank = .txtNroCaptorLarg_Frank.Text
                    ResultadoFrank = .Label106.Text
                    AlturaCaptor_Frank = .txtCap1.Text
                    DistanciaEmFuncao = .txtDistC.Text

                    '======================================================================================================
                    'Dados Metodo Eletro
                    NroCaptorL = .txtNroCaptor_Eletro.Text
                    NroCaptorLarg = .txtNroCaptorLarg_Eletro.Text

                    ResultadoEletro = .Label108.Text

                    Altura1 = .txtAlt_Eletro.Text
                End If
            End With

            ' Printed as they are when the structure row or its linked rows cannot be found.
            Dim DenDens As String = "-"
            Dim VFatLoc As String = "-"
            Dim VCaract As String = "-"
            'Usando o idEstrutura selecionado procura a densidad de descargas
            If Dt_ApwrSpda_Estrut.Select("ID_ESTRUT =" & frm_ParaRaio.cboPlano.SelectedValue).Length > 0 Then
                Dim Dr As DataRow = Dt_ApwrSpda_Estrut.Select("ID_ESTRUT =" & frm_ParaRaio.cboPlano.SelectedValue)(0)
                DenDens = Dr("ID_DENDES").ToString

                ' The location factor description comes from the A1 table through the structure
                ' row's ID_FATORLOCAL.
                If Dt_ApwrSpda_A1.Select("ID_A1 = " & Dr("ID_FATORLOCAL")).Length > 0 Then
                    VFatLoc = Dt_ApwrSpda_A1.Select("ID_A1 = " & Dr("ID_FATORLOCAL"))(0)("DES_A1").ToString

                End If

                If Dt_ApwrSpda_B2.Select("ID_B2 = " & Dr("ID_SPDA")).Length > 0 Then
                    ' Joins class and description from the B2 row found through ID_SPDA. For
                    ' example, class X with description Y prints as "X - Y".
                    VCaract = Dt_ApwrSpda_B2.Select("ID_B2 = " & Dr("ID_SPDA"))(0)("DES_CLASSE").ToString & " - " & Dt_ApwrSpda_B2.Select("ID_B2 = " & Dr("ID_SPDA"))(0)("DES_B2").ToString
                End If

            End If

            With RDados
                ' The title goes to its own text box rather than into RDados. PrintInfo puts it
                ' after the *HEAD* marker.
                txtTitulo.Text = SpaceBefore & " CÁLCULO DO SISTEMA DE SPDA"
                .Text &= SpaceBefore & vbNewLine
                .Text &= SpaceBefore & "Plano a ser protegido: " & Plano & vbNewLine
                .Text &= SpaceBefore & vbNewLine
                .Text &= SpaceBefore & "DADOS DO PROJETO:" & vbNewLine

                .Text &= SpaceBefore & "Densidade de descargas: " & DenDens & vbNewLine
                .Text &= SpaceBefore & "Fator de localização: " & VFatLoc & vbNewLine
                .Text &= SpaceBefore & "Características da estrutura (SPDA): " & VCaract & vbNewLine

                ' Largura here is the local read from txtLargura, not the txtLarg value stored in
                ' ModSpda.Largura.
                .Text &= SpaceBefore & "Altura x Largura x Comprimento: " & Altura & "(m)  x " & Largura & "(m) x " & Comprimento & "(m)" & vbNewLine
                .Text &= SpaceBefore & vbNewLine

                ' Comparing the Double with whole-number cases means a fractional code such as 4.5
                ' falls through to Case Else. CheckBox2 adds the electrogeometric section and
                ' CheckBox1 the Franklin section; both can print, electrogeometric first.
                Select Case CodTipoPlano
                    Case 0 'Plano Livre
                        ' Code 0 prints captor counts separately for the length and width sides.
                        If frm_SelImp.CheckBox2.Checked Then
                            .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO: " & vbNewLine
                            .Text &= SpaceBefore & "Altura do captor: " & Altura1 & " m" & vbNewLine

                            .Text &= SpaceBefore & "Quantidade de captores de cada lado comprimento: " & NroCaptorL & vbNewLine
                            .Text &= SpaceBefore & "Quantidade de captores de cada lado largura: " & NroCaptorLarg & vbNewLine
                            .Text &= SpaceBefore & vbNewLine
                        End If

                        If frm_SelImp.CheckBox1.Checked Then
                            .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO FRANKLIN: " & vbNewLine
                            .Text &= SpaceBefore & "Ângulo de proteção: " & Angulo & "° " & vbNewLine
                            .Text &= SpaceBefore & "Altura do captor: " & AlturaCaptor_Frank & " m" & vbNewLine

                            .Text &= SpaceBefore & "Quantidade de captores de cada lado comprimento: " & NroCaptor & vbNewLine
                            .Text &= SpaceBefore & "Quantidade de captores de cada lado largura: " & NroCaptor2_Frank & vbNewLine

                            .Text &= SpaceBefore & vbNewLine
                        End If

                    ' These codes print a single captor count instead of per-side counts.
                    Case 1, 2, 5, 6, 7, 8 'Parapeito Bal, Quadra Esportiva, Varanda, Terraço
                        'Muda a logica do nro de captores que é definido numa seleção pelo lugar onde se deve inserir
                        If frm_SelImp.CheckBox2.Checked Then
                            .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO: " & vbNewLine
                            .Text &= SpaceBefore & "Altura do captor: " & Altura1 & " m" & vbNewLine

                            .Text &= SpaceBefore & "Número de captores: " & NroCaptorL & vbNewLine
                            .Text &= SpaceBefore & vbNewLine
                        End If

                        If frm_SelImp.CheckBox1.Checked Then
                            .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO FRANKLIN: " & vbNewLine
                            .Text &= SpaceBefore & "Ângulo de proteção: " & Angulo & "° " & vbNewLine
                            .Text &= SpaceBefore & "Numero de Captores: " & NroCaptor & vbNewLine
                            .Text &= SpaceBefore & vbNewLine
                        End If
                    Case 3  ' Calculo envlecimento
                        If frm_SelImp.CheckBox2.Checked Then
                            .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO: " & vbNewLine
                            ' Code 3 reads the profile heights and object distance straight from
                            ' frm_ParaRaio while the report is built, not from fields set earlier.
                            .Text &= SpaceBefore & "Altura do objeto existente: " & frm_ParaRaio.txtAltura1_Perfil.Text & " m" & vbNewLine
                            .Text &= SpaceBefore & "Distancia entre os objetos: " & frm_ParaRaio.txtDist_Obj.Text & " m" & vbNewLine
                            .Text &= SpaceBefore & "Altura do objeto novo: " & frm_ParaRaio.txtAltura2_Perfil.Text & " m" & vbNewLine
                            .Text &= SpaceBefore & "Altura do captor: " & Altura1 & " m" & vbNewLine
                            .Text &= SpaceBefore & "Resultado: " & ResultadoEletro & vbNewLine
                            .Text &= SpaceBefore & vbNewLine
                        End If

                        If frm_SelImp.CheckBox1.Checked Then    'Frank5
                            .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO FRANKLIN: " & vbNewLine
                            .Text &= SpaceBefore & "Altura do objeto existente: " & frm_ParaRaio.txtAltura1_Perfil.Text & " m" & vbNewLine
                            .Text &= SpaceBefore & "Distancia entre os objetos: " & frm_ParaRaio.txtDist_Obj.Text & " m" & vbNewLine

                            .Text &= SpaceBefore & "Altura do objeto novo: " & frm_ParaRaio.txtAltura2_Perfil.Text & " m" & vbNewLine

                            .Text &= SpaceBefore & "Ângulo de proteção: " & Angulo & "° " & vbNewLine
                            .Text &= SpaceBefore & "Altura do captor: " & AlturaCaptor_Frank & " m" & vbNewLine
                            .Text &= SpaceBefore & "Resultado: " & ResultadoFrank & vbNewLine
                            .Text &= SpaceBefore & vbNewLine

                        End If
                    Case 4  'Varia conforme a largura
                        'Predio Comercial
                        If frm_SelImp.CheckBox2.Checked Then
                            ' Uses only the fields ending in 4 that were captured in the code 4
                            ' branch above.
                            .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO: " & vbNewLine
                            .Text &= SpaceBefore & "Altura do captor a ser colocado sobre a caixa d´agua: " & Altura1_Eletro4 & " m" & vbNewLine
                            .Text &= SpaceBefore & "Altura do captor a ser colocado fora da caixa d´agua: " & Altura2_Eletro4 & " m" & vbNewLine

                            .Text &= SpaceBefore & "Quantidade de captores sobre a caixa d´agua: " & TotalCaptor1_Eletro4 & vbNewLine
                            .Text &= SpaceBefore & "Quantidade de captores fora da caixa d´agua: " & TotalCaptor2_Eletro4 & vbNewLine
                            .Text &= SpaceBefore & vbNewLine
                        End If

                        If frm_SelImp.CheckBox1.Checked Then
                            .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO FRANKLIN: " & vbNewLine
                            .Text &= SpaceBefore & "Ângulo de proteção: " & Ang1_Frank4 & "° " & vbNewLine
                            .Text &= SpaceBefore & "Altura do captor sobre a caixa d´agua: " & Altura1_Frank4 & vbNewLine
                            .Text &= SpaceBefore & "Altura do captor a ser colocado fora da caixa d´agua: " & Altura2_Frank4 & " m" & vbNewLine

                            .Text &= SpaceBefore & "Quantidade de captores sobre a caixa d´agua: " & TotalCaptor1_Frank4 & vbNewLine
                            .Text &= SpaceBefore & "Quantidade de captores fora da caixa d´agua: " & TotalCaptor2_Frank4 & vbNewLine

                            .Text &= SpaceBefore & vbNewLine
                        End If

                    Case 9  'DIFERENCIADO
                        If frm_SelImp.CheckBox2.Checked Then
                            ' Code 9 prints a per-side minimum. The electrogeometric count uses
                            ' NroCaptorL and the Franklin count uses NroCaptor2_Frank.
                            .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO: " & vbNewLine
                            .Text &= SpaceBefore & "Altura do captor: " & Altura1 & " m" & vbNewLine
                            .Text &= SpaceBefore & "Quantidade mínima de captores em cada lado da quadra: " & NroCaptorL & vbNewLine
                            .Text &= SpaceBefore & vbNewLine
                        End If

                        If frm_SelImp.CheckBox1.Checked Then
                            .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO FRANKLIN: " & vbNewLine
                            .Text &= SpaceBefore & "Ângulo de proteção: " & Angulo & "° " & vbNewLine
                            .Text &= SpaceBefore & "Altura do captor: " & AlturaCaptor_Frank & " m" & vbNewLine
                            .Text &= SpaceBefore & "Quantidade mínima de captores em cada lado da quadra: " & NroCaptor2_Frank & vbCr & vbCrLf

                            .Text &= SpaceBefore & vbNewLine
                        End If
                    Case 10 'distância a os
                        If frm_SelImp.CheckBox2.Checked Then
                            ' Code 10 prints a total count from NroCaptorL, or NroCaptor for
                            ' Franklin.
                            .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO: " & vbNewLine
                            .Text &= SpaceBefore & "Altura do captor: " & Altura1 & " m" & vbNewLine
                            .Text &= SpaceBefore & "Total de captores: " & NroCaptorL & vbNewLine
                            .Text &= SpaceBefore & vbNewLine
                        End If

                        If frm_SelImp.CheckBox1.Checked Then
                            .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO FRANKLIN: " & vbNewLine
                            .Text &= SpaceBefore & "Ângulo relacionado: " & Angulo & "° " & vbNewLine
                            .Text &= SpaceBefore & "Altura do captor: " & AlturaCaptor_Frank & " m" & vbNewLine
                            .Text &= SpaceBefore & "Total de captores: " & NroCaptor & vbNewLine
                            .Text &= SpaceBefore & vbNewLine
                        End If

                    Case Else

                        ' Any code not listed above, such as negative values or codes above 10,
                        ' gets this short form with one count per method.
                        If frm_SelImp.CheckBox2.Checked Then
                            .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO ELETROGEOMÉTRICO: " & vbNewLine
                            .Text &= SpaceBefore & "Altura do captor: " & Altura1 & " m" & vbNewLine
                            .Text &= SpaceBefore & "Número de captores: " & NroCaptorL & vbNewLine
                            .Text &= SpaceBefore & vbNewLine
                        End If

                        If frm_SelImp.CheckBox1.Checked Then
                            .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO FRANKLING: " & vbNewLine
                            .Text &= SpaceBefore & "Ângulo de proteção: " & Angulo & "° " & vbNewLine
                            .Text &= SpaceBefore & "Nro. Captores: " & NroCaptor & vbNewLine
                            .Text &= SpaceBefore & vbNewLine
                        End If

                End Select

                '===========================================================================================

                'Gaiola
                If frm_SelImp.CheckBox3.Checked Then
                    ' The Faraday cage section depends only on CheckBox3, not on the plan code.
                    ' The first mesh pair is printed under the length heading and the second under
                    ' the width heading, lined up with spaces.
                    .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO GAIOLA DE FARADAY: " & vbNewLine
                    .Text &= SpaceBefore & "Orientação:              Comprimento                               Largura " & vbNewLine
                    .Text &= SpaceBefore & "Malha (X x Y):    " & CompFaraday & " m  x " & LargFaraday & " m                                      " & CompMalha & " m x " & LargMalha & " m" & vbNewLine
                    .Text &= SpaceBefore & "Cabo da malha: " & vbNewLine
                    .Text &= SpaceBefore & vbNewLine
                End If

                If frm_SelImp.CheckBox4.Checked Then
                    ' The natural capture section is fixed text printed when CheckBox4 is checked;
                    ' it uses no input values.
                    .Text &= SpaceBefore & "CÁLCULO PELO MÉTODO DE CAPTAÇÃO NATURAL: " & vbNewLine
                    .Text &= SpaceBefore & "Metodo Aplicado: Captor natural" & vbNewLine
                    .Text &= SpaceBefore & "Para proteção de captação será utilizado a cobertura da estrutura" & vbNewLine
                    .Text &= SpaceBefore & "que atende as condições seguintes: " & vbNewLine
                    .Text &= SpaceBefore & "a) a espessura do elemento metálico de cobertura(telhado) é superior a 0,5 mm" & vbNewLine
                    .Text &= SpaceBefore & "b) o elemento metálico de cobertura(telhado) não será revestido de material isolante" & vbNewLine
                    .Text &= SpaceBefore & "c) a continuidade elétrica entre as diversas partes será executada" & vbNewLine
                    .Text &= SpaceBefore & vbNewLine
                End If

                .Text &= SpaceBefore & vbNewLine

                .Text &= SpaceBefore & "RESULTADOS: " & vbNewLine
                ' Material, Quantidade, EspDescidas, Eletrodo, Aterramento and EspVertical are
                ' declared outside this class and printed as they stand.
                .Text &= SpaceBefore & "Material a ser utilizado nas descidas: " & Material & vbNewLine

                .Text &= SpaceBefore & "Número minimo de descidas: " & Quantidade & vbNewLine

                .Text &= SpaceBefore & "Espaçamento minimo entre descidas: " & EspDescidas & " m" & vbCr & vbCrLf
                .Text &= SpaceBefore & "Cabo de descida: " & Eletrodo & " mm²" & vbNewLine
                .Text &= SpaceBefore & "Eletrodo de aterramento: " & Aterramento & " mm²" & vbNewLine
                .Text &= SpaceBefore & "Profundidade minima dos eletrodos de aterramento: 0,5 m " & vbNewLine

                ' EspVertical is printed as a whole line of text with no label or unit added.
                .Text &= SpaceBefore & EspVertical & vbNewLine
            End With

            ' If an exception occurs part way through, the lines appended so far remain in RDados.
            Return True
        Catch ex As Exception
            ' The message includes the exception text.
            MsgBox("Ocorrência de restrição - Configuração das informações para impressão - " & ex.Message, MsgBoxStyle.Information, "Restrição de dados")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes each element's ToString as one line to a file in the install folder, overwriting any
    ''' existing file, using the system default encoding. It returns True or False as an Object,
    ''' which PrintInfo converts with CBool.
    ''' </summary>
    Public Function WriteFileTxt_PrintLayout(ByVal FieldText As Object, ByVal NameFileTxt As String)

        Dim FilePath As String = GetAppInstall() & NameFileTxt
        Dim CtrWrite As IO.StreamWriter

        Try

            Dim intFreeFile As Long = FreeFile()

            '   FreeFile - Gets the FreeFileNumber
            CtrWrite = New IO.StreamWriter(FilePath, False, System.Text.Encoding.Default)

            ' FieldText is typed Object, so this loop is late bound and needs a collection at run
            ' time.
            For Each r As Object In FieldText
                CtrWrite.WriteLine(r.ToString)
            Next
            ' Closing flushes the buffered lines to disk. On an exception the Catch closes the
            ' writer instead, if it was created.
            CtrWrite.Close()

            Return True

        Catch ex As Exception
            MsgBox("Error write file for priting - " & ex.Message, MsgBoxStyle.Information, "Erro")
            If CtrWrite IsNot Nothing Then CtrWrite.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Combines the title and report into one text box, writes it out, and then closes the whole
    ''' dialog chain. It returns True on success. It returns False on a write failure or exception,
    ''' and then leaves all forms open.
    ''' </summary>
    Public Function PrintInfo()
        'Gera informações para imprimir
        Dim Line_Data As New ArrayList

        ' Read outside the Try, so a failure here reaches the caller instead of the message below.
        Dim RefApplication As String = ModFramework.Galravan_GetCfg("Configuration", "RefApplication", GetAppInstall() & "Iniapp.ini")

        Try
            With RDadosPrint
                ' The file starts with the *HEAD* marker and two blank lines, then the trimmed
                ' title. *BODY* is added only when RefApplication contains "zw" in any case.
                ' Without it, RDados starts with SpaceBefore and a newline, so the title line
                ' becomes "CÁLCULO DO SISTEMA DE SPDA" followed by the indent spaces.
                .Text = "*HEAD*" & vbNewLine & vbNewLine
                .Text &= txtTitulo.Text.Trim
                If RefApplication.ToLower.Contains("zw".ToLower) Then
                    .Text &= vbNewLine & "*BODY*" & vbNewLine
                End If
                .Text &= RDados.Text

                ' Lines splits the combined text at line breaks; each piece becomes one line of
                ' Layout1.txt.
                For Each il_ As Object In .Lines
                    Line_Data.Add(il_.ToString)
                Next

                ' If writing fails, the method returns before any flags are set or forms are
                ' disposed.
                If Not CBool(WriteFileTxt_PrintLayout(Line_Data, "Layout1.txt")) Then Return False
            End With

            ' Global values read by code outside this class once the dialog closes.
            giReturnDoModal_Class = 2   'Feixe de Malha

            gbReadyToClose = True

            ' The source forms are disposed only after their data is in the file. After this,
            ' ConfiguraDados cannot run again until frm_ParaRaio is created anew.
            Me.DialogResult = DialogResult.Cancel
            frm_Imp.Dispose()
            frm_ParaRaio.Dispose()

            ' frm_Memorial may be Nothing, so it is checked before it is disposed.
            If frm_Memorial IsNot Nothing Then frm_Memorial.Dispose()

            Me.Dispose(True)

            Return True
        Catch ex As Exception
            ' The exception text is included in the message, and the forms stay open.
            MsgBox("Erro ao imprimir os dados - " & ex.Message, MsgBoxStyle.Information, "Erro")
            Return False
        End Try
    End Function

End Class
