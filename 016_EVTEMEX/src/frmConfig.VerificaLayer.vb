' Checks that a layer name typed into one field of the configuration form does not clash with the
' same name in another layer field whose line and colour labels differ. Option Strict Off allows
' the Object parameters to be read through late binding, so any control with Text and Name can be
' passed. Callers pass the text box and its two labels, and get True when the name is free or
' reused consistently.
Option Strict Off
Option Explicit On

Partial Friend Class frmConfig
    Inherits System.Windows.Forms.Form

#Region " Verificações do Preenchimento das Configurações "

    ''' <summary>
    ''' Returns True when the name is empty or when every other field with the same name, ignoring
    ''' case, shows the same line and colour label texts; returns False at the first mismatch.
    ''' </summary>
    Public Function VerificaLayer(ByRef txtObjeto As Object, ByRef lblObjetoCor As Object, ByRef lblObjetoLin As Object) As Boolean
        ' Runtime failures jump to TrataErro instead of reaching the caller.
        On Error GoTo TrataErro

        ' An empty layer name is never compared, so blank fields cannot conflict with each other.
        If txtObjeto.Text = "" Then Return True

        'Borda do Layout
        If UCase(txtObjeto.Name) <> UCase(txtLayerBorDimens.Name) Then
            ' Each block skips the field being validated by comparing control names, then flags a
            ' clash. For example, "Cotas" here and "COTAS" in txtLayerBorDimens with a different
            ' labTLinBorDimens text returns False, while matching labels pass.
            If UCase(txtLayerBorDimens.Text) = UCase(txtObjeto.Text) AndAlso (UCase(labTLinBorDimens.Text) <> UCase(lblObjetoLin.Text) Or UCase(labCorBorDimens.Text) <> UCase(lblObjetoCor.Text)) Then Return False
        End If
        If UCase(txtObjeto.Name) <> UCase(txtLayerTxtDimens.Name) Then
            If UCase(txtLayerTxtDimens.Text) = UCase(txtObjeto.Text) AndAlso (UCase(labTLinTxtDimens.Text) <> UCase(lblObjetoLin.Text) Or UCase(labCorTxtDimens.Text) <> UCase(lblObjetoCor.Text)) Then Return False
        End If

        If UCase(txtObjeto.Name) <> UCase(txtLayerCabDimens.Name) Then
            If UCase(txtLayerCabDimens.Text) = UCase(txtObjeto.Text) AndAlso (UCase(labTLinCabDimens.Text) <> UCase(lblObjetoLin.Text) Or UCase(labCorCabDimens.Text) <> UCase(lblObjetoCor.Text)) Then Return False
        End If

        If UCase(txtObjeto.Name) <> UCase(txtLayerTitDimens.Name) Then
            If UCase(txtLayerTitDimens.Text) = UCase(txtObjeto.Text) AndAlso (UCase(labTLinTitDimens.Text) <> UCase(lblObjetoLin.Text) Or UCase(labCorTitDimens.Text) <> UCase(lblObjetoCor.Text)) Then Return False
        End If

        'Borda do Layout
        If UCase(txtObjeto.Name) <> UCase(txtLayerBorMat.Name) Then
            If UCase(txtLayerBorMat.Text) = UCase(txtObjeto.Text) AndAlso (UCase(labTLinBorMat.Text) <> UCase(lblObjetoLin.Text) Or UCase(labCorBorMat.Text) <> UCase(lblObjetoCor.Text)) Then Return False
        End If
        If UCase(txtObjeto.Name) <> UCase(txtLayerTxtMat.Name) Then
            If UCase(txtLayerTxtMat.Text) = UCase(txtObjeto.Text) AndAlso (UCase(labTLinTxtMat.Text) <> UCase(lblObjetoLin.Text) Or UCase(labCorTxtMat.Text) <> UCase(lblObjetoCor.Text)) Then Return False
        End If

        If UCase(txtObjeto.Name) <> UCase(txtLayerCabMat.Name) Then
            If UCase(txtLayerCabMat.Text) = UCase(txtObjeto.Text) AndAlso (UCase(labTLinCabMat.Text) <> UCase(lblObjetoLin.Text) Or UCase(labCorCabMat.Text) <> UCase(lblObjetoCor.Text)) Then Return False
        End If

        If UCase(txtObjeto.Name) <> UCase(txtLayerTitMat.Name) Then
            If UCase(txtLayerTitMat.Text) = UCase(txtObjeto.Text) AndAlso (UCase(labTLinTitMat.Text) <> UCase(lblObjetoLin.Text) Or UCase(labCorTitMat.Text) <> UCase(lblObjetoCor.Text)) Then Return False
        End If

        ' Every layer field has a block of this pattern, so a new layer field on the form needs
        ' its own block here or its name is never compared.
        If UCase(txtObjeto.Name) <> UCase(txtLayerUnif.Name) Then
            If UCase(txtLayerUnif.Text) = UCase(txtObjeto.Text) AndAlso (UCase(labTLinUnif.Text) <> UCase(lblObjetoLin.Text) Or UCase(labCorUnif.Text) <> UCase(lblObjetoCor.Text)) Then Return False
        End If

        'Balloon
        If UCase(txtObjeto.Name) <> UCase(txtLayerLeg.Name) Then
            If UCase(txtLayerLeg.Text) = UCase(txtObjeto.Text) AndAlso (UCase(labTLinLeg.Text) <> UCase(lblObjetoLin.Text) Or UCase(labCorLeg.Text) <> UCase(lblObjetoCor.Text)) Then Return False
        End If

        'Borda do Relatorio
        If UCase(txtObjeto.Name) <> UCase(txtLayerBorCalcDemanda.Name) Then
            If UCase(txtLayerBorCalcDemanda.Text) = UCase(txtObjeto.Text) AndAlso (UCase(labTLinBorCalcDemanda.Text) <> UCase(lblObjetoLin.Text) Or UCase(labCorBorCalcDemanda.Text) <> UCase(lblObjetoCor.Text)) Then Return False
        End If
        If UCase(txtObjeto.Name) <> UCase(txtLayerTxtCalcDemanda.Name) Then
            If UCase(txtLayerTxtCalcDemanda.Text) = UCase(txtObjeto.Text) AndAlso (UCase(labTLinTxtCalcDemanda.Text) <> UCase(lblObjetoLin.Text) Or UCase(labCorTxtCalcDemanda.Text) <> UCase(lblObjetoCor.Text)) Then Return False
        End If
        If UCase(txtObjeto.Name) <> UCase(txtLayerTitCalcDemanda.Name) Then
            If UCase(txtLayerTitCalcDemanda.Text) = UCase(txtObjeto.Text) AndAlso (UCase(labTLinTitCalcDemanda.Text) <> UCase(lblObjetoLin.Text) Or UCase(labCorTitCalcDemanda.Text) <> UCase(lblObjetoCor.Text)) Then Return False
        End If

        ' Reached only when no other field shares the name with different labels.
        Return True

TrataErro:
        ' A passed object without Text or Name lands here, for example. After the error is shown,
        ' the function ends with no Return, so it yields the Boolean default False.
        GALRAVAN_Library.GALRAVAN_ShowError(Err(), "2025", False)

    End Function

#End Region

End Class
