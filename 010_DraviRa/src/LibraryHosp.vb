' Defines the InsercaoSimbolo AutoCAD command, which builds a symbol-selection palette set holding
' a UsrC_PSymbol control on first use and afterwards only makes that palette visible again.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Windows

Public Class LibraryHosp
    Public UsrC_PSymbol As UsrC_PSymbol

    <CommandMethod("InsercaoSimbolo")> _
    Public Sub addPaletteSymbol()

        ' The palette set is built only while the variable is still empty, so repeated commands
        ' reuse it instead of stacking duplicate palettes.
        If MyPaletteObjectType = Nothing Then

            MyPaletteObjectType = New PaletteSet(mVar_NameOwner & " - Seleção de símbolos")
            Me.UsrC_PSymbol = New UsrC_PSymbol

            With Me.UsrC_PSymbol
            End With

            With MyPaletteObjectType
                .Add(mVar_NameOwner & " - Seleção de símbolos" & " - Inserção", Me.UsrC_PSymbol)
                .Visible = True
            End With
        Else
            With Me.UsrC_PSymbol
            End With

            With MyPaletteObjectType
                .Visible = True
            End With
        End If

    End Sub
End Class
