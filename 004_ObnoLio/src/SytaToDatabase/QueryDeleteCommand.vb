Imports System.Data.OleDb

Namespace SytaToDatabase
''' <summary>
''' Deletes by one key field; returns the number of rows removed.
''' </summary>
Public Class QueryDeleteCommand
    Public Shared Function DeleteSingleField(ByVal TableName As String, ByVal FieldName As String, ByVal Value As Integer) As Integer
        Using Conn As New OleDbConnection(App_strConnection)
            Dim cmdDelete As New OleDbCommand("DELETE FROM " & TableName & " WHERE " & FieldName & " = @Value", Conn)
            cmdDelete.Parameters.Add("@Value", OleDbType.Integer).Value = Value
            Conn.Open()
            Return cmdDelete.ExecuteNonQuery()
        End Using
    End Function
End Class
End Namespace
