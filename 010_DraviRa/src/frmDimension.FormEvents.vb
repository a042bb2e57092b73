' Provides the event handlers for a cable section sizing dialog. Loading fills the controls while
' the shared flag Repos is False, so the selection handlers skip their work during setup. After
' load, each combo change converts the selected index into a fixed code and writes it to a column
' of Frm_Dimens.DrAeleCir inside BeginEdit/EndEdit, then re-runs VerificaBDeCalcula while
' IsVerBDeCalc is True. The short-circuit button checks the circuit's system row and voltage
' before opening its dialog. Cancel may rebalance phases and regroup panels, saves the
' configuration and disposes the form, which clears the shared frm_Dimension reference.
Imports Galravan.Library.Log
Imports Galravan.Library.Component
Imports Galravan.Library.Interface
Imports Galravan.Library.Db
Imports Galravan.Library.Relato


Partial Public Class frmDimension
    Inherits System.Windows.Forms.Form

    Dim TabAELEDPDR As New DataTable
    Dim TabAeleMan_Original As New DataTable
    Dim tabAelePVal As New DataTable
    ''' <summary>
    ''' Gates the VerificaBDeCalcula call at the end of every selection handler below. It starts
    ''' True, and nothing in this file sets it to False.
    ''' </summary>
    Dim IsVerBDeCalc As Boolean = True

    Dim mVar_NameClass As String = "frmDimension"
    ''' <summary>
    ''' Starts at 1, and nothing in this file reads or changes it.
    ''' </summary>
    Dim tabAeleSMinTag As Int16 = 1

    ''' <summary>
    ''' LibError is created here because every Catch block in this form reports through it. It must
    ''' exist before any handler can run.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        LibError = New LibraryError()
        LibComp = New LibraryComponent()

    End Sub

#Region "Botôes"

    Private Sub SSCommand1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SSCommand1.Click

    End Sub

    ''' <summary>
    ''' The criteria dialog opens modally with CriterioGeral set to "circuito" before it is shown.
    ''' </summary>
    Private Sub cmdCriterios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCriterios.Click
        If (frm_Criterios Is Nothing) Then
            frm_Criterios = New frmCriterios
        End If

        With frm_Criterios
            .CriterioGeral = "circuito"
            .ShowDialog()
        End With

        ' The shared field is cleared once the modal dialog returns. The next click therefore
        ' finds it Nothing and builds a new dialog.
        frm_Criterios = Nothing
    End Sub

    ''' <summary>
    ''' Every failed check only sets a title and a message, so all failures reach one MsgBox at the
    ''' end. Passing all checks leaves stMsg empty and shows the short-circuit dialog with no
    ''' message box.
    ''' </summary>
    Private Sub cmdCCircuito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCCircuito.Click
        Try

            Dim Opcao As Integer

            Dim stTitle As String
            Dim stMsg As String

            Opcao = 0

            stTitle = "Ocorrência de restrição"
            stMsg = ""

            Dim criterios As String

            ' An empty system code stops here and moves focus to the system combo. The lookup is
            ' skipped in that case.
            If Frm_Dimens.DrAeleCir("CIRESQ").ToString <> "" Then

                ' Single quotes are doubled so the code can sit inside a quoted DataTable.Select
                ' filter. For example, the code O'X becomes CODESQ = 'O''X'.
                criterios = "CODESQ = '" & Replace(Frm_Dimens.DrAeleCir("CIRESQ").ToString, "'", "''") & "'"

                If tabAeleEsq_Original.Select(criterios).Length > 0 Then
                    ' If several rows share the code, the first match becomes the current system
                    ' row.
                    DrAeleEsq = tabAeleEsq_Original.Select(criterios)(0)
                    ' This runs only after DrAeleEsq has been set to the matched row.
                    tabAeleEsq_Reposition()

                    If DrAeleEsq("ESQSET").ToString <> "" Then

                        ' Only the ESQSET types "E" and "T" allow the calculation. Any other
                        ' non-empty value gives the "incorrect type" message.
                        If DrAeleEsq("ESQSET").ToString = "E" Or DrAeleEsq("ESQSET") = "T" Then
                            ' The voltage must be numeric and non-zero. A blank, text or zero
                            ' voltage gives the same message and moves focus to txtTensao.
                            If IsNumeric(Frm_Dimens.DrAeleCir("CIRTEN")) Then
                                If Not (Frm_Dimens.DrAeleCir("CIRTEN") = 0) Then
                                    If (frm_CurtoCircuito Is Nothing) Then
                                        frm_CurtoCircuito = New frmCurtoCircuito
                                    End If


                                    frm_CurtoCircuito.ShowDialog()

                                Else
                                    stTitle = "Tensão inválida"
                                    stMsg = "Por favor, digite o valor da tensão antes do cálculo da corrente de curto-circuito!"
                                    txtTensao.Focus()
                                End If
                            Else
                                stTitle = "Tensão inválida"
                                stMsg = "Por favor, digite o valor da tensão antes do cálculo da corrente de curto-circuito!"
                                txtTensao.Focus()
                            End If
                        Else
                            stTitle = "Tipo do circuito inválido"
                            stMsg = "O tipo deste circuito não está correto no arquivo de Sistemas!"
                        End If
                    Else
                        stTitle = "Tipo do circuito inválido"
                        stMsg = "Não existe o tipo SET escolhido para este circuito no arquivo de Sistemas!"
                    End If
                Else
                    stTitle = "Sistema inválido"
                    stMsg = "Não existe o sistema escolhido para este circuito no arquivo de Sistemas!"
                End If

            Else
                stTitle = "Sistema inválido"
                stMsg = "Por favor, informe o sistema para este circuito antes do cálculo da corrente de curto-circuito!"

                cbdESQUEMA.Focus()
            End If

            If stMsg <> "" Then
                MsgBox(stMsg, MsgBoxStyle.Information, stTitle)
            End If


        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição no cálculo da corrente de curto-circuito - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension001", "LIBENTI001", False, "", "suporte@empresa.example", False)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Phase balancing and grouped panel calculation run only when FazerBalanc is True. Load resets
    ''' that flag to False, so it must be set later in the form's life for these steps to run.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Try
            If (FazerBalanc = True) Then
                BalanceamentoFases(tabAeleCir)
                CalculoQuadrosAgrupados()
            End If

            ' The configuration is saved on every successful cancel, whether or not balancing ran.
            GravaConfigCFG()
            Me.DialogResult = DialogResult.Cancel
            ' Disposing raises the Disposed event handled below, which clears the shared form
            ' reference.
            Me.Dispose(True)
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao fechar o formulário de calculo de seção - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension002", "LIBENTI001", False, "", "suporte@empresa.example", False)
        End Try
    End Sub


    ''' <summary>
    ''' Clearing the shared reference lets other code detect that the form is gone and create a new
    ''' instance.
    ''' </summary>
    Private Sub frmDimension_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' fecha o formulario da coordenada
        frm_Dimension = Nothing
    End Sub


    Private Sub frmDimension_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The loading panel and the form are refreshed straight away so they paint before the
            ' long data fill.
            pnlLoad.Visible = True
            pnlLoad.Refresh()


            Me.Visible = True
            Me.Refresh()

            mbActivate = False
            FazerBalanc = False

            ' Repos stays False while FillDt_Dados populates the controls. Every
            ' SelectedIndexChanged handler below exits at its first line in that state, so filling
            ' a combo writes nothing to DrAeleCir and triggers no recalculation.
            Repos = False

            FillDt_Dados()

            ' From this point on, combo changes are written back and trigger recalculation.
            Repos = True

            CompletaCir_Copia()

            tabAeleBase_Reposition()
            IniciaValores()

            '' Carrega combo que verifica se deve percorrer ou nao os DRs equivalentes dos cabos de media isoladas
            CreateCboDR()

            Dim stQuadroEsquema As String
            stQuadroEsquema = cbdESQUEMA.Text

            ' Blanking the text and then restoring it makes the restore a real text change, even
            ' when the text was already set. Any text-change handling on cbdESQUEMA therefore runs
            ' with Calcula already True.
            cbdESQUEMA.Text = "" ' Calcula vai mostrar no form
            Calcula = True
            cbdESQUEMA.Text = stQuadroEsquema ' Volta o esquema

            CalculaEsquema()

            ' Combo Maneira
            FillCbo_Maneira(TabAeleMan_Original)

            ' combo Seção Minima
            FillCbo_SecaoMin(tabAeleSMin_Original)

            VerificaBDeCalcula()
            VerificaManeiras()

            ' Tag is set only after every load step succeeds. An exception skips it and leaves Tag
            ' unset.
            frm_Dimension.Tag = 1

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações do formulário de calculo de seção - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension003", False, "", "suporte@empresa.example", False)

        End Try
    End Sub


#Region "Eventos"

    Private Sub cmbTemperatura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTemperatura.KeyPress
        ' Typing in this combo is routed through AutoComplete with the keypress event.
        AutoComplete(Me.cmbTemperatura, e, True, Nothing, False)
    End Sub

    Private Sub cmbTemperatura_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTemperatura.SelectedIndexChanged
        Try
            If Repos = False Then Exit Sub

            Dim TempCursor As Integer
            ' The stored temperature is the selected item's text when it is a whole number.
            ' Otherwise each index maps to 10 + 5 × index degrees, e.g. index 7 gives 45. Index 4,
            ' no selection (-1) and any index past 14 all fall to the Else and give 30.
            If cmbTemperatura.SelectedIndex = 14 Then ' 80
                TempCursor = 80

            ElseIf cmbTemperatura.SelectedIndex = 13 Then ' 75
                TempCursor = 75

            ElseIf cmbTemperatura.SelectedIndex = 12 Then ' 70
                TempCursor = 70

            ElseIf cmbTemperatura.SelectedIndex = 11 Then ' 65
                TempCursor = 65

            ElseIf cmbTemperatura.SelectedIndex = 10 Then ' 60
                TempCursor = 60

            ElseIf cmbTemperatura.SelectedIndex = 9 Then ' 55
                TempCursor = 55

            ElseIf cmbTemperatura.SelectedIndex = 8 Then ' 50
                TempCursor = 50

            ElseIf cmbTemperatura.SelectedIndex = 7 Then ' 45
                TempCursor = 45

            ElseIf cmbTemperatura.SelectedIndex = 6 Then ' 40
                TempCursor = 40

            ElseIf cmbTemperatura.SelectedIndex = 5 Then ' 35
                TempCursor = 35

            ElseIf cmbTemperatura.SelectedIndex = 3 Then
                TempCursor = 25

            ElseIf cmbTemperatura.SelectedIndex = 2 Then
                TempCursor = 20

            ElseIf cmbTemperatura.SelectedIndex = 1 Then
                TempCursor = 15

            ElseIf cmbTemperatura.SelectedIndex = 0 Then
                TempCursor = 10
            Else
                TempCursor = 30
            End If
            Dim ValorItem As Integer
            ' A whole-number item text overrides the index mapping. For example, if the selected
            ' item reads "45", TempCursor becomes 45 whatever its index is.
            If cmbTemperatura.SelectedIndex >= 0 AndAlso Integer.TryParse(cmbTemperatura.SelectedItem.ToString, ValorItem) Then TempCursor = ValorItem

            ' The chosen temperature also becomes the shared default TempPadrao, not only this
            ' circuit's value.
            TempPadrao = TempCursor

            ' grava na tabela alem
            With Frm_Dimens.DrAeleCir
                ' The edit is wrapped in BeginEdit/EndEdit, so the column change is committed as a
                ' single edit of the row.
                .BeginEdit()

                .Item("CIRTEMP") = TempCursor

                .EndEdit()
            End With

            If (IsVerBDeCalc = True) Then
                VerificaBDeCalcula()
            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na consulta de temperatura - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0031", "LIBENTI001", False, "", "suporte@empresa.example", False)
        End Try
    End Sub


    Private Sub cmbMagnetico_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbMagnetico.KeyPress
        AutoComplete(Me.cmbMagnetico, e, True, Nothing, False)
    End Sub


    Private Sub cmbMagnetico_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMagnetico.SelectedIndexChanged
        Try
            If Repos = False Then Exit Sub

            Dim TempCursor As String

            ' Only index 1 gives NOTMAGNETICO. Index 0, no selection (-1) and any other index are
            ' stored as MAGNETICO.
            If cmbMagnetico.SelectedIndex = 1 Then
                TempCursor = "NOTMAGNETICO"
            Else
                TempCursor = "MAGNETICO"
            End If

            ' The code is kept as the shared default CirMagPadrao as well as in the row.
            CirMagPadrao = TempCursor

            ' grava na tabela alem
            With Frm_Dimens.DrAeleCir
                .BeginEdit()
                .Item("CIRMAG") = TempCursor

                .EndEdit()
            End With

            If (IsVerBDeCalc = True) Then
                VerificaBDeCalcula()
            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na consulta magnetico - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0030", "LIBENTI001", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

    Private Sub cmbResistividade_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbResistividade.SelectedIndexChanged
        Try
            If Repos = False Then Exit Sub

            Dim TempCursor As String

            ' The resistivity is stored as text with a dot decimal. Index 3, no selection (-1) and
            ' any index past 4 fall to the Else and give "2.5", so the list runs 1, 1.5, 2, 2.5,
            ' 3.
            If cmbResistividade.SelectedIndex = 0 Then
                TempCursor = "1"
            ElseIf cmbResistividade.SelectedIndex = 1 Then
                TempCursor = "1.5"
            ElseIf cmbResistividade.SelectedIndex = 2 Then
                TempCursor = "2"
            ElseIf cmbResistividade.SelectedIndex = 4 Then
                TempCursor = "3"
            Else
                TempCursor = "2.5"
            End If

            ' grava na tabela alem
            With Frm_Dimens.DrAeleCir
                .BeginEdit()
                .Item("CIRRESISTTERM") = TempCursor

                .EndEdit()
            End With

            If (IsVerBDeCalc = True) Then
                VerificaBDeCalcula()
            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na consulta de resistividade - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0029", "LIBENTI001", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

    Private Sub cmbHorVer_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHorVer.SelectedIndexChanged
        Try
            If Repos = False Then Exit Sub

            Dim TempCursor As String

            ' Index 0 is horizontal. Every other index, including -1, is stored as VERTICAL.
            If cmbHorVer.SelectedIndex = 0 Then
                TempCursor = "HORIZONTAL"
            Else
                TempCursor = "VERTICAL"
            End If

            ' grava na tabela alem
            With Frm_Dimens.DrAeleCir
                .BeginEdit()
                .Item("CIRDISPO") = TempCursor

                .EndEdit()
            End With

            If (IsVerBDeCalc = True) Then
                VerificaBDeCalcula()
            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na consulta de HorVert - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension028", "LIBENTI001", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

    Private Sub cmbEspac_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEspac.SelectedIndexChanged
        Try
            If Repos = False Then Exit Sub

            Dim TempCursor As String

            ' Index 0 stores "NUL", 1 stores "025" and 2 stores "050". Index 3 and above, and also
            ' -1, store "100".
            If cmbEspac.SelectedIndex = 0 Then
                TempCursor = "NUL"
            ElseIf cmbEspac.SelectedIndex = 1 Then
                TempCursor = "025"
            ElseIf cmbEspac.SelectedIndex = 2 Then
                TempCursor = "050"
            Else
                TempCursor = "100"
            End If

            ' grava na tabela alem
            With Frm_Dimens.DrAeleCir
                .BeginEdit()
                .Item("CIRESPAC") = TempCursor

                .EndEdit()
            End With

            If (IsVerBDeCalc = True) Then
                VerificaBDeCalcula()
            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na consulta de Espac - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension027", "LIBENTI001", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

    Private Sub cmbDist_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDist.SelectedIndexChanged
        Try
            If Repos = False Then Exit Sub

            Dim TempCursor As String

            ' Index 0 stores "NUL", 1 stores "DIA", 2 stores "125" and 3 stores "025". Anything
            ' else, including -1, stores "050".
            If cmbDist.SelectedIndex = 0 Then
                TempCursor = "NUL"
            ElseIf cmbDist.SelectedIndex = 1 Then
                TempCursor = "DIA"
            ElseIf cmbDist.SelectedIndex = 2 Then
                TempCursor = "125"
            ElseIf cmbDist.SelectedIndex = 3 Then
                TempCursor = "025"
            Else
                TempCursor = "050"
            End If

            ' grava na tabela alem
            With Frm_Dimens.DrAeleCir
                .BeginEdit()
                .Item("CIRDIST") = TempCursor

                .EndEdit()
            End With

            If (IsVerBDeCalc = True) Then
                VerificaBDeCalcula()
            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na consulta de ContTrif - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension026", "LIBENTI001", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

    Private Sub cmbContTrif_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbContTrif.SelectedIndexChanged
        Try
            If Repos = False Then Exit Sub

            Dim TempCursor As String
            ' Only index 1 means spaced. Any other index is stored as CONTIGUOUS.
            If cmbContTrif.SelectedIndex = 1 Then
                TempCursor = "ESPACADOS"
            Else
                TempCursor = "CONTIGUOS"
            End If

            ' grava na tabela alem
            With Frm_Dimens.DrAeleCir
                .BeginEdit()
                .Item("CIRCTESP") = TempCursor

                .EndEdit()
            End With

            ' The placement-method checks run before the recalculation, so VerificaBDeCalcula sees
            ' the updated spacing state.
            VerificaManeiras()

            If (IsVerBDeCalc = True) Then
                VerificaBDeCalcula()
            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na consulta de ContTrif - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension024", "LIBENTI001", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

    ''' <summary>
    ''' This combo writes the same CIRCTESP column as cmbContTrif and adds the TRIFOLIO option at
    ''' index 2. Whichever of the two combos changes last sets the stored value.
    ''' </summary>
    Private Sub cmbContEspTrif_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbContEspTrif.SelectedIndexChanged
        Try
            If Repos = False Then Exit Sub

            Dim TempCursor As String

            If cmbContEspTrif.SelectedIndex = 1 Then
                TempCursor = "ESPACADOS"
            ElseIf cmbContEspTrif.SelectedIndex = 2 Then
                TempCursor = "TRIFOLIO"
            Else
                TempCursor = "CONTIGUOS"
            End If

            ' grava na tabela alem
            With Frm_Dimens.DrAeleCir
                .BeginEdit()
                .Item("CIRCTESP") = TempCursor

                .EndEdit()
            End With

            ' As with cmbContTrif, the placement-method checks come before the recalculation.
            VerificaManeiras()

            If (IsVerBDeCalc = True) Then
                VerificaBDeCalcula()
            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na consulta de EspTrif - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension025", "LIBENTI001", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

    Private Sub cmbUmaVariasCam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUmaVariasCam.SelectedIndexChanged
        Try
            If Repos = False Then Exit Sub

            Dim TempCursor As String

            ' Index 0 is a single layer. Every other index, including -1, is stored as VARIAS.
            If cmbUmaVariasCam.SelectedIndex = 0 Then
                TempCursor = "UMA"
            Else
                TempCursor = "VARIAS"
            End If

            ' grava na tabela alem
            With Frm_Dimens.DrAeleCir
                .BeginEdit()
                .Item("CIRCAMAD") = TempCursor

                .EndEdit()
            End With

            ' The layer count also affects the placement-method checks, so they run before the
            ' recalculation.
            VerificaManeiras()

            If (IsVerBDeCalc = True) Then
                VerificaBDeCalcula()
            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na consulta de alteração de index - UmaVariasCam - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0024", "LIBENTI001", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

    Private Sub cmbEsqAterramento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEsqAterramento.SelectedIndexChanged
        Try
            If Repos = False Then Exit Sub

            Dim TempCursor As String

            ' Index 2 stores "ITN" and index 1 stores "IT". Index 0, no selection and any higher
            ' index store "TN".
            If cmbEsqAterramento.SelectedIndex = 2 Then
                TempCursor = "ITN"
            ElseIf cmbEsqAterramento.SelectedIndex = 1 Then
                TempCursor = "IT"
            Else
                TempCursor = "TN"
            End If

            ' grava na tabela alem
            With Frm_Dimens.DrAeleCir
                .BeginEdit()
                .Item("CIRESQATER") = TempCursor

                .EndEdit()
            End With

            If (IsVerBDeCalc = True) Then
                VerificaBDeCalcula()
            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na consulta de alteração de index - Esq.Aterramento - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0023", "LIBENTI001", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

    Private Sub cmbEspacamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEspacamento.SelectedIndexChanged
        Try
            If Repos = False Then Exit Sub

            Dim TempCursor As String

            ' Index 2 stores "2D" and index 1 stores "20". Index 0, no selection and any higher
            ' index store "10".
            If cmbEspacamento.SelectedIndex = 2 Then
                TempCursor = "2D"
            ElseIf cmbEspacamento.SelectedIndex = 1 Then
                TempCursor = "20"
            Else
                TempCursor = "10"
            End If

            ' grava na tabela alem
            With Frm_Dimens.DrAeleCir
                .BeginEdit()
                .Item("CIRQTESPAC") = TempCursor

                .EndEdit()
            End With

            If (IsVerBDeCalc = True) Then
                VerificaBDeCalcula()
            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição na consulta de alteração de index - espacamento - " & ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension0022", "LIBENTI001", False, "", "suporte@empresa.example", False)
        End Try
    End Sub

#End Region
End Class
