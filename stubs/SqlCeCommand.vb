' Stand-in for SQL Server Compact (System.Data.SqlServerCe) that hands the work to SQLite
' through Mono.Data.Sqlite: one statement a command, run on the connection's SQLite file.
Public Class SqlCeCommand
    Private ReadOnly params As New SqlCeParameterCollection
    Private cmdText As String = ""
    ''' <summary>
    ''' This is stored but Prepare never reads it, so TableDirect runs the text as SQL, unlike SQL
    ''' Server Compact, which opens the named table.
    ''' </summary>
    Private cmdType As CommandType = CommandType.Text
    Private conn As SqlCeConnection
    Private trans As SqlCeTransaction

    Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
        cmdText = commandText
        conn = connection
    End Sub

    Public Property CommandText() As String
        Get
            Return cmdText
        End Get
        Set(ByVal value As String)
            cmdText = value
        End Set
    End Property

    Public Property CommandType() As CommandType
        Get
            Return cmdType
        End Get
        Set(ByVal value As CommandType)
            cmdType = value
        End Set
    End Property

    Public Property Connection() As SqlCeConnection
        Get
            Return conn
        End Get
        Set(ByVal value As SqlCeConnection)
            conn = value
        End Set
    End Property

    Public Property Transaction() As SqlCeTransaction
        Get
            Return trans
        End Get
        Set(ByVal value As SqlCeTransaction)
            trans = value
        End Set
    End Property

    Public ReadOnly Property Parameters() As SqlCeParameterCollection
        Get
            Return params
        End Get
    End Property

    Public Function ExecuteNonQuery() As Integer
        Dim sqlite As Mono.Data.Sqlite.SqliteCommand = Prepare()
        Try
            Dim rows As Integer = sqlite.ExecuteNonQuery()
            SqliteBridge.AfterCreateTable(cmdText, conn.Inner)
            Return rows
        Catch ex As Exception
            Throw New SqlCeException(ex.Message, ex)
        Finally
            sqlite.Dispose()
        End Try
    End Function

    Public Function ExecuteReader() As SqlCeDataReader
        Dim sqlite As Mono.Data.Sqlite.SqliteCommand = Prepare()
        Try
            ' Every row is copied before this reader is disposed; SQL Server Compact's reader
            ' fetches rows as Read advances.
            Using reader As Mono.Data.Sqlite.SqliteDataReader = sqlite.ExecuteReader()
                Return New SqlCeDataReader(reader)
            End Using
        Catch ex As Exception
            Throw New SqlCeException(ex.Message, ex)
        Finally
            sqlite.Dispose()
        End Try
    End Function

    Private Function Prepare() As Mono.Data.Sqlite.SqliteCommand
        If conn Is Nothing OrElse conn.State <> ConnectionState.Open Then
            Throw New InvalidOperationException("The command needs an open connection.")
        End If
        Dim sqlite As Mono.Data.Sqlite.SqliteCommand = SqliteBridge.Translate(cmdText, params, conn.Inner)
        If trans IsNot Nothing Then sqlite.Transaction = trans.Inner
        Return sqlite
    End Function
End Class
