' Inserts, updates and deletes rows of ATT_DayTable through OleDb, one static function per
' operation and no state kept between calls. Each call opens its own connection from
' App_strConnection, runs one statement and disposes the connection. It returns True if the
' statement ran and False on any exception. The eight day times and the Day_Function value arrive
' packed in one integer array, and the two colours are reduced to RGB integers before storage.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb

Namespace SytaToDatabase
''' <summary>
''' Every member is Shared and builds its own connection and command, so the functions can be called
''' in any order and share nothing but the connection string.
''' </summary>
Public Class QueryATTDayTable

    'Add new record to ATT_DayTable
    Public Shared Function AddNew( _
     ByVal Day_Name As String, _
     ByVal TimeTable() As Integer, _
     ByVal DayForeColor As Color, _
     ByVal DayBackColor As Color, _
     ByVal AutoShiftString As String, _
     ByVal AutoMinute As Integer _
 ) As Boolean

        ' Any exception lands in the outer Catch and comes back as False with the exception itself
        ' dropped. This includes a TimeTable shorter than nine elements, a failed open and a
        ' rejected statement.
        Try
            'Build the insert statement
            Dim strSQL As New Text.StringBuilder()
            strSQL.Append("INSERT INTO ATT_DayTable(Day_Name,Day_Time1,")
            strSQL.Append("Day_Time2,Day_Time3,Day_Time4,Day_Time5,Day_Time6,Day_Time7,Day_Time8,Day_ForeColor,Day_BackColor,Day_Function,Day_AutoShift,Day_MinuteShift)")
            ' The fourteen ? markers are filled strictly by position, so the Parameters.Add calls
            ' below must keep the same order as this column list. The names passed to Add are
            ' never matched against the SQL.
            strSQL.Append(" VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?)")

            Dim cn As New OleDb.OleDbConnection(App_strConnection)
            Dim com As New OleDb.OleDbCommand(strSQL.ToString(), cn)

            com.Parameters.Add("@Day_Name", OleDbType.Char).Value = Day_Name
            ' TimeTable needs at least nine elements. Indices 0 to 7 fill Day_Time1 to Day_Time8,
            ' and index 8 fills Day_Function further down.
            com.Parameters.Add("@Day_Time1", OleDbType.Integer).Value = TimeTable(0)
            com.Parameters.Add("@Day_Time2", OleDbType.Integer).Value = TimeTable(1)
            com.Parameters.Add("@Day_Time3", OleDbType.Integer).Value = TimeTable(2)
            com.Parameters.Add("@Day_Time4", OleDbType.Integer).Value = TimeTable(3)
            com.Parameters.Add("@Day_Time5", OleDbType.Integer).Value = TimeTable(4)
            com.Parameters.Add("@Day_Time6", OleDbType.Integer).Value = TimeTable(5)
            com.Parameters.Add("@Day_Time7", OleDbType.Integer).Value = TimeTable(6)
            com.Parameters.Add("@Day_Time8", OleDbType.Integer).Value = TimeTable(7)
            ' RGB packs the colour as R + G*256 + B*65536 and ignores alpha. For example, pure red
            ' (255,0,0) is stored as 255 and pure blue (0,0,255) as 16711680.
            com.Parameters.Add("@Day_ForeColor", OleDbType.Double).Value = RGB(DayForeColor.R, DayForeColor.G, DayForeColor.B)
            com.Parameters.Add("@Day_BackColor", OleDbType.Double).Value = RGB(DayBackColor.R, DayBackColor.G, DayBackColor.B)
            ' Day_Function takes the ninth slot of TimeTable rather than a parameter of its own.
            ' It is bound here because its column comes after Day_BackColor.
            com.Parameters.Add("@Day_Function", OleDbType.Integer).Value = TimeTable(8)
            com.Parameters.Add("@Day_AutoShift", OleDbType.Char).Value = AutoShiftString
            com.Parameters.Add("@Day_MinuteShift", OleDbType.Integer).Value = AutoMinute

            Try
                com.Connection.Open()
                com.ExecuteNonQuery()
            Finally
                ' Disposing in Finally closes the connection whether Open or ExecuteNonQuery
                ' threw, and the exception still reaches the outer Catch.
                cn.Dispose()
            End Try
            ' True only means no exception occurred, because the row count from ExecuteNonQuery is
            ' not checked.
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    'Update record in ATT_DayTable
    Public Shared Function Update( _
        ByVal Day_ID As Integer, _
        ByVal Day_Name As String, _
        ByVal TimeTable() As Integer, _
        ByVal DayForeColor As Color, _
        ByVal DayBackColor As Color, _
        ByVal AutoShiftString As String, _
        ByVal AutoMinute As Integer _
      ) As Boolean

        Try
            'Build the update statement
            Dim strSQL As New Text.StringBuilder()
            strSQL.Append("UPDATE ATT_DayTable SET Day_Name = ?,")
            strSQL.Append("Day_Time1 = ?,")
            strSQL.Append("Day_Time2 = ?,")
            strSQL.Append("Day_Time3 = ?,")
            strSQL.Append("Day_Time4 = ?,")
            strSQL.Append("Day_Time5 = ?,")
            strSQL.Append("Day_Time6 = ?,")
            strSQL.Append("Day_Time7 = ?,")
            strSQL.Append("Day_Time8 = ?,")
            strSQL.Append("Day_ForeColor = ?,")
            strSQL.Append("Day_BackColor = ?,")
            strSQL.Append("Day_Function = ?,")
            strSQL.Append("Day_AutoShift = ?,")
            strSQL.Append("Day_MinuteShift = ? ")
            ' Day_ID is appended as text after the fourteen positional markers rather than bound.
            ' For Day_ID 7 the statement ends with "WHERE Day_ID = 7". An ID with no matching row
            ' changes nothing, yet the function still returns True.
            strSQL.Append("WHERE Day_ID = " + CStr(Day_ID))

            Dim cn As New OleDb.OleDbConnection(App_strConnection)
            Dim com As New OleDb.OleDbCommand(strSQL.ToString(), cn)

            ' The binding order, the TimeTable indices and the colour packing all match AddNew, so
            ' any change to one must be made in both.
            com.Parameters.Add("@Day_Name", OleDbType.Char).Value = Day_Name
            com.Parameters.Add("@Day_Time1", OleDbType.Integer).Value = TimeTable(0)
            com.Parameters.Add("@Day_Time2", OleDbType.Integer).Value = TimeTable(1)
            com.Parameters.Add("@Day_Time3", OleDbType.Integer).Value = TimeTable(2)
            com.Parameters.Add("@Day_Time4", OleDbType.Integer).Value = TimeTable(3)
            com.Parameters.Add("@Day_Time5", OleDbType.Integer).Value = TimeTable(4)
            com.Parameters.Add("@Day_Time6", OleDbType.Integer).Value = TimeTable(5)
            com.Parameters.Add("@Day_Time7", OleDbType.Integer).Value = TimeTable(6)
            com.Parameters.Add("@Day_Time8", OleDbType.Integer).Value = TimeTable(7)
            com.Parameters.Add("@Day_ForeColor", OleDbType.Double).Value = RGB(DayForeColor.R, DayForeColor.G, DayForeColor.B)
            com.Parameters.Add("@Day_BackColor", OleDbType.Double).Value = RGB(DayBackColor.R, DayBackColor.G, DayBackColor.B)
            com.Parameters.Add("@Day_Function", OleDbType.Integer).Value = TimeTable(8)
            com.Parameters.Add("@Day_AutoShift", OleDbType.Char).Value = AutoShiftString
            com.Parameters.Add("@Day_MinuteShift", OleDbType.Integer).Value = AutoMinute

            Try
                com.Connection.Open()
                com.ExecuteNonQuery()
            Finally
                cn.Dispose()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    'Delete record in ATT_DayTable
    Public Shared Function Delete(ByVal DayID As Integer) As Boolean
        Try
            'Build the delete statement
            Dim strSQL As New Text.StringBuilder()
            ' An ID with no matching row deletes nothing and the call still returns True.
            strSQL.Append("DELETE FROM ATT_DayTable WHERE Day_ID = " + CStr(DayID))

            Dim cn As New OleDb.OleDbConnection(App_strConnection)
            Dim com As New OleDb.OleDbCommand(strSQL.ToString(), cn)

            Try
                com.Connection.Open()
                com.ExecuteNonQuery()
            Finally
                cn.Dispose()
            End Try

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
End Namespace
