' Part of the frmDimension form. It recalculates the conductor section for the current circuit row
' and copies the user's choices from lookup rows into the circuit record frm_Dimens.DrAeleCir.
' VerificaBDeCalcula runs a fixed chain of Boolean checks. Each check runs only when the one
' before it returns True, and the result labels are filled only at the end of the chain. The
' Reposition handlers write installation method, protection device, grounding scheme, conductor
' and minimum section into the circuit row, and may then call VerificaManeiras or
' VerificaBDeCalcula again. All of them share the Repos flag: VerificaBDeCalcula holds it at False
' while it runs, so handlers fired by its own control updates make no writes.
Imports Library_ObviNix
Imports Galravan.Library.Component.Autocad
Imports Galravan.Library.Db
Imports Galravan.CadSolution.Table

Partial Public Class frmDimension
    Inherits System.Windows.Forms.Form

#Region "Sub"

#Region "Limpa Ele Man Sub Min"
    ''' <summary>
    ''' Rebuilds the installation-method and minimum-section views from their original tables and
    ''' clears the minimum-section text box. Building new DataViews drops any filter or sort applied
    ''' to the old ones. The new views are then filtered on the code value '-1' in the listed
    ''' columns.
    ''' </summary>
    Private Sub LimpaAeleManSMin()
        tabAeleMan = Nothing
        ' The view is rebuilt from TabAeleMan_Original and not from the current view, so earlier
        ' filtering does not build up.
        tabAeleMan = New System.Data.DataView(TabAeleMan_Original)
        tabAeleMan.RowFilter = "MANMAT = '-1' AND MANCAB = '-1'"

        tabAeleSMin = Nothing
        tabAeleSMin = New DataView(tabAeleSMin_Original)
        tabAeleSMin.RowFilter = "SMINCOD = '-1'"

        txtSMin.Text = ""
    End Sub
#End Region

#Region "Limpa Agrupamentos Sub"
    ''' <summary>
    ''' Hides every parameter panel and every grouping picture. Both tabAeleMan_Reposition handlers
    ''' call this before VerificaManeiras, so the panels always start hidden when a new installation
    ''' method is applied.
    ''' </summary>
    Private Sub LimpaAgrupamentos()
        'Params
        panD1.Visible = False
        panD2.Visible = False
        panUmaVariasCam.Visible = False
        panContTrif.Visible = False
        panContEspTrif.Visible = False
        panHorVer.Visible = False
        panCamadas.Visible = False
        panMagnetico.Visible = False
        panNroCircuitos.Visible = False
        panResistividade.Visible = False
        panEspacamento.Visible = False
        'NBR 10
        panNroCamadasHoriz.Visible = False
        panNroCirPCamada.Visible = False
        panHarmonicas.Visible = False
        'EQLIN
        panEsqAterramento.Visible = False
        'Agrupamentos
        pctAgrupamento1.Visible = False
        pctAgrupamento2.Visible = False
        pctAgrupamento3.Visible = False
        pctAgrupamento4.Visible = False
    End Sub
#End Region

#Region "Compara Seção com SMin Sub"
    ''' <summary>
    ''' Checks whether the minimum section typed in txtSMin is larger than the calculated total
    ''' section. If it is, a single conductor of at least that size, taken from tabAeleCap_SMin,
    ''' replaces the calculated one. NroSecoes and Secao are ByRef, so the caller's values change
    ''' when the minimum wins. Empty txtSMin means no minimum and nothing happens. Non-numeric text
    ''' makes the CType conversion throw, and the Catch below logs it.
    ''' </summary>
    Private Sub ComparaSecaoSMin(ByVal CirReg As DataRow, ByVal Material As String, ByVal Isolacao As String,
                             ByVal Maneira As String, ByVal Referencia As String, ByVal NroCond As String,
                             ByVal CodEleDes As String, ByVal NroCir As Double, ByVal TipoCond As String,
                             ByVal ContEsp As String, ByVal Camada As String, ByVal Espac As String,
                             ByVal Dist As String, ByVal NroCamada As Integer, ByVal Circuito As String,
                             ByVal Quadro As String, ByVal CodSMin As String, ByRef NroSecoes As Integer,
                             ByVal SecaoMaxima As Double, ByVal F3 As Double, ByRef Secao As Double, ByVal NroCirPCam As Integer,
                             ByVal NroCamHoriz As Integer)

        Try
            If Not txtSMin.Text = "" Then
                Dim Segao As Double = CType(txtSMin.Text, Double)
                ' The comparison is against the total section of all parallel conductors. Example:
                ' NroSecoes = 2 and Secao = 10 give 20, so a minimum of 25 takes over, while a
                ' minimum of 16 leaves the result alone.
                If Segao > NroSecoes * Secao Then
                    If Segao <= SecaoMaxima Then
                        ' The capacity table is searched under EPR when the insulation is XLPE.
                        ' This local reassignment does not change the caller's Isolacao.
                        If Isolacao = "XLPE" Then Isolacao = "EPR"
                        ' Str formats the number with a period as decimal separator whatever the
                        ' current culture, which the DataTable filter syntax needs. The other
                        ' values are quoted as strings, so NroCond is trimmed to match the stored
                        ' text.
                        Dim Filtro As String = "CAPMAT = '" & Material & "' AND CAPISO = '" & Isolacao & "' AND CAPMAN = '" & Referencia & "' AND CAPNCOND = '" & Trim(NroCond) & "' AND CAPSEC >= " & Str(Segao)
                        'pesquisa Banco de Secao
                        If tabAeleCap_SMin.Select(Filtro).Length > 0 Then
                            ' Uses the first row Select returns among those with CAPSEC at or
                            ' above the minimum. The result is one conductor of that section, so
                            ' NroSecoes is reset to 1.
                            Dim DrSecao As DataRow = tabAeleCap_SMin.Select(Filtro)(0)
                            NroSecoes = 1
                            Dim FuncAgruPCam As Boolean = CalculaFuncAgrup(Maneira, NroCir, TipoCond, ContEsp, Camada, Espac, Dist, NroCamada, Circuito, Quadro, F3, NroCirPCam, NroCamHoriz)
                            Secao = DrSecao("CAPSEC")
                            ' Runs after the caller has recorded the current-capacity criterion,
                            ' so a minimum that wins overwrites that criterion.
                            GravaCriterioSecao(CirReg, "Seção Mínima")
                        Else
                            Dim btn As String = "Seção Mínima inválida"
                            Dim f As String = "Não existe uma Seção do condutor " & CodEleDes & " próxima à Seção Mínima escolhida no circuito " & Trim(Circuito) & " do quadro " & Quadro & " no arquivo de Seções!"
                            MsgBox(f, vbExclamation, btn)
                            ' When no capacity row fits, the text box and the stored minimum are
                            ' reset to the calculated section. The next calculation then does not
                            ' raise the same warning.
                            txtSMin.Text = Secao
                            GravaSecaoMinima(Dr, CodSMin, Secao)
                        End If
                    Else
                        Dim btn As String = "Seção Mínima inválida"
                        Dim f As String = "A Seção Mínima do condutor " & CodEleDes & " no circuito " & Trim(Circuito) & " do quadro " & Quadro & " não pode ser maior que " & SecaoMaxima & " !"
                        MsgBox(f, vbExclamation, btn)
                        ' A minimum above SecaoMaxima is rejected the same way: the user is warned
                        ' and the minimum falls back to the calculated section.
                        txtSMin.Text = Secao
                        GravaSecaoMinima(Dr, CodSMin, Secao)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors are handed to LibError with a code unique to this method, so the source can
            ' be found. The other Catch blocks in this file follow the same pattern.
            Call LibError.CreateErrorGalravan(ex, "Restrição nos cálculos de seção mínima - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension007", "LIBENTI001", False, "", "suporte@fornecedor.example", False)
        End Try

    End Sub

#End Region

#End Region

#Region "Function"

#Region "Verifica Tabela Circuito Function"
    ''' <summary>
    ''' Runs the full sizing of the circuit in Dr when Calcula is True, and returns True both on
    ''' success and when Calcula is False. The nested checks run in order: circuit, grounding
    ''' scheme, conductor values, design current, temperature, thermal resistance, loaded
    ''' conductors, section by capacity, then minimum section, voltage drop, overload, short circuit
    ''' and indirect contact. If any check returns False, the chain stops with no message here, and
    ''' the result labels keep the empty text set below.
    ''' </summary>
    Private Function VerificaBDeCalcula() As Boolean
        Dim Camada As String
        Dim VerifCurto As Integer
        Dim VerifContatos As Integer
        Dim ContCurto As Integer
        Dim LimiteQueda As Integer
        Dim Circuito As String
        Dim Objeto As String
        Dim Ajuste As Double
        Dim QuedaAnterior As Double
        Dim FatHarm As Double
        Dim Barra As String
        Dim Comprimento As Double
        Dim FatDemanda As Double
        Dim CorrenteCurto As Double
        Dim CodEle As String
        Dim CodSMin As String
        Dim ContEsp As String
        Dim FatorPotencia As Double
        Dim HorVer As String
        Dim Dist As String
        Dim QuedaTensao As Double
        Dim Espac As String
        Dim QuedaAdm As String
        Dim Fases As Double
        Dim NroCondEsq As Integer
        Dim Neutro As Double
        Dim EsqCondutor As String
        Dim Terra As Double
        Dim EsqTipo As String
        Dim Esq As String
        Dim F1 As Double
        Dim F2 As Double
        Dim F3 As Double
        Dim UnCondutor As String
        Dim IpInterruptor As Double
        Dim UnComprimento As String
        Dim Ip As Double
        Dim IpCor As Double
        Dim Isolacao As String
        Dim Maneira As String
        Dim Material As String
        Dim NroCamada As Integer
        Dim NroCamHoriz As Integer
        Dim NroCir As Double
        Dim NroCirPCam As Integer
        Dim NroCond As String
        Dim CondCarreg As String
        Dim Potencia As Double
        Dim Quadro As String
        Dim Referencia As String
        Dim ResistTerm As String
        Dim Secao As Double
        Dim SecaoMaxima As Double
        Dim TempCir As Double
        Dim TempAmbiente As Integer
        Dim Tensao As Double
        Dim TempoAtuacao As Double
        Dim TipoCond As String
        Dim Temperatura As Double

        'Usado para que a cada alteração nos campos os dados não sejam gravados no banco
        Repos = False
        ' Repos goes back to True only at the end of the Try. If an exception is raised, Repos
        ' stays False and the method returns False.
        Try
            If Calcula = True Then
                pnlLoad.Visible = True
                pnlLoad.Refresh()
                Me.Refresh()

                ' All result labels are cleared first. A calculation that stops part way therefore
                ' never shows values left over from the previous circuit.
                labSecao.Text = ""
                labSecNeutro.Text = ""
                labSecTerra.Text = ""
                labIp.Text = ""
                labIpCorrigido.Text = ""
                labF1.Text = ""
                labF2.Text = ""
                labF3.Text = ""
                labManeira.Text = ""
                labSecoes.Text = ""
                labIsolacao.Text = ""
                labMaterial.Text = ""
                labFatCor.Text = ""
                labCriterio.Text = ""

                ' Starts at one conductor per phase. CalculaSecao, ComparaSecaoSMin and the later
                ' comparison methods receive this variable and may raise or reset it.
                Dim NroSecoes As Integer = 1

                'Apaga os dados nos campos
                ZeraResultados(Dr)
                'Apaga Critério de Seção
                GravaCriterioSecao(Dr, "")

                'Alimenta as variaveis da tabela de circuitos
                If VerificaTabCir(Dr, Quadro, Circuito, Maneira, Referencia, CodEle, Barra, Esq, ContEsp, Dist, HorVer, Camada, Espac, UnComprimento, CodSMin, NroCamada, TempAmbiente, LimiteQueda, ContCurto, VerifCurto, VerifContatos, Potencia, FatorPotencia, Tensao, NroCir, Comprimento, FatDemanda, QuedaAnterior, TempCir, Ajuste, NroCirPCam, NroCamHoriz, ResistTerm, QuedaAdm, Objeto, FatHarm, CorrenteCurto) = True Then

                    ' The conductor description is looked up once and passed down the chain, where
                    ' it is used in the warning messages.
                    Dim CodEleDes As String = BuscaDescEle(tabAeleBase, CodEle)

                    If VerificaTabEsq(tabAeleEsq_Original, Esq, EsqTipo, Fases, Neutro, Terra, EsqCondutor, NroCondEsq, Quadro, Circuito, NroCond, Maneira) = True Then
                        ' When the neutral label is shown, the ground label moves to the next
                        ' column. When it is hidden, the ground label takes the neutral's
                        ' position, so no gap is left between the columns.
                        If Neutro = 1 Then
                            labNeutro.Visible = True
                            labSecNeutro.Visible = True
                            labNeutro.Left = 3480
                            labSecNeutro.Left = 3480
                            labTerra.Left = 4680
                            labSecTerra.Left = 4680
                        Else
                            labNeutro.Visible = False
                            labSecNeutro.Visible = False
                            labTerra.Left = 3480
                            labSecTerra.Left = 3480
                        End If

                        If Terra = 1 Then
                            labTerra.Visible = True
                            labSecTerra.Visible = True
                        Else
                            labTerra.Visible = False
                            labSecTerra.Visible = False
                        End If

                        'Verifica o banco de dados de valores por codigo (dados vindos do projudi)
                        If VerificaTabPVal(tabAelePVal, Maneira, Referencia, CodEle, CodEleDes, Quadro, Circuito, Isolacao, Material, Temperatura, SecaoMaxima, TipoCond, UnCondutor) = True Then
                            If CalculaIp(Potencia, Tensao, Fases, Quadro, Circuito, Ip) = True Then
                                If CalculaFuncTemp(Temperatura, Maneira, Quadro, Circuito, TempAmbiente, F1) = True Then
                                    If CalculaFuncResistTerm(Maneira, ResistTerm, F2) = True Then
                                        If VerNroCondCarreg(Maneira, Referencia, TipoCond, ContEsp, HorVer, Circuito, Quadro, NroCond, CondCarreg) = True Then
                                            ' The capacity criterion is written before
                                            ' ComparaSecaoSMin on purpose. ComparaSecaoSMin may
                                            ' then replace it with the minimum-section criterion,
                                            ' and ComparaQuedaTensao receives whatever section and
                                            ' count result from that.
                                            If CalculaSecao(F1, F2, F3, Material, Isolacao, Maneira, Referencia, NroCond, CodEleDes, TipoCond, ContEsp, Camada, Espac, Dist, NroCamada, Circuito, Quadro, SecaoMaxima, NroCir, Ip, IpCor, Secao, NroSecoes, FatHarm, NroCirPCam, NroCamHoriz) = True Then
                                                'Grava o critério de Seção
                                                GravaCriterioSecao(Dr, "Capacidade de condução de corrente")
                                                'Compara a Seção Calculada com o Banco de Seção Mínima
                                                ComparaSecaoSMin(Dr, Material, Isolacao, Maneira, Referencia, NroCond, CodEleDes, NroCir, TipoCond, ContEsp, Camada, Espac, Dist, NroCamada, Circuito, Quadro, CodSMin, NroSecoes, SecaoMaxima, F3, Secao, NroCirPCam, NroCamHoriz)
                                                If ComparaQuedaTensao(Dr, Maneira, EsqTipo, UnCondutor, UnComprimento, QuedaAdm, TipoCond, ContEsp, Camada, Espac, Dist, NroCamada, Circuito, Quadro, CodEleDes, Tensao, QuedaTensao, Ip, QuedaAnterior, Comprimento, FatDemanda, Fases, CondCarreg, SecaoMaxima, NroCir, F3, Secao, NroSecoes, LimiteQueda, NroCirPCam, NroCamHoriz) = True Then
                                                    If ComparaSobrecarga(Dr, Maneira, Referencia, Material, Isolacao, TipoCond, ContEsp, Camada, Espac, Dist, NroCamada, Circuito, Quadro, Barra, NroCond, CodEleDes, Ip, IpInterruptor, SecaoMaxima, NroCir, F1, F2, F3, Ajuste, Tensao, TempoAtuacao, Secao, NroSecoes, ContCurto, NroCirPCam, NroCamHoriz) Then
                                                        If ComparaCurtoCircuito(tabAelePVal, Dr, Maneira, Referencia, Material, Isolacao, TipoCond, ContEsp, Camada, Espac, Dist, NroCamada, Circuito, Quadro, Barra, NroCond, CodEleDes, Ip, IpInterruptor, SecaoMaxima, NroCir, F1, F2, F3, Tensao, TempoAtuacao, Secao, NroSecoes, VerifCurto, ContCurto, Comprimento, Objeto, Neutro, Terra, EsqTipo, EsqCondutor, CorrenteCurto, Ajuste, NroCirPCam, NroCamHoriz) Then
                                                            If ComparaContatosIndiretos(Dr, Maneira, TipoCond, ContEsp, Camada, Espac, Dist, NroCamada, Circuito, Quadro, Barra, NroCond, CodEleDes, Ip, IpInterruptor, SecaoMaxima, NroCir, F1, F2, F3, Tensao, TempoAtuacao, Secao, NroSecoes, VerifContatos, ContCurto, Comprimento, Objeto, Neutro, Terra, EsqTipo, EsqCondutor, FatHarm, NroCirPCam, NroCamHoriz) Then

                                                                ' The labels are filled only after every check has
                                                                ' passed. labCriterio reads the criterion stored in
                                                                ' the row, which is the last one any step wrote.
                                                                labSecao.Text = CriaNroXSecao(NroSecoes, Secao)
                                                                labCriterio.Text = Dr("CIRSCRIT")
                                                                labIp.Text = Format(Ip, "0.00")
                                                                ' Shows the product of F1, F2 and F3 to two
                                                                ' decimals, as one combined factor.
                                                                labFatCor.Text = Format(F1 * F2 * F3, "0.00")
                                                                labIpCorrigido.Text = IpCor
                                                                labF1.Text = F1
                                                                labF2.Text = F2
                                                                labF3.Text = F3
                                                                labManeira.Text = Maneira
                                                                labSecoes.Text = NroSecoes
                                                                labIsolacao.Text = Isolacao
                                                                labMaterial.Text = Material
                                                                labQuedatensao.Text = Math.Round(QuedaTensao, 5)

                                                                ' The results are saved to the circuit row before
                                                                ' the neutral and ground labels are filled, because
                                                                ' those labels read CIRNEU and CIRTER back from the
                                                                ' row.
                                                                GravaResultados(Dr, Secao, F1, F2, F3, Ip, IpInterruptor, Neutro, Terra, EsqTipo, NroCir, NroSecoes, FatHarm)

                                                                If Not Dr("CIRNEU") Is Nothing Then labSecNeutro.Text = CriaNroXSecao(NroSecoes, Dr("CIRNEU"))

                                                                If Not Dr("CIRTER") Is Nothing Then labSecTerra.Text = CriaNroXSecao(NroSecoes, Dr("CIRTER"))

                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                        End If
                    End If
                End If
            End If
            ' Re-enables the Reposition handlers now that the calculation is no longer changing
            ' the form's controls.
            Repos = True
            Return True
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações e padrões do banco de dados de dimensionamento - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension006", "LIBENTI001", False, "", "suporte@fornecedor.example", False)
            Return False
        Finally
            ' The loading panel is hidden in Finally, so it disappears even after an error.
            pnlLoad.Visible = False
            pnlLoad.Refresh()
            Me.Refresh()
        End Try


    End Function

#End Region

#Region "tabAeleMan_Reposition"
    '================================================================================================
    'PROCEDIMENTOS ENVOLVENDO A REPOSICIONAMENTO DA TABELA MANEIRA - INICIO
    '================================================================================================
    Private Sub tabAeleMan_Reposition_MigradoVerificar()
        ' Same as tabAeleMan_Reposition, except that the installation method comes from the first
        ' row of the filtered tabAeleMan view instead of from the combo selection. ToTable builds
        ' a new table on each call, so every field read makes its own copy.
        Try
            'Desbloqueia as alterações na tabela de circuitos
            If Repos = True Then
                Call LimpaAgrupamentos()
                If tabAeleMan.ToTable.Rows.Count > 0 Then

                    'Seta o Valor da Maneira de Instalação no banco
                    frm_Dimens.DrAeleCir.BeginEdit()
                    ' The category, reference and code of the method are written inside one
                    ' BeginEdit/EndEdit pair, so the row changes as a single edit.
                    frm_Dimens.DrAeleCir("CIRMANCD") = tabAeleMan.ToTable().Rows(0)("MANCAT")
                    frm_Dimens.DrAeleCir("CIRMANREF") = tabAeleMan.ToTable().Rows(0)("MANREF")
                    frm_Dimens.DrAeleCir("CIRMANCOD") = tabAeleMan.ToTable().Rows(0)("CODMAN")
                    frm_Dimens.DrAeleCir.EndEdit()

                    'Aciona o Procedimento das Maneiras de Instalação
                    Call VerificaManeiras()
                End If
            End If
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição na consulta de dados doAelMan - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0034", "LIBENTI001", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the installation method selected in cbdMAN to the circuit row, then lets
    ''' VerificaManeiras rebuild the dependent panels.
    ''' </summary>
    Private Sub tabAeleMan_Reposition()
        Try 'Trecho que não pode ser vazio
            ' Exits early while the combo has no numeric value, such as during binding or before
            ' anything is selected.
            If Not IsNumeric(cbdMAN.SelectedValue) Then Exit Sub
            If TabAeleMan_Original.Rows.Count <= 0 Then Exit Sub
            'Na tabela Aele Man Sempre Repete duas vezes o numero da maneira de instalação
            DrAeleMan = TabAeleMan_Original.Select("CodMan = '" & cbdMAN.SelectedValue & "'")(0)
            ' The method row is looked up even when Repos is False, so DrAeleMan stays current.
            ' The circuit row and the panels are touched only when Repos is True.
            If Repos = True Then
                Call LimpaAgrupamentos()
                If Not DrAeleMan Is Nothing Then
                    'Seta o Valor da Maneira de Instalação no banco
                    frm_Dimens.DrAeleCir.BeginEdit()
                    frm_Dimens.DrAeleCir("CIRMANCD") = DrAeleMan.Item("MANCAT")
                    frm_Dimens.DrAeleCir("CIRMANREF") = DrAeleMan.Item("MANREF")
                    frm_Dimens.DrAeleCir("CIRMANCOD") = DrAeleMan.Item("CODMAN")
                    frm_Dimens.DrAeleCir.EndEdit()

                    'Aciona o Procedimento das Maneiras de Instalação
                    Call VerificaManeiras()
                End If
            End If

        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição na consulta de dados dos objetos (ALMAN) - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0018", "LIBENTI001", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub
    '================================================================================================
    'PROCEDIMENTOS ENVOLVENDO A REPOSICIONAMENTO DA TABELA MANEIRA - FIM
    '================================================================================================
#End Region

#Region "tabAeleBaseProt_Reposition"
    ''' <summary>
    ''' Stores the chosen protection device in CIRINTER. txtFator is enabled only when the device's
    ''' PROP0 value in tabAelePVal is DISJUNTOR.
    ''' </summary>
    Private Sub tabAeleBaseProt_Reposition()
        Dim Filtro As String
        Try
            If Repos = True Then
                'Relaciona os dados do banco a tabela dos indicativos
                frm_Dimens.DrAeleCir.BeginEdit()
                'Seta o Valor da Maneira de Instalação no banco
                frm_Dimens.DrAeleCir("CIRINTER") = DrAeleBaseProt("CODELE")
                frm_Dimens.DrAeleCir.EndEdit()

                ' The factor box is disabled first. A device with no value row, or with any other
                ' PROP0, leaves it disabled.
                txtFator.Enabled = False

                Filtro = "CODELE = '" + DrAeleBaseProt("CODELE") + "'"
                If tabAelePVal.Select(Filtro).Length > 0 Then
                    DrAelePVal = tabAelePVal.Select(Filtro)(0)
                    If Not DrAelePVal("PROP0").ToString = "" Then
                        If DrAelePVal("PROP0") = "DISJUNTOR" Then
                            txtFator.Enabled = True
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição na consulta de dados doABProt - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0032", "LIBENTI001", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub
#End Region

#Region "tabAeleEsq_Reposition"
    '================================================================================================
    'PROCEDIMENTOS ENVOLVENDO A REPOSICIONAMENTO DA TABELA ESQUEMA - INICIO
    '================================================================================================
    Private Sub tabAeleEsq_Reposition()
        Try
            If Repos = True Then
                'Relaciona os dados do banco a tabela dos indicativos
                frm_Dimens.DrAeleCir.BeginEdit()
                frm_Dimens.DrAeleCir("CIRESQ") = DrAeleEsq("CODESQ")
                frm_Dimens.DrAeleCir("CIRESQTIPO") = DrAeleEsq("ESQTIPO")
                frm_Dimens.DrAeleCir.EndEdit()

                'Verifica a Balanceamento
                FazerBalanc = True
                Call VerificaManeiras()
            End If
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição na consulta de dados doAesq - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0033", "LIBENTI001", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub
    '================================================================================================
    '================================================================================================
#End Region

#Region "tabAeleBase_Reposition"
    ''' <summary>
    ''' Applies a newly chosen conductor. It resets the temperature list and the method and
    ''' minimum-section views, then stores the conductor code. The conductor's PROP0, PROP1 and
    ''' PROP2 values are then used to add temperature choices, rebuild the line-type code and fill
    ''' the minimum-section list.
    ''' </summary>
    Private Sub tabAeleBase_Reposition()
        Try
            If Repos = True Then
                'Busca todas as temperaturas disponiveis
                Call TemperaturasCom()
                Call LimpaAeleManSMin()

                'Relaciona os dados do banco a tabela dos indicativos
                frm_Dimens.DrAeleCir.BeginEdit()
                'Seta o Valor da Maneira de Instalação no banco
                frm_Dimens.DrAeleCir("CIRCOND") = DrAeleBase("CODELE").ToString
                frm_Dimens.DrAeleCir.EndEdit()

                ' The filter reads the code back from the circuit row just written, so it uses the
                ' stored string form of CODELE.
                Dim Filtro As String = "CODELE = '" & frm_Dimens.DrAeleCir("CIRCOND").ToString & "'"
                If tabAelePVal.Select(Filtro).Length > 0 Then
                    'O Codigo é Unico, Busca-se somente a primeira posição da primeira tabela
                    DrAelePVal = tabAelePVal.Select(Filtro)(0)
                    If Not DrAelePVal("PROP0").ToString = "" Then
                        Dim Prop0 As String = DrAelePVal("PROP0")
                        If Prop0 = "EPR" Or Prop0 = "XLPE" Then
                            cmbTemperatura.Items.Add("65")
                            cmbTemperatura.Items.Add("70")
                            cmbTemperatura.Items.Add("75")
                            cmbTemperatura.Items.Add("80")
                        End If
                        If frm_Dimens.DrAeleCir("CIRMAN").ToString <> "" And DrAelePVal("PROP2").ToString <> "" Then
                            ' Keeps the first two characters of the current method code and adds
                            ' the conductor's PROP2 value. Example: a two-character prefix with a
                            ' one-character PROP2 gives three characters, which is stored and
                            ' followed by BuscaTipoLinha. A two-character PROP2 gives four, and
                            ' CIRMAN is cleared instead. A CIRMAN shorter than two characters
                            ' makes Substring throw, and the Catch logs it.
                            Dim Temp As String = frm_Dimens.DrAeleCir("CIRMAN").ToString.Substring(0, 2)
                            Temp = Temp & DrAelePVal("PROP2")
                            If Len(Temp) <= 3 Then
                                'Seta o Valor da Maneira de Instalação no banco
                                frm_Dimens.DrAeleCir.BeginEdit()
                                'Seta o Valor do Tipo de Linha no banco
                                frm_Dimens.DrAeleCir("CIRMAN") = Temp
                                frm_Dimens.DrAeleCir.EndEdit()
                                Call BuscaTipoLinha()
                            Else
                                'Seta o Valor da Maneira de Instalação no banco
                                frm_Dimens.DrAeleCir.BeginEdit()
                                'Seta o Valor do Tipo de Linha no banco
                                frm_Dimens.DrAeleCir("CIRMAN") = Nothing
                                frm_Dimens.DrAeleCir.EndEdit()
                            End If

                        End If
                        If Not DrAelePVal("PROP1").ToString = "" Then
                            Dim Prop1 As String = DrAelePVal("PROP1").ToString
                            ' Fills the minimum-section choices from the insulation (PROP0) and
                            ' PROP1. This only happens when PROP1 has a value.
                            Call BuscaSMin(Prop0, Prop1)
                        End If
                    End If
                End If
                ' Runs whether or not the conductor has a row in tabAelePVal, so the temperature
                ' choice is always checked against the list just rebuilt.
                Call VerificaTemperatura()
                Call cmbTemperatura_Click()
            End If
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição na consulta de dados dos objetos - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0015", "LIBENTI001", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub
#End Region

#End Region

#Region "tabAeleSMin_Reposition"
    ''' <summary>
    ''' Copies the selected minimum section into txtSMin and the circuit row. If IsVerBDeCalc is
    ''' set, it also recalculates. When tabAeleSMinTag is 1, a positive value already stored in
    ''' CIRSMIN takes priority over the selected row.
    ''' </summary>
    Private Sub tabAeleSMin_Reposition()
        Try
            If Repos = True Then
                ' The text box is cleared first. A selection with no usable value therefore leaves
                ' it empty, which ComparaSecaoSMin reads as no minimum.
                txtSMin.Text = ""
                Dim CodSmin As String = ""
                Dim Smin As Double = 0
                If tabAeleSMin.ToTable.Rows.Count > 0 Then
                    If DrAeleSMin("SMINCOD").ToString <> "" And DrAeleSMin("SMINVAL").ToString <> "" Then
                        'Caso a Seção mínima seja vazio, nada será gravado na tabela.
                        CodSmin = DrAeleSMin("SMINCOD")
                        Smin = DrAeleSMin("SMINVAL")
                    End If
                    ' Example: a selected row with value 16 and a stored CIRSMIN of 25 gives 25
                    ' when the tag is 1, and 16 otherwise.
                    If tabAeleSMinTag = 1 Then
                        If ModFramework2017.Frm_Dimens.DrAeleCir("CIRSMIN").ToString <> "" Then
                            If ModFramework2017.Frm_Dimens.DrAeleCir("CIRSMIN") > 0 Then
                                Smin = CDbl(ModFramework2017.Frm_Dimens.DrAeleCir("CIRSMIN"))
                            End If
                        End If
                    End If

                    ' Only a positive minimum is shown and triggers a recalculation. A zero keeps
                    ' the text box empty.
                    If Smin > 0 Then
                        txtSMin.Text = Smin
                        'Armazena o Valor da Seção Mínima padrão momentaneamente
                        GravaSecaoMinima(frm_Dimens.DrAeleCir, CodSmin, Smin)
                        If Me.IsVerBDeCalc Then
                            VerificaBDeCalcula()
                        End If
                    End If
                End If

                'Grava a Seção Mínima Padrão proviniente da consulta AELESMIN caso o campo CIRSMIN estiver vazio
                GravaSecaoMinima(ModFramework2017.Frm_Dimens.DrAeleCir, CodSmin, Smin)
            End If
        Catch ex As Exception
            Call LibError.CreateErrorGalravan(ex, "Restrição na consulta de reposição de dados SMIN - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0017", "LIBENTI001", False, "", "suporte@fornecedor.example", False)
        End Try
    End Sub
#End Region

#Region "GravaConfigCFG"
    ''' <summary>
    ''' Saves the selected line type and minimum section under SecaoCFG in projeto.cfg, in the
    ''' folder given by Diretorio, so they can be read back on a later run.
    ''' </summary>
    Private Sub GravaConfigCFG()
        Dim Restult As Boolean = Galravan_SetCfg(SecaoCFG, "TIPO_DA_LINHA", cbdMAN.SelectedValue, Diretorio + "projeto.cfg")
        Restult = Galravan_SetCfg(SecaoCFG, "SECAO_MINIMA", cbdSMin.SelectedValue, Diretorio + "projeto.cfg")
    End Sub
#End Region

#Region "Autocomplete"

    ''' <summary>
    ''' Every key press in cboDR goes to the shared AutoComplete routine, which completes the typed
    ''' text from the combo's items.
    ''' </summary>
    Private Sub cboDR_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboDR.KeyPress
        AutoComplete(cboDR, e, True, Nothing, False)
    End Sub
    Private Sub cboDR_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDR.SelectedIndexChanged
    End Sub

#End Region

End Class
