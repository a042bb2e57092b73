' Builds two printable memorials for the current project: a circuit dimensioning memorial and a
' project follow-up memorial. Each method copies a report table's column layout from
' LibraryRelato, reads source rows through a JalriRa business-layer object, maps each row into
' that layout with defaults and numeric parsing, and passes the filled table to LibraryRelato with
' a report name from My.Settings. The business-layer objects and the error logger are Shared
' fields set by the constructor, so all instances share them, and the methods recreate the data
' objects if they are Nothing. Both methods return True once the report is filled, and False when
' no rows are found or an exception is caught.
Imports System.Math
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System
Imports System.IO.File
Imports Microsoft.Win32
Imports System.Management
Imports System.Security.AccessControl
Imports Galravan.Library.Relato

Public Class LibraryReport

    ''' <summary>
    ''' Shared by every instance and used by both Catch blocks to record failures.
    ''' </summary>
    Private Shared LibError As Galravan.Library.Log.LibraryError

    Private Shared AeleCirBLL As JalriRa.AELECIRBLL
    Private Shared AeleBaseBLL As JalriRa.AeleBaseBLL
    ''' <summary>
    ''' Instance field that each circuit reuses to hold its protection-device lookup from AeleBase.
    ''' </summary>
    Private DtAeleBase As New DataTable

    Private Shared GalravanAComp As JalriRa.GalravanACompBLL
    Private Shared mVar_NameClass As String = "LibraryReport"

    ''' <summary>
    ''' Because these fields are Shared, each new LibraryReport replaces the objects that earlier
    ''' instances were using.
    ''' </summary>
    Public Sub New()
        LibError = New Galravan.Library.Log.LibraryError
        AeleCirBLL = New JalriRa.AELECIRBLL
        AeleBaseBLL = New JalriRa.AeleBaseBLL
        GalravanAComp = New JalriRa.GalravanACompBLL
    End Sub

    ''' <summary>
    ''' The function has no declared return type, so it returns a boxed Boolean. False means no
    ''' circuits were found or an exception was caught and logged.
    ''' </summary>
    Public Function CreateReport_MemorialDimens(ByVal QdcSelected As String)

        Try
            Dim TableForReport As New DataTable
            Dim AeleRelatoLib As New Galravan.Library.Relato.LibraryRelato

            If AeleCirBLL Is Nothing Then
                AeleCirBLL = New JalriRa.AELECIRBLL
            End If

            '*** Configurando a tabela que receberá dados da conversão (dados para relatório)
            For Each mColuna As DataColumn In AeleRelatoLib.GetTableForReport_Spda("dtdimens").Columns
                ' Copying names and types from the Relato schema keeps the table in the layout the
                ' report expects. Assigning a column name not in this schema throws, and the Catch
                ' block turns that into False.
                TableForReport.Columns.Add(mColuna.ColumnName.ToString, mColuna.DataType)

            Next

            '*** Realizando leitura dos dados calculados em dimensionamento dos circuitos

            Dim DtCir As New DataTable

            With AeleCirBLL
                .CIRCOD = ""

                If QdcSelected.ToLower = "Todos os quadros".ToLower Then
                    .CIRQDC = ""

                Else
                    .CIRQDC = QdcSelected

                End If

                ' The current project id comes from Component_Library. CreateReport_MemorialAcomp
                ' uses the same source.
                .ID = Component_Library.Id_Tactual
                DtCir = .S_sp_AeleCir_MemorialDimens
            End With

            Dim mInconsistencia As Boolean = False

            ' If the query returned Nothing instead of a table, reading Rows throws here and the
            ' Catch block returns False.
            If DtCir.Rows Is Nothing Then
                mInconsistencia = True

            Else
                If DtCir.Rows.Count <= 0 Then
                    mInconsistencia = True
                End If

            End If

            If mInconsistencia Then
                MsgBox("Não foram encontrados registros relacionados ao projeto para a impressão do memorial de quadros...", MsgBoxStyle.Information, "Sem registros calculados...")

                Return False

            End If

            Dim CodMan As String = ""
            Dim leitura_dadosMan As Boolean = False

            ' tabAeleMan is reloaded only when it is Nothing or has no rows. Otherwise rows
            ' already loaded by an earlier call are reused for the cable descriptions.
            If tabAeleMan Is Nothing Then
                leitura_dadosMan = True
                tabAeleMan = New DataTable
            End If

            If tabAeleMan.Rows.Count <= 0 Then
                leitura_dadosMan = True
            End If

            If leitura_dadosMan Then
                ' Loads the whole AeleMan table through OleDb on Component_Library.ConnApower.
                Dim comandoacessoretornavalorMan As New OleDb.OleDbDataAdapter("Select * From AeleMan", Component_Library.ConnApower)
                comandoacessoretornavalorMan.Fill(tabAeleMan)
            End If

            '*** Realizando carga dos dados a serem exportados para Relato
            For Each cRow As DataRow In DtCir.Rows
                Dim TmpRow As DataRow = TableForReport.NewRow
                TmpRow("CIRQDC") = cRow(AeleCirBLL._CIRQDC)
                TmpRow("CIRCOD") = cRow(AeleCirBLL._CIRCOD)
                TmpRow("CIRDESC") = cRow(AeleCirBLL._CIRDESC)
                TmpRow("DES_TIPOLINHA") = cRow(AeleCirBLL._DESCOND)
                TmpRow("DES_SISTEMA") = cRow(AeleCirBLL._ESQDES)
                TmpRow("DES_CABO") = "Não informado"
                CodMan = cRow(AeleCirBLL._CIRMANCOD).ToString
                If Not CodMan = "" Then
                    If Not tabAeleMan Is Nothing Then
                        ' Single quotes are doubled so a code such as O'1 becomes O''1 and stays a
                        ' valid DataTable.Select literal. Only the first matching row's MANDES is
                        ' used.
                        Dim aRow() As DataRow = tabAeleMan.Select("CODMAN = '" & CodMan.Replace("'", "''") & "'")
                        If Not aRow Is Nothing AndAlso aRow.Length > 0 Then
                            TmpRow("DES_CABO") = aRow(0).Item("MANDES").ToString
                        End If
                    End If
                End If

                TmpRow("DES_DISPPROT") = "Não calculado"
                ' A circuit with an empty CIRINTER keeps "Não calculado". Otherwise AeleBase is
                ' queried once for that circuit, and ELELEG from the first returned row replaces
                ' the default.
                If Not cRow(AeleCirBLL._CIRINTER).ToString = "" Then
                    DtAeleBase = Nothing
                    DtAeleBase = New DataTable

                    With AeleBaseBLL
                        .CODELE = cRow(AeleCirBLL._CIRINTER).ToString
                        DtAeleBase = .S_sp_AeleBase_CodEle
                    End With

                    If Not DtAeleBase Is Nothing Then
                        If DtAeleBase.Rows.Count > 0 Then
                            TmpRow("DES_DISPPROT") = DtAeleBase.Rows(0).Item(AeleBaseBLL._ELELEG).ToString
                        End If
                    End If

                End If

                TmpRow("NUM_FATORCORRECAO") = cRow(AeleCirBLL._CIRFCORIN).ToString
                TmpRow("NUM_CORRENTECC") = cRow(AeleCirBLL._CIRVALCC).ToString
                TmpRow("NUM_SECAOMIN") = cRow(AeleCirBLL._CIRSMIN).ToString
                TmpRow("NUM_TEMPAMB") = cRow(AeleCirBLL._CIRTEMP).ToString
                TmpRow("NUM_COMPRCIR") = cRow(AeleCirBLL._CIRLEN).ToString
                TmpRow("NUM_QUEDATENSAO") = cRow(AeleCirBLL._CIRQTMAX).ToString
                TmpRow("DES_TIPOELETRODUTO") = cRow(AeleCirBLL._CIRMAG).ToString
                TmpRow("NUM_TENSAO") = cRow(AeleCirBLL._CIRTEN).ToString
                TmpRow("NUM_CABOSMULT") = cRow(AeleCirBLL._CIRNCARGAS).ToString
                ' Prefixing "0" lets an empty field parse as 0. For example, "" becomes "0" → 0,
                ' and "12.5" becomes "012.5" → 12.5.
                TmpRow("CIRPOTW") = Double.Parse("0" & cRow(AeleCirBLL._CIRPOTW).ToString)
                TmpRow("CIRPOTVA") = Double.Parse("0" & cRow(AeleCirBLL._CIRPOTVA).ToString)
                TmpRow("CIRFP") = Double.Parse("0" & cRow(AeleCirBLL._CIRFP).ToString)
                TmpRow("CIRFD") = Double.Parse("0" & cRow(AeleCirBLL._CIRFD).ToString)
                TmpRow("CIRDEM") = cRow(AeleCirBLL._CIRDEM).ToString
                TmpRow("DES_CRITERIODIMENS") = cRow(AeleCirBLL._CIRSCRIT).ToString
                TmpRow("CIRIP") = Double.Parse("0" & cRow(AeleCirBLL._CIRIP).ToString)
                ' Each factor is parsed with the same "0" prefix and then turned back into text,
                ' so an empty factor is stored as "0".
                TmpRow("NUM_FCAGRP") = (Double.Parse("0" & cRow(AeleCirBLL._CIRF3).ToString)).ToString
                TmpRow("NUM_FCTEMP") = (Double.Parse("0" & cRow(AeleCirBLL._CIRF1).ToString)).ToString
                TmpRow("NUM_FCREST") = (Double.Parse("0" & cRow(AeleCirBLL._CIRF2).ToString)).ToString
                ' Multiplies the temperature, grouping and remaining correction factors. Late
                ' binding converts the text operands back to numbers, so F1=0.8, F2=0.9 and F3=0.7
                ' give 0.504. An empty factor makes the product 0.
                TmpRow("NUM_FGCORR") = ((Double.Parse("0" & cRow(AeleCirBLL._CIRF1).ToString)).ToString * (Double.Parse("0" & cRow(AeleCirBLL._CIRF2).ToString)).ToString) * (Double.Parse("0" & cRow(AeleCirBLL._CIRF3).ToString)).ToString
                TmpRow("NUM_PROT") = cRow(AeleCirBLL._CIRPROT).ToString
                TmpRow("NUM_SECAOFASE") = Double.Parse("0" & cRow(AeleCirBLL._CIRFAS).ToString)
                TmpRow("NUM_SECAOTERRA") = Double.Parse("0" & cRow(AeleCirBLL._CIRTER).ToString)
                TmpRow("NUM_SECAONEUTRO") = Double.Parse("0" & cRow(AeleCirBLL._CIRNEU).ToString)
                TmpRow("NUM_FASEA") = Double.Parse("0" & cRow(AeleCirBLL._CIRFA).ToString)
                TmpRow("NUM_FASEB") = Double.Parse("0" & cRow(AeleCirBLL._CIRFB).ToString)
                TmpRow("NUM_FASEC") = Double.Parse("0" & cRow(AeleCirBLL._CIRFC).ToString)
                TmpRow("DES_FIELD1") = cRow(AeleCirBLL._CIRDPS).ToString
                TmpRow("DES_FIELD2") = ""

                ' This replaces the text value set for NUM_CORRENTECC earlier in the loop with the
                ' parsed number. An empty short-circuit value therefore ends as 0.
                TmpRow("NUM_CORRENTECC") = Double.Parse("0" & cRow(AeleCirBLL._CIRVALCC).ToString)

                TmpRow("DES_FIELD3") = ""
                TmpRow("NUM_FIELD4") = 0
                TmpRow("NUM_FIELD5") = 0

                ' Circuits keep the order in which the stored procedure returned them.
                TableForReport.Rows.Add(TmpRow)

            Next

            '*** Chamando controle para realizar a impressão
            If AeleRelatoLib Is Nothing Then
                AeleRelatoLib = New Galravan.Library.Relato.LibraryRelato

            End If

            With AeleRelatoLib
                .TableReport = "DtDimens"
                .TitleReport = "Dimensionamento dos quadros de força e seus circuitos..."
                .BodyText = ""
                .Dt_Source = TableForReport
                .TypeReport = My.Settings.TypeReport

                ' The report layout name and output type both come from My.Settings, so changing
                ' the report only needs a settings change.
                .FillReport_DataSource(My.Settings.ReportName_MemorialDimens)
            End With

            Return True

        Catch ex As Exception
            ' Logs the exception with this class's name and returns False instead of rethrowing.
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar o memorial de dimensionamento de quadros - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@vendor.example", False)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Takes no filter, because the project, drawing and status values are set inside. It returns a
    ''' boxed Boolean in the same way as the dimensioning memorial.
    ''' </summary>
    Public Function CreateReport_MemorialAcomp()

        Try
            Dim TableForReport As New DataTable
            Dim AeleRelatoLib As New Galravan.Library.Relato.LibraryRelato

            If GalravanAComp Is Nothing Then
                GalravanAComp = New JalriRa.GalravanACompBLL
            End If

            '*** Configurando a tabela que receberá dados da conversão (dados para relatório)
            For Each mColuna As DataColumn In AeleRelatoLib.GetTableForReport_Spda("acomp").Columns
                TableForReport.Columns.Add(mColuna.ColumnName.ToString, mColuna.DataType)

            Next

            Dim DtAcomp As New DataTable

            ' ID_CLIENTE is always sent as 0. Only the project id, the drawing name and the "T"
            ' status vary the query.
            Dim mIdCliente As Integer = 0
            '*** Consultando dados de acompanhamento cadastrados na tabela GalravanAComp
            With GalravanAComp
                .ID_CLIENTE = mIdCliente
                .IDT_ATIVO = "T"

                .ID = Component_Library.Id_Tactual
                .PRJDWGNOME = mVar_NameDgwTactual

                DtAcomp = .S_sp_GalravanAComp_IDClienteCompleto
            End With

            Dim mInconsistencia As Boolean = False

            ' As in the dimensioning memorial, a Nothing table throws here and ends in the Catch
            ' block.
            If DtAcomp.Rows Is Nothing Then
                mInconsistencia = True

            Else
                If DtAcomp.Rows.Count <= 0 Then
                    mInconsistencia = True

                End If

            End If

            If mInconsistencia Then
                MsgBox("Não foram encontrados registros relacionados ao projeto para a impressão do memorial de acompanhamentos...", MsgBoxStyle.Information, "Sem registros calculados...")

                Return False

            End If

            '*** Realizando carga dos dados a serem exportados para Relato
            For Each cRow As DataRow In DtAcomp.Rows
                Dim TmpRow As DataRow = TableForReport.NewRow
                ' Values are copied as returned, without parsing, so DBNull values reach the
                ' report unchanged.
                TmpRow("ID_ACOMP") = cRow(GalravanAComp._ID_ACOMP)
                TmpRow("DES_ACOMP") = cRow(GalravanAComp._DES_ACOMP)
                TmpRow("DT_ACOMP") = cRow(GalravanAComp._DT_ACOMP)
                TmpRow("DES_RESP") = cRow(GalravanAComp._DES_RESP)
                TmpRow("NUM_HORAS") = cRow(GalravanAComp._NUM_HORAS)
                TmpRow("ID") = cRow(GalravanAComp._ID)
                TmpRow("DES_FIELD1") = cRow(GalravanAComp._DES_FIELD1)
                TmpRow("DES_FIELD2") = cRow(GalravanAComp._DES_FIELD2)
                TmpRow("PRJDWGNOME") = cRow(GalravanAComp._PRJDWGNOME)
                TmpRow("ID_CLIENTE") = cRow(GalravanAComp._ID_CLIENTE)
                TmpRow("DES_NOME") = cRow(GalravanAComp._DES_NOME)

                ' DES_FIELD3 is always blank for follow-up rows.
                TmpRow("DES_FIELD3") = ""

                TableForReport.Rows.Add(TmpRow)

            Next

            '*** Chamando controle para realizar a impressão
            If AeleRelatoLib Is Nothing Then
                AeleRelatoLib = New Galravan.Library.Relato.LibraryRelato

            End If

            With AeleRelatoLib
                .TableReport = "DtGalravanAComp"
                .TitleReport = "MEMORIAL DE ACOMPANHAMENTO DE PROJETO"
                .BodyText = ""
                .Dt_Source = TableForReport
                .TypeReport = My.Settings.TypeReport

                ' Uses the same TypeReport setting as the dimensioning memorial but a separate
                ' report name setting.
                .FillReport_DataSource(My.Settings.ReportName_MemorialAcompanhamento)
            End With

            Return True

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar o memorial de dimensionamento de quadros - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "", False, "", "suporte@vendor.example", False)
            Return False

        End Try

    End Function

End Class
