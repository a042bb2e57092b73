
''' <summary>
''' Janela do relatório: o LibraryRelato configura o RptViewer (relatório, fontes de dados e
''' parâmetros) e a abre com ShowDialog. As tabelas dos sub-relatórios ficam nas propriedades
''' DataSource_*.
''' </summary>
Public Class frmRelato

    ''' <summary>Formato do relatório ("2018": memorial com as tabelas DtDefault1 a DtDefault4).</summary>
    Public mVar_Id_Format As String = ""

    Public Property DataSource_DtDefault As DataTable
    Public Property DataSource_DtDefault1 As DataTable
    Public Property DataSource_DtDefault2 As DataTable
    Public Property DataSource_DtDefault3 As DataTable
    Public Property DataSource_DtDefault4 As DataTable
    Public Property DataSource_DtApwrEstrut As DataTable
    Public Property DataSource_DtApwrResult As DataTable
    Public Property DataSource_DtApwrRisco As DataTable

End Class
