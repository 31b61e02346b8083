Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ObnoLio.SytaToDatabase

''' <summary>
''' The device jobs as a user runs them from FormMain's menu, behind the licence check, against the
''' stand-in clocks: a clock is a text file in the folder OBNOLIO_DEVICES names (IP_port.txt). Modal
''' windows are answered by the window's type from a timer; message boxes get "Yes" or are closed.
''' </summary>
Public Class DeviceJobTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "obnolio-devices", Guid.NewGuid().ToString("N"))
    Private ReadOnly Main As ObnoLio.FormMain

    Public Sub New()
        LogIn()
        Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("OBNOLIO_DEVICES", Folder)
        Assert.True(QueryAllEmployee.AddNewEmployee(7, "E007", "Ann", 1, "1", "Ann", "-1", 0, 0, 1, "1:0:0", 0, True))
        Main = ObnoLio.My.MyProject.Forms.FormMain
        Main.Show()
        ' The culture FormMain.Load gives the program's thread; a test may run on another one.
        Dim Culture As New Globalization.CultureInfo("en-US")
        Culture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture = Culture
    End Sub

    ''' <summary>
    ''' Closing the connection window disconnects every clock.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Child As Form In Main.MdiChildren
            Child.Close()
        Next
        Main.Hide()
    End Sub

    ''' <summary>
    ''' Presses the button and returns the window it opened inside FormMain.
    ''' </summary>
    Private Function Opened(Of T As Form)(ByVal Target As Form, ByVal Handler As String) As T
        Press(Target, Handler)
        Return Main.MdiChildren.OfType(Of T).Single()
    End Function

    ''' <summary>
    ''' Answering, with the windows Answer worked disposed at the end, as a closed dialog outliving
    ''' its owner breaks Mono's finalizer.
    ''' </summary>
    Private Shared Sub Modal(ByVal Action As Action, ByVal Answer As Action(Of Form))
        Dim Shown As New List(Of Form)
        Try
            Answering(Action, Sub(F As Form)
                                  Shown.Add(F)
                                  Answer(F)
                              End Sub)
        Finally
            Shown.ForEach(Sub(F) F.Dispose())
        End Try
    End Sub

    Private Function ClockFile(ByVal Name As String) As String
        Return Path.Combine(Folder, Name & ".txt")
    End Function

    Private Shared Function Punch(ByVal Id As String, ByVal Time As String, ByVal Verify As String) As String
        Return String.Join(vbTab, "att", Id, Date.Today.ToString("yyyy-MM-dd ") & Time, Verify, "0", "0") & vbLf
    End Function

    ''' <summary>
    ''' Company 1 with department 1 (where the employees are), which the administrator may see.
    ''' </summary>
    Private Shared Sub Staff()
        Dim Company() As String = Enumerable.Repeat("", 13).ToArray()
        Company(0) = "Staff Co"
        Assert.True(QueryAllCompany.AddNewCompany(Company, Nothing))
        Assert.True(QueryAllDepartment.AddNewDepartment("Staff", 1, 0))
        ObnoLio.Var_CompanyRight = New String() {"Comp1"}
        ObnoLio.Var_AppAdminViewer = New String() {"Comp0/Comp1", "TDept1"}
    End Sub

    ''' <summary>
    ''' The connection window FormMain's menu opens, with the clocks given as (series id, IP, port)
    ''' added as FormDeviceManage saves them, all selected and connected.
    ''' </summary>
    Private Function Connected(ByVal ParamArray Clocks()() As String) As ObnoLio.FormDeviceConnection
        For Each C As String() In Clocks
            Assert.True(QueryDeviceConnection.AddNew("1", C(1), CInt(C(0)), C(1), C(2), "115200", "0", "TCP/IP"))
        Next
        Dim Conn As ObnoLio.FormDeviceConnection = Opened(Of ObnoLio.FormDeviceConnection)(Main, "Menu2_DeviceConnect_Click")
        Conn.dgvDevice.SelectAll()
        Press(Conn, "TSB_Connect_Click")
        Return Conn
    End Function

    ''' <summary>
    ''' Device → device setting adds a clock of each family (port, baud and password as the form
    ''' leaves them), connect, download time: each clock's punch lands in ATT_InOut. A clock with no
    ''' file stays disconnected with the program's "Connection failed".
    ''' </summary>
    <Fact>
    Public Sub ClocksOfEachFamilyAreAddedConnectedAndRead()
        Dim Clocks()() As String = {New String() {"CZ series", "127.0.0.1", "4370"}, New String() {"FK series", "127.0.0.2", "5005"},
                                    New String() {"CB series", "127.0.0.3", "5005"}, New String() {"FK series", "127.0.0.9", "5005"}}
        For Each C As String() In Clocks.Take(3)
            File.WriteAllText(ClockFile(C(1) & "_" & C(2)), Punch("7", "08:01:30", "1"))
        Next
        Dim Conn As ObnoLio.FormDeviceConnection = Opened(Of ObnoLio.FormDeviceConnection)(Main, "Menu2_DeviceConnect_Click")
        Modal(Sub() Press(Conn, "TSB_DeviceSetting_Click"),
              Sub(F)
                  If Not TypeOf F Is ObnoLio.FormDeviceManage Then Exit Sub
                  Dim M As ObnoLio.FormDeviceManage = F
                  For Each C As String() In Clocks
                      Press(M, "BindingNavigatorAddNewItem_Click")
                      M.Device_SNTextBox.Text = "1"
                      M.Device_NameTextBox.Text = C(0) & " " & C(1)
                      M.Device_SeriesComboBox.Text = C(0)
                      M.Device_ConnectTypeComboBox.Text = "TCP/IP"
                      M.Device_IPTextBox.Text = C(1)
                      Assert.Equal(C(2), M.Device_IP_PortTextBox.Text)
                      Press(M, "Device_NameBindingNavigatorSaveItem_Click")
                  Next
              End Sub)
        Assert.Equal(4, Conn.dgvDevice.Rows.Count)
        Conn.dgvDevice.SelectAll()
        Press(Conn, "TSB_Connect_Click")
        Assert.Equal({"Connected", "Connected", "Connected", "Disconnect"}, Conn.dgvDevice.Rows.Cast(Of DataGridViewRow).OrderBy(Function(r) r.Cells("DeviceIP").Value).Select(Function(r) CStr(r.Cells("DeviceStatus").Value)))
        Assert.Contains("FK series 127.0.0.9 : Connection failed", Conn.TextBoxShowStatus.Text)

        Modal(Sub() Press(Conn, "TSB_DownloadAtt_Click"),
              Sub(F)
                  If Not TypeOf F Is ObnoLio.FormReadAttLog Then Exit Sub
                  Dim R As ObnoLio.FormReadAttLog = F
                  Press(R, "btnRead_Click")
                  WaitFor(Function() R.btnRead.Enabled AndAlso R.CaptionLoadAtt.Text.StartsWith("Download successfully"))
              End Sub)
        Dim InOut As DataTable = Table("ATT_InOut")
        Assert.Equal(3, InOut.Rows.Count)
        For Each Row As DataRow In InOut.Rows
            Assert.Equal("E007", Row("Emp_ID"))
            Assert.Equal(Date.Today.AddHours(8).AddMinutes(1), CDate(Row("Emp_InOut")))
        Next
    End Sub

    ''' <summary>
    ''' Download time cancelled while the first of two clocks is read: the second is not read.
    ''' </summary>
    <Fact>
    Public Sub DownloadCancelled_StopsBeforeTheNextClock()
        File.WriteAllText(ClockFile("127.0.0.1_4370"), Punch("7", "08:01:30", "1"))
        File.WriteAllText(ClockFile("127.0.0.2_4370"), Punch("7", "17:05:00", "1"))
        Dim Conn As ObnoLio.FormDeviceConnection = Connected({"2", "127.0.0.1", "4370"}, {"2", "127.0.0.2", "4370"})
        Modal(Sub() Press(Conn, "TSB_DownloadAtt_Click"),
              Sub(F)
                  If Not TypeOf F Is ObnoLio.FormReadAttLog Then Exit Sub
                  Dim R As ObnoLio.FormReadAttLog = F
                  Press(R, "btnRead_Click")
                  Press(R, "btnCancel_Click")
                  Assert.True(WaitFor(Function() R.btnRead.Enabled))
              End Sub)
        Assert.Equal(1, Table("ATT_InOut").Rows.Count)
    End Sub

    ''' <summary>
    ''' Download time from two CZ clocks' USB drive files in the nine-digit format: a six-digit ID
    ''' lands on its employee, and the clock whose file is missing is named instead of success.
    ''' </summary>
    <Fact>
    Public Sub UsbDriveDownload_KeepsLongIdsAndTellsAMissingFile()
        Assert.True(QueryAllEmployee.AddNewEmployee(123456, "E123456", "Bob", 1, "1", "Bob", "-1", 0, 0, 1, "1:0:0", 0, True))
        File.WriteAllText(Path.Combine(Folder, "1_attlog.dat"), String.Join(vbTab, "123456", Date.Today.ToString("yyyy-MM-dd ") & "08:01:30", "1", "0", "1", "0") & vbCrLf)
        For Each SN As String In {"1", "2"}
            Assert.True(QueryDeviceConnection.AddNew(SN, "USB " & SN, 2, Folder, "4370", "115200", "0", "USB Drive(9Code)"))
        Next
        Dim Conn As ObnoLio.FormDeviceConnection = Connected()
        Modal(Sub() Press(Conn, "TSB_DownloadAtt_Click"),
              Sub(F)
                  If Not TypeOf F Is ObnoLio.FormReadAttLog Then Exit Sub
                  Dim R As ObnoLio.FormReadAttLog = F
                  Press(R, "btnRead_Click")
                  Assert.True(WaitFor(Function() R.btnRead.Enabled))
                  Assert.Contains("2_attlog.dat", R.CaptionLoadAtt.Text)
              End Sub)
        Assert.Equal("E123456", Table("ATT_InOut").Rows.Cast(Of DataRow).Single()("Emp_ID"))
    End Sub

    ''' <summary>
    ''' Device user, computer → device: the ticked employee goes to a clock of each family with name,
    ''' password and privilege; device → computer lists him on each, and saves a user that only the
    ''' CZ clock has (listed with his password and card) into the picked department.
    ''' </summary>
    <Fact>
    Public Sub AnEmployeeGoesToEachFamilyAndComesBack()
        Staff()
        Assert.True(QueryAllEmployee.AddNewEmployee(21, "E021", "Cy", 1, "1", "Cy", "4321", 2, 777, 1, "1:0:0", 0, True))
        File.WriteAllText(ClockFile("127.0.0.1_4370"), String.Join(vbTab, "user", "8", "Bob", "123", "9001", "1", "1") & vbLf)
        File.WriteAllText(ClockFile("127.0.0.2_5005"), "")
        File.WriteAllText(ClockFile("127.0.0.3_5005"), "")
        Dim Conn As ObnoLio.FormDeviceConnection = Connected({"2", "127.0.0.1", "4370"}, {"3", "127.0.0.2", "5005"}, {"1", "127.0.0.3", "5005"})

        Modal(Sub() Press(Opened(Of ObnoLio.DialogDeviceUser_Type)(Conn, "TSB_DeviceUser_Click"), "Button_Pc2Mc_Click"),
              Sub(F)
                  If Not TypeOf F Is ObnoLio.FormUserPc2Mc Then Exit Sub
                  Dim U As ObnoLio.FormUserPc2Mc = F
                  For Each Row As DataGridViewRow In U.dgvConnected.Rows
                      Row.Cells("Tick").Value = True
                  Next
                  U.dgvDbUser.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("PcUserMcSN").Value) = "21").Cells("PcUserTick").Value = True
                  Press(U, "btnUpLoadMcUser_Click")
                  WaitFor(Function() U.LblStatusPrefix.Text.StartsWith("Upload successfully"))
              End Sub)
        For Each Name As String In {"127.0.0.1_4370", "127.0.0.2_5005", "127.0.0.3_5005"}
            Assert.Contains(String.Join(vbTab, "user", "21", "Cy", "4321"), File.ReadAllText(ClockFile(Name)))
            Assert.Equal("2", File.ReadAllLines(ClockFile(Name)).Single(Function(l) l.StartsWith("user" & vbTab & "21" & vbTab)).Split(vbTab)(5))
        Next

        For Each Row As DataGridViewRow In Conn.dgvDevice.Rows
            Conn.dgvDevice.ClearSelection()
            Row.Selected = True
            Modal(Sub() Press(Opened(Of ObnoLio.DialogDeviceUser_Type)(Conn, "TSB_DeviceUser_Click"), "Button_Mc2Pc_Click"),
                  Sub(F)
                      If Not TypeOf F Is ObnoLio.FormUserMc2Pc Then Exit Sub
                      Dim U As ObnoLio.FormUserMc2Pc = F
                      Press(U, "btnLoadMcUser_Click")
                      WaitFor(Function() U.LblStatusPrefix.Text.StartsWith("Download successfully"))
                      Dim Cy As DataGridViewRow = U.dgvViewMcUser.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = "21")
                      Assert.True(CBool(Cy.Cells(4).Value))
                      If Row.Cells("DeviceFpType").Value = "CZ" Then
                          Dim BobRow As DataGridViewRow = U.dgvViewMcUser.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = "8")
                          Assert.True(CBool(BobRow.Cells(4).Value) And CBool(BobRow.Cells(5).Value))
                          U.TreeViewDepart.SelectedNode = U.TreeViewDepart.Nodes(0).Nodes(0)
                          Press(U, "btnSaveTodatabase_Click")
                          WaitFor(Function() U.LblStatusPrefix.Text.StartsWith("Save successfully"))
                      End If
                  End Sub)
        Next
        Dim Bob As DataRow = Table("ALL_Employee", "WHERE Emp_McId = 8").Rows(0)
        Assert.Equal("Bob", Bob("Emp_ShowName"))
        Assert.Equal(1, CInt(Bob("Emp_Department")))
    End Sub

    ''' <summary>
    ''' Device setting from the menu: a model added in the model list is listed (without a picture),
    ''' renamed (its door control and screen type stay) and deleted; a CB clock is added with the CB
    ''' defaults and listed with its model's name (the join's two Device_Name columns by table), its
    ''' address edited, and it is deleted again; an FK clock added under a name already listed gets
    ''' the employees' time-zone rows.
    ''' </summary>
    <Fact>
    Public Sub DeviceSettingsAddEditAndDelete()
        Dim M As ObnoLio.FormDeviceManage = Opened(Of ObnoLio.FormDeviceManage)(Main, "Menu2_SetDevice_Click")
        Modal(Sub() Press(M, "TSB_DeviceSeries_Click"),
              Sub(F)
                  If Not TypeOf F Is ObnoLio.DialogDeviceSeries Then Exit Sub
                  Dim D As ObnoLio.DialogDeviceSeries = F
                  Press(D, "Add_Click")
                  D.Device_NameTextBox.Text = "CB colour"
                  D.Device_SeriesComboBox.Text = "CB"
                  D.cb_Door.Checked = True
                  D.cb_DeviceVer.Text = "TFT"
                  Press(D, "save_Click")
                  Assert.Equal(4, D.DGV_Series.Rows.Count)
                  Assert.All(D.DGV_Series.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Null(r.Cells(1).FormattedValue))
                  Dim Row As DataGridViewRow = D.DGV_Series.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(2).Value) = "CB colour")
                  Press(D, "DGV_Series_CellMouseClick", New DataGridViewCellMouseEventArgs(0, Row.Index, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                  Press(D, "Edit_Click")
                  D.Device_NameTextBox.Text = "CB colour 2"
                  Press(D, "save_Click")
                  Dim Model As DataRow = Table("Device_Series", "WHERE Device_Name = 'CB colour 2'").Rows(0)
                  Assert.Equal({"CB", "True", "TFT"}, {"Device_Series", "Device_TZ", "Device_Ver"}.Select(Function(c) CStr(Model(c))))
                  Press(D, "Delete_Click")
                  Assert.Equal(3, D.DGV_Series.Rows.Count)
              End Sub)
        Assert.Empty(Table("Device_Series", "WHERE Device_Name LIKE 'CB colour%'").Rows)

        Modal(Sub()
                  Press(M, "BindingNavigatorAddNewItem_Click")
                  M.Device_SNTextBox.Text = "4"
                  M.Device_NameTextBox.Text = "Gate"
                  M.Device_SeriesComboBox.Text = "CB series"
                  M.Device_ConnectTypeComboBox.Text = "TCP/IP"
                  M.Device_IPTextBox.Text = "127.0.0.4"
                  Press(M, "Device_NameBindingNavigatorSaveItem_Click")
                  Assert.Equal({"4", "Gate", "CB series"}, Enumerable.Range(1, 3).Select(Function(i) CStr(M.DGV_Conn.Rows(0).Cells(i).Value)))
                  Press(M, "TSB_Edit_Click")
                  M.Device_IPTextBox.Text = "127.0.0.5"
                  Press(M, "Device_NameBindingNavigatorSaveItem_Click")
              End Sub, Sub(F)
                       End Sub)
        Dim Gate As DataRow = Table("Device_Connection").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"4", "Gate", "127.0.0.5", "5005", "38400", "0"}, {"Device_SN", "Device_Name", "Device_IP", "Device_Port", "Device_Baudrate", "Device_Comkey"}.Select(Function(c) CStr(Gate(c))))
        Modal(Sub() Press(M, "BindingNavigatorDeleteItem_Click"), Sub(F)
                                                                  End Sub)
        Assert.Equal(0, Table("Device_Connection").Rows.Count)

        Assert.True(QueryDeviceConnection.AddNew("4", "Gate", 1, "127.0.0.4", "5005", "38400", "0", "TCP/IP"))
        Modal(Sub()
                  Press(M, "BindingNavigatorAddNewItem_Click")
                  M.Device_SNTextBox.Text = "5"
                  M.Device_NameTextBox.Text = "Gate"
                  M.Device_SeriesComboBox.Text = "FK series"
                  M.Device_ConnectTypeComboBox.Text = "RS232/RS485"
                  Press(M, "Device_NameBindingNavigatorSaveItem_Click")
              End Sub, Sub(F)
                       End Sub)
        Dim NewGate As Integer = CInt(Table("Device_Connection", "WHERE Device_SN = '5'").Rows(0)("Device_ID"))
        Assert.Equal({NewGate}, Table("ALL_EmployeeTimezone").Rows.Cast(Of DataRow).Select(Function(r) CInt(r("EmpTz_DeviceID"))))
    End Sub

    ''' <summary>
    ''' User time zone from the menu: a time zone (number 10), a group and an unlock combination are
    ''' defined, the employee's group and second time zone picked, and all sent to an FK and a CZ
    ''' clock, each in its family's form; reading the FK clock back lists them under their names.
    ''' </summary>
    <Fact>
    Public Sub UserTimeZonesGoToAnFkClockAndAreReadBack()
        Staff()
        File.WriteAllText(ClockFile("127.0.0.2_5005"), String.Join(vbTab, "user", "8", "Bob") & vbLf)
        File.WriteAllText(ClockFile("127.0.0.1_4370"), String.Join(vbTab, "user", "8", "Bob") & vbLf)
        Dim Conn As ObnoLio.FormDeviceConnection = Connected({"3", "127.0.0.2", "5005"}, {"2", "127.0.0.1", "4370"})
        ' An employee added after the clocks has a row of door rights for each.
        Assert.True(QueryAllEmployee.AddNewEmployee(8, "E008", "Bob", 1, "1", "Bob", "-1", 0, 0, 1, "1:0:0", 0, True))
        Modal(Sub() Press(Main, "Menu2_UserTimezone_Click"),
              Sub(F)
                  Select Case F.GetType().Name
                      Case "FormSetUserTzGz"
                          Dim U As ObnoLio.FormSetUserTzGz = F
                          Press(U, "btn_Tz_Click")
                          Press(U, "btn_Gz_Click")
                          Press(U, "btn_Cbtz_Click")
                          For Each Column As String In {"Utz_UserGroup", "Utz_Tz2"}
                              U.dgvDbUser.ClearSelection()
                              For Each Row As DataGridViewRow In U.dgvDbUser.Rows
                                  Row.Cells(Column).Selected = True
                              Next
                              Press(U, "TSMI_TimeZone_Click")
                          Next
                          Press(U, "btn_Filter_Click")
                          Assert.Equal({"Group 3", "", "Day", ""}, {"Utz_UserGroup", "Utz_Tz1", "Utz_Tz2", "Utz_Tz3"}.Select(Function(c) CStr(U.dgvDbUser.Rows(0).Cells(c).Value)))
                          For Each Row As DataGridViewRow In U.dgvConnected.Rows
                              Row.Cells("Tick").Value = True
                          Next
                          Press(U, "btn_SetUserGzTz_Click")
                          WaitFor(Function() U.btn_SetUserGzTz.Enabled)
                      Case "FormSetTimeZone"
                          Press(F, "TSB_Add_Click")
                      Case "DialogSetTimeZone"
                          Dim D As ObnoLio.DialogSetTimeZone = F
                          D.CmbTz_ID.Text = "10"
                          D.txt_TzName.Text = "Day"
                          D.MT1_1.Text = "0800"
                          D.MT2_1.Text = "1730"
                          Press(D, "OK_Button_Click")
                      Case "FormSetGroupTz"
                          Dim G As ObnoLio.FormSetGroupTz = F
                          G.dgv_Gtimezone.Rows(0).Cells("Gtz_1").Value = "Day"
                          Press(G, "Button_Save_Click")
                      Case "FormUnlockCombine"
                          Dim C As ObnoLio.FormUnlockCombine = F
                          C.dgv_Combine.Rows(0).Cells("combine_G1").Value = "Group 1"
                          C.dgv_Combine.Rows(0).Cells("combine_G2").Value = "Group 2"
                          Press(C, "Button_Save_Click")
                      Case "Dlg_SetGz"
                          CType(F, ObnoLio.Dlg_SetGz).cmb_Gz.SelectedValue = 3
                          Press(F, "OK_Button_Click")
                      Case "Dlg_SetTz"
                          CType(F, ObnoLio.Dlg_SetTz).cmb_Tz.SelectedValue = 10
                          Press(F, "OK_Button_Click")
                      Case "DialogUserTzGzFilter"
                          Press(F, "TickMcAll_Click")
                          Press(F, "OK_Button_Click")
                  End Select
              End Sub)
        Dim Lines() As String = File.ReadAllLines(ClockFile("127.0.0.2_5005"))
        Assert.Contains(String.Join(vbTab, "tz", "10", "00 00 17 3B 08 00 11 1E 00 00 17 3B 00 00 17 3B 00 00 17 3B 00 00 17 3B 00 00 17 3B"), Lines)
        Assert.Contains(String.Join(vbTab, "group", "1", "0A 00 00"), Lines)
        Assert.Contains(String.Join(vbTab, "user", "8", "Bob", "", "", "0", "1", "3", "00 0A 00"), Lines)
        Assert.Contains(String.Join(vbTab, "unlock", "0C 00" & String.Concat(Enumerable.Repeat(" 00 00", 9))), Lines)
        Lines = File.ReadAllLines(ClockFile("127.0.0.1_4370"))
        Assert.Contains(String.Join(vbTab, "tz", "10", "00002359" & "08001730" & String.Concat(Enumerable.Repeat("00002359", 5))), Lines)
        Assert.Contains(String.Join(vbTab, "user", "8", "Bob", "", "", "0", "1", "3", "0:10:0"), Lines)
        Assert.Contains(String.Join(vbTab, "group", "1", "10::"), Lines)

        Conn.dgvDevice.SelectAll()
        Modal(Sub() Press(Opened(Of ObnoLio.DialogSelectTzGz)(Conn, "TSB_Tz_Click"), "Button_Mc2Pc_Click"),
              Sub(F)
                  Select Case F.GetType().Name
                      Case "FormGetUserTzGz"
                          Dim U As ObnoLio.FormGetUserTzGz = F
                          U.dgvConnected.Rows(0).Cells("Tick").Value = True
                          Press(U, "btn_GetUserGzTz_Click")
                          WaitFor(Function() U.btn_GetUserGzTz.Enabled)
                          U.TreeViewDepart.SelectedNode = U.TreeViewDepart.Nodes(0)
                          Assert.Equal({"Bob", "Group 3", "", "Day", ""}, Enumerable.Range(1, 5).Select(Function(i) CStr(U.dgvDbUser.Rows(0).Cells(i).Value)))
                          Press(U, "Button_GetTz_Click")
                          Press(U, "Button_GetCmTz_Click")
                      Case "FormGetTimeZone"
                          Dim Z As ObnoLio.FormGetTimeZone = F
                          Assert.Equal({"10", "Day", "08:00 - 17:30"}, Enumerable.Range(0, 3).Select(Function(i) CStr(Z.dgv_TZ.Rows(0).Cells(i).Value)))
                      Case "FormGetUnlockCombine"
                          Dim C As ObnoLio.FormGetUnlockCombine = F
                          Assert.Equal({"Group 1", "Group 2", ""}, Enumerable.Range(2, 3).Select(Function(i) CStr(C.dgv_Combine.Rows(0).Cells(i).Value)))
                  End Select
              End Sub)
    End Sub

    ''' <summary>
    ''' User time zones to a CZ clock's USB drive: user.dat holds each employee once and
    ''' template.dat each stored finger once; with the drive gone the upload tells of the failure.
    ''' </summary>
    <Fact>
    Public Sub UserTimeZonesGoToAUsbDriveOnceEach()
        Staff()
        Dim Drive As String = Path.Combine(Folder, "usb") & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Drive)
        Assert.True(QueryDeviceConnection.AddNew("1", "USB 1", 2, Drive, "4370", "115200", "0", "USB Drive(5Code)"))
        Dim Conn As ObnoLio.FormDeviceConnection = Connected()
        For Each Id As Integer In {8, 9}
            Assert.True(QueryAllEmployee.AddNewEmployee(Id, "E00" & Id, "Bob", 1, "1", "Bob", "-1", 0, 0, 1, "1:0:0", 0, True))
            Assert.True(QueryAllEmployee.AddNewTemplate(Table("ALL_Employee", "WHERE Emp_McId = " & Id).Rows(0)("Emp_ID"), New Byte() {1, 2, 3}, 0, "FpCZ", 0, "-1"))
        Next
        Dim Status As String = Nothing
        Dim Upload As Action = Sub() Modal(Sub() Press(Main, "Menu2_UserTimezone_Click"),
                                           Sub(F)
                                               If Not TypeOf F Is ObnoLio.FormSetUserTzGz Then Exit Sub
                                               Dim U As ObnoLio.FormSetUserTzGz = F
                                               U.dgvConnected.Rows(0).Cells("Tick").Value = True
                                               Press(U, "btn_SetUserGzTz_Click")
                                               WaitFor(Function() U.btn_SetUserGzTz.Enabled)
                                               Status = U.LblStatusPrefix.Text
                                           End Sub)
        Upload()
        Assert.Equal(ObnoLio.LangText("Upload successfully"), Status)
        Assert.Equal({2 * 28L, 2 * 608L}, {New FileInfo(Drive & "user.dat").Length, New FileInfo(Drive & "template.dat").Length})
        Directory.Delete(Drive, True)
        Upload()
        Assert.Equal(ObnoLio.LangText("Operation failed, please try again."), Status)
    End Sub

    ''' <summary>
    ''' Automatic download (AutoConnect on in App_SoftSetting, as the start reads it): FormMain's timer
    ''' opens FormAutoConnect, which reads every clock, empties only the logs holding more records
    ''' than the setting allows, and exports today's records as the export setting names them.
    ''' </summary>
    <Fact>
    Public Sub AutomaticDownloadReadsClearsAndExports()
        File.WriteAllText(ClockFile("127.0.0.1_4370"), Punch("7", "08:01:30", "1") & Punch("7", "17:05:00", "1"))
        File.WriteAllText(ClockFile("127.0.0.2_5005"), Punch("7", "08:02:00", "33"))
        File.WriteAllText(ClockFile("127.0.0.3_5005"), Punch("7", "08:03:00", "1"))
        For Each C As String() In {({"2", "127.0.0.1", "4370"}), ({"3", "127.0.0.2", "5005"}), ({"1", "127.0.0.3", "5005"})}
            Assert.True(QueryDeviceConnection.AddNew("1", C(1), CInt(C(0)), C(1), C(2), "115200", "0", "TCP/IP"))
        Next
        Dim Out As String = Path.Combine(Folder, "out")
        Directory.CreateDirectory(Out)
        ' An export setting as FormExportFile saves it: the user's SN and the time, 10 and 20 wide.
        Assert.True(QueryAddMainExport.AddNew("9Daily", "Text", Out, "en-US", False, False, 9, False, "", ""))
        Assert.True(QueryAddSubExport.AddNew(1, 3, "User SN", 1, 10, "Left", "><", "><", "><", "><", "", "Text", "><", "><", "IO_SN"))
        Assert.True(QueryAddSubExport.AddNew(1, 4, "Date and time", 2, 20, "Left", "><", "><", "><", "><", "dd/MM/yyyy HH:mm", "Date", "><", "><", "IO_Log"))
        Assert.True(QueryConfiguration.Update("AutoConnect_Time", "Yes", "00:00/15:00", "1", "1", ""))
        Assert.True(QueryConfiguration.Update("AutoConnect_Export", "Yes", "1", Out & "\yyyyMMdd.txt", "2", "1"))
        Using Splash As New ObnoLio.Form_SplashScreen
            Splash.GetType().GetMethod("ReadConfig", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Splash, Nothing)
        End Using
        Assert.True(ObnoLio.Var_AutoConnect)

        AutomaticDownload(Sub(F) WaitFor(Function() Not F.Visible))

        Assert.Equal(4, Table("ATT_InOut").Rows.Count)
        Assert.DoesNotContain("att", File.ReadAllText(ClockFile("127.0.0.1_4370")))
        Assert.Contains("att", File.ReadAllText(ClockFile("127.0.0.2_5005")))
        Dim Today As String = Date.Today.ToString("dd/MM/yyyy ")
        Assert.Equal({"E007      " & Today & "08:01", "E007      " & Today & "08:02", "E007      " & Today & "08:03", "E007      " & Today & "17:05"},
                     File.ReadAllLines(Path.Combine(Out, Date.Today.ToString("yyyyMMdd") & ".txt")).Select(Function(l) l.TrimEnd()))
    End Sub

    ''' <summary>
    ''' Automatic download when no clock answers: its window still closes, and the timer runs on.
    ''' </summary>
    <Fact>
    Public Sub AutomaticDownloadWithNoClockAnswering_ClosesItsWindow()
        Assert.True(QueryDeviceConnection.AddNew("1", "127.0.0.9", 2, "127.0.0.9", "4370", "115200", "0", "TCP/IP"))
        AutomaticDownload(Sub(F) Assert.True(WaitFor(Function() Not F.Visible, 5)))
    End Sub

    ''' <summary>
    ''' The timer's wait ended at a set time: FormMain opens FormAutoConnect for Answer. The end of
    ''' the run starts the timer again, which is then stopped.
    ''' </summary>
    Private Sub AutomaticDownload(ByVal Answer As Action(Of Form))
        ObnoLio.Var_AutoConnectAlarm = True
        Modal(Sub() Main.GetType().GetMethod("bgWTimer_RunWorkerCompleted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, New Object() {Main, New System.ComponentModel.RunWorkerCompletedEventArgs(Nothing, Nothing, False)}),
              Answer)
        Dim Timer As System.ComponentModel.BackgroundWorker = Main.GetType().GetProperty("bgWTimer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main)
        Assert.True(Timer.IsBusy)
        Timer.CancelAsync()
        WaitFor(Function() Not Timer.IsBusy)
    End Sub

    ''' <summary>
    ''' The live monitor watches the CZ clock App.config's OnlineViewIP names: a punch made there
    ''' shows the employee and is stored.
    ''' </summary>
    <Fact>
    Public Sub LiveMonitorShowsAndStoresAPunch()
        File.WriteAllText(ClockFile("127.0.0.1_4370"), "")
        Dim Conn As ObnoLio.FormDeviceConnection = Connected({"2", "127.0.0.1", "4370"})
        Dim Monitor As ObnoLio.FormVerifyEmployee = Opened(Of ObnoLio.FormVerifyEmployee)(Conn, "TSB_OnlineHr_Click")
        File.AppendAllText(ClockFile("127.0.0.1_4370"), Punch("7", "09:15:10", "1"))
        Assert.True(WaitFor(Function() Monitor.Label_Name.Text = "Ann"))
        Assert.Equal(Date.Today.Add(New TimeSpan(9, 15, 10)), CDate(Table("ATT_InOut", "WHERE Emp_ID = 'E007'").Rows(0)("Emp_InOut")))
    End Sub

    ''' <summary>
    ''' Device info: the connected clock's user and record counts, in the child window the
    ''' connection window opens, which stays open behind it.
    ''' </summary>
    <Fact>
    Public Sub DeviceInfoShowsTheClocksCounts()
        File.WriteAllText(ClockFile("127.0.0.1_4370"), String.Join(vbTab, "user", "1", "A") & vbLf & String.Join(vbTab, "user", "2", "B") & vbLf &
                                                       Punch("1", "08:00:00", "1") & Punch("2", "08:01:00", "1") & Punch("1", "17:00:00", "1"))
        Dim Conn As ObnoLio.FormDeviceConnection = Connected({"2", "127.0.0.1", "4370"})
        Dim Info As ObnoLio.FormDeviceDataInfo = Opened(Of ObnoLio.FormDeviceDataInfo)(Conn, "ToolStripButton5_Click")
        Dim Shown As New Dictionary(Of String, String)
        For Each r As DataGridViewRow In Info.dgvInfo.Rows
            Shown(r.Cells(0).Value.ToString) = r.Cells(1).Value.ToString
        Next
        Assert.Equal("2", Shown("User number"))
        Assert.Equal("3", Shown("Attdance number"))
        Info.Close()
        Assert.True(Conn.Visible)
    End Sub

    ''' <summary>
    ''' Bell setting from the connection window: bells written to the FK clock are read back in the
    ''' window opened again.
    ''' </summary>
    <Fact>
    Public Sub BellTimesAreWrittenAndReadBack()
        File.WriteAllText(ClockFile("127.0.0.2_5005"), "")
        Dim Conn As ObnoLio.FormDeviceConnection = Connected({"3", "127.0.0.2", "5005"})
        Modal(Sub() Press(Conn, "BellSetting_Click"),
              Sub(F)
                  Dim Bell As ObnoLio.FormBellSetting = F
                  Bell.dgvBell.Rows(2).Cells("BellUse").Value = True
                  Bell.dgvBell.Rows(2).Cells("BellHour").Value = "7"
                  Bell.dgvBell.Rows(2).Cells("BellMinute").Value = "30"
                  Bell.nudBellCount.Value = 3
                  Press(Bell, "Button_Save_Click")
              End Sub)
        Dim Shown() As Object = Nothing
        Modal(Sub() Press(Conn, "BellSetting_Click"),
              Sub(F)
                  Dim Bell As ObnoLio.FormBellSetting = F
                  ' The read on opening lets messages run first, so this answer can come before it.
                  Press(Bell, "Button_Read_Click")
                  Shown = {CBool(Bell.dgvBell.Rows(2).Cells("BellUse").Value), Bell.dgvBell.Rows(2).Cells("BellHour").Value, Bell.dgvBell.Rows(2).Cells("BellMinute").Value,
                           CBool(Bell.dgvBell.Rows(0).Cells("BellUse").Value), Bell.nudBellCount.Value}
              End Sub)
        Assert.Equal(New Object() {True, "7", "30", False, 3D}, Shown)
    End Sub

End Class
