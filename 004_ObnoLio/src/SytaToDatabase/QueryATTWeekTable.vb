' Inserts, updates and deletes rows of ATT_WeekTable through OleDb. Each row holds a Work_ID and
' seven text values, one per weekday. The seven values come in a single string array ordered
' Monday to Sunday. Each function opens a connection from App_strConnection inside a Using block,
' runs one statement and returns True, or False on any exception.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb

Namespace SytaToDatabase
Public Class QueryATTWeekTable

    'Add new record to ATT_WeekTable
    Public Shared Function AddNew( _
        ByVal WorkID As Integer, _
        ByVal WeekData As String() _
 ) As Boolean

        ' A WeekData array with fewer than seven elements throws on indexing, which is caught here
        ' and returned as False.
        Try
            'Build the insert statement
            Dim strSQL As New Text.StringBuilder()
            strSQL.Append("INSERT INTO ATT_WeekTable(Work_ID,")
            ' Week_Wendesday is written as it stands because the statement must name the column
            ' exactly as the table has it.
            strSQL.Append("Week_Monday,Week_Tuesday,Week_Wendesday,Week_Thursday,")
            strSQL.Append("Week_Friday,Week_Saturday,Week_Sunday)")
            strSQL.Append(" VALUES (@Work_ID,")
            strSQL.Append("@Week_Monday,@Week_Tuesday,@Week_Wendesday,@Week_Thursday,")
            strSQL.Append("@Week_Friday,@Week_Saturday,@Week_Sunday)")

            Dim cn As New OleDb.OleDbConnection(App_strConnection)
            Dim com As New OleDb.OleDbCommand(strSQL.ToString(), cn)

            ' The parameters are filled by position, so Work_ID comes first and the days follow
            ' from WeekData(0) for Monday through WeekData(6) for Sunday.
            com.Parameters.Add("@Work_ID", OleDbType.Integer).Value = WorkID
            com.Parameters.Add("@Week_Monday", OleDbType.Char).Value = WeekData(0)
            com.Parameters.Add("@Week_Tuesday", OleDbType.Char).Value = WeekData(1)
            com.Parameters.Add("@Week_Wendesday", OleDbType.Char).Value = WeekData(2)
            com.Parameters.Add("@Week_Thursday", OleDbType.Char).Value = WeekData(3)
            com.Parameters.Add("@Week_Friday", OleDbType.Char).Value = WeekData(4)
            com.Parameters.Add("@Week_Saturday", OleDbType.Char).Value = WeekData(5)
            com.Parameters.Add("@Week_Sunday", OleDbType.Char).Value = WeekData(6)

            ' Using disposes cn when the block ends, even if Open or ExecuteNonQuery throws. The
            ' Close inside the block is reached only on success.
            Using cn
                com.Connection.Open()
                com.ExecuteNonQuery()
                com.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    'Update record in ATT_WeekTable
    Public Shared Function Update( _
    ByVal WeekID As Integer, _
    ByVal WorkID As Integer, _
    ByVal WeekData As String() _
   ) As Boolean

        Try
            'Build the update statement
            Dim strSQL As New Text.StringBuilder()
            strSQL.Append("UPDATE ATT_WeekTable SET Work_ID = @Work_ID,")
            strSQL.Append("Week_Monday = @Week_Monday,")
            strSQL.Append("Week_Tuesday = @Week_Tuesday,")
            strSQL.Append("Week_Wendesday = @Week_Wendesday,")
            strSQL.Append("Week_Thursday = @Week_Thursday,")
            strSQL.Append("Week_Friday = @Week_Friday,")
            strSQL.Append("Week_Saturday = @Week_Saturday,")
            strSQL.Append("Week_Sunday = @Week_Sunday ")
            ' Week_ID is appended as text after the eight markers. An update to a Week_ID that
            ' does not exist changes nothing and still returns True.
            strSQL.Append("WHERE Week_ID = " + CStr(WeekID))

            Dim cn As New OleDb.OleDbConnection(App_strConnection)
            Dim com As New OleDb.OleDbCommand(strSQL.ToString(), cn)

            ' Work_ID is bound first because it is the first column in the SET list. The day
            ' values follow in the same order as in AddNew.
            com.Parameters.Add("@Work_ID", OleDbType.Integer).Value = WorkID
            com.Parameters.Add("@Week_Monday", OleDbType.Char).Value = WeekData(0)
            com.Parameters.Add("@Week_Tuesday", OleDbType.Char).Value = WeekData(1)
            com.Parameters.Add("@Week_Wendesday", OleDbType.Char).Value = WeekData(2)
            com.Parameters.Add("@Week_Thursday", OleDbType.Char).Value = WeekData(3)
            com.Parameters.Add("@Week_Friday", OleDbType.Char).Value = WeekData(4)
            com.Parameters.Add("@Week_Saturday", OleDbType.Char).Value = WeekData(5)
            com.Parameters.Add("@Week_Sunday", OleDbType.Char).Value = WeekData(6)

            Using cn
                com.Connection.Open()
                com.ExecuteNonQuery()
                com.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    'Delete record in ATT_WeekTable
    Public Shared Function Delete(ByVal WeekID As Integer) As Boolean
        Try
            'Build the delete statement
            Dim strSQL As New Text.StringBuilder()
            ' A missing Week_ID deletes nothing and the call still returns True.
            strSQL.Append("DELETE FROM ATT_WeekTable WHERE Week_ID = " + CStr(WeekID))

            Dim cn As New OleDb.OleDbConnection(App_strConnection)
            Dim com As New OleDb.OleDbCommand(strSQL.ToString(), cn)

            Using cn
                com.Connection.Open()
                com.ExecuteNonQuery()
                com.Connection.Close()
            End Using

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
End Namespace
