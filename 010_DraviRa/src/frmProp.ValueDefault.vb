Partial Class frmProp

    ''' <summary>
    ''' Valores padrão do símbolo (AELEPVAL do código): cada campo de atributo ainda vazio cujo tag é
    ''' uma coluna da tabela recebe o valor gravado nela.
    ''' </summary>
    Private Sub ConfigureAelePVal_ValueDefault()

        Dim JInfo As New LibrarySymbol
        Dim DtAelePVal As DataTable = JInfo.GetData_AelePVal_DefaultValue(mVar_CodEle)
        JInfo = Nothing
        If DtAelePVal Is Nothing Then Exit Sub

        For ctLbl As Short = 1 To 15
            Dim Achados() As Control = Controls.Find("TXT" & ctLbl, True)
            If Achados.Length = 0 Then Exit For
            Dim Txt As TextBox = DirectCast(Achados(0), TextBox)
            If Txt.Tag Is Nothing OrElse Txt.Text <> "" Then Continue For
            If DtAelePVal.Columns.Contains(Txt.Tag.ToString) Then
                Txt.Text = DtAelePVal.Rows(0)(Txt.Tag.ToString).ToString
            End If
        Next

    End Sub

End Class
