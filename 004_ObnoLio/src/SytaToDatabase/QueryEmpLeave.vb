' Inserts, updates and deletes employee leave records in ALL_EmployeeLeave through OLE DB. AddNew
' and Update take the leave dates and numbers as two arrays laid out as the comments inside them
' describe. An array shorter than that (under 4 dates or under 5 values) raises an index error,
' which the outer Try turns into False like any other failure. Each method opens a fresh
' connection, and an inner Try/Finally closes it whether the command succeeds or throws. Update
' and Delete find a record by Leave_ID, a column AddNew does not set.
Imports System.Text
Imports System.Data.OleDb

Namespace SytaToDatabase
Public Class QueryEmpLeave

    Public Shared Function AddNew(ByVal LV_EmpID As Integer, _
                                  ByVal LV_Date() As Date, _
                                  ByVal LV_Value() As Double) As Boolean
        'Leave_Date(0) >> Lv_DateStart 
        'Leave_Date(1) >> Lv_DateStop
        'Leave_Date(2) >> Lv_TimeStart
        'Leave_Date(3) >> Lv_TimeStop
        'Leave_Value(0) >> DayCount  
        'Leave_Value(1) >> HourCount /Day
        'Leave_Value(2) >> HourCount 
        'Leave_Value(3) >> Leave_Type  'Holiday et.
        'Leave_Value(4) >> Leave_Name  'Holiday et.
        Try
            Dim Str As New StringBuilder
            Str.Append("INSERT INTO ALL_EmployeeLeave(Leave_EmpID,Leave_DateStart,Leave_DateStop,")
            Str.Append("Leave_TimeStart,Leave_TimeStop,Leave_DayCount,Leave_HrDayCount,Leave_HrAllCount,")
            Str.Append("Leave_Type,Leave_NameID)")
            ' The ten ? placeholders are filled by position, so the Add calls below must keep the
            ' order of the column list. The @ names given to the parameters play no part in
            ' matching.
            Str.Append(" VALUES (?,?,?,?,?,?,?,?,?,?)")
            Dim Conn As New OleDbConnection(App_strConnection)
            Dim Cmd As New OleDbCommand(Str.ToString, Conn)
            Cmd.Parameters.Add("@Leave_EmpID", Data.OleDb.OleDbType.Integer).Value = LV_EmpID
            Cmd.Parameters.Add("@Leave_DateStart", Data.OleDb.OleDbType.Date).Value = LV_Date(0)
            Cmd.Parameters.Add("@Leave_DateStop", Data.OleDb.OleDbType.Date).Value = LV_Date(1)
            Cmd.Parameters.Add("@Leave_TimeStart", Data.OleDb.OleDbType.Date).Value = LV_Date(2)
            Cmd.Parameters.Add("@Leave_TimeStop", Data.OleDb.OleDbType.Date).Value = LV_Date(3)

            Cmd.Parameters.Add("@Leave_DayCount", Data.OleDb.OleDbType.Double).Value = LV_Value(0)
            Cmd.Parameters.Add("@Leave_HrDayCount", Data.OleDb.OleDbType.Double).Value = LV_Value(1)
            Cmd.Parameters.Add("@Leave_HrAllCount", Data.OleDb.OleDbType.Double).Value = LV_Value(2)
            ' Leave_Type and Leave_NameID are Integer parameters even though the caller passes
            ' them inside the Double array alongside the counts.
            Cmd.Parameters.Add("@Leave_Type", Data.OleDb.OleDbType.Integer).Value = LV_Value(3)
            Cmd.Parameters.Add("@Leave_NameID", Data.OleDb.OleDbType.Integer).Value = LV_Value(4)

            ' Open sits outside the inner Try, so a failed Open goes straight to the outer Catch
            ' with no connection to close.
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

    Public Shared Function Update(ByVal LV_ID As Integer, _
                              ByVal LV_Date() As Date, _
                              ByVal LV_Value() As Double) As Boolean
        'Leave_Date(0) >> Lv_DateStart 
        'Leave_Date(1) >> Lv_DateStop
        'Leave_Date(2) >> Lv_TimeStart
        'Leave_Date(3) >> Lv_TimeStop
        'Leave_Value(0) >> DayCount  
        'Leave_Value(1) >> HourCount /Day
        'Leave_Value(2) >> HourCount 
        'Leave_Value(3) >> Leave_Type  'Holiday et.
        'Leave_Value(4) >> Leave_Name  'Holiday et.
        Try
            Dim Str As New StringBuilder
            Str.Append("UPDATE ALL_EmployeeLeave SET Leave_DateStart=?,Leave_DateStop=?,")
            Str.Append("Leave_TimeStart=?,Leave_TimeStop=?,Leave_DayCount=?,Leave_HrDayCount=?,Leave_HrAllCount=?,")
            Str.Append("Leave_Type=?,Leave_NameID=?")
            ' The record is chosen by LV_ID written into the text, after the nine ? marks that the
            ' Add calls fill in order. Leave_EmpID is not in the SET list, so an update cannot
            ' move a leave to another employee.
            Str.Append(" WHERE Leave_ID =" & LV_ID)
            Dim Conn As New OleDbConnection(App_strConnection)
            Dim Cmd As New OleDbCommand(Str.ToString, Conn)
            Cmd.Parameters.Add("@Leave_DateStart", Data.OleDb.OleDbType.Date).Value = LV_Date(0)
            Cmd.Parameters.Add("@Leave_DateStop", Data.OleDb.OleDbType.Date).Value = LV_Date(1)
            Cmd.Parameters.Add("@Leave_TimeStart", Data.OleDb.OleDbType.Date).Value = LV_Date(2)
            Cmd.Parameters.Add("@Leave_TimeStop", Data.OleDb.OleDbType.Date).Value = LV_Date(3)

            Cmd.Parameters.Add("@Leave_DayCount", Data.OleDb.OleDbType.Double).Value = LV_Value(0)
            Cmd.Parameters.Add("@Leave_HrDayCount", Data.OleDb.OleDbType.Double).Value = LV_Value(1)
            Cmd.Parameters.Add("@Leave_HrAllCount", Data.OleDb.OleDbType.Double).Value = LV_Value(2)
            Cmd.Parameters.Add("@Leave_Type", Data.OleDb.OleDbType.Integer).Value = LV_Value(3)
            Cmd.Parameters.Add("@Leave_NameID", Data.OleDb.OleDbType.Integer).Value = LV_Value(4)

            Cmd.Connection.Open()
            Try
                Cmd.ExecuteNonQuery()
            Finally
                Cmd.Connection.Close()
            End Try
            ' True is returned even when no record has that Leave_ID, because the row count from
            ' ExecuteNonQuery is not checked.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Deletes the single record with this Leave_ID, or nothing if none matches, and still returns
    ''' True.
    ''' </summary>
    Public Shared Function Delete(ByVal LV_ID As Integer) As Boolean
        Try
            Dim Cmd As OleDbCommand
            Dim Conn As OleDbConnection
            Dim Str As String = "DELETE FROM ALL_EmployeeLeave WHERE Leave_ID =" & LV_ID
            Conn = New OleDbConnection(App_strConnection)
            Cmd = New OleDbCommand(Str, Conn)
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
