Imports System.Data.OleDb
Imports System.Text

Namespace SytaToDatabase

''' <summary>
''' Attendance log rows of ATT_InOut: one row per punch, keyed to the employee by Emp_SN in Emp_ID.
''' The callers look for an existing punch before they add one. Every method returns False on any
''' exception and True otherwise.
''' </summary>
Public Class QueryATTInOut

    ''' <summary>
    ''' AdminEvent names where the punch came from ("Cable", "USB Drive", "TextFile", "User", ...).
    ''' </summary>
    Public Shared Function AddNew(ByVal EmpSN As String, ByVal InOutDate As Date, ByVal VerifyMode As Integer, _
                                  ByVal InOutMode As Integer, ByVal DeviceID As Integer, ByVal AdminEvent As String) As Boolean
        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("INSERT INTO ATT_InOut(Emp_ID,Emp_InOut,Emp_dwVerifyMode,Emp_dwInOutMode,Emp_Device,Emp_AdminEvent)")
            strSQL.Append(" VALUES (?,?,?,?,?,?)")

            Dim myConnection As New OleDbConnection(App_strConnection)
            Dim myCommand As New OleDbCommand(strSQL.ToString, myConnection)

            myCommand.Parameters.Add("@Emp_ID", OleDbType.Char).Value = EmpSN
            myCommand.Parameters.Add("@Emp_InOut", OleDbType.Date).Value = InOutDate
            myCommand.Parameters.Add("@Emp_dwVerifyMode", OleDbType.Integer).Value = VerifyMode
            myCommand.Parameters.Add("@Emp_dwInOutMode", OleDbType.Integer).Value = InOutMode
            myCommand.Parameters.Add("@Emp_Device", OleDbType.Integer).Value = DeviceID
            myCommand.Parameters.Add("@Emp_AdminEvent", OleDbType.Char).Value = AdminEvent

            myCommand.Connection.Open()
            Try
                myCommand.ExecuteNonQuery()
            Finally
                myCommand.Connection.Close()
            End Try

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes the employee's punches of one in/out mode from DateStart to DateStop, both included.
    ''' </summary>
    Public Shared Function Delete(ByVal EmpSN As String, ByVal DateStart As Date, ByVal DateStop As Date, ByVal InOutMode As Integer) As Boolean
        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("DELETE FROM ATT_InOut WHERE Emp_ID = ?")
            strSQL.Append(" AND Emp_InOut BETWEEN ? AND ? AND Emp_dwInOutMode = ?")

            Dim myConnection As New OleDbConnection(App_strConnection)
            Dim myCommand As New OleDbCommand(strSQL.ToString, myConnection)

            myCommand.Parameters.Add("@Emp_ID", OleDbType.Char).Value = EmpSN
            myCommand.Parameters.Add("@DateStart", OleDbType.Date).Value = DateStart
            myCommand.Parameters.Add("@DateStop", OleDbType.Date).Value = DateStop
            myCommand.Parameters.Add("@Emp_dwInOutMode", OleDbType.Integer).Value = InOutMode

            myCommand.Connection.Open()
            Try
                myCommand.ExecuteNonQuery()
            Finally
                myCommand.Connection.Close()
            End Try

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class

End Namespace
