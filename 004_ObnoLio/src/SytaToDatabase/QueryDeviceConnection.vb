' Maintains rows of the Device_Connection table over OLE DB: adding a device with its connection
' details, updating those details, deleting by ID, and separately setting the bell time and bell
' point columns. AddNew seeds the bell columns with fixed defaults, Update leaves them untouched,
' and only UpdateBell changes them afterwards. Each method opens its own connection inside a Using
' block and returns False on any exception, True otherwise.
Imports System.Data.OleDb
Imports System.Text

Namespace SytaToDatabase

Public Class QueryDeviceConnection

    '新增设备连接
    Public Shared Function AddNew(ByVal DeviceSN As String, ByVal DeviceName As String, ByVal Device_Series As Integer, ByVal Device_IP As String, ByVal Device_Port As String, _
                                     ByVal Device_Baudrate As String, ByVal Device_Comkey As String, ByVal Device_ConnectType As String) As Boolean
        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("INSERT INTO Device_Connection(Device_SN,Device_Name,Device_Series,Device_IP,")
            strSQL.Append("Device_Port,Device_Baudrate,Device_Comkey,Device_ConnectType,Device_BellTime,Device_BellPoint) ")
            strSQL.Append("VALUES (@Device_SN,@Device_Name,@Device_Series,@Device_IP,")
            ' Ten placeholders fill ten columns. Because OLE DB binds by position, the Add calls
            ' below follow this exact order rather than matching the @ names.
            strSQL.Append("@Device_Port,@Device_Baudrate,@Device_Comkey,@Device_ConnectType,@Device_BellTime,@Device_BellPoint)")

            ' Using disposes the connection even if ExecuteNonQuery throws, so the explicit Close
            ' below is reached only on success.
            Using myConnection As New OleDbConnection(App_strConnection)
            Dim myCommand As New OleDbCommand(strSQL.ToString, myConnection)

            myCommand.Parameters.Add("@Device_SN", OleDbType.Char).Value = DeviceSN    '设备序列号
            myCommand.Parameters.Add("@Device_Name", OleDbType.Char).Value = DeviceName    '设备名称
            myCommand.Parameters.Add("@Device_Series", OleDbType.Integer).Value = Device_Series    '设备系列

            myCommand.Parameters.Add("@Device_IP", OleDbType.Char).Value = Device_IP    '设备IP
            myCommand.Parameters.Add("@Device_Port", OleDbType.Char).Value = Device_Port    '设备端口
            myCommand.Parameters.Add("@Device_Baudrate", OleDbType.Char).Value = Device_Baudrate    '设备波特率
            myCommand.Parameters.Add("@Device_Comkey", OleDbType.Char).Value = Device_Comkey    '设备密钥
            myCommand.Parameters.Add("@Device_ConnectType", OleDbType.Char).Value = Device_ConnectType    '设备连接方式

            ' New devices start with bell time 0 and a fixed bell point; UpdateBell sets real
            ' values later.
            myCommand.Parameters.Add("@Device_BellTime", OleDbType.Integer).Value = 0    '设备铃声时间条
            myCommand.Parameters.Add("@Device_BellPoint", OleDbType.Char).Value = ""    '设备铃声时间点

            myCommand.Connection.Open()
            myCommand.ExecuteNonQuery()
            myCommand.Connection.Close()
            End Using

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '更新设备连接
    Public Shared Function Update(ByVal DeviceID As String, ByVal DeviceSN As String, ByVal DeviceName As String, ByVal Device_Series As Integer, ByVal Device_IP As String, _
                                     ByVal Device_Port As String, ByVal Device_Baudrate As String, ByVal Device_Comkey As String, ByVal Device_ConnectType As String) As Boolean
        ' DeviceID arrives as a String but is bound to an Integer parameter. Text that cannot
        ' convert makes the command fail, which surfaces as False.
        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("UPDATE Device_Connection SET Device_SN=@Device_SN,Device_Name=@Device_Name,")
            strSQL.Append("Device_Series=@Device_Series,Device_IP=@Device_IP,")
            strSQL.Append("Device_Port=@Device_Port,Device_Baudrate=@Device_Baudrate,")
            strSQL.Append("Device_Comkey=@Device_Comkey,")
            strSQL.Append("Device_ConnectType=@Device_ConnectType")
            strSQL.Append(" WHERE Device_ID = @Device_ID")

            Using myConnection As New OleDbConnection(App_strConnection)
            Dim myCommand As New OleDbCommand(strSQL.ToString, myConnection)

            myCommand.Parameters.Add("@Device_SN", OleDbType.Char).Value = DeviceSN    '设备序列号
            myCommand.Parameters.Add("@Device_Name", OleDbType.Char).Value = DeviceName    '设备名称
            myCommand.Parameters.Add("@Device_Series", OleDbType.Integer).Value = Device_Series    '设备系列
            myCommand.Parameters.Add("@Device_IP", OleDbType.Char).Value = Device_IP    '设备IP
            myCommand.Parameters.Add("@Device_Port", OleDbType.Char).Value = Device_Port    '设备端口
            myCommand.Parameters.Add("@Device_Baudrate", OleDbType.Char).Value = Device_Baudrate    '设备波特率
            myCommand.Parameters.Add("@Device_Comkey", OleDbType.Char).Value = Device_Comkey    '设备密钥
            myCommand.Parameters.Add("@Device_ConnectType", OleDbType.Char).Value = Device_ConnectType    '设备连接方式
            ' Device_ID is added last because the WHERE placeholder comes after all SET
            ' placeholders.
            myCommand.Parameters.Add("@Device_ID", OleDbType.Integer).Value = DeviceID    '设备编号

            myCommand.Connection.Open()
            myCommand.ExecuteNonQuery()
            myCommand.Connection.Close()
            End Using

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '删除设备连接
    Public Shared Function Delete(ByVal DeviceID As Integer) As Boolean
        Try
            ' The Integer ID is concatenated as digits, so 7 gives WHERE Device_ID = 7. Deleting
            ' an ID that does not exist still returns True.
            Dim strSQL As String = "DELETE FROM Device_Connection WHERE Device_ID = " & DeviceID
            Using myConnection As New OleDbConnection(App_strConnection)
            Dim myCommand As New OleDbCommand(strSQL, myConnection)

            myCommand.Connection.Open()
            myCommand.ExecuteNonQuery()
            myCommand.Connection.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '更新铃声设置
    Public Shared Function UpdateBell(ByVal DeviceID As Integer, ByVal BellTime As String, ByVal BellPoint As String) As Boolean
        Try
            Dim strSQL As New StringBuilder
            strSQL.Append("UPDATE Device_Connection SET Device_BellTime=@Device_BellTime,")
            strSQL.Append("Device_BellPoint=@Device_BellPoint")
            ' The ID goes straight into the SQL text while only the two bell values are bound, so
            ' just two parameters are added, in SET order.
            strSQL.Append(" WHERE Device_ID = " & DeviceID)

            Using myConnection As New OleDbConnection(App_strConnection)
            Dim myCommand As New OleDbCommand(strSQL.ToString, myConnection)

            ' BellTime is a String bound to an Integer parameter; non-numeric text fails at
            ' execution and the method returns False.
            myCommand.Parameters.Add("@Device_BellTime", OleDbType.Integer).Value = BellTime    '铃声时间条
            myCommand.Parameters.Add("@Device_BellPoint", OleDbType.Char).Value = BellPoint    '铃声时间点

            myCommand.Connection.Open()
            myCommand.ExecuteNonQuery()
            myCommand.Connection.Close()
            End Using

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class

End Namespace
