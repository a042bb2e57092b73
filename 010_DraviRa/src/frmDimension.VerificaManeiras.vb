' Decides which input panels of the dimensioning form are shown for the current installation
' method. It uses three sources: the method record Dr, the scheme row DrAeleEsq and the lookup
' table tabAelePVal. VerificaManeiras first calls LimpaAgrupamentos, then reads the method code,
' circuit arrangement, spacing flag, conductor count and scheme type into locals. It then runs
' separate blocks that switch panels on from those locals. Only the harmonics pair is ever hidden
' here, so the state left by LimpaAgrupamentos is the baseline. Any exception is reported through
' CreateErrorGalravan and not rethrown.
Imports System.Data
Imports Equipments
Imports Galravan.Library.Db
Imports System.Data.SqlClient
Imports Galravan.Library.Component.Controls
Imports ADODB
Imports JalriRa
Imports Library_ObviNix
Imports JalriRa.Clases

Partial Public Class frmDimension
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets panel visibility and z-order from the selected method; it returns nothing and changes
    ''' only the form's controls.
    ''' </summary>
    Private Sub VerificaManeiras()

        Dim strTpCirc As String
        Dim drwDadosDependencia As DataRow
        Dim dblLarguraEsq As Double
        Dim StrFilter As String = ""
        Dim strCdManeira As String = ""
        Dim intNroCircuitos As Integer
        ' Holds the CIRCTESP text; later only the value "ESPACADOS" matters, and it adds the
        ' spacing panel.
        Dim ZSTE As String
        Dim mTipoManeira As String = ""
        ' Conductor count from ESQNCOND as trimmed text. It is compared with the strings "3" and
        ' "4" in the F/G block and with the numbers 2, 3 and 4 in the QTG blocks.
        Dim mhaAterramento As String = ""
        ' PROP5 of the conductor's lookup row; it picks the QTG1, QTG2 or QTG5 branch at the end,
        ' and stays empty when no row matches.
        Dim mTipoEsq As String = ""
        ' Set only when DrAeleEsq supplies ESQNCOND; it gates the F/G conductor-count checks.
        Dim blnConCir As Boolean

        Try

            'Limpa painéis
            LimpaAgrupamentos()

            ' Reset before the reads so the F/G block runs only on a conductor count read in this
            ' call.
            blnConCir = False

            'Recupera funções do banco CIRMAN
            If Not Dr("CIRMANCD") Is Nothing And Not Dr("CIRMANREF") Is Nothing Then
                strCdManeira = Dr("CIRMANCD")
                mTipoManeira = Dr("CIRMANREF")

                If Not Dr("CIRCAMAD") Is Nothing Then
                    strTpCirc = Dr("CIRCAMAD")
                Else
                    ' An empty arrangement means the check for "UMA" fails, so the multi-layer
                    ' panels are shown instead.
                    strTpCirc = ""

                End If
                If Not Dr("CIRCTESP") Is Nothing Then
                    ZSTE = Dr("CIRCTESP")
                Else
                    ZSTE = ""
                End If
                If Not Dr("CIRNROCA") Is Nothing Then
                    intNroCircuitos = Dr("CIRNROCA")
                Else
                    ' Defaults to one circuit when the record gives no count.
                    intNroCircuitos = 1
                End If
                If Not Dr("CIRCOND") Is Nothing Then
                    ' Builds a DataTable.Select filter on CODELE from the conductor code, e.g.
                    ' CIRCOND "X" gives CODELE = 'X'.
                    StrFilter = "CODELE = '" + Dr("CIRCOND") + "'"
                    If tabAelePVal.Select(StrFilter).Length > 0 Then
                        ' The first matching row is used; later matches are ignored.
                        drwDadosDependencia = tabAelePVal.Select(StrFilter)(0)
                        If Not drwDadosDependencia("PROP5") Is Nothing Then
                            mTipoEsq = drwDadosDependencia("PROP5")

                        End If

                    End If

                End If

                ' The width is read only when a method code is present, because this block sits
                ' inside the CIRMAN branch.
                If Not DrAeleEsq Is Nothing Then
                    If Not DrAeleEsq("ESQFAT").ToString = "" Then
                        dblLarguraEsq = DrAeleEsq("ESQFAT")

                    End If

                End If

            End If

            ' ESQHAR equal to 1 shows the harmonics and grounding panels. Any other non-empty
            ' value hides both. An empty value leaves them as they were.
            If Not DrAeleEsq Is Nothing Then
                If Not DrAeleEsq("ESQHAR").ToString = "" Then
                    Dim intHarmonica As Integer
                    intHarmonica = DrAeleEsq("ESQHAR")

                    If intHarmonica = 1 Then
                        panHarmonicas.Visible = True
                        panEsqAterramento.Visible = True

                    Else
                        panHarmonicas.Visible = False
                        panEsqAterramento.Visible = False

                    End If

                End If

            End If


            If Not DrAeleEsq Is Nothing Then
                If Not DrAeleEsq("ESQNCOND") Is Nothing Then
                    ' Str puts a leading space before a positive number, and Trim removes it, so 3
                    ' becomes " 3" and then "3".
                    mhaAterramento = Trim(Str(DrAeleEsq("ESQNCOND")))
                    blnConCir = True

                End If

            End If

            ' The circuit-count panel is shown for every method once execution gets here, even
            ' when Dr gave no code.
            panNroCircuitos.Visible = True
            ' Each BringToFront moves that panel to the top of its container's z-order, so panels
            ' raised later in this method sit above earlier ones.
            panNroCircuitos.BringToFront()

            ' Family of codes 11 to 16A. Within it, only the arrangement decides between layer
            ' panels for a single layer and per-layer circuit panels.
            If strCdManeira = "11" Or strCdManeira = "11A" Or strCdManeira = "11B" Or strCdManeira = "12" Or strCdManeira = "13" Or strCdManeira = "13A" Or strCdManeira = "13B" Or strCdManeira = "13C" _
            Or strCdManeira = "14" Or strCdManeira = "14A" Or strCdManeira = "15" Or strCdManeira = "15A" Or strCdManeira = "16" Or strCdManeira = "16A" Then
                panUmaVariasCam.Visible = True

                If strTpCirc = "UMA" Then

                    ' Codes 11, 11A, 11B and 12 pass the outer test but are absent here, so with
                    ' "UMA" they get only panUmaVariasCam.
                    If strCdManeira = "13" Or strCdManeira = "13B" Or strCdManeira = "14" Or strCdManeira = "14A" Or strCdManeira = "15" Or strCdManeira = "16" Or strCdManeira = "13A" Or _
                    strCdManeira = "13C" Or strCdManeira = "15A" Or strCdManeira = "16A" Then
                        panContTrif.Visible = True
                        panContTrif.BringToFront()
                        panCamadas.Visible = True
                        panCamadas.BringToFront()

                    End If

                Else
                    ' Any arrangement other than "UMA", including empty, shows the per-layer
                    ' circuit count and horizontal layer panels.
                    panNroCirPCamada.Visible = True
                    panNroCirPCamada.BringToFront()
                    panNroCamadasHoriz.Visible = True
                    panNroCamadasHoriz.BringToFront()

                End If

            End If

            ' This chain is exclusive: codes 61 and 61A take distance D1, 62 and 63 take D2, and
            ' both add resistivity. Only other codes reach the conductor-count check.
            If strCdManeira = "61" Or strCdManeira = "61A" Then
                panD1.Visible = True
                panD1.BringToFront()
                panResistividade.Visible = True
                panResistividade.BringToFront()


            ElseIf strCdManeira = "62" Or strCdManeira = "63" Then
                panD2.Visible = True
                panD2.BringToFront()
                panResistividade.Visible = True
                panResistividade.BringToFront()

            ElseIf blnConCir = True Then

                ' With reference "F", three or four conductors show the trefoil contact panel.
                ' With "G", the same counts show the horizontal/vertical panel. Other counts or
                ' letters add nothing.
                If mTipoManeira = "F" Then
                    If mhaAterramento = "3" Or mhaAterramento = "4" Then
                        panContTrif.Visible = True
                        panContTrif.BringToFront()

                    End If

                ElseIf mTipoManeira = "G" Then
                    If mhaAterramento = "3" Or mhaAterramento = "4" Then
                        panHorVer.Visible = True
                        panHorVer.BringToFront()

                    End If

                End If

            End If

            ' QTG1 shows the magnetic panel whatever the code or count. For QTG2 and QTG5, the
            ' count and then the method code choose the panels.
            If mTipoEsq = "QTG1" Then
                panMagnetico.Visible = True
                panMagnetico.BringToFront()

            ElseIf mTipoEsq = "QTG2" Then
                ' For QTG2 with two conductors, code 18 gets only the spacing panel. The listed
                ' codes get the trefoil contact panel, plus spacing when ZSTE is "ESPACADOS".
                If mhaAterramento = 2 Then
                    If strCdManeira = "18" Then
                        panEspacamento.Visible = True
                        panEspacamento.BringToFront()

                    ElseIf strCdManeira = "11" Or strCdManeira = "11A" Or strCdManeira = "11B" Or strCdManeira = "12" Or strCdManeira = "13" Or strCdManeira = "13A" Or strCdManeira = "13B" Or strCdManeira = "13C" _
                    Or strCdManeira = "14" Or strCdManeira = "14A" Or strCdManeira = "15" Or strCdManeira = "15A" Or strCdManeira = "16" Or strCdManeira = "16A" _
                    Or strCdManeira = "17" Or strCdManeira = "21" Or strCdManeira = "28" Or strCdManeira = "31" Or strCdManeira = "31A" Or strCdManeira = "33" Or strCdManeira = "34" _
                    Or strCdManeira = "35" Or strCdManeira = "36" Or strCdManeira = "43" _
                    Or strCdManeira = "62" Or strCdManeira = "63" Or strCdManeira = "71" Or strCdManeira = "72" Or strCdManeira = "72A" Or strCdManeira = "75" Then

                        panContTrif.Visible = True
                        panContTrif.BringToFront()

                        If ZSTE = "ESPACADOS" Then
                            panEspacamento.Visible = True
                            panEspacamento.BringToFront()
                        End If

                    End If

                ElseIf mhaAterramento = 3 Then
                    If strCdManeira = "18" Then
                        panEspacamento.Visible = True
                        panEspacamento.BringToFront()

                    ElseIf strCdManeira = "11" Or strCdManeira = "11A" Or strCdManeira = "11B" Or strCdManeira = "12" Or strCdManeira = "13" Or strCdManeira = "13A" Or strCdManeira = "13B" Or strCdManeira = "13C" _
                    Or strCdManeira = "14" Or strCdManeira = "14A" Or strCdManeira = "15" Or strCdManeira = "15A" Or strCdManeira = "16" Or strCdManeira = "16A" Or strCdManeira = "17" Or strCdManeira = "21" Or strCdManeira = "28" _
                    Or strCdManeira = "31" Or strCdManeira = "31A" Or strCdManeira = "33" Or strCdManeira = "34" Or strCdManeira = "35" Or strCdManeira = "36" Or strCdManeira = "43" _
                    Or strCdManeira = "51" Or strCdManeira = "52" Or strCdManeira = "53" Or strCdManeira = "62" Or strCdManeira = "63" Or strCdManeira = "71" Or strCdManeira = "72" Or strCdManeira = "72A" _
                    Or strCdManeira = "73" Or strCdManeira = "74" Or strCdManeira = "75" Then

                        ' For example, code 52 with three conductors reaches this line under QTG2
                        ' but not under QTG5, whose list lacks 51 to 53, 73 and 74.
                        panContEspTrif.Visible = True
                        panContEspTrif.BringToFront()

                        If ZSTE = "ESPACADOS" Then
                            panEspacamento.Visible = True
                            panEspacamento.BringToFront()
                        End If

                    End If

                ElseIf mhaAterramento = 4 Then
                    If strCdManeira = "18" Then
                        panEspacamento.Visible = True
                        panEspacamento.BringToFront()

                    ElseIf strCdManeira = "11" Or strCdManeira = "11A" Or strCdManeira = "11B" Or strCdManeira = "12" Or strCdManeira = "13" Or strCdManeira = "13A" Or strCdManeira = "13B" Or strCdManeira = "13C" _
                    Or strCdManeira = "14" Or strCdManeira = "14A" Or strCdManeira = "15" Or strCdManeira = "15A" Or strCdManeira = "16" Or strCdManeira = "16A" Or strCdManeira = "17" Or strCdManeira = "21" Or strCdManeira = "28" _
                    Or strCdManeira = "31" Or strCdManeira = "31A" Or strCdManeira = "33" Or strCdManeira = "34" Or strCdManeira = "35" Or strCdManeira = "36" Or strCdManeira = "43" _
                    Or strCdManeira = "51" Or strCdManeira = "52" Or strCdManeira = "53" Or strCdManeira = "62" Or strCdManeira = "63" Or strCdManeira = "71" Or strCdManeira = "72" Or strCdManeira = "72A" _
                    Or strCdManeira = "73" Or strCdManeira = "74" Or strCdManeira = "75" Then

                        panContEspTrif.Visible = True
                        panContEspTrif.BringToFront()

                        If ZSTE = "ESPACADOS" Then
                            panEspacamento.Visible = True
                            panEspacamento.BringToFront()
                        End If

                    End If

                End If

            ElseIf mTipoEsq = "QTG5" Then
                ' Two conductors with the listed codes show the plain trefoil panel, and code 18
                ' shows only spacing.
                If mhaAterramento = 2 Then
                    If strCdManeira = "18" Then
                        panEspacamento.Visible = True
                        panEspacamento.BringToFront()

                    ElseIf strCdManeira = "11" Or strCdManeira = "11A" Or strCdManeira = "11B" Or strCdManeira = "12" Or strCdManeira = "13" Or strCdManeira = "13A" Or strCdManeira = "13B" Or strCdManeira = "13C" _
                    Or strCdManeira = "14" Or strCdManeira = "14A" Or strCdManeira = "15" Or strCdManeira = "15A" Or strCdManeira = "16" Or strCdManeira = "16A" Or strCdManeira = "17" Or strCdManeira = "21" Or strCdManeira = "28" _
                    Or strCdManeira = "31" Or strCdManeira = "31A" Or strCdManeira = "33" Or strCdManeira = "34" Or strCdManeira = "35" Or strCdManeira = "36" Or strCdManeira = "43" _
                    Or strCdManeira = "62" Or strCdManeira = "63" Or strCdManeira = "71" Or strCdManeira = "72" Or strCdManeira = "72A" Or strCdManeira = "75" Then

                        panContTrif.Visible = True
                        panContTrif.BringToFront()

                        If ZSTE = "ESPACADOS" Then
                            panEspacamento.Visible = True
                            panEspacamento.BringToFront()
                        End If

                    End If

                ElseIf mhaAterramento = 3 Then
                    If strCdManeira = "18" Then
                        panEspacamento.Visible = True
                        panEspacamento.BringToFront()

                    ElseIf strCdManeira = "11" Or strCdManeira = "11A" Or strCdManeira = "11B" Or strCdManeira = "12" Or strCdManeira = "13" Or strCdManeira = "13A" Or strCdManeira = "13B" Or strCdManeira = "13C" _
                    Or strCdManeira = "14" Or strCdManeira = "14A" Or strCdManeira = "15" Or strCdManeira = "15A" Or strCdManeira = "16" Or strCdManeira = "16A" Or strCdManeira = "17" Or strCdManeira = "21" Or strCdManeira = "28" _
                    Or strCdManeira = "31" Or strCdManeira = "31A" Or strCdManeira = "33" Or strCdManeira = "34" Or strCdManeira = "35" Or strCdManeira = "36" Or strCdManeira = "43" _
                    Or strCdManeira = "62" Or strCdManeira = "63" Or strCdManeira = "71" Or strCdManeira = "72" Or strCdManeira = "72A" Or strCdManeira = "75" Then

                        panContEspTrif.Visible = True
                        panContEspTrif.BringToFront()

                        If ZSTE = "ESPACADOS" Then
                            panEspacamento.Visible = True
                            panEspacamento.BringToFront()
                        End If

                    End If

                ElseIf mhaAterramento = 4 Then
                    If strCdManeira = "18" Then
                        panEspacamento.Visible = True
                        panEspacamento.BringToFront()

                    ElseIf strCdManeira = "11" Or strCdManeira = "11A" Or strCdManeira = "11B" Or strCdManeira = "12" Or strCdManeira = "13" Or strCdManeira = "13A" Or strCdManeira = "13B" Or strCdManeira = "13C" _
                    Or strCdManeira = "14" Or strCdManeira = "14A" Or strCdManeira = "15" Or strCdManeira = "15A" Or strCdManeira = "16" Or strCdManeira = "16A" Or strCdManeira = "17" Or strCdManeira = "21" Or strCdManeira = "28" _
                    Or strCdManeira = "31" Or strCdManeira = "31A" Or strCdManeira = "33" Or strCdManeira = "34" Or strCdManeira = "35" Or strCdManeira = "36" Or strCdManeira = "43" _
                    Or strCdManeira = "62" Or strCdManeira = "63" Or strCdManeira = "71" Or strCdManeira = "72" Or strCdManeira = "72A" Or strCdManeira = "75" Then

                        panContEspTrif.Visible = True
                        panContEspTrif.BringToFront()

                        If ZSTE = "ESPACADOS" Then
                            panEspacamento.Visible = True
                            panEspacamento.BringToFront()
                        End If

                    End If

                End If

            End If

        Catch ex As Exception
            ' Logs the exception with a fixed prefix and returns. Panels already switched on
            ' before the failure stay as they are.
            CreateErrorGalravan(ex, "Restrição nos cálculos e verificações de maneiras de instalar - " + ex.Message, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmDimension010", "LIBENTI001", False, "", "suporte@fornecedor.example", False)

        End Try


    End Sub

End Class
