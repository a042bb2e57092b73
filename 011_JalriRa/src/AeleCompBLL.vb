' Wraps LantaLia.AeleCompDAL for composition lookups. The caller sets CODELE when it is needed,
' calls a query method, and receives the data layer's result. After an exception has been passed
' to LibraryError.CreateErrorGalravan, the result is Nothing instead. Property values, the
' data-layer object and the error object are all Shared, so every instance reads and writes the
' same values. The data-layer object is created by whichever query runs first, not by the
' constructor.
Imports LantaLia

Public Class AeleCompBLL

#Region "Declaração das Variáveis da Classe"

    Private Shared LibraryError As Galravan.Library.Log.LibraryError
    Private Shared AeleCompDAL As LantaLia.AeleCompDAL
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared mVar_NameClass As String = "AELEBASEDAL"
#End Region

#Region "Declaração dos Campos da Classe"
    ''' <summary>
    ''' These instance fields hold column names as text. Unlike the values below, they are held per
    ''' instance.
    ''' </summary>
    Public _CODCOMP As String = "CODCOMP"
    Public _COMPDES As String = "COMPDES"
    Public _COMPVOL As String = "COMPVOL"
    Public _COMPVOLF As String = "COMPVOLF"
    Public _COMPUSER As String = "COMPUSER"
    Public _CODGRP As String = "CODGRP"
    Public _CODELE As String = "CODELE"
    ''' <summary>
    ''' These are Shared backing stores, so the value set on one instance is the value every
    ''' instance sends.
    ''' </summary>
    Private Shared mVar_CODCOMP As String
    Private Shared mVar_COMPDES As String
    Private Shared mVar_COMPVOL As String
    Private Shared mVar_COMPVOLF As String
    Private Shared mVar_COMPUSER As String
    Private Shared mVar_CODELE As String

#End Region

#Region "Definição das Propriedades da Classe"
    Public Property CODELE() As String
        Get
            Return mVar_CODELE
        End Get
        Set(ByVal value As String)
            mVar_CODELE = value
        End Set
    End Property

    Public Property CODCOMP() As String
        Get
            Return mVar_CODCOMP
        End Get
        Set(ByVal value As String)
            mVar_CODCOMP = value
        End Set
    End Property
    Public Property COMPDES() As String
        Get
            Return mVar_COMPDES
        End Get
        Set(ByVal value As String)
            mVar_COMPDES = value
        End Set
    End Property
    Public Property COMPVOL() As String
        Get
            Return mVar_COMPVOL
        End Get
        Set(ByVal value As String)
            mVar_COMPVOL = value
        End Set
    End Property
    Public Property COMPUSER() As String
        Get
            Return mVar_COMPUSER
        End Get
        Set(ByVal value As String)
            mVar_COMPUSER = value
        End Set
    End Property

    Public Property COMPVOLF() As String
        Get
            Return mVar_COMPVOLF
        End Get
        Set(ByVal value As String)
            mVar_COMPVOLF = value
        End Set
    End Property

#End Region

#Region "Construtores da Classe"
    ''' <summary>
    ''' Only the error object is created here. Unlike AeleClasBLL, a new instance does not replace
    ''' an existing data-layer object; that object waits for the first query.
    ''' </summary>
    Public Sub New()
        LibraryError = New Galravan.Library.Log.LibraryError
    End Sub
#End Region

#Region "Métodos da Classe"

    ''' <summary>
    ''' Returns the data-layer result unchanged, including Nothing, and also returns Nothing on
    ''' failure, so a null result does not show whether the call failed. Unlike
    ''' S_sp_GalravanCli_MaxIdCliente, there is no fallback to 0.
    ''' </summary>
    Public Function S_sp_AeleComp_NextCodComp() As Object
        Try
            ' The null check sits inside the Try here. A failure while creating the data-layer
            ' object is therefore reported and turns into Nothing.
            If AeleCompDAL Is Nothing Then
                AeleCompDAL = New LantaLia.AeleCompDAL
            End If
            Return Me.AeleCompDAL.S_sp_AeleComp_NextCodComp
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a composição - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECOMPBLL001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function
    Public Function S_sp_AeleComp() As Object
        Dim table As New DataTable
        Try
            If AeleCompDAL Is Nothing Then
                AeleCompDAL = New LantaLia.AeleCompDAL
            End If

            ' This sends no inputs, and the DataTable created above is replaced by the data
            ' layer's result.
            table = Me.AeleCompDAL.S_sp_AeleComp

            Return table
        Catch ex As Exception
            ' This uses the same error code and message as S_sp_AeleComp_NextCodComp, so only the
            ' calling method distinguishes the two.
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a composição - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECOMPBLL001", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    Public Function S_sp_AeleComp_AeleBase() As Object
        Dim table As New DataTable
        Try
            If AeleCompDAL Is Nothing Then
                AeleCompDAL = New LantaLia.AeleCompDAL
            End If

            ' CODELE is copied onto the Shared data-layer object right before the call. It must
            ' have been set beforehand, through any instance; otherwise Nothing is sent.
            With AeleCompDAL

                'Atribui o valor da propriedade
                .CODELE = mVar_CODELE

                table = Me.AeleCompDAL.S_sp_AeleComp_AeleBase

            End With
            Return table
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a consulta de composição de elementos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELECOMPBLL003", False, "", "suportetecnico@empresa.example", False)
            Return Nothing
        Finally

        End Try
    End Function

#End Region

End Class
