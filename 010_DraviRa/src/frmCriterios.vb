' Lets the user choose four circuit criteria as checkboxes and saves them to the AeleCir table. On
' load, the boxes are filled from the circuit row held by Frm_Dimens, or given a default when
' CriterioGeral is "geral". OK saves, then closes the form unless the save threw.
Imports System.Data.OleDb
Public Class frmCriterios

    ''' <summary>
    ''' Set this to "geral" before the form loads to apply the criteria to every row for Id_Tactual;
    ''' any other value means one circuit.
    ''' </summary>
    Public CriterioGeral As String = ""
    Private LibError As Galravan.Library.Log.LibraryError
    Private Shared mVar_NameClass As String = "frmCriterios"

    Public Sub New()
        InitializeComponent()
        LibError = New Galravan.Library.Log.LibraryError
    End Sub

    Private Sub frmCriterios_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

        ' Clears the module's reference to this form once it is disposed.
        ModFramework2017.frm_Criterios = Nothing

    End Sub

    Private Sub frmCriterios_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        CarregaCriterios()

    End Sub
    Public Function SaveCriterios()
        Try
            Dim sqlCommand As String
            sqlCommand = "Update AeleCir Set "
            Dim sqlFiltro As String = " Where Id = ?"
            ' Only single-circuit mode touches Frm_Dimens.DrAeleCir, so general mode does not need
            ' a selected circuit row.
            If CriterioGeral <> "geral" Then
                With Frm_Dimens
                    .DrAeleCir.BeginEdit()
                    .DrAeleCir("CIRCRITQT") = Me.chkQuedaTensao.CheckState
                    .DrAeleCir("CIRCRITPS") = Me.chkSobrecarga.CheckState
                    .DrAeleCir("CIRCRITCC") = Me.chkCurtoCircuito.CheckState
                    .DrAeleCir("CIRCRITCI") = Me.chkCIndiretos.CheckState
                    .DrAeleCir.EndEdit()
                End With
                sqlFiltro = sqlFiltro & " And CirQdc = ? And CirCod = ?"
            End If

            Dim _cmdUpdate As New OleDbCommand
            ' The check states are written into the SQL text, while the key values below are
            ' passed as parameters.
            sqlCommand = sqlCommand & "CIRCRITQT = " & Me.chkQuedaTensao.CheckState & ",CIRCRITPS = " & Me.chkSobrecarga.CheckState & ", CIRCRITCC = " & Me.chkCurtoCircuito.CheckState & ",CIRCRITCI = " & Me.chkCIndiretos.CheckState
            ' OleDb binds "?" by position, so Id must come first, then CirQdc and CirCod, matching
            ' the order in the filter.
            _cmdUpdate.Parameters.AddWithValue("?", Id_Tactual)
            If CriterioGeral <> "geral" Then
                _cmdUpdate.Parameters.AddWithValue("?", Frm_Dimens.DrAeleCir("CirQdc").ToString)
                _cmdUpdate.Parameters.AddWithValue("?", Frm_Dimens.DrAeleCir("CirCod").ToString)
            End If
            Dim N_lin As Integer
            With _cmdUpdate
                .Connection = ConnApower
                .CommandType = CommandType.Text
                .CommandText = sqlCommand & sqlFiltro
                N_lin = .ExecuteNonQuery
            End With
            ' When no row is updated, only a notice is shown; the method still returns True, so
            ' the form closes.
            If N_lin = 0 Then
                MsgBox("Não foi possível padronizar os dados dos critérios !", MsgBoxStyle.Information, "Critérios não padronizados")
            Else
            End If
            Return True
        Catch ex As Exception
            Me.LibError.CreateErrorGalravan(ex, "Restrição ao calcular as informações relacionadas aos critérios - " & ex.Message, False, ModFramework.mVar_NameApplication, ModFramework.mVar_NameOwner, mVar_NameClass, "frmDimens019", False, "", "suportetecnico@fornecedor.example", False)
            ' False keeps the form open, because cmdOk_Click closes only on True.
            Return False
        End Try


    End Function
    Public Function CarregaCriterios()
        'Chama de criação de variáveis
        Dim DimFrm As frmDimens
        DimFrm = Frm_Dimens
        ' The CIRCRIT columns are converted to Boolean when assigned to Checked.
        If CriterioGeral <> "geral" Then

            chkQuedaTensao.Checked = DimFrm.DrAeleCir("CIRCRITQT")
            chkSobrecarga.Checked = DimFrm.DrAeleCir("CIRCRITPS")
            chkCurtoCircuito.Checked = DimFrm.DrAeleCir("CIRCRITCC")
            chkCIndiretos.Checked = DimFrm.DrAeleCir("CIRCRITCI")
        Else
            ' General mode starts with only the overload criterion checked.
            chkSobrecarga.Checked = True

        End If

        'Liberando o objeto da memória
        DimFrm = Nothing

        Return True
    End Function

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If SaveCriterios() Then Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub
End Class
