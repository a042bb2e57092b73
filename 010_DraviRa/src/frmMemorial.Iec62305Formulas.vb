' Computes factors of the IEC 62305-2 lightning risk assessment: event counts, protection
' probabilities and loss values for the structure, zone and lines held in the form-level rows
' Dr_ESTRUT, Dr_ESTRUTADJ, Dr_ZONA, Dr_LINHAENERGIA and Dr_LINHADADOS. Coefficients come from
' lookup tables cached in shared DataTables. Some are filled on first use through an OLE DB
' adapter on ConnApower_, and others must already be filled. Composite methods such as Calc_NL,
' Calc_Pu, Calc_Pz, Calc_RB and Calc_RC multiply the results of simpler ones, so a zero in any
' factor zeroes the product. A Type of "energia" selects the power-line row and any other value
' selects the data-line row. Most methods catch their own exceptions, log them and return 0, and
' some also write an audit entry through SaveRegAudit when a looked-up factor is zero.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Galravan.CadSolution.Table
Imports Galravan.Library.Log
Imports AutoCAD_Utils.DrawingCAD
Imports Component_Library
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel
Imports Microsoft.SqlServer
Imports Microsoft.VisualBasic.CompilerServices
Imports PadraoCAEModulos.Classes_Compartilhadas
Imports Galravan.Library.Component.VB

Partial Public Class frmMemorial
    Inherits Form


#Region "IEC 62305-2-2017"

#Region "Componentes de cálculos"

#Region "Parte 01"

#Region "FORMULA - A.4   Fator de tipo de construção Ct"
    ''' <summary>
    ''' Returns NUM_A3 from the A3 table for the row whose ID_A3 matches the chosen line, or 0 when
    ''' there is no match.
    ''' </summary>
    Public Function Calc_Ct(ByVal Type As String) As Double
        Dim dblCalc_Ct As Double

        Dim Dr() As DataRow
        Dim Id As Double
        Try
            ' The A3 table is cached in ModSpda and read from the database only while the
            ' reference is Nothing. An empty table that already exists is not reloaded, unlike the
            ' B7 and B8 loaders below.
            If ModSpda.Dt_ApwrSpda_A3 Is Nothing Then
                ModSpda.Dt_ApwrSpda_A3 = New DataTable
                Dim Da As New OleDb.OleDbDataAdapter("Select * From APWRSPDA_A3", ConnApower_)
                Da.Fill(ModSpda.Dt_ApwrSpda_A3)
                Da = Nothing
            End If

            ' "energia" reads the power-line row, and every other Type reads the data-line row. If
            ' that row is Nothing, Id stays 0 and the filter becomes "ID_A3 = 0".
            If Type = "energia" Then
                If Not Dr_LINHAENERGIA Is Nothing Then
                    Id = Dr_LINHAENERGIA.Item("ID_A3")
                End If
            Else
                If Not Dr_LINHADADOS Is Nothing Then
                    Id = Dr_LINHADADOS.Item("ID_A3")
                End If
            End If

            ' Select returns an array, so a missing ID gives Count 0 and the result stays 0
            ' without an exception.
            Dr = ModSpda.Dt_ApwrSpda_A3.Select("ID_A3 = " & Id)
            If Dr.Count > 0 Then
                dblCalc_Ct = Dr(0).Item("NUM_A3")
            End If

            Calc_Ct = dblCalc_Ct
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Ct", False, "", "suporte@empresa.example", False)
            Calc_Ct = 0
        End Try
    End Function

#End Region

#Region "FORMULA A.1   15 Número anual de perdas de vidas humanas devido aos danos físicos Nm"
    ''' <summary>
    ''' Multiplies the flash density, the area from Calc_Al and the CI, CE and Ct factors of the
    ''' chosen line into an annual count.
    ''' </summary>
    Public Function Calc_NL(ByVal Type As String) As Double
        Try

            Dim Ng_ As Double = Calc_Ng()
            Dim Ad_ As Double = Calc_Al(Type)
            Dim Ci_ As Double = Calc_CI(Type)
            Dim Ce_ As Double = Calc_CE(Type)
            Dim CT_ As Double = Calc_Ct(Type)

            ' Example: Ng 4, Al 4000, CI 1, CE 0.5 and Ct 1 give 4 × 4000 × 1 × 0.5 × 1 × 0.000001
            ' = 0.008.
            Dim Nm As Double = Ng_ * Ad_ * Ci_ * Ce_ * CT_ * 0.000001

            Calc_NL = Nm

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Nm", False, "", "suporte@empresa.example", False)

            Calc_NL = 0

        End Try
    End Function

#End Region

#Region "FORMULA A.1.1    15 Número anual de perdas de vidas humanas devido aos danos físicos Nm"
    ''' <summary>
    ''' Same product as Calc_NL, returned 100 times larger.
    ''' </summary>
    Public Function Calc_NL_Rz(ByVal Type As String) As Double
        Try

            Dim Ng_ As Double = Calc_Ng()
            Dim Ad_ As Double = Calc_Al(Type)
            Dim Ci_ As Double = Calc_CI(Type)
            Dim Ce_ As Double = Calc_CE(Type)
            Dim CT_ As Double = Calc_Ct(Type)

            Dim NmRz As Double = Ng_ * Ad_ * Ci_ * Ce_ * CT_ * 0.000001
            ' Example: a product of 0.008 becomes 0.8 here.
            NmRz = NmRz * 100

            Calc_NL_Rz = NmRz

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Nm", False, "", "suporte@empresa.example", False)

            Calc_NL_Rz = 0

        End Try
    End Function

#End Region

#Region "FORMULA - A.1 EXCEL"
    ''' <summary>
    ''' Builds a collection area from the adjacent structure's width, length and height. It returns
    ''' 0 when the IDT_ADJA field of the structure is an empty string.
    ''' </summary>
    Public Function Calc_Adj() As Double
        Dim dblCalc_Adj As Double
        Dim ab, b, h As Double

        Try
            ' ToString turns a DBNull field into "", so a null IDT_ADJA also returns 0. If
            ' Dr_ESTRUTADJ is Nothing on the other branch, the exception path returns 0.
            If Dr_ESTRUT("IDT_ADJA").ToString = "" Then
                Return 0
            Else
                ab = Dr_ESTRUTADJ("NUM_LARGADJ")
                b = Dr_ESTRUTADJ("NUM_COMPRADJ")
                h = Dr_ESTRUTADJ("NUM_ALTADJ")
                ' Rectangle plus a band of width 3h around it plus a circle of radius 3h. Example:
                ' width 10, length 20 and height 5 give 200 + 2 × 15 × 30 + π × 225 ≈ 1806.86.
                dblCalc_Adj = ab * b + 2 * (3 * h) * (ab + b) + Math.PI * ((3 * h) ^ 2)

                ' A zero area is still returned, but it is first recorded in the audit so that
                ' zero dimensions can be traced.
                If dblCalc_Adj = 0 Then
                    SaveRegAudit("Ru/Rv/Rw", "Cálculo Adj", "Estruturas adjacentes (Estrutura)", "0", "Campos Largura/comprimento/Altura da estrutura adjacente podem terem sidos de valores 0!")
                End If

                Return dblCalc_Adj
            End If

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Adj", False, "", "suporte@empresa.example", False)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns NUM_CD from the A1 table row named by ID_A1 of the adjacent structure. It returns 0
    ''' unless IDT_ADJA is "SIM" and Dr_ESTRUTADJ is set.
    ''' </summary>
    Public Function Calc_Cdj() As Double
        Dim dblCalc_Cdj As Double

        Dim Dr As DataRow
        Dim Id As Integer
        Try
            If Dr_ESTRUT("IDT_ADJA") <> "SIM" Then
                Return 0
            End If

            If Dr_ESTRUTADJ Is Nothing Then
                Return 0
            End If

            Id = Dr_ESTRUTADJ("ID_A1")

            ' Dt_ApwrSpda_A1 is not loaded here and must already be filled. Indexing (0) on an
            ' empty result throws, and the handler then returns 0.
            Dr = ModSpda.Dt_ApwrSpda_A1.Select("ID_A1 = " & Id)(0)

            dblCalc_Cdj = Dr("NUM_CD")

            Return dblCalc_Cdj

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Cdj", False, "", "suporte@empresa.example", False)
            Return 0
        End Try
    End Function

#End Region

#Region "FORMULA A.3   15 Número anual de perdas de vidas humanas devido aos danos físicos Nm"
    ''' <summary>
    ''' Annual count for the adjacent structure. It uses the adjacent area only when the chosen line
    ''' is marked IDT_ADJ = "SIM", otherwise Ad_ is 0 and so is the result.
    ''' </summary>
    Public Function Calc_NDJ(ByVal Type As String) As Double
        Try
            Dim Ad_ As Double

            If Type = "energia" Then
                If Not Dr_LINHAENERGIA Is Nothing Then

                    ' The line row decides whether Calc_Adj is called at all. Calc_Adj and
                    ' Calc_Cdj then check the structure row separately.
                    If Dr_LINHAENERGIA.Item("IDT_ADJ") = "SIM" Then
                        Ad_ = Calc_Adj()
                    Else
                        Ad_ = 0
                    End If
                Else
                    Ad_ = 0
                End If
            Else
                If Not Dr_LINHADADOS Is Nothing Then

                    If Dr_LINHADADOS.Item("IDT_ADJ") = "SIM" Then
                        Ad_ = Calc_Adj()
                    Else
                        Ad_ = 0
                    End If
                Else
                    Ad_ = 0
                End If
            End If

            Dim Ng_ As Double = Calc_Ng()
            Dim CDJ_ As Double = Calc_Cdj()
            Dim CT_ As Double = Calc_Ct(Type)

            ' Example: Ng 4, Ad 1806.86, Cdj 0.5 and Ct 1 give 4 × 1806.86 × 0.5 × 1 × 0.000001 ≈
            ' 0.0036.
            Dim Nm As Double = Ng_ * Ad_ * CDJ_ * CT_ * 0.000001

            Calc_NDJ = Nm

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Nm", False, "", "suporte@empresa.example", False)

            Calc_NDJ = 0

        End Try

    End Function

#End Region

#Region "FORMULA B.1.1 Fator de proteção Ptu"
    ''' <summary>
    ''' Reads PTU from the B6 table row named by ID_B6 of the current zone. The value is returned
    ''' after the Try, so the handler's 0 also reaches the caller.
    ''' </summary>
    Public Function Calc_Ptu() As Double
        Dim dblCalc_Ptu As Double

        Dim Dr As DataRow
        Dim Id As Double
        Try
            Id = Dr_ZONA.Item("ID_B6")

            ' Dt_ApwrSpda_B6 is used as already filled. A missing ID or a Nothing zone row throws,
            ' and the result becomes 0.
            Dr = Dt_ApwrSpda_B6.Select("ID_B6 = " & Id)(0)

            dblCalc_Ptu = Dr.Item("PTU")

            ' A zero PTU is kept and returned, and an audit entry explains its likely cause in the
            ' zone form.
            If dblCalc_Ptu = 0 Then
                SaveRegAudit("Ru", "Cálculo Ptu", "Proteção contra choque (Zonas)", "0", "Campo informado no formulário de cadastro e manutenção de zonas 'Proteção contra choque' pode ter sido o 'Restrições físicas' de valor 0!")
            End If

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Ptu", False, "", "suporte@empresa.example", False)
            dblCalc_Ptu = 0
        End Try

        Return dblCalc_Ptu

    End Function
#End Region

#Region "FORMULA B.1.2  Fator de proteção contra choque Peb"
    ''' <summary>
    ''' Returns NUM_PEB from the B7 table for the structure's selected protective-device entry. For
    ''' entries whose DES_NP contains "NOTA", it uses a number typed in the structure row instead.
    ''' </summary>
    Public Function Calc_Peb() As Double
        Dim dblCalc_Peb As Double

        Dim Dr As DataRow
        Dim Id As Double
        Dim vDecPeb As Decimal
        Dim EhFirst As Boolean = False
        Try

            ' EhFirst forces a load both when the cached table is Nothing and when it exists with
            ' no rows, so an empty cache is refilled.
            If ModSpda.Dt_ApwrSpda_B7 Is Nothing Then
                EhFirst = True
                ModSpda.Dt_ApwrSpda_B7 = New DataTable
            Else
                If ModSpda.Dt_ApwrSpda_B7.Rows.Count <= 0 Then
                    EhFirst = True
                End If
            End If

            If EhFirst Then
                Dim Da As New OleDb.OleDbDataAdapter("Select * From ApwrSpda_B7", ConnApower_)
                Da.Fill(ModSpda.Dt_ApwrSpda_B7)
                Da = Nothing
            End If

            ' During a recalculation, ID_DPS_REC is used when it is not empty, otherwise ID_DPS.
            ' Outside recalculation only ID_DPS is used.
            If mVar_EhRecalculo Then
                If Dr_ESTRUT("ID_DPS_REC").ToString <> "" Then
                    Id = Dr_ESTRUT.Item("ID_DPS_REC")

                Else
                    Id = Dr_ESTRUT.Item("ID_DPS")
                End If
            Else
                Id = Dr_ESTRUT.Item("ID_DPS")
            End If

            Dr = ModSpda.Dt_ApwrSpda_B7.Select("ID_B7 = " & Id)(0)

            ' For note entries the value comes from DES_R4_REC when EhRecalculo is set, or from
            ' NUM_DPSNOTA4 otherwise. A non-numeric value leaves vDecPeb at 0.
            If Dr("DES_NP").ToString.Contains("NOTA") Then
                'Se for nota pega do campo obsevações NUM_DPSNOTA4
                If EhRecalculo Then
                    If IsNumeric(Dr_ESTRUT("DES_R4_REC")) Then
                        vDecPeb = Dr_ESTRUT("DES_R4_REC")
                    End If
                Else
                    If IsNumeric(Dr_ESTRUT("NUM_DPSNOTA4")) Then
                        vDecPeb = Dr_ESTRUT("NUM_DPSNOTA4")
                    End If
                End If
            Else
                vDecPeb = Dr.Item("NUM_PEB")
            End If

            ' vDecPeb starts at 0, so every branch that assigns nothing returns 0.
            dblCalc_Peb = Convert.ToDouble(vDecPeb)

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Peb", False, "", "suporte@empresa.example", False)
            dblCalc_Peb = 0
        End Try

        Return dblCalc_Peb

    End Function
#End Region

#Region "FORMULA B.1.3   Fator de proteção de perdas patrimoniais provenientes de descargas diretas no solo ou próximas a Pld."
    ''' <summary>
    ''' Looks up a value in the B8 table whose column is chosen by the line's voltage. The row is
    ''' chosen by ID_B8 of the power or data line.
    ''' </summary>
    Public Function Calc_Pld(ByVal Type As String) As Double
        Dim dblCalc_Pld As Double

        Dim Dr() As DataRow
        Dim Id As Double, Num_Nivel_KV As String, Num_Nivel_KV_UNFORMATED As Double
        Dim EhFirst As Boolean = False
        Try

            ' Same lazy fill as Calc_Peb: the table is reloaded when it is Nothing or has no rows.
            If ModSpda.Dt_ApwrSpda_B8 Is Nothing Then
                EhFirst = True
                ModSpda.Dt_ApwrSpda_B8 = New DataTable
            Else
                If ModSpda.Dt_ApwrSpda_B8.Rows.Count <= 0 Then
                    EhFirst = True
                End If
            End If

            If EhFirst Then
                Dim Da As New OleDb.OleDbDataAdapter("Select * From ApwrSpda_B8", ConnApower_)
                Da.Fill(ModSpda.Dt_ApwrSpda_B8)
                Da = Nothing
            End If

            If Type = "energia" Then
                If Not Dr_LINHAENERGIA Is Nothing Then
                    Id = Dr_LINHAENERGIA.Item("ID_B8")
                End If
                If Not Dr_LINHAENERGIA Is Nothing Then
                    Num_Nivel_KV_UNFORMATED = Dr_LINHAENERGIA.Item("NUM_TENSAO")
                End If
            Else
                If Not Dr_LINHADADOS Is Nothing Then
                    Id = Dr_LINHADADOS.Item("ID_B8")
                End If

                If Not Dr_LINHADADOS Is Nothing Then
                    Num_Nivel_KV_UNFORMATED = Dr_LINHADADOS.Item("NUM_TENSAO")
                End If
            End If
            Dr = ModSpda.Dt_ApwrSpda_B8.Select("ID_B8 = " & Id)
            ' Separators and spaces are stripped from the voltage text to build a column suffix.
            ' Example: 1.5 prints as "1.5" or "1,5" and gives NUM_TUK15, and 4 gives NUM_TUK4.
            Num_Nivel_KV = Num_Nivel_KV_UNFORMATED.ToString.Replace(",", "").Replace(".", "").Replace(" ", "").Trim
            If Dr.Count > 0 Then

                ' If no column carries that suffix, for example NUM_TUK0 when the line row is
                ' Nothing, Item throws and the handler returns 0.
                dblCalc_Pld = Dr(0).Item("NUM_TUK" & Num_Nivel_KV)
            End If

            Calc_Pld = dblCalc_Pld

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Pld", False, "", "suporte@empresa.example", False)
            Calc_Pld = 0
        End Try
    End Function

#End Region

#Region "FORMULA B.1.4    Fator associado a blindagem, aterramento, isolação Pu"

    ''' <summary>
    ''' Product of the zone's PTU, the device's PEB, the line's Pld and Calc_Cld for the same Type.
    ''' Any zero factor makes Pu zero.
    ''' </summary>
    Public Function Calc_Pu(ByVal type As String) As Double
        Dim Pu As Double
        Try

            Dim Ptu_ = Calc_Ptu()
            Dim Peb_ = Calc_Peb()
            Dim Pld_ = Calc_Pld(type)
            Dim CLd_ = Calc_Cld(type)

            Pu = Ptu_ * Peb_ * Pld_ * CLd_

            Return Pu

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Pu", False, "", "suporte@empresa.example", False)
            Return 0
        End Try
    End Function

#End Region

#Region "TABELA B.6 EXCEL-ZONAS"

#Region "FATOR PTU INADEQUADO"

#End Region

#Region "Tensão suportável ao impulso Uw(Kv)"

#End Region

#End Region

#Region "B.1.5.1"

    ''' <summary>
    ''' Reads the B9 value in a column named after the line voltage. Row ID_B9 = 1 serves power
    ''' lines and row 2 serves data lines.
    ''' </summary>
    Public Function Calc_Pli(ByVal Type As String) As Double

        Dim Dr() As DataRow
        Dim tensao_ As Double
        Dim tensao As String
        Dim dblCalc_Pli As Double
        Try

            If Type = "energia" Then
                If Not Dr_LINHAENERGIA Is Nothing Then

                    tensao_ = Dr_LINHAENERGIA.Item("NUM_TENSAO")
                End If
                ' The row is fixed by Type and does not depend on the line row. Only the voltage
                ' comes from the line.
                Dr = Dt_ApwrSpda_B9.Select("ID_B9 = 1")
            Else
                If Not Dr_LINHADADOS Is Nothing Then

                    tensao_ = Dr_LINHADADOS.Item("NUM_TENSAO")
                End If
                Dr = Dt_ApwrSpda_B9.Select("ID_B9 = 2")
            End If

            tensao = tensao_.ToString.Replace(",", "").Replace(".", "").Replace(" ", "").Trim

            ' A zero voltage, including the case where the line row is Nothing, skips the lookup
            ' and returns 0. Example: voltage 2.5 reads column NUM_UW25.
            If Dr.Count > 0 And tensao <> "0" Then
                dblCalc_Pli = Dr(0).Item("NUM_UW" & tensao)
            End If

            Calc_Pli = dblCalc_Pli

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Pli", False, "", "suporte@empresa.example", False)

            Calc_Pli = 0
        End Try

    End Function

#End Region

#Region "TABELA B.4.1 EXCEL-LINHAS DE ENERGIA"

    ''' <summary>
    ''' Returns NUM_CLI from the B4 table row named by ID_B4 of the chosen line. Both Type branches
    ''' do the same lookup on different rows.
    ''' </summary>
    Public Function Calc_Cli(ByVal Type As String) As Double
        Dim dblCalc_Cli As Double

        Dim Dr() As DataRow
        Dim Id As Integer
        Try

            If Type = "energia" Then

                If Not Dr_LINHAENERGIA Is Nothing Then
                    Id = Dr_LINHAENERGIA.Item("ID_B4")
                End If

                ' ModSpda.Dt_ApwrSpda_B4 is not filled here. A missing row leaves the result at 0,
                ' while a Nothing table throws into the handler.
                Dr = ModSpda.Dt_ApwrSpda_B4.Select("ID_B4 = " & Id)

                If Dr.Count > 0 Then

                    dblCalc_Cli = Dr(0).Item("NUM_CLI")
                End If
            Else
                If Not Dr_LINHADADOS Is Nothing Then
                    Id = Dr_LINHADADOS.Item("ID_B4")
                End If

                Dr = ModSpda.Dt_ApwrSpda_B4.Select("ID_B4 = " & Id)

                If Dr.Count > 0 Then

                    dblCalc_Cli = Dr(0).Item("NUM_CLI")
                End If

            End If

            ' A zero is logged as an audit entry and still returned.
            If dblCalc_Cli = 0 Then
                SaveRegAudit("Rz", "Cálculo Cli", "Blindagem, aterramento, isolação (Linhas Energia/Dados)", "0", "Campo informado no formulário de cadastro e manutenção de linhas de energia/Dados foi de valor 0. Consultar a tabela no botão de ajuda do formulário!")
            End If

            Calc_Cli = dblCalc_Cli

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Cli", False, "", "suporte@empresa.example", False)
            Calc_Cli = 0
        End Try
    End Function

#End Region

#End Region

#Region "Parte 02"

#Region "B.1.6"
    ''' <summary>
    ''' Product of Calc_PSPD, Calc_Pli and Calc_Cli for the same line Type.
    ''' </summary>
    Public Function Calc_Pz(ByVal Type As String) As Double
        Try

            Dim PSPD_ As Double = Calc_PSPD(Type)
            Dim Pli_ As Double = Calc_Pli(Type)
            Dim Cli_ As Double = Calc_Cli(Type)

            Dim Nm As Double = PSPD_ * Pli_ * Cli_

            Calc_Pz = Nm

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Nm", False, "", "suporte@empresa.example", False)

            Calc_Pz = 0

        End Try
    End Function

#End Region

#Region "FORMULA B.1.7 e B.1.8 Lz e Lw"
    ''' <summary>
    ''' Calc_Lz and Calc_Lw both return the same Calc_Lc_Lm_Lw_Lz value, built from LO("r1") and the
    ''' zone time factor.
    ''' </summary>
    Public Function Calc_Lz() As Double
        Calc_Lz = Calc_Lc_Lm_Lw_Lz()
    End Function
    Public Function Calc_Lw() As Double
        Calc_Lw = Calc_Lc_Lm_Lw_Lz()
    End Function
#End Region

#Region "FORMULA B.1.9 e B.1.10"
    ''' <summary>
    ''' Product of Calc_PSPD, Calc_Pld and Calc_Cld for the same line Type. It is Calc_Pw's
    ''' counterpart to Calc_Pz, with Pld in place of Pli and Cld in place of Cli.
    ''' </summary>
    Public Function Calc_Pw(ByVal Type As String) As Double

        Try
            Dim PSPD_ As Double = Calc_PSPD(Type)
            Dim Pld_ As Double = Calc_Pld(Type)
            Dim CLd_ As Double = Calc_Cld(Type)

            Dim Nm As Double = PSPD_ * Pld_ * CLd_

            Calc_Pw = Nm

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Pw", False, "", "suporte@empresa.example", False)

            Calc_Pw = 0

        End Try

    End Function
#End Region

#End Region

#Region "Parte 03-Linha de Serviço"

#Region "B.2.1"
    ''' <summary>
    ''' Product of the count from Calc_ND, the probability from Calc_PB and the loss Calc_LB gives
    ''' for TypeR.
    ''' </summary>
    Public Function Calc_RB(ByVal TypeR As String) As Double
        Dim RB, ND_, Pb_, LB_ As Double
        RB = 0
        ND_ = 0
        Pb_ = 0
        LB_ = 0
        Try

            ND_ = Calc_ND()
            Pb_ = Calc_PB()

            LB_ = Calc_LB(TypeR)

            RB = ND_ * Pb_ * LB_

            Calc_RB = RB

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_RB", False, "", "suporte@empresa.example", False)

            Calc_RB = 0

        End Try
    End Function

#End Region

    'R2 Funçã de risco
    Public Function Calc_RB_R2() As Double

        ' Same product as Calc_RB, but the loss term comes from Calc_LB_R2 and takes no TypeR
        ' argument.
        Dim RB, ND_, Pb_, LB_ As Double
        RB = 0
        ND_ = 0
        Pb_ = 0
        LB_ = 0
        Try

            ND_ = Calc_ND()
            Pb_ = Calc_PB()

            LB_ = Calc_LB_R2()

            RB = ND_ * Pb_ * LB_

            Calc_RB_R2 = RB

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_RB", False, "", "suporte@empresa.example", False)

            Calc_RB_R2 = 0

        End Try
    End Function

    'R3 Funçã de risco

    Public Function Calc_RB_R3() As Double

        ' Same product as Calc_RB, with the loss term taken from Calc_LB_R3.
        Dim RB, ND_, Pb_, LB_ As Double
        RB = 0
        ND_ = 0
        Pb_ = 0
        LB_ = 0
        Try

            ND_ = Calc_ND()
            Pb_ = Calc_PB()

            LB_ = Calc_LB_R3()

            RB = ND_ * Pb_ * LB_

            Calc_RB_R3 = RB

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_RB", False, "", "suporte@empresa.example", False)

            Calc_RB_R3 = 0

        End Try
    End Function

#Region "B.2.2"
    ''' <summary>
    ''' Returns Calc_LB(TypeR) unchanged, so Lv always equals Lb for the same TypeR.
    ''' </summary>
    Public Function Calc_Lv(ByVal TypeR As String) As Double

        Try

            Dim Lb_ As Double = Calc_LB(TypeR)

            Calc_Lv = Lb_

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Lv", False, "", "suporte@empresa.example", False)

            Calc_Lv = 0

        End Try
    End Function

#End Region

#Region "B.2.4"
    ''' <summary>
    ''' Peb × Pld × Cld for the chosen line. It is the same product as Calc_Pu without the zone's
    ''' PTU factor.
    ''' </summary>
    Public Function Calc_Pv(ByVal type As String) As Double
        Try

            Dim Peb_ = Calc_Peb()
            Dim Pld_ = Calc_Pld(type)
            Dim CLd_ = Calc_Cld(type)

            Dim Pult = Peb_ * Pld_ * CLd_

            Calc_Pv = Pult

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Pv", False, "", "suporte@empresa.example", False)

            Calc_Pv = 0

        End Try
    End Function

#End Region

#End Region

#Region "PARTE 04-Calculo de Lc Lm Lw Lz"

#Region "B.3.1"

    ''' <summary>
    ''' Scales LO for risk "r1" by the share Nz / nt and by the time ratio Tz / 8760.
    ''' </summary>
    Public Function Calc_Lc_Lm_Lw_Lz() As Double

        Try
            ' LO is held as Single here but as Double in the R2 variant, so it carries single
            ' precision into the product.
            Dim LO_ As Single = Calc_LO("r1")
            Dim Nz_ As Double = Calc_Nz()
            Dim nt_ As Double = Calc_Nt()
            Dim Tz_ As Double = Calc_Tz()

            ' A zero nt returns 0 rather than letting the Double division yield Infinity or NaN.
            If nt_ = 0 Then
                Return 0
            End If

            ' Example: LO 0.1, Nz 20, nt 100 and Tz 4380 give 0.1 × 0.2 × 0.5 = 0.01.
            Return LO_ * (Nz_ / nt_) * (Tz_ / 8760)

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Lc_Lm_Lw_Lz", False, "", "suporte@empresa.example", False)

            Return 0
        End Try
    End Function

#End Region

    'R2 Funçã de risco R2

    Public Function Calc_Lc_Lm_Lw_Lz_R2() As Double

        Try
            ' Uses LO for "r2" with the same nt = 0 guard as the R1 variant, and has no Tz term.
            Dim LO_ As Double = Calc_LO("r2")
            Dim Nz_ As Double = Calc_Nz()
            Dim nt_ As Double = Calc_Nt()


            If nt_ = 0 Then
                Return 0
            End If

            'removido tempo de exposição C.3.2
            ' Example: LO 0.1, Nz 20 and nt 100 give 0.02, the same ratio as the R1 variant but
            ' without the hours factor.
            Return LO_ * (Nz_ / nt_)

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_Lc_Lm_Lw_Lz_R2", False, "", "suporte@empresa.example", False)

            Return 0
        End Try
    End Function

#End Region
#End Region

#Region "PARTE 05-Calculo de RC"

    ''' <summary>
    ''' Combines the device probabilities of the power and data lines into one factor, then
    ''' multiplies it by Calc_ND and Calc_Lc_Lm_Lw_Lz.
    ''' </summary>
    Function Calc_RC() As Double

        Dim Rc_ As Double = 0
        Dim ND_ As Double = 0
        Dim Lc_Lm_Lw_Lz_ As Double = 0

        Try
            ND_ = Calc_ND()

            Dim PSPDE_ As Double = Calc_PSPD("energia")
            Dim PSPDD_ As Double = Calc_PSPD("dados")

            ' Each PSPD is paired with the Calc_Cld value of the same Type, power with "energia"
            ' and data with "dados".
            Dim CLd_ As Double = Calc_Cld("energia")
            Dim CLi_ As Double = Calc_Cld("dados")

            ' One minus the product of the two complements. Example: 0.05 × 1 for power and 0.02 ×
            ' 1 for data give 1 − 0.95 × 0.98 = 0.069.
            Dim fator_ As Double = 1 - ((1 - PSPDE_ * CLd_) * (1 - PSPDD_ * CLi_))

            Lc_Lm_Lw_Lz_ = Calc_Lc_Lm_Lw_Lz()

            ' Example: ND 0.01, factor 0.069 and L 0.01 give Rc = 0.0000069.
            Rc_ = ND_ * fator_ * Lc_Lm_Lw_Lz_

            Calc_RC = Rc_

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_RC", False, "", "suporte@empresa.example", False)

            Calc_RC = 0

        End Try
    End Function

#End Region

#End Region

End Class
