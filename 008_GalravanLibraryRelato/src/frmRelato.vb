
''' <summary>
''' Janela do relatório: o LibraryRelato configura o RptViewer (relatório, fontes de dados e
''' parâmetros) e a abre com ShowDialog. As tabelas dos sub-relatórios ficam nas propriedades
''' DataSource_*.
''' </summary>
Public Class frmRelato

    ''' <summary>Formato do relatório ("2018": memorial com as tabelas DtDefault1 a DtDefault4).</summary>
    Public mVar_Id_Format As String = ""

    Private mVar_DtDefault, mVar_DtDefault1, mVar_DtDefault2, mVar_DtDefault3, mVar_DtDefault4 As DataTable
    Private mVar_DtApwrEstrut, mVar_DtApwrResult, mVar_DtApwrRisco As DataTable

    Public Property DataSource_DtDefault() As DataTable
        Get
            Return mVar_DtDefault
        End Get
        Set(ByVal value As DataTable)
            mVar_DtDefault = value
        End Set
    End Property

    Public Property DataSource_DtDefault1() As DataTable
        Get
            Return mVar_DtDefault1
        End Get
        Set(ByVal value As DataTable)
            mVar_DtDefault1 = value
        End Set
    End Property

    Public Property DataSource_DtDefault2() As DataTable
        Get
            Return mVar_DtDefault2
        End Get
        Set(ByVal value As DataTable)
            mVar_DtDefault2 = value
        End Set
    End Property

    Public Property DataSource_DtDefault3() As DataTable
        Get
            Return mVar_DtDefault3
        End Get
        Set(ByVal value As DataTable)
            mVar_DtDefault3 = value
        End Set
    End Property

    Public Property DataSource_DtDefault4() As DataTable
        Get
            Return mVar_DtDefault4
        End Get
        Set(ByVal value As DataTable)
            mVar_DtDefault4 = value
        End Set
    End Property

    Public Property DataSource_DtApwrEstrut() As DataTable
        Get
            Return mVar_DtApwrEstrut
        End Get
        Set(ByVal value As DataTable)
            mVar_DtApwrEstrut = value
        End Set
    End Property

    Public Property DataSource_DtApwrResult() As DataTable
        Get
            Return mVar_DtApwrResult
        End Get
        Set(ByVal value As DataTable)
            mVar_DtApwrResult = value
        End Set
    End Property

    Public Property DataSource_DtApwrRisco() As DataTable
        Get
            Return mVar_DtApwrRisco
        End Get
        Set(ByVal value As DataTable)
            mVar_DtApwrRisco = value
        End Set
    End Property

End Class
