''' <summary>
''' Lets the user choose, for the current drawing, which CAD layers hold each architectural element
''' and set a few options for reading rooms, then writes these back to the database when the form is
''' closed. Load reads the layer rows and the options row, filtered by Id_Tactual, the application
''' folder setting and the drawing name, and copies them into the text boxes, check boxes and radio
''' buttons. Each layer button opens the shared frmLayers dialog through CallForm_Layer and adds the
''' ListLayer text to one box. Closing runs SaveReg, which picks Update or Insert for each element
''' from the rows read at Load, and then disposes the form.
''' </summary>
Public Class frmRecArq
    ''' <summary>
    ''' Public, so code outside this class can read or set it. CallForm_Layer appends its value to a
    ''' box once the dialog closes, then overwrites it with that box's full text.
    ''' </summary>
    Public ListLayer As String
    Private LibraryError As LibraryError
    ''' <summary>
    ''' Class name given to the error logger, so failures logged here are tagged with this form.
    ''' </summary>
    Private Shared mVar_NameClass As String = "frmRecArq"
    ''' <summary>
    ''' Shared rather than per instance. Load sets it from the current drawing, and every save uses
    ''' it as the PrjDwgNome parameter, so SaveReg depends on Load having run first.
    ''' </summary>
    Private Shared NameDwgProject As String = ""
    ''' <summary>
    ''' Snapshots filled once in Load. SaveReg checks these, not the live database, to choose
    ''' between Update and Insert, so rows written after Load are not seen by this instance.
    ''' </summary>
    Dim Dt_GalravanArqCam As New DataTable, Dt_GalravanArqDef As New DataTable

    ''' <summary>
    ''' The error logger is created here, so every Catch in this form has an instance to report
    ''' through.
    ''' </summary>
    Public Sub New()

        ' Este código é exigido pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        Me.LibraryError = New LibraryError
    End Sub

    Private Sub frmRecArq_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Sets frm_RecArq to Nothing once this form is disposed, so a later Is Nothing check on it
        ' sees the form as gone. CallForm_Layer uses the same check for frm_Layers.
        frm_RecArq = Nothing
    End Sub

    ''' <summary>
    ''' Has no Try, so a failing query or Fill escapes this handler instead of going through
    ''' LibraryError.
    ''' </summary>
    Private Sub frmRecArq_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim LibFrameWork As New LibraryRegister, Da_Registro As OleDb.OleDbDataAdapter
        ' The drawing name is fetched once and kept in the shared field for the later save.
        NameDwgProject = LibFrameWork.GetNameDWG_Tactual()

        ' Id_Tactual is joined into the SQL text, while the other two values go through OleDb's
        ' positional ? markers. The two AddWithValue calls must therefore stay in this order:
        ' folder name first, drawing name second.
        Da_Registro = New OleDb.OleDbDataAdapter("Select * From AENGEARQCAM Where ID = " & Id_Tactual & " And PrjTipo = ? And PrjDwgNome = ?", ConnGalravan)
        Da_Registro.SelectCommand.Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
        Da_Registro.SelectCommand.Parameters.AddWithValue("?", NameDwgProject)
        ' Fill appends to whatever the table holds. Each instance starts with empty tables and
        ' Load runs once, so the snapshot holds only this drawing's rows.
        Da_Registro.Fill(Dt_GalravanArqCam)
        Da_Registro = Nothing

        ' Same filter and parameter order as above, for the options table. GetFields_Default reads
        ' only its first row, and SaveReg only counts its rows.
        Da_Registro = New OleDb.OleDbDataAdapter("Select * From AENGEARQDEF Where ID = " & Id_Tactual & " And PrjTipo = ? And PrjDwgNome = ?", ConnGalravan)
        Da_Registro.SelectCommand.Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
        Da_Registro.SelectCommand.Parameters.AddWithValue("?", NameDwgProject)
        Da_Registro.Fill(Dt_GalravanArqDef)

        ' Both tables must be filled before the fields are read. Dt_GalravanArqDef also decides
        ' later whether SaveReg updates or inserts the options row.
        Call GetFields_Layers()
        Call GetFields_Default()

        LibFrameWork = Nothing
    End Sub

    Private Sub btnLay_Texto_Click(sender As Object, e As EventArgs) Handles btnLay_Texto.Click
        ' Each layer button passes its own text box, so the dialog result lands only in that
        ' field.
        Call CallForm_Layer(txtLayers_TxtAmb)
    End Sub

    Private Sub btnLay_Outros_Click(sender As Object, e As EventArgs) Handles btnLay_Outros.Click
        Call CallForm_Layer(txtLayers_Outros)
    End Sub

    Private Sub btnLay_Porta_Click(sender As Object, e As EventArgs) Handles btnLay_Porta.Click
        Call CallForm_Layer(txtLayers_Porta)
    End Sub

    Private Sub btnLay_Janelas_Click(sender As Object, e As EventArgs) Handles btnLay_Janelas.Click
        Call CallForm_Layer(txtLayers_Janelas)
    End Sub

    Private Sub btnLay_Moveis_Click(sender As Object, e As EventArgs) Handles btnLay_Moveis.Click
        Call CallForm_Layer(txtLayers_Moveis)
    End Sub

    Private Sub btnLay_Armarios_Click(sender As Object, e As EventArgs) Handles btnLay_Armarios.Click
        Call CallForm_Layer(txtLayers_Armarios)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        'Chama a função de Salvar registro antes de fechar o formulário
        Call SaveReg()
        ' The Boolean from SaveReg is not checked, so the form is disposed even when saving
        ' failed; by then the error has already gone to LibraryError. Dispose also raises
        ' Disposed, which clears frm_RecArq.
        Me.Dispose(True)
    End Sub

    Private Sub btnLay_Parede_Click(sender As Object, e As EventArgs) Handles btnLay_Parede.Click
        Call CallForm_Layer(txtLayers_Parede)
    End Sub

    Private Sub chkLayerText_CheckedChanged(sender As Object, e As EventArgs) Handles chkLayerText.CheckedChanged
        ' Ties the room-text layer box to this check box. When GetFields_Default changes Checked
        ' during Load, this event fires, so the box's Enabled state follows the stored flag.
        If chkLayerText.Checked = True Then
            Me.txtLayers_TxtAmb.Enabled = True
        Else
            Me.txtLayers_TxtAmb.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the box's final text. Example: the box holds "A;" and ListLayer is "B;" after the
    ''' dialog. Answering Yes gives "A;B;" and answering No gives "B;". No separator is added, so
    ''' ListLayer must carry its own.
    ''' </summary>
    Public Function CallForm_Layer(txt As TextBox) As String
        Dim Frm_Layer As frmLayers

        ' One frmLayers instance serves every button. It is created only while frm_Layers is
        ' Nothing.
        If frm_Layers Is Nothing Then frm_Layers = New frmLayers

        Frm_Layer = frm_Layers
        ' Tells the dialog which form opened it, using this form's Name in lower case.
        Frm_Layer.Id_Form = Me.Name.ToString.ToLower
        ' ShowDialog blocks until the dialog closes, so the append below runs only after the user
        ' has finished choosing.
        Frm_Layer.ShowDialog()
        ' Clears only the local variable; frm_Layers keeps the instance for the next click.
        Frm_Layer = Nothing

        ' The question is asked only for a non-empty box. No empties the box so the new list
        ' replaces it, and Yes keeps the text so the list is appended.
        If txt.Text <> "" Then
            If MsgBox("Já existe(m) layer(s) selecionado(s) para o campo em questão. Deseja anexar ao(s) layer(s) existente(s)?" & Chr(13) & "Atenção: Caso seja selecionado a opção não, a lista existente de layer(s) será apaga e substituida pela lista selecionada...", vbYesNo, "Seleção de layers") = vbNo Then
                txt.Text = ""
            End If
        End If

        txt.Text += ListLayer
        ' From here ListLayer holds the whole box text, not just the newly chosen layers.
        ListLayer = txt.Text
        Return ListLayer
    End Function

    ''' <summary>
    ''' Empties the six element layer boxes and puts the options back to polyline selection, room
    ''' list, layer text and name label on, with all-text and furniture off.
    ''' </summary>
    Private Sub ClearFields()
        txtLayers_Armarios.Text = ""
        txtLayers_Janelas.Text = ""
        txtLayers_Moveis.Text = ""
        txtLayers_Outros.Text = ""
        txtLayers_Parede.Text = ""
        txtLayers_Porta.Text = ""
        rdoPolyline.Checked = True
        chkAllText.Checked = False
        chkLayerText.Checked = True
        chkListAmb.Checked = True
        chkMobiliario.Checked = False
        chkRotNome.Checked = True
    End Sub

    ''' <summary>
    ''' Copies the six stored flags into the controls, reading only the first options row. Returns
    ''' False only when a read fails.
    ''' </summary>
    Public Function GetFields_Default() As Boolean
        Dim Dr_Data As DataRow

        Try

            ' With no saved options, the controls keep their designer values and the method still
            ' reports success; SaveReg will later insert a new row.
            If Dt_GalravanArqDef.Rows.Count <= 0 Then
                Return True
            End If

            Dr_Data = Dt_GalravanArqDef.Rows(0)

            ' Any value other than "T", including "F", unchecks the box. A DBNull column makes the
            ' comparison throw and jumps to the Catch, leaving the boxes already set above
            ' unchanged.
            If Dr_Data.Item("IDT_ALLTEXT") = "T" Then
                chkAllText.Checked = True
            Else
                chkAllText.Checked = False
            End If

            If Dr_Data.Item("IDT_PRELISTA") = "T" Then
                chkListAmb.Checked = True
            Else
                chkListAmb.Checked = False
            End If

            If Dr_Data.Item("IDT_LAYCADTEXT") = "T" Then
                chkLayerText.Checked = True
            Else
                chkLayerText.Checked = False
            End If

            ' Only "P" selects point mode. "L" or any other value falls back to polyline, which
            ' matches SaveReg writing "L" for polyline.
            If Dr_Data.Item("IDT_DEFSELAMB") = "P" Then
                rdoPoint.Checked = True
            Else
                rdoPolyline.Checked = True
            End If

            If Dr_Data.Item("IDT_DECTAMB") = "T" Then
                chkMobiliario.Checked = True
            Else
                chkMobiliario.Checked = False
            End If

            If Dr_Data.Item("IDT_ROTDES") = "T" Then
                chkRotNome.Checked = True
            Else
                chkRotNome.Checked = False
            End If

            Return True

        Catch ex As Exception
            ' Logs the failure with this method's name and returns False; Load does not check the
            ' result.
            Me.LibraryError.CreateErrorGalravan(ex, "Restrição de consulta aos dados de arquitetura do desenho (dados gerais) - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "GetFields_Default", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills the seven layer boxes, one per Des_Type value, each from the matching rows of the
    ''' layer snapshot. Returns False if any lookup throws.
    ''' </summary>
    Public Function GetFields_Layers() As Boolean
        Dim Dv_Data As DataView
        Try
            Dv_Data = New DataView(Dt_GalravanArqCam)
            ' Sorting ascending and taking row 0 means that when several rows share a Des_Type,
            ' the smallest Des_CamD wins. For example, parede rows holding "B" and "A" give "A".
            Dv_Data.Sort = "Des_CamD Asc"
            ' DataTable comparisons are not case-sensitive by default, so a stored 'Parede' also
            ' matches this filter.
            Dv_Data.RowFilter = " Des_Type = 'parede'"

            ' If no row matches, the box keeps its current text.
            If Dv_Data.ToTable.Rows.Count > 0 Then
                txtLayers_Parede.Text = Dv_Data.ToTable.Rows(0).Item("Des_CamD").ToString.Trim
            End If
            'txtLayers_Parede
            Dv_Data = New DataView(Dt_GalravanArqCam)
            ' A new view is built for each type, so the previous RowFilter does not carry over.
            Dv_Data.Sort = "Des_CamD Asc"
            Dv_Data.RowFilter = " Des_Type = 'janela'"

            If Dv_Data.ToTable.Rows.Count > 0 Then
                txtLayers_Janelas.Text = Dv_Data.ToTable.Rows(0).Item("Des_CamD").ToString.Trim
            End If
            'txtLayers_Janelas

            Dv_Data = New DataView(Dt_GalravanArqCam)
            Dv_Data.Sort = "Des_CamD Asc"
            Dv_Data.RowFilter = " Des_Type = 'porta'"

            If Dv_Data.ToTable.Rows.Count > 0 Then
                txtLayers_Porta.Text = Dv_Data.ToTable.Rows(0).Item("Des_CamD").ToString.Trim
            End If
            'txtLayers_Porta

            Dv_Data = New DataView(Dt_GalravanArqCam)
            Dv_Data.Sort = "Des_CamD Asc"
            Dv_Data.RowFilter = " Des_Type = 'armario'"

            If Dv_Data.ToTable.Rows.Count > 0 Then
                txtLayers_Armarios.Text = Dv_Data.ToTable.Rows(0).Item("Des_CamD").ToString.Trim
            End If
            'txtLayers_Armarios

            Dv_Data = New DataView(Dt_GalravanArqCam)
            Dv_Data.Sort = "Des_CamD Asc"
            Dv_Data.RowFilter = " Des_Type = 'moveis'"

            If Dv_Data.ToTable.Rows.Count > 0 Then
                txtLayers_Moveis.Text = Dv_Data.ToTable.Rows(0).Item("Des_CamD").ToString.Trim
            End If
            'txtLayers_Moveis

            Dv_Data = New DataView(Dt_GalravanArqCam)
            Dv_Data.Sort = "Des_CamD Asc"
            Dv_Data.RowFilter = " Des_Type = 'outros'"

            If Dv_Data.ToTable.Rows.Count > 0 Then
                txtLayers_Outros.Text = Dv_Data.ToTable.Rows(0).Item("Des_CamD").ToString.Trim
            End If
            'txtLayers_Outros

            Dv_Data = New DataView(Dt_GalravanArqCam)
            Dv_Data.Sort = "Des_CamD Asc"
            ' 'textoambiente' fills the room-text box, whose Enabled state follows chkLayerText.
            Dv_Data.RowFilter = " Des_Type = 'textoambiente'"

            If Dv_Data.ToTable.Rows.Count > 0 Then
                txtLayers_TxtAmb.Text = Dv_Data.ToTable.Rows(0).Item("Des_CamD").ToString.Trim
            End If
            'txtLayers_TxtAmb

            Return True
        Catch ex As Exception
            Me.LibraryError.CreateErrorGalravan(ex, "Restrição de consulta aos dados de arquitetura do desenho - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "GetFields_Layers", False, "", "suporte@empresa.example", Nothing)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes the seven layer boxes and then the six options for this Id_Tactual, folder name and
    ''' drawing. Returns False after logging if any statement throws.
    ''' </summary>
    Public Function SaveReg() As Boolean
        Try
            ' A single command runs all eight statements. Each block clears Parameters first
            ' because the ? markers are positional, and leftover values would shift into the wrong
            ' places.
            Dim Cmd_Command As New OleDb.OleDbCommand
            With Cmd_Command
                .Connection = ConnGalravan
                .CommandType = CommandType.Text

                'Salva a camada de paredes======================================================================================================
                .Parameters.Clear()
                ' Not Length <= 0 means the Load snapshot held at least one row of this type, so
                ' the row is updated rather than inserted.
                If Not Dt_GalravanArqCam.Select("Des_Type = 'parede'").Length <= 0 Then
                    'Se já existir registro no layer, ele deverá ser atualizado
                    .CommandText = "Update GalravanArqCam Set " &
                                                "Des_CamD = ? " &
                                                "Where " &
                                                "Id =" & Id_Tactual & " And " &
                                                "PrjTipo = ? And " &
                                                "PrjDwgNome = ? And " &
                                                "Des_Type = 'parede'"
                    ' The parameter order follows the markers in the Update: layer text, then
                    ' folder name, then drawing name.
                    .Parameters.AddWithValue("?", txtLayers_Parede.Text.Trim)
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                Else
                    'Se não existir o registro do layer, deve ser criado novo registro
                    .CommandText = "Insert Into GalravanArqCam Values(" & Id_Tactual & ", ?, ?, ?, 'parede', '', '')"
                    ' Values fills columns by position: Id, PrjTipo, PrjDwgNome, Des_CamD, the
                    ' type literal, then two empty strings. The parameters must therefore be
                    ' folder, drawing, layer text, unlike the Update order above.
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                    ' An empty box still writes a row, with an empty Des_CamD.
                    .Parameters.AddWithValue("?", txtLayers_Parede.Text.Trim)
                End If
                ' No transaction is used. If a later statement throws, the elements already
                ' written stay saved and the remaining ones are skipped.
                .ExecuteNonQuery()

                'Salva a camada de Janelas ==================================================================================================
                .Parameters.Clear()
                If Not Dt_GalravanArqCam.Select("Des_Type = 'janela'").Length <= 0 Then
                    'Se já existir registro no layer, ele deverá ser atualizado
                    .CommandText = "Update GalravanArqCam Set " &
                                                "Des_CamD = ? " &
                                                "Where " &
                                                "Id =" & Id_Tactual & " And " &
                                                "PrjTipo = ? And " &
                                                "PrjDwgNome = ? And " &
                                                "Des_Type = 'janela'"
                    .Parameters.AddWithValue("?", txtLayers_Janelas.Text.Trim)
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                Else
                    'Se não existir o registro do layer, deve ser criado novo registro
                    .CommandText = "Insert Into GalravanArqCam Values(" & Id_Tactual & ", ?, ?, ?, 'janela', '', '')"
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                    .Parameters.AddWithValue("?", txtLayers_Janelas.Text.Trim)
                End If
                .ExecuteNonQuery()

                'Salva a camada de armários
                .Parameters.Clear()
                ' The remaining blocks repeat the same Update-or-Insert pattern. Each Des_Type
                ' literal must match the literal GetFields_Layers filters on, or the saved layer
                ' will not load back into its box.
                If Not Dt_GalravanArqCam.Select("Des_Type = 'armario'").Length <= 0 Then
                    'Se já existir registro no layer, ele deverá ser atualizado
                    .CommandText = "Update GalravanArqCam Set " &
                                                "Des_CamD = ? " &
                                                "Where " &
                                                "Id =" & Id_Tactual & " And " &
                                                "PrjTipo = ? And " &
                                                "PrjDwgNome = ? And " &
                                                "Des_Type = 'armario'"
                    .Parameters.AddWithValue("?", txtLayers_Armarios.Text.Trim)
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                Else
                    'Se não existir o registro do layer, deve ser criado novo registro
                    .CommandText = "Insert Into GalravanArqCam Values(" & Id_Tactual & ", ?, ?, ?, 'armario', '', '')"
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                    .Parameters.AddWithValue("?", txtLayers_Armarios.Text.Trim)
                End If
                .ExecuteNonQuery()

                'salva a camada de portas =================================================================================================================
                .Parameters.Clear()
                If Not Dt_GalravanArqCam.Select("Des_Type = 'porta'").Length <= 0 Then
                    'Se já existir registro no layer, ele deverá ser atualizado
                    .CommandText = "Update GalravanArqCam Set " &
                                                "Des_CamD = ? " &
                                                "Where " &
                                                "Id =" & Id_Tactual & " And " &
                                                "PrjTipo = ? And " &
                                                "PrjDwgNome = ? And " &
                                                "Des_Type = 'porta'"
                    .Parameters.AddWithValue("?", txtLayers_Porta.Text.Trim)
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                Else
                    'Se não existir o registro do layer, deve ser criado novo registro
                    .CommandText = "Insert Into GalravanArqCam Values(" & Id_Tactual & ", ?, ?, ?, 'porta', '', '')"
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                    .Parameters.AddWithValue("?", txtLayers_Porta.Text.Trim)
                End If
                .ExecuteNonQuery()

                'Salva a camada de outros as quais não precisam ser descritas ======================================================================
                .Parameters.Clear()
                If Not Dt_GalravanArqCam.Select("Des_Type = 'outros'").Length <= 0 Then
                    'Se já existir registro no layer, ele deverá ser atualizado
                    .CommandText = "Update GalravanArqCam Set " &
                                                "Des_CamD = ? " &
                                                "Where " &
                                                "Id =" & Id_Tactual & " And " &
                                                "PrjTipo = ? And " &
                                                "PrjDwgNome = ? And " &
                                                "Des_Type = 'outros'"
                    .Parameters.AddWithValue("?", txtLayers_Outros.Text.Trim)
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                Else
                    'Se não existir o registro do layer, deve ser criado novo registro
                    .CommandText = "Insert Into GalravanArqCam Values(" & Id_Tactual & ", ?, ?, ?, 'outros', '', '')"
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                    .Parameters.AddWithValue("?", txtLayers_Outros.Text.Trim)
                End If
                .ExecuteNonQuery()

                'Salva a camada de moveis ========================================================================================================
                .Parameters.Clear()
                If Not Dt_GalravanArqCam.Select("Des_Type = 'moveis'").Length <= 0 Then
                    'Se já existir registro no layer, ele deverá ser atualizado
                    .CommandText = "Update GalravanArqCam Set " &
                                                "Des_CamD = ? " &
                                                "Where " &
                                                "Id =" & Id_Tactual & " And " &
                                                "PrjTipo = ? And " &
                                                "PrjDwgNome = ? And " &
                                                "Des_Type = 'moveis'"
                    .Parameters.AddWithValue("?", txtLayers_Moveis.Text.Trim)
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                Else
                    'Se não existir o registro do layer, deve ser criado novo registro
                    .CommandText = "Insert Into GalravanArqCam Values(" & Id_Tactual & ", ?, ?, ?, 'moveis', '', '')"
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                    .Parameters.AddWithValue("?", txtLayers_Moveis.Text.Trim)
                End If
                .ExecuteNonQuery()

                'Salva a camada das descrições dos ambientes =====================================================================================
                .Parameters.Clear()
                If Not Dt_GalravanArqCam.Select("Des_Type = 'textoambiente'").Length <= 0 Then
                    'Se já existir registro no layer, ele deverá ser atualizado
                    .CommandText = "Update GalravanArqCam Set " &
                                                "Des_CamD = ? " &
                                                "Where " &
                                                "Id =" & Id_Tactual & " And " &
                                                "PrjTipo = ? And " &
                                                "PrjDwgNome = ? And " &
                                                "Des_Type = 'textoambiente'"
                    .Parameters.AddWithValue("?", txtLayers_TxtAmb.Text.Trim)
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                Else
                    'Se não existir o registro do layer, deve ser criado novo registro
                    .CommandText = "Insert Into GalravanArqCam Values(" & Id_Tactual & ", ?, ?, ?, 'textoambiente', '', '')"
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                    .Parameters.AddWithValue("?", txtLayers_TxtAmb.Text.Trim)
                End If
                .ExecuteNonQuery()

                'Salva as propriedades de configuração dos ambientes =============================================================================
                'GalravanArqDef
                Dim Var_RegConfA1 As String = "T",
                    Var_RegConfA2 As String = "T",
                    Var_RegConfA3 As String = "T",
                    Var_RegConfA4 As String = "L",
                    Var_RegConfA5 As String = "T",
                    Var_RegConfA6 As String = "T"

                ' Every flag starts at "T", or "L" for the selection mode, and changes only when
                ' its control is off. Example: all boxes ticked with polyline selected gives T, T,
                ' T, L, T, T.
                If chkAllText.Checked = False Then Var_RegConfA1 = "F"
                If chkListAmb.Checked = False Then Var_RegConfA2 = "F"
                If chkLayerText.Checked = False Then Var_RegConfA3 = "F"
                ' "P" is written only for point selection; polyline keeps "L".
                If rdoPoint.Checked = True Then Var_RegConfA4 = "P"
                If chkMobiliario.Checked = False Then Var_RegConfA5 = "F"
                If chkRotNome.Checked = False Then Var_RegConfA6 = "F"

                'Salva as propriedades de configuração dos ambientes =============================================================================
                .Parameters.Clear()
                ' The flags are joined into the SQL as literals and only ever hold one of the
                ' fixed letters set above. Only the folder and drawing name go in as parameters.
                If Dt_GalravanArqDef.Rows.Count > 0 Then
                    .CommandText = "Update GalravanArqDef Set " &
                                    "IDT_ALLTEXT = '" & Var_RegConfA1 & "', " &
                                    "IDT_PRELISTA = '" & Var_RegConfA2 & "', " &
                                    "IDT_LAYCADTEXT = '" & Var_RegConfA3 & "', " &
                                    "IDT_DEFSELAMB = '" & Var_RegConfA4 & "', " &
                                    "IDT_DECTAMB = '" & Var_RegConfA5 & "', " &
                                    "IDT_ROTDES = '" & Var_RegConfA6 & "' Where " &
                                    "Id =" & Id_Tactual & " And " &
                                    "PrjTipo = ? And " &
                                    "PrjDwgNome = ?"
                    ' The Update has just the two markers in its Where clause, in this order.
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                Else
                    ' Values is positional, so the column order of GalravanArqDef must match this
                    ' list. The trailing '', '', 0, '' fill the columns this form does not edit.
                    .CommandText = "Insert Into GalravanArqDef " &
                                   "Values (" & Id_Tactual & ", ?, ?, '" & Var_RegConfA1 & "', '" & Var_RegConfA2 & "', '" & Var_RegConfA3 & "', '" & Var_RegConfA4 & "', '" & Var_RegConfA5 & "', '" & Var_RegConfA6 & "', '','',0,'')"
                    ' These fill the second and third positions of the Insert's Values list, after
                    ' Id_Tactual.
                    .Parameters.AddWithValue("?", My.Settings.FolderApp_Name)
                    .Parameters.AddWithValue("?", NameDwgProject)
                End If
                .ExecuteNonQuery()

            End With

            Return True

        Catch ex As Exception
            ' Reports through LibraryError, passing True where the two read methods pass False.
            Me.LibraryError.CreateErrorGalravan(ex, "Restrição ao salvar as informações de configurações de arquitetura - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmRecArq_Disposed", True, "", "suporte@empresa.example", Nothing)
            ' btnClose ignores this result and disposes the form anyway.
            Return False
        End Try
    End Function
End Class
