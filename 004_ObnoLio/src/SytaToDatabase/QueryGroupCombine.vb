' Renames a device group combination and stores its group list, packed into one string, in the
' Device_GroupCombination row that matches a given Combine_ID. The method returns True after the
' update runs and False on any exception.
Imports System.Data.OleDb
Imports System.Text
Namespace SytaToDatabase
Public Class QueryGroupCombine
    Public Shared Function Update(ByVal Combineid As Integer, ByVal CombineName As String, ByVal CombineArrGroup As Integer()) As Boolean
        Try
            Dim CombineGroup As String = ""
            Dim strSQL As System.Text.StringBuilder
            ' Only indexes 0 to 4 are read, so later elements are ignored. A shorter array throws,
            ' and the Catch turns that into False. Values are joined with no separator; for
            ' example, {1,0,2,0,3} becomes "10203".
            For intCount As Integer = 0 To 4
                CombineGroup = CombineGroup & CombineArrGroup(intCount)
            Next
            strSQL = New System.Text.StringBuilder
            strSQL.Append("UPDATE Device_GroupCombination SET Combine_Name=?,Combine_Group=?")

            strSQL.Append(" WHERE Combine_ID =" & Combineid)
            Using cn As New OleDbConnection(App_strConnection)
            Dim cm As New OleDbCommand(strSQL.ToString, cn)
            cm.Parameters.Add("@Combine_Name", OleDbType.Char).Value = CombineName
            cm.Parameters.Add("@Combine_Group", OleDbType.Char).Value = CombineGroup
            cm.Connection.Open()
            cm.ExecuteNonQuery()
            cm.Connection.Close()
            End Using

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
End Class
End Namespace
