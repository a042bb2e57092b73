' Lets the user pick a camera block from the active AutoCAD drawing, compute its lens values from
' focal distance and object size, and store them per project in the ApwrLente table. Load reads
' the project id and drawing name from configuration, opens the OLE DB connection held in
' ApwrConn_, fills DtApwrLente with the project's rows and builds the camera combo from
' ArrayObject, whose entries are "|"-separated strings indexed by the combo's SelectedIndex.
' Choosing a camera runs GetFieldLente to reload the values saved for its handle; Calc runs
' CalculaLente, which fills object size and opening angle and then calls LenteSugerida and
' VerificaIntervalo to pick a standard lens. Save and Delete write to the table and then refill
' DtApwrLente, so later lookups see the change. Draw and Obstacle queue LISP expressions on the
' drawing's command line and hide the form, while Visualizar zooms to the camera through
' ObjectFromHandle and ZoomWin.
Imports Galravan.Library.Log.Error
Imports System.Data.OleDb
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Public Class frmVisao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opened in Load and used by every ApwrLente command and adapter in this form, including
    ''' MaxIdLente and the grid edit. It is disposed in the Disposed handler; if Load fails before
    ''' it is assigned, it stays Nothing and later database calls throw into their Catch blocks.
    ''' </summary>
    Dim ApwrConn_ As OleDbConnection

    Private Declare Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hwndCaller As Integer, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer

    Private Const HH_DISPLAY_TOPIC As Integer = &H0
    Private Const HH_SET_WIN_TYPE As Integer = &H4
    Private Const HH_GET_WIN_TYPE As Integer = &H5
    Private Const HH_GET_WIN_HANDLE As Integer = &H6
    Private Const HH_DISPLAY_TEXT_POPUP As Integer = &HE 'Display string Resource ID or text in a pop-up window.
    Private Const HH_HELP_CONTEXT As Integer = &HF ' Display mapped numeric value in dwData
    Private Const HH_TP_HELP_CONTEXTMENU As Integer = &H10
    Private Const HH_TP_HELP_WM_HELP As Integer = &H11

    'Variáveis para ambiente AutoCAD
    Private mVar_ArrayObject As Object
    Private mVar_CadApplication As Autodesk.AutoCAD.ApplicationServices.Document

    Private Shared mVar_DataSource As DataTable
    Private Shared mVar_OnlyInfoProject As Boolean
    Private Shared mVar_DwgName As String

    ''' <summary>
    ''' Project id read from configuration in Load. Every ApwrLente select filters on it and every
    ''' insert stores it in the ID column, so rows from other projects are never loaded into
    ''' DtApwrLente.
    ''' </summary>
    Private IdTactual As Integer
    ''' <summary>
    ''' Drawing name from configuration, written to the DES_DWG column on save and passed to the
    ''' print form as DwgName.
    ''' </summary>
    Private DES_DWG As String

    ''' <summary>
    ''' In-memory copy of this project's ApwrLente rows. GetFieldLente and SaveRegister search it
    ''' with Select, so after each insert, update or delete it is replaced by a fresh fill; the grid
    ''' edit patches one row in place instead.
    ''' </summary>
    Dim DtApwrLente As New DataTable
    Dim Id_LenteDefault As Short
    Private LibraryError As LibraryError

    '--------atelier------
    Private TabDadosVisao As New DataTable
    Dim TabLentes As New DataTable
    '-----------------------


    Private Shared mVar_NameClass As String = "frmVisao"

    ''' <summary>
    ''' Camera entries set by the caller before the form loads, since Load reads them. Each is split
    ''' on "|": field 0 is stored as DES_OBJECTID, field 1 is used as the entity handle, field 2 as
    ''' the block name and field 3 as the description. Every reader indexes it by
    ''' cboCamera.SelectedIndex, so its order must match the order the combo was built in.
    ''' </summary>
    Public Property ArrayObject() As Object
        Get
            ArrayObject = mVar_ArrayObject
        End Get
        Set(ByVal Value As Object)
            mVar_ArrayObject = Value
        End Set
    End Property

    ''' <summary>
    ''' Shows a fixed explanation of the object-width option versus the calculated distance and
    ''' angle values.
    ''' </summary>
    Private Sub PicHelp_Click(sender As System.Object, e As System.EventArgs) Handles PicHelp.Click
        Dim msgHelp As String = ""

        msgHelp = "A opção ""Utilizar a largura do objeto"" fará com que a visualização da visão de abrangência da câmera seja desenhada de acordo com o valor informado no campo"
        msgHelp = msgHelp + " pelo usuário. Caso esteja desmarcada, será utilizada os parâmetros calculados pelo formulário nos campos de distância e ângulo de abertura da lente. Por padrão, sempre será utilizado as informações de distância e ângulos de abragência..."
        msgHelp = msgHelp + vbCr + "Caso tenha alguma dúvida com relação"
        msgHelp = msgHelp + " a utilização da função, por favor entrar em contato com nosso suporte técnico ou visualizar a documentação de ajuda da aplicação..."

        MessageBox.Show(msgHelp, "Auxílio ao usuário", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' SendStringToExecute only queues the expression, so it runs after this handler returns and
    ''' the drawing regains control. The form is hidden rather than disposed, so its fields,
    ''' connection and tables survive until it is shown again.
    ''' </summary>
    Private Sub btnObst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnObst.Click
        Dim ThisDrawing As Autodesk.AutoCAD.ApplicationServices.Document = _
            Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

        Dim strCommand As String
        strCommand = "(InformarObstaculo)"
        ThisDrawing.SendStringToExecute(strCommand & vbCr, True, False, False)

        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Validates the inputs the LISP routine needs, then sends the camera handle, the focal
    ''' distance and either the object size or the lens angle, plus a flag telling which one was
    ''' sent.
    ''' </summary>
    Private Sub btnDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDraw.Click
        Try
            ' txtDesHandle is cleared on every camera change and refilled only when the selected
            ' entry has a value, so it is empty when no camera exists or none is selected.
            If txtDesHandle.Text = "" Then
                MsgBox("Não foi informado nenhuma câmera válida. Verifique por favor se existem câmeras inseridas em seu desenho ou se foram calculados todas as informações relacionadas à mesmas !", MsgBoxStyle.Information, "Câmera inválida")
                If cboCamera.Enabled Then
                    cboCamera.Focus()
                End If
                Exit Sub
            End If

            ' The focal distance is only checked for being non-empty here and is sent exactly as
            ' typed.
            If Me.Text1.Text = "" Then
                MsgBox("Informe a distância focal primeiro !", MsgBoxStyle.Information, "Campos inválido")
                Me.Text1.Focus()
                Exit Sub
            End If

            If Me.chkLarg.Checked Then
                If Not IsNumeric(Me.Text2.Text) Then
                    MsgBox("Informe o tamanho do objeto primeiro !", MsgBoxStyle.Information, "Campos inválido")
                    Me.Text2.Focus()
                    Exit Sub
                End If

                ' CDbl is reached only after IsNumeric passed, so it cannot throw here; zero and
                ' negative sizes are rejected.
                If CDbl(Me.Text2.Text) <= 0 Then
                    MsgBox("O valor do campo 'Tamanho do objeto' deve assumir um valor maior do que 0 (Zero) !", MsgBoxStyle.Information, "Campos inválido")
                    Me.Text2.Focus()
                    Exit Sub
                End If
            Else
                If Not IsNumeric(Me.Text4.Text) Then
                    MsgBox("Informe o ângulo de abertura da lente !", MsgBoxStyle.Information, "Campos inválido")
                    Me.Text4.Focus()
                    Exit Sub
                End If

                If CDbl(Me.Text4.Text) <= 0 Then
                    MsgBox("O ângulo de abertura da lente deve assumir um valor maior do que 0 (Zero) !", MsgBoxStyle.Information, "Campos inválido")
                    Me.Text4.Focus()
                    Exit Sub
                End If
            End If

            Dim ThisDrawing As Autodesk.AutoCAD.ApplicationServices.Document = _
                Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

            Dim strCommand As String

            ' Example: handle 2A3, distance 10 and angle 22,60 with the box unchecked give
            ' (apwrvisaocamera "2A3" "10" "22,60" "T"); with it checked, the third argument is
            ' Text2 and the flag is "F". Every argument is wrapped in double quotes, so the
            ' routine receives strings.
            If Me.chkLarg.Checked Then
                strCommand = "(apwrvisaocamera """ & Me.txtDesHandle.Text & """ """ & Me.Text1.Text & """ """ & Me.Text2.Text & """ ""F"")"
            Else
                strCommand = "(apwrvisaocamera """ & Me.txtDesHandle.Text & """ """ & Me.Text1.Text & """ """ & Me.Text4.Text & """ ""T"")"
            End If

            ThisDrawing.SendStringToExecute(strCommand & vbCr, True, False, False)

            Me.Visible = False
        Catch ex As Exception
            ' Errors are passed to LibraryError with this method's name so the report identifies
            ' where they occurred.
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "btnDraw_Click", True, "", "suporte@empresa.example", Nothing)
        End Try
    End Sub

    Private Sub btnCloseConsult_Click(sender As System.Object, e As System.EventArgs) Handles btnCloseConsult.Click
        If pnlConsult.Visible Then
            pnlConsult.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The grid is rebuilt only when the panel opens, so it reflects DtApwrLente as it was at that
    ''' moment.
    ''' </summary>
    Private Sub btnConsult_Click(sender As System.Object, e As System.EventArgs) Handles btnConsult.Click
        If pnlConsult.Visible Then
            pnlConsult.Visible = False
        Else
            pnlConsult.Visible = True
            GetAllCam_Project()
        End If
    End Sub

    ''' <summary>
    ''' Clears the numeric boxes and txtId_Lente; with txtId_Lente empty, the next save inserts a
    ''' new row unless SaveRegister finds a handle-less row to reuse.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ClearField()

        Me.Text1.Focus()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteRegister()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveRegister()
    End Sub

    ''' <summary>
    ''' Disposing the form raises the Disposed handler, which closes the database connection.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        giReturnDoModal_Class = 0
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' Opens the print form modally on the already loaded DtApwrLente, so unsaved field edits are
    ''' not included. The rdoAll radio button decides whether the report covers everything or only
    ''' the project information.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim frmPrint As New frmPrint

        With frmPrint
            .DataSource = DtApwrLente
            .DwgName = DES_DWG
            .TypePrint = "printlayout1"
            .TypeForm = "ApwrVisao"

            If rdoAll.Checked = True Then
                .OnlyInfoProject = False
            Else
                .OnlyInfoProject = True
            End If

            .TopMost = True
            .ShowDialog()
        End With

        frmPrint = Nothing
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Call CalculaLente()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Call CallHelp()
    End Sub

    ''' <summary>
    ''' Zooms to the selected camera by handle. The entry is taken by SelectedIndex from ArrayObject
    ''' and field 1, the handle, is passed to ZoomObject.
    ''' </summary>
    Private Sub btnVisualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizar.Click
        Dim objObject As Object = Nothing : Dim DesObject As String = ""

        Dim intId As Short = 0

        If cboCamera.SelectedValue.ToString = "" Then
            MsgBox("Selecione um objeto (Câmera) válido primeiro !", MsgBoxStyle.Information, "Objeto inválido")
            cboCamera.Focus()
        Else
            intId = Me.cboCamera.SelectedIndex
            DesObject = CStr(Me.mVar_ArrayObject(intId).ToString.Split("|")(1))
            objObject = Me.mVar_ArrayObject(intId).ToString.Split("|")(0).ToString.Replace("(", "").Replace(")", "")
            Call ZoomObject(DesObject, 20)
        End If
    End Sub

    Private Sub cboCamera_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboCamera.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Also fires during Load when the combo's DataSource is assigned. GetFieldLente runs first and
    ''' clears and reloads the value fields for the new selection, and then the handle box is
    ''' refilled from the same ArrayObject entry.
    ''' </summary>
    Private Sub cboCamera_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles cboCamera.SelectedValueChanged
        Call GetFieldLente()
        Me.txtDesHandle.Text = ""

        ' Nothing is the value when the combo has no bound item, for example while the binding is
        ' being set up.
        If cboCamera.SelectedValue Is Nothing Then
            Exit Sub
        Else
            If cboCamera.SelectedValue.ToString <> "" Then
                Dim DesName As String = ""

                ' The handle comes from ArrayObject field 1 at the combo's index, not from the
                ' combo's value, so both lists must stay in the same order.
                If Not Me.mVar_ArrayObject Is Nothing Then
                    DesName = CStr(Me.mVar_ArrayObject(cboCamera.SelectedIndex).ToString.Split("|")(1)).ToString
                End If

                Me.txtDesHandle.Text = DesName.ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' The form owns ApwrConn_ and releases it here, whether it was closed by btnClose or disposed
    ''' another way.
    ''' </summary>
    Private Sub frmVisao_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Me.LibraryError = Nothing
        If ApwrConn_ IsNot Nothing Then ApwrConn_.Dispose()
    End Sub

    Private Sub frmVisao_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' These defaults match the fallbacks in SaveRegister, where IdCCD starts at "3" (Option2)
        ' and MaisSig "H" comes from Option7.
        Option2.Checked = True
        Option7.Checked = True

        LibraryError = New LibraryError

        Try

            ' IdTactual and DES_DWG come from Dratevio.cfg in the install folder, and every
            ' ApwrLente query below filters by IdTactual. A missing or non-numeric id makes CInt
            ' fail into the Catch.
            IdTactual = CInt(Galravan_GetCfg("AppData", "AENGEPROJID", GetAppInstall() & "Dratevio.cfg"))
            DES_DWG = CStr(Galravan_GetCfg("AppData", "AENGEDWG", GetAppInstall() & "Dratevio.cfg"))

            ' The wrapper object only opens the connection; it is dropped right away while the
            ' open connection is kept in ApwrConn_.
            Dim ApwrConn As New Galravan.Library.Db.LibraryConnection
            With ApwrConn
                .TypeDb = "APOWER_"

                ApwrConn_ = .Galravan_OpenConnectionDB
            End With
            ApwrConn = Nothing

            ' IdTactual is an Integer produced by CInt, so the concatenated filter holds only
            ' digits.
            Dim DtApwrLente_ As New OleDb.OleDbDataAdapter("Select * From ApwrLente Where Id = " & CStr(Me.IdTactual), ApwrConn_)
            DtApwrLente_.Fill(DtApwrLente)

            Dim DescCam As String = "", DesDwg_ As String = "", CodLente As String = "", DesMsgEstrutura As String = "Não foram encontradas câmeras no desenho. Verifique por favor !"

            ' With no cameras the combo shows a message and is disabled. GetFieldLente then skips
            ' its combo-text check and looks up DES_HANDLE = '', which matches a row saved earlier
            ' without a handle.
            If mVar_ArrayObject Is Nothing OrElse Me.mVar_ArrayObject.count <= 0 Then
                'Adicionando em uma combo
                Me.cboCamera.Items.Add(DesMsgEstrutura)
                Me.cboCamera.Text = DesMsgEstrutura : Me.cboCamera.Enabled = False
                Me.btnVisualizar.Enabled = False

                Call GetFieldLente()
            Else
                'Adicionando em dicionário a lista de câmeras
                Dim forminstance As New Scripting.Dictionary
                Dim strCommand As String

                ' An entry with fewer than four "|" fields makes Split(...)(3) throw, and Load
                ' jumps to its Catch with the combo left unbound.
                For Each strCommand In Me.mVar_ArrayObject
                    DescCam = strCommand.ToString.Split("|")(3)
                    DesDwg_ = strCommand.ToString.Split("|")(1)
                    CodLente = strCommand.ToString.Split("|")(0)

                    'Adicionando em dicionário
                    If DescCam = "" Then DescCam = "Objeto nao detalhado - (" + CodLente + ")"
                    ' The description is the dictionary key, and Scripting.Dictionary.Add raises
                    ' an error for a key that already exists, so two cameras with the same
                    ' description send Load into its Catch.
                    Call forminstance.Add(DescCam.ToString, CodLente)
                Next

                'Atribui o dicionário à combo
                Me.cboCamera.DataSource = New BindingSource(forminstance, Nothing)
                Me.cboCamera.DisplayMember = "Key"
            End If

            DtApwrLente_ = Nothing

            '-------------------- Atelier -------------------------:
            Dim DtDadosVisao As New OleDbDataAdapter("select ID,DF,CCCD,TAMOBJ,VPOS from ATELDADOS WHERE id = " & Id_Tactual & "", ConnApower)
            DtDadosVisao.Fill(TabDadosVisao)
            Call BuscaDadosVisao()


        Catch ex As Exception
            ' This handler passes ConnApower_ to the error routine, while most other handlers in
            ' the form pass Nothing.
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "Load_FrmVisao", True, "", "suporte@empresa.example", ConnApower_)
        End Try
    End Sub

    Private Sub txtLargObj_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLargObj.KeyPress
        ' Keystrokes in the object-width box are filtered by Trata_Keypress with the flags shown.
        Call Trata_Keypress(e, True, True, True, False, False, False)
    End Sub

    Private Sub txtLargObj_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLargObj.TextChanged

    End Sub

    Private Sub Text1_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles Text1.TextChanged
        ' Each edit of Text1, Text2 and Text3 is passed to ConfiguraTxt_ValorValido with the same
        ' arguments.
        Call ConfiguraTxt_ValorValido(Text1, True, True, 0D, True)
    End Sub

    Private Sub Text2_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles Text2.TextChanged
        Call ConfiguraTxt_ValorValido(Text2, True, True, 0D, True)
    End Sub

    Private Sub Text3_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles Text3.TextChanged
        Call ConfiguraTxt_ValorValido(Text3, True, True, 0D, True)
    End Sub

    Private Sub Text5_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles Text5.TextChanged

    End Sub

    Private Sub gridConsulta_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridConsulta.CellContentClick

    End Sub

    ''' <summary>
    ''' Only column 1, the description, is editable in the grid. The new text is written to the
    ''' database by the Id_Lente held in hidden column 0 and then copied into the matching
    ''' DtApwrLente row, so the in-memory table agrees with the database without a refill.
    ''' </summary>
    Private Sub gridConsulta_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridConsulta.CellEndEdit
        Dim newData As String = ""

        If e.ColumnIndex = 1 Then 'Descrição da câmera
            With Me.gridConsulta
                newData = .CurrentCell.Value

                ' An empty description is rejected before any database call, but the grid cell
                ' still shows the emptied value.
                If newData = "" Then
                    MsgBox("Informe a descrição da câmera para que os dados possam ser atualizados !", MsgBoxStyle.Information, "Campo inválido")
                    Exit Sub
                End If

                '----------------
                Dim select_ As String, del As OleDbCommand
                ' The markers are bound by position, so the description parameter is added before
                ' the id to match the statement.
                select_ = "Update ApwrLente Set DES_DESCRICAOBLOCK = ?"
                select_ = select_ + " Where Id_Lente = ?"
                Dim IdLente As Object = .CurrentRow.Cells(0).Value

                del = New OleDbCommand
                With del
                    .CommandText = select_
                    .CommandType = CommandType.Text
                    .Connection = ApwrConn_
                    .Parameters.AddWithValue("@DES_DESCRICAOBLOCK", newData)
                    .Parameters.AddWithValue("@Id_Lente", IdLente)
                    .ExecuteNonQuery()
                End With

                ' Select finds the row by the same id used in the update; the (0) index expects
                ' that row to be present in the loaded table.
                Dim datarow As DataRow = DtApwrLente.Select("Id_Lente = " & .CurrentRow.Cells(0).Value)(0)
                datarow.BeginEdit()
                datarow("DES_DESCRICAOBLOCK") = newData
                datarow.EndEdit()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Checking the box disables the angle input and enables the object width; unchecking reverses
    ''' this, so only one of the two sources is editable at a time.
    ''' </summary>
    Private Sub chkLarg_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkLarg.CheckedChanged
        If Me.chkLarg.Checked = True Then
            Me.Text4.Enabled = False : Me.lblAngAbertMed.Enabled = False : Me.lblAngAbert.Enabled = False

            Me.txtLargObj.Enabled = True : Me.lblLargObj.Enabled = True
        Else
            Me.Text4.Enabled = True : Me.lblAngAbertMed.Enabled = True : Me.lblAngAbert.Enabled = True

            Me.txtLargObj.Enabled = False : Me.lblLargObj.Enabled = False
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''    EXCLUSÃO     '''''''''''''''''
    ''''''''''''''''''    DE DADOS    '''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''
    Function DeleteRegister()

        Try
            ' txtId_Lente is filled only by GetFieldLente when a saved row exists for the camera,
            ' so an empty box means there is nothing to delete.
            If Me.txtId_Lente.Text = "" Then
                MsgBox("Informe um registro válido primeiro (Selecione um objeto que tenha sido salvo seus dados anteriormente) !", MsgBoxStyle.Information, "Registro inválido")
                Me.cboCamera.Focus()
                Return False
            End If

            If MsgBox("Deseja realmente excluir os dados salvos do objeto " & Me.cboCamera.SelectedValue & "? ", MsgBoxStyle.YesNo, "Excluir registro") = MsgBoxResult.No Then Return False

            Dim select_ As String, del As OleDbCommand
            ' Deletes by the primary id alone and does not check the project, because the id was
            ' read from this project's rows.
            select_ = "Delete From ApwrLente Where Id_Lente = ?"

            del = New OleDbCommand
            With del
                .CommandText = select_
                .CommandType = CommandType.Text
                .Connection = ApwrConn_
                .Parameters.AddWithValue("@Id_Lente", CInt(Me.txtId_Lente.Text))
                .ExecuteNonQuery()
            End With

            ClearField()

            ' This local adapter shares the field's name, so Me.DtApwrLente is the table and the
            ' unqualified name is the adapter that refills it.
            Dim DtApwrLente As New OleDb.OleDbDataAdapter("Select * From ApwrLente Where Id = " & CStr(Me.IdTactual), ApwrConn_)
            Me.DtApwrLente = Nothing : Me.DtApwrLente = New DataTable : DtApwrLente.Fill(Me.DtApwrLente) : DtApwrLente = Nothing

            'Foco para primeiro campo ..
            Me.Text1.Focus()

            Return True
        Catch ex As Exception
            MsgBox("Falha ao excluir dados - " & ex.Message, MsgBoxStyle.Information, "Falha ao excluir")
            Return False
        End Try
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''     GRAVAÇÃO     '''''''''''''''''
    ''''''''''''''''''''    DOS     '''''''''''''''''''
    ''''''''''''''''''    DADOS    '''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Function SaveRegister()

        Try
            If ValidateField() = False Then
                Return False
            End If

            ' When no id is shown, a project row with an empty handle is reused. Saving with no
            ' cameras in the drawing then keeps updating that single row instead of inserting a
            ' new one each time.
            If txtId_Lente.Text = "" Or txtId_Lente.Text = "0" Then
                If Me.DtApwrLente.Select("Id = " & Me.IdTactual & " And Des_Handle = ''").Length > 0 Then
                    Me.txtId_Lente.Text = Me.DtApwrLente.Select("Id = " & Me.IdTactual & " And Des_Handle = ''")(0).Item("Id_Lente").ToString
                End If
            End If

            ' "0" is treated the same as empty below and selects the insert path.
            If Me.txtId_Lente.Text = "" Then Me.txtId_Lente.Text = "0"

            If MsgBox("Deseja salvar os dados relacionados ao objeto selecionado acima ?", MsgBoxStyle.YesNo, "Salvar dados") = MsgBoxResult.No Then
                Return False
            End If

            Dim IdCCD As String = "3", TamObj As Double = 0, Des_Handle As String = "", ObjectId As String = "", CodLente As String = "", DesLente As String = "", NomBlock As String = ""

            ' With no camera entries the handle, object id, block name and description stay "",
            ' which is what lets the handle-less lookup above find the row again.
            If mVar_ArrayObject Is Nothing Then
            Else
                If Me.mVar_ArrayObject.count <= 0 Then

                Else
                    Dim intId As Short = 0
                    intId = Me.cboCamera.SelectedIndex

                    Des_Handle = CStr(Me.mVar_ArrayObject(intId).ToString.Split("|")(1))
                    ObjectId = CStr(Me.mVar_ArrayObject(intId).ToString.Split("|")(0))
                    CodLente = ""
                    ' Commas in the description and block name are replaced with dots before they
                    ' are stored.
                    DesLente = CStr(Me.mVar_ArrayObject(intId).ToString.Split("|")(3)).Replace(",", ".")
                    NomBlock = CStr(Me.mVar_ArrayObject(intId).ToString.Split("|")(2)).Replace(",", ".")
                End If
            End If

            Dim DistObj As Double, TamObjDist As Double, AngLente As Decimal
            Dim AngObjAbert As Double, MaisSig As String, TamF As Double
            '  1/2,2/3,1/3,1/4;
            Dim NomBlockDft As String

            DistObj = CDbl(Me.Text1.Text)
            TamObjDist = CDbl(Me.Text2.Text)

            ' Radio button to IdCCD code: Option5 gives "1", Option1 "2", Option2 "3", Option3
            ' "4", Option4 "5"; GetFieldLente maps the codes back the same way. If none is
            ' checked, the default "3" is kept.
            If Me.Option1.Checked = True Then
                IdCCD = "2"
            ElseIf Me.Option2.Checked = True Then
                IdCCD = "3"
            ElseIf Me.Option3.Checked = True Then
                IdCCD = "4"
            ElseIf Me.Option4.Checked = True Then
                IdCCD = "5"
            ElseIf Me.Option5.Checked = True Then
                IdCCD = "1"
            End If

            If Option7.Checked = True Then
                MaisSig = "H"
            Else
                MaisSig = "V"
            End If

            ' The "0" prefix turns an empty box into 0. Under a comma-decimal culture "4,5"
            ' becomes "04,5", which is 4.5; a negative value such as "-3" becomes "0-3", which
            ' fails conversion and ends in the Catch.
            AngObjAbert = CDbl("0" + Me.Text3.Text)
            AngLente = CDec("0" + Me.Text4.Text)
            TamF = CDbl("0" + Me.Text5.Text)
            TamObj = CDbl("0" + Me.txtLargObj.Text)
            ' A camera with no description is stored with the default text read from the install
            ' folder's ini file.
            NomBlockDft = CStr(Galravan_GetCfg("CampoVisao", "DescricaoCam", GetAppInstall() & "Iniapp.ini"))

            If DesLente.Trim.ToString = "" Then DesLente = NomBlockDft

            Dim DesDwg As String = DES_DWG

            ' The new id comes from the maximum over the whole table, not only this project's
            ' rows.
            Dim ID_LENTE As Integer = MaxIdLente()
            Dim strCommand As String, strCommand_Update As String
            ' OLE DB binds "?" markers by position, not by name. For an insert, parameters must be
            ' added as ID_LENTE, ID, then the fourteen below, in the table's column order. The
            ' sixteenth column is the object width.
            strCommand = "Insert Into ApwrLente Values(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

            strCommand_Update = "Update ApwrLente Set DES_HANDLE = ?, " + _
                            "DES_OBJECTID = ?, " + _
                            "DES_CODELE = ?, " + _
                            "NUM_DFOCAL = ?, " + _
                            "NUM_TAM = ?, " + _
                            "IDT_CCD = ?, " + _
                            "IDT_MAISSIG = ?, " + _
                            "NUM_TAMFOCAL = ?, " + _
                            "NUM_ANG = ?, " + _
                            "NUM_LENTESUG = ?, " + _
                            "DES_NAMEBLOCK = ?, " + _
                            "DES_DESCRICAOBLOCK = ?, " + _
                            "DES_DWG = ?, " + _
                            "NUM_LARGOBJ = ?"

            strCommand_Update = strCommand_Update + " Where Id_Lente = ?"

            Dim ins As OleDbCommand
            ins = New OleDbCommand
            With ins
                .CommandType = CommandType.Text
                .Connection = ApwrConn_

                ' The same empty-or-"0" test as above decides between insert and update, so the
                ' reuse lookup can turn an insert into an update of the handle-less row.
                If Me.txtId_Lente.Text = "" Or Me.txtId_Lente.Text = "0" Then
                    .CommandText = strCommand
                    .Parameters.AddWithValue("@ID_LENTE", ID_LENTE)
                    .Parameters.AddWithValue("@ID", IdTactual)
                Else
                    .CommandText = strCommand_Update
                End If

                ' These fourteen parameters serve both statements. Their order must follow both
                ' the Set list and the insert column order after ID.
                .Parameters.AddWithValue("@DES_HANDLE", Des_Handle)
                .Parameters.AddWithValue("@DES_OBJECTID", ObjectId)
                .Parameters.AddWithValue("@DES_CODELE", CodLente)
                .Parameters.AddWithValue("@NUM_DFOCAL", DistObj)
                .Parameters.AddWithValue("@NUM_TAM", TamObjDist)
                .Parameters.AddWithValue("@IDT_CCD", IdCCD)
                .Parameters.AddWithValue("@IDT_MAISSIG", MaisSig)
                .Parameters.AddWithValue("@NUM_TAMFOCAL", AngObjAbert)
                .Parameters.AddWithValue("@NUM_ANG", AngLente)
                .Parameters.AddWithValue("@NUM_LENTESUG", TamF)
                .Parameters.AddWithValue("@DES_NAMEBLOCK", NomBlock)
                .Parameters.AddWithValue("@DES_DESCRICAOBLOCK", DesLente)
                .Parameters.AddWithValue("@DES_DWG", DesDwg)
                .Parameters.AddWithValue("@NUM_LARGOBJ", TamObj)

                ' For an update, Id_Lente is added last because its marker sits in the Where
                ' clause after the fourteen Set markers.
                If .CommandText = strCommand_Update Then
                    .Parameters.AddWithValue("@Id_Lente", CInt(Me.txtId_Lente.Text))
                End If

                ' Any database error, such as a type mismatch in a column, lands in the Catch and
                ' is shown with its message.
                .ExecuteNonQuery()
            End With
            ins = Nothing : ins = Nothing

            'Atualizar o dados carregados...
            Dim DtApwrLente As New OleDb.OleDbDataAdapter("Select * From ApwrLente Where Id = " & CStr(Me.IdTactual), ApwrConn_)
            Me.DtApwrLente = Nothing : Me.DtApwrLente = New DataTable : DtApwrLente.Fill(Me.DtApwrLente) : DtApwrLente = Nothing

            Return True
        Catch ex As Exception
            MsgBox("Falha ao gravar os dados do objeto(" + ex.Message + "). Verifique se todos os campos foram informados corretamente !", MsgBoxStyle.Information, "Dados inválidos")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only text boxes are cleared; the radio buttons and the width checkbox keep their current
    ''' state.
    ''' </summary>
    Private Sub ClearField()
        Me.Text1.Text = ""
        Me.Text2.Text = ""
        Me.Text3.Text = ""
        Me.Text4.Text = ""
        Me.Text5.Text = ""

        Me.txtId_Lente.Text = ""
        Me.txtLargObj.Text = ""
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, focusing that box. Text1, Text2,
    ''' Text3 and Text5 need only be numeric, while Text4 must also be above zero. The object width
    ''' is not checked, because SaveRegister converts it with a "0" prefix.
    ''' </summary>
    Public Function ValidateField() As Boolean
        If Not IsNumeric(Me.Text1.Text) Then
            MsgBox("Informe uma distância focal válida primeiro !", MsgBoxStyle.Information, "Campo inválido")
            Me.Text1.Focus()
            Return False
        End If

        If Not IsNumeric(Me.Text2.Text) Then
            MsgBox("Informe um tamanho válido do objeto primeiro !", MsgBoxStyle.Information, "Campo inválido")
            Me.Text2.Focus()
            Return False
        End If

        If Not IsNumeric(Me.Text3.Text) Then
            MsgBox("Informe um tamanho focal válido primeiro !", MsgBoxStyle.Information, "Campo inválido")
            Me.Text3.Focus()
            Return False
        End If

        If Not IsNumeric(Me.Text5.Text) Then
            MsgBox("O valor do campo deve assumir valores numéricos válidos !", MsgBoxStyle.Information, "Campo inválido")
            Me.Text5.Focus()
            Return False
        End If

        If Not IsNumeric(Me.Text4.Text) Then
            MsgBox("O valor do campo de ângulo de abertura da lente deve assumir valores numéricos válidos !", MsgBoxStyle.Information, "Campo inválido")
            Me.Text4.Focus()
            Return False
        Else
            If CDbl(Me.Text4.Text) <= 0 Then
                MsgBox("O valor do campo de ângulo de abertura da lente deve assumir valores maiores do que 0 (Zero) !", MsgBoxStyle.Information, "Campo inválido")
                Me.Text4.Focus()
                Return False
            End If
        End If

        Return True
    End Function

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''    RETORNA ID    '''''''''''''''''
    '''''''''''''''''      MÁXIMO     '''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Function MaxIdLente() As Integer
        ' MAX over an empty table still returns one row holding NULL, which reads as "" and
        ' becomes "0". Example: a maximum of 41 gives "041", then 41 + 1 = 42; an empty table
        ' gives 1.
        Dim adp As New OleDb.OleDbDataAdapter("Select MAX(Id_Lente) As MaxId From ApwrLente", ApwrConn_)

        Dim tab As New DataTable
        adp.Fill(tab)

        If Not tab Is Nothing Then
            If tab.Rows.Count > 0 Then
                MaxIdLente = Integer.Parse("0" + tab.Rows(0).Item(0).ToString) + 1
            Else
                MaxIdLente = 1
            End If
        End If

        adp = Nothing : tab = Nothing
    End Function

    ''' <summary>
    ''' Reloads the saved values for the selected camera. Fields are cleared first, so a camera with
    ''' no saved row shows empty boxes and an empty txtId_Lente, and the next save inserts.
    ''' </summary>
    Function GetFieldLente()

        Try
            Me.ClearField()

            If Me.DtApwrLente Is Nothing Then
                Return False
            End If


            ' With the combo disabled, which happens when there are no cameras, the check is
            ' skipped and the lookup below runs with an empty handle.
            If Me.cboCamera.Enabled Then
                If Me.cboCamera.Text = "" Then
                    Return False
                End If
            End If

            Dim DesLente As String = ""

            If Not Me.mVar_ArrayObject Is Nothing Then
                If Me.mVar_ArrayObject.Count > 0 Then
                    DesLente = CStr(Me.mVar_ArrayObject(cboCamera.SelectedIndex).ToString.Split("|")(1)).ToString
                End If
            End If

            ' The handle is matched as text in a DataTable filter, and the first matching row is
            ' used if several share it.
            If Me.DtApwrLente.Select("DES_HANDLE = '" & DesLente & "'").Length <= 0 Then
                Return False
            End If

            Dim DtRow As DataRow = Me.DtApwrLente.Select("DES_HANDLE = '" & DesLente & "'")(0)

            Me.Text1.Text = DtRow("NUM_DFOCAL").ToString
            Me.Text2.Text = DtRow("NUM_TAM").ToString
            Me.Text3.Text = DtRow("NUM_TAMFOCAL").ToString
            Me.Text4.Text = DtRow("NUM_ANG").ToString
            Me.Text5.Text = DtRow("NUM_LENTESUG").ToString
            Me.txtLargObj.Text = DtRow("NUM_LARGOBJ").ToString

            Dim IdCCD As String = DtRow("IDT_CCD").ToString

            If IdCCD = "1" Then
                Me.Option5.Checked = True
            ElseIf IdCCD = "2" Then
                Me.Option1.Checked = True
            ElseIf IdCCD = "3" Then
                Me.Option2.Checked = True
            ElseIf IdCCD = "4" Then
                Me.Option3.Checked = True
            ElseIf IdCCD = "5" Then
                Me.Option4.Checked = True
            End If

            ' The comparison ignores case; any value other than "h" selects Option6.
            If DtRow("IDT_MAISSIG").ToString.ToLower = "H".ToLower Then
                Me.Option7.Checked = True
            Else
                Me.Option6.Checked = True
            End If

            ' DataRow lookup by name falls back to a case-insensitive match, so "Id_LEnte" reaches
            ' the Id_Lente column.
            Me.txtId_Lente.Text = DtRow("Id_LEnte")

            Return True
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "GetFieldLente", True, "", "suporte@empresa.example", Nothing)

            Return False
        End Try
    End Function

    Function ArredondaOLD(ByRef texto As TextBox) As Double
        Try
            Dim prv As String
            Dim posicao, cont As Short, prox As String, cont2 As Short, ptvirgula As Boolean
            ptvirgula = False : prv = "" : posicao = 1 : cont = 0 : cont2 = 0
            With texto
                .SelectionStart = 0

                If .Text = "" Then
                    Exit Function
                ElseIf CDbl(Me.Text1.Text) < 0 Then
                    Exit Function
                End If

                If CDbl(Me.Text1.Text) < 10 And CDbl(Me.Text1.Text) > 0 Then
                    While posicao <= Len(.Text)
                        prox = Mid(texto.Text, posicao, 1)
                        If prox = "," Then
                            prv = prv + prox
                            cont = cont + 1
                            ptvirgula = True
                        Else
                            prv = prv + prox
                            If ptvirgula Then cont = cont + 1
                            If cont = 3 Then
                                If CShort(prox) <> 0 Then
                                    prv = Mid(CStr(CDbl(prv) + 0.1), 1, Len(prv) - 1)
                                End If
                                Exit Function
                            End If
                        End If
                        posicao = posicao + 1
                    End While

                End If

                If CDbl(Me.Text1.Text) > 10 Then
                    MsgBox("aqui")
                End If
            End With
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "ArredondaOLD", True, "", "suporte@empresa.example", Nothing)
        End Try
    End Function

    Function FormataCampo(ByRef texto As TextBox) As Double

        Try
            Dim prv As String
            Dim posicao, cont As Short, prox As String, cont2 As Short, ptvirgula As Boolean
            prv = "" : posicao = 0 : cont = 0 : cont2 = 0
            With texto
                ptvirgula = False
                While posicao <= Len(.Text) And cont2 <> 2
                    prox = Mid(texto.Text, posicao, 1)
                    If ptvirgula Then cont = cont + 1
                    If prox = "," Then
                        cont = cont + 1
                        ptvirgula = True
                    End If

                    prv = prv + prox
                    posicao = posicao + 1
                End While

                .Text = prv
            End With
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "FormataCampo", True, "", "suporte@empresa.example", ConnApower_)
        End Try
    End Function


    ''' <summary>
    ''' Computes object size and lens opening angle from the focal distance in Text1 and the size in
    ''' Text2, then picks the suggested lens. It exits silently when either value is empty or zero.
    ''' </summary>
    Private Sub CalculaLente()
        Dim IdCent As Single

        Try
            With Me.Text1
                If .Text = "" Then
                    Exit Sub
                ElseIf CShort(.Text) = 0 Then
                    Exit Sub
                End If

                .Text = Trim(.Text)
                ' Dots are replaced with commas so the later CDbl calls read the value as a
                ' decimal under a comma-decimal culture.
                .Text = Replace(.Text, ".", ",")
            End With

            With Me.Text2
                If .Text = "" OrElse CShort(.Text) = 0 Then
                    Exit Sub
                ElseIf CShort(.Text) = 0 Then
                    Exit Sub
                End If

                .Text = Trim(.Text)
                .Text = Replace(.Text, ".", ",")
            End With

            'TAM DO CENTRO DO CCD
            If Option3.Checked Then
                IdCent = 3.2
            ElseIf Option2.Checked Then
                IdCent = 4.8
            ElseIf Option1.Checked Then
                IdCent = 6.4
            ElseIf Option4.Checked Then
                IdCent = 8.8
            ElseIf Option5.Checked Then
                IdCent = 12.8
            End If

            'TAM DO OBJETO
            'Se qdo o campo é preenchido, ao se acionar este procedimento, vem em float
            With Me.Text3
                ' Example: Option2 (4.8), distance 10 and size 4 give 4.8 × 10 / 4 = 12, shown as
                ' 12,00 after formatting.
                .Text = ((IdCent * CDbl(Me.Text1.Text)) / CDbl(Me.Text2.Text)) 'tamanho do objeto
                ' FormataTexto keeps the integer part and only the first decimal digit, so 12,345
                ' becomes 12,3 and then 12,30 after FormatNumber; this truncates rather than
                ' rounds.
                .Text = Me.FormataTexto(Text3)
                .Text = FormatNumber(.Text, 2)
            End With

            'Angulo de abertura da lente
            With Me.Text4
                ' Full angle is 2 × atan(size / (2 × distance)) converted to degrees. Example:
                ' size 4 and distance 10 give 2 × atan(0,2) ≈ 0,3948 rad ≈ 22,62°, truncated to
                ' 22,6 and shown as 22,60. Writing Text4 fires Text4_TextChanged, which changes
                ' Text5 before LenteSugerida sets it.
                .Text = 2 * ((Math.Atan((CDbl(Me.Text2.Text) / (2 * CDbl(Me.Text1.Text)))))) * ((180) / (3.14159))

                .Text = Me.FormataTexto(Text4)
                .Text = FormatNumber(.Text, 2)
            End With

            'proxima lente
            Call LenteSugerida()

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "CalculaLente", True, "", "suporte@empresa.example", ConnApower_)
        End Try
    End Sub

    ''' <summary>
    ''' Scans for the first comma, then returns everything up to and including the one digit after
    ''' it. Text without a comma is returned unchanged.
    ''' </summary>
    Function FormataTexto(ByRef txt As TextBox) As String
        On Error Resume Next
        Dim posicao As Short, prv As String, ptvirgula As Boolean
        'obter parte decimal e formatar
        posicao = 1 : ptvirgula = False
        While posicao <= Len(txt.Text)
            If Mid(txt.Text, posicao, 1) = "," Then
                prv = prv + Mid(txt.Text, posicao, 1)
                posicao = posicao + 1
                ptvirgula = True
            End If
            prv = prv + Mid(txt.Text, posicao, 1)
            If ptvirgula Then Exit While
            posicao = posicao + 1
        End While
        FormataTexto = prv
    End Function

    ''' <summary>
    ''' Fills the consult grid from a sorted view of DtApwrLente. ToTable with distinct true merges
    ''' rows that are equal in all five columns. Column 0, the id, is hidden but read by
    ''' CellEndEdit, and only column 1 is left editable.
    ''' </summary>
    Private Sub GetAllCam_Project()
        Try
            Dim DvConsulta As New DataView(Me.DtApwrLente)

            DvConsulta.Sort = "Des_DescricaoBlock ASC"

            With Me.gridConsulta
                .DataSource = DvConsulta.ToTable(True, "Id_Lente", "Des_DescricaoBlock", "Num_TamFocal", "Num_Ang", "Num_LenteSug")
                .Columns.Item(0).Visible = False : .Columns.Item(0).ReadOnly = True
                .Columns.Item(1).HeaderText = "Descrição" : .Columns.Item(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells : .Columns.Item(1).ReadOnly = False
                .Columns.Item(2).HeaderText = "Tam. Focal" : .Columns.Item(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells : .Columns.Item(2).ReadOnly = True
                .Columns.Item(3).HeaderText = "Ang. Lente" : .Columns.Item(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells : .Columns.Item(3).ReadOnly = True
                .Columns.Item(4).HeaderText = "Lente sug." : .Columns.Item(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells : .Columns.Item(4).ReadOnly = True
            End With
        Catch ex As Exception
            MsgBox("Restrição na visualização de dados cadastrados - " & ex.Message, MsgBoxStyle.Information, "Atenção")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the first ATELDADOS row for the project into the distance and size boxes and the radio
    ''' buttons, then recalculates so the derived boxes match the loaded inputs.
    ''' </summary>
    Private Sub BuscaDadosVisao()
        Try
            If TabDadosVisao.Select("ID = " & Id_Tactual).Length <= 0 Then Exit Sub
            Dim dr As DataRow = TabDadosVisao.Select("ID = " & Id_Tactual)(0)

            '----------------------- DADOS DE  DISTÂNCIA FOCAL ------------------------
            If dr("DF").ToString = "" Then
                Text1.Text = ""
            Else
                Text1.Text = dr("DF").ToString
            End If

            '----------------------- DADOS DE  "Tamanho do objeto" -------------------------
            If dr("TAMOBJ").ToString = "" Then
                Text2.Text = ""
            Else
                Text2.Text = dr("TAMOBJ").ToString
            End If

            '----------------------- DADOS DA DECISÃO DA CAMERA -------------------------
            Dim Formato As String
            ' CCCD and VPOS hold the radio button names as text. An unknown value leaves the
            ' current selection as it is, so the Load defaults remain.
            Formato = dr("CCCD").ToString
            If Formato = "Option3" Then
                Option3.Checked = True
            ElseIf Formato = "Option2" Then
                Option2.Checked = True
            ElseIf Formato = "Option1" Then
                Option1.Checked = True
            ElseIf Formato = "Option4" Then
                Option4.Checked = True
            ElseIf Formato = "Option5" Then
                Option5.Checked = True
            End If

            '----------------------- DADOS DA POSIÇÃO -------------------------
            Dim Visao As String
            Visao = dr("VPOS").ToString
            If Visao = "Option6" Then
                Option6.Checked = True
            ElseIf Visao = "Option7" Then
                Option7.Checked = True
            End If

            Call CalculaLente()

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "BuscaDadosVisao", True, "", "suporte@empresa.example", ConnApower_)
        End Try
    End Sub

    ''' <summary>
    ''' Writes distance, size, CCD option and position to ATELDADOS, inserting when TabDadosVisao
    ''' has no row for the project and updating otherwise.
    ''' </summary>
    Private Sub SalvaDados()
        Try
            Dim Insert As String = "Insert Into ATELDADOS (Id, Df, TamObj, CCCD, VPOS) Values ("
            Dim Update As String = "Update AtelDados Set "
            Dim Condicao As String = ""
            Dim Flag As Boolean = False
            Dim ValorDf As Object = Nothing
            Dim ValorTamObj As Object = Nothing

            '-------------------- Verificar se existe registro ----------------------
            If TabDadosVisao.Select("ID = " & Id_Tactual).Length <= 0 Then
                Flag = True 'dados se deve fazer inserção
            End If

            Insert = Insert & "" & Id_Tactual & ""
            '----------------------- Gravar Distância Focal -------------------------
            If Not Text1.Text = "" Then 'Caso seja diferente de vazio ou nulo
                Insert = Insert & ", ?"
                Update = Update & "Df = ?"
                ValorDf = CDbl(Text1.Text)
            Else
                Insert = Insert & ", NULL "
                Update = Update & "Df = NULL"
            End If

            '----------------------- Gravar Tamanho do Objeto -------------------------
            If Not Text2.Text = "" Then 'Caso seja diferente de vazio ou nulo
                Insert = Insert & ", ?"
                Update = Update & ", TamObj = ?"
                ValorTamObj = CDbl(Text2.Text)
            Else
                Insert = Insert & ", NULL"
                Update = Update & ", TamObj = NULL"
            End If

            '----------------------- Gravar Formato da Camera -------------------------
            If Option3.Checked Then
                ' Example: Text1 empty, Text2 "5", Option2 and Option7 give the values (id, NULL ,
                ' ?, 'Option2', 'Option7') with one parameter of 5. If no CCD option is checked,
                ' no value is appended and the insert has one value fewer than its five columns.
                Insert = Insert & ", 'Option3'"
                Update = Update & ", CCCD = 'Option3'"
            ElseIf Option2.Checked Then
                Insert = Insert & ", 'Option2'"
                Update = Update & ", CCCD = 'Option2'"
            ElseIf Option1.Checked Then
                Insert = Insert & ", 'Option1'"
                Update = Update & ", CCCD = 'Option1'"
            ElseIf Option4.Checked Then
                Insert = Insert & ", 'Option4'"
                Update = Update & ", CCCD = 'Option4'"
            ElseIf Option5.Checked Then
                Insert = Insert & ", 'Option5'"
                Update = Update & ", CCCD = 'Option5'"
            End If

            '----------------------- Gravar Posição Camera -------------------------
            If Option6.Checked Then
                Insert = Insert & ", 'Option6'"
                Update = Update & ", VPOS = 'Option6'"
            Else
                Insert = Insert & ", 'Option7'"
                Update = Update & ", VPOS = 'Option7'"
            End If

            '----------------------------------------------------
            Insert = Insert & ")"
            ' The update's Where uses the same project id as the insert, so at most that project's
            ' row is changed.
            Update = Update & " Where Id = " & Id_Tactual

            Dim cmdDadosVisao As OleDbCommand
            cmdDadosVisao = New OleDbCommand
            With cmdDadosVisao
                If Flag = True Then
                    .CommandText = Insert
                Else
                    .CommandText = Update
                End If
                .CommandType = CommandType.Text
                .Connection = ConnApower
                If ValorDf IsNot Nothing Then .Parameters.AddWithValue("@Df", ValorDf)
                If ValorTamObj IsNot Nothing Then .Parameters.AddWithValue("@TamObj", ValorTamObj)
                .ExecuteNonQuery()
            End With

            cmdDadosVisao = Nothing
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "SalvaDados", True, "", "suporte@empresa.example", ConnApower_)
        End Try
    End Sub

    ''' <summary>
    ''' The text is compared numerically with 92: above gives "Não encontrado", below or empty
    ''' clears Text5, and exactly 92 leaves it unchanged. After a calculation, LenteSugerida
    ''' overwrites Text5 anyway.
    ''' </summary>
    Private Sub Text4_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles Text4.TextChanged
        Dim Texto As String = Text4.Text
        Select Case Texto

            Case ""
                Text5.Text = ""
            Case Is > 92
                Text5.Text = "Não encontrado"
            Case Is < 92
                Text5.Text = ""
        End Select

    End Sub

    ''' <summary>
    ''' Sets Text5 to whichever standard lens bracketing the object size in Text3 is nearer, with
    ''' ties going to the larger one. Example: 12,00 falls in (8, 12], so the distances are 4 and 0
    ''' and the result is 12; 10 gives a tie of 2 and 2 and also 12.
    ''' </summary>
    Function LenteSugerida()
        Dim UltLente As Double
        Dim ProxLente As Double

        On Error Resume Next
        ' On Error Resume Next lets the rest run if Text3 cannot be converted, leaving both bounds
        ' at 0.
        Call VerificaIntervalo(CDbl(Text3.Text), UltLente, ProxLente)

        'Função para Determinar a Distância entre os intervalos
        Dim DistUltLente As Double = CDbl(Text3.Text) - UltLente
        Dim DistProsLente As Double = CDbl(Text3.Text) - ProxLente

        Dim AuxUltima As Decimal = UltLente
        Dim AuxProxima As Decimal = ProxLente

        ' Sizes up to 2 get both bounds set to 2, and 2 is shown directly.
        If UltLente = 2 And ProxLente = 2 Then
            Text5.Text = 2
            LenteSugerida = False
        Else

            'Trata Valores
            If DistUltLente < 0 Then
                DistUltLente = DistUltLente * (-1)
            End If

            If DistProsLente < 0 Then
                DistProsLente = DistProsLente * (-1)
            End If

            'Compara as Distâncias
            If DistUltLente = DistProsLente Then
                Text5.Text = AuxProxima
            Else
                If DistUltLente < DistProsLente Then
                    Text5.Text = AuxUltima
                Else
                    Text5.Text = AuxProxima
                End If
            End If

        End If


    End Function

    ''' <summary>
    ''' Returns the standard lens values below and above NroPtos through its ByRef arguments. Each
    ''' range includes its upper end, so 4,8 gives 4 and 4,8, while 4,81 gives 4,8 and 6. Values
    ''' above 75 leave both arguments unchanged.
    ''' </summary>
    Function VerificaIntervalo(ByRef NroPtos As Double, ByRef UltLente As Double, ByRef ProxLente As Double)
        On Error GoTo TrataErro

        If NroPtos <= 2 Then
            UltLente = 2
            ProxLente = 2
        ElseIf NroPtos > 2 And NroPtos <= 2.8 Then
            UltLente = 2
            ProxLente = 2.8
        ElseIf NroPtos > 2.8 And NroPtos <= 3.5 Then
            UltLente = 2.8
            ProxLente = 3.5
        ElseIf NroPtos > 3.5 And NroPtos <= 4 Then
            UltLente = 3.5
            ProxLente = 4
        ElseIf NroPtos > 4 And NroPtos <= 4.8 Then
            UltLente = 4
            ProxLente = 4.8
        ElseIf NroPtos > 4.8 And NroPtos <= 6 Then
            UltLente = 4.8
            ProxLente = 6
        ElseIf NroPtos > 6 And NroPtos <= 7.5 Then
            UltLente = 6
            ProxLente = 7.5
        ElseIf NroPtos > 7.5 And NroPtos <= 8 Then
            UltLente = 7.5
            ProxLente = 8
        ElseIf NroPtos > 8 And NroPtos <= 12 Then
            UltLente = 8
            ProxLente = 12
        ElseIf NroPtos > 12 And NroPtos <= 16 Then
            UltLente = 12
            ProxLente = 16
        ElseIf NroPtos > 16 And NroPtos <= 25 Then
            UltLente = 16
            ProxLente = 25
        ElseIf NroPtos > 25 And NroPtos <= 50 Then
            UltLente = 25
            ProxLente = 50
        ElseIf NroPtos > 50 And NroPtos <= 75 Then
            UltLente = 50
            ProxLente = 75
        End If

        VerificaIntervalo = True
        Exit Function
TrataErro:
        MsgBox("Erro - " & Err.Number & " : " & Err.Description, MsgBoxStyle.Information, "Erro de cálculo")
        Err.Clear()
    End Function

    ''' <summary>
    ''' Turns a hexadecimal handle string into the drawing object it names. "-1" yields Nothing
    ''' without a lookup, and a handle that is not hexadecimal or not found shows the exception text
    ''' and also yields Nothing. The object is opened for read in a transaction that is committed
    ''' before it is returned.
    ''' </summary>
    Shared Function ObjectFromHandle(ByVal HandleObj As String, ByVal doc As Autodesk.AutoCAD.ApplicationServices.Document) As Object
        If HandleObj = "-1" Then
            ObjectFromHandle = Nothing
        Else
            Dim Ed As Editor = doc.Editor
            Dim db As Database = doc.Database

            Try
                ' Handles are hexadecimal text, so base 16 is used; for example "2A3" becomes 675.
                Dim plngHandle As Long = Convert.ToInt64(HandleObj.ToString, 16)

                Dim hTemp As Handle = New Handle(plngHandle)
                Dim blockId As ObjectId = db.GetObjectId(False, hTemp, 0)

                Dim objObject As Object
                Using trans As Transaction = doc.TransactionManager.StartTransaction
                    objObject = trans.GetObject(blockId, OpenMode.ForRead)
                    trans.Commit()
                End Using

                ObjectFromHandle = objObject

            Catch ex As Exception
                MsgBox("Exception: " & Convert.ToString(ex) & " - " & ex.Message)
                ObjectFromHandle = Nothing
            End Try
        End If
    End Function

    ''' <summary>
    ''' Zooms the current view to the extents of the entity with the given handle. If the handle
    ''' does not resolve, the lookup returns Nothing, reading its extents throws, and the Catch
    ''' reports that the zoom failed and returns False.
    ''' </summary>
    Function ZoomObject(ByVal HandleOj As Object, Optional ByVal PercentVis As Decimal = 0) As Object
        Try
            Dim ThisDrawing As Autodesk.AutoCAD.ApplicationServices.Document = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument

            Dim Ed As Editor = ThisDrawing.Editor(), Db As Database = ThisDrawing.Database

            Dim ext As Extents3d
            Using trans As Transaction = ThisDrawing.TransactionManager.StartTransaction
                Dim objEntity As Entity = ObjectFromHandle(HandleOj, ThisDrawing)

                ' The extents are read while this method's own transaction is still open.
                ext = objEntity.GeometricExtents
                trans.Commit()
            End Using

            ' The extents are in world coordinates and are transformed by the inverse of the
            ' current UCS before the view is built, so the window is computed in the coordinates
            ' the editor currently uses.
            ext.TransformBy(Ed.CurrentUserCoordinateSystem.Inverse)

            ZoomWin(Ed, ext.MinPoint, ext.MaxPoint)

            Db = Nothing
            Ed = Nothing
            ThisDrawing = Nothing

            Return True
        Catch ex As Exception
            MsgBox("Não foi possível efetuar o zoom no objeto - " & ex.Message, MsgBoxStyle.Information, "Zoom objeto")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a view centred on the box with exactly its width and height, dropping Z. Example: min
    ''' (0,0) and max (10,4) give centre (5,2), width 10 and height 4.
    ''' </summary>
    Private Shared Sub ZoomWin(ByVal ed As Editor, _
                               ByVal min As Point3d, _
                               ByVal max As Point3d)
        Dim minpt As New Point2d(min.X, min.Y)
        Dim maxpt As New Point2d(max.X, max.Y)
        Dim view As New ViewTableRecord
        view.CenterPoint = minpt + (maxpt - minpt) / 2.0
        view.Height = maxpt.Y - minpt.Y
        view.Width = maxpt.X - minpt.X
        ed.SetCurrentView(view)
    End Sub

End Class
