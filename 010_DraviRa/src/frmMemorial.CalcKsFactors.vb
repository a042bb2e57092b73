' Computes the numeric factors for the memorial form's calculations. Each function reads the
' form's current structure, zone, power-line or data-line row and returns a Double, Single or
' Decimal. Lookup factors take an ID column from the current line row and match it against a
' reference table cached in ModSpda. That table is loaded through ConnApower_ when it is Nothing
' or has no rows. Composite results call the simpler functions: Calc_Nm uses Calc_Ng and Calc_Am,
' Calc_PMS uses the four KS functions, and Calc_Pm uses Calc_PSPD and Calc_PMS for both line
' kinds. Zero inputs are written through SaveRegAudit but still flow into the result, and every
' function logs any exception and returns 0, so a 0 can mean a zero input or a failure.
Imports Galravan.Library.Component
Imports Galravan.Library.Db
Imports Galravan.Library.Log
Imports System.Data.OleDb
Imports Galravan.Library.Relato

Partial Public Class frmMemorial
    Inherits System.Windows.Forms.Form

#Region "CÁLCULOS"

    ''' <summary>
    ''' Returns NUM_PSPD from the B3 table row whose ID_B3 matches the current power line when Type
    ''' is "energia", or the current data line for any other Type. A missing line row searches for
    ''' ID 0, and when no table row matches, the result stays at its default of 0.
    ''' </summary>
    Public Function Calc_PSPD(ByVal Type As String) As Double
        Try
            Dim Dr() As DataRow
            Dim Fl_New As Boolean = False
            Dim Id_B3 As Integer
            Dim num_pspd As Double

            ' The cache is reloaded when it is Nothing or holds zero rows. When an existing empty
            ' table is reused, Fill adds the queried rows to that same shared instance.
            If ModSpda.Dt_ApwrSpda_B3 Is Nothing Then
                Fl_New = True
                ModSpda.Dt_ApwrSpda_B3 = New DataTable()
            Else
                If ModSpda.Dt_ApwrSpda_B3.Rows.Count <= 0 Then Fl_New = True
            End If

            If Fl_New Then
                Dim da As New OleDbDataAdapter("Select * From ApwrSpda_B3", ConnApower_)
                da.Fill(ModSpda.Dt_ApwrSpda_B3)
                da = Nothing
            End If

            If Type = "energia" Then
                If Dr_LINHAENERGIA Is Nothing Then
                    Id_B3 = 0
                Else
                    ' The column value is converted implicitly to Integer, so a DBNull or
                    ' non-numeric value throws and the function ends in the catch with 0.
                    Id_B3 = Dr_LINHAENERGIA("ID_B3")
                End If

                ' The filter text is built by concatenation, so ID 3 gives "ID_B3 = 3". Only the
                ' first matching row is read.
                Dr = ModSpda.Dt_ApwrSpda_B3.Select("ID_B3 = " & Id_B3)
                If Dr.Count > 0 Then
                    num_pspd = CDbl(Dr(0)("NUM_PSPD"))
                End If
            Else
                If Dr_LINHADADOS Is Nothing Then
                    Id_B3 = 0
                Else
                    Id_B3 = Dr_LINHADADOS("ID_B3")
                End If
                Dr = ModSpda.Dt_ApwrSpda_B3.Select("ID_B3 = " & Id_B3)
                If Dr.Count > 0 Then
                    num_pspd = CDbl(Dr(0)("NUM_PSPD"))
                End If
            End If

            Return num_pspd

        Catch ex As System.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass,
                                                      "Calc_Pspd", False, "", "ajuda@fornecedor.example", False)

            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Follows the same load-then-lookup pattern as Calc_PSPD, but against the B4 table and its
    ''' NUM_CLD column. It also audits a zero result.
    ''' </summary>
    Public Function Calc_Cld(ByVal type As String) As Double
        Try
            Dim Dr() As DataRow
            Dim Fl_New As Boolean = False
            Dim Id_B4 As Integer
            Dim num_cld As Double
            If ModSpda.Dt_ApwrSpda_B4 Is Nothing Then
                Fl_New = True
                ModSpda.Dt_ApwrSpda_B4 = New DataTable()
            Else
                If ModSpda.Dt_ApwrSpda_B4.Rows.Count <= 0 Then Fl_New = True
            End If

            If Fl_New Then
                Dim da As New OleDbDataAdapter("Select * From ApwrSpda_B4", ConnApower_)
                da.Fill(ModSpda.Dt_ApwrSpda_B4)
                da = Nothing
            End If
            If type = "energia" Then
                If Dr_LINHAENERGIA Is Nothing Then
                    Id_B4 = 0
                Else
                    Id_B4 = CInt(Dr_LINHAENERGIA("ID_B4"))
                End If
                Dr = ModSpda.Dt_ApwrSpda_B4.Select("ID_B4 = " & Id_B4)
                If Dr.Count > 0 Then
                    num_cld = CDbl(Dr(0)("NUM_CLD"))
                End If
            Else
                If Dr_LINHADADOS Is Nothing Then
                    Id_B4 = 0
                Else
                    Id_B4 = CInt(Dr_LINHADADOS("ID_B4"))
                End If
                Dr = ModSpda.Dt_ApwrSpda_B4.Select("ID_B4 = " & Id_B4)
                If Dr.Count > 0 Then
                    num_cld = CDbl(Dr(0)("NUM_CLD"))
                End If
            End If
            ' A zero here can come from a missing line row, an ID with no B4 match, or a stored
            ' zero. All three produce the same audit entry, and the 0 is still returned to the
            ' caller.
            If num_cld = 0 Then
                SaveRegAudit("Rc/Ru/Rv/Rw", "Cálculo Cld", "Blindagem, aterramento e isolação (Linhas Energia/Dados)", "0", "Campo informado no formulário de cadastro e manutenção de linhas de energia/dados foi de valor 0. Verificar campo informado e detalhes no botão de ajuda!")
            End If
            Return num_cld
        Catch ex As System.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass,
                                                      "Calc_cLD", False, "", "ajuda@fornecedor.example", False)

            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Type "r1" reads C2 through the zone's ID_C2_LO, "r4" reads C12 through ID_C2_LO_VAL, and any
    ''' other value reads C8 through ID_C2_LO_PUB. These tables are fields of the form rather than
    ''' ModSpda caches, and they are not loaded here, so they must be filled before this is called.
    ''' </summary>
    Public Function Calc_LO(ByVal Type As String) As Single
        Try
            Dim Dr As DataRow
            Dim val As Single
            If Type = "r1" Then
                ' Indexing the Select result with (0) throws when no row matches. An unmatched or
                ' missing zone ID therefore goes to the catch and returns 0, with an error log
                ' instead of an audit entry.
                Dr = Me.Dt_ApwrSpda_C2.Select("ID_C2 = " & Dr_ZONA("ID_C2_LO"))(0)
                val = CSng(Dr("NUM_C2"))
                If val = 0 Then
                    SaveRegAudit("Rc/Rw/Rz", "Cálculo LO", "Valor de perda típico (Zonas)", "0", "Campo informado no formulário de cadastro e manutenção de zonas pode ter sido o 'Não aplicável', de valor 0!")
                End If
            ElseIf Type = "r4" Then
                Dr = Me.Dt_ApwrSpda_C12.Select("ID_C12 = " & Dr_ZONA("ID_C2_LO_VAL"))(0)
                val = CSng(Dr("NUM_C12"))
                If val = 0 Then
                    SaveRegAudit("Rc", "Cálculo LO", "Valor médios típicos de Lt, Lf e Lo (Zonas)", "0", "Tipo de perda L4: valores médios típicos de LT, LF e LO de valor 0!")
                End If
            Else
                ' Unlike the r1 and r4 branches, this branch does not audit a zero value.
                Dr = Me.Dt_ApwrSpda_C8.Select("ID_C8 = " & Dr_ZONA("ID_C2_LO_PUB"))(0)
                val = CSng(Dr("NUM_C8"))
            End If
            Return val
        Catch ex As System.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass,
                                                      "Calc_Lo", False, "", "ajuda@fornecedor.example", False)

            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Returns the current structure's ID_DENDES column directly as a number, with no table lookup.
    ''' A zero is audited and still returned.
    ''' </summary>
    Public Function Calc_Ng() As Double
        Try
            Dim NumDenDes As Double
            NumDenDes = CDbl(Dr_ESTRUT("ID_DENDES"))
            If NumDenDes = 0 Then
                SaveRegAudit("Rm/Ru/Rv/Rw/Rz", "Cálculo Ng", "Densidade de descargas (Estrutura)", "0", "Campo informado no formulário de cadastro e manutenção de estruturas pode ter sido de valor 0!")
            End If
            Return NumDenDes
        Catch ex As System.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass,
                                                     "Calc_Ng", False, "", "ajuda@fornecedor.example", False)

            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Combines the current structure's NUM_LARG and NUM_COMPR columns with fixed constants.
    ''' </summary>
    Public Function Calc_Am() As Double
        Try
            Dim NumLarg As Double = CDbl(Dr_ESTRUT("NUM_LARG"))
            Dim NumCompr As Double = CDbl(Dr_ESTRUT("NUM_COMPR"))
            ' Adds 1000 times the sum of the two dimensions to a fixed π·250000 term. For example,
            ' 10 and 20 give 30000 + 785398.16 = 815398.16.
            Dim NumAm As Double =
                (1000 * (NumLarg + NumCompr)) + (Math.PI * 250000)
            Return NumAm
        Catch ex As System.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass,
                                                     "Calc_Nm", False, "", "ajuda@fornecedor.example", False)

            Return 0
        End Try
    End Function

    ''' <summary>
    ''' The Ng and Am functions each catch their own errors and return 0, so a failure in either one
    ''' yields Nm = 0 instead of reaching this catch.
    ''' </summary>
    Public Function Calc_Nm() As Double
        Try
            Dim Ng As Double = Calc_Ng()
            Dim Am As Double = Calc_Am()
            ' Scales the product by 1e-6. Continuing the Am example, with Ng = 4: 4 × 815398.16 ×
            ' 0.000001 ≈ 3.26.
            Dim Nm As Double = Ng * Am * 0.000001
            Return Nm
        Catch ex As System.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass,
                                                     "Calc_Nm", False, "", "ajuda@fornecedor.example", False)

            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Branches on "dados", so any other Type means the power line. This is the reverse of
    ''' Calc_PSPD, which tests for "energia". The result is the neutral factor 1 when there is no
    ''' line row or when IDT_BLINDAGEM is not exactly "SIM" (the comparison is case-sensitive).
    ''' </summary>
    Public Function Calc_KS1(ByVal Type As String) As Double
        Try
            If Type = "dados" Then
                If Dr_LINHADADOS Is Nothing Then
                    Return 1
                Else
                    If Dr_LINHADADOS("IDT_BLINDAGEM").ToString() = "SIM" Then
                        ' Prefixing "0" makes empty or DBNull text parse as 0 instead of throwing,
                        ' and "5" becomes "05", which is 5. Double.Parse uses the current
                        ' culture's decimal separator. Text that still fails to parse ends in the
                        ' catch with 0.
                        Return Double.Parse("0" & Dr_LINHADADOS("NUM_WM1").ToString())
                    Else
                        Return 1
                    End If
                End If
            Else
                If Dr_LINHAENERGIA Is Nothing Then
                    Return 1
                Else
                    If Dr_LINHAENERGIA("IDT_BLINDAGEM").ToString() = "SIM" Then
                        Return Double.Parse("0" & Dr_LINHAENERGIA("NUM_WM1").ToString())
                    Else
                        Return 1
                    End If
                End If
            End If
        Catch ex As System.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass,
                                                     "Calc_KS1", False, "", "ajuda@fornecedor.example", False)

            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Mirrors Calc_KS1, but reads NUM_WM2 in place of NUM_WM1.
    ''' </summary>
    Public Function Calc_KS2(ByVal Type As String) As Double
        Try
            If Type = "dados" Then
                If Dr_LINHADADOS Is Nothing Then
                    Return 1
                Else
                    If Dr_LINHADADOS("IDT_BLINDAGEM").ToString() = "SIM" Then
                        Return Double.Parse("0" & Dr_LINHADADOS("NUM_WM2").ToString())
                    Else
                        Return 1
                    End If
                End If
            Else
                If Dr_LINHAENERGIA Is Nothing Then
                    Return 1
                Else
                    If Dr_LINHAENERGIA("IDT_BLINDAGEM").ToString() = "SIM" Then
                        Return Double.Parse("0" & Dr_LINHAENERGIA("NUM_WM2").ToString())
                    Else
                        Return 1
                    End If
                End If
            End If
        Catch ex As System.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass,
                                                      "Calc_KS2", False, "", "ajuda@fornecedor.example", False)

            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Reads ModSpda.Dt_ApwrSpda_B5 without loading it, so it depends on Calc_PMS having filled
    ''' that cache first. If the cache is Nothing, Select throws and the result is 0. Without a line
    ''' row, the lookup uses ID 0.
    ''' </summary>
    Public Function Calc_KS3(ByVal Type As String) As Decimal
        Try
            Dim Id_B5 As Integer
            If Type = "dados" Then
                If Dr_LINHADADOS IsNot Nothing Then
                    Id_B5 = CInt(Dr_LINHADADOS("ID_B5").ToString())
                End If
            Else
                If Dr_LINHAENERGIA IsNot Nothing Then
                    Id_B5 = CInt(Dr_LINHAENERGIA("ID_B5").ToString())
                End If
            End If
            Dim Dr() As DataRow
            Dim Ks3 As Decimal
            Dr = ModSpda.Dt_ApwrSpda_B5.Select("ID_B5 = " & Id_B5)
            If Dr.Count > 0 Then
                Ks3 = CDec(Dr(0)("KS3"))
            End If
            Return Ks3
        Catch ex As System.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass,
                                                      "Calc_KS3", False, "", "ajuda@fornecedor.example", False)

            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the reciprocal of the line's NUM_TENSAO, so 2.5 gives 0.4. A missing line row or a
    ''' zero value is audited and yields 0.
    ''' </summary>
    Public Function Calc_KS4(ByVal Type As String) As Decimal
        Try
            Dim Ks4 As Decimal
            If Type = "dados" Then
                If Dr_LINHADADOS IsNot Nothing Then
                    Ks4 = CDec(Dr_LINHADADOS("NUM_TENSAO").ToString())
                End If
                If Ks4 = 0 Then
                    SaveRegAudit("Rm", "Cálculo KS4", "Tensão suportável (Linhas de dados)", "0", "Campo informado no formulário de cadastro e manutenção de linhas de dados foi marcado e os valores de tensão foi de valor 0!")
                End If
            Else
                If Dr_LINHAENERGIA IsNot Nothing Then
                    Ks4 = CDec(Dr_LINHAENERGIA("NUM_TENSAO").ToString())
                End If
                If Ks4 = 0 Then
                    SaveRegAudit("Rm", "Cálculo KS4", "Tensão suportável (Linhas de energia)", "0", "Campo informado no formulário de cadastro e manutenção de linhas de energia foi marcado e os valores de tensão foi de valor 0!")
                End If
            End If
            ' The early return prevents a DivideByZeroException, which Decimal division throws on
            ' a zero divisor.
            If Ks4 = 0 Then Return 0
            Ks4 = 1 / Ks4
            Return Ks4
        Catch ex As System.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass,
                                                     "Calc_KS4", False, "", "ajuda@fornecedor.example", False)

            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Loads the B5 cache when it is Nothing or empty, then returns (Ks1·Ks2·Ks3·Ks4)². Type is
    ''' passed unchanged to the KS functions, which test for "dados", while the ID lookup here tests
    ''' for "energia". Only these two exact strings make both sides use the same line.
    ''' </summary>
    Public Function Calc_PMS(ByVal Type As String) As Decimal
        Try
            Dim Id_B5 As Integer

            ' This table is reloaded when Nothing or when it holds no rows, like the B3, B4, A2
            ' and A4 caches.
            If ModSpda.Dt_ApwrSpda_B5 Is Nothing OrElse ModSpda.Dt_ApwrSpda_B5.Rows.Count <= 0 Then
                ' A fresh table is created whenever the condition holds, replacing any empty
                ' cached instance before the fill.
                ModSpda.Dt_ApwrSpda_B5 = New DataTable()
                Dim da As New OleDbDataAdapter("Select * From APWRSPDA_B5", ConnApower_)
                da.Fill(ModSpda.Dt_ApwrSpda_B5)
            End If

            If Type = "energia" Then
                If Dr_LINHAENERGIA IsNot Nothing Then
                    Id_B5 = CInt(Dr_LINHAENERGIA("ID_B5"))
                End If
            Else
                If Dr_LINHADADOS IsNot Nothing Then
                    Id_B5 = CInt(Dr_LINHADADOS("ID_B5"))
                End If
            End If
            Dim Dr() As DataRow
            Dim Ks3 As Decimal

            Dr = ModSpda.Dt_ApwrSpda_B5.Select("ID_B5 = " & Id_B5)
            If Dr.Count > 0 Then
                Ks3 = CDec(Dr(0)("KS3"))
            End If

            Dim Ks1 As Decimal = Calc_KS1(Type)
            Dim Ks2 As Decimal = Calc_KS2(Type)
            Dim Ks3_Calc As Decimal = Calc_KS3(Type)
            Dim Ks4 As Decimal = Calc_KS4(Type)
            ' Math.Pow works on Double, so the Decimal product is widened and the result converted
            ' back to Decimal. For example, 1·1·0.2·0.4 = 0.08, and 0.08² = 0.0064. A missing line
            ' makes Ks4 0, so pMS becomes 0.
            Dim pMS As Decimal = Math.Pow((Ks1 * Ks2 * Ks3_Calc * Ks4), 2)
            Return pMS

        Catch ex As System.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass,
                                                     "Calc_PsPD", False, "", "ajuda@fornecedor.example", False)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Treats the power and data contributions as independent and returns one minus the product of
    ''' their complements. For example, 0.1·0.5 = 0.05 and 0.2·0.25 = 0.05 give 1 − 0.95·0.95 =
    ''' 0.0975.
    ''' </summary>
    Public Function Calc_Pm() As Double
        Try
            Dim PSPD_Energia As Double = Calc_PSPD("energia")
            Dim PSPD_Dados As Double = Calc_PSPD("dados")

            Dim LiP_PMS_ENERGIA As Double = CDbl(Calc_PMS("energia"))
            Dim LiP_PMS_DADOS As Double = CDbl(Calc_PMS("dados"))
            ' When both products are 0, Pm is 0. Each bracket term stays within 0 to 1 only if the
            ' looked-up factors do.
            Dim Pm As Double = 1 - ((1 - (PSPD_Energia * LiP_PMS_ENERGIA)) * (1 - (PSPD_Dados * LiP_PMS_DADOS)))
            Return Pm
        Catch ex As System.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass,
                                                     "Calc_Nm", False, "", "ajuda@fornecedor.example", False)

            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns 40 times the line's NUM_COMPRLINHA, so 500 gives 20000. A missing line row or a zero
    ''' length is audited, and the resulting 0 is still returned.
    ''' </summary>
    Public Function Calc_Al(ByVal Type As String) As Double
        Try
            Dim Comprlinha As Double
            Dim Al As Double
            If Type = "energia" Then
                If Dr_LINHAENERGIA IsNot Nothing Then
                    ' The column value is assigned to Double implicitly, so a DBNull throws and
                    ' the function returns 0 through the catch.
                    Comprlinha = Dr_LINHAENERGIA("NUM_COMPRLINHA")
                End If
                If Comprlinha = 0 Then
                    SaveRegAudit("Ru/Rv/Rw/Rz", "Cálculo Al", "Comprimento linha de energia (Linha de energia)", "0", "Campo informado no formulário de cadastro e manutenção de linhas de energia 'Comprimento' foi de valor 0!")
                End If
            Else
                If Dr_LINHADADOS IsNot Nothing Then
                    Comprlinha = Dr_LINHADADOS("NUM_COMPRLINHA")
                End If
                If Comprlinha = 0 Then
                    SaveRegAudit("Ru/Rv/Rw/Rz", "Cálculo Al", "Comprimento linha de dados (Linha de dados)", "0", "Campo informado no formulário de cadastro e manutenção de linhas de dados 'Comprimento' foi de valor 0!")
                End If
            End If
            Al = 40 * Comprlinha
            Return Al
        Catch ex As System.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass,
                                                     "Calc_Al", False, "", "ajuda@fornecedor.example", False)

            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Follows the same load-then-lookup pattern as Calc_PSPD, but on the A2 table and its NUM_A2
    ''' column. It writes no audit entry for zero.
    ''' </summary>
    Public Function Calc_CI(ByVal Type As String) As Double
        Try
            Dim Dr() As DataRow
            Dim Fl_New As Boolean = False
            Dim Id_ApwrSpda_A2 As Double
            Dim cI As Double
            If ModSpda.Dt_ApwrSpda_A2 Is Nothing Then
                Fl_New = True
                ModSpda.Dt_ApwrSpda_A2 = New DataTable()
            Else
                If ModSpda.Dt_ApwrSpda_A2.Rows.Count <= 0 Then Fl_New = True
            End If

            If Fl_New Then
                Dim da As New OleDbDataAdapter("Select * From ApwrSpda_A2", ConnApower_)
                da.Fill(ModSpda.Dt_ApwrSpda_A2)
                da = Nothing
            End If
            If Type = "energia" Then
                If Dr_LINHAENERGIA IsNot Nothing Then
                    Id_ApwrSpda_A2 = CDbl(Dr_LINHAENERGIA("ID_A2"))
                End If
            Else
                If Dr_LINHADADOS IsNot Nothing Then
                    Id_ApwrSpda_A2 = CDbl(Dr_LINHADADOS("ID_A2"))
                End If
            End If

            ' The ID is held as Double and concatenated into the filter text, so 2 becomes "ID_A2
            ' = 2". Without a line row, the lookup searches for ID 0.
            Dr = ModSpda.Dt_ApwrSpda_A2.Select("ID_A2 = " & Id_ApwrSpda_A2)

            If Dr.Count > 0 Then
                cI = CDbl(Dr(0)("NUM_A2"))
            End If

            Return cI
        Catch ex As System.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass,
                                                     "Calc_CI", False, "", "ajuda@fornecedor.example", False)

            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Mirrors Calc_CI exactly, using the A4 table, the ID_A4 column and the NUM_A4 value.
    ''' </summary>
    Public Function Calc_CE(ByVal Type As String) As Double
        Try
            Dim Dr() As DataRow
            Dim Fl_New As Boolean = False
            Dim Id_ApwrSpda_A4 As Double
            Dim cE As Double
            If ModSpda.Dt_ApwrSpda_A4 Is Nothing Then
                Fl_New = True
                ModSpda.Dt_ApwrSpda_A4 = New DataTable()
            Else
                If ModSpda.Dt_ApwrSpda_A4.Rows.Count <= 0 Then Fl_New = True
            End If

            If Fl_New Then
                Dim da As New OleDbDataAdapter("Select * From ApwrSpda_A4", ConnApower_)
                da.Fill(ModSpda.Dt_ApwrSpda_A4)
                da = Nothing
            End If
            If Type = "energia" Then
                If Dr_LINHAENERGIA IsNot Nothing Then
                    Id_ApwrSpda_A4 = CDbl(Dr_LINHAENERGIA("ID_A4"))
                End If
            Else
                If Dr_LINHADADOS IsNot Nothing Then
                    Id_ApwrSpda_A4 = CDbl(Dr_LINHADADOS("ID_A4"))
                End If
            End If

            Dr = ModSpda.Dt_ApwrSpda_A4.Select("ID_A4 = " & Id_ApwrSpda_A4)

            If Dr.Count > 0 Then
                cE = CDbl(Dr(0)("NUM_A4"))
            End If

            Return cE
        Catch ex As System.Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass,
                                                     "Calc_CE", False, "", "ajuda@fornecedor.example", False)

            Return 0
        End Try
    End Function

#End Region

End Class
