' Stand-in for SQL Server Compact (System.Data.SqlServerCe) that hands the work to SQLite
' through Mono.Data.Sqlite: a command's parameters, found by position or by name.
Public Class SqlCeParameterCollection
    Private ReadOnly items As New List(Of SqlCeParameter)

    Public Function Add(ByVal value As SqlCeParameter) As SqlCeParameter
        items.Add(value)
        Return value
    End Function

    Public Function Add(ByVal parameterName As String, ByVal type As SqlDbType) As SqlCeParameter
        Return Add(New SqlCeParameter(parameterName, type))
    End Function

    Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqlCeParameter
        Return Add(New SqlCeParameter(parameterName, value))
    End Function

    ''' <summary>
    ''' Count and At are Friend here, whereas SQL Server Compact exposes Count and an Item(Integer)
    ''' indexer publicly.
    ''' </summary>
    Friend ReadOnly Property Count() As Integer
        Get
            Return items.Count
        End Get
    End Property

    Friend ReadOnly Property At(ByVal index As Integer) As SqlCeParameter
        Get
            Return items(index)
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal parameterName As String) As SqlCeParameter
        Get
            Dim p As SqlCeParameter = Find(parameterName)
            If p Is Nothing Then
                Throw New IndexOutOfRangeException("No parameter named " & parameterName & ".")
            End If
            Return p
        End Get
    End Property

    ' Names are matched without their leading "@", ignoring case.
    Friend Function Find(ByVal parameterName As String) As SqlCeParameter
        Dim wanted As String = parameterName.TrimStart("@"c)
        For Each p As SqlCeParameter In items
            If String.Compare(p.ParameterName.TrimStart("@"c), wanted, StringComparison.OrdinalIgnoreCase) = 0 Then
                Return p
            End If
        Next
        Return Nothing
    End Function
End Class
