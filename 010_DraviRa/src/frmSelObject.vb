' Shows the drawing objects passed in through the shared ArrayInfo list as a checked list and
' returns the ones the user keeps in ValorSelecionado. A caller sets ArrayInfo and IdFormatacao
' before the form loads. Load then builds DtObj, fills the list through FillLstObject and checks
' every item. Clicks keep the checked counter current and can zoom to the clicked object. Confirm
' runs SelectObjectForUpdate and disposes the form. The Disposed handler then clears the
' frm_SelObject reference.
Imports Galravan.Library.Component
Imports Galravan.Library.Log

Public Class frmSelObject

    ''' <summary>
    ''' Shared backing field, so the list set by a caller persists across form instances until it is
    ''' replaced.
    ''' </summary>
    Private Shared mVar_ArrayInfo As System.Collections.ArrayList
    ''' <summary>
    ''' Chooses how the list is loaded and what SelectObjectForUpdate returns; only "frmDetail" and
    ''' "frmDetailTUB" are handled, compared case-insensitively.
    ''' </summary>
    Private Shared mVar_IdFormatacao As String
    ''' <summary>
    ''' Holds one row per ArrayInfo entry; it is the list's data source and is looked up by handle
    ''' on confirm.
    ''' </summary>
    Private DtObj As DataTable
    '-- Nome da classe para utilizar logs de erro e registros de formulário
    Private Shared mVar_NameClass As String = "frmSelObject"
    Dim LibReg As New LibraryRegister
    '-- Instancia da class para utilizar as funções de componentes
    Dim LibComp As New LibraryComponent
    '-- Instancia da class para trabalhar com erros
    Dim LibError As New LibraryError
    '-- Instancia da class para cross-comandos do AutoCAD
    Private LibCad As New LibraryCad
#Region "Propriedades"

    Public Property ArrayInfo As ArrayList
        Get
            Return mVar_ArrayInfo
        End Get
        Set(value As ArrayList)
            mVar_ArrayInfo = value
        End Set
    End Property
    Public Property IdFormatacao() As String
        Get
            Return mVar_IdFormatacao
        End Get
        Set(ByVal value As String)
            mVar_IdFormatacao = value
        End Set
    End Property


#End Region

    ''' <summary>
    ''' Applies the checkbox state to every item and then recounts, so the counter matches after
    ''' checking or clearing all.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkAll.CheckedChanged

        For i As Integer = 0 To LstObjSelected.Items.Count - 1
            LstObjSelected.SetItemChecked(i, chkAll.Checked)
        Next
        qtdObjectSel.Text = LstObjSelected.CheckedItems.Count

    End Sub
    Private Sub LstObjSelected_Click(sender As Object, e As EventArgs) Handles LstObjSelected.Click

        '-- Total de objetos checados pelo usuário
        qtdObjectSel.Text = LstObjSelected.CheckedItems.Count
        ' The zoom uses the item's value, which is the object handle; empty values are skipped.
        If chkVis.Checked = True Then
            '-- Instrução para fazer o zoom em cima de um handle...
            If LstObjSelected.SelectedValue IsNot Nothing AndAlso LstObjSelected.SelectedValue.ToString <> "" Then
                LibCad.ZoomObject(Nothing, LstObjSelected.SelectedValue)
            End If
        End If

    End Sub
    Private Sub LstObjSelected_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstObjSelected.SelectedIndexChanged

    End Sub
    Private Sub LstObjSelected_SelectedValueChanged(sender As Object, e As EventArgs) Handles LstObjSelected.SelectedValueChanged

        '-- Total de objetos checados pelo usuário
        qtdObjectSel.Text = LstObjSelected.CheckedItems.Count

    End Sub
    Private Sub pnlConfirmSel_Click(sender As Object, e As EventArgs) Handles pnlConfirmSel.Click

        ' Blocks confirmation only when items exist and none is checked, so an empty list confirms
        ' with an empty selection.
        If LstObjSelected.CheckedItems.Count <= 0 And LstObjSelected.Items.Count > 0 Then
            MsgBox("Não foi selecionado nenhum objeto a ser confirmando no relacionamento. Verifique por favor ou cancele a inserção das informações...", MsgBoxStyle.Information, "Nenhum registro selecionado")
            LstObjSelected.Focus()
            Exit Sub
        End If
        SelectObjectForUpdate()
        '-- Fecha o frm
        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)

    End Sub
    Private Sub btnCancelSel_Click(sender As Object, e As EventArgs) Handles btnCancelSel.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Dispose(True)

    End Sub
    Private Sub frmSelObject_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

        ' Clears the reference so it no longer points at a disposed form.
        frm_SelObject = Nothing

    End Sub
    Private Sub frmSelObject_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        DtObj = New DataTable
        ' The 20-column table from CreateTable replaces the empty one created on the line above;
        ' FillLstObject writes columns 0 to 7.
        DtObj = LibReg.CreateTable("dtobj", 20)
        If mVar_ArrayInfo IsNot Nothing Then
            ' IdFormatacao must be set whenever ArrayInfo is, since ToLower is called on it.
            Select Case mVar_IdFormatacao.ToLower
                Case "frmDetail".ToLower, "frmDetailTUB".ToLower
                    '-- Carrega dtobj e LstObjSelected...
                    FillLstObject()
                    '-- Checar todos...
                    chkAll.Checked = True
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Returns True when loaded and False after logging a failure, for example an entry with fewer
    ''' than five fields.
    ''' </summary>
    Public Function FillLstObject()

        Try
            Dim Block As String, Handle As String : Dim Location As String = ""
            Dim NameGroupTub As String = "" : Dim Desc As String = ""
            Dim Descripition As String = ""
            ' Each entry is "x|handle|description|block|location[|size[|group]]".
            ' "X|H1|D|Blk|10,20|50|G1" gives handle H1 and display text "Blk - Localizacao:
            ' (10,20) / Tamanho: 50".
            For Each linha In ArrayInfo
                Desc = "" : NameGroupTub = ""
                '-- Desmembra os dados
                Handle = CStr(linha).Split("|")(1)
                Descripition = CStr(linha).Split("|")(2)
                Block = CStr(linha).Split("|")(3)
                Location = CStr(linha).Split("|")(4)
                If CStr(linha).Split("|").Length >= 6 Then
                    Desc = CStr(linha).Split("|")(5)
                End If
                ' The prefix is added only for a non-empty size, so entries without one show no
                ' "/" suffix.
                If Desc <> "" Then
                    Desc = " / Tamanho: " + Desc
                End If
                If CStr(linha).Split("|").Length >= 7 Then
                    NameGroupTub = CStr(linha).Split("|")(6)
                End If
                Dim row As DataRow = DtObj.NewRow
                row(0) = Handle
                row(1) = Block + " - Localizacao: (" & Location & ")" + Desc : row(2) = Descripition
                row(3) = CStr(linha).Split("|")(0) : row(4) = Location
                row(5) = "" : row(6) = NameGroupTub
                row(7) = Desc
                DtObj.Rows.Add(row)
            Next
            '-- Carrega a listbox
            LibComp.FillCheckBoxList(LstObjSelected, DtObj, "BlockName", "Handle", False, True)
            qtdTotal.Text = DtObj.Rows.Count
            '-- Total de objetos checados pelo usuário
            qtdObjectSel.Text = LstObjSelected.CheckedItems.Count
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações dos objetos selecionados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmSelObject001", False, "", "suporte@fornecedor.example", False)
            Return False
        End Try

    End Function
    Public Function SelectObjectForUpdate()

        Try
            ' Always starts from a new list; on failure it is set back to Nothing, so callers can
            ' tell an error apart from an empty selection.
            ValorSelecionado = Nothing
            '-- Carrega um array com os handles selecionados
            ValorSelecionado = New ArrayList
            Dim All As Integer = 0 : Dim ID As String = "" : Dim Name As String = ""
            For i = 0 To LstObjSelected.Items.Count - 1
                '-- Define o Index
                LstObjSelected.SelectedIndex = i
                If LstObjSelected.GetItemChecked(i) = True Then
                    If mVar_IdFormatacao.ToLower = "frmDetailTUB".ToLower Then
                        ID = ""
                        ' Takes the text after ":" in the last "/" segment. For "Blk -
                        ' Localizacao: (10,20) / Tamanho: 50" this is "50"; with no "/" the ID
                        ' stays empty.
                        If LstObjSelected.Text.Split("/").Length > 1 Then
                            ID = LstObjSelected.Text.Split("/")(LstObjSelected.Text.Split("/").Length - 1).Split(":")(1).Trim
                        End If
                        ' The first row with this handle supplies the group name; a handle with no
                        ' row raises an error, which is caught and logged below.
                        Dim row As DataRow = DtObj.Select("Handle = '" & LstObjSelected.SelectedValue & "'")(0)
                        '-- Carrega o nome do grupo do TUB
                        Name = CStr(row("NameGroupTub"))
                        ' Stores entries as "handle|size|group", for example "H1|50|G1"; in the
                        ' other mode only the handle is stored.
                        CType(ValorSelecionado, ArrayList).Add(LstObjSelected.SelectedValue.ToString & "|" & ID.Trim & "|" & Name)
                    Else
                        '-- Carrega os itens do chklstobj
                        CType(ValorSelecionado, ArrayList).Add(LstObjSelected.SelectedValue.ToString)
                    End If
                End If
            Next
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao selecionar os objetos que serão atualizados - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmSelObject002", False, "", "suporte@fornecedor.example", False)
            ValorSelecionado = Nothing
            Return False
        End Try

    End Function

End Class
