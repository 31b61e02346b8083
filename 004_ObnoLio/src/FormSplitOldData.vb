Imports System.IO
Imports System.Data.OleDb
Imports ADOX
Public Class FormSplitOldData
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Cancelling leaves the current path in the text box.
        If fbd1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = fbd1.SelectedPath
        End If
    End Sub

    Private Sub FormSplitOldData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim FileName As String = Path.Combine(TextBox1.Text, "AccessDB.mdb")
        Dim TableName As String = "MyTable"

        'Create the Database
        Dim Catalog As New ADOX.Catalog
        ' Engine Type 5 makes a Jet 4.0 file. Create fails if the file already exists, so an
        ' existing file is reused as it is.
        If Not File.Exists(FileName) Then
            Catalog.Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & FileName & ";Jet OLEDB:Engine Type=5")
            MessageBox.Show("Database Created Successfully")
        End If
        Catalog = Nothing

        'Create the Table
        Dim DBConnection As New OleDbConnection("PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source =" & FileName)

        'First need to check to see if table already exists
        'need to check collection for table with given name
        DBConnection.Open()
        ' Restrictions are catalog, schema, table name and table type, and "TABLE" leaves out
        ' views and system tables, so zero rows means MyTable is absent.
        Dim tbl As DataTable = DBConnection.GetOleDbSchemaTable(OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, TableName, "TABLE"})
        DBConnection.Close()

        If tbl.Rows.Count <= 0 Then
            Dim cmd As New OleDbCommand( _
            "CREATE TABLE [" & TableName & "] " & _
            "([Field1] TEXT(10), [Field2] TEXT(10))", DBConnection)
            DBConnection.Open()
            cmd.ExecuteNonQuery()
            MessageBox.Show("Table Created Successfully")
            DBConnection.Close()
        End If


    End Sub
End Class
