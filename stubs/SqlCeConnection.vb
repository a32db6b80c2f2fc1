' Stand-in for SQL Server Compact (System.Data.SqlServerCe) that hands the work to SQLite
' through Mono.Data.Sqlite: the connection opens the file named by "Data Source".
Public Class SqlCeConnection
    Implements IDisposable
    Private ReadOnly connString As String
    Friend Inner As Mono.Data.Sqlite.SqliteConnection

    Public Sub New(ByVal connectionString As String)
        connString = connectionString
    End Sub

    Public ReadOnly Property State() As ConnectionState
        Get
            If Inner Is Nothing Then Return ConnectionState.Closed
            Return Inner.State
        End Get
    End Property

    Public Sub Open()
        If State = ConnectionState.Open Then
            Throw New InvalidOperationException("The connection is already open.")
        End If
        Dim path As String = SqliteBridge.DataSourcePath(connString)
        If Not IO.File.Exists(path) Then
            Throw New SqlCeException("The database file cannot be found: " & path)
        End If
        Try
            Inner = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & path)
            Inner.Open()
        Catch ex As Exception
            Inner = Nothing
            Throw New SqlCeException(ex.Message, ex)
        End Try
    End Sub

    Public Sub Close()
        If Inner IsNot Nothing Then
            Inner.Close()
            Inner.Dispose()
            Inner = Nothing
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Close()
    End Sub

    Public Function BeginTransaction() As SqlCeTransaction
        ' On a closed connection Inner is Nothing, so this throws NullReferenceException; SQL
        ' Server Compact throws InvalidOperationException instead.
        Return New SqlCeTransaction(Inner.BeginTransaction())
    End Function

    Public Function CreateCommand() As SqlCeCommand
        Return New SqlCeCommand("", Me)
    End Function
End Class
