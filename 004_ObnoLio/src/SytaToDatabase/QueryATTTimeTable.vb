' Inserts, updates and deletes rows of ATT_TimeTable through OleDb, passing each of the twenty-one
' columns as its own argument. Strings are bound as Char, flags as Boolean, counts and minute
' values as Double and targets as Integer. Each function opens a connection from
' App_strConnection, runs a single statement and closes the connection in a Finally. It reports
' success as True and turns any exception into False. The functions share no state and can be
' called in any order.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb

Namespace SytaToDatabase
Public Class QueryATTTimeTable

    'Add new record to ATT_TimeTable
    Public Shared Function AddNew( _
    ByVal TA_NAME As String, _
    ByVal TA1 As String, _
    ByVal TA2 As String, _
    ByVal TA1_ON As String, _
    ByVal TA1_OFF As String, _
    ByVal TA2_ON As String, _
    ByVal TA2_OFF As String, _
    ByVal TA12_CIN As Boolean, _
    ByVal TA12_COUT As Boolean, _
    ByVal TA12_COUNT As Double, _
    ByVal TA12_COUNT_Day As Double, _
    ByVal TA12_TARGET As Integer, _
    ByVal TA12_TARGET_DF As Integer, _
    ByVal TA12_TARGET_H As Integer, _
    ByVal TA12_SPECIAL As Integer, _
    ByVal TA12_Break As Double, _
    ByVal TA12_Late As Double, _
    ByVal TA12_Early As Double, _
    ByVal TA12_UseIO As Boolean, _
    ByVal TA12_AddDay As Double, _
    ByVal TA12_Command As String _
    ) As Boolean

        ' Any failure, from opening the connection to executing the statement, is caught here and
        ' returned as False without the exception.
        Try
            'Build the insert statement
            Dim strSQL As New Text.StringBuilder()
            strSQL.Append("INSERT INTO ATT_TimeTable(TA_NAME,TA1,TA2,TA1_ON,")
            strSQL.Append("TA1_OFF,TA2_ON,TA2_OFF,TA12_CIN,")
            strSQL.Append("TA12_COUT,TA12_COUNT,TA12_COUNT_Day,TA12_TARGET,")
            ' TA12_TARGET_H is listed before TA12_TARGET_DF, which is the reverse of the
            ' function's own parameter order.
            strSQL.Append("TA12_TARGET_H,TA12_TARGET_DF,TA12_SPECIAL,TA12_Break,")
            strSQL.Append("TA12_Late,TA12_Early,TA12_UseIO,TA12_AddDay,TA12_Command) ")
            ' The markers are written as @names, but OleDbCommand fills them by position in the
            ' order of the Add calls. That order must therefore follow these markers one for one.
            strSQL.Append("VALUES (@TA_NAME,@TA1,@TA2,@TA1_ON,")
            strSQL.Append("@TA1_OFF,@TA2_ON,@TA2_OFF,@TA12_CIN,")
            strSQL.Append("@TA12_COUT,@TA12_COUNT,@TA12_COUNT_Day,@TA12_TARGET,")
            strSQL.Append("@TA12_TARGET_H,@TA12_TARGET_DF,@TA12_SPECIAL,@TA12_Break,")
            strSQL.Append("@TA12_Late,@TA12_Early,@TA12_UseIO,@TA12_AddDay,@TA12_Command) ")

            Dim cn As New OleDb.OleDbConnection(App_strConnection)
            Dim com As New OleDb.OleDbCommand(strSQL.ToString(), cn)

            com.Parameters.Add("@TA_NAME", OleDbType.Char).Value = TA_NAME
            com.Parameters.Add("@TA1", OleDbType.Char).Value = TA1
            com.Parameters.Add("@TA2", OleDbType.Char).Value = TA2
            com.Parameters.Add("@TA1_ON", OleDbType.Char).Value = TA1_ON
            com.Parameters.Add("@TA1_OFF", OleDbType.Char).Value = TA1_OFF
            com.Parameters.Add("@TA2_ON", OleDbType.Char).Value = TA2_ON
            com.Parameters.Add("@TA2_OFF", OleDbType.Char).Value = TA2_OFF
            ' The three flags TA12_CIN, TA12_COUT and TA12_UseIO are bound as Boolean, while the
            ' count, break, late, early and add-day values go in as Double.
            com.Parameters.Add("@TA12_CIN", OleDbType.Boolean).Value = TA12_CIN
            com.Parameters.Add("@TA12_COUT", OleDbType.Boolean).Value = TA12_COUT
            com.Parameters.Add("@TA12_COUNT", OleDbType.Double).Value = TA12_COUNT
            com.Parameters.Add("@TA12_COUNT_Day", OleDbType.Double).Value = TA12_COUNT_Day
            com.Parameters.Add("@TA12_TARGET", OleDbType.Integer).Value = TA12_TARGET
            ' TA12_TARGET_H is added before TA12_TARGET_DF to match the marker order. Swapping
            ' these two lines would store each value in the other's column without raising any
            ' error.
            com.Parameters.Add("@TA12_TARGET_H", OleDbType.Integer).Value = TA12_TARGET_H
            com.Parameters.Add("@TA12_TARGET_DF", OleDbType.Integer).Value = TA12_TARGET_DF
            com.Parameters.Add("@TA12_SPECIAL", OleDbType.Integer).Value = TA12_SPECIAL
            com.Parameters.Add("@TA12_Break", OleDbType.Double).Value = TA12_Break
            com.Parameters.Add("@TA12_Late", OleDbType.Double).Value = TA12_Late
            com.Parameters.Add("@TA12_Early", OleDbType.Double).Value = TA12_Early
            com.Parameters.Add("@TA12_UseIO", OleDbType.Boolean).Value = TA12_UseIO
            com.Parameters.Add("@TA12_AddDay", OleDbType.Double).Value = TA12_AddDay
            com.Parameters.Add("@TA12_Command", OleDbType.Char).Value = TA12_Command

            ' Open sits outside the inner Try, so a failed open goes straight to the outer Catch
            ' with nothing to close. Once the connection is open, the Finally closes it even if
            ' the statement fails.
            com.Connection.Open()
            Try
                com.ExecuteNonQuery()
            Finally
                com.Connection.Close()
            End Try
            ' True means the statement ran without an exception; the number of affected rows is
            ' not checked.
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    'Update record in ATT_TimeTable
    Public Shared Function Update( _
    ByVal TA_ID As Integer, _
    ByVal TA_NAME As String, _
    ByVal TA1 As String, _
    ByVal TA2 As String, _
    ByVal TA1_ON As String, _
    ByVal TA1_OFF As String, _
    ByVal TA2_ON As String, _
    ByVal TA2_OFF As String, _
    ByVal TA12_CIN As Boolean, _
    ByVal TA12_COUT As Boolean, _
    ByVal TA12_COUNT As Double, _
    ByVal TA12_COUNT_Day As Double, _
    ByVal TA12_TARGET As Integer, _
    ByVal TA12_TARGET_DF As Integer, _
    ByVal TA12_TARGET_H As Integer, _
    ByVal TA12_SPECIAL As Integer, _
    ByVal TA12_Break As Double, _
    ByVal TA12_Late As Double, _
    ByVal TA12_Early As Double, _
    ByVal TA12_UseIO As Boolean, _
    ByVal TA12_AddDay As Double, _
    ByVal TA12_Command As String _
   ) As Boolean

        Try
            'Build the update statement
            Dim strSQL As New Text.StringBuilder()
            ' The SET list keeps the same column order as AddNew, including TARGET_H before
            ' TARGET_DF, so the positional binding below lines up.
            strSQL.Append("UPDATE ATT_TimeTable SET TA_NAME=@TA_NAME,TA1=@TA1,TA2=@TA2,TA1_ON=@TA1_ON,")
            strSQL.Append("TA1_OFF=@TA1_OFF,TA2_ON=@TA2_ON,TA2_OFF=@TA2_OFF,TA12_CIN=@TA12_CIN,")
            strSQL.Append("TA12_COUT=@TA12_COUT,TA12_COUNT=@TA12_COUNT,TA12_COUNT_Day=@TA12_COUNT_Day,TA12_TARGET=@TA12_TARGET,")
            strSQL.Append("TA12_TARGET_H=@TA12_TARGET_H,TA12_TARGET_DF=@TA12_TARGET_DF,TA12_SPECIAL=@TA12_SPECIAL,TA12_Break=@TA12_Break,")
            strSQL.Append("TA12_Late=@TA12_Late,TA12_Early=@TA12_Early,TA12_UseIO=@TA12_UseIO,TA12_AddDay=@TA12_AddDay,TA12_Command=@TA12_Command")
            ' TA_ID is appended as literal text after all the markers. For TA_ID 12 the statement
            ' ends with " WHERE TA_ID = 12", and an ID matching no row still yields True.
            strSQL.Append(" WHERE TA_ID = " + CStr(TA_ID))

            Dim cn As New OleDb.OleDbConnection(App_strConnection)
            Dim com As New OleDb.OleDbCommand(strSQL.ToString(), cn)

            com.Parameters.Add("@TA_NAME", OleDbType.Char).Value = TA_NAME
            com.Parameters.Add("@TA1", OleDbType.Char).Value = TA1
            com.Parameters.Add("@TA2", OleDbType.Char).Value = TA2
            com.Parameters.Add("@TA1_ON", OleDbType.Char).Value = TA1_ON
            com.Parameters.Add("@TA1_OFF", OleDbType.Char).Value = TA1_OFF
            com.Parameters.Add("@TA2_ON", OleDbType.Char).Value = TA2_ON
            com.Parameters.Add("@TA2_OFF", OleDbType.Char).Value = TA2_OFF
            com.Parameters.Add("@TA12_CIN", OleDbType.Boolean).Value = TA12_CIN
            com.Parameters.Add("@TA12_COUT", OleDbType.Boolean).Value = TA12_COUT
            com.Parameters.Add("@TA12_COUNT", OleDbType.Double).Value = TA12_COUNT
            com.Parameters.Add("@TA12_COUNT_Day", OleDbType.Double).Value = TA12_COUNT_Day
            com.Parameters.Add("@TA12_TARGET", OleDbType.Integer).Value = TA12_TARGET
            ' This is the same H-before-DF order as in AddNew, and it must stay in step with the
            ' SET list above.
            com.Parameters.Add("@TA12_TARGET_H", OleDbType.Integer).Value = TA12_TARGET_H
            com.Parameters.Add("@TA12_TARGET_DF", OleDbType.Integer).Value = TA12_TARGET_DF
            com.Parameters.Add("@TA12_SPECIAL", OleDbType.Integer).Value = TA12_SPECIAL
            com.Parameters.Add("@TA12_Break", OleDbType.Double).Value = TA12_Break
            com.Parameters.Add("@TA12_Late", OleDbType.Double).Value = TA12_Late
            com.Parameters.Add("@TA12_Early", OleDbType.Double).Value = TA12_Early
            com.Parameters.Add("@TA12_UseIO", OleDbType.Boolean).Value = TA12_UseIO
            com.Parameters.Add("@TA12_AddDay", OleDbType.Double).Value = TA12_AddDay
            com.Parameters.Add("@TA12_Command", OleDbType.Char).Value = TA12_Command

            ' This uses the same open and close pattern as AddNew.
            com.Connection.Open()
            Try
                com.ExecuteNonQuery()
            Finally
                com.Connection.Close()
            End Try
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    'Delete record in ATT_TimeTable
    Public Shared Function Delete(ByVal TA_ID As Integer) As Boolean
        Try
            'Build the delete statement
            Dim strSQL As New Text.StringBuilder()
            ' Deleting an ID that has no row affects nothing and the call still returns True.
            strSQL.Append("DELETE FROM ATT_TimeTable WHERE TA_ID = " + CStr(TA_ID))

            Dim cn As New OleDb.OleDbConnection(App_strConnection)
            Dim com As New OleDb.OleDbCommand(strSQL.ToString(), cn)

            com.Connection.Open()
            Try
                com.ExecuteNonQuery()
            Finally
                com.Connection.Close()
            End Try

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function


End Class

End Namespace
