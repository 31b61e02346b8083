Imports System.Data.OleDb

Namespace SytaToDatabase
''' <summary>
''' Read helpers that build SELECT text from a column list, a table name and a trailing clause, then
''' return the result as a DataTable through a ByRef argument.
''' </summary>
Public Class QuerySelectCommand
    ''' <summary>
    ''' Returns True whenever the query ran, with NullFlag telling an empty result from a non-empty
    ''' one. On an exception it returns False with ResultTable Nothing and NullFlag False, both of
    ''' which are reset at the start.
    ''' </summary>
    Public Shared Function GetTable(ByVal ColumeName As String, ByVal TableName As String, ByVal ConditionName As String, ByRef ResultTable As DataTable, ByRef NullFlag As Boolean) As Boolean
        Dim curconnect As New OleDbConnection(App_strConnection)
        Dim MyDataAdapter As New OleDbDataAdapter
        Dim myDataSet As New DataSet()
        Try
            myDataSet.Clear()
            ResultTable = Nothing
            NullFlag = False
            Dim mySQLCmd As String
            mySQLCmd = "SELECT "
            mySQLCmd &= ColumeName & " FROM "
            mySQLCmd &= TableName & " "
            ' ConditionName is appended as raw SQL after the table name, so it may be empty or
            ' carry a WHERE or ORDER BY clause. For example, "Admin_ID", "App_Administrator" and
            ' "WHERE Admin_ID = 1" give SELECT Admin_ID FROM App_Administrator WHERE Admin_ID = 1.
            mySQLCmd &= ConditionName
            MyDataAdapter.SelectCommand = New OleDbCommand(mySQLCmd, curconnect)
            curconnect.Open()
            MyDataAdapter.Fill(myDataSet, "Table")
            curconnect.Close()
            ' Rows.Count is an Integer used as a Boolean, so any nonzero count takes the first
            ' branch. An empty result still hands back the empty table, not Nothing.
            If myDataSet.Tables("Table").Rows.Count Then
                ResultTable = myDataSet.Tables("Table")
                NullFlag = False
            Else
                ResultTable = myDataSet.Tables("Table")
                NullFlag = True
            End If
            Return True
        Catch ex As Exception
            ' Releases the connection when Open or Fill fails; calling Close on a connection that
            ' never opened does nothing.
            curconnect.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Unlike GetTable, this returns True only when rows came back, so False covers both an empty
    ''' result and an error. ResultTable is an empty table in the first case and Nothing in the
    ''' second.
    ''' </summary>
    Public Shared Function ReadTable(ByVal ColumeName As String, ByVal TableName As String, ByVal ConditionName As String, ByRef ResultTable As DataTable) As Boolean
        Dim curconnect As New OleDbConnection(App_strConnection)
        Dim MyDataAdapter As New OleDbDataAdapter
        Dim myDataSet As New DataSet()
        Dim HasRows As Boolean = False
        Try
            myDataSet.Clear()
            ResultTable = Nothing
            Dim mySQLCmd As String
            mySQLCmd = "SELECT "
            mySQLCmd &= ColumeName & " FROM "
            mySQLCmd &= TableName & " "
            mySQLCmd &= ConditionName
            MyDataAdapter.SelectCommand = New OleDbCommand(mySQLCmd, curconnect)
            curconnect.Open()
            MyDataAdapter.Fill(myDataSet, "Table")
            curconnect.Close()
            If myDataSet.Tables("Table").Rows.Count Then
                ResultTable = myDataSet.Tables("Table")
                HasRows = True
            Else
                ResultTable = myDataSet.Tables("Table")
                HasRows = False
            End If
            Return HasRows
        Catch ex As Exception
            curconnect.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same as GetTable, but it connects with the caller's ConnString instead of App_strConnection,
    ''' so it can read another database.
    ''' </summary>
    Public Shared Function GetTable2(ByVal ConnString As String, ByVal ColumeName As String, ByVal TableName As String, ByVal ConditionName As String, ByRef ResultTable As DataTable, ByRef NullFlag As Boolean) As Boolean
        Dim curconnect As New OleDbConnection(ConnString)
        Dim MyDataAdapter As New OleDbDataAdapter
        Dim myDataSet As New DataSet()
        Try
            myDataSet.Clear()
            ResultTable = Nothing
            NullFlag = False
            Dim mySQLCmd As String
            mySQLCmd = "SELECT "
            mySQLCmd &= ColumeName & " FROM "
            mySQLCmd &= TableName & " "
            mySQLCmd &= ConditionName
            MyDataAdapter.SelectCommand = New OleDbCommand(mySQLCmd, curconnect)
            curconnect.Open()
            MyDataAdapter.Fill(myDataSet, "Table")
            curconnect.Close()
            If myDataSet.Tables("Table").Rows.Count Then
                ResultTable = myDataSet.Tables("Table")
                NullFlag = False
            Else
                ResultTable = myDataSet.Tables("Table")
                NullFlag = True
            End If
            Return True
        Catch ex As Exception
            curconnect.Close()
            Return False
        End Try
    End Function

End Class
End Namespace
