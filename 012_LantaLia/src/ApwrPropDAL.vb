' Reads attribute rows (DES_ATT, DES_DESCRIPTION, DES_DEFAULTVALUE) from the ApwrProp table over
' ConnApower_, returning either all rows or those matching one DES_ATT value. The caller sets
' DES_ATT, whose Shared backing field is common to all instances, then calls S_sp_ApwrProp_DesAtt.
' Both queries call ValidateConnApower("Apower_") first. On any exception they report through
' LibraryError and return Nothing instead of a DataTable.
Imports Galravan.Library.Log

Public Class ApwrPropDAL

#Region "Instanciações Principais"

    ''' <summary>
    ''' Shared, so each constructor replaces the logger that every instance's catch blocks use.
    ''' </summary>
    Private Shared LibraryError As LibraryError

#End Region


#Region "Variaveis Principais"

    Private Shared mVar_NameClass As String = "APWRPROP"
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String

#End Region


#Region "Propriedades da Class"

    'Campos da tabela
    Public _CODCLAS As String = "DES_DESCRIPTION"
    ''' <summary>
    ''' Column-name strings. _DES_ATT is the one spliced into SQL here, in the filter of
    ''' S_sp_ApwrProp_DesAtt.
    ''' </summary>
    Public _DES_FIELD As String = "DES_FIELD"
    Public _DES_DEFAULTVALUE As String = "DES_DEFAULTVALUE"
    Public _DES_ATT As String = "DES_ATT"


    'Variaveis da tabela - Propriedades

    Private Shared mVar_DES_DESCRIPTION As String
    ''' <summary>
    ''' Shared backing fields: one value per process, Nothing until set.
    ''' </summary>
    Private Shared mVar_DES_FIELD As String
    Private Shared mVar_DES_DEFAULTVALUE As String
    Private Shared mVar_DES_ATT As String

#End Region


#Region "Instanciações"

    Public Sub New()

        LibraryError = New LibraryError

        ' Validando a conexão com o banco de dados
        ValidateConnApower("Apower_")


    End Sub

#End Region


#Region "Propriedades da Tabela no Banco de Dados - Metodos de Propriedades"


    Property DES_DESCRIPTION() As String
        Get
            Return mVar_DES_DESCRIPTION
        End Get
        Set(value As String)
            mVar_DES_DESCRIPTION = value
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

    Property DES_DEFAULTVALUE() As String
        Get
            Return mVar_DES_DEFAULTVALUE
        End Get
        Set(value As String)
            mVar_DES_DEFAULTVALUE = value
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
    ''' Returns every ApwrProp row, selecting DES_ATT, DES_DESCRIPTION and DES_DEFAULTVALUE but not
    ''' DES_FIELD. There is no ORDER BY, so the row order is whatever the provider returns.
    ''' </summary>
    Public Function S_sp_ApwrProp() As Object

        Dim mDA As System.Data.OleDb.OleDbDataAdapter
        Dim mDT As New DataTable
        Dim mStrSqlCmnd As String
        Dim mStrSqlWhere As String = ""
        mStrSqlCmnd = "Select DES_ATT, DES_DESCRIPTION, DES_DEFAULTVALUE "
        mStrSqlCmnd = mStrSqlCmnd & " From ApwrProp "

        Try

            ValidateConnApower("Apower_")

            'Abre o DATAADAPTER de consulta para a solicitação do usuário
            mDA = New System.Data.OleDb.OleDbDataAdapter(mStrSqlCmnd & mStrSqlWhere, ConnApower_)

            'Preenche o DATATABLE a ser retornado à aplicação que utiliza
            'o servidor IIS
            mDA.Fill(mDT)

            Return mDT

        Catch exception As Exception

            LibraryError.CreateErrorGalravan(exception, "Erro ao consultar as informações relacionadas as classes e propriedades - dados gerais !", False, mVar_NameApplication, _
                                          mVar_NameOwner, mVar_NameClass, "APWRPROPDAL001", False, "", "suporte@empresa.example", False)

            Return Nothing

        Finally

        End Try

    End Function

    ''' <summary>
    ''' Returns the rows whose DES_ATT equals the DES_ATT property.
    ''' </summary>
    Public Function S_sp_ApwrProp_DesAtt() As Object

        Dim mDA As System.Data.OleDb.OleDbDataAdapter
        Dim mDT As New DataTable
        Dim mStrSqlCmnd As String
        Dim mStrSqlWhere As String = ""

        mStrSqlCmnd = "Select DES_ATT, DES_DESCRIPTION, DES_DEFAULTVALUE "
        mStrSqlCmnd = mStrSqlCmnd & " From ApwrProp "

        Try

            ValidateConnApower("Apower_")

            'parametros de consulta por classe de objeto 
            mStrSqlWhere = " Where " & _DES_ATT & " = ?"

            'Abre o DATAADAPTER de consulta para a solicitação do usuário
            mDA = New System.Data.OleDb.OleDbDataAdapter(mStrSqlCmnd & mStrSqlWhere, ConnApower_)
            ' The value is bound as one positional parameter rather than spliced into the text, so
            ' quotes inside an attribute name do not alter the SQL. A Nothing value becomes an
            ' empty string.
            mDA.SelectCommand.Parameters.AddWithValue("?", If(mVar_DES_ATT, ""))

            'Preenche o DATATABLE a ser retornado à aplicação que utiliza
            'o servidor IIS
            mDA.Fill(mDT)

            Return mDT

        Catch exception As Exception

            ' The exception message is appended to the report text, so the logged entry carries
            ' the provider's own error detail.
            LibraryError.CreateErrorGalravan(exception, "Erro ao consultar as informações relacionadas a consulta de classes de objetos selecionado - " & exception.Message, False, mVar_NameApplication, _
                                          mVar_NameOwner, mVar_NameClass, "APWRPROPDAL003", False, "", "suporte@empresa.example", False)

            Return Nothing

        Finally

        End Try

    End Function

#End Region

End Class
