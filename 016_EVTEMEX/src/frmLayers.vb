Imports GsApp = Autodesk.AutoCAD.ApplicationServices.Application

Friend Class frmLayers
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' This table is filled once on Load. Later lookups read from it, so saved changes only show
    ''' when the dialog is opened again.
    ''' </summary>
    Dim RsLayers As New DataTable
    Dim Da As New OleDb.OleDbDataAdapter

    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
        Call GetLayers()
    End Sub

    Private Sub frmLayers_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call CboLayers()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        On Error GoTo err_

        Dim cmd As New OleDb.OleDbCommand
        With cmd
            ' OleDb binds "?" placeholders by position, not by name, so the parameters must be
            ' added in this exact order.
            .CommandText = "Update AELELAY Set LAYLTYPE = ?, LAYCOR = ? where LAYNOME = ?"
            .Parameters.AddWithValue("@LAYLTYPE", Text1.Text)
            ' The "0" prefix makes an empty colour box give 0 instead of an empty string; for
            ' example "7" becomes "07", which is 7.
            .Parameters.AddWithValue("@LAYCOR", Val("0" & Text2.Text))
            .Parameters.AddWithValue("@LAYNOME", Combo1.Text)
            .CommandType = CommandType.Text
            .Connection = Conn
            .ExecuteNonQuery()
        End With

        Application.DoEvents()
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)

        Exit Sub
err_:
        Call CreateErr(Err.Number, Err.Description)
        ' After an error the handler reports it and resumes at the next statement, so the dialog
        ' still closes even when the update fails.
        Resume Next
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim Cd As New Autodesk.AutoCAD.Windows.ColorDialog

        Dim cores As New ArrayList
        Dim intResult
        intResult = Cd.ShowDialog()
        ' A cancelled dialog leaves Color empty, and the previous index and swatch are kept.
        If Cd.Color Is Nothing Then
            MsgBox("Não foi selecionada uma cor válida! Permanecerá o valor padrão anterior para a cor...", MsgBoxStyle.Information, "Cor não selecionada")
        Else
            Text2.Text = Cd.Color.ColorIndex.ToString
            ' The swatch shows the RGB equivalent of the ACI index just chosen.
            Dim corQualquer As Autodesk.AutoCAD.Colors.Color = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, Cd.Color.ColorIndex)
            Image1.BackColor = corQualquer.ColorValue
        End If

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)
    End Sub

    Private Sub btnCorDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCorDetail.Click
        Dim Cd As New Autodesk.AutoCAD.Windows.ColorDialog

        Dim cores As New ArrayList
        Dim intResult
        intResult = Cd.ShowDialog()
        If Cd.Color Is Nothing Then
            MsgBox("Não foi selecionada uma cor válida! Permanecerá o valor padrão anterior para a cor...", MsgBoxStyle.Information, "Cor não selecionada")
        Else
            txtColorDetail.Text = Cd.Color.ColorIndex.ToString
            Dim corQualquer As Autodesk.AutoCAD.Colors.Color = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, Cd.Color.ColorIndex)
            imgColorDetail.BackColor = corQualquer.ColorValue

            'Salva os valores no properties...
            Call GALRAVAN_SaveLayersDetail()
        End If
    End Sub

    ''' <summary>
    ''' The designer sets rdoObj.Checked while building the form, which raises this event, so the
    ''' object settings load before Load runs.
    ''' </summary>
    Private Sub rdoObj_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoObj.CheckedChanged
        Call GALRAVAN_ReturnDefaultDetail()

    End Sub

    ''' <summary>
    ''' Both radios share one reload, and it reads which option is checked rather than the sender,
    ''' so either event loads the selected type.
    ''' </summary>
    Private Sub rdoTub_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoTub.CheckedChanged
        Call GALRAVAN_ReturnDefaultDetail()
    End Sub

    Private Sub chkVis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVis.CheckedChanged
        Call GALRAVAN_SaveLayersDetail()
    End Sub

    ''' <summary>
    ''' Saving on Leave writes the file once per edit instead of on every keystroke.
    ''' </summary>
    Private Sub txtDescription_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescription.Leave
        Call GALRAVAN_SaveLayersDetail()
    End Sub

    Private Sub txtDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescription.TextChanged

    End Sub

#Region "Funçoes do aplicativo"

    Private Sub CboLayers()

        On Error GoTo err_

        Da = Nothing
        Da = New OleDb.OleDbDataAdapter("Select * from AELELAY", Conn)
        Da.Fill(RsLayers)

        Combo1.Items.Clear()

        With RsLayers
            For Each Row As DataRow In RsLayers.Rows
                Combo1.Items.Add(Row("LAYNOME").ToString)
            Next
        End With
        ' Selecting the first item raises SelectedIndexChanged, which fills the fields. With no
        ' rows this line raises, and the handler reports it.
        Combo1.SelectedIndex = 0

        Exit Sub
err_:
        Call CreateErr(Err.Number, Err.Description)
    End Sub

    Private Sub GALRAVAN_ReturnDefaultDetail()
        '
        Try

            'Se exibirá os detalhes de objetos ou de tubulação...
            Dim _TipoDetail As String = "obj"
            If rdoTub.Checked = True Then _TipoDetail = "tub"

            'Valores padrão
            Dim _LayerDetail As String = "LayerNameDetalhe" 'Texto - Exibirá texto de detalhamento de objetos ou tubulação
            Dim _LayerColor As String = "LayerColorDetalhe" 'Número - Retornará a cor do layer onde o texto será exibido
            ' Object and piping details use separate visibility keys, so the checkbox follows the
            ' selected type.
            Dim _LayerVisible As String = "VisDetalhe" 'Booleano - Retornará "T" para visível ou "F" para invisível

            'Demais variáveis...
            Dim _LayerDetail_Value As String = ""
            Dim _LayerColor_Value
            Dim _LayerVisible_Value As String = "T"

            'Exibe as configurações para os detalhes de objetos...
            If _TipoDetail = "tub" Then
                _LayerDetail = "LayerNameDetalheTub" 'Texto - Exibirá texto de detalhamento de tubulação
                _LayerColor = "LayerColorDetalheTub" 'Número - Retornará a cor do layer onde o texto será exibido
                _LayerVisible = "VisDetalheTub" 'Booleano - Retornará "T" para visível ou "F" para invisível
            End If

            'Layer de texto
            _LayerDetail_Value = Galravan_GetCfg("DETALHAMENTO", _LayerDetail, DiretorioARQUIVOS & FileIniApp)
            'Layer de cor
            _LayerColor_Value = Galravan_GetCfg("DETALHAMENTO", _LayerColor, DiretorioARQUIVOS & FileIniApp)
            'Layer de visibilidade
            _LayerVisible_Value = Galravan_GetCfg("DETALHAMENTO", _LayerVisible, DiretorioARQUIVOS & FileIniApp)
            'Estabelecimento de valores caso nao existam.
            If _LayerDetail_Value = "" Then
                _LayerDetail_Value = "GERENCIADOR_DETALHES"
                If _TipoDetail = "tub" Then _LayerDetail_Value = "GERENCIADOR_DETALHESTUB"
                Galravan_SetCfg("DETALHAMENTO", _LayerDetail, _LayerDetail_Value, DiretorioARQUIVOS & FileIniApp)
            End If
            ' Missing entries are written back with defaults (colour 50 for objects, 100 for
            ' piping), so the file holds them from then on.
            If _LayerColor_Value = "" Then
                _LayerColor_Value = "50"
                If _TipoDetail = "tub" Then _LayerColor_Value = "100"
                Galravan_SetCfg("DETALHAMENTO", _LayerColor, _LayerColor_Value, DiretorioARQUIVOS & FileIniApp)
            End If
            If _LayerVisible_Value = "" Then
                _LayerVisible_Value = "T"
                Galravan_SetCfg("DETALHAMENTO", _LayerVisible, _LayerVisible_Value, DiretorioARQUIVOS & FileIniApp)
            End If

            txtDescription.Text = _LayerDetail_Value
            txtColorDetail.Text = _LayerColor_Value

            ' The colour text is converted to an ACI index here. A non-numeric value in the file
            ' raises, and the Catch below reports it.
            imgColorDetail.BackColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, _LayerColor_Value).ColorValue
            imgColorDetail.Refresh()

            ' Any stored value except "F" counts as visible. Changing chkVis raises its
            ' CheckedChanged, which saves the fields back to the file.
            If _LayerVisible_Value = "F" Then
                chkVis.Checked = False
            Else
                chkVis.Checked = True
            End If

        Catch ex As Exception
            MsgBox("Restrição ao carregar as informações relacionadas aos layers de detalhamento - " & ex.Message, MsgBoxStyle.Information, "Restrição ao salvar")
        End Try


    End Sub

    Private Sub GetLayers()

        Try

            ' Apostrophes are doubled so a layer name containing one still forms a valid DataTable
            ' filter instead of ending the string literal early.
            If RsLayers.Select("LAYNOME = '" & Combo1.Text.Replace("'", "''") & "'").Length > 0 Then
                Text1.Text = RsLayers.Select("LAYNOME = '" & Combo1.Text.Replace("'", "''") & "'")(0)("LAYLTYPE").ToString
                Text2.Text = RsLayers.Select("LAYNOME = '" & Combo1.Text.Replace("'", "''") & "'")(0)("LAYCOR").ToString
                ' The swatch is only recoloured when a colour is stored, so an empty LAYCOR leaves
                ' the previous swatch in place.
                If Text2.Text <> "" Then Image1.BackColor = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, Text2.Text).ColorValue
            End If

        Catch ex As Exception
            Call CreateErr(Err.Number, Err.Description)
            Exit Sub

        End Try

    End Sub

    Public Function GALRAVAN_SaveLayersDetail() As Boolean
        Try
            'Se exibirá os detalhes de objetos ou de tubulação...
            Dim _TipoDetail As String = "obj"
            If rdoTub.Checked = True Then _TipoDetail = "tub"
            'Valores padrão
            Dim _LayerDetail As String = "LayerNameDetalhe" 'Texto - Exibirá texto de detalhamento de objetos ou tubulação
            Dim _LayerColor As String = "LayerColorDetalhe" 'Número - Retornará a cor do layer onde o texto será exibido
            Dim _LayerVisible As String = "VisDetalhe" 'Booleano - Retornará "T" para visível ou "F" para invisível
            Dim _LayerVisible_Value As String = "T"
            ' Checked is stored as "T" and unchecked as "F", matching what the reload expects.
            If chkVis.Checked = False Then _LayerVisible_Value = "F"

            'Demais variáveis...
            Dim _LayerDetail_Value As String
            Dim _LayerColor_Value

            'Exibe as configurações para os detalhes de objetos...
            If _TipoDetail = "tub" Then
                _LayerDetail = "LayerNameDetalheTub" 'Texto - Exibirá texto de detalhamento de tubulação
                _LayerColor = "LayerColorDetalheTub" 'Número - Retornará a cor do layer onde o texto será exibido
                _LayerVisible = "VisDetalheTub" 'Booleano - Retornará "T" para visível ou "F" para invisível
            End If

            'Definições e valores....
            _LayerDetail_Value = txtDescription.Text
            _LayerColor_Value = txtColorDetail.Text

            'Salva as definições...
            'Layer de texto
            If _LayerDetail_Value <> "" Then Galravan_SetCfg("DETALHAMENTO", _LayerDetail, _LayerDetail_Value, DiretorioARQUIVOS & FileIniApp)
            'Layer de cor
            If _LayerColor_Value <> "" Then Galravan_SetCfg("DETALHAMENTO", _LayerColor, _LayerColor_Value, DiretorioARQUIVOS & FileIniApp)
            'Layer de visibilidade
            Galravan_SetCfg("DETALHAMENTO", _LayerVisible, _LayerVisible_Value, DiretorioARQUIVOS & FileIniApp)
            Return True

        Catch ex As Exception
            MsgBox("Restrição ao salvar as informações dos padrões de detalhamentos - " & ex.Message, MsgBoxStyle.Information, "Restrição ao salvar")
            Return False
        End Try
    End Function


#End Region

End Class
