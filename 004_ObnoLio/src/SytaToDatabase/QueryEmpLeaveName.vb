' Maintains the ALL_LeaveName table of leave names through insert, update and delete calls. Each
' name has a caller-chosen Leave_ID and a Boolean Leave_IncDec flag. Each method keeps its
' connection in a Using block, so the connection is disposed both on the Return inside it and on
' an exception. Every failure comes back as False.
Imports System.Text
Imports System.Data.OleDb

Namespace SytaToDatabase
Public Class QueryEmpLeaveName

    Public Shared Function AddNew(ByVal Lid As Integer, ByVal Lname As String, ByVal DecIncFlag As Boolean) As Boolean
        Try
            Dim Str As New StringBuilder
            ' Positional placeholders: the id, the name, then the flag, the same order as the Add
            ' calls.
            Str.Append("INSERT INTO ALL_LeaveName(Leave_ID,Leave_Name,Leave_IncDec) VALUES (?,?,?)")
            Using Conn As New OleDbConnection(App_strConnection)
            Dim Cmd As New OleDbCommand(Str.ToString, Conn)
            Cmd.Parameters.Add("@Leave_ID", Data.OleDb.OleDbType.Integer).Value = Lid
            Cmd.Parameters.Add("@Leave_Name", Data.OleDb.OleDbType.Char).Value = Lname
            Cmd.Parameters.Add("@Leave_IncDec", Data.OleDb.OleDbType.Boolean).Value = DecIncFlag
            Cmd.Connection.Open()
            Cmd.ExecuteNonQuery()
            Cmd.Connection.Close()
            Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Renames a leave and resets its flag for the given Leave_ID. The id itself cannot change
    ''' here, and an id with no row still yields True.
    ''' </summary>
    Public Shared Function Update(ByVal Lid As Integer, ByVal Lname As String, ByVal DecIncFlag As Boolean) As Boolean
        Try
            Dim Str As New StringBuilder
            Str.Append("UPDATE ALL_LeaveName SET Leave_Name=?,Leave_IncDec=?")
            Str.Append(" WHERE Leave_ID =" & Lid)
            Using Conn As New OleDbConnection(App_strConnection)
            Dim Cmd As New OleDbCommand(Str.ToString, Conn)
            Cmd.Parameters.Add("@Leave_Name", Data.OleDb.OleDbType.Char).Value = Lname
            Cmd.Parameters.Add("@Leave_IncDec", Data.OleDb.OleDbType.Boolean).Value = DecIncFlag
            Cmd.Connection.Open()
            Cmd.ExecuteNonQuery()
            Cmd.Connection.Close()
            Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes the name row only. This method issues no delete against ALL_EmployeeLeave rows that
    ''' carry the same id in Leave_NameID.
    ''' </summary>
    Public Shared Function Delete(ByVal LV_ID As Integer) As Boolean
        Try
            Dim Cmd As OleDbCommand
            Dim Conn As OleDbConnection
            Dim Str As String = "DELETE FROM ALL_LeaveName WHERE Leave_ID =" & LV_ID
            Conn = New OleDbConnection(App_strConnection)
            Using Conn
            Cmd = New OleDbCommand(Str, Conn)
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
