' Reads and writes rows of APWRFOTOV_EQUIPSIS through OleDb on ConnApower_, with every column
' value held in a Shared backing field. A caller sets the properties, such as ID_FTV_SISTEMA and
' ID_EQUIP, and then calls a method that builds its SQL from those fields. Because the fields are
' Shared, all instances see the same values, and a value persists until it is overwritten. Selects
' return a DataTable, or Nothing after logging through LibraryError. The upsert runs the
' ID_FTV_SISTEMA select first to choose INSERT or UPDATE, the standard method copies rows flagged
' 'T' from APWRFOTOV_EQUIP, and delete clears one system's rows.
Imports System.Data.OleDb
Imports Galravan.Library.Log

Public Class ApwrFotoV_EquipSisDAL
    Private LibError As New LibraryError
    ''' <summary>
    ''' Class name passed to every CreateErrorGalravan call so logged errors can be traced to this
    ''' class.
    ''' </summary>
    Private Shared mVar_NameClass As String = "APWRFOTOV_EQUIPSISDAL"
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    Private Shared FormatoData As String

    ''' <summary>
    ''' Instance column-name strings concatenated into the SQL text and into the DataTable.Select
    ''' filter, so changing one changes both the queries and the upsert's existence check.
    ''' </summary>
    Public _TableName As String = "APWRFOTOV_EQUIPSIS"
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

    ''' <summary>
    ''' Shared, like every backing field below, so a value set through one instance is read by every
    ''' other instance and by later calls until it is reassigned.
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
    ''' Each instance runs this check with the "APOWER_" prefix before any method uses ConnApower_.
    ''' </summary>
    Public Sub New()
        ModFrameWorkDAL.ValidateConnApower("APOWER_")
    End Sub

    ''' <summary>
    ''' ItemN: APWRFOTOV_EQUIPSISBLL001
    ''' Type: Seleção
    ''' Objetivo: Verificar a existencia de um Item cadastrado em APWRFOTOV_EQUIPSIS dada uma determinada condição.
    ''' Tabelas:
    ''' APWRFOTOV_EQUIPSIS
    ''' </summary>
    Public Function S_sp_APWRFOTOV_EQUIPSIS_Id_Ftv_Sistema() As Object
        Dim dt = New DataTable
        Try

            ' The system id is appended as a literal, so the filter uses whatever
            ' mVar_ID_FTV_SISTEMA holds at call time, for example "WHERE ID_FTV_SISTEMA = 12".
            Dim adapter As New OleDb.OleDbDataAdapter("Select ID_EQUIP, ID_FTV_SISTEMA, NUM_POT, NUM_QTDAP, NUM_HORASDIA, NUM_USOMES, NUM_CONSUMO, NUM_VALORMES, NUM_TENSAO, IDT_PADRAO " + _
            " FROM " + _TableName + _
            " WHERE " + _ID_FTV_SISTEMA + " = " & mVar_ID_FTV_SISTEMA, ConnApower_)

            ' Fill opens ConnApower_ itself when it is closed and restores that state afterwards,
            ' so this select also works on a closed connection.
            adapter.Fill(dt)

            Return dt

        Catch ex As Exception
            ' The error is logged and Nothing is returned instead of a table, so callers must test
            ' for Nothing before reading Rows.
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à APWRFOTOV_EQUIPSIS !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_EQUIPSISBLL001", False, "", "support@vendor.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    Public Function S_sp_APWRFOTOV_EQUIPSIS_Id_Ftv_Sistema_Full() As Object
        Dim dt = New DataTable
        Try
            ' The comma join in FROM, with the ID_EQUIP equality in WHERE, acts as an inner join.
            ' It adds DES_EQUIP from APWRFOTOV_EQUIP and drops system rows whose equipment has no
            ' match there.
            Dim adapter As New OleDb.OleDbDataAdapter("Select APWRFOTOV_EQUIPSIS.ID_EQUIP, APWRFOTOV_EQUIPSIS.ID_FTV_SISTEMA, APWRFOTOV_EQUIP.DES_EQUIP, APWRFOTOV_EQUIPSIS.NUM_POT, APWRFOTOV_EQUIPSIS.NUM_QTDAP, " + _
            " APWRFOTOV_EQUIPSIS.NUM_HORASDIA, APWRFOTOV_EQUIPSIS.NUM_USOMES, APWRFOTOV_EQUIPSIS.NUM_CONSUMO, APWRFOTOV_EQUIPSIS.NUM_VALORMES, APWRFOTOV_EQUIPSIS.NUM_TENSAO, " + _
            " APWRFOTOV_EQUIPSIS.IDT_PADRAO " + _
            " FROM " + _TableName + ", APWRFOTOV_EQUIP" + _
            " WHERE APWRFOTOV_EQUIPSIS.ID_EQUIP = APWRFOTOV_EQUIP.ID_EQUIP AND APWRFOTOV_EQUIPSIS." + _ID_FTV_SISTEMA + " = " & mVar_ID_FTV_SISTEMA, ConnApower_)

            adapter.Fill(dt)
            Return dt

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à APWRFOTOV_EQUIPSIS !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_EQUIPSISBLL001", False, "", "support@vendor.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' ItemN: APWRFOTOV_EQUIPSISBLL002
    ''' Type: Seleção
    ''' Objetivo: Verificar a existencia de um Item cadastrado em APWRFOTOV_EQUIPSIS dada uma determinada condição.
    ''' Tabelas:
    ''' APWRFOTOV_EQUIPSIS
    ''' </summary>
    Public Function S_sp_APWRFOTOV_EQUIPSIS_Idt_Padrao() As Object
        Dim dt = New DataTable
        Try
            Dim adapter As New OleDb.OleDbDataAdapter("Select ID_EQUIP, ID_FTV_SISTEMA, NUM_POT, NUM_QTDAP, NUM_HORASDIA, NUM_USOMES, NUM_CONSUMO, NUM_VALORMES, NUM_TENSAO, IDT_PADRAO " + _
            " FROM " + _TableName + _
            " WHERE " + _IDT_PADRAO + " = ?", ConnApower_)
            ' OleDb binds parameters by position, not by name, so this value fills the single "?".
            ' A Nothing flag becomes an empty string, which matches only rows whose IDT_PADRAO is
            ' empty.
            adapter.SelectCommand.Parameters.AddWithValue("@IDT_PADRAO", If(mVar_IDT_PADRAO, ""))

            adapter.Fill(dt)
            Return dt

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à APWRFOTOV_EQUIPSIS !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_EQUIPSISBLL002", False, "", "support@vendor.example", False)
            Return Nothing
        Finally

        End Try
    End Function

    ''' <summary>
    ''' ItemN: APWRFOTOV_EQUIPSISBLL003
    ''' Type: Entrada
    ''' Objetivo: Inserir um Item Novo em APWRFOTOV_EQUIPSIS OU |Editar Existente em APWRFOTOV_EQUIPSIS
    ''' Tabelas:
    ''' APWRFOTOV_EQUIPSIS
    ''' </summary>
    Public Function IU_sp_APWRFOTOV_EQUIPSIS() As Object
        Dim sqlLabel, sqlLabel2 As String
        Dim command As OleDbCommand
        Dim vlBlnInsert As Boolean = False

        Dim dtVerifyID As New DataTable
        ' Reuses the system select to decide the operation. If the system has rows 3 and 7 and
        ' mVar_ID_EQUIP is 5, the filter finds nothing and an INSERT follows; if it is 7, an
        ' UPDATE follows. An empty system always inserts.
        dtVerifyID = S_sp_APWRFOTOV_EQUIPSIS_Id_Ftv_Sistema()

        If dtVerifyID.Rows.Count > 0 Then
            If dtVerifyID.Select(_ID_EQUIP + " = " & mVar_ID_EQUIP).Length <= 0 Then
                vlBlnInsert = True
            End If
        Else
            vlBlnInsert = True
        End If

        ' Str always writes "." as the decimal point and puts a leading space before non-negative
        ' numbers, for example Str(2.5) gives " 2.5". The VALUES list has no column list, so it
        ' relies on the table's column order matching ID_EQUIP through IDT_PADRAO.
        sqlLabel = "Insert Into " + _
        _TableName + " Values (" & _
        mVar_ID_EQUIP & ", " & _
        mVar_ID_FTV_SISTEMA & ", " & _
        Str(mVar_NUM_POT) & ", " & _
        Str(mVar_NUM_QTDAP) & ", " & _
        Str(mVar_NUM_HORASDIA) & "," & _
        Str(mVar_NUM_USOMES)

        sqlLabel = sqlLabel & _
        ", " & Str(mVar_NUM_CONSUMO) & "," & _
        Str(mVar_NUM_VALORMES) & ", " & _
        Str(mVar_NUM_TENSAO) & ", ?)"

        ' The UPDATE changes only the measured fields and the flag; ID_EQUIP and ID_FTV_SISTEMA
        ' appear only as the key in WHERE.
        sqlLabel2 = "Update " + _
        _TableName + " Set NUM_POT = " & Str(mVar_NUM_POT) & _
        ", NUM_QTDAP = " & Str(mVar_NUM_QTDAP)

        sqlLabel2 = sqlLabel2 & _
        ", NUM_HORASDIA = " & Str(mVar_NUM_HORASDIA) & _
        ", NUM_USOMES = " & Str(mVar_NUM_USOMES)

        sqlLabel2 = sqlLabel2 & _
        ", NUM_CONSUMO = " & Str(mVar_NUM_CONSUMO) & _
        ", NUM_VALORMES = " & Str(mVar_NUM_VALORMES) & _
        ", NUM_TENSAO = " & Str(mVar_NUM_TENSAO) & _
        ",  IDT_PADRAO = ? "

        ' The key pair is written as literals, so the lone "?" in the SET clause stays the only
        ' positional parameter.
        sqlLabel2 = sqlLabel2 & _
        " WHERE " + _ID_EQUIP + " = " & mVar_ID_EQUIP & _
        " And ID_FTV_SISTEMA = " & mVar_ID_FTV_SISTEMA

        command = New OleDb.OleDbCommand()
        With command
            .Connection = ConnApower_

            If vlBlnInsert Then
                .CommandText = sqlLabel
            Else
                .CommandText = sqlLabel2
            End If

            ' One parameter serves both statements, because each has exactly one "?" and it stands
            ' for IDT_PADRAO.
            .Parameters.AddWithValue("@IDT_PADRAO", If(mVar_IDT_PADRAO, ""))
            .CommandType = CommandType.Text
            ' ExecuteNonQuery needs ConnApower_ already open. There is no Try here, so any
            ' database exception reaches the caller.
            .ExecuteNonQuery()

        End With
        ' The result is the caller-supplied equipment id whether a row was inserted or updated.
        Return mVar_ID_EQUIP
    End Function

    ''' <summary>
    ''' ItemN: APWRFOTOV_EQUIPSISBLL004
    ''' Type: Entrada
    ''' Objetivo: Inserir em APWRFOTOV_EQUIPSIS os equipamentos padrão de APWRFOTOV_EQUIP
    ''' Tabelas:
    ''' APWRFOTOV_EQUIPSIS
    ''' APWRFOTOV_EQUIP
    ''' </summary>
    Public Function IU_sp_APWRFOTOV_EQUIPSIS_Padrao() As Object
        Try
            Dim sqlLabel As String
            Dim command As OleDbCommand
            Dim vlBlnInsert As Boolean = False

            Dim dtVerifyID As New DataTable
            dtVerifyID = S_sp_APWRFOTOV_EQUIPSIS_Id_Ftv_Sistema()

            If dtVerifyID.Rows.Count > 0 Then
                If dtVerifyID.Select(_ID_EQUIP + " = " & mVar_ID_EQUIP).Length <= 0 Then
                    vlBlnInsert = True
                End If
            End If

            ' An explicit column list is used here, unlike the VALUES insert, so the SELECT below
            ' only has to match this order.
            sqlLabel = "Insert Into " + _
            _TableName + " (ID_EQUIP, ID_FTV_SISTEMA, NUM_POT , NUM_QTDAP, NUM_HORASDIA, NUM_USOMES, NUM_CONSUMO, NUM_VALORMES, NUM_TENSAO,  IDT_PADRAO)"

            ' Every APWRFOTOV_EQUIP row flagged 'T' is copied with its own values, and the current
            ' system id replaces its system column. Running it twice for the same system tries to
            ' add the same pairs again.
            sqlLabel = sqlLabel + " SELECT ID_EQUIP, " & mVar_ID_FTV_SISTEMA & ", NUM_POT, NUM_QTDAP, NUM_HORASDIA, NUM_USOMES, NUM_CONSUMO, NUM_VALORMES, NUM_TENSAO, IDT_PADRAO" & _
            " FROM APWRFOTOV_EQUIP WHERE IDT_PADRAO = 'T'"

            command = New OleDb.OleDbCommand()
            Dim inte As Integer = 0
            With command
                .Connection = ConnApower_
                .CommandText = sqlLabel
                .CommandType = CommandType.Text
                inte = .ExecuteNonQuery()
            End With
            ' True means at least one standard row was copied. False covers both an empty source
            ' and a failure logged in the catch below.
            If inte > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' The database message is appended to the logged text so that a constraint violation
            ' on a repeated copy can be identified.
            LibError.CreateErrorGalravan(ex, "Restrição ao relacionar os equipamentos na lista de simulação de consumo - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_EQUIPSISBLL004", False, "", "support@vendor.example", False)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' ItemN: APWRFOTOV_EQUIPSISBLL003
    ''' Type: Exclusão
    ''' Objetivo: Excluir um Item existente em APWRFOTOV_EQUIPSIS
    ''' Tabelas:
    ''' APWRFOTOV_EQUIPSIS
    ''' </summary>
    Public Function D_sp_APWRFOTOV_EQUIPSIS() As Object
        ' "Delete * From" is the Access/Jet form of DELETE. Without the equipment filter below, it
        ' removes every row of the system.
        Dim sqlLabel As String = "Delete * From " + _
        _TableName

        sqlLabel = sqlLabel & _
        " WHERE ID_FTV_SISTEMA = " & mVar_ID_FTV_SISTEMA & ""

        Try

            ' Zero means the whole system is deleted. Because mVar_ID_EQUIP is Shared, a caller
            ' wanting that must reset ID_EQUIP to 0 after any earlier upsert.
            If mVar_ID_EQUIP <> 0 Then
                sqlLabel = sqlLabel & _
                " And " + _ID_EQUIP + " = " & mVar_ID_EQUIP
            End If

            Dim command As New OleDbCommand
            Dim inte As Integer = 0
            With command
                .Connection = ConnApower_
                .CommandText = sqlLabel
                .CommandType = CommandType.Text
                inte = .ExecuteNonQuery()
            End With
            ' False is returned both when no row matched and when the catch logged an error, so
            ' callers cannot tell those cases apart.
            If inte > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à exclusao de registros de EquipSis - " + ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_EQUIPSISBLL003", False, "", "support@vendor.example", False)
            Return False
        End Try
    End Function
End Class
