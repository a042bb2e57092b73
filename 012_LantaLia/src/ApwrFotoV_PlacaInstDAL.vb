' Reads, inserts or updates, and deletes rows of the APWRFOTOV_PLACASINST table over OLE DB, one
' row per ID_SIST. A caller sets properties on an instance and then calls one of the three
' methods, which build SQL from that instance's fields and run it on ModFrameWorkDAL.ConnApower_.
' The constructor calls ModFrameWorkDAL.ValidateConnApower first. IU_sp_APWRFOTOV_PLACASINST runs
' S_sp_APWRFOTOV_PLACASINST to choose between insert and update, so ID_SIST must be set before
' either. Each method catches its own errors, passes them to LibError and returns Nothing, False
' or 0 instead of throwing.
Imports System.Data.OleDb
Public Class ApwrFotoV_PlacaInstDAL
    ''' <summary>
    ''' Error logger used by the three methods' Catch blocks; each passes its own code ending in
    ''' 001, 003 or 005, which ties a logged failure to its method.
    ''' </summary>
    Private LibError As New Galravan.Library.Log.LibraryError

#Region "Declaration Properties"
    ''' <summary>
    ''' The insert, update and delete build the table name from this field, but the select writes it
    ''' literally, so a rename has to change both.
    ''' </summary>
    Public _TableName As String = "APWRFOTOV_PLACASINST"

    ''' <summary>
    ''' _ID_SIST builds every WHERE clause below; the select and update write the other column names
    ''' out inline.
    ''' </summary>
    Public _ID_SIST As String = "ID_SIST"
    Public _NUM_SECAOSTRING As String = "NUM_SECAOSTRING"
    Public _NUM_SECAOINV As String = "NUM_SECAOINV"
    Public _NUM_QT2 As String = "NUM_QT2"
    Public _NUM_QT1 As String = "NUM_QT1"
    Public _NUM_H As String = "NUM_H"
    Public _NUM_ALFA As String = "NUM_ALFA"
    Public _NUM_BREAL As String = "NUM_BREAL"
    Public _NUM_PLACASTRING As String = "NUM_PLACASTRING"
    Public _NUM_STRINGINV As String = "NUM_STRINGINV"
    Public _NUM_INVERSOR As String = "NUM_INVERSOR"
    Public _NUM_C As String = "NUM_C"
    Public _NUM_D1 As String = "NUM_D1"
    Public _NUM_D2 As String = "NUM_D2"
    Public _NUM_D As String = "NUM_D"
    Public _DES_ORIENT As String = "DES_ORIENT"
    Public _NUM_POTPAINEL As String = "NUM_POTPAINEL"
    Public _NUM_POTGERADO As String = "NUM_POTGERADO"
    Public _NUM_TPLACA As String = "NUM_TPLACA"
    Public _NUM_FIELD1 As String = "NUM_FIELD1"
    Public _NUM_FIELD2 As String = "NUM_FIELD2"
    Public _NUM_FIELD3 As String = "NUM_FIELD3"
    Public _NUM_QTENSAOSTRING As String = "NUM_QTENSAOSTRING"
    Public _NUM_QTENSAOINV As String = "NUM_QTENSAOINV"
    Public _NUM_DISTSTRING As String = "NUM_DISTSTRING"
    Public _NUM_DISTINV As String = "NUM_DISTINV"
    Public _COD_CABOSTRING As String = "COD_CABOSTRING"
    Public _COD_CABOINV As String = "COD_CABOINV"

#End Region

#Region "Declare Variables"
    ''' <summary>
    ''' The names below are Shared. The value fields after them are per instance: setting a
    ''' property on one instance changes only what that instance sends to the database.
    ''' </summary>
    Private Shared mVar_NameApplication As String
    Private Shared mVar_NameOwner As String
    ''' <summary>
    ''' Passed to the logger as the class name on every error.
    ''' </summary>
    Private Shared mVar_NameClass As String = "APWRFOTOV_PLACASINSTDAL"
    Private Shared FormatoData As String

    ''' <summary>
    ''' Key of the row that all three methods act on; as an Integer it goes into the SQL as plain
    ''' digits.
    ''' </summary>
    Private mVar_ID_SIST As Integer
    Private mVar_NUM_SECAOINV As Double
    Private mVar_NUM_SECAOSTRING As Double
    Private mVar_NUM_QT1 As Double
    Private mVar_NUM_QT2 As Double
    Private mVar_NUM_H As Double
    Private mVar_NUM_ALFA As Double
    Private mVar_NUM_BREAL As Double
    Private mVar_NUM_POTGERADO As Double
    Private mVar_NUM_POTPAINEL As Double
    Private mVar_NUM_C As Double
    Private mVar_NUM_D1 As Double
    Private mVar_NUM_D2 As Double
    Private mVar_NUM_D As Double

    Private mVar_DES_ORIENT As String

    Private mVar_NUM_FIELD1 As Double
    Private mVar_NUM_TPLACA As Double
    Private mVar_NUM_FIELD2 As String
    Private mVar_NUM_FIELD3 As String

    Private mVar_NUM_PLACASTRING As Double
    Private mVar_NUM_STRINGINV As Double
    Private mVar_NUM_INVERSOR As Double
    ''' <summary>
    ''' Like the value fields above, these six are per instance, and also public. The queries read
    ''' them from the instance whose method is called.
    ''' </summary>
    Public mVar_NUM_QTENSAOSTRING As Double
    Public mVar_NUM_QTENSAOINV As Double
    Public mVar_NUM_DISTSTRING As Double
    Public mVar_NUM_DISTINV As Double
    Public mVar_COD_CABOSTRING As String
    Public mVar_COD_CABOINV As String
#End Region

    ''' <summary>
    ''' Each property below only reads or writes its backing field. The SQL methods read the fields
    ''' directly, so for the six public fields, setting the field or the property has the same
    ''' effect.
    ''' </summary>
    Public Property NUM_QT2() As Double
        Get
            Return mVar_NUM_QT2
        End Get
        Set(ByVal value As Double)
            mVar_NUM_QT2 = value
        End Set
    End Property

    Public Property NUM_QT1() As Double
        Get
            Return mVar_NUM_QT1
        End Get
        Set(ByVal value As Double)
            mVar_NUM_QT1 = value
        End Set
    End Property

    Public Property NUM_SECAOINV() As Double
        Get
            Return mVar_NUM_SECAOINV
        End Get
        Set(ByVal value As Double)
            mVar_NUM_SECAOINV = value
        End Set
    End Property

    Public Property NUM_SECAOSTRING() As Double
        Get
            Return mVar_NUM_SECAOSTRING
        End Get
        Set(ByVal value As Double)
            mVar_NUM_SECAOSTRING = value
        End Set
    End Property

    Public Property NUM_QTENSAOSTRING() As Double
        Get
            Return mVar_NUM_QTENSAOSTRING
        End Get
        Set(ByVal value As Double)
            mVar_NUM_QTENSAOSTRING = value
        End Set
    End Property

    Public Property NUM_QTENSAOINV() As Double
        Get
            Return mVar_NUM_QTENSAOINV
        End Get
        Set(ByVal value As Double)
            mVar_NUM_QTENSAOINV = value
        End Set
    End Property

    Public Property NUM_DISTSTRING() As Double
        Get
            Return mVar_NUM_DISTSTRING
        End Get
        Set(ByVal value As Double)
            mVar_NUM_DISTSTRING = value
        End Set
    End Property

    Public Property NUM_DISTINV() As Double
        Get
            Return mVar_NUM_DISTINV
        End Get
        Set(ByVal value As Double)
            mVar_NUM_DISTINV = value
        End Set
    End Property

    ''' <summary>
    ''' COD_CABOSTRING and COD_CABOINV are written only by the insert, as parameters. The update
    ''' leaves their stored values unchanged.
    ''' </summary>
    Public Property COD_CABOSTRING() As String
        Get
            Return mVar_COD_CABOSTRING
        End Get
        Set(ByVal value As String)
            mVar_COD_CABOSTRING = value
        End Set
    End Property

    Public Property COD_CABOINV() As String
        Get
            Return mVar_COD_CABOINV
        End Get
        Set(ByVal value As String)
            mVar_COD_CABOINV = value
        End Set
    End Property

#Region "Public Properties"
    Public Property NUM_PLACASTRING() As Double
        Get
            Return mVar_NUM_PLACASTRING
        End Get
        Set(ByVal value As Double)
            mVar_NUM_PLACASTRING = value
        End Set
    End Property

    Public Property NUM_STRINGINV() As Double
        Get
            Return mVar_NUM_STRINGINV
        End Get
        Set(ByVal value As Double)
            mVar_NUM_STRINGINV = value
        End Set
    End Property

    Public Property NUM_INVERSOR() As Double
        Get
            Return mVar_NUM_INVERSOR
        End Get
        Set(ByVal value As Double)
            mVar_NUM_INVERSOR = value
        End Set
    End Property

    Public Property NUM_TPLACA() As Double
        Get
            Return mVar_NUM_TPLACA
        End Get
        Set(ByVal value As Double)
            mVar_NUM_TPLACA = value
        End Set
    End Property

    Public Property NUM_FIELD1() As Double
        Get
            Return mVar_NUM_FIELD1
        End Get
        Set(ByVal value As Double)
            mVar_NUM_FIELD1 = value
        End Set
    End Property

    ''' <summary>
    ''' NUM_FIELD2 and NUM_FIELD3 reach the database as OLE DB parameters, not as concatenated text;
    ''' a Nothing value is sent as an empty string.
    ''' </summary>
    Public Property NUM_FIELD2() As String
        Get
            Return mVar_NUM_FIELD2
        End Get
        Set(ByVal value As String)
            mVar_NUM_FIELD2 = value
        End Set
    End Property

    Public Property NUM_FIELD3() As String
        Get
            Return mVar_NUM_FIELD3
        End Get
        Set(ByVal value As String)
            mVar_NUM_FIELD3 = value
        End Set
    End Property

    Public Property NUM_POTGERADO() As Double
        Get
            Return mVar_NUM_POTGERADO
        End Get
        Set(ByVal value As Double)
            mVar_NUM_POTGERADO = value
        End Set
    End Property

    Public Property NUM_POTPAINEL() As Double
        Get
            Return mVar_NUM_POTPAINEL
        End Get
        Set(ByVal value As Double)
            mVar_NUM_POTPAINEL = value
        End Set
    End Property

    Public Property DES_ORIENT() As String
        Get
            Return mVar_DES_ORIENT
        End Get
        Set(ByVal value As String)
            mVar_DES_ORIENT = value
        End Set
    End Property

    ''' <summary>
    ''' An ID_SIST above zero filters the select to that row. Zero or less makes the select return
    ''' the whole table, while the insert, update and delete still put the value itself into their
    ''' SQL.
    ''' </summary>
    Public Property ID_SIST() As Integer
        Get
            Return mVar_ID_SIST
        End Get
        Set(ByVal value As Integer)
            mVar_ID_SIST = value
        End Set
    End Property


    Public Property NUM_H() As Double
        Get
            Return mVar_NUM_H
        End Get
        Set(ByVal value As Double)
            mVar_NUM_H = value
        End Set
    End Property

    Public Property NUM_ALFA() As Double
        Get
            Return mVar_NUM_ALFA
        End Get
        Set(ByVal value As Double)
            mVar_NUM_ALFA = value
        End Set
    End Property

    Public Property NUM_BREAL() As Double
        Get
            Return mVar_NUM_BREAL
        End Get
        Set(ByVal value As Double)
            mVar_NUM_BREAL = value
        End Set
    End Property

    Public Property NUM_C() As Double
        Get
            Return mVar_NUM_C
        End Get
        Set(ByVal value As Double)
            mVar_NUM_C = value
        End Set
    End Property

    Public Property NUM_D1() As Double
        Get
            Return mVar_NUM_D1
        End Get
        Set(ByVal value As Double)
            mVar_NUM_D1 = value
        End Set
    End Property

    Public Property NUM_D2() As Double
        Get
            Return mVar_NUM_D2
        End Get
        Set(ByVal value As Double)
            mVar_NUM_D2 = value
        End Set
    End Property

    Public Property NUM_D() As Double
        Get
            Return mVar_NUM_D
        End Get
        Set(ByVal value As Double)
            mVar_NUM_D = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Every construction calls ValidateConnApower with the prefix APOWER_, before any method can
    ''' use ModFrameWorkDAL.ConnApower_.
    ''' </summary>
    Public Sub New()
        ModFrameWorkDAL.ValidateConnApower("APOWER_")
    End Sub

    ''' <summary>
    ''' Returns a DataTable of 27 columns for the current ID_SIST, or Nothing if the query throws.
    ''' With no declared return type, callers receive it as Object. For example, with ID_SIST = 5
    ''' the text ends in From APWRFOTOV_PLACASINST  Where ID_SIST = 5.
    ''' </summary>
    Public Function S_sp_APWRFOTOV_PLACASINST()
        Dim Dt As New DataTable
        Dim Sql As String

        ' The column list is split over two assignments; the trailing comma and space here join it
        ' to the second part.
        Sql = "Select ID_SIST, NUM_H, NUM_ALFA, NUM_BREAL, NUM_C, NUM_D1, NUM_D2, NUM_D, NUM_POTPAINEL, NUM_POTGERADO, NUM_TPLACA, NUM_FIELD1, NUM_FIELD2, NUM_FIELD3, "
        Try

            Sql += "NUM_PLACASTRING, NUM_STRINGINV, NUM_INVERSOR, NUM_QTENSAOSTRING, NUM_QTENSAOINV, NUM_DISTSTRING, NUM_DISTINV, COD_CABOSTRING, COD_CABOINV, NUM_SECAOINV, NUM_SECAOSTRING, NUM_QT1, NUM_QT2 "
            ' The leading and trailing spaces keep the column list, the table name and the
            ' optional Where clause apart.
            Sql += " From APWRFOTOV_PLACASINST "

            If mVar_ID_SIST > 0 Then
                Sql += " Where " & _ID_SIST & " = " & mVar_ID_SIST
            End If

            ' Fill opens and closes the shared connection only when it finds it closed; otherwise
            ' it leaves the connection as it is.
            Dim Ad As New OleDbDataAdapter(Sql, ModFrameWorkDAL.ConnApower_)
            Ad.Fill(Dt)
            Ad = Nothing

            S_sp_APWRFOTOV_PLACASINST = Dt

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao consultar as informações relacionadas à dados de placas e produção - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_PLACASINSTDAL001", False, "", "suporte@empresa.example", False)
            S_sp_APWRFOTOV_PLACASINST = Nothing
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Saves the instance as one row. It looks the row up by ID_SIST, inserts when nothing comes
    ''' back and updates otherwise. Returns True when at least one row was affected, False when none
    ''' was, and 0 if anything throws.
    ''' </summary>
    Public Function IU_sp_APWRFOTOV_PLACASINST()
        Dim v_Comand As OleDbCommand
        Dim v_Dtc_CommUser As New DataTable
        Dim modInserir As Boolean = False
        Dim IntTotReg As Integer
        Dim SqlIn As String
        Dim SqlUp As String

        IU_sp_APWRFOTOV_PLACASINST = Nothing

        Try
            ' If the lookup fails it returns Nothing, reading Rows then throws, and the Catch
            ' below logs that and returns 0. With ID_SIST at zero the lookup reads the whole
            ' table, so the insert branch runs only when the table is empty.
            v_Dtc_CommUser = S_sp_APWRFOTOV_PLACASINST()

            If v_Dtc_CommUser.Rows.Count <= 0 Then
                modInserir = True
            End If

            ' The insert has no column list, so its 27 values must follow the table's column
            ' order; they follow the select's order. Str also puts a leading space before
            ' non-negative numbers: 2.5 becomes " 2.5", while -2.5 becomes "-2.5".
            SqlIn = "Insert Into " & _TableName & " Values (" & mVar_ID_SIST & ", " & Str(mVar_NUM_H) & ", " & Str(mVar_NUM_ALFA) & ","
            ' Str writes the Double values with a decimal point, whatever the culture.
            SqlIn &= Str(mVar_NUM_BREAL) & ", " & Str(mVar_NUM_C) & "," & Str(mVar_NUM_D1) & "," & Str(mVar_NUM_D2) & ", " & Str(mVar_NUM_D) & ", " & Str(mVar_NUM_POTPAINEL) & ", " & Str(mVar_NUM_POTGERADO) & ", " & Str(mVar_NUM_TPLACA) & ", " & Str(mVar_NUM_FIELD1) & ", ?, ?, " & _
                Str(mVar_NUM_PLACASTRING) & ", " & Str(mVar_NUM_STRINGINV) & ", " & Str(mVar_NUM_INVERSOR) & ", " & Str(mVar_NUM_QTENSAOSTRING) & ", " & Str(mVar_NUM_QTENSAOINV) & ", " & Str(mVar_NUM_DISTSTRING) & ", " & Str(mVar_NUM_DISTINV) & ", ?, ?, " & Str(mVar_NUM_SECAOINV) & ", " & Str(mVar_NUM_SECAOSTRING) & ", " & Str(mVar_NUM_QT1) & ", " & Str(mVar_NUM_QT2) & ")"

            ' The update writes NUM_H through NUM_FIELD3 and the NUM_SECAO and NUM_QT columns.
            ' NUM_PLACASTRING, NUM_STRINGINV, NUM_INVERSOR and the NUM_QTENSAO, NUM_DIST and
            ' COD_CABO columns keep the values already stored.
            SqlUp = "Update " & _TableName & " Set NUM_H = " & Str(mVar_NUM_H) & ", NUM_ALFA = " & Str(mVar_NUM_ALFA) & ", NUM_BREAL = "
            SqlUp &= Str(mVar_NUM_BREAL) & ", NUM_C = " & Str(mVar_NUM_C) & ", NUM_D1 = " & Str(mVar_NUM_D1) & ", NUM_D2 = " & Str(mVar_NUM_D2) & ", NUM_D = " & Str(mVar_NUM_D) & ", "
            SqlUp &= " NUM_POTPAINEL = " & Str(mVar_NUM_POTPAINEL) & ", NUM_POTGERADO = " & Str(mVar_NUM_POTGERADO) & ", NUM_TPLACA = " & Str(mVar_NUM_TPLACA) & ", NUM_FIELD1 = " & Str(mVar_NUM_FIELD1) & ", "
            SqlUp &= " NUM_FIELD2 = ?, NUM_FIELD3 = ?, NUM_SECAOINV = " & Str(mVar_NUM_SECAOINV) & ", NUM_SECAOSTRING = " & Str(mVar_NUM_SECAOSTRING) & ", "
            SqlUp &= " NUM_QT1 = " & Str(mVar_NUM_QT1) & ", NUM_QT2 = " & Str(mVar_NUM_QT2)
            ' When no row has this ID_SIST, the update touches nothing, ExecuteNonQuery returns 0
            ' and the method returns False.
            SqlUp &= " WHERE " & _ID_SIST & " = " & mVar_ID_SIST


            v_Comand = New OleDbCommand
            IntTotReg = 0

            With v_Comand
                ' Nothing here opens or closes the shared connection, so it must already be open
                ' for ExecuteNonQuery.
                .Connection = ModFrameWorkDAL.ConnApower_

                ' modInserir is True only when the lookup found no row, so True takes the insert
                ' branch and False takes the update branch.
                If modInserir = True Then
                    ' OLE DB binds ? placeholders by position, not by parameter name, so these
                    ' four must be added in the same order as the ?s in the insert: NUM_FIELD2,
                    ' NUM_FIELD3, COD_CABOSTRING, COD_CABOINV.
                    .CommandText = SqlIn
                    ' If(x, "") replaces a Nothing string with an empty string before it is bound.
                    .Parameters.AddWithValue("@NUM_FIELD2", If(mVar_NUM_FIELD2, ""))
                    .Parameters.AddWithValue("@NUM_FIELD3", If(mVar_NUM_FIELD3, ""))
                    .Parameters.AddWithValue("@COD_CABOSTRING", If(mVar_COD_CABOSTRING, ""))
                    .Parameters.AddWithValue("@COD_CABOINV", If(mVar_COD_CABOINV, ""))
                Else
                    .CommandText = SqlUp
                    ' The update text has only two placeholders, so only these two parameters are
                    ' added.
                    .Parameters.AddWithValue("@NUM_FIELD2", If(mVar_NUM_FIELD2, ""))
                    .Parameters.AddWithValue("@NUM_FIELD3", If(mVar_NUM_FIELD3, ""))
                End If

                .CommandType = CommandType.Text
                ' ExecuteNonQuery returns the affected row count, and that count decides the
                ' result below.
                IntTotReg = .ExecuteNonQuery
            End With

            v_Comand = Nothing

            If IntTotReg > 0 Then
                IU_sp_APWRFOTOV_PLACASINST = True
            Else
                IU_sp_APWRFOTOV_PLACASINST = False
            End If


        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao inserir e atualizar as informações relacionadas à dados de placas e producao - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_PLACASINSTDAL003", False, "", "suporte@empresa.example", False)
            IU_sp_APWRFOTOV_PLACASINST = 0
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Deletes every row whose ID_SIST equals the instance's value. Returns True only if at least
    ''' one row was removed; False covers both no match and an error. ID_SIST is not checked here,
    ''' so a value of zero deletes the rows keyed zero.
    ''' </summary>
    Public Function D_sp_APWRFOTOV_PLACASINST()
        Dim v_Comand As OleDbCommand
        Dim IntTotReg As Integer
        Dim Sql As String
        D_sp_APWRFOTOV_PLACASINST = False

        Try
            Sql = "Delete * From " & _TableName
            Sql += " WHERE " & _ID_SIST & " = " & mVar_ID_SIST

            v_Comand = New OleDbCommand
            IntTotReg = 0

            With v_Comand
                .Connection = ModFrameWorkDAL.ConnApower_
                .CommandText = Sql
                .CommandType = CommandType.Text
                IntTotReg = .ExecuteNonQuery
                If IntTotReg > 0 Then D_sp_APWRFOTOV_PLACASINST = True
            End With

            v_Comand = Nothing

        Catch ex As Exception
            LibError.CreateErrorGalravan(ex, "Erro ao excluir as informações relacionadas à dados de placas e producao - " & ex.Message, False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "APWRFOTOV_PLACASINSTDAL005", False, "", "suporte@empresa.example", False)
            D_sp_APWRFOTOV_PLACASINST = False
        Finally
        End Try
    End Function
End Class
