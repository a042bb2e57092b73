''' <summary>
''' Média de consumo (kWh) de cada mês do sistema fotovoltaico: um sistema escolhido na lista (ou o
''' passado em ID_SIST, que fica fixo) e o consumo de JAN a DEZ, gravados em APWRFOTOV_MEDCONS.
''' </summary>
Public Class frm_FotoV_MediaKwh
    Inherits System.Windows.Forms.Form

    Private Shared mVar_NameClass As String = "frm_FotoV_MediaKwh"
    ''' <summary>
    ''' The order sets the grid rows, and each name is matched as this exact text against the month
    ''' column of the stored rows.
    ''' </summary>
    Private Shared ReadOnly Meses As String() = {"JAN", "FEV", "MAR", "ABR", "MAI", "JUN", "JUL", "AGO", "SET", "OUT", "NOV", "DEZ"}

    ''' <summary>
    ''' Set by the caller before showing the form. Above 0 it selects that system and locks the
    ''' combo; 0 lets the user choose.
    ''' </summary>
    Public ID_SIST As Integer = 0

    Private LibError As New LibraryError
    Private ApwrFotoV_MedConsBLL As New JalriRa.ApwrFotoV_MedConsBLL
    ''' <summary>
    ''' Rows last loaded for the selected system; GALRAVAN_SaveData looks up each month's record id
    ''' here. It is Nothing after a failed or skipped load.
    ''' </summary>
    Private DtMedCons As DataTable

    Friend WithEvents Label1 As New Label
    Friend WithEvents cboSistema As New ComboBox
    Friend WithEvents GridConsumo As New DataGridView
    Friend WithEvents btnSave As New Button
    Friend WithEvents btnClose As New Button

    Public Sub New()
        Me.Name = "frm_FotoV_MediaKwh"
        Me.Text = "Média de consumo (kWh)"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.ClientSize = New Size(360, 400)
        Label1.Text = "Sistema :"
        Label1.SetBounds(10, 14, 60, 20)
        cboSistema.DropDownStyle = ComboBoxStyle.DropDownList
        cboSistema.SetBounds(75, 10, 275, 21)
        With GridConsumo
            .SetBounds(10, 40, 340, 315)
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .RowHeadersVisible = False
            ' Column names are the BLL field-name constants. The month column is read-only, so
            ' only consumption is edited.
            .Columns.Add(ApwrFotoV_MedConsBLL._DES_MES, "Mês")
            .Columns.Add(ApwrFotoV_MedConsBLL._NUM_CONSUMO, "Consumo (kWh)")
            .Columns(0).ReadOnly = True
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End With
        btnSave.Text = "&Salvar" : btnSave.SetBounds(194, 365, 75, 25)
        btnClose.Text = "&Fechar" : btnClose.SetBounds(275, 365, 75, 25)
        Label1.Name = "Label1" : cboSistema.Name = "cboSistema" : GridConsumo.Name = "GridConsumo" : btnSave.Name = "btnSave" : btnClose.Name = "btnClose"
        Me.Controls.AddRange(New Control() {Label1, cboSistema, GridConsumo, btnSave, btnClose})
    End Sub

    Private Sub frm_FotoV_MediaKwh_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            For Each Mes As String In Meses
                ' The twelve rows exist before the combo is filled, so any selection change raised
                ' during the fill already finds rows to load into.
                GridConsumo.Rows.Add(Mes, 0)
            Next
            Dim ApwrFotoV_SistBLL As New JalriRa.ApwrFotoV_SistBLL
            With ApwrFotoV_SistBLL
                .ID = Id_Tactual
                .ID_SIST = 0
                .FillCbo_Sistema(cboSistema, False)
            End With
            ' Setting SelectedValue raises SelectedIndexChanged when the value changes. The
            ' explicit GALRAVAN_GetData call below loads the data even when it does not.
            If ID_SIST > 0 Then
                ' O sistema passado fica fixo, como no simulador de consumo.
                cboSistema.SelectedValue = ID_SIST
                cboSistema.Enabled = False
            End If
            GALRAVAN_GetData()
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao carregar as informações do formulário de média de consumo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_MediaKwh001", False, "", "suportetecnico@helpdesk.example", False)
        End Try
    End Sub

    Private Sub frm_FotoV_MediaKwh_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Clears the shared reference so it does not keep pointing at a disposed form.
        frm_FotoVMediaKwh = Nothing
    End Sub

    Private Sub cboSistema_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSistema.SelectedIndexChanged
        ' Skips loading while the grid has no rows yet.
        If GridConsumo.Rows.Count > 0 Then GALRAVAN_GetData()
    End Sub

    ''' <summary>
    ''' Consumo gravado de cada mês do sistema escolhido; mês sem registro fica 0.
    ''' </summary>
    Public Function GALRAVAN_GetData()
        ' Every month is reset to 0 first, so months without a record, or a failed load, never
        ' show the previous system's values.
        DtMedCons = Nothing
        For Each Linha As DataGridViewRow In GridConsumo.Rows
            Linha.Cells(1).Value = 0
        Next
        If Not IsNumeric(cboSistema.SelectedValue) Then Return False
        ApwrFotoV_MedConsBLL.ID_FTV_SISTEMA = cboSistema.SelectedValue
        DtMedCons = ApwrFotoV_MedConsBLL.S_sp_APWRFOTOV_MEDCONS_ID_FTV_SISTEMA
        If DtMedCons Is Nothing Then Return False
        For Each Linha As DataGridViewRow In GridConsumo.Rows
            ' Builds a filter such as "<month column> = 'JAN'". If several rows match, the first
            ' one is used.
            Dim Dr() As DataRow = DtMedCons.Select(ApwrFotoV_MedConsBLL._DES_MES & " = '" & Linha.Cells(0).Value.ToString & "'")
            If Dr.Length > 0 Then Linha.Cells(1).Value = Dr(0)(ApwrFotoV_MedConsBLL._NUM_CONSUMO)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Grava o consumo dos doze meses do sistema: atualiza o registro do mês ou cria um novo.
    ''' </summary>
    Public Function GALRAVAN_SaveData()
        Try
            If Not IsNumeric(cboSistema.SelectedValue) Then
                MsgBox("Selecione um sistema válido primeiro !", MsgBoxStyle.Information, "Sistema inválido")
                cboSistema.Focus()
                Return False
            End If
            For Each Linha As DataGridViewRow In GridConsumo.Rows
                ' All twelve values are checked before anything is written, so a non-numeric value
                ' in DEZ stops the save with no month written.
                If Not IsNumeric(Linha.Cells(1).Value) Then
                    MsgBox("Informe somente valores numéricos no consumo de " & Linha.Cells(0).Value.ToString & " !", MsgBoxStyle.Information, "Valor inválido")
                    Return False
                End If
            Next
            For Each Linha As DataGridViewRow In GridConsumo.Rows
                ' With no loaded table the array is empty, so every month goes out with ID_MEDCONS
                ' 0 as a new record.
                Dim Dr() As DataRow = If(DtMedCons Is Nothing, New DataRow() {}, DtMedCons.Select(ApwrFotoV_MedConsBLL._DES_MES & " = '" & Linha.Cells(0).Value.ToString & "'"))
                With ApwrFotoV_MedConsBLL
                    .ID_MEDCONS = If(Dr.Length > 0, CDbl(Dr(0)(._ID_MEDCONS)), 0)
                    .ID_FTV_SISTEMA = cboSistema.SelectedValue
                    .DES_MES = Linha.Cells(0).Value.ToString
                    .NUM_CONSUMO = CDbl(Linha.Cells(1).Value)
                    ' The extra fields are copied from the existing row so that saving consumption
                    ' keeps them. New records get 0 and "".
                    .NUM_FIELD1 = If(Dr.Length > 0, Val(Dr(0)(._NUM_FIELD1).ToString), 0)
                    .DES_FIELD2 = If(Dr.Length > 0, Dr(0)(._DES_FIELD2).ToString, "")
                    ' Each month is written by its own call, so an exception stops the loop with
                    ' the earlier months already written.
                    .IU_sp_APWRFOTOV_MEDCONS()
                End With
            Next
            ' Reloading refreshes DtMedCons with the ids of newly created records, so a second
            ' save finds them and updates instead of creating again.
            GALRAVAN_GetData()
            MsgBox("Dados salvos com sucesso !", MsgBoxStyle.Information, "Salvo")
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Restrição ao salvar as informações de média de consumo - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frm_FotoV_MediaKwh002", False, "", "suportetecnico@helpdesk.example", False)
            Return False
        End Try
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        GALRAVAN_SaveData()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
