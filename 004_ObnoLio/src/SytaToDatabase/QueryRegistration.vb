' Sets the activation value of one ALL_Registration row, found by its string Reg_id. Both values
' are positional parameters: Reg_Name fills Reg_Activate and Reg_ID fills the WHERE test,
' following the order of the two Add calls. Any exception gives False.
Imports System.Text
Imports System.Data.OleDb

Namespace SytaToDatabase
Public Class QueryRegistration

    Public Shared Function Update(ByVal Reg_ID As String, ByVal Reg_Name As String) As Boolean
        Try
            Dim Str As New StringBuilder
            Str.Append("UPDATE ALL_Registration SET Reg_Activate=?")
            Str.Append("WHERE Reg_id =?")
            Using Conn As New OleDbConnection(App_strConnection)
            Dim Cmd As New OleDbCommand(Str.ToString, Conn)
            Cmd.Parameters.Add("@Reg_Activate", Data.OleDb.OleDbType.Char).Value = Reg_Name
            Cmd.Parameters.Add("@Reg_id", Data.OleDb.OleDbType.Char).Value = Reg_ID
            Cmd.Connection.Open()
            Cmd.ExecuteNonQuery()
            Cmd.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
End Namespace
