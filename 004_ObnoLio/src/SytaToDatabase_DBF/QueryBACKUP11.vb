' Reads every row of a table named customer from .DBF data through the ODBC Visual FoxPro driver
' into a DataTable. It also updates the start, stop and count values of one ATT_TimeRuleStep row
' over OleDb. Each shared function opens its own connection, closes it before returning and
' reports any exception as False instead of throwing.
Imports System
Imports System.Data
Imports System.Text
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Data.Odbc

Namespace SytaToDatabase_DBF

    ''' <summary>
    ''' Holds no state; both functions are shared and independent, so they can be called in any
    ''' order.
    ''' </summary>
    Public Class QueryBACKUP11

        ''' <summary>
        ''' อ่านข้อมูลจากไฟล์ .DBF
        ''' </summary>
        ''' <param name="dbfPath">ตำแหน่งไฟล์ .DBF</param>
        ''' <param name="dtMDF">ตารางข้อมูลที่อ่านได้</param>
        ''' <returns>อ่านข้อมูลสำเร็จ True / ไม่สำเร็จ [Error] False</returns>
        Public Shared Function ReadDBF(dbfPath As String, ByRef dtMDF As DataTable) As Boolean
            Try

                '-------------------------------------
                'ประกาศกำหนด
                Dim MyConn As OdbcConnection = New OdbcConnection
                Dim dt As DataTable = New DataTable
                Dim da As OdbcDataAdapter
                '-------------------------------------
                'ConnectionString
                Dim sql_connection As String = "Driver={Microsoft Visual FoxPro Driver};" _
                            & "SourceDB=" & dbfPath & ";SourceType=DBF"
                '-------------------------------------
                'เปิด Connection
                MyConn = New OdbcConnection(sql_connection)
                ' The connection string passes dbfPath as SourceDB with SourceType=DBF, and the
                ' driver resolves the table name in the query against that source. A bad path
                ' throws here, and the method returns False.
                MyConn.Open()
                '-------------------------------------
                'ข้อมูลที่เลือก
                Dim sql As String = "SELECT * FROM customer"
                da = New OdbcDataAdapter(sql, MyConn)
                Try
                    ' Fill loads all columns and rows, and the Finally closes the connection even
                    ' when Fill throws. dtMDF is assigned only after a successful Fill.
                    da.Fill(dt)
                Finally
                    MyConn.Close()
                End Try
                '-------------------------------------
                'กำหนดตาราง Return
                dtMDF = dt
                '-------------------------------------
                'ลบกำหนด Disposes รับ Dataset
                da = Nothing
                MyConn.Close()
                MyConn = Nothing
                '-------------------------------------
                'Return Boolean
                Return True
            Catch ex As System.Exception
                ' On any failure dtMDF keeps whatever the caller passed in.
                Return False
            End Try
        End Function


        Public Shared Function Update(ByVal id As Integer, ByVal VStart As Double, ByVal VStop As Double, _
                              ByVal Vcount As Double) As Boolean
            Try
                '------------------------------------------
                'ประกาศกำหนดตัวแปร
                Dim appCommand As OleDbCommand
                Dim strEmpSQL As StringBuilder = New StringBuilder()
                'ประกาศกำหนดตัวแปร เป็น Command SQL (StringBuilder)
                strEmpSQL.Append("UPDATE ATT_TimeRuleStep SET Tr_Start=@Tr_Start,Tr_Stop=@Tr_Stop,Tr_Count=@Tr_Count")
                strEmpSQL.Append(" WHERE Tr_id =" & id)
                '------------------------------------------
                'กำหนด Connectionsting และ ทำการ Update ข้อมูล
                Dim strAcc = New OleDbConnection(App_strConnection)
                appCommand = New OleDbCommand(strEmpSQL.ToString, strAcc)
                ' OleDb binds by position, so start, stop and count must follow the SET order.
                appCommand.Parameters.Add("@Tr_Start", OleDbType.Double).Value = VStart
                appCommand.Parameters.Add("@Tr_Stop", OleDbType.Double).Value = VStop
                appCommand.Parameters.Add("@Tr_Count", OleDbType.Double).Value = Vcount
                ' Open sits outside the inner Try, so if it fails there is nothing to close and
                ' the outer Catch returns False. Once it succeeds, the Finally closes the
                ' connection after ExecuteNonQuery.
                appCommand.Connection.Open()
                Try
                    appCommand.ExecuteNonQuery()
                Finally
                    appCommand.Connection.Close()
                End Try
                '------------------------------------------
                Return True
            Catch ex As Exception
                '------------------------------------------
                'ผิดพลาดให้แสดง False
                Return False
                '------------------------------------------
            End Try
        End Function
    End Class



End Namespace
