' Part of the OleDb stand-in (Jet 4.0 provider, which Mono does not have): puts the Jet SQL that the program sends
' into the SQL that SQLite reads.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb
    Friend Module JetSql
        Private Const Options As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

        Friend Function Translate(ByVal sql As String, ByVal connection As SqliteConnection) As String
            ' ALTER TABLE t ALTER COLUMN c type: Jet fails on a missing column and changes an existing one's type.
            ' SQLite keeps any value in any column, so only the failure is left to give.
            Dim m As Match = Regex.Match(sql, "^\s*ALTER\s+TABLE\s+(\w+)\s+ALTER\s+COLUMN\s+(\w+)", Options)
            If m.Success Then Return "SELECT " & m.Groups(2).Value & " FROM " & m.Groups(1).Value & " LIMIT 0"
            ' Jet's number type is a Double.
            If Regex.IsMatch(sql, "^\s*(CREATE|ALTER)\s", Options) Then sql = Regex.Replace(sql, "\bnumber\b", "DOUBLE", Options)
            ' #date# literals, read as Jet reads them: month before day where that makes a date.
            sql = Regex.Replace(sql, "#([^#]+)#", AddressOf DateLiteral)
            ' Val(x): the number that x starts with.
            sql = Regex.Replace(sql, "\bVal\(([^()]*)\)", "CAST($1 AS REAL)", Options)
            ' SELECT TOP n ...: the first n rows.
            m = Regex.Match(sql, "^(\s*SELECT\s+)TOP\s+(\d+)\s(.*)$", Options)
            If m.Success Then sql = m.Groups(1).Value & m.Groups(3).Value & " LIMIT " & m.Groups(2).Value
            ' SELECT ... INTO t FROM ...: t is made with the columns of the select, then filled from it.
            m = Regex.Match(sql, "^\s*(SELECT\s.*?)\s+INTO\s+(\w+)\s+(FROM\s.*)$", Options)
            If m.Success Then
                Dim query As String = m.Groups(1).Value & " " & m.Groups(3).Value
                Dim columns As New List(Of String)
                Using reader As SqliteDataReader = New SqliteCommand(query, connection).ExecuteReader(CommandBehavior.SchemaOnly)
                    For i As Integer = 0 To reader.FieldCount - 1
                        ' A column of the table keeps its type; a computed one (Val) is a Double.
                        columns.Add("[" & reader.GetName(i) & "] " & If(reader.GetDataTypeName(i) = "", "DOUBLE", reader.GetDataTypeName(i)))
                    Next
                End Using
                sql = "CREATE TABLE " & m.Groups(2).Value & " (" & String.Join(", ", columns) & "); INSERT INTO " & m.Groups(2).Value & " " & query
            End If
            Return sql
        End Function

        Private Function DateLiteral(ByVal m As Match) As String
            Dim value As Date
            If Not Date.TryParse(m.Groups(1).Value, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, value) AndAlso
               Not Date.TryParse(m.Groups(1).Value, value) Then Return m.Value
            Return "'" & value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
        End Function
    End Module
End Namespace
