' Business-layer wrapper for APWRFOTOV_EQUIPSIS, whose rows are keyed by ID_FTV_SISTEMA and, for
' the full insert and the delete, also by ID_EQUIP, with eight value columns. Callers set the
' Shared properties, then call one of three selects, two insert/update methods or the delete. Each
' method copies only the fields its DAL call needs onto the Shared ApwrFotoV_EquipSisDAL and
' returns that call's result. Because every backing field and the DAL reference are Shared, values
' carry over between calls and instances, and creating any instance replaces the DAL object. Every
' method logs an exception through LibraryError and then returns Nothing.
Imports System.Windows.Forms
Imports LantaLia.ApwrFotoV_EquipSisDAL
Imports System.Enum
Imports Galravan.Library.Log
Imports Galravan.Library.Component

Public Class ApwrFotoV_EquipSisBLL



#Region "ApwrFotoV_EquipSisBLL Tabela - APWRFOTOV_EQUIPSIS"

#Region "Constructor"

    ''' <summary>
    ''' Per-instance logger, unlike the Shared fields around it.
    ''' </summary>
    Private LibError As New LibraryError
    ''' <summary>
    ''' The constructor reassigns this on every instantiation, so all instances use the most
    ''' recently created DAL object.
    ''' </summary>
    Private Shared ApwrFotoV_EquipSisDAL As LantaLia.ApwrFotoV_EquipSisDAL
    ''' <summary>
    ''' Passed unchanged to every CreateErrorGalravan call as the application and owner names.
    ''' </summary>
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared FormatoData As String

    Sub New()

        ApwrFotoV_EquipSisDAL = New LantaLia.ApwrFotoV_EquipSisDAL

    End Sub

#End Region

#Region "Mapping Fields TABLE"
    'Mapping Name TABLE DATABASE
    Public _TableName As String = "APWRFOTOV_EQUIPSIS"

    ''' <summary>
    ''' Column-name strings for callers. _DES_EQUIP has no matching property here, so it only names
    ''' a column to read from query results.
    ''' </summary>
    Public _ID_EQUIP As String = "ID_EQUIP"
    Public _ID_FTV_SISTEMA As String = "ID_FTV_SISTEMA"
    Public _NUM_POT As String = "NUM_POT"
    Public _NUM_QTDAP As String = "NUM_QTDAP"
    Public _NUM_HORASDIA As String = "NUM_HORASDIA"
    Public _NUM_USOMES As String = "NUM_USOMES"
    Public _NUM_CONSUMO As String = "NUM_CONSUMO"
    Public _NUM_VALORMES As String = "NUM_VALORMES"
    Public _NUM_TENSAO As String = "NUM_TENSAO"
    Public _IDT_PADRAO As String = "IDT_PADRAO"
    Public _DES_EQUIP As String = "DES_EQUIP"

    'VARIABLES-MAPPING FIELDS
    Private Shared mVar_NameClass As String = "APWRFOTOV_EQUIPSISBLL"

    ''' <summary>
    ''' Ids are held as Double in this class and assigned to the DAL's ID_EQUIP as they are.
    ''' </summary>
    Private Shared mVar_ID_EQUIP As Double
    Public Property ID_EQUIP() As Double
        Get
            Return mVar_ID_EQUIP
        End Get
        Set(ByVal value As Double)
            mVar_ID_EQUIP = value
        End Set
    End Property


    ''' <summary>
    ''' Sent by every method in this class. If it was never set, the Double default 0 is sent;
    ''' otherwise whatever an earlier caller left stays in place.
    ''' </summary>
    Private Shared mVar_ID_FTV_SISTEMA As Double
    Public Property ID_FTV_SISTEMA() As Double
        Get
            Return mVar_ID_FTV_SISTEMA
        End Get
        Set(ByVal value As Double)
            mVar_ID_FTV_SISTEMA = value
        End Set
    End Property


    Private Shared mVar_NUM_POT As Double
    Public Property NUM_POT() As Double
        Get
            Return mVar_NUM_POT
        End Get
        Set(ByVal value As Double)
            mVar_NUM_POT = value
        End Set
    End Property


    Private Shared mVar_NUM_QTDAP As Double
    Public Property NUM_QTDAP() As Double
        Get
            Return mVar_NUM_QTDAP
        End Get
        Set(ByVal value As Double)
            mVar_NUM_QTDAP = value
        End Set
    End Property


    Private Shared mVar_NUM_HORASDIA As Double
    Public Property NUM_HORASDIA() As Double
        Get
            Return mVar_NUM_HORASDIA
        End Get
        Set(ByVal value As Double)
            mVar_NUM_HORASDIA = value
        End Set
    End Property


    Private Shared mVar_NUM_USOMES As Double
    Public Property NUM_USOMES() As Double
        Get
            Return mVar_NUM_USOMES
        End Get
        Set(ByVal value As Double)
            mVar_NUM_USOMES = value
        End Set
    End Property


    Private Shared mVar_NUM_CONSUMO As Double
    Public Property NUM_CONSUMO() As Double
        Get
            Return mVar_NUM_CONSUMO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_CONSUMO = value
        End Set
    End Property


    Private Shared mVar_NUM_VALORMES As Double
    Public Property NUM_VALORMES() As Double
        Get
            Return mVar_NUM_VALORMES
        End Get
        Set(ByVal value As Double)
            mVar_NUM_VALORMES = value
        End Set
    End Property


    Private Shared mVar_NUM_TENSAO As Double
    Public Property NUM_TENSAO() As Double
        Get
            Return mVar_NUM_TENSAO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_TENSAO = value
        End Set
    End Property


    ''' <summary>
    ''' Read by the Idt_Padrao select and by both insert/update methods. No "T" default is applied
    ''' in this class, so an unset value is passed as Nothing.
    ''' </summary>
    Private Shared mVar_IDT_PADRAO As String
    Public Property IDT_PADRAO() As String
        Get
            Return mVar_IDT_PADRAO
        End Get
        Set(ByVal value As String)
            mVar_IDT_PADRAO = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Queries by ID_FTV_SISTEMA alone through the DAL's _Full variant. Returns the DataTable, or
    ''' Nothing after logging.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_EQUIPSIS_Id_Ftv_Sistema_Full()
        Dim dtb_Apwrfotov_EquipSis As New DataTable

        Try

            If ApwrFotoV_EquipSisDAL Is Nothing Then
                ApwrFotoV_EquipSisDAL = New LantaLia.ApwrFotoV_EquipSisDAL
            End If

            With ApwrFotoV_EquipSisDAL

                .ID_FTV_SISTEMA = mVar_ID_FTV_SISTEMA
                dtb_Apwrfotov_EquipSis = .S_sp_APWRFOTOV_EQUIPSIS_Id_Ftv_Sistema_Full()

            End With

            Return (dtb_Apwrfotov_EquipSis)

        Catch ex As Exception
            ' This message does not append ex.Message; the exception object itself is still passed
            ' as the first argument.
            LibError.CreateErrorGalravan(ex, _
                "Erro ao consultar as informações relacionadas à APWRFOTOV_EQUIPSIS !", False, mVar_NameApplication, mVar_NameOwner, _
                mVar_NameClass, _
                "APWRFOTOV_EQUIPSISBLL001", _
                False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Sends the same single key as the _Full variant and differs only in which DAL select it
    ''' calls. Its log entry shares code APWRFOTOV_EQUIPSISBLL001 with that method.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_EQUIPSIS_Id_Ftv_Sistema()
        Dim dtb_Apwrfotov_EquipSis As New DataTable

        Try

            If ApwrFotoV_EquipSisDAL Is Nothing Then
                ApwrFotoV_EquipSisDAL = New LantaLia.ApwrFotoV_EquipSisDAL
            End If

            With ApwrFotoV_EquipSisDAL

                .ID_FTV_SISTEMA = mVar_ID_FTV_SISTEMA
                dtb_Apwrfotov_EquipSis = .S_sp_APWRFOTOV_EQUIPSIS_Id_Ftv_Sistema()

            End With

            Return (dtb_Apwrfotov_EquipSis)

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, _
                "Erro ao consultar as informações relacionadas à APWRFOTOV_EQUIPSIS !", False, mVar_NameApplication, mVar_NameOwner, _
                mVar_NameClass, _
                "APWRFOTOV_EQUIPSISBLL001", _
                False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function


    ''' <summary>
    ''' Sends both ID_FTV_SISTEMA and IDT_PADRAO, so the result also depends on the shared
    ''' IDT_PADRAO left by earlier callers.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_EQUIPSIS_Idt_Padrao()
        Dim dtb_Apwrfotov_EquipSis As New DataTable

        Try

            If ApwrFotoV_EquipSisDAL Is Nothing Then
                ApwrFotoV_EquipSisDAL = New LantaLia.ApwrFotoV_EquipSisDAL
            End If

            With ApwrFotoV_EquipSisDAL

                .ID_FTV_SISTEMA = mVar_ID_FTV_SISTEMA
                .IDT_PADRAO = mVar_IDT_PADRAO
                dtb_Apwrfotov_EquipSis = .S_sp_APWRFOTOV_EQUIPSIS_Idt_Padrao()

            End With

            Return (dtb_Apwrfotov_EquipSis)

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, _
                "Erro ao consultar as informações relacionadas à APWRFOTOV_EQUIPSIS !", False, mVar_NameApplication, mVar_NameOwner, _
                mVar_NameClass, _
                "APWRFOTOV_EQUIPSISBLL002", _
                False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    'Nome da Function tem que ser igual ao DAL  , porém iniciando o nome por:IU_sp_"TABELA"
    Public Function IU_sp_APWRFOTOV_EQUIPSIS_Padrao()
        ' Passes only ID_FTV_SISTEMA and IDT_PADRAO to the DAL's _Padrao insert/update; ID_EQUIP
        ' and the numeric values are not sent. Returns the DAL result, or Nothing after logging.
        Dim rt As Object
        rt = Nothing

        Try

            If ApwrFotoV_EquipSisDAL Is Nothing Then
                ApwrFotoV_EquipSisDAL = New LantaLia.ApwrFotoV_EquipSisDAL
            End If

            With ApwrFotoV_EquipSisDAL

                .ID_FTV_SISTEMA = mVar_ID_FTV_SISTEMA
                .IDT_PADRAO = mVar_IDT_PADRAO

                rt = .IU_sp_APWRFOTOV_EQUIPSIS_Padrao()

            End With

            Return rt

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, _
                "Erro ao inserir parametros as informações relacionadas à APWRFOTOV_EQUIPSIS !", False, mVar_NameApplication, mVar_NameOwner, _
                mVar_NameClass, _
                "APWRFOTOV_EQUIPSISBLL003", _
                False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally
        End Try

    End Function

    'Nome da Function tem que ser igual ao DAL  , porém iniciando o nome por:IU_sp_"TABELA"
    Public Function IU_sp_APWRFOTOV_EQUIPSIS()
        ' Full insert/update: sends both keys and all eight values, so every property must hold
        ' its intended value first, or leftovers from the previous row are sent. Example: after
        ' saving a row with NUM_QTDAP 3, saving the next row without setting NUM_QTDAP sends 3
        ' again.
        Dim rt As Object
        rt = Nothing

        Try

            If ApwrFotoV_EquipSisDAL Is Nothing Then
                ApwrFotoV_EquipSisDAL = New LantaLia.ApwrFotoV_EquipSisDAL
            End If

            With ApwrFotoV_EquipSisDAL

                .ID_FTV_SISTEMA = mVar_ID_FTV_SISTEMA
                .ID_EQUIP = mVar_ID_EQUIP
                .NUM_POT = mVar_NUM_POT
                .NUM_QTDAP = mVar_NUM_QTDAP
                .NUM_HORASDIA = mVar_NUM_HORASDIA
                .NUM_USOMES = mVar_NUM_USOMES
                .NUM_CONSUMO = mVar_NUM_CONSUMO
                .NUM_VALORMES = mVar_NUM_VALORMES
                .NUM_TENSAO = mVar_NUM_TENSAO
                .IDT_PADRAO = mVar_IDT_PADRAO

                rt = .IU_sp_APWRFOTOV_EQUIPSIS()

            End With

            ' Nothing is returned both after a logged exception and when the DAL itself returns
            ' Nothing, so callers cannot separate the two.
            Return rt

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, _
                "Erro ao inserir parametros as informações relacionadas à APWRFOTOV_EQUIPSIS !", False, mVar_NameApplication, mVar_NameOwner, _
                mVar_NameClass, _
                "APWRFOTOV_EQUIPSISBLL003", _
                False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Deletes by the pair ID_FTV_SISTEMA and ID_EQUIP, both taken from the shared fields. Returns
    ''' the DAL result, or Nothing after logging.
    ''' </summary>
    Public Function D_sp_APWRFOTOV_EQUIPSIS()
        Dim rt As Object
        rt = Nothing

        Try

            If ApwrFotoV_EquipSisDAL Is Nothing Then
                ApwrFotoV_EquipSisDAL = New LantaLia.ApwrFotoV_EquipSisDAL
            End If

            With ApwrFotoV_EquipSisDAL

                .ID_FTV_SISTEMA = mVar_ID_FTV_SISTEMA
                .ID_EQUIP = mVar_ID_EQUIP
                rt = .D_sp_APWRFOTOV_EQUIPSIS()

            End With

            Return rt

        Catch ex As Exception
            ' Code APWRFOTOV_EQUIPSISBLL004 marks delete failures in the log.
            LibError.CreateErrorGalravan(ex, _
                "Erro ao inserir parametros para exclusão relacionadas à APWRFOTOV_EQUIPSIS !", False, mVar_NameApplication, mVar_NameOwner, _
                mVar_NameClass, _
                "APWRFOTOV_EQUIPSISBLL004", _
                False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally
        End Try

    End Function

#End Region


End Class
