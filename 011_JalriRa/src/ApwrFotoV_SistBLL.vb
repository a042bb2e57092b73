' Wraps one photovoltaic system record for forms code: a caller sets the record properties, then
' calls one data method, which writes a chosen subset of those values onto the Shared data-layer
' object and returns whatever that object's matching call returns. Each method copies only the
' values its procedure takes, so what reaches the database depends on which method is called, not
' on which properties were set. Every method catches its own exceptions, reports them through
' LibraryError with a message and code, and returns Nothing instead of rethrowing. FillCbo_Sistema
' builds on the query method to load a ComboBox from the returned table.
Imports Galravan.Library.Log
Imports LantaLia

''' <summary>
''' Business object for one photovoltaic system record. It copies its values onto the data layer
''' object and calls one stored procedure per method. Each instance holds its own record values,
''' while the data layer object and the naming settings are Shared.
''' </summary>
Public Class ApwrFotoV_SistBLL

#Region "ATRIBUTOS"
    ''' <summary>
    ''' One logger per instance; every Catch block below hands it the exception together with the
    ''' three name fields that follow, so a report shows which class and code raised it.
    ''' </summary>
    Private LibError As New LibraryError

    ''' <summary>
    ''' Passed as the application and owner identifiers in every error report, together with
    ''' mVar_NameClass.
    ''' </summary>
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    ''' <summary>
    ''' Shared, so there is one data-layer object for the whole process; each method overwrites the
    ''' properties it needs on it immediately before its call, and that order matters because the
    ''' data-layer call reads them.
    ''' </summary>
    Private Shared ApwrFotoV_SistDAL As ApwrFotoV_SisDAL
    Private Shared FormatoData As String
    ''' <summary>
    ''' Class identifier included in every error report, next to codes such as APWRFOTOV_SISTBLL002.
    ''' </summary>
    Private Shared mVar_NameClass As String = "APWRFOTOV_SISTBLL"
#End Region
#Region "PROPERTIES"
    ''' <summary>
    ''' Column-name keys kept as public instance fields, so each instance carries its own copy and a
    ''' caller can change them; FillCbo_Sistema reads _DES_SIST and _ID_SIST from here to choose the
    ''' display and value columns of the combo.
    ''' </summary>
    Public _TableName As String = "APWRFOTOV_SIST"
    Public _ID_SIST As String = "ID_SIST"
    Public _DES_SIST As String = "DES_SIST"
    Public _IDT_ATIVO As String = "IDT_ATIVO"
    Public _ID_CIDADE As String = "ID_CIDADE"
    Public _NUM_CONSUMOMES As String = "NUM_CONSUMOMES"
    Public _NUM_CONSUMOANO As String = "NUM_CONSUMOANO"
    Public _NUM_PUS As String = "NUM_PUS"
    Public _NUM_PLACA As String = "NUM_PLACA"
    Public _NUM_PTOPAINEL As String = "NUM_PTOPAINEL"
    Public _NUM_ENERGANO As String = "NUM_ENERGANO"
    Public _NUM_POTSEL As String = "NUM_POTSEL"
    Public _NUM_VALOR As String = "NUM_VALOR"
    Public _NUM_KWP As String = "NUM_KWP"
    Public _NUM_SUPINCLINADA As String = "NUM_SUPINCLINADA"
    Public _NUM_SUPPLANO As String = "NUM_SUPPLANO"
    Public _DES_ORIDEAL As String = "DES_ORIDEAL"
    Public _DES_ORUSADA As String = "DES_ORUSADA"
    Public _NUM_INCLIDEAL As String = "NUM_INCLIDEAL"
    Public _NUM_PALT As String = "NUM_PALT"
    Public _NUM_PCOMP As String = "NUM_PCOMP"
    Public _NUM_PALFA As String = "NUM_PALFA"
    Public _NUM_PBETA As String = "NUM_PBETA"
    Public _NUM_PBETAUSO As String = "NUM_PBETAUSO"
    Public _NUM_PD As String = "NUM_PD"
    Public _NUM_PD1 As String = "NUM_PD1"
    Public _NUM_PD2 As String = "NUM_PD2"
    ''' <summary>
    ''' Names the second key column; its value, mVar_ID, is sent with ID_SIST by every data method
    ''' in this class.
    ''' </summary>
    Public _ID As String = "ID"
    Public _NUM_CONSUMOVALTARIFA As String = "NUM_CONSUMOVALTARIFA"
    Public _NUM_VALORKWH As String = "NUM_VALORKWH"
    Public _NUM_POTKWP As String = "NUM_POTKWP"
    Public _NUM_REAJ1 As String = "NUM_REAJ1"
    Public _NUM_REAJ2 As String = "NUM_REAJ2"
    Public _NUM_BVERM As String = "NUM_BVERM"
    Public _NUM_PRECOPERW As String = "NUM_PRECOPERW"
    Public _NUM_VALCALC As String = "NUM_VALCALC"
    Public _NUM_PERDAEF As String = "NUM_PERDAEF"
    Public _NUM_TXAA As String = "NUM_TXAA"
    Public _NUM_VALCALGERACAO As String = "NUM_VALCALGERACAO"
    Public _NUM_DEMAISANO As String = "NUM_DEMAISANO"

    ''' <summary>
    ''' Column key for the average-type flag; this name is not in the block above but it is used the
    ''' same way.
    ''' </summary>
    Public _IDT_TIPOMEDIA As String = "IDT_TIPOMEDIA"

    ''' <summary>
    ''' These fields hold the current record of this instance. A value set through one instance is
    ''' what that instance sends to the database until it is set again.
    ''' </summary>
    Private mVar_ID_SIST As Double
    ''' <summary>
    ''' String fields stay Nothing until set, and Double fields stay 0, so an unset value is sent as
    ''' Nothing or 0 by whichever method copies it.
    ''' </summary>
    Private mVar_DES_SIST As String
    Private mVar_IDT_ATIVO As String
    Private mVar_ID_CIDADE As Double
    Private mVar_NUM_CONSUMOMES As Double
    Private mVar_NUM_CONSUMOANO As Double
    Private mVar_NUM_PUS As Double
    Private mVar_NUM_PLACA As Double
    Private mVar_NUM_PTOPAINEL As Double
    Private mVar_NUM_ENERGANO As Double
    Private mVar_NUM_POTSEL As Double
    Private mVar_NUM_VALOR As Double
    Private mVar_NUM_KWP As Double
    Private mVar_NUM_SUPINCLINADA As Double
    Private mVar_NUM_SUPPLANO As Double
    Private mVar_DES_ORIDEAL As String
    Private mVar_DES_ORUSADA As String
    Private mVar_NUM_INCLIDEAL As Double
    Private mVar_NUM_PALT As Double
    Private mVar_NUM_PCOMP As Double
    Private mVar_NUM_PALFA As Double
    Private mVar_NUM_PBETA As Double
    Private mVar_NUM_PBETAUSO As Double
    Private mVar_NUM_PD As Double
    Private mVar_NUM_PD1 As Double
    Private mVar_NUM_PD2 As Double
    ''' <summary>
    ''' An Integer, unlike the Double ID_SIST; both start at 0 and are the pair sent by every query,
    ''' update and delete.
    ''' </summary>
    Private mVar_ID As Integer
    Private mVar_NUM_CONSUMOVALTARIFA As Double
    Private mVar_NUM_VALORKWH As Double
    ''' <summary>
    ''' The average-type flag sent by U_sp_APWRFOTOV_RESULTADO and IU_sp_APWRFOTOV_SIST.
    ''' </summary>
    Private mVar_IDT_TIPOMEDIA As String
    Private mVar_NUM_REAJ1 As Double
    Private mVar_NUM_REAJ2 As Double
    Private mVar_NUM_BVERM As Double
    Private mVar_NUM_PRECOPERW As Double
    Private mVar_NUM_DEMAISANO As Double
    Private mVar_NUM_VALCALC As Double
    Private mVar_NUM_PERDAEF As Double
    Private mVar_NUM_TXAA As Double
    Private mvar_NUM_VALCALGERACAO As Double
    Private mVar_NUM_POTKWP As Double
    ''' <summary>
    ''' Read by the result and full-save methods only; the consumption save writes its own constant
    ''' in place of this value.
    ''' </summary>
    Public Property IDT_TIPOMEDIA() As String
        Get
            Return mVar_IDT_TIPOMEDIA
        End Get
        Set(ByVal value As String)
            mVar_IDT_TIPOMEDIA = value
        End Set
    End Property
    ''' <summary>
    ''' Sent by U_sp_APWRFOTOV_RESULTADO and IU_sp_APWRFOTOV_SIST.
    ''' </summary>
    Public Property NUM_POTKWP() As Double
        Get
            Return mVar_NUM_POTKWP
        End Get
        Set(ByVal value As Double)
            mVar_NUM_POTKWP = value
        End Set
    End Property

    ''' <summary>
    ''' Sent by U_sp_APWRFOTOV_CONSUMOCLIENTE and IU_sp_APWRFOTOV_SIST.
    ''' </summary>
    Public Property NUM_DEMAISANO() As Double
        Get
            Return mVar_NUM_DEMAISANO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_DEMAISANO = value
        End Set
    End Property

    ''' <summary>
    ''' This value, with NUM_VALCALC, NUM_PERDAEF, NUM_TXAA, NUM_REAJ1, NUM_REAJ2 and NUM_BVERM, is
    ''' sent only by U_sp_APWRFOTOV_CONSUMOCLIENTE; the full save does not copy any of these seven.
    ''' </summary>
    Public Property NUM_VALCALGERACAO() As Double
        Get
            Return mvar_NUM_VALCALGERACAO
        End Get
        Set(ByVal value As Double)
            mvar_NUM_VALCALGERACAO = value
        End Set
    End Property
    Public Property NUM_VALCALC() As Double
        Get
            Return mVar_NUM_VALCALC
        End Get
        Set(ByVal value As Double)
            mVar_NUM_VALCALC = value
        End Set
    End Property
    Public Property NUM_PERDAEF() As Double
        Get
            Return mVar_NUM_PERDAEF
        End Get
        Set(ByVal value As Double)
            mVar_NUM_PERDAEF = value
        End Set
    End Property
    Public Property NUM_TXAA() As Double
        Get
            Return mVar_NUM_TXAA
        End Get
        Set(ByVal value As Double)
            mVar_NUM_TXAA = value
        End Set
    End Property
    Public Property NUM_REAJ1() As Double
        Get
            Return mVar_NUM_REAJ1
        End Get
        Set(ByVal value As Double)
            mVar_NUM_REAJ1 = value
        End Set
    End Property
    Public Property NUM_REAJ2() As Double
        Get
            Return mVar_NUM_REAJ2
        End Get
        Set(ByVal value As Double)
            mVar_NUM_REAJ2 = value
        End Set
    End Property
    Public Property NUM_BVERM() As Double
        Get
            Return mVar_NUM_BVERM
        End Get
        Set(ByVal value As Double)
            mVar_NUM_BVERM = value
        End Set
    End Property
    ''' <summary>
    ''' Sent by the consumption save and by the full save.
    ''' </summary>
    Public Property NUM_PRECOPERW() As Double
        Get
            Return mVar_NUM_PRECOPERW
        End Get
        Set(ByVal value As Double)
            mVar_NUM_PRECOPERW = value
        End Set
    End Property
    ''' <summary>
    ''' Sent by the result, consumption and full-save methods.
    ''' </summary>
    Public Property NUM_VALORKWH() As Double
        Get
            Return mVar_NUM_VALORKWH
        End Get
        Set(ByVal value As Double)
            mVar_NUM_VALORKWH = value
        End Set
    End Property
    ''' <summary>
    ''' The one record value U_sp_APWRFOTOV_SIST_TARIFA sends; the full save copies it too.
    ''' </summary>
    Public Property NUM_CONSUMOVALTARIFA() As Double
        Get
            Return mVar_NUM_CONSUMOVALTARIFA
        End Get
        Set(ByVal value As Double)
            mVar_NUM_CONSUMOVALTARIFA = value
        End Set
    End Property
    ''' <summary>
    ''' Key of the record, held as a Double; with ID it selects what the query, updates and delete
    ''' act on.
    ''' </summary>
    Public Property ID_SIST() As Double
        Get
            Return mVar_ID_SIST
        End Get
        Set(ByVal value As Double)
            mVar_ID_SIST = value
        End Set
    End Property
    Public Property DES_SIST() As String
        Get
            Return mVar_DES_SIST
        End Get
        Set(ByVal value As String)
            mVar_DES_SIST = value
        End Set
    End Property
    ''' <summary>
    ''' Sent only by IU_sp_APWRFOTOV_SIST, as are DES_SIST, ID_CIDADE, NUM_POTSEL and DES_ORUSADA.
    ''' </summary>
    Public Property IDT_ATIVO() As String
        Get
            Return mVar_IDT_ATIVO
        End Get
        Set(ByVal value As String)
            mVar_IDT_ATIVO = value
        End Set
    End Property
    Public Property ID_CIDADE() As Double
        Get
            Return mVar_ID_CIDADE
        End Get
        Set(ByVal value As Double)
            mVar_ID_CIDADE = value
        End Set
    End Property
    ''' <summary>
    ''' The monthly and yearly consumption values are sent by the result, consumption and full-save
    ''' methods.
    ''' </summary>
    Public Property NUM_CONSUMOMES() As Double
        Get
            Return mVar_NUM_CONSUMOMES
        End Get
        Set(ByVal value As Double)
            mVar_NUM_CONSUMOMES = value
        End Set
    End Property
    Public Property NUM_CONSUMOANO() As Double
        Get
            Return mVar_NUM_CONSUMOANO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_CONSUMOANO = value
        End Set
    End Property
    Public Property NUM_PUS() As Double
        Get
            Return mVar_NUM_PUS
        End Get
        Set(ByVal value As Double)
            mVar_NUM_PUS = value
        End Set
    End Property
    Public Property NUM_PLACA() As Double
        Get
            Return mVar_NUM_PLACA
        End Get
        Set(ByVal value As Double)
            mVar_NUM_PLACA = value
        End Set
    End Property
    Public Property NUM_PTOPAINEL() As Double
        Get
            Return mVar_NUM_PTOPAINEL
        End Get
        Set(ByVal value As Double)
            mVar_NUM_PTOPAINEL = value
        End Set
    End Property
    Public Property NUM_ENERGANO() As Double
        Get
            Return mVar_NUM_ENERGANO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_ENERGANO = value
        End Set
    End Property
    Public Property NUM_POTSEL() As Double
        Get
            Return mVar_NUM_POTSEL
        End Get
        Set(ByVal value As Double)
            mVar_NUM_POTSEL = value
        End Set
    End Property
    Public Property NUM_VALOR() As Double
        Get
            Return mVar_NUM_VALOR
        End Get
        Set(ByVal value As Double)
            mVar_NUM_VALOR = value
        End Set
    End Property
    Public Property NUM_KWP() As Double
        Get
            Return mVar_NUM_KWP
        End Get
        Set(ByVal value As Double)
            mVar_NUM_KWP = value
        End Set
    End Property
    Public Property NUM_SUPINCLINADA() As Double
        Get
            Return mVar_NUM_SUPINCLINADA
        End Get
        Set(ByVal value As Double)
            mVar_NUM_SUPINCLINADA = value
        End Set
    End Property
    Public Property NUM_SUPPLANO() As Double
        Get
            Return mVar_NUM_SUPPLANO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_SUPPLANO = value
        End Set
    End Property
    Public Property DES_ORIDEAL() As String
        Get
            Return mVar_DES_ORIDEAL
        End Get
        Set(ByVal value As String)
            mVar_DES_ORIDEAL = value
        End Set
    End Property
    Public Property DES_ORUSADA() As String
        Get
            Return mVar_DES_ORUSADA
        End Get
        Set(ByVal value As String)
            mVar_DES_ORUSADA = value
        End Set
    End Property
    Public Property NUM_INCLIDEAL() As Double
        Get
            Return mVar_NUM_INCLIDEAL
        End Get
        Set(ByVal value As Double)
            mVar_NUM_INCLIDEAL = value
        End Set
    End Property
    ''' <summary>
    ''' This and the other P* values down to NUM_PD2 reach the data layer only through
    ''' IU_sp_APWRFOTOV_SIST.
    ''' </summary>
    Public Property NUM_PALT() As Double
        Get
            Return mVar_NUM_PALT
        End Get
        Set(ByVal value As Double)
            mVar_NUM_PALT = value
        End Set
    End Property
    Public Property NUM_PCOMP() As Double
        Get
            Return mVar_NUM_PCOMP
        End Get
        Set(ByVal value As Double)
            mVar_NUM_PCOMP = value
        End Set
    End Property
    Public Property NUM_PALFA() As Double
        Get
            Return mVar_NUM_PALFA
        End Get
        Set(ByVal value As Double)
            mVar_NUM_PALFA = value
        End Set
    End Property
    Public Property NUM_PBETA() As Double
        Get
            Return mVar_NUM_PBETA
        End Get
        Set(ByVal value As Double)
            mVar_NUM_PBETA = value
        End Set
    End Property
    Public Property NUM_PBETAUSO() As Double
        Get
            Return mVar_NUM_PBETAUSO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_PBETAUSO = value
        End Set
    End Property
    Public Property NUM_PD() As Double
        Get
            Return mVar_NUM_PD
        End Get
        Set(ByVal value As Double)
            mVar_NUM_PD = value
        End Set
    End Property
    Public Property NUM_PD1() As Double
        Get
            Return mVar_NUM_PD1
        End Get
        Set(ByVal value As Double)
            mVar_NUM_PD1 = value
        End Set
    End Property
    Public Property NUM_PD2() As Double
        Get
            Return mVar_NUM_PD2
        End Get
        Set(ByVal value As Double)
            mVar_NUM_PD2 = value
        End Set
    End Property
    ''' <summary>
    ''' Setting this on one instance does not affect others; the value is copied to the shared
    ''' data-layer object only when a data method runs.
    ''' </summary>
    Public Property ID() As Integer
        Get
            Return mVar_ID
        End Get
        Set(ByVal value As Integer)
            mVar_ID = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Each construction replaces the Shared data-layer object, so instances created earlier also
    ''' use the new object from now on.
    ''' </summary>
    Public Sub New()
        ApwrFotoV_SistDAL = New ApwrFotoV_SisDAL
    End Sub

#Region "MÉTODOS"
    ''' <summary>
    ''' Método para consultar informações de registros da Tabela APWRFOTOV_SIST !
    ''' </summary>
    Public Function S_sp_APWRFOTOV_SIST()
        ' Starts as an empty table but is replaced by whatever the data-layer query returns.
        Dim objDataTable As New DataTable
        Try

            ' Creates the data-layer object only if the Shared field holds Nothing, so the method
            ' can run even if no object was set up.
            If ApwrFotoV_SistDAL Is Nothing Then ApwrFotoV_SistDAL = New ApwrFotoV_SisDAL
            With ApwrFotoV_SistDAL
                ' The query is filtered by this instance's key pair; for example ID_SIST 5 and ID
                ' 2 are the values the procedure receives.
                .ID_SIST = mVar_ID_SIST
                .ID = mVar_ID

                objDataTable = .S_sp_APWRFOTOV_SIST
            End With

            ' Returns the table from the data layer as is; the method has no declared type, so
            ' callers receive it as Object.
            Return objDataTable

        Catch ex As Exception
            ' On any exception the error is reported with code APWRFOTOV_SISTBLL002 and the method
            ' returns Nothing, so callers must test for Nothing instead of catching.
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à APWRFOTOV_EQUIPSIS !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_SISTBLL002", False, "", "suportetecnico@suporte.example", False)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Saves the sizing results: panel count, areas, ideal orientation and tilt, kWh price,
    ''' consumption, energy, kWp and value, plus the average-type flag taken from the instance.
    ''' </summary>
    Public Function U_sp_APWRFOTOV_RESULTADO()
        Try
            If ApwrFotoV_SistDAL Is Nothing Then ApwrFotoV_SistDAL = New ApwrFotoV_SisDAL
            With ApwrFotoV_SistDAL
                ' Keys are written first, then the result values; all must be on the data-layer
                ' object before the call below reads them.
                .ID = mVar_ID
                .ID_SIST = mVar_ID_SIST
                .NUM_POTKWP = mVar_NUM_POTKWP
                .NUM_PLACA = mVar_NUM_PLACA
                .NUM_SUPINCLINADA = mVar_NUM_SUPINCLINADA
                .NUM_SUPPLANO = mVar_NUM_SUPPLANO
                .DES_ORIDEAL = mVar_DES_ORIDEAL
                .NUM_INCLIDEAL = mVar_NUM_INCLIDEAL
                .NUM_VALORKWH = mVar_NUM_VALORKWH
                .NUM_CONSUMOMES = mVar_NUM_CONSUMOMES
                .NUM_CONSUMOANO = mVar_NUM_CONSUMOANO
                .NUM_PUS = mVar_NUM_PUS
                .NUM_PTOPAINEL = mVar_NUM_PTOPAINEL
                .NUM_ENERGANO = mVar_NUM_ENERGANO
                .NUM_KWP = mVar_NUM_KWP
                .NUM_VALOR = mVar_NUM_VALOR
                .IDT_TIPOMEDIA = mVar_IDT_TIPOMEDIA
                ' Returns from inside the With block the value the data layer gives back for this
                ' procedure.
                Return .U_sp_APWRFOTOV_RESULTADO
            End With
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao salvar as informações relacionadas à APWRFOTOV_SIS - Consumo de energia cliente !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_SISTBLL006", False, "", "suportetecnico@suporte.example", False)
            ' A failed save gives Nothing, the same as a call whose data layer returns nothing, so
            ' the two cannot be told apart by the result.
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Saves the customer-consumption and tariff figures, including the adjustment, loss, rate and
    ''' generation values that no other method here sends.
    ''' </summary>
    Public Function U_sp_APWRFOTOV_CONSUMOCLIENTE()
        Try
            If ApwrFotoV_SistDAL Is Nothing Then ApwrFotoV_SistDAL = New ApwrFotoV_SisDAL
            With ApwrFotoV_SistDAL
                .ID = mVar_ID
                .ID_SIST = mVar_ID_SIST
                ' Consumption values are copied in the same way as in the result save, so both
                ' procedures receive the same monthly and yearly numbers.
                .NUM_CONSUMOANO = mVar_NUM_CONSUMOANO
                .NUM_CONSUMOMES = mVar_NUM_CONSUMOMES
                .NUM_VALORKWH = mVar_NUM_VALORKWH
                .NUM_REAJ1 = mVar_NUM_REAJ1
                .NUM_REAJ2 = mVar_NUM_REAJ2
                .NUM_BVERM = mVar_NUM_BVERM
                .NUM_PRECOPERW = mVar_NUM_PRECOPERW
                .NUM_VALCALC = mVar_NUM_VALCALC
                .NUM_PERDAEF = mVar_NUM_PERDAEF
                .NUM_TXAA = mVar_NUM_TXAA
                .NUM_VALCALGERACAO = mvar_NUM_VALCALGERACAO
                .NUM_DEMAISANO = mVar_NUM_DEMAISANO
                ' This always sends "C", whatever IDT_TIPOMEDIA holds, and it does not change the
                ' instance field. A later IU_sp_APWRFOTOV_SIST still sends the field's own value.
                .IDT_TIPOMEDIA = "C"
                ' Returns the data-layer result; this matches the result save in shape, but with a
                ' different set of values written beforehand.
                Return .U_sp_APWRFOTOV_CONSUMOCLIENTE
            End With
        Catch ex As Exception
            ' Reported with code APWRFOTOV_SISTBLL006, the same code the result save uses.
            LibError.CreateErrorGalravan(ex, "Erro ao salvar as informações relacionadas à APWRFOTOV_SIS - Consumo de energia cliente !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_SISTBLL006", False, "", "suportetecnico@suporte.example", False)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Updates only the tariff consumption value for the record selected by ID and ID_SIST; no
    ''' other record value is copied.
    ''' </summary>
    Public Function U_sp_APWRFOTOV_SIST_TARIFA()
        Try
            If ApwrFotoV_SistDAL Is Nothing Then ApwrFotoV_SistDAL = New ApwrFotoV_SisDAL
            With ApwrFotoV_SistDAL
                .ID = mVar_ID
                .ID_SIST = mVar_ID_SIST
                .NUM_CONSUMOVALTARIFA = mVar_NUM_CONSUMOVALTARIFA

                ' Whatever other properties the shared object holds from earlier calls are not
                ' assigned here.
                Return .U_sp_APWRFOTOV_SIST_TARIFA
            End With
        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao salvar as informações relacionadas à APWRFOTOV_SIS !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_SISTBLL004", False, "", "suportetecnico@suporte.example", False)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Inserts or updates the full record. This is the only method that sends DES_SIST, IDT_ATIVO,
    ''' ID_CIDADE, NUM_POTSEL, DES_ORUSADA and the P* geometry values, so every record field should
    ''' be set before calling it.
    ''' </summary>
    Public Function IU_sp_APWRFOTOV_SIST()
        Try
            ' The data-layer object is created here only if the Shared field holds Nothing.
            If ApwrFotoV_SistDAL Is Nothing Then ApwrFotoV_SistDAL = New ApwrFotoV_SisDAL
            With ApwrFotoV_SistDAL
                ' Writes the keys and every record value this class sends for a full save, in one
                ' block before the call.
                .ID = mVar_ID
                .ID_SIST = mVar_ID_SIST
                .DES_SIST = mVar_DES_SIST
                .IDT_ATIVO = mVar_IDT_ATIVO
                .ID_CIDADE = mVar_ID_CIDADE
                .NUM_CONSUMOMES = mVar_NUM_CONSUMOMES
                .NUM_CONSUMOANO = mVar_NUM_CONSUMOANO
                .NUM_PUS = mVar_NUM_PUS
                .NUM_PLACA = mVar_NUM_PLACA
                .NUM_PTOPAINEL = mVar_NUM_PTOPAINEL
                .NUM_ENERGANO = mVar_NUM_ENERGANO
                .NUM_POTSEL = mVar_NUM_POTSEL
                .NUM_VALOR = mVar_NUM_VALOR
                .NUM_KWP = mVar_NUM_KWP
                .NUM_SUPINCLINADA = mVar_NUM_SUPINCLINADA
                .NUM_SUPPLANO = mVar_NUM_SUPPLANO
                .DES_ORIDEAL = mVar_DES_ORIDEAL
                .DES_ORUSADA = mVar_DES_ORUSADA
                .NUM_INCLIDEAL = mVar_NUM_INCLIDEAL
                .NUM_PALT = mVar_NUM_PALT
                .NUM_PCOMP = mVar_NUM_PCOMP
                .NUM_PALFA = mVar_NUM_PALFA
                .NUM_PBETA = mVar_NUM_PBETA
                .NUM_PBETAUSO = mVar_NUM_PBETAUSO
                .NUM_PD = mVar_NUM_PD
                .NUM_PD1 = mVar_NUM_PD1
                .NUM_PD2 = mVar_NUM_PD2
                ' These last values are the ones also sent by the result, tariff and consumption
                ' saves, so a full save after one of those sends the same numbers again from this
                ' instance.
                .NUM_POTKWP = mVar_NUM_POTKWP
                .NUM_CONSUMOVALTARIFA = mVar_NUM_CONSUMOVALTARIFA
                .NUM_DEMAISANO = mVar_NUM_DEMAISANO
                .NUM_VALORKWH = mVar_NUM_VALORKWH
                .NUM_PRECOPERW = mVar_NUM_PRECOPERW
                .IDT_TIPOMEDIA = mVar_IDT_TIPOMEDIA
                ' NUM_REAJ1, NUM_REAJ2, NUM_BVERM, NUM_VALCALC, NUM_PERDAEF, NUM_TXAA and
                ' NUM_VALCALGERACAO are not written above, so they reach the database only through
                ' U_sp_APWRFOTOV_CONSUMOCLIENTE.
                Return .IU_sp_APWRFOTOV_SIST
            End With
        Catch ex As Exception
            ' Reported with code APWRFOTOV_SISTBLL004, the same code as the tariff update.
            LibError.CreateErrorGalravan(ex, "Erro ao salvar as informações relacionadas à APWRFOTOV_SIS !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_SISTBLL004", False, "", "suportetecnico@suporte.example", False)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Deletes using only ID_SIST and ID. Both must be set on this instance first, because zero
    ''' values are sent unchanged to the data layer.
    ''' </summary>
    Public Function D_sp_APWRFOTOV_SIST()
        Try

            ' The data-layer object is created here only if the Shared field holds Nothing.
            If ApwrFotoV_SistDAL Is Nothing Then ApwrFotoV_SistDAL = New ApwrFotoV_SisDAL
            With ApwrFotoV_SistDAL
                ' Only the key pair is copied; other properties on the shared object are left as
                ' earlier calls set them.
                .ID_SIST = mVar_ID_SIST
                .ID = mVar_ID
                ' Returns the data-layer result for the delete, or Nothing through the Catch block
                ' below.
                Return .D_sp_APWRFOTOV_SIST
            End With

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à APWRFOTOV_EQUIPSIS !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_SISTBLL002", False, "", "suportetecnico@suporte.example", False)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Loads a ComboBox with the records returned by the query method, showing DES_SIST and using
    ''' ID_SIST as each item's value; CreateRowEmpty is passed on to FillCombo.
    ''' </summary>
    Public Function FillCbo_Sistema(ByVal Cbo As System.Windows.Forms.ComboBox, Optional ByVal CreateRowEmpty As Boolean = False)
        Try
            ' A new component helper per call, released at the end of the method.
            Dim LibClass As New Galravan.Library.Component.LibraryComponent
            Dim dtb As New DataTable

            ' The query reads mVar_ID and mVar_ID_SIST, so set both on this instance before
            ' filling the combo.
            ID = mVar_ID
            ' Uses S_sp_APWRFOTOV_SIST, so a query failure is reported there and this method
            ' receives Nothing in the table.
            dtb = S_sp_APWRFOTOV_SIST()
            With LibClass
                ' The column keys come from the _DES_SIST and _ID_SIST fields; for example a row
                ' with DES_SIST "Casa" and ID_SIST 3 becomes an item that shows "Casa" and holds
                ' 3.
                .FillCombo(Cbo, dtb, _DES_SIST, _ID_SIST, CreateRowEmpty, True)
            End With
            LibClass = Nothing

            ' Returns the same table the combo was filled from, so the caller can read the other
            ' columns without running the query again.
            Return dtb
        Catch ex As Exception
            ' The message includes ex.Message and the code is APWRFOTOV_SISTBLL005; the method
            ' then returns Nothing.
            LibError.CreateErrorGalravan(ex, "Erro ao carregar as informações relacionadas ao combo APWRFOTOV_SIS - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_SISTBLL005", False, "", "suportetecnico@suporte.example", False)
            Return Nothing
        End Try
    End Function


#End Region
End Class
