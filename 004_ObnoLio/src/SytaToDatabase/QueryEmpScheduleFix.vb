' Maintains fixed work assignments in ALL_EmployeeWorkTableFix, pairing an employee id with a work
' id. AddNew inserts a pair, while Update and Delete find rows by employee id alone, so they act
' on every row of that employee. Each call opens and closes its own connection and reports any
' exception as False.
Imports System.Text
Imports System.Data.OleDb

Namespace SytaToDatabase
Public Class QueryEmpScheduleFix

    Public Shared Function AddNew(ByVal EmpID As Integer, ByVal WorkID As Integer) As Boolean
        Try
            Dim Str As New StringBuilder
            Str.Append("INSERT INTO ALL_EmployeeWorkTableFix(EmpWork_EmpID,EmpWork_WorkID)")
            ' The @ names are bound by position: the employee id first, then the work id, matching
            ' the order of the two Add calls.
            Str.Append(" VALUES (@EmpWork_EmpID,@EmpWork_WorkID)")
            Using Conn As New OleDbConnection(App_strConnection)
            Dim Cmd As New OleDbCommand(Str.ToString, Conn)
            Cmd.Parameters.Add("@EmpWork_EmpID", Data.OleDb.OleDbType.Integer).Value = EmpID
            Cmd.Parameters.Add("@EmpWork_WorkID", Data.OleDb.OleDbType.Integer).Value = WorkID
            Cmd.Connection.Open()
            Cmd.ExecuteNonQuery()
            Cmd.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Function Update(ByVal EmpID As Integer, ByVal WorkID As Integer) As Boolean
        Try
            Dim Str As New StringBuilder
            Str.Append("UPDATE ALL_EmployeeWorkTableFix SET EmpWork_WorkID = @EmpWork_WorkID ")
            ' The employee id is concatenated as a number. If no row exists for it, nothing
            ' changes and the method still returns True, so it never creates a missing assignment.
            Str.Append("WHERE EmpWork_EmpID =" & EmpID)
            Using Conn As New OleDbConnection(App_strConnection)
            Dim Cmd As New OleDbCommand(Str.ToString(), Conn)
            Cmd.Parameters.Add("@EmpWork_WorkID", Data.OleDb.OleDbType.Integer).Value = WorkID
            Cmd.Connection.Open()
            Cmd.ExecuteNonQuery()
            Cmd.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clears every fixed assignment of the employee in one statement.
    ''' </summary>
    Public Shared Function Delete(ByVal EmpID As Integer) As Boolean
        Try
            Dim Cmd As OleDbCommand
            Dim Conn As OleDbConnection
            Dim Str As String = "DELETE FROM ALL_EmployeeWorkTableFix WHERE EmpWork_EmpID =" & EmpID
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
