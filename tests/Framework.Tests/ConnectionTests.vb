Imports Xunit
Imports Galravan.Library.Db

''' <summary>006 LibraryConnection: the databases of the program folder, by type name.</summary>
Public Class ConnectionTests

    <Fact>
    Public Sub LibraryConnection_OpensTheDatabaseOfEachTypeName()
        ' TypeDb "APOWER_" is expected to pick APower.mdb and return the connection already open.
        Dim lib1 As New LibraryConnection With {.TypeDb = "APOWER_"}
        Dim conn = lib1.Galravan_OpenConnectionDB()
        Assert.IsType(Of OleDb.OleDbConnection)(conn)
        Assert.Equal(ConnectionState.Open, conn.State)
        Assert.EndsWith("APower.mdb", conn.DataSource)
        conn.Close()

        ' ReturnConn_DB_New goes by PathDb instead, which here gives GalraVan.mdb.
        lib1.PathDb = "GALRAVAN"
        conn = lib1.ReturnConn_DB_New()
        Assert.EndsWith("GalraVan.mdb", conn.DataSource)
        conn.Close()

        lib1.TypeDb = "AHID"
        ' The type name AHID is expected to give Nothing rather than a connection.
        Assert.Null(lib1.Galravan_OpenConnectionDB())
    End Sub

End Class
