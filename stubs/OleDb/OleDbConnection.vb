' Stand-in for the MS Access database engine: System.Data.OleDb handing on to SQLite.
Namespace System.Data.OleDb
    Public Class OleDbConnection
        Public Property ConnectionString As String
    End Class
End Namespace
