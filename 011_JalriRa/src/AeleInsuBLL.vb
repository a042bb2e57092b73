' Passes input queries from the caller to AeleInsuDAL: the next free CODINSU, the full list, one
' CODINSU, and the inputs of one CODCOMP. Filtered queries copy the matching property onto the DAL
' just before calling it, so the caller must set CODINSU or CODCOMP first. All fields are Shared,
' so every instance sees the same values and the same DAL object, and a new instance replaces both
' the logger and the DAL. On failure each query logs through LibraryError and returns Nothing.
Imports Galravan.Library.Log
Imports LantaLia
Public Class AeleInsuBLL
    Private Shared LibraryError As LibraryError
    Private Shared mVar_AeleInsuDAL As AeleInsuDAL
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    ''' <summary>
    ''' Class name sent with every log entry from here.
    ''' </summary>
    Private Shared mVar_NameClass As String = "AELEINSUDAL"
    Private Shared mVar_CODINSU As String
    Private Shared mVar_INSUDES As String
    Private Shared mVar_INSUVOL As String
    Private Shared mVar_CODUNIT As String
    Private Shared mVar_INSUPREC As Double
    Private Shared mVar_CODELE As String
    Private Shared mVar_CODCOMP As String

    Sub New()
        LibraryError = New LibraryError
        mVar_AeleInsuDAL = New AeleInsuDAL
    End Sub

    ''' <summary>
    ''' The DAL result is cast to Object, then stored in a String, so the code comes back already
    ''' converted to text. On failure the caller gets Nothing and must check for it before using the
    ''' code.
    ''' </summary>
    Public Function S_sp_AeleInsu_NextCod_CodInsu() As Object
        Dim vNext_CodInsu AS String
        Try
            If mVar_AeleInsuDAL is nothing then mVar_AeleInsuDAL=New AeleInsuDAL
            vNext_CodInsu = CType(mVar_AeleInsuDAL.S_sp_AeleInsu_NextCod_CodInsu, Object)
            Return vNext_CodInsu

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a insumos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEINSUBLL001", False, "", "suportetecnico@empresa.example", False)
            Return nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' No property is copied to the DAL, so it runs its unfiltered list.
    ''' </summary>
    Public Function S_sp_AeleInsu() As Object
        Dim dt As New DataTable
        Try
            If mVar_AeleInsuDAL is nothing then mVar_AeleInsuDAL=New AeleInsuDAL
            dt = CType(mVar_AeleInsuDAL.S_sp_AeleInsu, Object)
            Return dt

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a insumos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEINSUBLL001", False, "", "suportetecnico@empresa.example", False)
            Return nothing
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Only CODINSU is forwarded, so the DAL filters by that code alone, using whatever CODINSU was
    ''' last set through any instance.
    ''' </summary>
    Public Function S_sp_AeleInsu_CodInsu() As Object
        Dim dt As New DataTable
        Try
            If mVar_AeleInsuDAL is nothing then mVar_AeleInsuDAL=New AeleInsuDAL
            mVar_AeleInsuDAL.CODINSU = mVar_CODINSU
            dt = CType(mVar_AeleInsuDAL.S_sp_AeleInsu_CodInsu, Object)
            Return dt

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a insumos - dados gerais !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEINSUBLL001", False, "", "suportetecnico@empresa.example", False)
            Return nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Only this query adds ex.Message to the logged text and uses code AELEINSUBLL003. The other
    ''' three share AELEINSUBLL001 and a fixed message, so their log entries differ only in the
    ''' exception itself.
    ''' </summary>
    Public Function S_sp_AeleInsu_Comp() As Object
        Dim dt As New DataTable
        Try
            If mVar_AeleInsuDAL is nothing then mVar_AeleInsuDAL=New AeleInsuDAL
            mVar_AeleInsuDAL.CODCOMP = mVar_CODCOMP
            dt = CType(mVar_AeleInsuDAL.S_sp_AeleInsu_Comp, Object)
            Return dt

        Catch ex As Exception
            LibraryError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas a consulta de insumos de elementos - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "AELEINSUBLL003", False, "", "suportetecnico@empresa.example", False)
            Return nothing
        Finally
        End Try
    End Function

    Public Property INSUPREC As Double
        Get
            Return mVar_INSUPREC
        End Get
        Set(value As Double)
            mVar_INSUPREC = value
        End Set
    End Property

    Public Property CODELE As String
        Get
            Return mVar_CODELE
        End Get
        Set(value As String)
            mVar_CODELE = value
        End Set
    End Property

    ''' <summary>
    ''' Read by S_sp_AeleInsu_Comp at call time. Being Shared, a value set through one instance
    ''' filters a query made through another.
    ''' </summary>
    Public Property CODCOMP As String
        Get
            Return mVar_CODCOMP
        End Get
        Set(value As String)
            mVar_CODCOMP = value
        End Set
    End Property

    ''' <summary>
    ''' Read by S_sp_AeleInsu_CodInsu at call time and shared by all instances, like CODCOMP.
    ''' </summary>
    Public Property CODINSU As String
        Get
            Return mVar_CODINSU
        End Get
        Set(value As String)
            mVar_CODINSU = value
        End Set
    End Property

    Public Property INSUDES As String
        Get
            Return mVar_INSUDES
        End Get
        Set(value As String)
            mVar_INSUDES = value
        End Set
    End Property

    Public Property INSUVOL As String
        Get
            Return mVar_INSUVOL
        End Get
        Set(value As String)
            mVar_INSUVOL = value
        End Set
    End Property

    Public Property CODUNIT As String
        Get
            Return mVar_CODUNIT
        End Get
        Set(value As String)
            mVar_CODUNIT = value
        End Set
    End Property

    ''' <summary>
    ''' Each holds its own name as text. _CODGRP has no matching property in this class.
    ''' </summary>
    Public _CODINSU As String = "CODINSU"
    Public _INSUDES As String = "INSUDES"
    Public _INSUVOL As String = "INSUVOL"
    Public _CODUNIT As String = "CODUNIT"
    Public _INSUPREC As String = "INSUPREC"
    Public _CODGRP As String = "CODGRP"
    Public _CODELE As String = "CODELE"
    Public _CODCOMP As String = "CODCOMP"

End Class
