' Stand-in for the Jet 4.0 SQL engine behind System.Data.OleDb (see OleDb.vb): turns the Jet SQL the
' program sends into SQLite SQL, binds OleDb parameters by position, and loads results into typed
' DataTable columns the way Jet returns them.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class JetSql

        ''' <summary>Dates are stored as this text, so they sort and compare as dates.</summary>
        Friend Const DateFormat As String = "yyyy-MM-dd HH:mm:ss"

        Friend Shared Sub RegisterFunctions()
            SqliteFunction.RegisterFunction(GetType(JetCDate))
        End Sub

        ''' <summary>The value of one "key=value" part of a connection string ("" if absent).</summary>
        Friend Shared Function ConnectionValue(ByVal connectionString As String, ByVal key As String) As String
            For Each part As String In connectionString.Split(";"c)
                Dim i As Integer = part.IndexOf("="c)
                If i > 0 AndAlso String.Equals(part.Substring(0, i).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return part.Substring(i + 1).Trim()
            Next
            Return ""
        End Function

        ''' <summary>Windows paths as MONO_IOMAP=all reads them: backslashes become slashes and a drive letter goes.</summary>
        Friend Shared Function MapPath(ByVal path As String) As String
            If IO.Path.DirectorySeparatorChar = "\"c Then Return path
            path = path.Replace("\"c, "/"c)
            Return If(Regex.IsMatch(path, "^[A-Za-z]:/"), path.Substring(2), path)
        End Function

        ''' <summary>
        ''' One SQLite command per statement (Jet's ALTER TABLE with several columns becomes several).
        ''' Every ? or @name marker takes the next parameter in the order they were added, as Jet does;
        ''' parameters beyond the markers are ignored.
        ''' </summary>
        Friend Shared Function Prepare(ByVal cmd As OleDbCommand) As List(Of SqliteCommand)
            If cmd.Connection Is Nothing OrElse cmd.Connection.Sqlite Is Nothing Then Throw New InvalidOperationException("The command requires an open and available Connection.")
            Dim result As New List(Of SqliteCommand)
            Dim nextParam As Integer = 0
            For Each statement As String In Translate(cmd.CommandText)
                Dim sc As New SqliteCommand(statement, cmd.Connection.Sqlite)
                For Each ch As Char In Regex.Replace(statement, "'[^']*'", "")
                    If ch <> "?"c Then Continue For
                    If nextParam >= cmd.Parameters.Count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
                    sc.Parameters.Add(New SqliteParameter() With {.Value = ToSqlite(cmd.Parameters(nextParam))})
                    nextParam += 1
                Next
                result.Add(sc)
            Next
            Return result
        End Function

        Friend Shared Function Translate(ByVal sql As String) As List(Of String)
            ' @name markers become ?; text inside '...' literals stays as it is.
            Dim s As String = Regex.Replace(sql, "'[^']*'|@\w+", Function(t) If(t.Value.StartsWith("'"), t.Value, "?"))
            s = Regex.Replace(s, "\bint\s+identity\b", "INTEGER", RegexOptions.IgnoreCase)
            Dim result As New List(Of String)
            Dim m As Match = Regex.Match(s, "^\s*ALTER\s+TABLE\s+(\S+)\s+(ADD|DROP)\s+(?:COLUMN\s+)?(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then
                For Each part As String In Regex.Split(m.Groups(3).Value, ",(?![^(]*\))")
                    result.Add("ALTER TABLE " & m.Groups(1).Value & " " & m.Groups(2).Value & " COLUMN " & part.Trim())
                Next
            Else
                result.Add(s)
            End If
            Return result
        End Function

        ''' <summary>The value as Jet would store it for the parameter's type.</summary>
        Private Shared Function ToSqlite(ByVal p As OleDbParameter) As Object
            Dim v As Object = p.Value
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return If(p.OleDbType = OleDbType.Boolean, CObj(0), DBNull.Value)
            Select Case p.OleDbType
                Case OleDbType.Boolean : Return If(Convert.ToBoolean(v), 1, 0)
                Case OleDbType.Integer : Return Convert.ToInt32(v)
                Case OleDbType.Double : Return Convert.ToDouble(v)
                Case OleDbType.Date : Return Convert.ToDateTime(v).ToString(DateFormat, CultureInfo.InvariantCulture)
                Case OleDbType.LongVarBinary : Return v
                Case Else : Return Convert.ToString(v)
            End Select
        End Function

        ''' <summary>The .NET type Jet gives a column of this declared type (Nothing: decided by the values).</summary>
        Private Shared Function ColumnType(ByVal declared As String) As Type
            Dim d As String = declared.ToUpperInvariant()
            If d = "" Then Return Nothing
            If d.Contains("INT") Then Return GetType(Integer)
            If d.Contains("BIT") OrElse d.Contains("BOOL") Then Return GetType(Boolean)
            If d.Contains("DATE") OrElse d.Contains("TIME") Then Return GetType(DateTime)
            If d.Contains("DOUB") OrElse d.Contains("FLOA") OrElse d.Contains("REAL") OrElse d.Contains("NUM") Then Return GetType(Double)
            If d.Contains("BLOB") OrElse d.Contains("BINARY") Then Return GetType(Byte())
            Return GetType(String)
        End Function

        ''' <summary>For an expression (no declared type): numbers, dates in the stored form, binary or text.</summary>
        Private Shared Function ValueType(ByVal rows As List(Of Object()), ByVal col As Integer) As Type
            Dim values As List(Of Object) = rows.Select(Function(row) row(col)).Where(Function(v) Not TypeOf v Is DBNull).ToList()
            Dim d As DateTime
            If values.Count = 0 Then Return GetType(String)
            If values.All(Function(v) TypeOf v Is Long) Then Return If(values.All(Function(v) CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue), GetType(Integer), GetType(Long))
            If values.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Double) Then Return GetType(Double)
            If values.All(Function(v) TypeOf v Is String AndAlso DateTime.TryParseExact(v, DateFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, d)) Then Return GetType(DateTime)
            If values.All(Function(v) TypeOf v Is Byte()) Then Return GetType(Byte())
            Return GetType(String)
        End Function

        ''' <summary>
        ''' Adds the rows to the table (and the columns it lacks). A name that several joined tables
        ''' share comes back as "Table.Column", as Jet names it.
        ''' </summary>
        Friend Shared Function Load(ByVal r As SqliteDataReader, ByVal table As DataTable) As Integer
            Dim names(r.FieldCount - 1) As String
            Dim types(r.FieldCount - 1) As Type
            For i As Integer = 0 To r.FieldCount - 1
                names(i) = r.GetName(i)
                types(i) = ColumnType(r.GetDataTypeName(i))
            Next
            Dim schema As DataTable = Nothing
            Dim given As String() = CType(names.Clone(), String())
            For i As Integer = 0 To names.Length - 1
                Dim name As String = given(i)
                If Array.FindAll(given, Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)).Length > 1 Then
                    If schema Is Nothing Then schema = r.GetSchemaTable()
                    Dim baseTable As String = schema.Rows(i)("BaseTableName").ToString()
                    If baseTable <> "" Then names(i) = baseTable & "." & schema.Rows(i)("BaseColumnName").ToString()
                End If
            Next
            Dim rows As New List(Of Object())
            While r.Read()
                Dim values(r.FieldCount - 1) As Object
                r.GetValues(values)
                rows.Add(values)
            End While
            Dim ordinals(names.Length - 1) As Integer
            For i As Integer = 0 To names.Length - 1
                If types(i) Is Nothing Then types(i) = ValueType(rows, i)
                If Not table.Columns.Contains(names(i)) Then table.Columns.Add(names(i), types(i))
                ordinals(i) = table.Columns.IndexOf(names(i))
            Next
            table.BeginLoadData()
            For Each values As Object() In rows
                Dim item(table.Columns.Count - 1) As Object
                For i As Integer = 0 To values.Length - 1
                    Dim v As Object = values(i)
                    If types(i) Is GetType(DateTime) AndAlso TypeOf v Is String Then
                        v = DateTime.ParseExact(v, DateFormat, CultureInfo.InvariantCulture)
                    ElseIf Not TypeOf v Is DBNull AndAlso Not TypeOf v Is Byte() Then
                        v = Convert.ChangeType(v, types(i), CultureInfo.InvariantCulture)
                    End If
                    item(ordinals(i)) = v
                Next
                table.LoadDataRow(item, True)
            Next
            table.EndLoadData()
            Return rows.Count
        End Function

    End Class

    ''' <summary>Jet's CDate on the text dates the program writes: "yyyy/MM/dd" or "dd/MM/yyyy", with an optional time.</summary>
    <SqliteFunction(Name:="CDATE", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCDate
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim m As Match = Regex.Match(Convert.ToString(args(0)).Trim(), "^(\d+)[/.-](\d+)[/.-](\d+)(?:\s+(\d+):(\d+)(?::(\d+))?)?$")
            If Not m.Success Then Throw New InvalidCastException("Data type mismatch in criteria expression.")
            Dim g As Func(Of Integer, Integer) = Function(n) If(m.Groups(n).Success, CInt(m.Groups(n).Value), 0)
            Dim d As DateTime
            If m.Groups(1).Value.Length = 4 Then
                d = New DateTime(g(1), g(2), g(3), g(4), g(5), g(6))
            Else
                d = New DateTime(g(3), g(2), g(1), g(4), g(5), g(6))
            End If
            Return d.ToString(JetSql.DateFormat, CultureInfo.InvariantCulture)
        End Function
    End Class

End Namespace
