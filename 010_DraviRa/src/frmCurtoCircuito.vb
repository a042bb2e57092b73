Imports Galravan.Library.Log
Public Class frmCurtoCircuito

    ''' <summary>
    ''' One error-reporting object per form, shared by the load, OK and calculation handlers so that
    ''' each of their Catch blocks logs through the same instance.
    ''' </summary>
    Private LIbError As LibraryError = New LibraryError

    ''' <summary>
    ''' Passed to every error report as the class identifier, alongside a per-handler code that
    ''' tells the three handlers apart.
    ''' </summary>
    Shared mVar_NameClass As String = "frmCurtoCircuito"

    ''' <summary>
    ''' Fills the four text boxes from the shared circuit row; when that row is Nothing the form
    ''' opens with whatever the designer set.
    ''' </summary>
    Private Sub frmCurtoCircuito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            If ModFramework2017.Frm_Dimens.DrAeleCir IsNot Nothing Then
                ' ToString turns DBNull into an empty string, which IsNumeric rejects, so blank or
                ' non-numeric columns leave the text box unchanged instead of showing junk.
                If IsNumeric(ModFramework2017.Frm_Dimens.DrAeleCir.Item("CIRIKOCC").ToString) = True Then
                    txtPresumida.Text = ModFramework2017.Frm_Dimens.DrAeleCir.Item("CIRIKOCC").ToString
                End If

                If IsNumeric(ModFramework2017.Frm_Dimens.DrAeleCir.Item("CIRLOCC").ToString) = True Then
                    txtComprimento.Text = ModFramework2017.Frm_Dimens.DrAeleCir.Item("CIRLOCC").ToString
                End If

                If IsNumeric(ModFramework2017.Frm_Dimens.DrAeleCir.Item("CIRSOCC").ToString) = True Then
                    txtSecao.Text = ModFramework2017.Frm_Dimens.DrAeleCir.Item("CIRSOCC").ToString
                End If

                If IsNumeric(ModFramework2017.Frm_Dimens.DrAeleCir.Item("CIRVALCC").ToString) = True Then
                    txtValor.Text = ModFramework2017.Frm_Dimens.DrAeleCir.Item("CIRVALCC").ToString
                End If
            End If

        Catch ex As Exception
            ' Code 001 marks a failure while loading; the form still opens with whichever fields
            ' were filled before the exception.
            LIbError.CreateErrorGalravan(ex,
                                  "Restrição ao carregar as informações sobre a tela de curto-circuitos - " & ex.Message _
                                  , False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner,
                                  mVar_NameClass, "frmCurtoCircuito001", False, "", "suportetecnico@empresa.example", False)
        End Try

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        ' This clears the shared reference and disposes this instance.
        ModFramework2017.frm_CurtoCircuito = Nothing

        Dispose(True)

    End Sub

    ''' <summary>
    ''' Writes the edited values back into the shared circuit row and mirrors the result into the
    ''' dimensioning form.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Try
            ' BeginEdit and EndEdit bracket the four assignments so the row's change events fire
            ' once for the whole set rather than per column.
            ModFramework2017.Frm_Dimens.DrAeleCir.BeginEdit()
            ' Empty boxes are skipped, so clearing a field keeps the row's previous value rather
            ' than erasing it.
            If txtPresumida.Text <> "" Then
                ModFramework2017.Frm_Dimens.DrAeleCir.Item("CIRIKOCC") = txtPresumida.Text
            End If

            If txtComprimento.Text <> "" Then
                ModFramework2017.Frm_Dimens.DrAeleCir.Item("CIRLOCC") = txtComprimento.Text
            End If

            If txtSecao.Text <> "" Then
                ModFramework2017.Frm_Dimens.DrAeleCir.Item("CIRSOCC") = txtSecao.Text
            End If


            If txtValor.Text <> "" Then
                ModFramework2017.Frm_Dimens.DrAeleCir.Item("CIRVALCC") = txtValor.Text
                ' The dimensioning form's short-circuit box is refreshed only when a value was
                ' written, keeping both places in step.
                ModFramework2017.frm_Dimension.txtCCircuito.Text = txtValor.Text
            End If

            ModFramework2017.Frm_Dimens.DrAeleCir.EndEdit()

            Me.DialogResult = DialogResult.Cancel
            Dispose(True)

        Catch ex As Exception
            ' Code 003 marks a failure while saving from the OK button.
            LIbError.CreateErrorGalravan(ex,
                                  "Restrição ao calcular as informações de curto-circuitos - " & ex.Message _
                                  , False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner,
                                  mVar_NameClass, "frmCurtoCircuito003", False, "", "suportetecnico@empresa.example", False)
        End Try


    End Sub

    Private Sub CalculaValCC()
        Dim Icc As Double = 0
        Dim Iko As Double = 0
        Dim lo As Double = 0
        Dim So As Double = 0
        Dim Vff As Double = 0
        Dim Ciclo As Double = 0
        Dim Vfase As Double = 0
        Dim Neutro As Double = 0
        Dim TipoIns As String = ""
        Dim TipoSetor As String = ""
        Dim exp1 As Double = 0
        Dim exp2 As Double = 0
        Dim exp3 As Double = 0
        Dim Raiz As Double = 0

        Try

            ' Reset first, so any early exit, zero input or caught exception leaves the result at
            ' 0.
            txtValor.Text = 0
            'CORRENTE DE CURTO-CIRCUITO SIMPLIFICADA
            '1. COM CORRENTE DE CURTO-CIRCUITO ESTÁ ZERADA
            'NÃO CALCULAR A CORRENTE DE CURTO-CIRCUITO
            If txtPresumida.Text <> "" And txtPresumida.Text <> "0" Then
                If txtComprimento.Text <> "" And txtComprimento.Text <> "0" Then
                    If txtSecao.Text <> "" And txtSecao.Text <> "0" Then

                        ' Vfase comes from the circuit row's CIRTEN column, not from a text box on
                        ' this form.
                        Vfase = ModFramework2017.Frm_Dimens.DrAeleCir.Item("CIRTEN")

                        If ModFramework2017.frm_Dimension.tabAeleEsq.ToTable.Rows(0).Item("ESQNEU") Is Nothing Then
                            Neutro = 0
                        End If

                        ' Reads only the first row of the scheme table; an empty table throws and
                        ' lands in the Catch, leaving the result at 0.
                        TipoIns = ModFramework2017.frm_Dimension.tabAeleEsq.ToTable.Rows(0).Item("ESQTIPO")

                        TipoSetor = ModFramework2017.frm_Dimension.tabAeleEsq.ToTable.Rows(0).Item("ESQSET")

                        'Para trifásico
                        If TipoIns = "3" Or TipoIns = "2" Then
                            'Se for estrela
                            If TipoSetor = "E" Then
                                ' If TipoSetor is neither "E" nor "T" on these types, Vff stays 0,
                                ' so exp1 and exp2 are 0 and Icc comes out 0.
                                Vff = Vfase / Math.Sqrt(3)
                            ElseIf TipoSetor = "T" Then
                                Vff = Vfase / 2
                            End If
                        Else
                            Vff = Vfase
                        End If

                        If TipoIns = "1" Or TipoIns = "2" Then
                            ' Types "1" and "2" double the length to count the outgoing and return
                            ' conductors. The string is converted implicitly, so non-numeric text
                            ' throws and is caught.
                            lo = 2 * txtComprimento.Text
                        Else
                            lo = txtComprimento.Text
                        End If

                        Iko = CDbl(txtPresumida.Text)

                        ' Ciclo falls as Iko rises; boundaries are inclusive, e.g. Iko 4.5 gives
                        ' 0.8 while 4.6 gives 0.7.
                        If Iko <= 3 Then
                            Ciclo = 0.9
                        ElseIf Iko <= 4.5 Then
                            Ciclo = 0.8
                        ElseIf Iko <= 6 Then
                            Ciclo = 0.7
                        ElseIf Iko <= 10 Then
                            Ciclo = 0.5
                        ElseIf Iko <= 20 Then
                            Ciclo = 0.3
                        ElseIf Iko > 20 Then
                            Ciclo = 0.25
                        End If

                        So = CDbl(txtSecao.Text)

                        ' Example: Vff 220, Iko 5, Ciclo 0.7, lo 10, So 10 give exp1 1936, exp2
                        ' 689.9, exp3 501.76; the root is about 55.9, so Icc is about 3.94.
                        exp1 = (Vff ^ 2) / (Iko ^ 2)

                        'Fator 22.4 em Aluminio
                        exp2 = 2 * Vff * 22.4 * Ciclo * lo / (Iko * So)

                        '501,76
                        exp3 = (22.4 ^ 2) * lo ^ 2 / So ^ 2

                        ' Negative inputs can make exp2 negative enough to drive the sum below
                        ' zero; the check avoids taking a root of it.
                        If exp1 + exp2 + exp3 >= 0 Then
                            Raiz = Math.Sqrt(exp1 + exp2 + exp3)
                            ' Guards the division; with a zero root the result stays at 0.
                            If Raiz <> 0 Then
                                Icc = Vff / Raiz
                                txtValor.Text = Icc
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Code 002 marks a failure inside the calculation.
            LIbError.CreateErrorGalravan(ex,
                                 "Restrição ao calcular as informações de curto-circuito - " & ex.Message _
                                 , False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner,
                                 mVar_NameClass, "frmCurtoCircuito002", False, "", "suportetecnico@empresa.example", False)
        End Try

    End Sub

End Class
