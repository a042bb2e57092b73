' Business-layer wrapper for the APWRFOTOV_EQUIP equipment table, plus a helper that fills a
' ComboBox from it. Callers set the Shared properties, then call a select, insert/update or delete
' method; each copies the needed values onto ApwrFotoV_EquipDAL and passes back the DAL result.
' The DAL object here is a public per-instance field, but all property values are Shared. Two
' instances therefore use separate DAL objects while reading and writing the same values. Both
' selects replace an empty IDT_PADRAO with "T" and store it back, which also changes what a later
' IU_sp_APWRFOTOV_EQUIP sends.
Imports System.Windows.Forms
Imports System.Enum
Imports Galravan.Library.Log
Imports Galravan.Library.Component


Public Class ApwrFotoV_EquipBLL


#Region "ApwrFotoV_EquipBLL Tabela - APWRFOTOV_EQUIP"

    '1 - Instanciar a classe que acessa a DAL
    Private LibError As New LibraryError
    ''' <summary>
    ''' Passed unchanged to every CreateErrorGalravan call as the application and owner names.
    ''' </summary>
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared FormatoData As String
    ''' <summary>
    ''' Public and created per instance by this initializer. Callers can reach or replace it
    ''' directly, and each method recreates it if it has been set to Nothing.
    ''' </summary>
    Public ApwrFotoV_EquipDAL As New LantaLia.ApwrFotoV_EquipDAL

#Region "Constructor"

    ''' <summary>
    ''' Nothing to set up, because the field initializer above already creates the DAL.
    ''' </summary>
    Sub New()

    End Sub

#End Region

#Region "Mapping Fields TABLE"

    Public _TableName As String = "APWRFOTOV_EQUIP"

    ''' <summary>
    ''' Column-name strings. FillCbo_Sistema passes _DES_EQUIP and _ID_EQUIP to FillCombo; the rest
    ''' are for callers reading query results.
    ''' </summary>
    Public _ID_EQUIP As String = "ID_EQUIP"
    Public _DES_EQUIP As String = "DES_EQUIP"
    Public _NUM_POT As String = "NUM_POT"
    Public _NUM_QTDAP As String = "NUM_QTDAP"
    Public _NUM_HORASDIA As String = "NUM_HORASDIA"
    Public _NUM_USOMES As String = "NUM_USOMES"
    Public _NUM_CONSUMO As String = "NUM_CONSUMO"
    Public _NUM_VALORMES As String = "NUM_VALORMES"
    Public _NUM_TENSAO As String = "NUM_TENSAO"
    Public _IDT_PADRAO As String = "IDT_PADRAO"

#End Region


    'VARIABLES-MAPPING FIELDS
    Private Shared mVar_NameClass As String = "APWRFOTOV_EQUIPBLL"


    ''' <summary>
    ''' Shared, so the id set through any instance is what the next ID_Equip select, IU or delete
    ''' call on any instance sends.
    ''' </summary>
    Private Shared mVar_ID_EQUIP As Integer
    Public Property ID_EQUIP() As Integer
        Get
            Return mVar_ID_EQUIP
        End Get
        Set(ByVal value As Integer)
            mVar_ID_EQUIP = value
        End Set
    End Property


    Private Shared mVar_DES_EQUIP As String
    Public Property DES_EQUIP() As String
        Get
            Return mVar_DES_EQUIP
        End Get
        Set(ByVal value As String)
            mVar_DES_EQUIP = value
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
    ''' Shared filter read by both selects. They replace an unset or empty value with "T" and keep
    ''' it, so after a select this property no longer reads back empty.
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


    ''' <summary>
    ''' Lists equipment filtered by IDT_PADRAO only; ID_EQUIP is not sent. Returns the DAL's
    ''' DataTable as Object, or Nothing after logging.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_EQUIP()
        Dim dt_ApwrFotoV_Equip As New DataTable

        Try

            If ApwrFotoV_EquipDAL Is Nothing Then
                ApwrFotoV_EquipDAL = New LantaLia.ApwrFotoV_EquipDAL
            End If

            ' VB string equality treats Nothing as equal to "", so this also covers a property
            ' that was never set. Example: IDT_PADRAO unset, then the field becomes "T", the DAL
            ' receives "T", and the property now returns "T".
            If mVar_IDT_PADRAO = "" Then
                mVar_IDT_PADRAO = "T"
            End If

            With ApwrFotoV_EquipDAL

                .IDT_PADRAO = mVar_IDT_PADRAO
                dt_ApwrFotoV_Equip = .S_sp_APWRFOTOV_EQUIP()

            End With

            Return (dt_ApwrFotoV_Equip)

        Catch ex As Exception
            ' Code APWRFOTOV_EQUIPBLL001 identifies this failure in the log, and ex.Message is
            ' appended to the text.
            LibError.CreateErrorGalravan(ex, _
                "Erro ao consultar as informações relacionadas à dados de equipamentos - " _
                & ex.Message, False, mVar_NameApplication, mVar_NameOwner, _
                mVar_NameClass, _
                "APWRFOTOV_EQUIPBLL001", _
                False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function


    'Nome da Function tem que ser igual ao DAL  , porém iniciando o nome por:S_sp_"TABELA"
    Public Function S_sp_APWRFOTOV_EQUIP_ID_Equip()
        ' Works like S_sp_APWRFOTOV_EQUIP, with the same "T" default and the same Nothing on
        ' failure, but also sends ID_EQUIP for the DAL's per-id query.
        Dim dt_ApwrFotoV_Equip As New DataTable

        Try

            If ApwrFotoV_EquipDAL Is Nothing Then
                ApwrFotoV_EquipDAL = New LantaLia.ApwrFotoV_EquipDAL
            End If

            If mVar_IDT_PADRAO = "" Then
                mVar_IDT_PADRAO = "T"
            End If

            With ApwrFotoV_EquipDAL

                .IDT_PADRAO = mVar_IDT_PADRAO
                .ID_EQUIP = mVar_ID_EQUIP
                dt_ApwrFotoV_Equip = .S_sp_APWRFOTOV_EQUIP_ID_Equip()

            End With

            Return (dt_ApwrFotoV_Equip)

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, _
                "Erro ao consultar as informações relacionadas à dados de equipamentos - " _
                & ex.Message, False, mVar_NameApplication, mVar_NameOwner, _
                mVar_NameClass, _
                "APWRFOTOV_EQUIPBLL002", _
                False, "", "suporte@empresa.example", False)
            Return Nothing
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Sends all ten properties. Unlike the selects, it applies no default to IDT_PADRAO: it passes
    ''' Nothing or "" through unless a select has already stored "T". Returns the DAL result, or 0
    ''' after logging.
    ''' </summary>
    Public Function IU_sp_APWRFOTOV_EQUIP()
        'Nome da Function tem que ser igual ao DAL  , porém iniciando o nome por:IU_sp_"TABELA"
        Dim rt As Object
        rt = Nothing

        Try

            '1 - Instanciar a classe que acessa a DAL
            If ApwrFotoV_EquipDAL Is Nothing Then
                ApwrFotoV_EquipDAL = New LantaLia.ApwrFotoV_EquipDAL
            End If

            'Carregar as variáveis
            With ApwrFotoV_EquipDAL

                .ID_EQUIP = mVar_ID_EQUIP
                .DES_EQUIP = mVar_DES_EQUIP
                .NUM_POT = mVar_NUM_POT
                .NUM_QTDAP = mVar_NUM_QTDAP
                .NUM_HORASDIA = mVar_NUM_HORASDIA
                .NUM_USOMES = mVar_NUM_USOMES
                .NUM_CONSUMO = mVar_NUM_CONSUMO
                .NUM_VALORMES = mVar_NUM_VALORMES
                .NUM_TENSAO = mVar_NUM_TENSAO
                .IDT_PADRAO = mVar_IDT_PADRAO

                rt = .IU_sp_APWRFOTOV_EQUIP()

            End With


            Return rt
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, _
                "Erro ao inserir e atualizar as informações relacionadas à dados de equipamentos - " _
                & ex.Message, False, mVar_NameApplication, mVar_NameOwner, _
                mVar_NameClass, _
                "APWRFOTOV_EQUIPBLL003", _
                False, "", "suporte@empresa.example", False)
            Return 0
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Deletes by ID_EQUIP only; returns the DAL result, or 0 after logging.
    ''' </summary>
    Public Function D_sp_APWRFOTOV_EQUIP()
        'Nome da Function tem que ser igual ao DAL  , porém iniciando o nome por:D_sp_"TABELA"
        Dim rt As Object
        rt = Nothing

        Try

            '1 - Instanciar a classe que acessa a DAL
            If ApwrFotoV_EquipDAL Is Nothing Then
                ApwrFotoV_EquipDAL = New LantaLia.ApwrFotoV_EquipDAL
            End If


            'Carregar as variáveis
            With ApwrFotoV_EquipDAL
                .ID_EQUIP = mVar_ID_EQUIP

                rt = .D_sp_APWRFOTOV_EQUIP()

            End With

            Return rt
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, _
                "Erro ao inserir e atualizar as informações relacionadas à dados de equipamentos - " _
                & ex.Message, False, mVar_NameApplication, mVar_NameOwner, _
                mVar_NameClass, _
                "APWRFOTOV_EQUIPBLL003", _
                False, "", "suporte@empresa.example", False)
            Return 0
        Finally
        End Try

    End Function

#End Region

#Region "Combos"

    ''' <summary>
    ''' Fills Cbo from S_sp_APWRFOTOV_EQUIP, so the rows depend on the current shared IDT_PADRAO.
    ''' That query catches its own errors and returns Nothing, so a failed query reaches FillCombo
    ''' as Nothing rather than entering this Catch. Returns True when FillCombo finishes without
    ''' throwing.
    ''' </summary>
    Function FillCbo_Sistema(ByVal Cbo As ComboBox, Optional ByVal CreateRowEmpty As Boolean = False)
        ' Retorna True se a leitura for bem sucedida

        Try
            Dim Combo As New LibraryComponent
            ' This empty table is discarded at once: dt is replaced by the query result, which may
            ' be Nothing.
            Dim dt As New DataTable
            dt = S_sp_APWRFOTOV_EQUIP()

            With Combo
                ' Passes the DES_EQUIP and ID_EQUIP column names and the caller's CreateRowEmpty
                ' flag on to the library's combo filler.
                .FillCombo(Cbo, dt, _DES_EQUIP, _ID_EQUIP, CreateRowEmpty, True)
            End With

            Combo = Nothing
            Return True
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, _
                                      "Erro ao carregar as informações relacionadas ao combo de equipamentos - " _
                                      & ex.Message, False, mVar_NameApplication, mVar_NameOwner, _
                                      mVar_NameClass, _
                                      "APWRFOTOV_EQUIPBLL004", _
                                      False, "", "suporte@empresa.example", False)
            ' Reached only when the LibraryComponent construction or FillCombo throws.
            Return False
        End Try
    End Function

#End Region


End Class
