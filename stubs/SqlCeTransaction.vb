' Stand-in for SQL Server Compact (System.Data.SqlServerCe) that hands the work to SQLite
' through Mono.Data.Sqlite: a transaction on the connection's SQLite file.
Public Class SqlCeTransaction
    Friend ReadOnly Inner As Mono.Data.Sqlite.SqliteTransaction

    Friend Sub New(ByVal transaction As Mono.Data.Sqlite.SqliteTransaction)
        Inner = transaction
    End Sub

    Public Sub Commit()
        Inner.Commit()
    End Sub

    Public Sub Rollback()
        Inner.Rollback()
    End Sub
End Class
