Imports System.Drawing
Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Mono.Data.Sqlite
Imports ObnoLio
Imports ObnoLio.SytaToCalculate
Imports ObnoLio.SytaToDatabase

''' <summary>
''' Worked-time calculation: one time table slot of a day (CALATTENDANCE, as FormShiftTime's day
''' loop calls it), the time rules (CalcTimeRule) and the Calculate time job of FormShiftTime.
''' </summary>
Public Class CalculationTests

    Private Shared ReadOnly Day As Date = #3/5/2024#

    ''' <summary>
    ''' One slot of Day for an employee with every calculation switch on, with the time table
    ''' 08:00-17:00 (check-in 07:00-10:00, check-out 16:00-19:00, both required, 480 minutes after
    ''' a 60-minute break, 5 minutes' grace each way; normal day type 1, day off 3, holiday 4) and
    ''' the punches given as "HH:mm HH:mm ...".
    ''' </summary>
    Private Shared Function Slot(ByVal Punches As String, Optional ByVal Holiday As DataRow = Nothing, Optional ByVal Leave As DataRow = Nothing) As DataRow
        Dim TimeTable As New DataTable
        For Each Name As String In Split("TA_Name TA1 TA2 TA1_ON TA1_OFF TA2_ON TA2_OFF TA12_CIN TA12_COUT TA12_COUNT TA12_COUNT_Day " & _
                                         "TA12_TARGET TA12_TARGET_DF TA12_TARGET_H TA12_SPECIAL TA12_Break TA12_Late TA12_Early TA12_UseIO TA12_AddDay")
            TimeTable.Columns.Add(Name)
        Next
        TimeTable.Rows.Add("Day", "08:00", "17:00", "07:00", "10:00", "16:00", "19:00", True, True, 480, 1, 1, 3, 4, 1, 60, 5, 5, False, 0)
        Dim Employee As New DataTable
        For Each Name As String In Split("Emp_SN Emp_Name Emp_Cin Emp_Cout Emp_Cal_Late Emp_Cal_Early Emp_Cal_OT Emp_Cal_Holiday")
            Employee.Columns.Add(Name)
        Next
        Employee.Rows.Add("001", "Ann", True, True, True, True, True, True)
        Dim InOut As New DataTable
        InOut.Columns.Add("Emp_InOut", GetType(Date))
        InOut.Columns.Add("Emp_dwInOutMode", GetType(Integer))
        For Each Clock As String In Punches.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            InOut.Rows.Add(Day.Add(TimeSpan.Parse(Clock)), 0)
        Next
        Dim Shift As DataTable = Nothing
        CalculateAttendance.GenNewShiftTable(Shift)
        CALATTENDANCE(1, Day, False, Holiday, Leave, Employee.Rows(0), TimeTable.Rows(0), InOut, Shift, Nothing, Nothing, Nothing)
        Return Shift.Rows(0)
    End Function

    <Theory>
    <InlineData("08:04 17:00", "Y/NR/NN", 0.0, 0.0, 480.0)>
    <InlineData("07:58", "N/NR/NN", 0.0, 0.0, 0.0)>
    Public Sub WorkingDay_OnTimeGraceLateEarlyMissingOutAbsent(ByVal Punches As String, ByVal Status As String, _
                                                              ByVal Late As Double, ByVal Early As Double, ByVal Worked As Double)
        Dim Row As DataRow = Slot(Punches)
        Assert.Equal(Status, Row("Shift_Status"))
        Assert.Equal(Late, Row("Shift_Late"))
        Assert.Equal(Early, Row("Shift_Early"))
        Assert.Equal(Worked, Row("Shift_Real"))
        Assert.Equal(480.0, Row("Shift_Normal"))
    End Sub

    <Fact>
    Public Sub DayOffAndHoliday_OweNoTimeAndTakeTheirOwnType()
        Dim Holidays As New DataTable
        Holidays.Columns.Add("Holiday_ID")
        Dim Holiday As DataRow = Slot("", Holiday:=Holidays.Rows.Add(9))
        Assert.Equal("N/HD/NN", Holiday("Shift_Status"))
        Assert.Equal(9, Holiday("Shift_Reasons"))
        Assert.Equal(0.0, Holiday("Shift_Normal"))
    End Sub

    ''' <summary>
    ''' Leave rows as FormShiftTime spreads ALL_EmployeeLeave over the days; the leave type's
    ''' deduct flag comes from ATT_Header_LeaveLimit (assumes the seed has leave type ID 3).
    ''' </summary>
    <Fact>
    Public Sub Leave_DayLeaveIsNotWorkedAndHourLeaveExcusesLateness()
        FreshDatabase()
        Assert.True(QueryHeaderColumn.UpdateHeaderLeaveShift("ATT_Header_LeaveLimit", 3, "Sick leave", True, True, 60, "16"))
        Dim Leaves As New DataTable
        Leaves.Columns.Add("DateStart", GetType(Date))
        Leaves.Columns.Add("DateStop", GetType(Date))
        Leaves.Columns.Add("TypeLV", GetType(Integer))
        Leaves.Columns.Add("NameIDLV", GetType(Integer))
        Dim WholeDay As DataRow = Slot("", Leave:=Leaves.Rows.Add(Day, Day, 1, 3))
        Assert.Equal("N/-LV/NN", WholeDay("Shift_Status"))
        Assert.Equal(3, WholeDay("Shift_Reasons"))
        Dim Morning As DataRow = Slot("12:03 17:00", Leave:=Leaves.Rows.Add(Day.AddHours(8), Day.AddHours(12), 2, 3))
        Assert.Equal("Y/-LV/NN", Morning("Shift_Status"))
        Assert.Equal(240.0, Morning("Shift_Real"))
    End Sub

    <Fact>
    Public Sub TimeRules_RoundToTheDivideValueOrTakeTheStep()
        FreshDatabase()
        ' As FormShiftTime fills it from ATT_TimeRule: ID, name, rule, up/down, divide value, split.
        Dim Rules(7, 5) As Object
        Rules(0, 3) = 1 : Rules(0, 4) = 15 : Rules(0, 5) = 0.3
        Assert.Equal(30.0, CalcTimeRule(1, 0, 16, Rules))
        Rules(0, 3) = 2
        Assert.Equal(15.0, CalcTimeRule(1, 0, 29, Rules))
        Rules(0, 3) = 3
        Assert.Equal(15.0, CalcTimeRule(1, 0, 19, Rules))
        Assert.Equal(30.0, CalcTimeRule(1, 0, 20, Rules))
        Assert.True(QueryTimeRuleStep.AddNew(7, 1, 15, 0))
        Assert.True(QueryTimeRuleStep.AddNew(7, 16, 30, 30))
        Rules(1, 0) = 7
        Assert.Equal(0.0, CalcTimeRule(2, 1, 10, Rules))
        Assert.Equal(30.0, CalcTimeRule(2, 1, 20, Rules))
        Assert.Equal(45.0, CalcTimeRule(2, 1, 45, Rules))
    End Sub

    ''' <summary>
    ''' Calculate time as FormMain opens it (its default instance, in FormMain's culture), behind
    ''' the login: two employees given a Monday-to-Friday work table (weekend days off) in Work
    ''' schedule, Thursday 7 to Saturday 9 March 2024. Ann: on time, early by 30, works the
    ''' Saturday (overtime counted for both). Ben: absent, late by 20, Saturday off. Assumes the
    ''' schema and seed rows (the administrator, the header tables), the query classes
    ''' (QueryATTInOut.AddNew as FormShiftTime's cell edit calls it) and GetPrivilege reading
    ''' Var_AppPrivilege.
    ''' </summary>
    Friend Shared Sub WithTwoEmployeesCalculated(ByVal Check As Action(Of FormShiftTime))
        LogIn()
        Dim SavedCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Dim Culture As New CultureInfo("en-US")
        Culture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Thread.CurrentThread.CurrentCulture = Culture
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim Form As FormShiftTime = Nothing
        Try
            Dim Stack() As String = Enumerable.Repeat("", 13).ToArray()
            Stack(0) = "Test company"
            Assert.True(QueryAllCompany.AddNewCompany(Stack, Nothing))
            Dim ComID As Integer = LastID("ALL_Company", "Company_ID")
            Assert.True(QueryAllDepartment.AddNewDepartment("Shop", ComID, 0))
            Dim DeptID As Integer = LastID("ALL_Department", "Depart_ID")
            Assert.True(QueryATTTimeTable.AddNew("Day", "08:00", "17:00", "07:00", "10:00", "16:00", "19:00", True, True, 480, 1, 1, 3, 4, 1, 60, 5, 5, False, 0, ""))
            Assert.True(QueryATTDayTable.AddNew("Work", {LastID("ATT_TimeTable", "TA_ID"), 0, 0, 0, 0, 0, 0, 0, 0}, Color.Black, Color.White, "", 0))
            Dim DayID As Integer = LastID("ATT_DayTable", "Day_ID")
            Assert.True(QueryATTWorkTable.AddNew("Week", #3/4/2024#, #3/10/2024#, 0, DayID))
            Dim WorkID As Integer = LastID("ATT_WorkTable", "Work_ID")
            For i As Integer = 0 To 6
                Assert.True(QueryATTScheduleTemplate.AddNew(WorkID, #3/4/2024#.AddDays(i), IIf(i < 5, "W", "H") & DayID))
            Next
            For Each Emp As String In {"001 Ann", "002 Ben"}
                Assert.True(QueryAllEmployee.AddNewEmployee(CInt(Split(Emp)(0)), Split(Emp)(0), Split(Emp)(1), DeptID, CStr(ComID), Split(Emp)(1), "", 0, 0, 1, "", 0, False))
            Next
            Using Cn As New SqliteConnection("Data Source=" & App_strConnection.Split(";"c)(1).Split("="c)(1))
                Cn.Open()
                Using Cmd As New SqliteCommand("UPDATE ALL_Employee SET Emp_Cal_OT = 1", Cn)
                    Cmd.ExecuteNonQuery()
                End Using
            End Using
            For Each Punch As String In {"001 7 07:55", "001 7 17:05", "001 8 07:58", "001 8 16:30", "001 9 08:00", "001 9 17:00", _
                                         "002 8 08:20", "002 8 17:02"}
                Dim Part() As String = Split(Punch)
                QueryATTInOut.AddNew(Part(0), New Date(2024, 3, CInt(Part(1))).Add(TimeSpan.Parse(Part(2))), 99, 0, 0, "User")
            Next
            ' The administrator gets the new department (as FormAdminManage saves it) and logs in
            ' again.
            Assert.True(QueryAllAdministrator.UpdateAdminViewer(1, {"Comp0/Comp" & ComID, "TDept" & DeptID}))
            Assert.True(QuerySelectCompare.CheckUser("admin", "admin", "", Nothing))
            ' Both get the work table in Work schedule, the screen FormMain's menu opens.
            Answering(Sub() ObnoLio.My.MyProject.Forms.FormSchedule.ShowDialog(), Sub(Dialog) SetupTests.GiveWorkTable(Dialog, WorkID))

            Form = ObnoLio.My.MyProject.Forms.FormShiftTime
            Form.Show()
            Form.DTP_FindStart.Value = "07/03/2024"
            Form.DTP_FindStop.Value = "09/03/2024"
            Form.TSMI_CheckedAll.PerformClick()
            Form.TSB_CalTime.PerformClick()
            WaitFor(Form)
            Check(Form)
        Finally
            If Form IsNot Nothing Then Form.Close()
            Thread.CurrentThread.CurrentCulture = SavedCulture
        End Try
    End Sub

    <Fact>
    Public Sub CalculateTime_TwoEmployeesFiguresInEachView_AndCancel()
        WithTwoEmployeesCalculated(
            Sub(Form)
                Dim Daily As DataTable = Table(Form, "DT_ShiftDaily")
                Assert.Equal(6, Form.DataGridViewShiftDaily.Rows.Count)
                Dim Expect As New Dictionary(Of String, Double()) From {
                    {"001 07", {480, 480, 0, 0, 0, 0}}, {"001 08", {480, 450, 0, 30, 0, 0}}, {"001 09", {0, 0, 0, 0, 0, 480}},
                    {"002 07", {480, 0, 0, 0, 1, 0}}, {"002 08", {480, 460, 20, 0, 0, 0}}, {"002 09", {0, 0, 0, 0, 0, 0}}}
                For Each Row As DataRow In Daily.Rows
                    Dim Figures() As Double = Expect(Row("Emp_No") & " " & CDate(Row("WDATE")).ToString("dd"))
                    Assert.Equal(Figures, {"Normal", "Actual", "Late", "Early", "Absent", "OT15"}.Select(Function(c) CDbl(Row(c))).ToArray())
                Next
                Dim Sum As DataTable = Table(Form, "DT_ShiftSum")
                Assert.Equal(2, Sum.Rows.Count)
                Assert.Equal(930.0, Sum.Select("Emp_No = '001'")(0)("Actual"))
                Assert.Equal(480.0, Sum.Select("Emp_No = '001'")(0)("OT15"))
                Assert.Equal(1.0, Sum.Select("Emp_No = '002'")(0)("Absent"))
                ' The time view as shown: punches and worked time as hours, late and early minutes.
                Assert.Equal({"08:20", "17:02", "07:40", "20", "0"}, Cells(Form.DataGridViewShift, "Shift_Emp_SN", "002", 4, "Shift_Cin", "Shift_Cout", "Shift_Real", "Shift_Late", "Shift_Early"))
                ' Leave shown in days: Saturday, a day off with no normal minutes, gives no NaN.
                Assert.True(QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftDaily", 19, "dd0.00"))
                Assert.True(QueryHeaderColumn.UpdateHeaderFormat("ATT_Header_ShiftSum", 12, "dd0.00"))
                Form.TSB_CalTime.PerformClick()
                WaitFor(Form)
                Assert.Equal({""}, Cells(Form.DataGridViewShiftDaily, "Emp_No", "001", 2, "Leave_Dec"))
                Assert.Equal(0.0, Table(Form, "DT_ShiftSum").Select("Emp_No = '001'")(0)("Leave_Dec"))

                Form.TSB_CalTime.PerformClick()
                Form.CancelCalculate.PerformClick()
                WaitFor(Form)
                Assert.Equal("Cancel", Form.PgCaption.Text)
                Assert.Equal(0, Form.DataGridViewShift.Rows.Count)
            End Sub)
    End Sub

    ''' <summary>
    ''' The daily view's display settings, which the menu opens on the view's header table:
    ''' Form_HeaderShiftTable hides a column and its set-up (FormHeaderConfig) shows late time in
    ''' hours; the filter (FormRowFiltering) then keeps only the late days in both views.
    ''' </summary>
    <Fact>
    Public Sub DisplaySettingsAndFilter_ChangeWhatTheViewsShow()
        WithTwoEmployeesCalculated(
            Sub(Form)
                Answering(Sub() Form.TSMI_HeaderDayShift.PerformClick(),
                          Sub(Dialog)
                              If TypeOf Dialog Is Form_HeaderShiftTable Then
                                  Dim Columns As Form_HeaderShiftTable = Dialog
                                  Columns.ListViewShiftTableShow.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Reasons").Selected = True
                                  Press(Columns, "Button4_Click")
                                  Press(Columns, "Btn_HeaderConfig_Click")
                              ElseIf TypeOf Dialog Is FormHeaderConfig Then
                                  Dim SetUp As FormHeaderConfig = Dialog
                                  SetUp.DataGridView_Header.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(1).Value = "Late").Cells(3).Value = "HH0.00"
                                  Press(SetUp, "ButtonSave_Click")
                              End If
                              Dialog.Close()
                          End Sub)
                Assert.False(Form.DataGridViewShiftDaily.Columns.Contains("Reasons"))
                Assert.Equal({"0.33"}, Cells(Form.DataGridViewShiftDaily, "Emp_No", "002", 4, "Late"))

                Answering(Sub() Form.TSMI_DayFilter.PerformClick(),
                          Sub(Dialog)
                              If TypeOf Dialog Is FormRowFiltering Then
                                  CType(Dialog, FormRowFiltering).CheckBox_L.Checked = True
                                  Press(Dialog, "Button_Filter_Click")
                              End If
                              Dialog.Close()
                          End Sub)
                Assert.Equal(1, Form.DataGridViewShift.Rows.Count)
                Assert.Equal({"0.33"}, Cells(Form.DataGridViewShiftDaily, "Emp_No", "002", 0, "Late"))
                Assert.Equal(1, Form.DataGridViewShiftDaily.Rows.Count)
            End Sub)
    End Sub

    ''' <summary>
    ''' The display settings saved in Thai keep the headers' own names, which the views translate.
    ''' </summary>
    <Fact>
    Public Sub DisplaySettingsSavedInThai_KeepTheHeadersNames()
        WithTwoEmployeesCalculated(
            Sub(Form)
                Var_Language = "th-TH"
                Try
                    Answering(Sub() Form.TSMI_HeaderDayShift.PerformClick(),
                              Sub(Dialog)
                                  If TypeOf Dialog Is Form_HeaderShiftTable Then
                                      Press(Dialog, "Btn_HeaderConfig_Click")
                                  ElseIf TypeOf Dialog Is FormHeaderConfig Then
                                      Press(Dialog, "ButtonSave_Click")
                                  End If
                                  Dialog.Close()
                              End Sub)
                Finally
                    Var_Language = "en-US"
                End Try
                Assert.Single(TestSupport.Table("ATT_Header_ShiftDaily", "WHERE HeaderShift_Name = 'Late'").Rows)
            End Sub)
    End Sub

    ''' <summary>
    ''' The shown text of the named cells in row RowIndex of Grid, which must belong to the
    ''' employee KeyValue in column KeyColumn.
    ''' </summary>
    Private Shared Function Cells(ByVal Grid As DataGridView, ByVal KeyColumn As String, ByVal KeyValue As String, ByVal RowIndex As Integer, ByVal ParamArray Names() As String) As String()
        Assert.Equal(KeyValue, CStr(Grid.Rows(RowIndex).Cells(KeyColumn).Value))
        Return Names.Select(Function(n) CStr(Grid.Rows(RowIndex).Cells(n).FormattedValue)).ToArray()
    End Function

    Private Shared Function LastID(ByVal TableName As String, ByVal IDColumn As String) As Integer
        Dim Result As DataTable = Nothing
        QuerySelectCommand.GetTable("*", TableName, "ORDER BY " & IDColumn & " DESC", Result, False)
        Return CInt(Result.Rows(0)(IDColumn))
    End Function

    Private Shared Sub WaitFor(ByVal Form As FormShiftTime)
        Assert.True(TestSupport.WaitFor(Function() Not Form.BgWCalculate.IsBusy, 60))
    End Sub

    ''' <summary>
    ''' A result table of the form (what its views show and its exports write).
    ''' </summary>
    Private Shared Function Table(ByVal Form As FormShiftTime, ByVal Name As String) As DataTable
        Return CType(GetType(FormShiftTime).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form), DataTable)
    End Function

End Class
