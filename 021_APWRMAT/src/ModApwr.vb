Module ModApwr

    ''' <summary>
    ''' Tabelas AELEPCON&lt;classe&gt; já lidas, para não consultar o banco a cada material.
    ''' </summary>
    Public DataSetTable As New DataSet

End Module
