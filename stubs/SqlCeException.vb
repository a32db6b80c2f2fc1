' Stand-in for SQL Server Compact (System.Data.SqlServerCe) that hands the work to SQLite
' through Mono.Data.Sqlite: every engine error surfaces as this exception.
Public Class SqlCeException
    Inherits System.Data.Common.DbException

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal inner As Exception)
        MyBase.New(message, inner)
    End Sub
End Class
