Partial Class frmParaRaio

    ''' <summary>
    ''' Estrutura (ApwrSpda_Estrut) do cálculo; definida por frmMemorial ao abrir o formulário.
    ''' </summary>
    Public Property ID_Estrut As Integer
        Get
            Return mVar_ID_Estrut
        End Get
        Set(value As Integer)
            mVar_ID_Estrut = value
        End Set
    End Property

    ''' <summary>
    ''' A malha só pode ser desenhada com as cinco medidas numéricas e maiores que zero.
    ''' </summary>
    Private Sub GALRAVAN_ValidateFieldsPrintCaptor_Malha()
        Dim Valido As Boolean = True
        For Each Txt As TextBox In {txtLargura, txtCompFaraday, txtLargFaraday, txtComp, txtLarg}
            If Not IsNumeric(Txt.Text) OrElse CDbl(Txt.Text) <= 0 Then Valido = False
        Next
        btnMalha.Enabled = Valido
    End Sub

    Public Sub RecalcularMemorial()
        Throw New NotImplementedException()
    End Sub

End Class
