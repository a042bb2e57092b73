' Stand-in for System.Data.OleDb (Mono has no OLE DB): placeholder until the provider over SQLite is written.
Namespace System.Data.OleDb
End Namespace
