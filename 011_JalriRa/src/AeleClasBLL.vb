' Wraps LantaLia.AeleClasDAL for class lookups. A caller sets CODCLAS, CODGRP or CODGRPAdd and
' then calls a query method, which copies those values onto the data-layer object and returns the
' DataTable it produces. The stored values, the data-layer object and the error object are all
' Shared, so a value set through one instance is seen by every other instance and by the next call
' on any of them. On an exception, each query passes it with an error code to
' LibraryError.CreateErrorGalravan and returns Nothing, so Nothing is the only failure signal a
' caller gets.
Imports LantaLia

Public Class AeleClasBLL

#Region "Declaração das Variáveis da Classe"

    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    ''' <summary>
    ''' One data-layer object serves all instances. Each query writes its inputs onto it and then
    ''' reads its result, so calls from different instances share the same input properties.
    ''' </summary>
    Private Shared AeleClasDAL As LantaLia.AeleClasDAL
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    ''' <summary>
    ''' Passed as the class-name argument of every error report from this class.
    ''' </summary>
    Private Shared mVar_NameClass As String = "AELEBASEDAL"
#End Region

#Region "Declaração dos Campos da Classe"
    ''' <summary>
    ''' These instance fields hold column names as text, one per record property. Unlike the stored
    ''' values below, they are not Shared.
    ''' </summary>
    Public _CODCLAS As String = "CODCLAS"
    Public _CLASDES As String = "CLASDES"
    Public _CLASPCON As String = "CLASPCON"
    Public _CLASCOMP As String = "CLASCOMP"
    Public _CLASFAMILY As String = "CLASFAMILY"
    Public _CODGRP As String = "CODGRP"
    ''' <summary>
    ''' These are the backing stores for the properties. Being Shared, they keep the last value
    ''' written through any instance, and the two Integer ones are 0 until set.
    ''' </summary>
    Private Shared mVar_CODCLAS As String
    Private Shared mVar_CLASDES As String
    Private Shared mVar_CLASPCON As String
    Private Shared mVar_CLASCOMP As String
    Private Shared mVar_CLASFAMILY As String
    Private Shared mVar_CODGRP As Integer
    Private Shared mVar_CODGRPAdd As Integer
    Private Shared mVar_CODCLASLIST As String

#End Region

#Region "Definição das Propriedades da Classe"

    Public Property CODCLASLIST() As String
        Get
            Return mVar_CODCLASLIST
        End Get
        Set(ByVal value As String)
            mVar_CODCLASLIST = value
        End Set
    End Property

    Public Property CODGRPAdd() As Integer
        Get
            Return mVar_CODGRPAdd
        End Get
        Set(ByVal value As Integer)
            mVar_CODGRPAdd = value
        End Set
    End Property

    Public Property CLASFAMILY() As String
        Get
            Return mVar_CLASFAMILY
        End Get
        Set(ByVal value As String)
            mVar_CLASFAMILY = value
        End Set
    End Property

    Public Property CODGRP() As Integer
        Get
            Return mVar_CODGRP
        End Get
        Set(ByVal value As Integer)
            mVar_CODGRP = value
        End Set
    End Property
    Public Property CODCLAS() As String
        Get
            Return mVar_CODCLAS
        End Get
        Set(ByVal value As String)
            mVar_CODCLAS = value
        End Set
    End Property

    Public Property CLASDES() As String
        Get
            Return mVar_CLASDES
        End Get
        Set(ByVal value As String)
            mVar_CLASDES = value
        End Set
    End Property

    Public Property CLASPCON() As String
        Get
            Return mVar_CLASPCON
        End Get
        Set(ByVal value As String)
            mVar_CLASPCON = value
        End Set
    End Property

    Public Property CLASCOMP() As String
        Get
            Return mVar_CLASCOMP
        End Get
        Set(ByVal value As String)
            mVar_CLASCOMP = value
        End Set
    End Property


#End Region

#Region "Construtores da Classe"
    ''' <summary>
    ''' Each construction replaces the Shared error object and data-layer object for every existing
    ''' instance too. Inputs already written onto the previous data-layer object are not carried
    ''' over to the new one.
    ''' </summary>
    Public Sub New()
        LibraryError = New Galravan.Library.Log.LibraryError
        AeleClasDAL = New LantaLia.AeleClasDAL
    End Sub
#End Region

#Region "Métodos da Classe"

    Public Function S_sp_AeleClas() As Object
        Dim table As New DataTable
        ' This re-creates the data-layer object if it is Nothing. The check sits outside the Try,
        ' so an exception while creating it goes to the caller rather than to the Catch below.
        If AeleClasDAL Is Nothing Then
            AeleClasDAL = New LantaLia.AeleClasDAL
        End If
        Try
            ' No inputs are written first, and the data layer's result is returned unchanged.
            table = Me.AeleClasDAL.S_sp_AeleClas

            Return table
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos classes - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECLASDAL001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    Public Function S_sp_AeleBase_CodClas() As Object
        Dim table As New DataTable
        If AeleClasDAL Is Nothing Then
            AeleClasDAL = New LantaLia.AeleClasDAL
        End If
        Try
            ' CODCLAS must be set beforehand, through any instance. If it was never set, Nothing
            ' is sent.
            With AeleClasDAL

                'Atribui o valor da propriedade
                .CODCLAS = mVar_CODCLAS

                table = Me.AeleClasDAL.S_sp_AeleBase_CodClas

            End With

            Return table

        Catch ex As Exception
            ' Unlike the general queries, this message text includes ex.Message.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a consulta de classe selecionado - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECLASDAL003", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    Public Function S_sp_AeleBase_CodGrp() As Object
        Dim table As New DataTable
        If AeleClasDAL Is Nothing Then
            AeleClasDAL = New LantaLia.AeleClasDAL
        End If
        Try
            ' Both Integer inputs are sent as 0 if never set, because they are Shared Integers
            ' with no initial value.
            With AeleClasDAL

                'Atribui o valor da propriedade
                .CODGRP = mVar_CODGRP
                .CODGRPAdd = mVar_CODGRPAdd

                table = Me.AeleClasDAL.S_sp_AeleBase_CodGrp

            End With

            Return table

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a consulta de classe selecionado (seleção grupo) - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECLASDAL004", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    Public Function S_sp_AelePConCon() As Object
        Dim table As New DataTable
        If AeleClasDAL Is Nothing Then
            AeleClasDAL = New LantaLia.AeleClasDAL
        End If
        Try
            ' This method writes no inputs onto the data-layer object before the call.
            table = Me.AeleClasDAL.S_sp_AelePConCon

            Return table
        Catch ex As Exception
            ' S_sp_AeleClas passes the same error code, AELECLASDAL001. S_sp_AelePConCEE passes
            ' AELECLASDAL004, as S_sp_AeleBase_CodGrp does. So only the message text tells these
            ' methods apart.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos classes (PCon) - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECLASDAL001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    Public Function S_sp_AelePConCEE() As Object
        Dim table As New DataTable
        If AeleClasDAL Is Nothing Then
            AeleClasDAL = New LantaLia.AeleClasDAL
        End If
        Try
            ' This sends no inputs and returns the data layer's result as is, or Nothing after the
            ' Catch.
            table = Me.AeleClasDAL.S_sp_AelePConCEE

            Return table
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas aos classes (PCEE) - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECLASDAL004", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function

#End Region

End Class
