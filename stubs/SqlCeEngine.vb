' Stand-in for SQL Server Compact (System.Data.SqlServerCe) that hands the work to SQLite
' through Mono.Data.Sqlite: CreateDatabase makes a new, empty SQLite file.
Public Class SqlCeEngine
    Private ReadOnly connString As String

    Public Sub New(ByVal connectionString As String)
        connString = connectionString
    End Sub

    Public Sub CreateDatabase()
        Dim path As String = SqliteBridge.DataSourcePath(connString)
        If IO.File.Exists(path) Then
            Throw New SqlCeException("The database file already exists: " & path)
        End If
        Try
            Mono.Data.Sqlite.SqliteConnection.CreateFile(path)
        Catch ex As Exception
            Throw New SqlCeException(ex.Message, ex)
        End Try
    End Sub
End Class
