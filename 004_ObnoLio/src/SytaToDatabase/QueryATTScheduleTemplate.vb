' Writes rows of the ATT_ScheduleTemplate table through OLE DB, where each row holds a day-id
' string for one work id and date. Each shared method opens its own connection from
' App_strConnection, runs one non-query command and closes it. The methods share nothing except
' that connection string and the Var_ComCultureInfo culture used to format dates. Any exception is
' caught and returned as False, and True means only that nothing threw, not that a row changed.
Imports System.Text
Imports System.Data.OleDb

Namespace SytaToDatabase
Public Class QueryATTScheduleTemplate

    ''' <summary>
    ''' Inserts one template row. OLE DB binds parameters by position, not by the @ names in the
    ''' text, so the three Add calls must keep the column order of the VALUES list.
    ''' </summary>
    Public Shared Function AddNew(ByVal WorkID As Integer, ByVal SchDate As Date, _
    ByVal SchDayIDstr As String) As Boolean
        Try
            Dim Str As New StringBuilder
            Str.Append("INSERT INTO ATT_ScheduleTemplate(Schedule_WorkID,Schedule_Date,Schedule_DayIDstr)")
            Str.Append(" VALUES (@Schedule_WorkID,@Schedule_Date,@Schedule_DayIDstr)")
            Using Conn As New OleDbConnection(App_strConnection)
                Dim Cmd As New OleDbCommand(Str.ToString, Conn)
                Cmd.Parameters.Add("@Schedule_WorkID", Data.OleDb.OleDbType.Integer).Value = WorkID
                Cmd.Parameters.Add("@Schedule_Date", Data.OleDb.OleDbType.Date).Value = SchDate
                Cmd.Parameters.Add("@Schedule_DayIDstr", Data.OleDb.OleDbType.Char).Value = SchDayIDstr
                Cmd.Connection.Open()
                Cmd.ExecuteNonQuery()
                Cmd.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Function Update(ByVal SchWorkID As Integer, ByVal SchDate As Date, _
    ByVal SchDayIDstr As String) As Boolean
        Try
            Dim Str As New StringBuilder
            Str.Append("UPDATE ATT_ScheduleTemplate SET Schedule_DayIDstr = @Schedule_DayIDstr ")
            ' Only the day-id string is a parameter, and the date is written into the SQL text.
            ' For 7 March 2015 the clause reads CDate('2015/03/07') when the culture's date
            ' separator is "/", because "/" in the format takes that culture's separator. Any time
            ' of day in SchDate is dropped.
            Str.Append("WHERE Schedule_Date =  CDate('" + SchDate.ToString("yyyy/MM/dd", Var_ComCultureInfo) + _
            "') AND Schedule_WorkID =" & SchWorkID)
            Using Conn As New OleDbConnection(App_strConnection)
                Dim Cmd As New OleDbCommand(Str.ToString(), Conn)
                Cmd.Parameters.Add("@Schedule_DayIDstr", Data.OleDb.OleDbType.Char).Value = SchDayIDstr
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
    ''' Removes every template row of the given date for all work ids, formatting the date the same
    ''' way as Update.
    ''' </summary>
    Public Shared Function Delete(ByVal SchDate As Date) As Boolean
        Try
            Dim Cmd As OleDbCommand
            Dim Conn As OleDbConnection
            Dim Str As String = "DELETE FROM ATT_ScheduleTemplate WHERE " & _
            "Schedule_Date = CDate('" & SchDate.ToString("yyyy/MM/dd", Var_ComCultureInfo) & "')"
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
