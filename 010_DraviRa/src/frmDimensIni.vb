Imports DraviRa.ModFramework2017

Public Class frmDimensIni

    Private LibraryError As LibraryError

#Region "Enum"


#End Region

#Region "Construtor"
    Private Shared mvar_NameClass As String = "frmDimensIni"

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        LibraryError = New LibraryError()
    End Sub
#End Region

#Region "Eventos Publicos"
    Private Sub frmDimensIni_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If frm_Loading Is Nothing Then
                frm_Loading = New frmLoading
            End If
            With frm_Loading
                .IDForm = "apwridim"
                .InfoText = "Carregando informações do projeto. Aguarde por favor..."
                .Show()
                .Visible = True
                ' Refresh forces the loading window to paint before the long synchronous load and
                ' recalculation below block the UI thread.
                .Refresh()
            End With

            'Carrega dados relacionados ao dimensionamento
            If LoadDimensData(True) = False Then
                ' The form is disposed from inside its own Load handler when loading fails; the
                ' Finally block still closes the loading window after Exit Sub.
                Me.Dispose(True)
                Exit Sub
            End If

            ' Set: sections, demands and protections are recalculated for every circuit, then
            ' phases are balanced and grouped panels recalculated on those results. Otherwise only
            ' the protection factors are rewritten.
            If gbCalcSecao_Class Then
                'Calcula seção geral
                CalculaSecaoGeral()

                '---------------------------------------------------------------------------------------------------------------------------------
                'Balanceamento das fases
                BalanceamentoFases(tabAeleCir)

                'Faz novamente o cálculo dos quadros agrupados
                CalculoQuadrosAgrupados()
                '---------------------------------------------------------------------------------------------------------------------------------

                'Calcula novamente a seção geral: os alimentadores (SOMA) com as somas dos quadros
                CalculaSecaoGeral()
            Else
                If tabAeleCir.Rows.Count > 0 Then
                    For Each mRowAeleCir As DataRow In tabAeleCir.Rows
                        GravaProtecaoFatorIN(mRowAeleCir, tabAeleBaseProt, tabAelePVal)
                    Next
                End If
            End If

            ' This window is closed before the sizing screen opens, so only the modal dialog stays
            ' on screen while the rest of this handler runs.
            Me.Close()

            If Not frm_Loading Is Nothing Then frm_Loading.Dispose()
            frm_Loading = Nothing

            'Nova versão (tela de dimensionamento por quadro)
            Frm_Dimens = New frmDimens
            With Frm_Dimens
                .ShowDialog()
            End With
            Frm_Dimens = Nothing

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Ocorrência de restrição - frmDimensIni_Load - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "frmDimensIni_Load", False, "", "", Nothing)
        Finally
            ' Repeats the cleanup so the loading window also closes on early exit or exception;
            ' clearing it above makes this a no-op on the normal path.
            If Not frm_Loading Is Nothing Then frm_Loading.Dispose()
            frm_Loading = Nothing
        End Try

    End Sub
#End Region

#Region "Funções e Sub Privadas"
    Private Sub CalculaSecaoGeral()
        Try
            Dim tabAeleSmin As DataTable
            Dim adpAeleBase As OleDb.OleDbDataAdapter
            tabAeleSmin = New DataTable
            ' AELESMIN is read once, ordered by SMINCOD, and shared by every circuit's section
            ' search.
            adpAeleBase = New OleDb.OleDbDataAdapter("select * from AELESMIN order by SMINCOD", Component_Library.ConnApower)
            adpAeleBase.Fill(tabAeleSmin)

            '-----------------------------------------------------------------------------------------------
            'Calcula seção geral de todos os circuitos: os alimentadores (SOMA) primeiro, pois a queda deles entra na dos circuitos
            For Each mRowCirc As DataRow In tabAeleCir.Select("CIRCOD = 'SOMA'").Concat(tabAeleCir.Select("CIRCOD <> 'SOMA'"))
                ' Results are cleared first so each circuit is rebuilt only from the steps below.
                ZeraResultados(mRowCirc)

                '-----------------------------------------------------------------------
                'Inicia gravação de circuitos sem cálculo de seção
                GravaCircuitoNulo(mRowCirc)

                'Grava  demandas
                GravaDemanda(mRowCirc)

                'Grava proteções
                GravaProtecaoFatorIN(mRowCirc, tabAeleBaseProt, tabAelePVal)

                'Grava fator de potência
                GravaFatorPot(mRowCirc)

                'Grava quantidade máxima
                GravaQTMax(mRowCirc)

                'Grava critério de seção
                GravaCriterioSecao(mRowCirc, "")

                'Grava valores default
                GravaValoresDefault(mRowCirc)

                'Grava maneira
                GravaManeira(mRowCirc, tabAeleMan)
                '-----------------------------------------------------------------------

                'Caso seja ramais de concessionárias, o código deve ser "SOMA" e o calculado concessionária deve ser não zero
                If mRowCirc("CIRCOD") = "SOMA" And mRowCirc("CIRCALCONS") <> 0 Then
                    'Calcula quantidade de concessionária
                    CalculaConcessionaria(mRowCirc, tabAeleEsq, tabAelePVal, tabAeleCons)

                Else   'Caso não sejam concessionárias
                    'Inicia gravação dos dados do circuito
                    BuscaGravaSecao(mRowCirc, tabAeleBase, tabAeleEsq, tabAelePVal, tabAeleSmin)

                End If
            Next

        Catch ex As Exception
            ' One failing circuit ends the loop, so later circuits are left unprocessed.
            LibraryError.CreateErrorGalravan(ex, "Ocorrência de restrição - CalculaSecaoGeral - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "CalculaSecaoGeral", False, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub

#End Region

End Class
