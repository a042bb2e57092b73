''' <summary>
''' Mostra os erros (tabErrors: CodEle, DesError) encontrados no cálculo da lista de materiais.
''' </summary>
Public Class frmError

    Private Sub frmError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tdgErros.DataSource = tabErrors
    End Sub

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Me.Close()
    End Sub

End Class
