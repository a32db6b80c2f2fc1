' Stand-in for SQL Server Compact (System.Data.SqlServerCe) that hands the work to SQLite
' through Mono.Data.Sqlite: the rows are read from SQLite when the command runs, typed by their
' columns' declared types, so that no reader keeps the file locked.
Public Class SqlCeDataReader
    Implements IDisposable
    Private ReadOnly names As New List(Of String)
    Private ReadOnly rows As New List(Of Object())
    Private current As Integer = -1
    Private closed As Boolean

    Friend Sub New(ByVal reader As Mono.Data.Sqlite.SqliteDataReader)
        For i As Integer = 0 To reader.FieldCount - 1
            names.Add(reader.GetName(i))
        Next
        While reader.Read()
            Dim row(reader.FieldCount - 1) As Object
            For i As Integer = 0 To reader.FieldCount - 1
                row(i) = SqliteBridge.FromSqlite(reader, i)
            Next
            rows.Add(row)
        End While
    End Sub

    Public Function Read() As Boolean
        If closed Then Throw New InvalidOperationException("The reader is closed.")
        If current < rows.Count Then current += 1
        Return current < rows.Count
    End Function

    Public Sub Close()
        closed = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Close()
    End Sub

    Default Public ReadOnly Property Item(ByVal name As String) As Object
        Get
            If closed OrElse current < 0 OrElse current >= rows.Count Then
                Throw New InvalidOperationException("No data exists for the row/column.")
            End If
            For i As Integer = 0 To names.Count - 1
                If String.Compare(names(i), name, StringComparison.OrdinalIgnoreCase) = 0 Then
                    Return rows(current)(i)
                End If
            Next
            Throw New IndexOutOfRangeException(name)
        End Get
    End Property
End Class
