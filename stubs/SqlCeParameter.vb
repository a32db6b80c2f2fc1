' Stand-in for SQL Server Compact (System.Data.SqlServerCe) that hands the work to SQLite
' through Mono.Data.Sqlite: a parameter's name, type and value.
Public Class SqlCeParameter
    Private ReadOnly paramName As String
    Private paramValue As Object
    Friend ReadOnly DbType As SqlDbType
    Friend ReadOnly HasType As Boolean

    Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType)
        paramName = parameterName
        Me.DbType = dbType
        HasType = True
    End Sub

    Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType, ByVal size As Integer)
        ' The size is dropped here; SQL Server Compact keeps it as the parameter's Size.
        Me.New(parameterName, dbType)
    End Sub

    Public Sub New(ByVal parameterName As String, ByVal value As Object)
        paramName = parameterName
        paramValue = value
    End Sub

    Friend ReadOnly Property ParameterName() As String
        Get
            Return If(paramName, "")
        End Get
    End Property

    Public Property Value() As Object
        Get
            Return paramValue
        End Get
        Set(ByVal value As Object)
            paramValue = value
        End Set
    End Property
End Class
