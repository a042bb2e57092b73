' Computes lightning-risk components for the memorial form and handles the audit, save and print
' steps around them. Each Calc_R* method multiplies a frequency, a probability and a loss factor
' taken from sibling calc methods of the same partial class, and sums separate "energia" and
' "dados" line terms where two lines apply. Any exception inside a calc is logged and turned into
' 0. Audit rows go into the in-memory DtAuditoria table, and the four risk descriptions are
' written to APWRSPDA_ESTRUT for mVar_Id_Estrut. Printing either opens the report form modally or
' writes a head/body text layout to Layout1.txt and closes the form.
Imports Galravan.Library.Log
Imports Galravan.Library.Component
Imports System.IO
Partial Public Class frmMemorial
    Inherits System.Windows.Forms.Form

#Region "Metodos de cálculos"

    ''' <summary>
    ''' Calc_RC_R2 returns ND·Z·L. Z combines the two lines as independent events, Z = 1 − (1 −
    ''' PSPD_EN·Cld_EN)(1 − PSPD_AT·Cld_AT), and L is the R2 loss from Calc_Lc_Lm_Lw_Lz_R2.
    ''' </summary>
    Public Function Calc_RC_R2() As Double
        Dim mVar_FormulaResp As Double = Nothing
        Dim mVar_Nd As Double = Nothing, mVar_Z As Double = Nothing, mVar_PSPD_EN As Double = Nothing, mVar_PSPD_AT As Double = Nothing, mVar_Cld_EN As Double = Nothing, mVar_Cld_AT As Double = Nothing, TempRC As Double = Nothing
        Dim LA As Double = Nothing
        mVar_Nd = 0
        LA = 0
        Try
            mVar_Nd = Calc_ND()

            mVar_PSPD_EN = Calc_PSPD("energia")
            mVar_PSPD_AT = Calc_PSPD("dados")
            mVar_Cld_EN = Calc_Cld("energia")
            mVar_Cld_AT = Calc_Cld("dados")

            ' Worked example: if PSPD_EN·Cld_EN = 0.1 and PSPD_AT·Cld_AT = 0.2, then Z = 1 −
            ' 0.9·0.8 = 0.28. With ND = 0.5 and L = 0.01, the result is 0.0014. Z never exceeds
            ' the larger single term's complement product, so it stays within 0..1 when both
            ' products do.
            mVar_Z = 1 - ((1 - (mVar_PSPD_EN * mVar_Cld_EN)) * (1 - (mVar_PSPD_AT * mVar_Cld_AT)))

            LA = Calc_Lc_Lm_Lw_Lz_R2()

            TempRC = mVar_Nd * mVar_Z * LA

            mVar_FormulaResp = TempRC
        Catch ex As Exception
            ' Any failure in the nested calls is logged here and the method returns 0. A caller
            ' therefore sees a failed calculation as zero risk.
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " + ex.Message, False, mVar_NameApplication, _
                                    mVar_NameOwner, mVar_NameClass, "Calc_RC", False, _
                                    "", "suportetecnico@empresa.example", False)

            mVar_FormulaResp = 0
        End Try
        Return mVar_FormulaResp
    End Function

    ''' <summary>
    ''' Calc_RM returns Nm·Pm·L, with L from Calc_Lc_Lm_Lw_Lz. For example, Nm = 2, Pm = 0.01 and L
    ''' = 0.001 give 2e-5.
    ''' </summary>
    Public Function Calc_RM() As Double
        Dim mVar_FormulaResp As Double = Nothing
        Dim LA As Double = Nothing, Nm As Double = Nothing, Pm As Double = Nothing, TempRC As Double = Nothing
        Try

            LA = Calc_Lc_Lm_Lw_Lz()
            Nm = Calc_Nm()
            Pm = Calc_Pm()
            TempRC = Nm * Pm * LA

            mVar_FormulaResp = TempRC
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " + ex.Message, False, mVar_NameApplication, _
                                        mVar_NameOwner, mVar_NameClass, "Calc_RC", False, _
                                        "", "suportetecnico@empresa.example", False)
            mVar_FormulaResp = 0
        End Try
        Return mVar_FormulaResp
    End Function
    ''' <summary>
    ''' Calc_RM_R2 is the same product as Calc_RM except that the loss comes from the R2 variant
    ''' Calc_Lc_Lm_Lw_Lz_R2.
    ''' </summary>
    Public Function Calc_RM_R2() As Double
        Dim mVar_FormulaResp As Double = Nothing
        Dim LA As Double = Nothing, Nm As Double = Nothing, Pm As Double = Nothing, TempRC As Double = Nothing
        Try

            LA = Calc_Lc_Lm_Lw_Lz_R2()
            Nm = Calc_Nm()
            Pm = Calc_Pm()
            TempRC = Nm * Pm * LA

            mVar_FormulaResp = TempRC
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " + ex.Message, False, mVar_NameApplication, _
                                        mVar_NameOwner, mVar_NameClass, "Calc_RC", False, _
                                        "", "suportetecnico@empresa.example", False)
            mVar_FormulaResp = 0
        End Try
        Return mVar_FormulaResp
    End Function
    ''' <summary>
    ''' Calc_RU sums (NL + NDJ)·Pu over the energy and data lines and multiplies each term by the
    ''' same LA from Calc_LA. It uses no line-specific loss.
    ''' </summary>
    Public Function Calc_RU() As Double
        Dim mVar_FormulaResp As Double = Nothing
        Dim mVar_NL_EN As Double = Nothing, mVar_NL_AT As Double = Nothing, mVar_NDJ_EN As Double = Nothing, mVar_NDJ_AT As Double = Nothing, mVar_Pu_EN As Double = Nothing, mVar_Pu_AT As Double = Nothing, LA As Double = Nothing, TempRC As Double = Nothing
        Try
            mVar_NL_EN = Calc_NL("energia")
            mVar_NL_AT = Calc_NL("dados")
            mVar_NDJ_EN = Calc_NDJ("energia")
            mVar_NDJ_AT = Calc_NDJ("dados")

            mVar_Pu_EN = Calc_Pu("energia")
            mVar_Pu_AT = Calc_Pu("dados")

            LA = Calc_LA()

            ' Worked example: NL_EN = 0.1, NDJ_EN = 0.02, Pu_EN = 0.5 gives 0.06. NL_AT = 0.05,
            ' NDJ_AT = 0, Pu_AT = 1 gives 0.05. The result is 0.11·LA.
            TempRC = ((((mVar_NL_EN + mVar_NDJ_EN) * mVar_Pu_EN) * LA) + (((mVar_NL_AT + mVar_NDJ_AT) * mVar_Pu_AT) * LA))

            mVar_FormulaResp = TempRC
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " + ex.Message, False, mVar_NameApplication, _
                                        mVar_NameOwner, mVar_NameClass, "Calc_RC", False, _
                                        "", "suportetecnico@empresa.example", False)
            mVar_FormulaResp = 0
        End Try
        Return mVar_FormulaResp
    End Function

    ''' <summary>
    ''' Calc_RZ takes line frequencies from Calc_NL_Rz rather than Calc_NL, adds no NDJ term, and
    ''' uses Lz from Calc_Lz for both lines.
    ''' </summary>
    Public Function Calc_RZ() As Double
        Dim mVar_FormulaResp As Double = Nothing
        Dim mVar_NL_EN As Double = Nothing, mVar_NL_AT As Double = Nothing, mVar_Pz_EN As Double = Nothing, mVar_Pz_AT As Double = Nothing, Lz As Double = Nothing, TempRC As Double = Nothing
        Try
            mVar_NL_EN = Calc_NL_Rz("energia")
            mVar_NL_AT = Calc_NL_Rz("dados")

            mVar_Pz_EN = Calc_Pz("energia")
            mVar_Pz_AT = Calc_Pz("dados")

            Lz = Calc_Lz()

            TempRC = ((mVar_NL_EN * mVar_Pz_EN * Lz) + (mVar_NL_AT * mVar_Pz_AT * Lz))

            mVar_FormulaResp = TempRC
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " + ex.Message, False, mVar_NameApplication, _
                                        mVar_NameOwner, mVar_NameClass, "Calc_RZ", False, _
                                        "", "suportetecnico@empresa.example", False)
            mVar_FormulaResp = 0
        End Try
        Return mVar_FormulaResp
    End Function
    ''' <summary>
    ''' Calc_RZ_R2 differs from Calc_RZ in three ways: it uses Calc_NL scaled by 100, it uses the R2
    ''' loss from Calc_Lc_Lm_Lw_Lz_R2, and it keeps the same Pz per line.
    ''' </summary>
    Public Function Calc_RZ_R2() As Double
        Dim mVar_FormulaResp As Double = Nothing
        Dim mVar_NL_EN As Double = Nothing, mVar_NL_AT As Double = Nothing, mVar_Pz_EN As Double = Nothing, mVar_Pz_AT As Double = Nothing, Lz As Double = Nothing, TempRC As Double = Nothing
        Try
            ' The ×100 applies only in this R2 variant. For example, Calc_NL returning 0.002
            ' becomes 0.2 here before it is multiplied by Pz and Lz.
            mVar_NL_EN = Calc_NL("energia") * 100
            mVar_NL_AT = Calc_NL("dados") * 100

            mVar_Pz_EN = Calc_Pz("energia")
            mVar_Pz_AT = Calc_Pz("dados")

            Lz = Calc_Lc_Lm_Lw_Lz_R2()

            TempRC = ((mVar_NL_EN * mVar_Pz_EN * Lz) + (mVar_NL_AT * mVar_Pz_AT * Lz))

            mVar_FormulaResp = TempRC
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " + ex.Message, False, mVar_NameApplication, _
                                        mVar_NameOwner, mVar_NameClass, "Calc_RZ", False, _
                                        "", "suportetecnico@empresa.example", False)
            mVar_FormulaResp = 0
        End Try
        Return mVar_FormulaResp
    End Function

    ''' <summary>
    ''' Calc_RW has the same shape as Calc_RU, (NL + NDJ)·P·L per line, but uses Pw and the loss
    ''' from Calc_Lc_Lm_Lw_Lz.
    ''' </summary>
    Public Function Calc_RW() As Double
        Dim mVar_FormulaResp As Double = Nothing
        Dim mVar_NL_EN As Double = Nothing, mVar_NL_AT As Double = Nothing, mVar_NDJ_EN As Double = Nothing, mVar_NDJ_AT As Double = Nothing, mVar_Pw_EN As Double = Nothing, mVar_Pw_AT As Double = Nothing, LA As Double = Nothing, TempRC As Double = Nothing
        Try
            mVar_NL_EN = Calc_NL("energia")
            mVar_NL_AT = Calc_NL("dados")
            mVar_NDJ_EN = Calc_NDJ("energia")
            mVar_NDJ_AT = Calc_NDJ("dados")

            mVar_Pw_EN = Calc_Pw("energia")
            mVar_Pw_AT = Calc_Pw("dados")

            LA = Calc_Lc_Lm_Lw_Lz()

            TempRC = ((((mVar_NL_EN + mVar_NDJ_EN) * mVar_Pw_EN) * LA) + (((mVar_NL_AT + mVar_NDJ_AT) * mVar_Pw_AT) * LA))

            mVar_FormulaResp = TempRC
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " + ex.Message, False, mVar_NameApplication, _
                                        mVar_NameOwner, mVar_NameClass, "Calc_RW", False, _
                                        "", "suportetecnico@empresa.example", False)
            mVar_FormulaResp = 0
        End Try
        Return mVar_FormulaResp
    End Function
    ''' <summary>
    ''' Calc_RW_R2 is Calc_RW with the R2 loss Calc_Lc_Lm_Lw_Lz_R2 in place of Calc_Lc_Lm_Lw_Lz.
    ''' Frequencies and Pw are identical.
    ''' </summary>
    Public Function Calc_RW_R2() As Double
        Dim mVar_FormulaResp As Double = Nothing
        Dim mVar_NL_EN As Double = Nothing, mVar_NL_AT As Double = Nothing, mVar_NDJ_EN As Double = Nothing, mVar_NDJ_AT As Double = Nothing, mVar_Pw_EN As Double = Nothing, mVar_Pw_AT As Double = Nothing, LA As Double = Nothing, TempRC As Double = Nothing
        Try
            mVar_NL_EN = Calc_NL("energia")
            mVar_NL_AT = Calc_NL("dados")
            mVar_NDJ_EN = Calc_NDJ("energia")
            mVar_NDJ_AT = Calc_NDJ("dados")

            mVar_Pw_EN = Calc_Pw("energia")
            mVar_Pw_AT = Calc_Pw("dados")

            LA = Calc_Lc_Lm_Lw_Lz_R2()

            TempRC = ((((mVar_NL_EN + mVar_NDJ_EN) * mVar_Pw_EN) * LA) + (((mVar_NL_AT + mVar_NDJ_AT) * mVar_Pw_AT) * LA))

            mVar_FormulaResp = TempRC
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " + ex.Message, False, mVar_NameApplication, _
                                        mVar_NameOwner, mVar_NameClass, "Calc_RW_R2", False, _
                                        "", "suportetecnico@empresa.example", False)
            mVar_FormulaResp = 0
        End Try
        Return mVar_FormulaResp
    End Function

    ''' <summary>
    ''' TypeR reaches only Calc_Lv. The NL, NDJ and Pv inputs are the same for every TypeR, so only
    ''' the loss factor varies between risk types.
    ''' </summary>
    Public Function Calc_RV(TypeR As String) As Double
        Dim mVar_FormulaResp As Double = Nothing
        Dim mVar_NL_EN As Double = Nothing, mVar_NL_AT As Double = Nothing, mVar_NDJ_EN As Double = Nothing, mVar_NDJ_AT As Double = Nothing, mVar_Pv_EN As Double = Nothing, mVar_Pv_AT As Double = Nothing, Lv As Double = Nothing, TempRC As Double = Nothing
        Try
            mVar_NL_EN = Calc_NL("energia")
            mVar_NL_AT = Calc_NL("dados")
            mVar_NDJ_EN = Calc_NDJ("energia")
            mVar_NDJ_AT = Calc_NDJ("dados")

            mVar_Pv_EN = Calc_Pv("energia")
            mVar_Pv_AT = Calc_Pv("dados")

            Lv = Calc_Lv(TypeR)

            TempRC = ((((mVar_NL_EN + mVar_NDJ_EN) * mVar_Pv_EN) * Lv) + (((mVar_NL_AT + mVar_NDJ_AT) * mVar_Pv_AT) * Lv))

            mVar_FormulaResp = TempRC
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " + ex.Message, False, mVar_NameApplication, _
                                        mVar_NameOwner, mVar_NameClass, "Calc_RV", False, _
                                        "", "suportetecnico@empresa.example", False)
            mVar_FormulaResp = 0
        End Try
        Return mVar_FormulaResp
    End Function
    ''' <summary>
    ''' Calc_RV_R2 is the RV sum with Calc_LB_R2 as the common loss for both lines instead of
    ''' Calc_Lv.
    ''' </summary>
    Public Function Calc_RV_R2() As Double
        Dim mVar_FormulaResp As Double = Nothing
        Dim mVar_NL_EN As Double = Nothing, mVar_NL_AT As Double = Nothing, mVar_NDJ_EN As Double = Nothing, mVar_NDJ_AT As Double = Nothing, mVar_Pv_EN As Double = Nothing, mVar_Pv_AT As Double = Nothing, Lb As Double = Nothing, TempRC As Double = Nothing
        Try
            mVar_NL_EN = Calc_NL("energia")
            mVar_NL_AT = Calc_NL("dados")
            mVar_NDJ_EN = Calc_NDJ("energia")
            mVar_NDJ_AT = Calc_NDJ("dados")

            mVar_Pv_EN = Calc_Pv("energia")
            mVar_Pv_AT = Calc_Pv("dados")

            Lb = Calc_LB_R2()

            TempRC = ((((mVar_NL_EN + mVar_NDJ_EN) * mVar_Pv_EN) * Lb) + (((mVar_NL_AT + mVar_NDJ_AT) * mVar_Pv_AT) * Lb))

            mVar_FormulaResp = TempRC
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " + ex.Message, False, mVar_NameApplication, _
                                        mVar_NameOwner, mVar_NameClass, "Calc_RV", False, _
                                        "", "suportetecnico@empresa.example", False)
            mVar_FormulaResp = 0
        End Try
        Return mVar_FormulaResp
    End Function
    ''' <summary>
    ''' Calc_RV_R3 is the RV sum with Calc_LB_R3 as the common loss for both lines.
    ''' </summary>
    Public Function Calc_RV_R3() As Double
        Dim mVar_FormulaResp As Double = Nothing
        Dim mVar_NL_EN As Double = Nothing, mVar_NL_AT As Double = Nothing, mVar_NDJ_EN As Double = Nothing, mVar_NDJ_AT As Double = Nothing, mVar_Pv_EN As Double = Nothing, mVar_Pv_AT As Double = Nothing, Lb As Double = Nothing, TempRC As Double = Nothing
        Try
            mVar_NL_EN = Calc_NL("energia")
            mVar_NL_AT = Calc_NL("dados")
            mVar_NDJ_EN = Calc_NDJ("energia")
            mVar_NDJ_AT = Calc_NDJ("dados")

            mVar_Pv_EN = Calc_Pv("energia")
            mVar_Pv_AT = Calc_Pv("dados")

            Lb = Calc_LB_R3()

            TempRC = ((((mVar_NL_EN + mVar_NDJ_EN) * mVar_Pv_EN) * Lb) + (((mVar_NL_AT + mVar_NDJ_AT) * mVar_Pv_AT) * Lb))

            mVar_FormulaResp = TempRC
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " + ex.Message, False, mVar_NameApplication, _
                                        mVar_NameOwner, mVar_NameClass, "Calc_RV", False, _
                                        "", "suportetecnico@empresa.example", False)
            mVar_FormulaResp = 0
        End Try
        Return mVar_FormulaResp
    End Function
#End Region
#Region "Audit info"
    ''' <summary>
    ''' Adds one audit row per distinct TipoR + Formula + FieldNorma combination. It returns True
    ''' both when a row is added and when a matching row already exists, and False only after
    ''' logging an exception.
    ''' </summary>
    Public Function SaveRegAudit(TipoR As String, Formula As String, FieldNorma As String, ValorNorma As String, Prevenir As String)
        Try
            ' Single quotes are doubled so the DataTable filter expression stays valid, for
            ' example O'Neil becomes O''Neil. On a duplicate key, the ValorNorma and Prevenir of
            ' the later call are dropped, so the first values recorded are kept.
            If DtAuditoria.Select("TipoR = '" + Replace(TipoR, "'", "''") + "' And Formula = '" + Replace(Formula, "'", "''") + "' And FieldNorma = '" + Replace(FieldNorma, "'", "''") + "'").Length > 0 Then
                Return True
            End If
            Dim Dr As DataRow = DtAuditoria.NewRow()
            Dr("TipoR") = TipoR
            Dr("Formula") = Formula
            Dr("FieldNorma") = FieldNorma
            Dr("ValorNorma") = ValorNorma
            Dr("Prevenir") = Prevenir
            DtAuditoria.Rows.Add(Dr)
            Return True

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Restrição ao salvar o registro de auditoria de SPDA - " + ex.Message, False, mVar_NameApplication, _
                                    mVar_NameOwner, mVar_NameClass, "", False, _
                                    "", "suportetecnico@empresa.example", False)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Expects at least four items in ArrayResult. A shorter list throws on indexing, which is
    ''' logged, and the method returns False. Each item is stored as its ToString text.
    ''' </summary>
    Public Function SaveReg(ArrayResult As ArrayList)
        Try


            Dim mvar_R1 As String = ArrayResult(0).ToString
            Dim mvar_R2 As String = ArrayResult(1).ToString
            Dim mvar_R3 As String = ArrayResult(2).ToString
            Dim mvar_R4 As String = ArrayResult(3).ToString
            ' The structure id is concatenated into the SQL text, while the four descriptions go
            ' through positional parameters.
            Dim SQLEstrut As String = "Update APWRSPDA_ESTRUT Set DES_R1 = ?, DES_R2 = ?, DES_R3 = ?, DES_R4 = ? Where ID_ESTRUT = " & mVar_Id_Estrut
            Dim RowsAffected As Integer = 0

            Dim Cmd As New System.Data.OleDb.OleDbCommand
            With Cmd
                .Connection = ConnApower_
                .CommandType = CommandType.Text
                .CommandText = SQLEstrut
                ' OleDb binds "?" placeholders by the order they are added, so R1..R4 must be
                ' added in the same order as DES_R1..DES_R4 in the SET list.
                .Parameters.AddWithValue("?", mvar_R1)
                .Parameters.AddWithValue("?", mvar_R2)
                .Parameters.AddWithValue("?", mvar_R3)
                .Parameters.AddWithValue("?", mvar_R4)
                ' RowsAffected is not inspected. True is returned even when no row has the given
                ' ID_ESTRUT.
                RowsAffected = .ExecuteNonQuery()
            End With
            Cmd = Nothing

            Return True
        Catch ex As Exception

            LibraryError.CreateErrorGalravan(Nothing, "Ocorrência de restrição - Salvando registros dos riscos - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "SaveReg", False, "", "suportetecnico@empresa.example", False)
            Return False
        End Try
    End Function
#End Region
#Region "Print"
    ''' <summary>
    ''' Shows lblRelato while the report form is prepared. It reuses frm_Report if one exists, hands
    ''' it the three memorial text boxes and the adjusted-print flag, and shows it modally.
    ''' Afterwards it clears the reference so the next call builds a fresh form.
    ''' </summary>
    Public Function PrintReport()
        Try
            lblRelato.Visible = True
            lblRelato.Refresh()
            Me.Refresh()

            If frm_Report Is Nothing Then frm_Report = New frmReport

            With frm_Report
                .TypeForm = "memorial"
                .TxtAnexo = txtAnexo
                .TxtMemorial = txtMemorial
                .TxtAjustado = txtAjustado
                .PrintAjustado = chkAjustado.Checked

                .ShowDialog()
            End With
            frm_Report = Nothing
            Return True
        Catch ex As Exception

            ' k keeps the original report exception. This lets the fallback message below report
            ' why printing failed rather than why the installer failed.
            Dim k As Exception = ex
            If MsgBox("Não foram encontrados os componentes de visualização de relatórios. Será necessário configurá-los. O procedimento pode ser efetuado agora ?" + vbNewLine + vbNewLine + _
                      "ATENÇÃO : Ao efetuar este procedimento, em alguns casos pode ser necessário reiniciar a aplicação. Em caso de dúvidas, entre em contato com nosso departamento de suporte técnico...", MsgBoxStyle.YesNo, "Instalar relatório") = MsgBoxResult.No Then Return False
            Try
                Dim VB64 As Boolean = True
                Dim Pathfile As String = ""
                Dim ControlLoop As Double = 0

                ' A WinVersion value of exactly "64" in Iniapp.ini selects the Sql64 installer.
                ' Any other value selects Sql32.
                Diretorio = Component_Library.GetAppInstall : Pathfile = Galravan_GetCfg("Configuration", "WinVersion", Diretorio + "Iniapp.ini")

                Dim PathfileRV As String = Diretorio + My.Settings.FolderComponent + My.Settings.ReportViewer
                Dim PathfileSql As String

                If Pathfile = "64" Then PathfileSql = Diretorio + My.Settings.FolderComponent + My.Settings.Sql64 Else PathfileSql = Diretorio + My.Settings.FolderComponent + My.Settings.Sql32

                With My.Computer.FileSystem
                    ' Each installer runs only if its file exists. A missing file is skipped
                    ' without a message.
                    If .FileExists(PathfileSql) = True Then
                        Dim p As New Process
                        With p
                            .StartInfo.FileName = PathfileSql
                            ' Both installers are started through the shell with the "/passive"
                            ' argument.
                            .StartInfo.Arguments = "/passive"
                            .StartInfo.UseShellExecute = True
                            .Start()
                        End With

                        ' Polls HasExited until the installer ends, so the SQL component finishes
                        ' before the report viewer installer starts. The form does not respond
                        ' during this wait.
                        While Not p.HasExited
                            ControlLoop += 1
                        End While
                    End If

                    ' Lets pending window messages run between the two installer launches.
                    Application.DoEvents()

                    If .FileExists(PathfileRV) = True Then
                        Dim p As New Process

                        With p
                            .StartInfo.FileName = PathfileRV
                            .StartInfo.Arguments = "/passive"
                            .StartInfo.UseShellExecute = True
                            .Start()
                            ControlLoop = 0
                            While Not p.HasExited
                                ControlLoop += 1
                            End While
                        End With
                    End If
                End With
            Catch ex1 As Exception
                ' A message containing "ancel" matches both "Cancel" and "cancel" and is treated
                ' as a cancelled setup. Other installer errors show the original report failure
                ' from k.
                If ex1.Message.ToString.Contains("ancel") Then
                    MsgBox("A configuração dos componentes foram cancelados ou ouve uma falha na configuração. Caso persista esta mensagem, por favor entre em contato com nosso suporte técnico !", MsgBoxStyle.Information, "Configuração cancelada")
                Else
                    MsgBox("Ocorrência de restrição de chamada de relatórios - " + k.Message, MsgBoxStyle.Information, "Restrição ao imprimir")
                End If
            End Try
            ' After any installer attempt the report is not shown in this call, and False is
            ' returned.
            Return False
        Finally
            ' Runs on every path, including the early return when the user answers No, so the busy
            ' label is always hidden again.
            lblRelato.Visible = False
            lblRelato.Refresh()
            Me.Refresh()
        End Try

    End Function
    ''' <summary>
    ''' Builds the simplified print text in RDadosPrintSimplificado from a *HEAD* marker, the
    ''' trimmed title, the subtitle and a blank line, followed by the simplified memorial. It then
    ''' copies the control's Lines into a list and writes them to Layout1.txt.
    ''' </summary>
    Public Function PrintInfoSimplificado()
        Dim mVar_ArrayReport As New ArrayList
        Dim CfgVersion As String = Galravan_GetCfg("Configuration", "RefApplication", Component_Library.GetAppInstall + "Iniapp.ini")

        Try
            With RDadosPrintSimplificado
                .Text = "*HEAD*" + vbNewLine
                .Text += txtTitulo.Text.Trim + vbNewLine + txtSubTitulo.Text + vbNewLine + vbNewLine
                ' The *BODY* marker is inserted only when RefApplication contains "zw", compared
                ' in lower case. Otherwise the memorial text follows the header lines directly.
                If CfgVersion.ToLower.Contains("zw".ToLower) Then .Text += vbNewLine + "*BODY*" + vbNewLine '''''' By Trabalho no 78336 - 04/10/2017
                .Text += TxtMemorialSimplificado.Text '''''' By Trabalho no 78336 - 04/10/2017

                For Each p In .Lines
                    mVar_ArrayReport.Add(p.ToString)
                Next
            End With

            ' If writing the layout fails, the form stays open and False is returned.
            If Not CBool(WriteFileTxt_PrintLayout(mVar_ArrayReport, "Layout1.txt")) Then Return False

            ' On success it sets the shared return status 2 and gbReadyToClose, then disposes
            ' frm_Memorial and this form before returning True.
            giReturnDoModal_Class = 2 'Status OK - Close
            gbReadyToClose = True
            Me.DialogResult = DialogResult.Cancel
            If Not frm_Memorial Is Nothing Then frm_Memorial.Dispose(True)
            Dispose(True)
            Return True
        Catch ex As Exception
            MsgBox("Restrição ao imprimir os dados simplificados - " + ex.Message, MsgBoxStyle.Information, "Erro")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' PrintInfo follows the same steps as PrintInfoSimplificado, but uses RDadosPrint and the full
    ''' txtMemorial text. Both methods write the same Layout1.txt, so the last print overwrites the
    ''' other.
    ''' </summary>
    Public Function PrintInfo()
        Dim mVar_ArrayReport As New ArrayList
        Dim CfgVersion As String = ModFramework.Galravan_GetCfg("Configuration", "RefApplication", Component_Library.GetAppInstall + "Iniapp.ini")

        Try
            With RDadosPrint
                .Text = "*HEAD*" + vbNewLine
                .Text += txtTitulo.Text.Trim + vbNewLine + txtSubTitulo.Text + vbNewLine + vbNewLine
                If CfgVersion.ToLower.Contains("zw".ToLower) Then .Text += vbNewLine + "*BODY*" + vbNewLine '''''' By Trabalho no 78336 - 04/10/2017
                .Text += txtMemorial.Text '''''' By Trabalho no 78336 - 04/10/2017

                For Each p In .Lines
                    mVar_ArrayReport.Add(p.ToString)
                Next
            End With

            If Not CBool(WriteFileTxt_PrintLayout(mVar_ArrayReport, "Layout1.txt")) Then Return False

            giReturnDoModal_Class = 2 'Status OK - Close
            gbReadyToClose = True
            Me.DialogResult = DialogResult.Cancel
            If Not frm_Memorial Is Nothing Then frm_Memorial.Dispose(True)
            Dispose(True)
            Return True
        Catch ex As Exception
            MsgBox("Restrição ao imprimir os dados - " + ex.Message, MsgBoxStyle.Information, "Erro")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Writes each item of FieldText as one line using its ToString. FieldText is enumerated as an
    ''' object, so any enumerable works. The file in the install folder is overwritten (append
    ''' False) in the system default encoding.
    ''' </summary>
    Public Function WriteFileTxt_PrintLayout(FieldText As Object, NameFileTxt As String)
        Dim mVar_PathFile As String = Component_Library.GetAppInstall + NameFileTxt
        Try
            Dim mVar_HdFileTxt As Long = FreeFile()
            ' Using closes the file even when a write throws. The exception is then shown and
            ' False is returned.
            Using sw As New StreamWriter(mVar_PathFile, False, System.Text.Encoding.Default)

                For Each itemValue As Object In FieldText
                    sw.WriteLine(itemValue.ToString)
                Next

            End Using
            Return True
        Catch ex As Exception
            MsgBox("Error write file for priting - " + ex.Message, MsgBoxStyle.Information, "Erro")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True only when the structure row's Idt_Hosp equals "SIM". Calc_R4 uses this to
    ''' choose which components enter the total.
    ''' </summary>
    Public Function HospitalEstrutRisco() As Boolean
        If Dr_ESTRUT("Idt_Hosp") <> "SIM" Then Return False
        Return True
    End Function
#End Region

#Region "Riscos Mensurado em valor economico"
    ''' <summary>
    ''' Returns a list for R4. When the zone has IDT_L4 = "N", the list holds one text item.
    ''' Otherwise it holds nine values in the fixed order RA, RB, RC, RM, RU, RV, RW, RZ, total, so
    ''' consumers can read them by index. On an exception it returns Nothing.
    ''' </summary>
    Public Function Calc_R4()
        Dim TempResult As New ArrayList
        Dim mVar_RA_R4 As Object, mVar_RB_R4 As Object, mVar_RC_R4 As Object, mVar_RM_R4 As Object, mVar_RU_R4 As Object, mVar_RV_R4 As Object, mVar_RW_R4 As Object, mVar_RZ_R4 As Object, mVar_R4_Total As Double = 0
        Try
            ' This early return puts a message in place of numbers and adds no total, so readers
            ' of the list must handle a one-item result.
            If Dr_ZONA("IDT_L4") = "N" Then TempResult.Add("Não aplicado - Desconsiderado no cadastro da Zona") : Return TempResult
            mVar_RA_R4 = Calc_RA_R4()
            TempResult.Add(mVar_RA_R4)
            mVar_RB_R4 = Calc_RB_R4()
            TempResult.Add(mVar_RB_R4)
            mVar_RC_R4 = Calc_RC_R4()
            TempResult.Add(mVar_RC_R4)
            mVar_RM_R4 = Calc_RM_R4()
            TempResult.Add(mVar_RM_R4)
            mVar_RU_R4 = Calc_RU_R4()
            TempResult.Add(mVar_RU_R4)
            mVar_RV_R4 = Calc_RV_R4()
            TempResult.Add(mVar_RV_R4)
            mVar_RW_R4 = Calc_RW_R4()
            TempResult.Add(mVar_RW_R4)
            mVar_RZ_R4 = Calc_RZ_R4()
            TempResult.Add(mVar_RZ_R4)

            ' Hospital structures total all eight components. Other structures total only RA + RB
            ' + RU + RV, even though all eight are still listed. Example: components 1..8 give 36
            ' for a hospital and 1 + 2 + 5 + 6 = 14 otherwise.
            If HospitalEstrutRisco() Then
                mVar_R4_Total = mVar_RA_R4 + mVar_RB_R4 + mVar_RC_R4 + mVar_RM_R4 + mVar_RU_R4 + mVar_RV_R4 + mVar_RW_R4 + mVar_RZ_R4
            Else
                mVar_R4_Total = mVar_RA_R4 + mVar_RB_R4 + mVar_RU_R4 + mVar_RV_R4
            End If

            TempResult.Add(mVar_R4_Total)

            Return TempResult
        Catch ex As Exception

            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos de risco de perda de valor economico - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_R4", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Calc_RA_R4 returns ND·PA·LA, with LA from Calc_LA_R4. Any failure is logged and returns 0.
    ''' </summary>
    Public Function Calc_RA_R4() As Double
        Dim mVar_RA As Double = 0, ND As Double = 0, PA As Double = 0, LA As Double = 0
        Try
            ND = Calc_ND()
            PA = Calc_PA()
            LA = Calc_LA_R4()
            mVar_RA = ND * PA * LA
            Return mVar_RA
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_RA_R4", False, "", "suportetecnico@empresa.example", False)
            Return 0
        End Try
    End Function
    Public Function Calc_LA_R4() As Double
        Dim mVar_RA As Double = 0, RT As Double = 0, LT As Double = 0, mVar_LA_R4 As Double = 0
        'Obs: Para Risco de perda de valor econômicos não aplicamos fator de correção
        Try
            RT = Convert.ToDouble(Calc_RT())
            LT = Convert.ToDouble(Calc_LT())
            mVar_LA_R4 = RT * LT
            Return mVar_LA_R4
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Nothing, "Restrição de cálculos - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Calc_LA_R4", False, "", "suportetecnico@empresa.example", False)
            Return 0
        End Try
    End Function

#End Region

End Class
