Imports System.Text
Imports System.Data.OleDb

Namespace SytaToDatabase
''' <summary>
''' Day overrides of an employee's schedule in ALL_EmployeeWorkTableVar: one row per employee and
''' date, holding "W" or "H" followed by the Day_ID ("U0" for none).
''' </summary>
Public Class QueryEmpScheduleVar

    ''' <summary>
    ''' Nothing here checks for an existing override on the same employee and date; whether a second
    ''' insert fails or duplicates the row depends on the table's keys.
    ''' </summary>
    Public Shared Function AddNew(ByVal EmpID As Integer, ByVal WorkDate As Date, ByVal DayIDstr As String) As Boolean
        Try
            Dim Str As New StringBuilder
            Str.Append("INSERT INTO ALL_EmployeeWorkTableVar(EmpWork_EmpID,EmpWork_Date,EmpWork_DayIDstr)")
            ' The three placeholders are filled by position, in the order of the Parameters.Add
            ' calls below.
            Str.Append(" VALUES (?,?,?)")
            Dim Conn As New OleDbConnection(App_strConnection)
            Dim Cmd As New OleDbCommand(Str.ToString, Conn)
            Cmd.Parameters.Add("@EmpWork_EmpID", Data.OleDb.OleDbType.Integer).Value = EmpID
            ' The whole DateTime, time of day included, is stored; Update and Delete compare with
            ' =, so they find this row only when given the same time of day.
            Cmd.Parameters.Add("@EmpWork_Date", Data.OleDb.OleDbType.Date).Value = WorkDate
            Cmd.Parameters.Add("@EmpWork_DayIDstr", Data.OleDb.OleDbType.Char).Value = DayIDstr
            Cmd.Connection.Open()
            Try
                Cmd.ExecuteNonQuery()
            Finally
                Cmd.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Changes the override of that employee and date. Returns True even when there is none.
    ''' </summary>
    Public Shared Function Update(ByVal EmpID As Integer, ByVal WorkDate As Date, ByVal DayIDstr As String) As Boolean
        Try
            Dim Str As New StringBuilder
            Str.Append("UPDATE ALL_EmployeeWorkTableVar SET EmpWork_DayIDstr = ?")
            ' DayIDstr is bound first because its placeholder precedes the two in WHERE; swapping
            ' the Add calls would pair values with the wrong columns.
            Str.Append(" WHERE EmpWork_EmpID = ? AND EmpWork_Date = ?")
            Dim Conn As New OleDbConnection(App_strConnection)
            Dim Cmd As New OleDbCommand(Str.ToString, Conn)
            Cmd.Parameters.Add("@EmpWork_DayIDstr", Data.OleDb.OleDbType.Char).Value = DayIDstr
            Cmd.Parameters.Add("@EmpWork_EmpID", Data.OleDb.OleDbType.Integer).Value = EmpID
            Cmd.Parameters.Add("@EmpWork_Date", Data.OleDb.OleDbType.Date).Value = WorkDate
            Cmd.Connection.Open()
            Try
                ' The row count is ignored, which is why no matching row still yields True.
                Cmd.ExecuteNonQuery()
            Finally
                Cmd.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes the override for that employee and date, matching the date by exact equality as
    ''' Update does; True is returned whether or not a row existed.
    ''' </summary>
    Public Shared Function Delete(ByVal EmpID As Integer, ByVal WorkDate As Date) As Boolean
        Try
            Dim Conn As New OleDbConnection(App_strConnection)
            Dim Cmd As New OleDbCommand("DELETE FROM ALL_EmployeeWorkTableVar WHERE EmpWork_EmpID = ? AND EmpWork_Date = ?", Conn)
            Cmd.Parameters.Add("@EmpWork_EmpID", Data.OleDb.OleDbType.Integer).Value = EmpID
            Cmd.Parameters.Add("@EmpWork_Date", Data.OleDb.OleDbType.Date).Value = WorkDate
            ' The connection is opened only after both parameters are bound; the inner Finally
            ' closes it even when the delete throws, and the outer Catch turns that into False.
            Cmd.Connection.Open()
            Try
                Cmd.ExecuteNonQuery()
            Finally
                Cmd.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
End Namespace
