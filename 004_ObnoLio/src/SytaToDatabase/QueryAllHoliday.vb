' Inserts, updates and deletes rows of the ALL_Holiday table over OLE DB, one shared-method call
' per row. Each method opens its own connection from App_strConnection, runs a single statement
' and closes the connection again. It reports success as True and turns any exception into False,
' so callers never see the error itself.
Imports System.Data.OleDb
Imports System.Text

Namespace SytaToDatabase

Public Class QueryAllHoliday

    '新增节假日记录
    Public Shared Function AddNewHoliday(ByVal HolidayName As String, ByVal HolidayDate1 As Date, ByVal HolidayDate2 As Date) As Boolean
        Try
            Dim strSQL As String = "INSERT INTO ALL_Holiday(Holiday_Name,Holiday_DateBegin,Holiday_DateEnd,Holiday_Count) "
            ' Placeholders are bare ? marks, and OLE DB binds parameters by position. The four Add
            ' calls below must therefore stay in column order; the names given to them are only
            ' labels.
            strSQL &= "VALUES (?,?,?,?)"

            Dim myConnection As New OleDbConnection(App_strConnection)
            Dim myCommand As New OleDbCommand(strSQL, myConnection)

            myCommand.Parameters.Add("@Holiday_Name", OleDbType.Char).Value = HolidayName    '节假日名称
            myCommand.Parameters.Add("@Holiday_DateBegin", OleDbType.Date).Value = HolidayDate1    '开始日期
            myCommand.Parameters.Add("@Holiday_DateEnd", OleDbType.Date).Value = HolidayDate2    '结束日期
            ' Holiday_Count is always written as 1, here and in UpdateHoliday, whatever span the
            ' two dates cover.
            myCommand.Parameters.Add("@Holiday_Count", OleDbType.Integer).Value = 1    '计数

            myCommand.Connection.Open()
            ' The inner Finally closes the connection even when the statement throws. The
            ' exception then reaches the outer Catch and becomes False.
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

    '更新节假日记录
    Public Shared Function UpdateHoliday(ByVal HolidayID As Integer, ByVal HolidayName As String, ByVal HolidayDate1 As Date, ByVal HolidayDate2 As Date) As Boolean
        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("UPDATE ALL_Holiday SET Holiday_Name = ?,")
            strSQL.Append("Holiday_DateBegin = ?,")
            strSQL.Append("Holiday_DateEnd = ?,")
            strSQL.Append("Holiday_Count = ?")
            ' The ID is concatenated rather than bound; as an Integer it renders as digits, so 42
            ' gives WHERE Holiday_ID = 42. An ID matching no row still returns True, since the
            ' affected-row count is ignored.
            strSQL.Append(" WHERE Holiday_ID = " & HolidayID)

            Dim myConnection As New OleDbConnection(App_strConnection)
            Dim myCommand As New OleDbCommand(strSQL.ToString, myConnection)

            myCommand.Parameters.Add("@Holiday_Name", OleDbType.Char).Value = HolidayName    '节假日名称
            myCommand.Parameters.Add("@Holiday_DateBegin", OleDbType.Date).Value = HolidayDate1    '开始日期
            myCommand.Parameters.Add("@Holiday_DateEnd", OleDbType.Date).Value = HolidayDate2    '结束日期
            myCommand.Parameters.Add("@Holiday_Count", OleDbType.Integer).Value = 1    '计数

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

    '删除节假日记录
    Public Shared Function DeleteHoliday(ByVal Holidayid As Integer) As Boolean
        Try
            Dim strSQL As String = "DELETE FROM ALL_Holiday WHERE Holiday_ID = " & Holidayid
            Dim myConnection As New OleDbConnection(App_strConnection)
            Dim myCommand As New OleDbCommand(strSQL, myConnection)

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
