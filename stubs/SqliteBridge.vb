' Stand-in for SQL Server Compact (System.Data.SqlServerCe) that hands the work to SQLite
' through Mono.Data.Sqlite: turns a command's text and parameters into a SQLite command, and
' SQLite's values back into the types the declared columns give.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Friend Module SqliteBridge
    ' Dates are kept as sortable text, so that = and ORDER BY work on them.
    Private Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"
    Private ReadOnly Marker As Char = ChrW(1)

    ' "Data Source=\My Documents\x.sdf": the device's backslashes become '/'.
    Friend Function DataSourcePath(ByVal connectionString As String) As String
        ' Only Data Source is read, so keywords such as Password are ignored, whereas SQL Server
        ' Compact applies them when it opens the file.
        Dim m As Match = Regex.Match(If(connectionString, ""), "data\s*source\s*=\s*([^;]*)", RegexOptions.IgnoreCase)
        If Not m.Success OrElse m.Groups(1).Value.Trim() = "" Then
            Throw New SqlCeException("The connection string names no Data Source.")
        End If
        Return m.Groups(1).Value.Trim().Trim(""""c).Replace("\"c, "/"c)
    End Function

    Friend Function Translate(ByVal text As String, ByVal params As SqlCeParameterCollection, _
                              ByVal connection As SqliteConnection) As SqliteCommand
        ' String literals are set aside, so that nothing inside them is read as SQL.
        Dim literals As New List(Of String)
        Dim masked As String = MaskLiterals(If(text, ""), literals)

        If Regex.IsMatch(masked, "^\s*CREATE\s+TABLE\b", RegexOptions.IgnoreCase) Then
            masked = Regex.Replace(masked, "\bint\s+IDENTITY\s*\(\s*-?\d+\s*,\s*-?\d+\s*\)\s*PRIMARY\s+KEY", _
                                   "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
            ' Text compares as SQL Server Compact compares it: without regard to case.
            masked = Regex.Replace(masked, "\bnchar\s*\(\s*\d+\s*\)", "$0 COLLATE NOCASE", RegexOptions.IgnoreCase)
        End If

        Dim columnTypes As Dictionary(Of String, String) = ColumnTypesOf(masked, connection)
        Dim sqlite As SqliteCommand = connection.CreateCommand()
        Dim result As New StringBuilder
        Dim position As Integer = 0
        Dim i As Integer = 0
        While i < masked.Length
            Dim c As Char = masked(i)
            If c = Marker Then
                Dim close As Integer = masked.IndexOf(Marker, i + 1)
                Dim literal As String = literals(CInt(masked.Substring(i + 1, close - i - 1)))
                If IsDateType(TypeOfColumn(ColumnAt(masked, i), columnTypes)) Then
                    literal = "'" & ToDateText(literal.Substring(1, literal.Length - 2).Replace("''", "'")) & "'"
                End If
                result.Append(literal)
                i = close + 1
            ElseIf c = "?"c Then
                If position >= params.Count Then
                    Throw New SqlCeException("A parameter is missing: the command has more ? placeholders than parameters.")
                End If
                Dim name As String = "@p" & position
                sqlite.Parameters.Add(New SqliteParameter(name, ToSqlite(params.At(position), TypeOfColumn(ColumnAt(masked, i), columnTypes))))
                position += 1
                result.Append(name)
                i += 1
            ElseIf c = "@"c AndAlso i + 1 < masked.Length AndAlso (Char.IsLetterOrDigit(masked(i + 1)) OrElse masked(i + 1) = "_"c) Then
                Dim m As Match = Regex.Match(masked.Substring(i), "^@\w+")
                Dim p As SqlCeParameter = params.Find(m.Value)
                If p Is Nothing Then
                    Throw New SqlCeException("The parameter " & m.Value & " was not supplied.")
                End If
                If Not sqlite.Parameters.Contains(m.Value) Then
                    sqlite.Parameters.Add(New SqliteParameter(m.Value, ToSqlite(p, TypeOfColumn(ColumnAt(masked, i), columnTypes))))
                End If
                result.Append(m.Value)
                i += m.Length
            Else
                result.Append(c)
                i += 1
            End If
        End While
        sqlite.CommandText = result.ToString()
        Return sqlite
    End Function

    ' After a CREATE TABLE whose key is IDENTITY(seed, 1), the rows are numbered from the seed:
    ' SQLite numbers them from 1, and a trigger moves each new number down to count from the seed.
    Friend Sub AfterCreateTable(ByVal text As String, ByVal connection As SqliteConnection)
        Dim m As Match = Regex.Match(If(text, ""), "^\s*CREATE\s+TABLE\s+\[?(\w+)\]?\s*\(.*?\b(\w+)\s+int\s+IDENTITY\s*\(\s*(-?\d+)", _
                                     RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If Not m.Success OrElse CLng(m.Groups(3).Value) = 1 Then Return
        Dim table As String = m.Groups(1).Value
        Dim column As String = m.Groups(2).Value
        Using trigger As SqliteCommand = connection.CreateCommand()
            trigger.CommandText = "CREATE TRIGGER """ & table & "_identity"" AFTER INSERT ON """ & table & """ BEGIN " & _
                "UPDATE """ & table & """ SET """ & column & """ = NEW.""" & column & """ + (" & (CLng(m.Groups(3).Value) - 1) & ") " & _
                "WHERE """ & column & """ = NEW.""" & column & """; END"
            trigger.ExecuteNonQuery()
        End Using
    End Sub

    ' A value read from SQLite, as the column's declared type gives it.
    Friend Function FromSqlite(ByVal reader As SqliteDataReader, ByVal index As Integer) As Object
        If reader.IsDBNull(index) Then Return DBNull.Value
        Dim value As Object = reader.GetValue(index)
        Dim declared As String = If(reader.GetDataTypeName(index), "").ToLowerInvariant()
        If IsDateType(declared) Then
            If TypeOf value Is Date Then Return value
            Return Date.Parse(Convert.ToString(value, CultureInfo.InvariantCulture), CultureInfo.InvariantCulture)
        ElseIf declared.Contains("money") Then
            ' Money carries four decimal places: 2.5 comes back as 2.5000.
            Return Decimal.Round(Convert.ToDecimal(value, CultureInfo.InvariantCulture), 4) + New Decimal(0, 0, 0, False, 4)
        ElseIf declared.Contains("int") Then
            ' Any declared type containing int, including bigint, smallint and tinyint, comes back
            ' as Int32, unlike SQL Server Compact, which gives Int64, Int16 and Byte for those
            ' types; a bigint outside the Int32 range makes the read fail with an overflow.
            Return Convert.ToInt32(value, CultureInfo.InvariantCulture)
        ElseIf declared.Contains("char") Then
            Return Convert.ToString(value, CultureInfo.InvariantCulture)
        End If
        Return value
    End Function

    Private Function MaskLiterals(ByVal text As String, ByVal literals As List(Of String)) As String
        Dim result As New StringBuilder
        Dim i As Integer = 0
        While i < text.Length
            If text(i) = "'"c Then
                Dim j As Integer = i + 1
                While j < text.Length
                    If text(j) = "'"c Then
                        If j + 1 < text.Length AndAlso text(j + 1) = "'"c Then
                            j += 2
                            Continue While
                        End If
                        Exit While
                    End If
                    j += 1
                End While
                If j >= text.Length Then
                    Throw New SqlCeException("Unclosed quotation mark in: " & text)
                End If
                result.Append(Marker).Append(literals.Count).Append(Marker)
                literals.Add(text.Substring(i, j - i + 1))
                i = j + 1
            Else
                result.Append(text(i))
                i += 1
            End If
        End While
        Return result.ToString()
    End Function

    ' The declared types of the columns of every table that the statement names.
    Private Function ColumnTypesOf(ByVal masked As String, ByVal connection As SqliteConnection) As Dictionary(Of String, String)
        Dim types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each m As Match In Regex.Matches(masked, "\b(?:FROM|INTO|UPDATE|JOIN)\s+\[?(\w+)", RegexOptions.IgnoreCase)
            Using info As SqliteCommand = connection.CreateCommand()
                info.CommandText = "PRAGMA table_info(""" & m.Groups(1).Value & """)"
                Using reader As SqliteDataReader = info.ExecuteReader()
                    While reader.Read()
                        Dim column As String = Convert.ToString(reader("name"))
                        If Not types.ContainsKey(column) Then
                            types(column) = Convert.ToString(reader("type")).ToLowerInvariant()
                        End If
                    End While
                End Using
            End Using
        Next
        Return types
    End Function

    ' The column that the value at this place is compared with, set to, or inserted into.
    Private Function ColumnAt(ByVal masked As String, ByVal place As Integer) As String
        Dim before As String = masked.Substring(0, place)
        Dim compared As Match = Regex.Match(before, "(\w+)\]?\s*(=|<>|!=|<=|>=|<|>|\bLIKE)\s*$", RegexOptions.IgnoreCase)
        If compared.Success Then Return compared.Groups(1).Value
        Dim insert As Match = Regex.Match(before, "^\s*INSERT\s+INTO\s+\[?\w+\]?\s*\(([^)]*)\)\s*VALUES\s*\(", RegexOptions.IgnoreCase)
        If insert.Success Then
            Dim depth As Integer = 0
            Dim index As Integer = 0
            For Each c As Char In before.Substring(insert.Length)
                If c = "("c Then depth += 1
                If c = ")"c Then depth -= 1
                If c = ","c AndAlso depth = 0 Then index += 1
            Next
            Dim columns() As String = insert.Groups(1).Value.Split(","c)
            If depth >= 0 AndAlso index < columns.Length Then Return columns(index).Trim().Trim("["c, "]"c)
        End If
        Return ""
    End Function

    Private Function TypeOfColumn(ByVal column As String, ByVal types As Dictionary(Of String, String)) As String
        Dim declared As String = Nothing
        If column <> "" AndAlso types.TryGetValue(column, declared) Then Return declared
        Return ""
    End Function

    Private Function IsDateType(ByVal declared As String) As Boolean
        Return declared.Contains("datetime")
    End Function

    ' A String becomes a date as the current culture reads it, as CDate does.
    Private Function ToDateText(ByVal value As Object) As String
        Dim d As Date
        Try
            If TypeOf value Is String Then
                d = Date.Parse(CStr(value).Trim(), CultureInfo.CurrentCulture)
            Else
                d = Convert.ToDateTime(value, CultureInfo.CurrentCulture)
            End If
        Catch ex As Exception
            Throw New SqlCeException("The value '" & Convert.ToString(value) & "' cannot be converted to a date.", ex)
        End Try
        If d.Millisecond <> 0 Then Return d.ToString(DateFormat & ".fff", CultureInfo.InvariantCulture)
        Return d.ToString(DateFormat, CultureInfo.InvariantCulture)
    End Function

    ' A parameter's value as SQLite is to store or compare it: a date-typed parameter, or a
    ' value meeting a datetime column, becomes date text; a typed parameter takes its type.
    Private Function ToSqlite(ByVal p As SqlCeParameter, ByVal columnType As String) As Object
        Dim value As Object = p.Value
        If value Is Nothing OrElse TypeOf value Is DBNull Then Return DBNull.Value
        If (p.HasType AndAlso p.DbType = SqlDbType.DateTime) OrElse _
           (IsDateType(columnType) AndAlso (TypeOf value Is String OrElse TypeOf value Is Date)) Then
            Return ToDateText(value)
        End If
        If Not p.HasType Then Return value
        Try
            Select Case p.DbType
                Case SqlDbType.Int
                    Return Convert.ToInt32(value, CultureInfo.CurrentCulture)
                Case SqlDbType.Money
                    ' Money reaches SQLite as a Double rounded to four places, while SQL Server
                    ' Compact stores money as an exact scaled value.
                    Return Convert.ToDouble(Decimal.Round(Convert.ToDecimal(value, CultureInfo.CurrentCulture), 4))
                Case SqlDbType.NChar, SqlDbType.NVarChar
                    Return Convert.ToString(value, CultureInfo.CurrentCulture)
            End Select
        Catch ex As Exception
            Throw New SqlCeException("The value of parameter " & p.ParameterName & " cannot be converted to " & p.DbType.ToString() & ".", ex)
        End Try
        Return value
    End Function
End Module
