''' <summary>
''' Libera a memória dos objetos já descartados (coleta de lixo) ao ser criada.
''' </summary>
Public Class LibraryMemory

    Public Sub New()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

End Class
