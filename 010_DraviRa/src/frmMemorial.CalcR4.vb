' Computes several results as products of factors from other Calc_ methods of the form, for the
' "r4" case. Each function wraps its work in Try; on any exception it logs through
' LibraryError.CreateErrorGalravan, passing its own name, and returns 0. None of them stores
' state, so they can be called in any order. Calc_RC_R4, Calc_RM_R4, Calc_RZ_R4 and Calc_RW_R4
' share the factor from Calc_Lc_Lm_Lw_Lz_R4. Calc_RV_R4 takes its factor from Calc_LB_R4, whose
' product Calc_RB_R4 repeats inline.
Imports Galravan.Library.Log

Partial Public Class frmMemorial
    Inherits System.Windows.Forms.Form



#Region "Calculos"

    ''' <summary>
    ''' Returns ND * PB * (RP * RF * LF("r4")). The last factor is the same product as Calc_LB_R4,
    ''' built inline here, so a failure inside it is logged under Calc_RB_R4. Example: ND 0.5, PB
    ''' 0.2, RP 1, RF 0.1, LF 0.01 gives 0.5 * 0.2 * 0.001 = 0.0001.
    ''' </summary>
    Function Calc_RB_R4() As Double

        Dim l_ND As Double = 0
        Dim l_PB As Double = 0
        Dim l_LF As Double = 0
        Dim l_RB As Double = 0

        Try

            'PARAMETROS PARA INICIAR OS CÁLCULOS Cálculo sobre o ano

            l_ND = Calc_ND()
            l_PB = Calc_PB()
            l_LF = ((Calc_RP() * Calc_RF()) * Calc_LF("r4"))

            l_RB = l_ND * l_PB * l_LF


            'devolve o resultado

            Return l_RB


        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_RB_R4", False, "", "suporte@exemplo.example", False)


            ' Callers cannot tell a failed calculation from a real zero result, because both come
            ' back as 0.
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Returns the product RP * RF * LF("r4"). Calc_RV_R4 uses this result as its loss factor. A
    ''' failure here is logged and returns 0, which makes that result 0 as well.
    ''' </summary>
    Function Calc_LB_R4() As Double

        Dim l_RP As Double = 0
        Dim l_RF As Double = 0
        Dim l_LF As Double = 0
        Dim l_LB As Double = 0

        Try

            'PARAMETROS PARA INICIAR OS CÁLCULOS Cálculo sobre o ano

            l_RP = Calc_RP()
            l_RF = Calc_RF()
            l_LF = Calc_LF("r4")

            l_LB = l_RP * l_RF * l_LF


            'devolve o resultado

            Return l_LB


        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_LB_R4", False, "", "suporte@exemplo.example", False)


            Return 0
        End Try
    End Function

    Function Calc_RC_R4() As Double

        Dim l_ND As Double = 0
        Dim l_PSPC As Double = 0
        Dim l_RC As Double = 0
        Dim l_LcLmLwLz As Double = 0

        Try

            'PARAMETROS PARA INICIAR OS CÁLCULOS Cálculo sobre o ano

            l_ND = Calc_ND()
            ' Combines the "energia" and "dados" terms as 1 - (1 - E) * (1 - D), where each term
            ' is PSPD * Cld for that line. Example: E 0.1 and D 0.2 give 1 - 0.9 * 0.8 = 0.28. For
            ' terms between 0 and 1, the result is at least the larger term and never above 1.
            l_PSPC = 1 - (1 - (Calc_PSPD("energia") * Calc_Cld("energia"))) * (1 - (Calc_PSPD("dados") * Calc_Cld("dados")))
            l_LcLmLwLz = Calc_Lc_Lm_Lw_Lz_R4()

            'fórmula
            l_RC = l_ND * l_PSPC * l_LcLmLwLz


            'devolve o resultado

            Return l_RC


        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_RC_R4", False, "", "suporte@exemplo.example", False)


            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Follows the shape of Calc_RC_R4, but the first factor comes from Ng and Am instead of
    ''' Calc_ND, and PMS replaces Cld.
    ''' </summary>
    Function Calc_RM_R4() As Double

        Dim l_NG As Double = 0
        Dim l_PSPM As Double = 0
        Dim l_RM As Double = 0
        Dim l_LcLmLwLz As Double = 0

        Try


            'PARAMETROS PARA INICIAR OS CÁLCULOS Cálculo sobre o ano


            l_NG = Calc_Ng() * Calc_Am() * 0.000001
            l_PSPM = 1 - (1 - (Calc_PSPD("energia") * Calc_PMS("energia"))) * (1 - (Calc_PSPD("dados") * Calc_PMS("dados")))
            l_LcLmLwLz = Calc_Lc_Lm_Lw_Lz_R4()


            l_RM = l_NG * l_PSPM * l_LcLmLwLz


            'devolve o resultado

            Return l_RM


        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_RM_R4", False, "", "suporte@exemplo.example", False)


            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Only delegates to Calc_LO("r4"). Four other functions use this value, so changing it changes
    ''' all of their results.
    ''' </summary>
    Function Calc_Lc_Lm_Lw_Lz_R4() As Double

        Dim l_LO As Double = 0


        Try

            'PARAMETROS PARA INICIAR OS CÁLCULOS Cálculo sobre o ano


            'devolve o resultado
            l_LO = Calc_LO("r4")

            Return l_LO

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Lc_Lm_Lw_Lz_R4", False, "", "suporte@exemplo.example", False)


            Return 0
        End Try
    End Function

    Function Calc_RZ_R4() As Double

        Dim l_NL_E As Double = 0
        Dim l_NL_D As Double = 0
        Dim l_PZ_E As Double = 0
        Dim l_PZ_D As Double = 0
        Dim l_LcLmLwLz As Double = 0

        Dim l_RZ As Double = 0

        Try

            ' Multiplies both NL values by 100 before use. Calc_RU_R4, Calc_RV_R4 and Calc_RW_R4
            ' use Calc_NL unscaled. Example: NL 0.02 becomes 2 here.
            l_NL_E = (Calc_NL("energia") * 100)
            l_NL_D = (Calc_NL("dados") * 100)
            l_PZ_E = Calc_Pz("energia")
            l_PZ_D = Calc_Pz("dados")
            l_LcLmLwLz = Calc_Lc_Lm_Lw_Lz_R4()
            ' Adds one term per line, and each term carries the same loss factor. Example: NL_E 2,
            ' PZ_E 0.1, NL_D 1, PZ_D 0.2 and loss 0.01 give 0.002 + 0.002 = 0.004.
            l_RZ = (l_NL_E * l_PZ_E * l_LcLmLwLz) + (l_NL_D * l_PZ_D * l_LcLmLwLz)

            Return l_RZ

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_RZ_R4", False, "", "suporte@exemplo.example", False)


            Return 0
        End Try

    End Function
    Function Calc_RU_R4() As Double

        Dim l_NL_E As Double = 0
        Dim l_NL_D As Double = 0
        Dim l_Al_E As Double = 0
        Dim l_Al_D As Double = 0
        Dim l_NDJ_E As Double = 0
        Dim l_NDJ_D As Double = 0
        Dim l_PU_E As Double = 0
        Dim l_PU_D As Double = 0
        Dim l_LA As Double = 0

        Dim l_RU As Double = 0

        Try


            l_NL_E = Calc_NL("energia")
            l_NL_D = Calc_NL("dados")
            l_Al_E = Calc_Al("energia")
            l_Al_D = Calc_Al("dados")
            l_NDJ_E = Calc_NDJ("energia")
            l_NDJ_D = Calc_NDJ("dados")
            l_PU_E = Calc_Pu("energia")
            l_PU_D = Calc_Pu("dados")
            l_LA = Calc_LA_R4()

            ' For each line, adds NL and NDJ, then multiplies by that line's Pu and the shared LA.
            ' Example: energia (0.1 + 0.05) * 0.2 * 0.01 = 0.0003, plus dados (0.2 + 0) * 0.1 *
            ' 0.01 = 0.0002, gives 0.0005.
            l_RU = ((l_NL_E + l_NDJ_E) * l_PU_E * l_LA) + ((l_NL_D + l_NDJ_D) * l_PU_D * l_LA)


            Return l_RU

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_RU_R4", False, "", "suporte@exemplo.example", False)


            Return 0
        End Try
    End Function

    Function Calc_RV_R4() As Double

        Dim l_NL_E As Double = 0
        Dim l_NL_D As Double = 0
        Dim l_Al_E As Double = 0
        Dim l_Al_D As Double = 0
        Dim l_NDJ_E As Double = 0
        Dim l_NDJ_D As Double = 0
        Dim l_PU_E As Double = 0
        Dim l_PU_D As Double = 0
        Dim l_LB As Double = 0

        Dim l_RV As Double = 0

        Try


            l_NL_E = Calc_NL("energia")
            l_NL_D = Calc_NL("dados")
            l_NDJ_E = Calc_NDJ("energia")
            l_NDJ_D = Calc_NDJ("dados")
            ' The Pv results go into the l_PU_ variables, so the formula below has the same form
            ' as in Calc_RU_R4.
            l_PU_E = Calc_Pv("energia")
            l_PU_D = Calc_Pv("dados")
            ' If Calc_LB_R4 fails, it logs under its own name and returns 0. This function then
            ' returns 0 without logging anything itself.
            l_LB = Calc_LB_R4()

            l_RV = ((l_NL_E + l_NDJ_E) * l_PU_E * l_LB) + ((l_NL_D + l_NDJ_D) * l_PU_D * l_LB)


            Return l_RV

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_RV_R4", False, "", "suporte@exemplo.example", False)


            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same shape as Calc_RV_R4, but with Calc_Pw, and the loss is the shared factor from
    ''' Calc_Lc_Lm_Lw_Lz_R4.
    ''' </summary>
    Function Calc_RW_R4() As Double

        Dim l_NL_E As Double = 0
        Dim l_NL_D As Double = 0
        Dim l_Al_E As Double = 0
        Dim l_Al_D As Double = 0
        Dim l_NDJ_E As Double = 0
        Dim l_NDJ_D As Double = 0
        Dim l_PU_E As Double = 0
        Dim l_PU_D As Double = 0
        Dim l_LcLmLwLz As Double = 0

        Dim l_RW As Double = 0

        Try


            l_NL_E = Calc_NL("energia")
            l_NL_D = Calc_NL("dados")
            l_NDJ_E = Calc_NDJ("energia")
            l_NDJ_D = Calc_NDJ("dados")
            l_PU_E = Calc_Pw("energia")
            l_PU_D = Calc_Pw("dados")
            l_LcLmLwLz = Calc_Lc_Lm_Lw_Lz_R4()

            ' Both line terms are multiplied by the one value fetched above, so Calc_LO("r4") is
            ' evaluated only once per call here.
            l_RW = ((l_NL_E + l_NDJ_E) * l_PU_E * l_LcLmLwLz) + ((l_NL_D + l_NDJ_D) * l_PU_D * l_LcLmLwLz)


            Return l_RW

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_RW_R4", False, "", "suporte@exemplo.example", False)


            Return 0
        End Try
    End Function
#End Region
End Class
