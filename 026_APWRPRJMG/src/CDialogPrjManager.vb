
''' <summary>
''' Entrada do gerenciador de projetos (copia, restauracao, renomeacao e exclusao de projetos e desenhos).
''' </summary>
<ProgId("CDialogPrjManager_NET.CDialogPrjManager")> _
Public Class CDialogPrjManager
    Public Sub DoModal()
        Main_Renamed()
    End Sub
End Class
