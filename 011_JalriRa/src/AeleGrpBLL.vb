' Reads element groups through AeleGrpDAL. One call returns all groups, one returns a group by
' CODGRP and one returns a group by DESGRP. FillCbo_Grupo loads the full list into a ComboBox
' through LibraryComponent, showing DESGRP and using CODGRP as the value. All backing fields and
' the DAL are Shared, so filters set on one instance apply to all, and each constructor replaces
' the DAL. Failures are logged and return Nothing.
Imports LantaLia
Imports Galravan.Library.Log
Imports Galravan.Library.Component
Imports System.Windows.Forms

Public Class AeleGrpBLL
    '===============================
    ' Variáveis
    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    ''' <summary>
    ''' One DAL is shared by all instances and replaced by each constructor.
    ''' </summary>
    Private Shared AeleGrpDAL As LantaLia.AeleGrpDAL
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared mVar_NameClass As String = "AELEBASEDAL"
    '==============================
    'Propriedades dos campos da tabela
    Private Shared mVar_DESGRP As String
    Private Shared mVar_IDATIVO As String
    Private Shared mVar_DESMENU As String
    Private Shared mVar_IDTMNU As String
    ''' <summary>
    ''' FIELD1 and FIELD2 have no properties, and no method here reads them.
    ''' </summary>
    Private Shared mVar_FIELD1 As String
    Private Shared mVar_FIELD2 As String
    Private Shared mVar_CODGRP As Integer

    'Propriedades dos campos de include names da tabela
    Public _DESGRP As String = "DESGRP"
    ''' <summary>
    ''' Column names as text. FillCbo_Grupo passes _DESGRP and _CODGRP to the combo, so changing
    ''' them on an instance changes that combo's binding.
    ''' </summary>
    Public _IDATIVO As String = "IDATIVO"
    Public _DESMENU As String = "DESMENU"
    Public _IDTMNU As String = "IDTMNU"
    Public _FIELD2 As String = "FIELD2"
    Public _FIELD1 As String = "FIELD1"
    Public _CODGRP As String = "CODGRP"

    'Propriedades dos campos da tabela - Grupos
    Public Property CODGRP() As Integer
        Get
            Return mVar_CODGRP
        End Get
        Set(ByVal value As Integer)
            mVar_CODGRP = value
        End Set
    End Property
    Public Property DESGRP() As String
        Get
            Return mVar_DESGRP
        End Get
        Set(ByVal value As String)
            mVar_DESGRP = value
        End Set
    End Property
    Public Property IDATIVO() As String
        Get
            Return mVar_IDATIVO
        End Get
        Set(ByVal value As String)
            mVar_IDATIVO = value
        End Set
    End Property
    Public Property DESMENU() As String
        Get
            Return mVar_DESMENU
        End Get
        Set(ByVal value As String)
            mVar_DESMENU = value
        End Set
    End Property
    Public Property IDTMNU() As String
        Get
            Return mVar_IDTMNU
        End Get
        Set(ByVal value As String)
            mVar_IDTMNU = value
        End Set
    End Property

    Public Sub New()
        LibraryError = New Galravan.Library.Log.LibraryError
        ' Replaces both the Shared logger and the Shared DAL for every instance.
        AeleGrpDAL = New LantaLia.AeleGrpDAL
    End Sub

    ''' <summary>
    ''' Consulta todos os grupos disponíveis - Relativo ao CBO
    ''' </summary>
    Public Function S_sp_AeleGrp()
        Dim Result As New DataTable
        ' The guard is outside the Try, so a failure while creating the DAL here is not logged and
        ' reaches the caller.
        If AeleGrpDAL Is Nothing Then
            AeleGrpDAL = New AeleGrpDAL
        End If

        Try
            ' No filter is sent, and CODGRP does not affect this call.
            Result = AeleGrpDAL.S_sp_AeleGrp
            Return Result  ' sucesso
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos grupos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEGRP001", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Consulta o grupo selecionado pelo código
    ''' </summary>
    Public Function S_sp_AeleBase_CodGrp()
        Dim Result As New DataTable
        If AeleGrpDAL Is Nothing Then
            AeleGrpDAL = New AeleGrpDAL
        End If

        Try
            ' An unset or cleared CODGRP sends 0.
            AeleGrpDAL.CODGRP = mVar_CODGRP
            Result = AeleGrpDAL.S_sp_AeleBase_CodGrp
            Return Result  ' sucesso
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a consulta de grupo selecionado - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEGRP003", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Método acessado pelo usuário para editar um tipo de grp buscando pela descrição do mesmo
    ''' </summary>
    Public Function S_sp_AeleBase_DesGrp()
        If AeleGrpDAL Is Nothing Then
            AeleGrpDAL = New AeleGrpDAL
        End If

        Try
            AeleGrpDAL.DESGRP = mVar_DESGRP
            ' Assigning to the function name and then calling Exit Function returns that value,
            ' just as Return would.
            S_sp_AeleBase_DesGrp = AeleGrpDAL.S_sp_AeleBase_DesGrp
            Exit Function
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a consulta de grupo selecionado - descrição - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEGRP005", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Carrega um combo box com grupos disponíveis
    ''' </summary>
    Public Function FillCbo_Grupo(ByVal Cbo As ComboBox, Optional ByVal CreateRowEmpty As Boolean = False)
        Dim Component As LibraryComponent
        Dim Result As DataTable


        Try
            Component = New LibraryComponent
            Result = New DataTable
            ' Assigning Nothing to an Integer stores 0. Because the field is Shared, this resets
            ' CODGRP for every instance, and later S_sp_AeleBase_CodGrp calls send 0 until it is
            ' set again.
            mVar_CODGRP = Nothing
            ' S_sp_AeleGrp handles its own failures, so a DAL error is logged there and this
            ' method receives Nothing rather than an exception.
            Result = S_sp_AeleGrp()
            With Component
                ' Binds the table with DESGRP as the displayed text and CODGRP as the value.
                ' CreateRowEmpty is passed through to FillCombo unchanged.
                .FillCombo(Cbo, Result, _DESGRP, _CODGRP, CreateRowEmpty, True)
            End With
            Component = Nothing
            ' The same table bound to the combo is returned, so the caller can read its rows
            ' without querying again.
            Return Result  ' sucesso
        Catch ex As Exception
            ' This catch only covers failures in this method itself, such as creating the
            ' component or filling the combo.
            LibraryError.CreateErrorGalravan(ex, "Erro ao carregar as informações relacionadas ao cbo de grupos de símbolos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_CIDADEDAL004", False, "", "suporte@fornecedor.example", False)
            Return Nothing
        End Try

    End Function

End Class
