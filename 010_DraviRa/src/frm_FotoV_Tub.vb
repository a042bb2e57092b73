''' <summary>
''' Dados da tubulação do fotovoltaico: recebe a tubulação (handle, ObjectId e dados) e o modo
''' ("new" ou "edit"). Os dados são os valores do XData da tubulação (XDataName_FtvTub), na posição
''' em que a legenda e a lista unifilar os leem; as posições que o formulário não mostra seguem como
''' estavam. Devolve em ValorSelecionado "@C" (cancelado), "@D|&lt;dados&gt;" (nova tubulação, para o
''' Lisp que a desenha) ou os dados, o handle e o nome do XData (edição).
''' </summary>
Public Class frm_FotoV_Tub
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In edit mode, the tubulação's XData values. Item 0 is the application name, and each item is
    ''' turned into text on load.
    ''' </summary>
    Public GALRAVAN_ArrayInfoTub As Object
    Public GALRAVAN_ObjID_Tub As Object
    ''' <summary>
    ''' Returned with the data in edit mode so the caller knows which entity to update.
    ''' </summary>
    Public GALRAVAN_Handle_Tub As String = ""
    ''' <summary>
    ''' Only "edit" loads the existing values and returns a ResultBuffer. Any other value behaves as
    ''' a new tubulação.
    ''' </summary>
    Public GALRAVAN_Id_Form As String = ""

    Private Shared mVar_NameClass As String = "frm_FotoV_Tub"
    Private LibError As New LibraryError
    Private LibComp As New Galravan.Library.Component.LibraryComponent
    Private AeleBaseBLL As New JalriRa.AeleBaseBLL
    ''' <summary>
    ''' Working copy of XData positions 0 to 11. Positions with no control (1, 5 and 8) pass through
    ''' unchanged, and position 0 is left out of the output.
    ''' </summary>
    Private Valores As New List(Of String)

    Friend WithEvents cboTub As New ComboBox
    Friend WithEvents txtChave As New TextBox
    Friend WithEvents txtUnifilar As New TextBox
    Friend WithEvents cboCabo As New ComboBox
    Friend WithEvents txtTipoCabo As New TextBox
    Friend WithEvents txtCondutores As New TextBox
    Friend WithEvents txtComprimento As New TextBox
    Friend WithEvents txtMaterial As New TextBox
    Friend WithEvents btnOk As New Button
    Friend WithEvents btnCancel As New Button

    ' Posição no XData de cada campo (0 é o nome da aplicação).
    Private Campos As Dictionary(Of Control, Integer)

    Public Sub New()
        Me.Name = "frm_FotoV_Tub"
        Me.Text = "Tubulação fotovoltaica"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.ClientSize = New Size(380, 290)
        Campos = New Dictionary(Of Control, Integer) From {{cboTub, 6}, {txtChave, 3}, {txtUnifilar, 2}, {cboCabo, 10}, {txtTipoCabo, 4}, {txtCondutores, 9}, {txtComprimento, 7}, {txtMaterial, 11}}
        Dim Rotulos() As String = {"Tubulação :", "Identificação :", "Código unifilar :", "Cabo :", "Tipo do cabo :", "Condutores (F3_N1_T1) :", "Comprimento :", "Material :"}
        Dim Ctls() As Control = {cboTub, txtChave, txtUnifilar, cboCabo, txtTipoCabo, txtCondutores, txtComprimento, txtMaterial}
        Dim Nomes() As String = {"cboTub", "txtChave", "txtUnifilar", "cboCabo", "txtTipoCabo", "txtCondutores", "txtComprimento", "txtMaterial"}
        For i As Integer = 0 To Ctls.Length - 1
            ' Each label and its control share a row, with rows spaced 30 pixels apart.
            Me.Controls.Add(New Label With {.Text = Rotulos(i), .Bounds = New Rectangle(10, 14 + i * 30, 140, 20)})
            Ctls(i).Name = Nomes(i)
            Ctls(i).SetBounds(155, 10 + i * 30, 215, 21)
            Me.Controls.Add(Ctls(i))
        Next
        cboTub.DropDownStyle = ComboBoxStyle.DropDownList
        cboCabo.DropDownStyle = ComboBoxStyle.DropDownList
        btnOk.Name = "btnOk" : btnOk.Text = "&Ok" : btnOk.SetBounds(214, 255, 75, 25)
        btnCancel.Name = "btnCancel" : btnCancel.Text = "&Cancelar" : btnCancel.SetBounds(295, 255, 75, 25)
        Me.Controls.AddRange(New Control() {btnOk, btnCancel})
    End Sub

    Private Sub frm_FotoV_Tub_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Defaults to cancel, so closing with the title-bar button also reports "@C".
            ValorSelecionado = "@C"
            ' Tubulações da lista de filtros para fotovoltaico (frm_FotoV_ConfigTub) e cabos da classe de cabos.
            AeleBaseBLL.CODELELIST = Galravan_GetCfg("Fotovoltaico", "ListTubCode", ModSpda.Diretorio & My.Settings.File_IniApp)
            LibComp.FillCombo(cboTub, AeleBaseBLL.S_sp_AeleBase_ListCodEle(), AeleBaseBLL._ELELEG, AeleBaseBLL._CODELE, True, True)
            AeleBaseBLL.CODCLAS = My.Settings.Ftv_CodClasCabo
            LibComp.FillCombo(cboCabo, AeleBaseBLL.S_sp_AeleBase_CodClas(), AeleBaseBLL._ELELEG, AeleBaseBLL._CODELE, True, True)

            Valores.Clear()
            If GALRAVAN_Id_Form = "edit" AndAlso GALRAVAN_ArrayInfoTub IsNot Nothing Then
                For Each Valor As Object In GALRAVAN_ArrayInfoTub
                    Valores.Add(Valor.ToString)
                Next
            End If
            ' Padding to twelve items makes every mapped position, up to 11, exist. A new
            ' tubulação gets twelve empty values, and shorter edit data is filled with "".
            While Valores.Count < 12 : Valores.Add("") : End While
            For Each Campo As KeyValuePair(Of Control, Integer) In Campos
                If TypeOf Campo.Key Is ComboBox Then
                    DirectCast(Campo.Key, ComboBox).SelectedValue = Valores(Campo.Value)
                Else
                    Campo.Key.Text = Valores(Campo.Value)
                End If
            Next
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações da tubulação de fotovoltaico - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_Tub001", False, "", "suportetecnico@helpdesk.example", False)
        End Try
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' Both checks return before anything is changed, so a rejected click leaves Valores and
        ' ValorSelecionado as they were.
        If Not IsNumeric(cboTub.SelectedValue) Then
            MsgBox("Selecione uma tubulação válida primeiro !", MsgBoxStyle.Information, "Tubulação inválida")
            Exit Sub
        End If
        If Not IsNumeric(txtComprimento.Text) Then
            MsgBox("Informe somente valores numéricos no comprimento !", MsgBoxStyle.Information, "Valor inválido")
            Exit Sub
        End If
        For Each Campo As KeyValuePair(Of Control, Integer) In Campos
            If TypeOf Campo.Key Is ComboBox Then
                ' Sem item escolhido (código fora do cadastro), o código gravado fica.
                If IsNumeric(DirectCast(Campo.Key, ComboBox).SelectedValue) Then Valores(Campo.Value) = DirectCast(Campo.Key, ComboBox).SelectedValue.ToString
            Else
                Valores(Campo.Value) = Campo.Key.Text
            End If
        Next
        ' "código@valor|…", como GALRAVAN_StringToArrayForXData os recebe.
        Dim Dados As String = String.Join("|", Valores.Skip(1).Select(Function(v) "1000@" & v))
        If GALRAVAN_Id_Form = "edit" Then
            ' Edit mode returns three text values in this order: the data, the handle and the
            ' XData application name.
            ValorSelecionado = New Autodesk.AutoCAD.DatabaseServices.ResultBuffer(
                New Autodesk.AutoCAD.DatabaseServices.TypedValue(Autodesk.AutoCAD.Runtime.LispDataType.Text, Dados),
                New Autodesk.AutoCAD.DatabaseServices.TypedValue(Autodesk.AutoCAD.Runtime.LispDataType.Text, GALRAVAN_Handle_Tub),
                New Autodesk.AutoCAD.DatabaseServices.TypedValue(Autodesk.AutoCAD.Runtime.LispDataType.Text, My.Settings.XDataName_FtvTub))
        Else
            ' A new tubulação returns only the data string after "@D|".
            ValorSelecionado = "@D|" & Dados
        End If
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ValorSelecionado = "@C"
        Me.Close()
    End Sub

End Class
