' Stores per-employee, per-device time-zone settings in ALL_EmployeeTimezone. Each row carries an
' employee id, a device id, a group number and a time-zone string. AddNew creates rows, and
' UpdateGroup and UpdateTimezone each change one field of a row found by its EmpTz_id. Rows are
' removed in bulk, either for a device or for an employee. Every method wraps its connection in
' Using and returns from inside it, so the connection is disposed on the way out, and any
' exception becomes False.
Imports System.Text
Imports System.Data.OleDb

Namespace SytaToDatabase
Public Class QueryEmpTimeZone

    Public Shared Function AddNew(ByVal EmpId As Integer, ByVal DeviceID As Integer, _
    ByVal Group As Integer, ByVal TzString As String) As Boolean
        Try
            Dim Str As New StringBuilder
            ' The four ? placeholders are filled in the order of the Add calls below: employee,
            ' device, group, time-zone string. No check is made for an existing row with the same
            ' employee and device.
            Str.Append("INSERT INTO ALL_EmployeeTimezone(EmpTz_Emp,EmpTz_DeviceID,EmpTz_Group,EmpTz_TZstr) VALUES (?,?,?,?)")
            Dim Conn As New OleDbConnection(App_strConnection)
            Using Conn
                Dim Cmd As New OleDbCommand(Str.ToString, Conn)
                Cmd.Parameters.Add("@EmpTz_Emp", Data.OleDb.OleDbType.Integer).Value = EmpId
                Cmd.Parameters.Add("@EmpTz_DeviceID", Data.OleDb.OleDbType.Integer).Value = DeviceID
                Cmd.Parameters.Add("@EmpTz_Group", Data.OleDb.OleDbType.Integer).Value = Group
                Cmd.Parameters.Add("@EmpTz_TZstr", Data.OleDb.OleDbType.Char).Value = TzString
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
    ''' Changes only the group of the single row with this EmpTz_id and leaves its time-zone string
    ''' as it is.
    ''' </summary>
    Public Shared Function UpdateGroup(ByVal EmpTzId As Integer, ByVal Group As Integer) As Boolean
        Try
            Dim Str As New StringBuilder
            Str.Append("UPDATE ALL_EmployeeTimezone SET EmpTz_Group=?")
            Str.Append(" WHERE EmpTz_id =" & EmpTzId)
            Dim Conn As New OleDbConnection(App_strConnection)
            Using Conn
                Dim Cmd As New OleDbCommand(Str.ToString, Conn)
                Cmd.Parameters.Add("@EmpTz_Group", Data.OleDb.OleDbType.Integer).Value = Group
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
    ''' Replaces the time-zone string of one row, passed as a Char parameter, and leaves its group
    ''' unchanged.
    ''' </summary>
    Public Shared Function UpdateTimezone(ByVal EmpTzId As Integer, ByVal TzString As String) As Boolean
        Try
            Dim Str As New StringBuilder
            Str.Append("UPDATE ALL_EmployeeTimezone SET EmpTz_TZstr=?")
            Str.Append(" WHERE EmpTz_id =" & EmpTzId)
            Dim Conn As New OleDbConnection(App_strConnection)
            Using Conn
                Dim Cmd As New OleDbCommand(Str.ToString, Conn)
                Cmd.Parameters.Add("@EmpTz_TZstr", Data.OleDb.OleDbType.Char).Value = TzString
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
    ''' Removes the rows of all employees for this device. A device with no rows still gives True.
    ''' </summary>
    Public Shared Function DeleteByDeviceID(ByVal DeviceId As Integer) As Boolean
        Try
            Dim Cmd As OleDbCommand
            Dim Conn As OleDbConnection
            Dim Str As String = "DELETE FROM ALL_EmployeeTimezone WHERE EmpTz_DeviceID =" & DeviceId
            Conn = New OleDbConnection(App_strConnection)
            Using Conn
                Cmd = New OleDbCommand(Str, Conn)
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
    ''' Removes the employee's rows on every device at once.
    ''' </summary>
    Public Shared Function DeleteByEmpID(ByVal EmpId As Integer) As Boolean
        Try
            Dim Cmd As OleDbCommand
            Dim Conn As OleDbConnection
            Dim Str As String = "DELETE FROM ALL_EmployeeTimezone WHERE EmpTz_Emp =" & EmpId
            Conn = New OleDbConnection(App_strConnection)
            Using Conn
                Cmd = New OleDbCommand(Str, Conn)
                Cmd.Connection.Open()
                Cmd.ExecuteNonQuery()
                Cmd.Connection.Close()
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
End Namespace
