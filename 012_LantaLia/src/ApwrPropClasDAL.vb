' Reads class property rows (CODCLAS, DES_FIELD, DES_XDATA, DES_ATT) from the ApwrPropClas table
' over ConnApower_, returning either all rows or the rows of one class. The caller sets CODCLAS,
' whose Shared backing field is common to every instance, then calls S_sp_ApwrPropClas_CodClas.
' Each query calls ValidateConnApower("Apower_") before building its adapter. On failure it
' reports through LibraryError and returns Nothing instead of a DataTable.
Imports Galravan.Library.Log

Public Class ApwrPropClasDAL

#Region "Instanciações Principais"

    ''' <summary>
    ''' Shared, so each constructor replaces the logger used by every instance.
    ''' </summary>
    Private Shared LibraryError As LibraryError

#End Region


#Region "Variaveis Principais"

    Private Shared mVar_NameClass As String = "APWRPROPCLAS"
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String

#End Region


#Region "Propriedades da Class"


    'Variaveis da tabela - Propriedades

    Private Shared mVar_CODCLAS As String
    ''' <summary>
    ''' Shared backing fields: one value per process, Nothing until set.
    ''' </summary>
    Private Shared mVar_DES_FIELD As String
    Private Shared mVar_DES_XDATA As String
    Private Shared mVar_DES_ATT As String

    'Campos da tabela
    Public _CODCLAS As String = "CODCLAS"
    Public _DES_FIELD As String = "DES_FIELD"
    Public _DES_XDATA As String = "DES_XDATA"
    Public _DES_ATT As String = "DES_ATT"


#End Region


#Region "Instanciações"

    Public Sub New()

        LibraryError = New LibraryError

        ' Validando a conexão com o banco de dados
        ValidateConnApower("Apower_")


    End Sub

#End Region


#Region "Propriedades da Tabela no Banco de Dados - Metodos de Propriedades"

    Property CODCLAS() As String
        Get
            Return mVar_CODCLAS
        End Get
        Set(value As String)
            mVar_CODCLAS = value
        End Set
    End Property

    Property DES_FIELD() As String
        Get
            Return mVar_DES_FIELD
        End Get
        Set(value As String)
            mVar_DES_FIELD = value
        End Set
    End Property

    Property DES_XDATA() As String
        Get
            Return mVar_DES_XDATA
        End Get
        Set(value As String)
            mVar_DES_XDATA = value
        End Set
    End Property

    Property DES_ATT() As String
        Get
            Return mVar_DES_ATT
        End Get
        Set(value As String)
            mVar_DES_ATT = value
        End Set
    End Property

#End Region


#Region "Metodos de Consultas - Atributos Específicos à Tabela"

    ''' <summary>
    ''' Returns all ApwrPropClas rows with no filter and no ORDER BY, because mStrSqlWhere stays
    ''' empty.
    ''' </summary>
    Public Function S_sp_ApwrPropClas() As Object

        Dim mDA As System.Data.OleDb.OleDbDataAdapter
        Dim mDT As New DataTable
        Dim mStrSqlCmnd As String
        Dim mStrSqlWhere As String = ""
        mStrSqlCmnd = "Select CODCLAS, DES_FIELD, DES_XDATA, DES_ATT "
        mStrSqlCmnd = mStrSqlCmnd & " From ApwrPropClas "

        Try

            ValidateConnApower("Apower_")

            'Abre o DATAADAPTER de consulta para a solicitação do usuário
            mDA = New System.Data.OleDb.OleDbDataAdapter(mStrSqlCmnd & mStrSqlWhere, ConnApower_)

            'Preenche o DATATABLE a ser retornado à aplicação que utiliza
            'o servidor IIS
            mDA.Fill(mDT)

            Return mDT

        Catch exception As Exception

            LibraryError.CreateErrorGalravan(exception, "Erro ao consultar as informações relacionadas as classes de objetos - dados gerais !", False, mVar_NameApplication, _
                                          mVar_NameOwner, mVar_NameClass, "APWRPROPCLASDAL001", False, "", "suporte@empresa.example", False)

            Return Nothing

        Finally

        End Try

    End Function


    ''' <summary>
    ''' Returns the rows whose CODCLAS equals the CODCLAS property, bound as one positional
    ''' parameter.
    ''' </summary>
    Public Function S_sp_ApwrPropClas_CodClas() As Object

        Dim mDA As System.Data.OleDb.OleDbDataAdapter
        Dim mDT As New DataTable
        Dim mStrSqlCmnd As String
        Dim mStrSqlWhere As String = ""

        mStrSqlCmnd = "Select CODCLAS, DES_FIELD, DES_XDATA, DES_ATT "
        mStrSqlCmnd = mStrSqlCmnd & " From ApwrPropClas "

        Try

            ValidateConnApower("Apower_")

            'parametros de consulta por classe de objeto 
            mStrSqlWhere = " Where " & _CODCLAS & " = ?"

            'Abre o DATAADAPTER de consulta para a solicitação do usuário
            mDA = New System.Data.OleDb.OleDbDataAdapter(mStrSqlCmnd & mStrSqlWhere, ConnApower_)
            ' A Nothing CODCLAS is bound as an empty string, so the query runs and matches rows
            ' with an empty class code.
            mDA.SelectCommand.Parameters.AddWithValue("?", If(mVar_CODCLAS, ""))

            'Preenche o DATATABLE a ser retornado à aplicação que utiliza
            'o servidor IIS
            mDA.Fill(mDT)

            Return mDT

        Catch exception As Exception

            ' This report appends exception.Message to its text, unlike the unfiltered query's
            ' fixed message.
            LibraryError.CreateErrorGalravan(exception, "Erro ao consultar as informações relacionadas a consulta de classes de objetos selecionado - " & exception.Message, False, mVar_NameApplication, _
                                          mVar_NameOwner, mVar_NameClass, "APWRPROPCLASDAL003", False, "", "suporte@empresa.example", False)

            Return Nothing

        Finally

        End Try

    End Function

#End Region
    
End Class
