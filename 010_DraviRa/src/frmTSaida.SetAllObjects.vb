Partial Class frmTSaida

    ''' <summary>
    ''' Nome da aplicação dos dados estendidos que guardam o tipo de saída do objeto (a descrição).
    ''' </summary>
    Public Shared ReadOnly XDataName_TSaida As String = mVar_AdsAppName & "_TSAIDA"

    ''' <summary>
    ''' "insert" grava o tipo de saída selecionado na lista nos objetos filtrados (ArrayFilter).
    ''' "rename" e "delete" percorrem o desenho: os objetos com o tipo de saída NameValue recebem a nova
    ''' descrição CodValue ou perdem o tipo de saída.
    ''' </summary>
    Public Sub SetAllObjects_TSaida(ByVal TypeAction As String, ByVal CodValue As String, ByVal NameValue As String)
        Dim KCount As Integer = 0

        Try
            If TypeAction = "insert" And ArrayFilter.Count <= 0 Then
                MsgBox("Não foram encontrados objetos válidos na seleção feita !", MsgBoxStyle.Information, "Seleção inválida")
                Exit Sub
            End If

            KCount = frmAmbiente.SetAllObjects_XData(XDataName_TSaida, TypeAction, lstTipoSaida.Text, CodValue, NameValue, ArrayFilter)

            If TypeAction = "insert" Then
                MsgBox("Tipo de saída " & lstTipoSaida.Text & " atribuído a " & KCount & " objeto(s) com sucesso !", MsgBoxStyle.Information, "Tipo de saída atribuído")
            End If

        Catch ex As Exception
            'cria um novo erro
            LibraryError.CreateErrorGalravan(ex, "Error set typeout in objects - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "frmTSaida005", False, "", "suporte@fornecedor.example", Nothing)
        End Try
    End Sub

End Class
