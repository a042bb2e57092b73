' Loads the selected circuit into the dimensioning form before a calculation. IniciaValores copies
' Frm_Dimens.DrAeleCir into the shared Dr field and writes its non-empty values into the text
' boxes. It then runs a fixed chain of Verifica helpers and picks the conductor, protection and
' installation-scheme rows by filtering in-memory tables. The Repos flag is set False while the
' scheme combo is refilled or reselected, and set True afterwards. Errors are logged through
' LibError rather than thrown.
Imports Galravan.CadSolution.Table
Imports Galravan.Library.Component
Imports Galravan.Library.Db
Imports Galravan.Library.Log
Imports Galravan.Library.Relato
Imports Library_ObviNix

Partial Public Class frmDimension
    Inherits System.Windows.Forms.Form

#Region "Controles Cálculo"

    ''' <summary>
    ''' Maps CIRTEMP onto the combo in steps of 5, from 10 at index 0 to 80 at index 14, so 40
    ''' selects index 6. There is no branch for 30, so 30 and any other value land on index 4, the
    ''' slot between 25 (index 3) and 35 (index 5).
    ''' </summary>
    Private Sub VerificaTemperatura()
        Try
            Dim Var_IntTemperatura As Integer = Dr.Item("CIRTEMP")
            If Var_IntTemperatura = 80 Then
                cmbTemperatura.SelectedIndex = 14

            ElseIf Var_IntTemperatura = 75 Then
                cmbTemperatura.SelectedIndex = 13

            ElseIf Var_IntTemperatura = 70 Then
                cmbTemperatura.SelectedIndex = 12

            ElseIf Var_IntTemperatura = 65 Then
                cmbTemperatura.SelectedIndex = 11

            ElseIf Var_IntTemperatura = 60 Then
                cmbTemperatura.SelectedIndex = 10

            ElseIf Var_IntTemperatura = 55 Then
                cmbTemperatura.SelectedIndex = 9

            ElseIf Var_IntTemperatura = 50 Then
                cmbTemperatura.SelectedIndex = 8

            ElseIf Var_IntTemperatura = 45 Then
                cmbTemperatura.SelectedIndex = 7

            ElseIf Var_IntTemperatura = 40 Then
                cmbTemperatura.SelectedIndex = 6

            ElseIf Var_IntTemperatura = 35 Then
                cmbTemperatura.SelectedIndex = 5

            ElseIf Var_IntTemperatura = 25 Then
                cmbTemperatura.SelectedIndex = 3

            ElseIf Var_IntTemperatura = 20 Then
                cmbTemperatura.SelectedIndex = 2

            ElseIf Var_IntTemperatura = 15 Then
                cmbTemperatura.SelectedIndex = 1

            ElseIf Var_IntTemperatura = 10 Then
                cmbTemperatura.SelectedIndex = 0

            Else
                cmbTemperatura.SelectedIndex = 4
            End If
        Catch ex As Exception
            ' A null or non-numeric CIRTEMP fails the Integer conversion and also ends at index 4.
            cmbTemperatura.SelectedIndex = 4
        End Try

    End Sub

    ''' <summary>
    ''' Sets DrAeleMan to the TabAeleMan_Original row whose CODMAN equals the circuit's CIRMANCOD,
    ''' or to the first row of that table when the code is empty.
    ''' </summary>
    Private Sub VerificaTipoLinha()
        Try
            Dim Var_StrTemp As String = ""
            If Not Frm_Dimens.DrAeleCir("CIRMANCOD") Is Nothing Then
                Var_StrTemp = Frm_Dimens.DrAeleCir("CIRMANCOD")
            End If

            If Var_StrTemp <> "" Then
                Dim Var_StrQuery As String = "CODMAN = '" & Var_StrTemp & "'"

                ' When no row matches, DrAeleMan keeps whatever it held before this call.
                If TabAeleMan_Original.Select(Var_StrQuery).Length > 0 Then
                    DrAeleMan = TabAeleMan_Original.Select(Var_StrQuery)(0)
                End If
            Else
                DrAeleMan = TabAeleMan_Original.Rows(0)
            End If
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao verificar o tipo de linha a ser utilizado pelo cálculo - " & ex.Message,
                                  False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension009", False, "", "suporte@empresa.example", False)
            ' After a failure is logged, for example Rows(0) on an empty table, DrAeleMan is
            ' cleared instead of keeping an earlier row.
            DrAeleMan = Nothing
        End Try
    End Sub

#End Region

    Private Sub IniciaValores()
        Dim Var_StrCircuitoCodigo As String
        Dim Var_Esq_Tipo As String
        Dim Var_Contador_Repetir As Boolean = True
        Dim DrAeleCir As DataRow
        Dim Var_StrQuery As String

        ' VerificaTemperatura reads the Dr field, so Dr is assigned before the helper chain runs.
        Dr = Frm_Dimens.DrAeleCir

        Try

            ' Each field is copied only when non-empty, so a blank column leaves that text box
            ' unchanged.
            If Dr("CIRCOD").ToString <> "" Then Var_StrCircuitoCodigo = Dr("CIRCOD")
            ' If CIRCOD is empty, Var_StrCircuitoCodigo stays Nothing and the title shows nothing
            ' after "Circuito ".
            frm_Dimension.Text = "Cálculo da Seção - Quadro: " & Dr("CIRQDC").ToString & " - Circuito " & Var_StrCircuitoCodigo & ": " & Dr("CIRDESC").ToString
            If Dr("CIRTEN").ToString <> "" Then txtTensao.Text = Dr("CIRTEN").ToString
            If Dr("CIRNCIR").ToString <> "" Then txtNroCircuitos.Text = Dr("CIRNCIR").ToString
            If Dr("CIRNCIRPCAM").ToString <> "" Then txtNroCirPCamada.Text = Dr("CIRNCIRPCAM").ToString
            If Dr("CIRNCAMHORIZ").ToString <> "" Then txtNroCamadasHoriz.Text = Dr("CIRNCAMHORIZ").ToString
            If Dr("CIRHAR").ToString <> "" Then txtHarmonicas.Text = Dr("CIRHAR").ToString

            Call VerificaQTMax()
            Call VerificaComprimento()
            Call VerificaContiguo()
            Call VerificaEspac()
            Call VerificaDist()
            Call VerificaDisposicao()
            Call VerificaCamada()
            Call VerificaNroCamada()
            Call VerificaMagnetico()
            Call VerificaResistividadeTermica()
            Call VerificaEspacamento()
            Call VerificaEsqAterramento()

            ' The combo receives the CODELE of the matched tabAeleBase row, so a conductor code
            ' missing from the table leaves the current selection in place.
            If Not Dr("CIRCOND") Is Nothing Then

                Var_StrQuery = "CODELE = '" + Dr("CIRCOND") + "'"
                If tabAeleBase.Select(Var_StrQuery).Length > 0 Then
                    cbdCONDUTOR.SelectedValue = tabAeleBase.Select(Var_StrQuery)(0)("CODELE").ToString
                End If


            End If
            If Not Dr("CIRVALCC") Is Nothing Then txtCCircuito.Text = (Dr("CIRVALCC")).ToString

            ' The correction factor is only displayed here, and the box is disabled so it cannot
            ' be edited.
            txtFator.Text = Dr("CIRFCORIN").ToString
            txtFator.Enabled = False

            ' When tabAeleBaseProt is Nothing, this step is skipped. On a match, the row is also
            ' kept in DrAeleBaseProt.
            If Not Dr("CIRINTER") Is Nothing Then

                Var_StrQuery = "CODELE = '" + Dr("CIRINTER") + "'"
                If tabAeleBaseProt IsNot Nothing Then
                    If tabAeleBaseProt.Select(Var_StrQuery).Length > 0 Then
                        DrAeleBaseProt = tabAeleBaseProt.Select(Var_StrQuery)(0)
                        cbdProtecao.SelectedValue = tabAeleBaseProt.Select(Var_StrQuery)(0)("CODELE").ToString
                    End If
                End If

            End If

            Repos = False


            ' Except for the SOMA circuit, and only when VerEsqSoma returns True, the scheme combo
            ' is refilled with schemes whose ESQTIPO is at or below Var_Esq_Tipo. The filter
            ' compares strings, so "10" sorts before "9".
            If Not Dr("CIRQDC") Is Nothing And Not Dr("CIRCOD") Is Nothing Then
                If Dr("CIRCOD") <> "SOMA" Then
                    Dim VAR_StrLetraSoma As String = ""
                    If VerEsqSoma(Var_Esq_Tipo, VAR_StrLetraSoma, Dr("CIRQDC"), False) Then
                        tabAeleEsq = New DataView(tabAeleEsq_Original)
                        ' Checking the original table first keeps the old combo list when no
                        ' scheme passes the filter.
                        If tabAeleEsq_Original.Select("ESQTIPO <= '" & Var_Esq_Tipo & "'").Length >= 1 Then
                            tabAeleEsq.RowFilter = "ESQTIPO <= '" & Var_Esq_Tipo & "'"
                            FillCbo_Esquema(tabAeleEsq)
                        End If

                    End If
                End If
            End If
            Repos = True

            ' A null CIRESQ skips all scheme selection, including CalculaEsquema.
            If Not Dr.IsNull("CIRESQ") Then
                'PESQUISA NA BASE DE DADOS DA FORMA DE INSTALAÇÃO SELECIONADA NO TRECHO
                Var_StrQuery = "CODESQ = '" + Dr("CIRESQ") + "'"

                Repos = False
                tabAeleEsq.RowFilter = Var_StrQuery
                If tabAeleEsq.ToTable().Rows.Count > 0 Then
                    DrAeleCir = tabAeleEsq.ToTable().Rows(0)
                    'Se a quantidade de cabos for = 1 e não existir a flag ESQTER para o esquema em questão
                    'Fazer uma pesquisa do esquema aterrado correspondente, se existir.
                    If Dr("CIRNTE").ToString = "1" And DrAeleCir("ESQTER").ToString = "0" Then
                        Dim TabAeleEsq_Aterr As DataView = New DataView(tabAeleEsq_Original)

                        Dim Var_IntCondutoresSec As Integer = DrAeleCir("EsqNCond").ToString
                        Dim Var_IntTipoAterr As String = DrAeleCir("EsqTipo").ToString
                        Dim Var_DblFatorIntera As Double = DrAeleCir("EsqFat").ToString
                        Dim Var_DblNumNeutro As Integer = DrAeleCir("EsqNeu").ToString
                        Dim Var_IntTipoDisposicaoAterr As String = DrAeleCir("EsqSet").ToString

                        ' The factor is written with the invariant culture so the filter gets a
                        ' point separator, for example 0.8 rather than "0,8" under a Portuguese
                        ' culture.
                        TabAeleEsq_Aterr.RowFilter = "EsqNCond = " & Var_IntCondutoresSec & " And EsqFat = " & Var_DblFatorIntera.ToString(System.Globalization.CultureInfo.InvariantCulture) & " And EsqNeu = " & Var_DblNumNeutro & " And EsqTer = 1"
                        If TabAeleEsq_Aterr.ToTable().Rows.Count > 0 Then
                            DrAeleCir = TabAeleEsq_Aterr.ToTable().Rows(0)
                            ' With two or more grounded matches, the second row replaces the first
                            ' when the first's EsqSet differs from the original scheme's. The
                            ' second row's EsqSet is not compared.
                            If TabAeleEsq_Aterr.ToTable().Rows.Count >= 2 Then
                                If DrAeleCir("EsqSet").ToString <> Var_IntTipoDisposicaoAterr Then
                                    DrAeleCir = TabAeleEsq_Aterr.ToTable().Rows(1)
                                End If
                            End If
                            ' tabAeleEsq is rebuilt to hold only the substituted scheme.
                            ' CalculaEsquema runs here and again below, so it runs twice on this
                            ' path.
                            tabAeleEsq = Nothing
                            tabAeleEsq = New DataView(tabAeleEsq_Original)
                            tabAeleEsq.RowFilter = "CodEsq = '" & DrAeleCir("CodEsq").ToString & "'"
                            cbdESQUEMA.SelectedValue = DrAeleCir("CodEsq").ToString
                            CalculaEsquema()
                        Else
                            ' With no grounded match, the original scheme stays selected.
                            cbdESQUEMA.SelectedValue = DrAeleCir("CODESQ").ToString
                        End If
                    Else
                        cbdESQUEMA.SelectedValue = DrAeleCir("CODESQ").ToString
                    End If
                End If

                Call CalculaEsquema()
                Repos = True
            End If

        Catch ex As Exception
            ' Logs under code frmDimension004 and returns normally, so the caller continues with
            ' whatever was already filled in.
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações iniciais dos calculos de seções - " & ex.Message,
                                      False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension004", False, "", "suporte@empresa.example", False)
        End Try

    End Sub

End Class
