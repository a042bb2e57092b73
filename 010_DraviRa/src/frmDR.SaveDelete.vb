' Saves and deletes device records, their electrical properties and their curve rows through the
' shared OleDb connection, then copies each successful database change into the form's cached
' DataTables so lists and grids can be refilled without querying again. Saving a device writes
' three tables in a fixed order (TObj, then AeleBase, then AeleDp), and each insert runs only when
' the one before it affected a row. Curve rows live in AeleDpI2T under a six-character DpKey.
' Deleting a property first removes the curves that share its DpCod, DpTen and DpIn, then the
' property row itself. Every public method asks the user to confirm before writing, reports
' exceptions through the library error handler, and returns False on a failed check, a refusal or
' an error.
Imports System.Globalization

Partial Public Class frmDR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parses with the invariant culture, so a period is always the decimal separator whatever the
    ''' user's locale: "2.5" gives 2.5. NumberStyles.Float allows no group separator, so "2,5" or an
    ''' empty string throws FormatException, which the caller's Catch block handles.
    ''' </summary>
    Private Shared Function ToSqlNumber(ByVal pValue As String) As Double
        Return Double.Parse(pValue, NumberStyles.Float, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Returns True once the TObj insert succeeds and no exception follows. Cached rows are added
    ''' only for the inserts that reported affected rows, and a TObj row whose AeleBase insert never
    ''' happened is removed again in the Catch block.
    ''' </summary>
    Public Function SaveDispositivo()

        ' The three counters record how far the insert chain got. The Catch block reads TObj_Count
        ' and Dr_Count to decide whether to undo the TObj insert.
        Dim mCodUnico As String = "", Dr_Count As Integer, AeleDp_Count As Integer, TObj_Count As Integer = 0

        Dr_Count = 0 : AeleDp_Count = 0

        Try


            If ValidateFieldsDisp() = False Then Return False

            ' Checks the cached DtDr for a duplicate description before touching the database.
            ' Single quotes are doubled so the filter expression stays valid: A'B becomes 'A''B'.
            ' DataTable.Select compares text without regard to case unless the table's
            ' CaseSensitive is set.
            If DtDr.Select("EleLeg = '" & txtDispositivo.Text.Replace("'", "''") & "'").Length > 0 Then
                MsgBox("Já existe um registro cadastrado com esta descrição. Não é necessário o cadastro. Verifique por favor os dados informados e altere a descrição para que seja evitado confusões na hora de utilizar os registros !", MsgBoxStyle.Information, "Registro existente")
                Me.txtDispositivo.Focus()
                Return False
            End If


            Dim dt As New DataTable
            Dim mCodDr As String = "Null"
            ' The new code is the highest CodEle plus one: a maximum of "000041" gives 42, which
            ' is passed to CompleteString with length 6 and fill "0". If AeleBase is empty, Max
            ' returns DBNull, CStr throws and the method ends in the Catch block.
            Dim da As New OleDb.OleDbDataAdapter("Select Max(CodEle) as CodEle From AeleBase", Component_Library.ConnApower)
            da.Fill(dt)
            mCodUnico = (Double.Parse(CStr(dt.Rows(0).Item("CodEle"))) + 1).ToString

            mCodUnico = CompleteString(mCodUnico, 6, "0", True)

            If MsgBox("Deseja salvar os dados do novo dispositivo ? Detalhes : " & vbCr &
                      vbCr & "Descrição : " & Me.txtDispositivo.Text &
                      vbCr & "Tipo : " & Me.lstTipoDisp.Text & vbCr, MsgBoxStyle.YesNo, "Salvar novo registro") = MsgBoxResult.No Then Return False


            ' TObj is written first because its success gates the AeleBase and AeleDp inserts and
            ' is the only write the Catch block reverses.
            Dim mSql As String = "Insert into TObj Values (?)"

            ' The mGuidOpt values hold the same fixed column values that the AeleBase SQL writes
            ' as literals. They exist so the cached row matches the database row.
            Dim mGuid As String = My.Settings.DispDr_CodClas_Disjuntor, mTiElem As String = Me.lstTipoDisp.Text, mLegend As String = Me.txtDispositivo.Text
            Dim mEleNome As String = My.Settings.DispDr_EleNome, mCodLay As String = My.Settings.DispDr_CodLay, mGuidOpt1 As String = "256", mGuidOpt2 As String = "REAL"
            Dim mGuidOpt3 As String = "BYLAYER", mGuidOpt4 As String = "0", mGuidOpt5 As String = "NULL", mGuidOpt6 As String = "", mTubCod As String = "NULL"

            Dim cmd As New OleDb.OleDbCommand

            With cmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = Component_Library.ConnApower
                ' OleDb binds "?" placeholders by position, not by name, so the order of the
                ' AddWithValue calls must match the column order in each statement.
                .Parameters.AddWithValue("?", mCodUnico)
                TObj_Count = .ExecuteNonQuery

                If TObj_Count > 0 Then
                    ' ID is sent as 0 and the trailing columns are literals; only the six
                    ' parameterised columns vary per device.
                    mSql = "Insert Into AeleBase (ID, CodEle, CodClas, EleMenu, EleLeg, EleNome, CodLay, EleCor, EleEsc, EleLType, EleLTwid, EleDLine, CodTub) " &
                    "Values (0, ?, ?, ?, ?, ?, ?,'256','REAL','BYLAYER', 0, NULL,'')"
                    .CommandText = mSql
                    .Parameters.Clear()
                    .Parameters.AddWithValue("?", mCodUnico)
                    .Parameters.AddWithValue("?", mGuid)
                    .Parameters.AddWithValue("?", mTiElem)
                    ' In the database, apostrophes in the description become an acute accent,
                    ' while the cached AeleBase and DtDr rows keep the text exactly as typed.
                    .Parameters.AddWithValue("?", mLegend.Replace("'", "´"))
                    .Parameters.AddWithValue("?", mEleNome)
                    .Parameters.AddWithValue("?", mCodLay)
                    Dr_Count = .ExecuteNonQuery
                    If Dr_Count > 0 Then
                        mCodDr = "NULL"
                        ' The txtDispDr value is used only when IsNumeric accepts it; otherwise
                        ' mCodDr stays "NULL" and the last AeleDp parameter becomes DBNull.
                        If IsNumeric(txtDispDr.Text) Then mCodDr = txtDispDr.Text
                        mSql = "Insert Into AeleDp Values (?, ?, ?, ?, ?, ?, ?)"

                        .CommandText = mSql
                        .Parameters.Clear()
                        .Parameters.AddWithValue("?", mCodUnico)
                        ' A parse failure in any of these five fields is raised after TObj and
                        ' AeleBase are already written. Because Dr_Count is then positive, the
                        ' Catch block deletes nothing.
                        .Parameters.AddWithValue("?", ToSqlNumber(txtTensao.Text))
                        .Parameters.AddWithValue("?", ToSqlNumber(txtCapacidade.Text))
                        .Parameters.AddWithValue("?", ToSqlNumber(txtRuptura.Text))
                        .Parameters.AddWithValue("?", ToSqlNumber(txt5seg.Text))
                        .Parameters.AddWithValue("?", ToSqlNumber(Me.txtFatorCaract.Text))
                        ' CObj on both branches gives the If operator a common Object type, so
                        ' DBNull and a Double can share one parameter slot.
                        .Parameters.AddWithValue("?", If(mCodDr = "NULL", CObj(DBNull.Value), CObj(ToSqlNumber(mCodDr))))
                        AeleDp_Count = .ExecuteNonQuery
                    End If
                Else
                    MsgBox("Ocorreu uma restrição no cadastro do dispositivo. Verifique se todos os dados foram informados corretamente !", MsgBoxStyle.Information, "Dados incompletos")
                    ' When TObj reports no affected row, nothing else is written and no cache is
                    ' touched.
                    cmd = Nothing
                    Return False
                End If
            End With

            ' The cache is changed only after the database accepted the AeleBase row, so
            ' DtAeleBase and DtDr never hold a code the database lacks.
            If Dr_Count > 0 Then
                'AeleBase ===============================================================================
                Dim dr As DataRow = DtAeleBase.NewRow
                dr("CodEle") = mCodUnico
                dr("CodClas") = mGuid
                dr("EleMenu") = mTiElem
                dr("EleLeg") = mLegend
                dr("EleNome") = mEleNome
                dr("CodLay") = mCodLay
                dr("EleCor") = mGuidOpt1
                dr("EleEsc") = mGuidOpt2
                dr("EleLType") = mGuidOpt3
                dr("EleLTWid") = mGuidOpt4
                dr("EleDLine") = DBNull.Value
                dr("CodTub") = mGuidOpt6
                dr("Erased") = DBNull.Value
                DtAeleBase.Rows.Add(dr)
                'DR ======================================================================================

                dr = DtDr.NewRow
                dr("CodEle") = mCodUnico
                dr("Eleleg") = mLegend
                DtDr.Rows.Add(dr)

                ' Shows the generated six-character code on the form.
                txtCodele.Text = mCodUnico

            End If

            ' The properties cache may not be loaded; when it is Nothing the database row still
            ' exists but no cached row is added. VB's And evaluates both sides, which is harmless
            ' here because neither side dereferences the table.
            If AeleDp_Count > 0 And Not DtAELEDPpropriedades Is Nothing Then
                'AELEDPpropriedades ==================================================================
                Dim dr As DataRow = DtAELEDPpropriedades.NewRow
                dr("DpCod") = mCodUnico
                ' Cached values are the raw textbox text, not the parsed Doubles sent to the
                ' database.
                dr("DpTen") = txtTensao.Text
                dr("DpIn") = txtCapacidade.Text
                dr("DpIrup") = txtRuptura.Text
                dr("DpIt5s") = txt5seg.Text
                dr("DpAlfa") = Me.txtFatorCaract.Text
                If IsNumeric(txtDispDr.Text) Then
                    dr("DpDr") = txtDispDr.Text
                Else
                    dr("DpDr") = DBNull.Value
                End If
                DtAELEDPpropriedades.Rows.Add(dr)

            End If

            MsgBox("Os dados do novo dispositivo " & txtDispositivo.Text & " foram salvos com sucesso. Sempre verifique se os dados das tensões e curvas estão corretamente cadastrados !", MsgBoxStyle.Information, "Dispositivo salvo com sucesso")


            ' Refreshes the device list, and the entry panel is hidden only on the success path.
            FillLstDr()

            pnlDisp.Visible = False
            Return True

        Catch oErr As Exception
            LibraryError.CreateErrorGalravan(oErr, oErr.Message, False, mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "SaveProp", True, "", "suporte@empresa.example", Component_Library.ConnApower_)

            Try
                ' Removes the TObj row if the exception came after it was written but before
                ' AeleBase accepted the device, so TObj holds no code without an AeleBase row.
                ' Errors in this clean-up are swallowed so the method still returns False.
                If TObj_Count > 0 And Dr_Count = 0 Then
                    Dim CmdDelete As New OleDb.OleDbCommand
                    With CmdDelete
                        .CommandText = "Delete * From TObj Where CodEle = ?"
                        .Parameters.AddWithValue("?", mCodUnico)
                        .CommandType = CommandType.Text
                        .Connection = Component_Library.ConnApower
                        .ExecuteNonQuery()
                    End With
                End If

            Catch er As Exception
            End Try

            Return False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Deletes the curve selected in tdgJaule from AeleDpI2T by the DpKey in its first cell, then
    ''' removes the matching cached row and refills the curve grid.
    ''' </summary>
    Public Function DeleteCurve() As Boolean

        Try
            With Me.tdgJaule

                ' An empty grid means the selected device has no curves, so the properties panel
                ' is hidden and focus returns to the device combo.
                If .RowCount <= 0 Then
                    MsgBox("Não existem registros a serem excluidos. Verifique por favor se foi selecionado um dispositivo com propriedades cadastradas !", MsgBoxStyle.Information, "Registro inválido")
                    cbdDispositivos.Focus()
                    Me.pnlProp.Visible = False
                    Return False
                End If

                If .CurrentRow Is Nothing Then
                    MsgBox("Informe um registro válido na lista de curvas primeiro !", MsgBoxStyle.Information, "Registro inválido")
                    Me.tdgPropriedades.Focus()
                    Return False
                End If

                ' Cell 0 is the DpKey used for the delete; cells 2 to 5 appear only in the
                ' confirmation text. A DBNull in cell 0 cannot be converted to String and ends in
                ' the Catch block.
                Dim mKey_DpCod As String = .CurrentRow.Cells.Item(0).Value

                Dim mIn As String = .CurrentRow.Cells.Item(1).Value.ToString
                Dim mTen As String = .CurrentRow.Cells.Item(2).Value.ToString
                Dim mIn_Ten As String = .CurrentRow.Cells.Item(3).Value.ToString
                Dim mIcc As String = .CurrentRow.Cells.Item(4).Value.ToString
                Dim mI2t As String = .CurrentRow.Cells.Item(5).Value.ToString

                ' The IsNumeric check rejects blank or placeholder rows before any prompt is
                ' shown.
                If Not IsNumeric(mKey_DpCod) Then
                    MsgBox("Informe um registro válido na lista de curvas primeiro !", MsgBoxStyle.Information, "Registro inválido")
                    Me.tdgPropriedades.Focus()
                    Return False
                End If

                If MsgBox("Deseja realmente excluir os dados da curva relacionada ao dispositivo e sua capacidade de corrente ? Detalhes : " & vbCr &
                          vbCr & "Dispositivo : " & Me.cbdDispositivos.Text & vbCr &
                          "Tensão : " & mTen & vbCr &
                          "Capacidade de Corrente : " & mIn_Ten & vbCr &
                          "Corrente de curto circuito : " & mIcc & vbCr &
                          "Integral de Joule : " & mI2t, MsgBoxStyle.YesNo, "Excluir registro") = MsgBoxResult.No Then Return False

                Dim mstrDelete As String = "Delete * From AeleDpI2T Where DpKey = ?"


                Dim mCmdDelete As New OleDb.OleDbCommand
                Dim mReturn_Delete As Integer = 0

                With mCmdDelete
                    .Connection = Component_Library.ConnApower
                    .CommandText = mstrDelete
                    .Parameters.AddWithValue("?", mKey_DpCod)
                    .CommandType = CommandType.Text
                    mReturn_Delete = .ExecuteNonQuery
                End With
                mCmdDelete = Nothing


                If mReturn_Delete > 0 Then
                    ' The cached DpKey is matched as quoted text, and only the first matching row
                    ' is deleted. DataRow.Delete marks an existing row Deleted, or removes a row
                    ' added in this session.
                    If DtAELEDPI2T.Select("DpKey = '" & mKey_DpCod & "'").Length > 0 Then Dim dr As DataRow = DtAELEDPI2T.Select("DpKey = '" & mKey_DpCod & "'")(0) : dr.Delete()
                End If

                MsgBox("O registro e suas informações foram excluidas com sucesso !", MsgBoxStyle.Information, "Exclusão de registro")

                FillDtGrid_Curva()

            End With

            Return True


        Catch oErr As Exception
            LibraryError.CreateErrorGalravan(oErr, oErr.Message, False, mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "DeleteCurve", True, "", "suporte@empresa.example", Component_Library.ConnApower_)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks the fields, rejects a duplicate curve for the same device, voltage, current and
    ''' short-circuit current, takes the next DpKey, inserts into AeleDpI2T and mirrors the new row
    ''' into the cache.
    ''' </summary>
    Public Function SaveCurve()

        Try

            If ValidateFieldsCurve() = False Then Return False

            ' The duplicate check and key generation below both read DtAELEDPI2T, so
            ' FillDtGrid_Curva is called first when the table is not loaded yet.
            If DtAELEDPI2T Is Nothing Then FillDtGrid_Curva()

            ' DpTen, DpIn and DpIcc go into the filter unquoted as numbers, so they must use a
            ' period as the decimal mark. Commas are replaced only in the Icc field: "1,5" becomes
            ' 1.5.
            If DtAELEDPI2T.Select("DpCod = '" & cbdDispositivos.SelectedValue & "' and DpTen = " & Me.txtTensaoSelCurva.Text & " And DpIn = " & Me.txtDpInCurva.Text & " And DpIcc = " & Me.txtDpIcc.Text.Replace(",", ".") & "").Length > 0 Then
                MsgBox("Já existe um registro cadastrado com esses parâmetros. Não é necessário o cadastro. Verifique por favor os dados informados !", MsgBoxStyle.Information, "Registro existente")
                Me.txtDpIcc.Focus()
                Return False
            End If

            Dim mKey = "000001"

            If MsgBox("Deseja salvar os dados da nova curva ? Detalhes : " & vbCr &
                      vbCr & "Dispositivo : " & Me.cbdDispositivos.Text & vbCr &
                      "Tensão : " & txtTensaoSelCurva.Text & vbCr &
                      "Capacidade de corrente selecionada : " & txtDpInCurva.Text & vbCr &
                      "Corrente de curto circuito : " & txtDpIcc.Text & vbCr &
                      "Integral de Joule : " & txtDpi2t.Text, MsgBoxStyle.YesNo, "Salvar novo registro") = MsgBoxResult.No Then Return False


            ' The new DpKey is the highest existing key plus one. For example, "000041" plus 1
            ' gives 42, which is then passed to CompleteString. Keys of equal length sort the same
            ' as text or as numbers. With no curves cached, the default key "000001" is kept.
            Dim dv As New DataView(DtAELEDPI2T)
            dv.Sort = "DpKey DESC"
            If dv.Count > 0 Then
                Dim dr As DataRow = dv.ToTable.Rows(0)

                ' dr(0) reads the first column of the sorted copy, so DpKey must be the table's
                ' first column. The DataView shows current rows only, so curves deleted in this
                ' session are not counted.
                mKey = dr(0) + 1
                mKey = CompleteString(mKey, 6, "0", True)
            End If

            ' The six values follow the table's column order: key, device code, voltage, current,
            ' short-circuit current and Joule integral.
            Dim mStrSql As String = "Insert into AeleDpI2T Values (?, ?, ?, ?, ?, ?)"

            Dim cmd As New OleDb.OleDbCommand

            Dim mReturn As Integer = 0

            With cmd

                .CommandType = CommandType.Text
                .CommandText = mStrSql
                .Parameters.AddWithValue("?", mKey)
                .Parameters.AddWithValue("?", CStr(cbdDispositivos.SelectedValue))
                .Parameters.AddWithValue("?", ToSqlNumber(txtTensaoSelCurva.Text))
                .Parameters.AddWithValue("?", ToSqlNumber(txtDpInCurva.Text))
                ' Icc and i2t have commas replaced before the invariant parse, so "2,5" becomes
                ' 2.5. Voltage and current are parsed as typed, so a comma in those fields throws.
                .Parameters.AddWithValue("?", ToSqlNumber(Me.txtDpIcc.Text.Replace(",", ".")))
                .Parameters.AddWithValue("?", ToSqlNumber(txtDpi2t.Text.Replace(",", ".")))
                .Connection = Component_Library.ConnApower
                mReturn = .ExecuteNonQuery

            End With

            ' The cached row stores the raw text and is added only when the database reported an
            ' inserted row.
            If mReturn > 0 Then
                Dim drInsert As DataRow = DtAELEDPI2T.NewRow
                drInsert("DpKey") = mKey
                drInsert("DpCod") = cbdDispositivos.SelectedValue
                drInsert("DpTen") = txtTensaoSelCurva.Text
                drInsert("DpIn") = txtDpInCurva.Text
                drInsert("DpIcc") = txtDpIcc.Text
                drInsert("Dpi2T") = txtDpi2t.Text
                DtAELEDPI2T.Rows.Add(drInsert)
            End If

            ' Refills the curve grid even when the insert affected no row.
            FillDtGrid_Curva()


            Return True

        Catch oErr As Exception
            LibraryError.CreateErrorGalravan(oErr, oErr.Message, False, mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "SaveProp", True, "", "suporte@empresa.example", Component_Library.ConnApower_)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the selected property of the device, first its curves in AeleDpI2t that match DpCod,
    ''' DpTen and DpIn, then the AeleDp row that also matches DpIrup and DpIt5s, and mirrors both
    ''' deletes in the caches.
    ''' </summary>
    Public Function DeleteProp() As Boolean

        Try

            With Me.tdgPropriedades

                If .RowCount <= 0 Then
                    MsgBox("Não existem registros a serem excluidos. Verifique por favor se foi selecionado um dispositivo com propriedades cadastradas !", MsgBoxStyle.Information, "Registro inválido")
                    cbdDispositivos.Focus()
                    Me.pnlProp.Visible = False
                    Return False
                End If

                If .CurrentRow Is Nothing Then
                    MsgBox("Informe um registro válido na lista de propriedades primeiro !", MsgBoxStyle.Information, "Registro inválido")
                    Me.tdgPropriedades.Focus()
                    Return False
                End If

                ' mDispName holds the voltage cell: it fills the DpTen parameters and the "Tensão"
                ' line of the prompt. Cells 3 to 6 have commas replaced so they can go into
                ' numeric filters and the invariant parser.
                Dim mCod As String = .CurrentRow.Cells.Item(0).Value.ToString
                Dim mDispName As String = .CurrentRow.Cells.Item(1).Value.ToString
                Dim mIn As String = .CurrentRow.Cells.Item(2).Value.ToString
                Dim mIrup As String = .CurrentRow.Cells.Item(3).Value.ToString.Replace(",", ".")
                Dim mIt5s As String = .CurrentRow.Cells.Item(4).Value.ToString.Replace(",", ".")
                Dim mAlfa As String = .CurrentRow.Cells.Item(5).Value.ToString.Replace(",", ".")
                Dim mDr As String = .CurrentRow.Cells.Item(6).Value.ToString.Replace(",", ".")

                Dim mDr_Aux As String = "Não informado"

                If Not IsNumeric(mCod) Then
                    MsgBox("Informe um registro válido na lista de propriedades primeiro !", MsgBoxStyle.Information, "Registro inválido")
                    Me.tdgPropriedades.Focus()
                    Return False
                End If

                ' An empty cell 6 is shown as the "Não informado" placeholder in the prompt.
                If Not mDr = "" Then mDr_Aux = mDr

                If MsgBox("ATENÇÃO - EXCLUSÃO !!! Deseja realmente excluir os dados da propriedade relacionada ao dispositivo selecionado (Caso possua dados de curvas relacionadas com esta propriedade, as mesmas também serão excluidas). Deseja continuar ? Detalhes : " & vbCr &
                          vbCr & "Dispositivo : " & Me.cbdDispositivos.Text & vbCr &
                          "Tensão : " & mDispName & vbCr &
                          "Capacidade de Corrente : " & mIn & vbCr &
                          "Corrente de ruptura : " & mIrup & vbCr &
                          "Corrente p/5 Seg. : " & mIt5s & vbCr &
                          "Fator característico : " & mAlfa & vbCr &
                          "Dispositivo DR = " & mDr_Aux, MsgBoxStyle.YesNo, "Excluir registro") = MsgBoxResult.No Then Return False

                ' The curves are removed before the property that owns them. A zero count here
                ' does not stop the property delete, since a property may have no curves.
                Dim mstrDelete As String = "Delete * From AeleDpI2t Where DpCod = ? and DpTen = ? And DpIn = ?"
                Dim mCmdDelete As New OleDb.OleDbCommand
                Dim mReturn_Delete As Integer = 0

                With mCmdDelete
                    .Connection = Component_Library.ConnApower
                    .CommandText = mstrDelete
                    .Parameters.AddWithValue("?", mCod)
                    ' mDispName and mIn keep any comma, so the invariant parse throws on a value
                    ' such as "2,5".
                    .Parameters.AddWithValue("?", ToSqlNumber(mDispName))
                    .Parameters.AddWithValue("?", ToSqlNumber(mIn))

                    .CommandType = CommandType.Text
                    mReturn_Delete = .ExecuteNonQuery
                End With


                If mReturn_Delete > 0 Then
                    If Not DtAELEDPI2T Is Nothing Then
                        ' Every cached curve that matches the three keys is deleted, mirroring the
                        ' multi-row database delete.
                        If DtAELEDPI2T.Select("DpCod = '" & mCod & "' and DpTen = " & mDispName & " And DpIn = " & mIn).Length > 0 Then
                            Dim drDelete() As DataRow = DtAELEDPI2T.Select("DpCod = '" & mCod & "' and DpTen = " & mDispName & " And DpIn = " & mIn)
                            For Each dr As DataRow In drDelete
                                dr.Delete()
                            Next
                        End If
                    End If
                End If

                ' Reset so the next count reflects only the AeleDp delete.
                mReturn_Delete = 0

                mstrDelete = "Delete * From AeleDp Where DpCod = ? and DpTen = ? And DpIn = ? And DpIrup = ? And DpiT5s = ?"

                With mCmdDelete
                    .CommandText = mstrDelete
                    ' The command is reused, so the three curve parameters must be cleared;
                    ' otherwise they would occupy the first placeholder positions of the
                    ' five-parameter statement.
                    .Parameters.Clear()
                    .Parameters.AddWithValue("?", mCod)
                    .Parameters.AddWithValue("?", ToSqlNumber(mDispName))
                    .Parameters.AddWithValue("?", ToSqlNumber(mIn))
                    .Parameters.AddWithValue("?", ToSqlNumber(mIrup))
                    .Parameters.AddWithValue("?", ToSqlNumber(mIt5s))
                    mReturn_Delete = .ExecuteNonQuery
                End With
                mCmdDelete = Nothing

                If mReturn_Delete > 0 Then
                    ' Only the first cached property row that matches is deleted, with the same
                    ' five values used as the database delete.
                    If DtAELEDPpropriedades.Select("DpCod = '" & mCod & "' and DpTen = " & mDispName & " And DpIn = " & mIn & " And DpIrup = " & mIrup & " And DpiT5s = " & mIt5s & "").Length > 0 Then
                        Dim dr As DataRow = DtAELEDPpropriedades.Select("DpCod = '" & mCod & "' and DpTen = " & mDispName & " And DpIn = " & mIn & " And DpIrup = " & mIrup & " And DpiT5s = " & mIt5s & "")(0)
                        dr.Delete()
                    End If
                End If

                MsgBox("O registro e suas informações foram excluidas com sucesso !", MsgBoxStyle.Information, "Exclusão de registro")

                ' Both grids are refilled because deleting a property can also remove its curves.
                FillDtGrid_Prop()
                FillDtGrid_Curva()

            End With

            Return True


        Catch oErr As Exception
            LibraryError.CreateErrorGalravan(oErr, oErr.Message, False, mVar_NameApplication, mVar_NameOwner, mvar_NameClass, "DeleteProp", True, "", "suporte@empresa.example", Component_Library.ConnApower_)

            Return False
        End Try
    End Function
End Class
