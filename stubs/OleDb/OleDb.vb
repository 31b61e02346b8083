' Stand-in for System.Data.OleDb with the Microsoft Jet 4.0 provider (Access .mdb files), which
' Mono does not implement. Only the members the program calls. The file named by "Data Source="
' is a SQLite database, reached through Mono.Data.Sqlite; the Jet password is not used. The Jet SQL
' the program sends is translated in JetSql.vb; a "dBASE" data source reads .DBF files (JetDbf.vb).
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Boolean] = 11
        [Char] = 129
        [Date] = 7
        [Double] = 5
        [Integer] = 3
        LongVarBinary = 205
        LongVarChar = 201
        VarChar = 200
        VarWChar = 202
    End Enum

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
        Public Shared ReadOnly Columns As New Guid("c8b52214-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbConnection
        Implements IDisposable

        Public ReadOnly Property ConnectionString As String
        Friend Sqlite As SqliteConnection
        Friend DbfFolder As String

        Shared Sub New()
            JetSql.RegisterFunctions()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Sqlite IsNot Nothing OrElse DbfFolder IsNot Nothing, ConnectionState.Open, ConnectionState.Closed)
            End Get
        End Property

        ''' <summary>Jet fails on a missing file, so the SQLite file is never created here.</summary>
        Public Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim file As String = JetSql.MapPath(JetSql.ConnectionValue(ConnectionString, "Data Source"))
            If JetSql.ConnectionValue(ConnectionString, "Extended Properties").StartsWith("dBASE", StringComparison.OrdinalIgnoreCase) Then
                If Not Directory.Exists(file) Then Throw New DirectoryNotFoundException(file)
                DbfFolder = file
                Return
            End If
            If Not IO.File.Exists(file) Then Throw New FileNotFoundException("Could not find file '" & file & "'.", file)
            Dim cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            Sqlite = cn
        End Sub

        Public Sub Close()
            If Sqlite IsNot Nothing Then Sqlite.Dispose()
            Sqlite = Nothing
            DbfFolder = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        ''' <summary>Tables (all are of type TABLE; restrictions(2) is the table name) or Columns
        ''' (restrictions(2) the table, restrictions(3) the column).</summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            ' Any schema GUID other than Columns is answered as Tables, and for Tables only
            ' restrictions(2) is used. The real provider also filters by the table type in
            ' restrictions(3), and its rowset has more columns than the four made here.
            If schema = OleDbSchemaGuid.Columns Then Return ColumnsTable(restrictions(2), restrictions(3))
            Dim dt As New DataTable("Tables")
            For Each c As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                dt.Columns.Add(c, GetType(String))
            Next
            Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite%'", Sqlite)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        If restrictions(2) Is Nothing OrElse String.Equals(restrictions(2), r.GetString(0), StringComparison.OrdinalIgnoreCase) Then
                            dt.Rows.Add(Nothing, Nothing, r.GetString(0), "TABLE")
                        End If
                    End While
                End Using
            End Using
            Return dt
        End Function

        Private Function ColumnsTable(ByVal table As String, ByVal column As String) As DataTable
            ' The real Columns rowset also carries each column's data type, size, ordinal position
            ' and nullability. This one holds only the table and column names.
            Dim dt As New DataTable("Columns")
            dt.Columns.Add("TABLE_NAME", GetType(String))
            dt.Columns.Add("COLUMN_NAME", GetType(String))
            Using cmd As New SqliteCommand("SELECT name FROM pragma_table_info(@t)", Sqlite)
                cmd.Parameters.AddWithValue("@t", table)
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        If column Is Nothing OrElse String.Equals(column, r.GetString(0), StringComparison.OrdinalIgnoreCase) Then
                            dt.Rows.Add(table, r.GetString(0))
                        End If
                    End While
                End Using
            End Using
            Return dt
        End Function
    End Class

    ''' <summary>Bound by position: the name and size the program gives are not needed.</summary>
    Public Class OleDbParameter
        Public Property OleDbType As OleDbType
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Overloads Function Add(ByVal name As String, ByVal type As OleDbType, Optional ByVal size As Integer = 0) As OleDbParameter
            Dim p As New OleDbParameter With {.OleDbType = type}
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Dim count As Integer = 0
            For Each cmd As SqliteCommand In JetSql.Prepare(Me)
                Using cmd
                    count += cmd.ExecuteNonQuery()
                End Using
            Next
            Return count
        End Function
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return Fill(dataSet, "Table")
        End Function

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            If Not dataSet.Tables.Contains(srcTable) Then dataSet.Tables.Add(srcTable)
            Return Fill(dataSet.Tables(srcTable))
        End Function

        ''' <summary>Like the real adapter, this opens a closed connection and closes it again.</summary>
        Private Function Fill(ByVal dataTable As DataTable) As Integer
            Dim cn As OleDbConnection = SelectCommand.Connection
            Dim wasClosed As Boolean = cn.State = ConnectionState.Closed
            If wasClosed Then cn.Open()
            Try
                If cn.DbfFolder IsNot Nothing Then Return JetDbf.Fill(cn.DbfFolder, SelectCommand.CommandText, dataTable)
                Using cmd As SqliteCommand = JetSql.Prepare(SelectCommand)(0)
                    Using r As SqliteDataReader = cmd.ExecuteReader()
                        Return JetSql.Load(r, dataTable)
                    End Using
                End Using
            Finally
                If wasClosed Then cn.Close()
            End Try
        End Function
    End Class

End Namespace
