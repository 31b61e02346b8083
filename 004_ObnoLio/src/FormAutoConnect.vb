' On load, tries to connect to every stored device, loads employees and the attendance records for
' a configured date window, and passes them to ReadAttLogAuto.ReadAttLog. The device rows come
' from a join of Device_Connection and Device_Series, and each device that connects is copied into
' DT_AutoConnected. Var_AutoConnectDayLoad picks the window: 0 means today, 9999 means every
' record, and any other value means that many days back through today. If no device connects, or
' an exception is caught, an empty background job runs and its completion closes the form.
Imports System.ComponentModel
Imports System.Text
Imports ObnoLio.SytaToDatabase
Imports ObnoLio.SytaToGenarateTable
Imports ObnoLio.SytaToFpDevice
Public Class FormAutoConnect
    ''' <summary>
    ''' Joined device rows read on load; one connection attempt is made per row.
    ''' </summary>
    Dim DT_AutoConn As DataTable = Nothing
    ''' <summary>
    ''' Collects only the devices that connected, so its row count decides which way the load ends.
    ''' </summary>
    Dim DT_AutoConnected As DataTable = Nothing
    Dim InOutTable As DataTable = Nothing
    Dim EmpTable As DataTable = Nothing
    ''' <summary>
    ''' DT_Series and DT_Conn are filled only by SetArrDeviceControl.
    ''' </summary>
    Dim DT_Series As DataTable = Nothing
    Dim DT_Conn As DataTable = Nothing

    Private Sub FormAutoConnect_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' DT_AutoConnected is still Nothing here and goes to GenNewDeviceConn before the loop
        ' below adds rows to it.
        GenNewDeviceConn(DT_AutoConnected)

        ' The device tables reach SetArrayDevice before any connection is attempted.
        SetArrDeviceControl()

        Me.Refresh()

        Try
            Dim StrQuery As New StringBuilder
            ' Both tables share column names, so later reads prefix those names with the table,
            ' for example "Device_Connection.Device_ID". Columns unique to one table are read
            ' unprefixed.
            StrQuery.Append("Device_Connection inner join Device_Series ")
            StrQuery.Append("on Device_Connection.Device_Series=Device_Series.Device_id")
            ReadTable("*", StrQuery.ToString, "ORDER By Device_Connection.Device_SN ASC", DT_AutoConn)

            For Each DevRows As DataRow In DT_AutoConn.Rows

                ' AutoConnectToDevice turns any exception into False, so a failing device is
                ' skipped and does not stop the loop.
                If AutoConnectToDevice(DevRows) = True Then
                    'เพื่มรายการที่ทำการเชื่อมต่อสำเร็จแล้ว
                    Dim NewDeviceConn As DataRow = DT_AutoConnected.NewRow

                    NewDeviceConn("Device_ID") = DevRows("Device_Connection.Device_ID")
                    NewDeviceConn("Device_SN") = DevRows("Device_SN")
                    NewDeviceConn("Device_Name") = DevRows("Device_Connection.Device_Name")
                    NewDeviceConn("Device_Series") = DevRows("Device_Series.Device_Series")
                    NewDeviceConn("Device_ConType") = DevRows("Device_ConnectType")
                    ' Rows are added only after a successful connect, so this flag is always True
                    ' here.
                    NewDeviceConn("Device_Connected") = True
                    DT_AutoConnected.Rows.Add(NewDeviceConn)


                End If

            Next

            ReadTable("*", "ALL_Employee", "ORDER BY Emp_SN ", EmpTable)

            Dim AllDates As Boolean = False
            'รับค่าวันที่จาก Varible ว่ากี่วัน
            Dim BefTime As DateTime
            Dim AftTime As DateTime
            Select Case Var_Grobal.Var_AutoConnectDayLoad
                Case 0
                    ' Both bounds are today, so the query spans today's 00:00:00 to 23:59:59.
                    BefTime = DateTime.Today
                    AftTime = DateTime.Today

                    Dim SQLReadTable As New StringBuilder
                    SQLReadTable.Append("WHERE Emp_InOut BETWEEN Cdate('")
                    SQLReadTable.Append(BefTime.ToString("yyyy/MM/dd", Var_Grobal.Var_ComCultureInfo))
                    SQLReadTable.Append(" 00:00:00') AND Cdate('" + AftTime.ToString("yyyy/MM/dd", Var_Grobal.Var_ComCultureInfo))
                    SQLReadTable.Append(" 23:59:59') ORDER BY Emp_InOut ASC")
                    ReadTable("*", "ATT_INOUT", SQLReadTable.ToString, InOutTable)


                Case 9999
                    ' BefTime and AftTime keep their default value here; AllDates marks the
                    ' all-days case.
                    AllDates = True

                    ' No WHERE clause, so every attendance record is loaded.
                    ReadTable("*", "ATT_INOUT", "ORDER BY Emp_InOut ASC", InOutTable)

                Case Else
                    ' Example: a value of 7 gives DayLoad -7, so BefTime is today minus 7 days and
                    ' the range covers eight calendar days including today.
                    Dim DayLoad As Double = (Var_Grobal.Var_AutoConnectDayLoad * -1)
                    BefTime = DateAdd(DateInterval.Day, DayLoad, DateTime.Today)

                    AftTime = DateTime.Today
                    Dim SQLReadTable As New StringBuilder
                    SQLReadTable.Append("WHERE Emp_InOut BETWEEN Cdate('")
                    SQLReadTable.Append(BefTime.ToString("yyyy/MM/dd", Var_Grobal.Var_ComCultureInfo))
                    SQLReadTable.Append(" 00:00:00') AND Cdate('" + AftTime.ToString("yyyy/MM/dd", Var_Grobal.Var_ComCultureInfo))
                    SQLReadTable.Append(" 23:59:59') ORDER BY Emp_InOut ASC")
                    ReadTable("*", "ATT_INOUT", SQLReadTable.ToString, InOutTable)
            End Select


            ' In the 9999 case BefTime and AftTime are still DateTime's default, so these bounds
            ' are built from that value. AllDates is True only in that case.
            ReadAttLogAuto.ReadAttLog(DT_AutoConnected, EmpTable, InOutTable, CDate(BefTime.ToString("yyyy/MM/dd") & " 00:00:00"), CDate(AftTime.ToString("yyyy/MM/dd") & " 23:59:59"), AllDates)
            ' With a device connected, the end of its read closes this form.
            If DT_AutoConnected.Rows.Count > 0 Then Exit Sub
        Catch ex As Exception
            ' After the message, control falls through to the worker, so the form still closes.
            MessageBox.Show(ex.Message)
        End Try

        ' Nothing is read, so this worker's completion closes the form.
        BgW_Auto.RunWorkerAsync()
    End Sub

    Private Sub SetArrDeviceControl()
        ' The empty condition string reads the whole Device_Series table.
        ReadTable("*", "Device_Series", "", DT_Series)
        ReadTable("*", "Device_Connection", " ORDER BY Device_id ASC", DT_Conn)
        SetArrayDevice(DT_Series, DT_Conn)
    End Sub

    Private Function AutoConnectToDevice(ByVal DeviceRows As DataRow) As Boolean
        Try
            ' Values are converted implicitly, so a null or non-numeric field throws and the Catch
            ' returns False.
            Dim DevID As Integer = DeviceRows("Device_Connection.Device_id")
            Dim DevName As String = DeviceRows("Device_Connection.Device_Name")
            Dim DevSerial As Integer = DeviceRows("Device_SN")
            Dim DevIP As String = DeviceRows("Device_IP")
            Dim DevPort As String = DeviceRows("Device_Port")
            Dim DevBaud As Integer = DeviceRows("Device_Baudrate")
            ' A null Device_ComKey becomes 0.
            Dim DevComKey As Integer = IIf(Global.Microsoft.VisualBasic.IsDBNull(DeviceRows("Device_ComKey")), 0, DeviceRows("Device_ComKey"))
            Dim DevConType As String = DeviceRows("Device_ConnectType")
            Dim DevSeries As String = DeviceRows("Device_Series.Device_Series")
            Dim ConnStatus As Boolean = False
            ' Only the return value decides success; ConnStatus is not read after the call.
            If Connection.ConnectDeviceV1(DevSeries, DevID, DevSerial, DevIP, DevPort, DevBaud, DevComKey, DevConType, ConnStatus) = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function AutoDisConnectToDevice(ByVal DeviceRows As DataRow) As Boolean
        Try
            ' Follows the same pattern as AutoConnectToDevice: any exception, or a False from
            ' DisConnectionAuto, yields False.
            Dim DevID As Integer = DeviceRows("Device_Connection.Device_id")
            Dim DevSeries As String = DeviceRows("Device_Series.Device_Series")
            If Connection.DisConnectionAuto(DevSeries, DevID) = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The job is empty, so RunWorkerCompleted follows as soon as the worker starts.
    ''' </summary>
    Private Sub BgW_Auto_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BgW_Auto.DoWork

    End Sub

    Private Sub BgW_Auto_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BgW_Auto.ProgressChanged

    End Sub

    Private Sub BgW_Auto_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgW_Auto.RunWorkerCompleted
        ' BackgroundWorker raises this event through the synchronization context of the thread
        ' that started it, here the form's thread.
        Me.Close()
    End Sub
End Class
