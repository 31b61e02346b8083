' Adds, updates and deletes rows of Device_TimeZone through OLE DB, and each call opens its own
' connection from App_strConnection for one statement. AddNew and Update take the row as a string
' array with a fixed layout: index 0 is the ID, index 1 the name, and indexes 2 to 8 Monday
' through Sunday. Colons are stripped from the name and each day text before storing. Every method
' returns False on any exception instead of raising it.
Imports System.Data.OleDb
Imports System.Text
Namespace SytaToDatabase
Public Class QueryTimeZone
    ''' <summary>
    ''' tzArrString needs at least nine elements. CInt on index 0 throws for text that is not a
    ''' number, and like a short array, this ends in False. The ID is supplied by the caller here,
    ''' not left out of the column list.
    ''' </summary>
    Public Shared Function AddNew(ByVal tzArrString As String()) As Boolean
        Try
            Dim strSQL As New System.Text.StringBuilder
            strSQL.Append("INSERT INTO Device_TimeZone(TZ_ID,TZ_Name,TZ_Monday,TZ_Tuesday,")
            strSQL.Append("TZ_Wendesday,TZ_Thursday,TZ_Friday,TZ_Saturday,TZ_Sunday")
            strSQL.Append(") VALUES (?,?,?,?,?,?,?,?,?)")
            Dim cn As New OleDbConnection(App_strConnection)
            Dim cm As New OleDbCommand(strSQL.ToString, cn)
            ' Parameters bind to the ? markers by position, so these nine must follow the column
            ' order above.
            cm.Parameters.Add("@TZ_ID", OleDbType.Integer).Value = CInt(tzArrString(0))
            ' Replace removes every colon, so "08:00" is stored as "0800". A Nothing element
            ' throws, and the method returns False.
            cm.Parameters.Add("@TZ_Name", OleDbType.Char).Value = tzArrString(1).Replace(":", "")
            cm.Parameters.Add("@TZ_Monday", OleDbType.Char).Value = tzArrString(2).Replace(":", "")
            cm.Parameters.Add("@TZ_Tuesday", OleDbType.Char).Value = tzArrString(3).Replace(":", "")
            cm.Parameters.Add("@TZ_Wendesday", OleDbType.Char).Value = tzArrString(4).Replace(":", "")
            cm.Parameters.Add("@TZ_Thursday", OleDbType.Char).Value = tzArrString(5).Replace(":", "")
            cm.Parameters.Add("@TZ_Friday", OleDbType.Char).Value = tzArrString(6).Replace(":", "")
            cm.Parameters.Add("@TZ_Saturday", OleDbType.Char).Value = tzArrString(7).Replace(":", "")
            cm.Parameters.Add("@TZ_Sunday", OleDbType.Char).Value = tzArrString(8).Replace(":", "")
            cm.Connection.Open()
            ' The inner Try/Finally closes the connection even when the statement fails, and the
            ' exception still reaches the outer Catch.
            Try
                cm.ExecuteNonQuery()
            Finally
                cm.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The row is chosen by Tzid, and tzArrString(0) is ignored. The array keeps the same layout as
    ''' for AddNew, but the TZ_ID column is never changed.
    ''' </summary>
    Public Shared Function Update(ByVal Tzid As Integer, ByVal tzArrString As String()) As Boolean
        Try
            Dim strSQL As New System.Text.StringBuilder

            'Các thông tin được update 
            strSQL.Append("UPDATE Device_TimeZone SET TZ_Name=?,TZ_Monday=?,TZ_Tuesday=?,")
            strSQL.Append("TZ_Wendesday=?,TZ_Thursday=?,TZ_Friday=?,TZ_Saturday=?,TZ_Sunday=?")
            strSQL.Append(" WHERE TZ_ID =" & Tzid)
            Dim cn As New OleDbConnection(App_strConnection)
            Dim cm As New OleDbCommand(strSQL.ToString, cn)

            ' Parameters start at index 1, matching the eight ? markers in the SET list; the
            ' integer in the WHERE clause is not a placeholder.
            cm.Parameters.Add("@TZ_Name", OleDbType.Char).Value = tzArrString(1).Replace(":", "")
            cm.Parameters.Add("@TZ_Monday", OleDbType.Char).Value = tzArrString(2).Replace(":", "")
            cm.Parameters.Add("@TZ_Tuesday", OleDbType.Char).Value = tzArrString(3).Replace(":", "")
            cm.Parameters.Add("@TZ_Wendesday", OleDbType.Char).Value = tzArrString(4).Replace(":", "")
            cm.Parameters.Add("@TZ_Thursday", OleDbType.Char).Value = tzArrString(5).Replace(":", "")
            cm.Parameters.Add("@TZ_Friday", OleDbType.Char).Value = tzArrString(6).Replace(":", "")
            cm.Parameters.Add("@TZ_Saturday", OleDbType.Char).Value = tzArrString(7).Replace(":", "")
            cm.Parameters.Add("@TZ_Sunday", OleDbType.Char).Value = tzArrString(8).Replace(":", "")
            cm.Connection.Open()
            Try
                cm.ExecuteNonQuery()
            Finally
                cm.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Shared Function Delete(ByVal TzID As Integer) As Boolean
        Try
            Dim strSQL As String
            ' An ID that matches no row deletes nothing, and the method still returns True.
            strSQL = "DELETE FROM Device_TimeZone WHERE TZ_ID =" & TzID
            Dim cn As New OleDbConnection(App_strConnection)
            Dim cm As New OleDbCommand(strSQL, cn)
            cm.Connection.Open()
            Try
                cm.ExecuteNonQuery()
            Finally
                cm.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
End Namespace
