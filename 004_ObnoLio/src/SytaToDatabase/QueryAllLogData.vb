Imports System.Text
Imports System.Data.OleDb

Namespace SytaToDatabase
''' <summary>
''' Appends entries to ALL_LogData and deletes them by date range.
''' </summary>
Public Class QueryAllLogData

    ''' <summary>
    ''' Records one entry stamped with the current local time from Now rather than a caller-supplied
    ''' date, and returns False on any exception.
    ''' </summary>
    Public Shared Function AddNewSoftlog(ByVal Log_User As String, ByVal Log_Action As Integer, ByVal Log_ActionExp As String) As Boolean
        Try
            Dim strCmd As String = "INSERT INTO ALL_LogData(log_User,log_Date,log_Action,Log_Action_Expand) "
            ' The @ names in the SQL text are not matched by name. OleDb fills them in the order
            ' of the Add calls, so those calls must follow the VALUES list.
            strCmd &= "VALUES (@log_User,@log_Date,@log_Action,@log_Actio_Expand)"

            Dim Condb As New OleDbConnection(App_strConnection)
            Dim cmd As New OleDbCommand(strCmd, Condb)

            cmd.Parameters.Add("@log_User", OleDbType.Char).Value = Log_User
            cmd.Parameters.Add("@log_Date", OleDbType.Date).Value = Now
            cmd.Parameters.Add("@log_Action", OleDbType.Integer).Value = Log_Action
            cmd.Parameters.Add("@log_Actio_Expand", OleDbType.Char).Value = Log_ActionExp

            cmd.Connection.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Function Deletelog(ByVal dateSt As Date, ByVal dateSp As Date) As Boolean
        Try
            Dim DeleteCmd As OleDbCommand
            Dim mystringBuild As New StringBuilder

            mystringBuild.Append("DELETE FROM ALL_LogData")
            ' Dates are written as yyyy/MM/dd text using Var_ComCultureInfo and parsed back by
            ' CDate in the database. The range covers whole days: with dateSt on the 3rd and
            ' dateSp on the 5th, rows from the 3rd at 00:00:00 through the 5th at 23:59:59 are
            ' removed, and the time parts of both arguments are ignored.
            mystringBuild.Append(" WHERE Log_Date Between Cdate('" + dateSt.ToString("yyyy/MM/dd", Var_ComCultureInfo) + " 00:00:00')")
            mystringBuild.Append(" And Cdate('" + dateSp.ToString("yyyy/MM/dd", Var_ComCultureInfo) + " 23:59:59')")

            Dim DeleteCon As New OleDbConnection(App_strConnection)
            DeleteCmd = New OleDbCommand(mystringBuild.ToString(), DeleteCon)
            DeleteCmd.Connection.Open()
            Try
                DeleteCmd.ExecuteNonQuery()
            Finally
                DeleteCmd.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
End Namespace
