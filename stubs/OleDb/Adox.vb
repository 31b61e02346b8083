' Stand-in for ADOX (Microsoft ADO Ext. for DDL and Security, COM): Catalog.Create makes a new, empty
' database file, which with the OleDb stand-in (OleDb.vb) is a SQLite file.
Imports System.Data.OleDb
Imports Mono.Data.Sqlite

Namespace Global.ADOX

    Public Class Catalog

        ''' <summary>Like Jet, fails when the file already exists.</summary>
        Public Sub Create(ByVal connectString As String)
            Dim file As String = JetSql.MapPath(JetSql.ConnectionValue(connectString, "Data Source"))
            If IO.File.Exists(file) Then Throw New InvalidOperationException("Database already exists.")
            Using cn As New SqliteConnection("Data Source=" & file)
                cn.Open()
                Using cmd As New SqliteCommand("PRAGMA user_version = 0", cn)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub

    End Class

End Namespace
