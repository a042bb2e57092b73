' Opens an OleDb connection to a Jet database file in a system directory and returns it already
' open, or returns Nothing. A shared LibrarySystem, created on first use and kept for later calls,
' supplies the directory, and errors are logged through LibraryError rather than thrown.
Imports Galravan.Library.Log

Public Class LibraryConnection

    Private LibraryError As LibraryError = New LibraryError
    Private Shared LibrarySystem As LibrarySystem

    Private Shared mVar_NameClass As String = "LibraryConnection"

    Public Sub New()

    End Sub

    Public Function ConnectionDatabase_OleDb() As System.Data.OleDb.OleDbConnection
        Dim adoConnToDataBase As System.Data.OleDb.OleDbConnection = Nothing
        Dim PathAndDataName As String
        Dim ConectionString As String


        If LibrarySystem Is Nothing Then
            LibrarySystem = New LibrarySystem
        End If

        PathAndDataName = LibrarySystem.SystemDir("C") & "Olesve2.Dll"
        Try
            ' The database password is taken from the application setting SettingBase and added as
            ' the last connection-string attribute.
            ConectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & PathAndDataName & ";Persist Security Info=False;Jet OLEDB:Database Password=" & My.Settings.SettingBase
            adoConnToDataBase = New System.Data.OleDb.OleDbConnection(ConectionString)
            'Open Connection
            adoConnToDataBase.Open()
            If adoConnToDataBase.State = ConnectionState.Open Then
                ' The caller receives an open connection and is responsible for closing it.
                Return adoConnToDataBase
            Else
                Return Nothing
            End If
        Catch ex As Exception
            LibraryError.CreateErrorGalravan(Err(), "Erro ao conectar com aplicativo security !", False, mVar_NameApplication, mVar_NameOwner, mVar_NameClass, "LIBCONNECT001", False, "", "suporte@empresa.example")
            Return Nothing
        Finally

        End Try
    End Function

End Class
