Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ObnoLio.SytaToDatabase

''' <summary>
''' The time log, time rule choice, user time zones, device info and bell screens, opened as their
''' callers open them and driven through their own handlers. Assumes the seed rows hold the
''' administrator admin with every privilege, and the stand-in clocks: a clock is a text file
''' IP_port.txt in the folder OBNOLIO_DEVICES names.
''' </summary>
Public Class ScreenTests2

    ''' <summary>
    ''' Files a clock, adds it as FormDeviceManage does and connects it in the connection window
    ''' that FormMain's menu opens, which leaves its grid in Var_DGVConnection with the clock's row
    ''' selected.
    ''' </summary>
    Private Shared Function ConnectedClock(ByVal Series As String, ByVal IP As String, ByVal Port As String, ByVal FileText As String) As ObnoLio.FormDeviceConnection
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "obnolio-devices", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("OBNOLIO_DEVICES", Folder)
        File.WriteAllText(Path.Combine(Folder, IP & "_" & Port & ".txt"), FileText)
        Dim DT_Series As DataTable = Nothing
        QuerySelectCommand.ReadTable("*", "Device_Series", "", DT_Series)
        Assert.True(QueryDeviceConnection.AddNew("1", Series & " clock", DT_Series.Select("Device_Series = '" & Series & "'")(0)("Device_ID"), IP, Port, "115200", "0", "TCP/IP"))
        Dim Main As ObnoLio.FormMain = ObnoLio.My.MyProject.Forms.FormMain
        Main.Show()
        Press(Main, "Menu2_DeviceConnect_Click")
        Dim Conn As ObnoLio.FormDeviceConnection = Main.MdiChildren.OfType(Of ObnoLio.FormDeviceConnection).Single()
        Conn.dgvDevice.ClearSelection()
        Conn.dgvDevice.Rows(0).Selected = True
        Press(Conn, "TSB_Connect_Click")
        Assert.Equal("Connected", Conn.dgvDevice.Rows(0).Cells("DeviceStatus").Value)
        Return Conn
    End Function

    Private Shared Sub Disconnected(ByVal Conn As ObnoLio.FormDeviceConnection)
        Conn.Close()
        ObnoLio.My.MyProject.Forms.FormMain.Hide()
    End Sub

    ' Time log: the month's punches are listed (not last year's) and FormFilterDgvIO's choice
    ' "Fingerprint" leaves only the fingerprint punch.
    <Fact>
    Public Sub TimeLogListsTheMonthAndFiltersByVerifyMode()
        LogIn()
        Dim t As Date = Date.Today.AddHours(8)
        Assert.True(QueryATTInOut.AddNew("E1", t, 1, 0, 0, "Cable"))
        Assert.True(QueryATTInOut.AddNew("E1", t.AddHours(9), 2, 1, 0, "Cable"))
        Assert.True(QueryATTInOut.AddNew("E1", t.AddYears(-1), 1, 0, 0, "Cable"))
        Dim view As ObnoLio.FormATTLogView = ObnoLio.My.MyProject.Forms.FormATTLogView
        view.Show()
        Try
            Assert.Equal(2, view.dgvIO.Rows.Count)
            Dim filter As ObnoLio.FormFilterDgvIO = ObnoLio.My.MyProject.Forms.FormFilterDgvIO
            filter.Show()
            filter.CheckBox_Fp.Checked = True
            Press(filter, "Button_Filter_Click")
            Assert.Equal(1, view.dgvIO.Rows.Count)
            Assert.Equal(t, CDate(view.dgvIO.Rows(0).Cells("IO_Log").Value))
            Assert.Equal("Check in", view.dgvIO.Rows(0).Cells("IO_Type").Value)
        Finally
            view.Close()
        End Try
    End Sub

    ' User time zones: the group and time zones saved for the employee on that clock are listed
    ' and, sent with the upload button, land on the clock's user.
    <Fact>
    Public Sub UserTimeZonesAreSentToTheClock()
        LogIn()
        Dim Conn As ObnoLio.FormDeviceConnection = ConnectedClock("CZ", "127.0.0.13", "4370", "user" & vbTab & "7" & vbTab & "Ann" & vbLf)
        Try
            Assert.True(QueryAllEmployee.AddNewEmployee(7, "E007", "Ann", 1, "1", "Ann", "", 0, 0, 1, "1:0:0", 0, True))
            Dim Rights As DataTable = Nothing
            QuerySelectCommand.ReadTable("*", "ALL_EmployeeTimezone", "", Rights)
            Assert.True(QueryEmpTimeZone.UpdateGroup(Rights.Rows(0)("EmpTz_id"), 2))
            Assert.True(QueryEmpTimeZone.UpdateTimezone(Rights.Rows(0)("EmpTz_id"), "1:0:3"))
            Dim f As ObnoLio.FormSetUserTzGz = ObnoLio.My.MyProject.Forms.FormSetUserTzGz
            f.Show()
            Assert.Equal("Group 2", f.dgvDbUser.Rows(0).Cells("Utz_UserGroup").Value)
            f.dgvConnected.Rows(0).Cells("Tick").Value = True
            Press(f, "btn_SetUserGzTz_Click")
            Dim Deadline As Date = Now.AddSeconds(30)
            Do
                Application.DoEvents()
            Loop Until f.btn_SetUserGzTz.Enabled Or Now > Deadline
            Dim Ann As String = File.ReadAllLines(Path.Combine(Environment.GetEnvironmentVariable("OBNOLIO_DEVICES"), "127.0.0.13_4370.txt")) _
                                .First(Function(l) l.StartsWith("user" & vbTab & "7" & vbTab))
            Assert.EndsWith(vbTab & "2" & vbTab & "1:0:3", Ann)
            f.Close()
        Finally
            Disconnected(Conn)
        End Try
    End Sub

    ' Device info: the connected clock's user and record counts, in the child window the
    ' connection form opens.
    <Fact>
    Public Sub DeviceInfoShowsTheClocksCounts()
        LogIn()
        Dim Conn As ObnoLio.FormDeviceConnection = ConnectedClock("CZ", "127.0.0.11", "4370", String.Join(vbLf, _
            "user" & vbTab & "1" & vbTab & "A", "user" & vbTab & "2" & vbTab & "B", _
            "att" & vbTab & "1" & vbTab & "2024-05-01 08:00:00", "att" & vbTab & "2" & vbTab & "2024-05-01 08:01:00", "att" & vbTab & "1" & vbTab & "2024-05-01 17:00:00"))
        Try
            Press(Conn, "ToolStripButton5_Click")
            Dim Info As ObnoLio.FormDeviceDataInfo = ObnoLio.My.MyProject.Forms.FormMain.MdiChildren.OfType(Of ObnoLio.FormDeviceDataInfo).Single()
            Dim Shown As New Dictionary(Of String, String)
            For Each r As DataGridViewRow In Info.dgvInfo.Rows
                Shown(r.Cells(0).Value.ToString) = r.Cells(1).Value.ToString
            Next
            Assert.Equal("2", Shown("User number"))
            Assert.Equal("3", Shown("Attdance number"))
            Info.Close()
            Assert.True(Conn.Visible)
        Finally
            Disconnected(Conn)
        End Try
    End Sub

    ' Bell setting: bells written to the FK clock are read back when the screen opens again.
    <Fact>
    Public Sub BellTimesAreWrittenAndReadBack()
        LogIn()
        Dim Conn As ObnoLio.FormDeviceConnection = ConnectedClock("FK", "127.0.0.12", "5005", "")
        Try
            Dim Bell As ObnoLio.FormBellSetting = ObnoLio.My.MyProject.Forms.FormBellSetting
            Bell.Show()
            Bell.dgvBell.Rows(2).Cells("BellUse").Value = True
            Bell.dgvBell.Rows(2).Cells("BellHour").Value = "7"
            Bell.dgvBell.Rows(2).Cells("BellMinute").Value = "30"
            Bell.nudBellCount.Value = 3
            Press(Bell, "Button_Save_Click")
            Bell.Close()
            Bell = ObnoLio.My.MyProject.Forms.FormBellSetting
            Bell.Show()
            Assert.True(CBool(Bell.dgvBell.Rows(2).Cells("BellUse").Value))
            Assert.Equal("7", Bell.dgvBell.Rows(2).Cells("BellHour").Value)
            Assert.Equal("30", Bell.dgvBell.Rows(2).Cells("BellMinute").Value)
            Assert.False(CBool(Bell.dgvBell.Rows(0).Cells("BellUse").Value))
            Assert.Equal(3D, Bell.nudBellCount.Value)
            Bell.Close()
        Finally
            Disconnected(Conn)
        End Try
    End Sub

End Class
