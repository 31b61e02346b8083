' Inserts, updates and deletes rows of ATT_WorkTable through OleDb. Each row holds a name, a begin
' date and an end date, a Work_Style integer and a Work_DayID integer. Each function opens a
' connection from App_strConnection, runs one statement, closes the connection in a Finally and
' returns True. Any exception becomes False, and the functions keep no state between calls.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb

Namespace SytaToDatabase
Public Class QueryATTWorkTable

    'Add new record to ATT_WorkTable
    Public Shared Function AddNew( _
        ByVal WorkName As String, _
        ByVal DateBegin As Date, _
        ByVal DateEnd As Date, _
        ByVal WorkStyle As Integer, _
        ByVal WorkDayID As Integer _
    ) As Boolean

        ' Exceptions from opening the connection or from the statement are swallowed here and
        ' reported only as False.
        Try
            'Build the insert statement
            Dim strSQL As New Text.StringBuilder()
            strSQL.Append("INSERT INTO ATT_WorkTable(Work_Name,")
            strSQL.Append("Work_DateBegin,Work_DateEnd,Work_Style,Work_DayID)")
            strSQL.Append(" VALUES (@Work_Name,")
            ' OleDbCommand fills these markers by position, so the Add calls below must follow
            ' this exact column order.
            strSQL.Append("@Work_DateBegin,@Work_DateEnd,@Work_Style,@Work_DayID)")

            Dim cn As New OleDb.OleDbConnection(App_strConnection)
            Dim com As New OleDb.OleDbCommand(strSQL.ToString(), cn)

            com.Parameters.Add("@Work_Name", OleDbType.Char).Value = WorkName
            ' Both dates are bound as OleDbType.Date. Nothing here checks that DateBegin is on or
            ' before DateEnd, so any pair is written as given.
            com.Parameters.Add("@Work_DateBegin", OleDbType.Date).Value = DateBegin
            com.Parameters.Add("@Work_DateEnd", OleDbType.Date).Value = DateEnd
            com.Parameters.Add("@Work_Style", OleDbType.Integer).Value = WorkStyle
            com.Parameters.Add("@Work_DayID", OleDbType.Integer).Value = WorkDayID

            ' Open sits outside the inner Try, so a failed open skips the Close and goes straight
            ' to the outer Catch.
            com.Connection.Open()
            Try
                com.ExecuteNonQuery()
            Finally
                com.Connection.Close()
            End Try
            ' True means no exception occurred; whether a row was actually written is not checked.
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    'Update record in ATT_WorkTable
    Public Shared Function Update( _
    ByVal WorkID As Integer, _
    ByVal WorkName As String, _
    ByVal DateBegin As Date, _
    ByVal DateEnd As Date, _
    ByVal WorkStyle As Integer, _
    ByVal WorkDayID As Integer _
   ) As Boolean

        Try
            'Build the update statement
            Dim strSQL As New Text.StringBuilder()
            strSQL.Append("UPDATE ATT_WorkTable SET Work_Name = @Work_Name,")
            strSQL.Append("Work_DateBegin = @Work_DateBegin,")
            strSQL.Append("Work_DateEnd = @Work_DateEnd,")
            strSQL.Append("Work_Style = @Work_Style,")
            strSQL.Append("Work_DayID = @Work_DayID ")
            ' Work_ID is appended as text after the five markers. For WorkID 3 the statement ends
            ' with "WHERE Work_ID = 3", and a missing ID still returns True.
            strSQL.Append("WHERE Work_ID = " + CStr(WorkID))

            Dim cn As New OleDb.OleDbConnection(App_strConnection)
            Dim com As New OleDb.OleDbCommand(strSQL.ToString(), cn)

            ' The binding order matches the SET list above and is the same as in AddNew.
            com.Parameters.Add("@Work_Name", OleDbType.Char).Value = WorkName
            com.Parameters.Add("@Work_DateBegin", OleDbType.Date).Value = DateBegin
            com.Parameters.Add("@Work_DateEnd", OleDbType.Date).Value = DateEnd
            com.Parameters.Add("@Work_Style", OleDbType.Integer).Value = WorkStyle
            com.Parameters.Add("@Work_DayID", OleDbType.Integer).Value = WorkDayID

            com.Connection.Open()
            Try
                com.ExecuteNonQuery()
            Finally
                com.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    'Delete record in ATT_WorkTable
    Public Shared Function Delete(ByVal WorkID As Integer) As Boolean
        Try
            'Build the delete statement
            Dim strSQL As New Text.StringBuilder()
            ' An ID with no matching row deletes nothing and still returns True.
            strSQL.Append("DELETE FROM ATT_WorkTable WHERE Work_ID = " + CStr(WorkID))

            Dim cn As New OleDb.OleDbConnection(App_strConnection)
            Dim com As New OleDb.OleDbCommand(strSQL.ToString(), cn)

            com.Connection.Open()
            Try
                com.ExecuteNonQuery()
            Finally
                com.Connection.Close()
            End Try

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
End Namespace
