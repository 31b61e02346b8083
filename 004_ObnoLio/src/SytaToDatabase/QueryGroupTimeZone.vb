Imports System.Data.OleDb
Imports System.Text
Namespace SytaToDatabase
Public Class QueryGroupTimeZone
    ''' <summary>
    ''' Stores the three time zone IDs of the group joined by ":", so {3,0,7} becomes "3:0:7". An
    ''' array with fewer than three entries throws, and the method returns False.
    ''' </summary>
    Public Shared Function Update(ByVal GzID As Integer, ByVal GzName As String, ByVal GzArrTz As Integer()) As Boolean
        Try
            Dim strSQL As New System.Text.StringBuilder
            strSQL.Append("UPDATE Device_GroupTimeZone SET Gz_Name=?,Gz_TzStr=?")
            strSQL.Append(" WHERE Gz_ID = ?")
            Dim cn As New OleDbConnection(App_strConnection)
            Dim cm As New OleDbCommand(strSQL.ToString, cn)
            cm.Parameters.Add("@Gz_Name", OleDbType.Char).Value = GzName
            cm.Parameters.Add("@Gz_TzStr", OleDbType.Char).Value = GzArrTz(0) & ":" & GzArrTz(1) & ":" & GzArrTz(2)
            cm.Parameters.Add("@Gz_ID", OleDbType.Integer).Value = GzID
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
