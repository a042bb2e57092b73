' Gives access to customer records over LantaLia.GalravanCliDAL. The caller fills record
' properties on an instance, then calls a lookup, save or deactivate method. That method copies
' the subset of values it needs onto the Shared data-layer object and returns the result. On
' failure, the DataTable lookups and the name lookup return Nothing, MaxIdCliente and the save
' return 0, and the deactivate returns False. IDT_ATIVO links methods on one instance: the client
' lookup and the save default it to "T" when it is empty, and the deactivate sets it to "F".
Imports LantaLia

''' <summary>
''' Business wrapper over GalravanCliDAL for customer records. Each instance holds its own record
''' values; only the logger and data-layer object are Shared. A value a method writes itself stays on
''' that instance for its next call.
''' </summary>
Public Class GalravanCliBLL

#Region "Declaração das Variáveis da Classe"

    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    ''' <summary>
    ''' One data-layer object serves all instances. Each method writes its inputs onto it just
    ''' before the call. Inputs a method does not write keep whatever an earlier call, from any
    ''' instance, left there.
    ''' </summary>
    Private Shared GalravanCliDAL As LantaLia.GalravanCliDAL
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    ''' <summary>
    ''' Passed as the class-name argument of every error report from this class.
    ''' </summary>
    Private Shared mVar_NameClass As String = "GalravanCliBLL"
#End Region

#Region "Declaração dos Campos da Classe"
    ''' <summary>
    ''' Each of these instance fields holds its own column name as text, matching the property of
    ''' the same name. Like the values below, they are held per instance.
    ''' </summary>
    Public _ID_CLIENTE As String = "ID_CLIENTE"
    Public _DES_NOME As String = "DES_NOME"
    Public _DES_FANTASIA As String = "DES_FANTASIA"
    Public _DES_SEXO As String = "DES_SEXO"
    Public _ID_USER As String = "ID_USER"
    Public _DES_CPFCNPJ As String = "DES_CPFCNPJ"
    Public _DES_ENDERECO As String = "DES_ENDERECO"
    Public _DES_NUM As String = "DES_NUM"
    Public _DES_COMPL As String = "DES_COMPL"
    Public _ID As String = "ID"
    Public _NUM_CEP As String = "NUM_CEP"
    Public _DES_BAIRRO As String = "DES_BAIRRO"
    Public _DES_CIDADE As String = "DES_CIDADE"
    Public _DES_ESTADO As String = "DES_ESTADO"
    Public _DES_PAIS As String = "DES_PAIS"
    Public _NUM_DDDRES As String = "NUM_DDDRES"
    Public _NUM_TELRES As String = "NUM_TELRES"
    Public _NUM_DDDCOM As String = "NUM_DDDCOM"
    Public _NUM_TELCOM As String = "NUM_TELCOM"
    Public _NUM_DDDCEL As String = "NUM_DDDCEL"
    Public _NUM_TELCEL As String = "NUM_TELCEL"
    Public _DES_EMAIL As String = "DES_EMAIL"
    Public _DES_OBS As String = "DES_OBS"
    Public _IDT_ATIVO As String = "IDT_ATIVO"
    Public _IDT_PADRAO As String = "IDT_PADRAO"
    ''' <summary>
    ''' This is stored as Double but exposed as Integer by ID_CLIENTE. The methods send this Double
    ''' value itself to the data layer.
    ''' </summary>
    Private mVar_ID_CLIENTE As Double
    Private mVar_DES_NOME As String
    Private mVar_DES_FANTASIA As String
    Private mVar_DES_SEXO As String
    Private mVar_ID_USER As Double
    Private mVar_DES_CPFCNPJ As String
    Private mVar_DES_ENDERECO As String
    Private mVar_DES_NUM As String
    Private mVar_DES_COMPL As String
    ''' <summary>
    ''' ID is separate from ID_CLIENTE. Only S_sp_GalravanCli_NomeCliente sends it, and it is
    ''' Integer end to end.
    ''' </summary>
    Private mVar_ID As Integer
    Private mVar_NUM_CEP As String
    Private mVar_DES_BAIRRO As String
    Private mVar_DES_CIDADE As String
    Private mVar_DES_ESTADO As String
    Private mVar_DES_PAIS As String
    Private mVar_NUM_DDDRES As String
    Private mVar_NUM_TELRES As String
    Private mVar_NUM_DDDCOM As String
    Private mVar_NUM_TELCOM As String
    Private mVar_NUM_DDDCEL As String
    Private mVar_NUM_TELCEL As String
    Private mVar_DES_EMAIL As String
    Private mVar_DES_OBS As String
    ''' <summary>
    ''' Besides the caller, S_sp_GalravanCli_IdCliente, IU_sp_GalravanCli and D_sp_GalravanCli all
    ''' write this field.
    ''' </summary>
    Private mVar_IDT_ATIVO As String
    Private mVar_IDT_PADRAO As String
#End Region

#Region "Definição das Propriedades da Classe"
    Public Property ID() As Integer
        Get
            Return mVar_ID
        End Get
        Set(ByVal value As Integer)
            mVar_ID = value
        End Set
    End Property
    ''' <summary>
    ''' The value is Double in both the store and the property, so fractions pass through unchanged.
    ''' S_sp_GalravanCli_ProjCliente is the only method here that sends it.
    ''' </summary>
    Public Property ID_USER() As Double
        Get
            Return mVar_ID_USER
        End Get
        Set(ByVal value As Double)
            mVar_ID_USER = value
        End Set
    End Property
    Public Property DES_PAIS() As String
        Get
            Return mVar_DES_PAIS
        End Get
        Set(ByVal value As String)
            mVar_DES_PAIS = value
        End Set
    End Property
    Public Property NUM_DDDRES() As String
        Get
            Return mVar_NUM_DDDRES
        End Get
        Set(ByVal value As String)
            mVar_NUM_DDDRES = value
        End Set
    End Property
    Public Property NUM_TELRES() As String
        Get
            Return mVar_NUM_TELRES
        End Get
        Set(ByVal value As String)
            mVar_NUM_TELRES = value
        End Set
    End Property
    Public Property NUM_DDDCOM() As String
        Get
            Return mVar_NUM_DDDCOM
        End Get
        Set(ByVal value As String)
            mVar_NUM_DDDCOM = value
        End Set
    End Property
    Public Property NUM_TELCOM() As String
        Get
            Return mVar_NUM_TELCOM
        End Get
        Set(ByVal value As String)
            mVar_NUM_TELCOM = value
        End Set
    End Property
    Public Property NUM_DDDCEL() As String
        Get
            Return mVar_NUM_DDDCEL
        End Get
        Set(ByVal value As String)
            mVar_NUM_DDDCEL = value
        End Set
    End Property
    Public Property NUM_TELCEL() As String
        Get
            Return mVar_NUM_TELCEL
        End Get
        Set(ByVal value As String)
            mVar_NUM_TELCEL = value
        End Set
    End Property
    Public Property DES_EMAIL() As String
        Get
            Return mVar_DES_EMAIL
        End Get
        Set(ByVal value As String)
            mVar_DES_EMAIL = value
        End Set
    End Property
    Public Property DES_OBS() As String
        Get
            Return mVar_DES_OBS
        End Get
        Set(ByVal value As String)
            mVar_DES_OBS = value
        End Set
    End Property
    Public Property IDT_PADRAO() As String
        Get
            Return mVar_IDT_PADRAO
        End Get
        Set(ByVal value As String)
            mVar_IDT_PADRAO = value
        End Set
    End Property
    ''' <summary>
    ''' The setter widens an Integer into the Double store, and nothing else in the class writes
    ''' that store. CInt therefore gives back exactly what was set: set 1234, stored 1234.0, read
    ''' 1234.
    ''' </summary>
    Public Property ID_CLIENTE() As Integer
        Get
            Return CInt(mVar_ID_CLIENTE)
        End Get
        Set(ByVal value As Integer)
            mVar_ID_CLIENTE = value
        End Set
    End Property
    Public Property IDT_ATIVO() As String
        Get
            Return mVar_IDT_ATIVO
        End Get
        Set(ByVal value As String)
            mVar_IDT_ATIVO = value
        End Set
    End Property
    Public Property DES_NOME() As String
        Get
            Return mVar_DES_NOME
        End Get
        Set(ByVal value As String)
            mVar_DES_NOME = value
        End Set
    End Property
    Public Property DES_FANTASIA() As String
        Get
            Return mVar_DES_FANTASIA
        End Get
        Set(ByVal value As String)
            mVar_DES_FANTASIA = value
        End Set
    End Property
    Public Property DES_SEXO() As String
        Get
            Return mVar_DES_SEXO
        End Get
        Set(ByVal value As String)
            mVar_DES_SEXO = value
        End Set
    End Property
    Public Property DES_CPFCNPJ() As String
        Get
            Return mVar_DES_CPFCNPJ
        End Get
        Set(ByVal value As String)
            mVar_DES_CPFCNPJ = value
        End Set
    End Property
    Public Property DES_ENDERECO() As String
        Get
            Return mVar_DES_ENDERECO
        End Get
        Set(ByVal value As String)
            mVar_DES_ENDERECO = value
        End Set
    End Property
    Public Property DES_NUM() As String
        Get
            Return mVar_DES_NUM
        End Get
        Set(ByVal value As String)
            mVar_DES_NUM = value
        End Set
    End Property
    Public Property DES_COMPL() As String
        Get
            Return mVar_DES_COMPL
        End Get
        Set(ByVal value As String)
            mVar_DES_COMPL = value
        End Set
    End Property
    Public Property NUM_CEP() As String
        Get
            Return mVar_NUM_CEP
        End Get
        Set(ByVal value As String)
            mVar_NUM_CEP = value
        End Set
    End Property
    Public Property DES_BAIRRO() As String
        Get
            Return mVar_DES_BAIRRO
        End Get
        Set(ByVal value As String)
            mVar_DES_BAIRRO = value
        End Set
    End Property
    Public Property DES_CIDADE() As String
        Get
            Return mVar_DES_CIDADE
        End Get
        Set(ByVal value As String)
            mVar_DES_CIDADE = value
        End Set
    End Property
    Public Property DES_ESTADO() As String
        Get
            Return mVar_DES_ESTADO
        End Get
        Set(ByVal value As String)
            mVar_DES_ESTADO = value
        End Set
    End Property
#End Region

#Region "Construtores da Classe"
    ''' <summary>
    ''' Each new instance replaces the Shared error object and data-layer object for all existing
    ''' instances. Inputs already written onto the old data-layer object are not on the new one.
    ''' </summary>
    Public Sub New()
        LibraryError = New Galravan.Library.Log.LibraryError
        GalravanCliDAL = New LantaLia.GalravanCliDAL
    End Sub
#End Region

#Region "Métodos da Classe"

    ''' <summary>
    ''' Returns the data layer's result, a boxed 0 when that result is Nothing, and 0 again after an
    ''' exception. A 0 can therefore mean either no value or a failure.
    ''' </summary>
    Public Function S_sp_GalravanCli_MaxIdCliente() As Object
        Try
            Dim objObject As Object
            If GalravanCliDAL Is Nothing Then
                GalravanCliDAL = New LantaLia.GalravanCliDAL
            End If
            ' No inputs are written before this call, so the result does not depend on any record
            ' property.
            objObject = GalravanCliDAL.S_sp_GalravanCli_MaxIdCliente
            ' Only Nothing is replaced. Any other value is returned exactly as the data layer
            ' produced it.
            If objObject Is Nothing Then objObject = 0
            Return objObject
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de clientes - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGECLI001", False, "", "suportetecnico@empresa.example", False)
            Return 0
        Finally

        End Try
    End Function
    Public Function S_sp_GalravanCli_ProjCliente() As Object
        Dim table As New DataTable
        Try
            If GalravanCliDAL Is Nothing Then
                GalravanCliDAL = New LantaLia.GalravanCliDAL
            End If

            ' Sends IDT_ATIVO, ID_CLIENTE and ID_USER as this instance holds them. Unlike
            ' S_sp_GalravanCli_IdCliente, there is no "T" default, so an unset flag goes as
            ' Nothing and unset IDs go as 0.
            With GalravanCliDAL
                .IDT_ATIVO = mVar_IDT_ATIVO
                .ID_CLIENTE = mVar_ID_CLIENTE
                .ID_USER = mVar_ID_USER
                table = Me.GalravanCliDAL.S_sp_GalravanCli_ProjCliente
            End With

            Return table
        Catch ex As Exception
            ' No other method in this class passes AENGECLI005, so the code alone identifies this
            ' lookup.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de projetos de clientes - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGECLI005", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function
    Public Function S_sp_GalravanCli_NomeCliente() As String
        Try
            ' The data layer's result overwrites this empty start value. After an exception the
            ' method returns Nothing instead, and Nothing = "" is True in Visual Basic. A caller
            ' comparing with "" cannot tell a failure from an empty name.
            Dim NomeCliente As String = ""
            If GalravanCliDAL Is Nothing Then
                GalravanCliDAL = New LantaLia.GalravanCliDAL
            End If
            ' This sends ID, not ID_CLIENTE, so callers must set ID for this lookup. An unset ID
            ' goes as 0.
            With GalravanCliDAL
                .ID = mVar_ID
                NomeCliente = .S_sp_GalravanCli_NomeCliente
            End With
            Return NomeCliente
        Catch ex As Exception
            ' No other method in this class passes AENGECLI008.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas ao nome do cliente - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGECLI008", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Sends only IDT_ATIVO, as this instance currently holds it.
    ''' </summary>
    Public Function S_sp_GalravanCli() As Object
        Try
            Dim table As New DataTable
            If GalravanCliDAL Is Nothing Then
                GalravanCliDAL = New LantaLia.GalravanCliDAL
            End If

            ' Nothing is sent as the flag when IDT_ATIVO is unset, because this method applies no
            ' "T" default.
            With GalravanCliDAL
                .IDT_ATIVO = mVar_IDT_ATIVO
                table = .S_sp_GalravanCli
            End With

            Return table
        Catch ex As Exception
            ' AENGECLI001 is also logged by S_sp_GalravanCli_MaxIdCliente and
            ' S_sp_GalravanCli_IdCliente, so the code alone does not say which lookup failed.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de clientes - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGECLI001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function
    Public Function S_sp_GalravanCli_IdCliente() As Object
        Dim table As DataTable
        Try
            ' In Visual Basic, Nothing compares equal to "", so an unset flag also becomes "T".
            ' The default is written to this instance and stays in place for its later calls.
            If Me.IDT_ATIVO = "" Then Me.IDT_ATIVO = "T"

            table = New DataTable

            If GalravanCliDAL Is Nothing Then
                GalravanCliDAL = New LantaLia.GalravanCliDAL
            End If

            ' Sends the defaulted flag and ID_CLIENTE. If ID_CLIENTE was never set, the Double 0
            ' is sent.
            With GalravanCliDAL
                .IDT_ATIVO = mVar_IDT_ATIVO
                .ID_CLIENTE = mVar_ID_CLIENTE
                table = .S_sp_GalravanCli_IdCliente
            End With

            Return table
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a lista de clientes - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGECLI001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Sends the whole record, with IDT_ATIVO defaulted as in S_sp_GalravanCli_IdCliente. ID and
    ''' ID_USER are not sent. Returns the data-layer result, or 0 on failure.
    ''' </summary>
    Public Function IU_sp_GalravanCli() As Object
        Try
            ' This check only replaces an empty flag, so an "F" left behind by D_sp_GalravanCli is
            ' saved as is.
            If Me.IDT_ATIVO = "" Then Me.IDT_ATIVO = "T"

            If GalravanCliDAL Is Nothing Then
                GalravanCliDAL = New LantaLia.GalravanCliDAL
            End If

            ' The fields are copied as they stand, with no checks. Unset strings go to the data
            ' layer as Nothing, and an unset ID_CLIENTE goes as 0.
            With GalravanCliDAL
                .IDT_ATIVO = mVar_IDT_ATIVO
                .ID_CLIENTE = mVar_ID_CLIENTE
                .DES_NOME = mVar_DES_NOME
                .DES_FANTASIA = mVar_DES_FANTASIA
                .DES_SEXO = mVar_DES_SEXO
                .DES_CPFCNPJ = mVar_DES_CPFCNPJ
                .DES_ENDERECO = mVar_DES_ENDERECO
                .DES_NUM = mVar_DES_NUM
                .DES_COMPL = mVar_DES_COMPL
                .NUM_CEP = mVar_NUM_CEP
                .DES_BAIRRO = mVar_DES_BAIRRO
                .DES_CIDADE = mVar_DES_CIDADE
                .DES_ESTADO = mVar_DES_ESTADO
                .DES_PAIS = mVar_DES_PAIS
                .NUM_DDDRES = mVar_NUM_DDDRES
                .NUM_TELRES = mVar_NUM_TELRES
                .NUM_DDDCOM = mVar_NUM_DDDCOM
                .NUM_TELCOM = mVar_NUM_TELCOM
                .NUM_DDDCEL = mVar_NUM_DDDCEL
                .NUM_TELCEL = mVar_NUM_TELCEL
                .DES_EMAIL = mVar_DES_EMAIL
                .DES_OBS = mVar_DES_OBS
                .IDT_ATIVO = mVar_IDT_ATIVO
                .IDT_PADRAO = mVar_IDT_PADRAO
                ' The data layer's result is returned as is; only an exception turns into 0.
                Return .IU_sp_GalravanCli
            End With

        Catch ex As Exception
            ' The message text is fixed. The exception itself goes in as the first argument.
            LibraryError.CreateErrorGalravan(ex, "Restrição de atualização de dados de clientes - ", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGECLI002", False, "", "suportetecnico@empresa.example", False)
            Return 0
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Deactivates the customer given by ID_CLIENTE by sending IDT_ATIVO "F". Returns False on
    ''' failure, unlike the 0 from IU_sp_GalravanCli.
    ''' </summary>
    Public Function D_sp_GalravanCli() As Object
        Try
            ' Written to this instance before the call and never restored. It stays "F" even if the
            ' call fails, and later lookups and saves on this instance use "F" until IDT_ATIVO is
            ' set again.
            mVar_IDT_ATIVO = "F"
            If GalravanCliDAL Is Nothing Then
                GalravanCliDAL = New LantaLia.GalravanCliDAL
            End If

            ' Only the flag and ID_CLIENTE are sent, so ID_CLIENTE must be set on this instance.
            ' If it was never set, 0 is sent.
            With GalravanCliDAL
                .IDT_ATIVO = mVar_IDT_ATIVO
                .ID_CLIENTE = mVar_ID_CLIENTE
                Return .D_sp_GalravanCli
            End With
        Catch ex As Exception
            ' AENGECLI003 is passed only here, so this code identifies a failed deactivation.
            LibraryError.CreateErrorGalravan(ex, "Restrição de exclusão de dados de clientes - ", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AENGECLI003", False, "", "suportetecnico@empresa.example", False)
            Return False
        Finally

        End Try
    End Function
#End Region

End Class
