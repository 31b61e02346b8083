Imports System.Windows.Forms
Imports ObnoLio
Imports ObnoLio.SytaToDatabase

''' <summary>
''' Holidays, leave, time tables and rules, day tables, work tables and work schedules, run as a
''' user runs them: the administrator logged in, FormMain's menu, the screen's buttons and the
''' modal dialogs they open, each worked in TestSupport.Answering while ShowDialog waits; the
''' program's message boxes are answered Yes / OK.
''' </summary>
Public Class SetupTests

    ''' <summary>
    ''' Logs in, puts in the rows Data adds and opens a new main window (its Load sets the
    ''' program's date culture and menus).
    ''' </summary>
    Private Shared Function Main(Optional ByVal Data As Action = Nothing) As FormMain
        TestSupport.LogIn()
        If Data IsNot Nothing Then Data()
        ObnoLio.My.MyProject.Forms.FormMain = Nothing
        ObnoLio.My.MyProject.Forms.FormMain.Show()
        Return ObnoLio.My.MyProject.Forms.FormMain
    End Function

    ''' <summary>
    ''' The screen of type T that the main window's menu item opens.
    ''' </summary>
    Private Shared Function Screen(Of T As Form)(ByVal Menu As Func(Of FormMain, ToolStripItem), Optional ByVal Data As Action = Nothing) As T
        Dim Window As FormMain = Main(Data)
        Menu(Window).PerformClick()
        Return Window.MdiChildren.OfType(Of T).Single()
    End Function

    ''' <summary>
    ''' Ann in department Staff of a new company, which the administrator is given the right to
    ''' see as FormAdminManage saves it and the login reads it. Returns her Emp_ID.
    ''' </summary>
    Private Shared Function Ann() As Integer
        QueryAllCompany.AddNewCompany(New String() {"Staff Co", "", "", "", "", "", "", "", "", "", "", "", ""}, Nothing)
        Dim ComID As Integer = Table("ALL_Company").Rows(0)("Company_ID")
        QueryAllDepartment.AddNewDepartment("Staff", ComID, 0)
        Dim DeptID As Integer = Table("ALL_Department").Rows(0)("Depart_ID")
        QueryAllEmployee.AddNewEmployee(9001, "S9001", "Ann", DeptID, CStr(ComID), "Ann", "", 0, 0, 1, "", 0, False)
        QueryAllAdministrator.UpdateAdminPrivilege(Var_Admin_ID, Var_AppPrivilege, New String() {"Comp0/Comp" & ComID, "TDept" & DeptID})
        Assert.True(QuerySelectCompare.CheckUser("admin", "admin", "", Nothing))
        Return Table("ALL_Employee").Rows(0)("Emp_ID")
    End Function

    ''' <summary>
    ''' A day table as FormDayTable saves it; returns its Day_ID.
    ''' </summary>
    Private Shared Function DayTable(ByVal Name As String) As Integer
        Assert.True(QueryATTDayTable.AddNew(Name, New Integer(8) {}, Drawing.Color.Black, Drawing.Color.Yellow, "", 0))
        Return Table("ATT_DayTable", "WHERE Day_Name = '" & Name & "'").Rows(0)("Day_ID")
    End Function

    ' A holiday added with the dialog's own date (today) and a name only; the year button's
    ' calendar stays open for the pick and moves the list to the picked year, whose holiday is
    ' then deleted.
    <Fact>
    Public Sub Holidays_AddedOnTodayAndListedByThePickedYear()
        Dim Picked As New Date(Today.Year + 1, 2, 3)
        Dim Holidays As FormHoliDay = Screen(Of FormHoliDay)(Function(Window) Window.Menu3_Holiday, Sub() QueryAllHoliday.AddNewHoliday("Next Year", Picked, Picked.AddHours(23)))
        Answering(Sub() Holidays.TSB_Add.PerformClick(), Sub(Dialog)
                                                             Dim Add As DialogAddEditHoliday = Dialog
                                                             Add.TextHolidayName.Text = "Founding Day"
                                                             Add.OK_Button.PerformClick()
                                                         End Sub)
        Dim Saved As DataRow = Table("ALL_Holiday", "WHERE Holiday_Name = 'Founding Day'").Rows(0)
        Assert.Equal(Today, CDate(Saved("Holiday_DateBegin")))
        Assert.Equal(Today.AddHours(23).AddMinutes(59), CDate(Saved("Holiday_DateEnd")))
        Assert.Equal(1, Holidays.dgvHoliday.Rows.Count)
        Assert.Equal("Founding Day", Holidays.dgvHoliday.Rows(0).Cells("Holiday_Name").Value)

        Answering(Sub() Holidays.TSB_Year.PerformClick(), Sub(Dialog)
                                                              Dim Calendar As DialogCalendar = Dialog
                                                              Calendar.MonthCalendar1.SetDate(Picked)
                                                              GetType(MonthCalendar).GetMethod("OnDateSelected", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                                                                  .Invoke(Calendar.MonthCalendar1, New Object() {New DateRangeEventArgs(Picked, Picked)})
                                                          End Sub)
        Assert.Equal(Today.Year + 1, Var_Holiday_NowYear)
        Assert.Equal("Next Year", Holidays.dgvHoliday.Rows.Cast(Of DataGridViewRow).Single().Cells("Holiday_Name").Value)
        Holidays.dgvHoliday.Rows(0).Selected = True
        Answering(Sub() Holidays.TSB_Delete.PerformClick(), Sub(Dialog) Dialog.Close())
        Assert.Equal(0, Holidays.dgvHoliday.Rows.Count)
        Assert.Equal(1, Table("ALL_Holiday").Rows.Count)
        Holidays.Close()
    End Sub

    ' Leave needs a checked employee; leave of one leave name is refused past the employee's limit
    ' for the year (column n of ALL_EmployeeLeaveLimit for leave name n); an edit counts the other
    ' leave only; the leave is deleted.
    <Fact>
    Public Sub Leave_KeptWithinTheYearsLimitOfItsLeaveName()
        Dim EmpID As Integer
        Dim Leave As FormLeave = Screen(Of FormLeave)(Function(Window) Window.Menu3_Leave, Sub() EmpID = Ann())
        Dim Limits(19) As Double
        Limits(0) = 5
        Assert.True(QueryAllEmployee.AddNewLeaveLimit(EmpID, Today.Year, Limits))
        Answering(Sub() Leave.TSB_Add.PerformClick())
        Assert.Equal(LangText("Please select") & " " & LangText("Employee"), Leave.tsbl_prefix.Text)
        Dim Node As TreeNode = Leave.TreeViewEmployee.Nodes(0).Nodes(0).Nodes(0)
        Node.Checked = True
        For Each Days As String In New String() {"2", "4"}
            Answering(Sub() Leave.TSB_Add.PerformClick(), Sub(Dialog)
                                                              Dim Add As DialogAddEditLeave = Dialog
                                                              Add.TextBoxDayCount.Text = Days
                                                              Add.TextBoxHrDay.Text = "8"
                                                              Add.ComboBoxType.SelectedValue = 1
                                                              Add.ComboBoxLeaveName.SelectedValue = 3
                                                              Add.OK_Button.PerformClick()
                                                          End Sub)
        Next
        Leave.TreeViewEmployee.SelectedNode = Node
        Assert.Equal(1, Leave.dgvLeave.Rows.Count)
        Assert.Equal("Leave 01", Leave.dgvLeave.Rows(0).Cells("Leave_Name").Value)

        Leave.dgvLeave.Rows(0).Selected = True
        Answering(Sub() Leave.TSB_Edit.PerformClick(), Sub(Dialog)
                                                           Dim Edit As DialogAddEditLeave = Dialog
                                                           Edit.TextBoxDayCount.Text = "5"
                                                           Edit.OK_Button.PerformClick()
                                                       End Sub)
        Dim Saved As DataRow = Table("ALL_EmployeeLeave").Rows.Cast(Of DataRow).Single()
        Assert.Equal(5.0, CDbl(Saved("Leave_DayCount")))
        Assert.Equal(Today, CDate(Saved("Leave_DateStart")))
        Leave.dgvLeave.Rows(0).Selected = True
        Answering(Sub() Leave.TSB_Delete.PerformClick(), Sub(Dialog) Dialog.Close())
        Assert.Equal(0, Leave.dgvLeave.Rows.Count)
        Assert.Equal(0, Table("ALL_EmployeeLeave").Rows.Count)
        Leave.Close()
    End Sub

    ' The leave name list takes a name once, under the id typed: the popup refuses a taken one and
    ' stays open.
    <Fact>
    Public Sub LeaveName_IsAddedOnce()
        Dim Leave As FormLeave = Screen(Of FormLeave)(Function(Window) Window.Menu3_Leave)
        Answering(Sub() Leave.TSB_LeaveName.PerformClick(), Sub(Dialog)
                                                                If TypeOf Dialog Is DialogLeaveName Then
                                                                    Dim Names As DialogLeaveName = Dialog
                                                                    Names.BTNAddNew.PerformClick()
                                                                    Names.BTNAddNew.PerformClick()
                                                                    Assert.Equal(1, Names.dgvLeaveName.Rows.Count)
                                                                Else
                                                                    Dim Popup As DialogLeaveNamePopup = Dialog
                                                                    Popup.txtId.Text = "7"
                                                                    Popup.txtname.Text = "Sick"
                                                                    Popup.OK_Button.PerformClick()
                                                                End If
                                                            End Sub)
        Dim Added As DataRow = Table("ALL_LeaveName").Rows.Cast(Of DataRow).Single()
        Assert.Equal({"7", "Sick"}, {CStr(Added("Leave_ID")), CStr(Added("Leave_Name"))})
        Leave.Close()
    End Sub

    ' A time table over midnight counts its span into the next day, less the break, in minutes.
    <Fact>
    Public Sub TimeTable_OvernightShiftIsSavedAndEdited()
        Dim Tables As FormTimeTable = Screen(Of FormTimeTable)(Function(Window) Window.Menu4_TimeTable)
        Tables.TSB_Add.PerformClick()
        Tables.TA_NAMETextBox.Text = "Night"
        Tables.TA1MaskedTextBox.Text = "22:00"
        Tables.TA2MaskedTextBox.Text = "06:00"
        Tables.TA12_BreakTextBox.Text = "60"
        Tables.TA12_TARGET_ComboBox.SelectedValue = 1
        Tables.TA12_TARGET_DFComboBox.SelectedValue = 3
        Tables.TA12_TARGET_HComboBox.SelectedValue = 4
        Tables.TA12_SPECIALComboBox.SelectedValue = 1
        Answering(Sub() Tables.TSB_Save.PerformClick())
        Dim Saved As DataRow = Table("ATT_TimeTable").Rows(0)
        Assert.Equal(420.0, CDbl(Saved("TA12_COUNT")))
        Assert.Equal(3, CInt(Saved("TA12_TARGET_DF")))
        Assert.Equal(4, CInt(Saved("TA12_TARGET_H")))

        Tables.dgvTimeTable.ClearSelection()
        Tables.dgvTimeTable.Rows(0).Selected = True
        Tables.TSB_Edit.PerformClick()
        Tables.TA2MaskedTextBox.Text = "07:00"
        Answering(Sub() Tables.TSB_Save.PerformClick())
        Assert.Equal(480.0, CDbl(Table("ATT_TimeTable").Rows(0)("TA12_COUNT")))
        Tables.Close()
    End Sub

    ' From the employee screen: a rule made in FormTimeRule's dialog is given to Ann's late
    ' column through the rule picker.
    <Fact>
    Public Sub TimeRule_MadeAndGivenToAnEmployee()
        Dim Employees As FormEmployee = Screen(Of FormEmployee)(Function(Window) Window.Menu3_Employee, Sub() Ann())
        Answering(Sub() Employees.TSB_TimeRule.PerformClick(), Sub(Dialog)
                                                                   If TypeOf Dialog Is FormUserTimeRule Then
                                                                       Dim Rules As FormUserTimeRule = Dialog
                                                                       Rules.TSB_SetRule.PerformClick()
                                                                       Rules.TreeViewEmployee.SelectedNode = Rules.TreeViewEmployee.Nodes(0).Nodes(0)
                                                                       Rules.dgvEmployee.ClearSelection()
                                                                       Rules.dgvEmployee.Rows(0).Cells("Emp_Late").Selected = True
                                                                       Rules.CMS_SelectRule.PerformClick()
                                                                   ElseIf TypeOf Dialog Is FormTimeRule Then
                                                                       CType(Dialog, FormTimeRule).TSB_AddDay.PerformClick()
                                                                   ElseIf TypeOf Dialog Is DialogTimeRule Then
                                                                       Dim Rule As DialogTimeRule = Dialog
                                                                       Rule.txtRuleName.Text = "Late 15"
                                                                       Rule.cmbType.SelectedValue = 1
                                                                       Rule.txtDevide.Text = "15"
                                                                       Rule.OK_Button.PerformClick()
                                                                   Else
                                                                       Dim Pick As FormSelectTimeRule = Dialog
                                                                       Pick.cmb_Rule.SelectedIndex = 1
                                                                       Pick.OK_Button.PerformClick()
                                                                   End If
                                                               End Sub)
        Dim RuleID As Integer = Table("ATT_TimeRule").Rows(0)("TimeRule_ID")
        Assert.Equal(RuleID & "/0/0/0/0/0/0/0", Table("ALL_Employee").Rows(0)("Emp_TimeRule"))
        Employees.Close()
    End Sub

    ' A day table keeps its colour as the schedule screens read it; an auto shift takes its days
    ' from DialogAutoDayTable, which offers the plain day tables; the auto shift is deleted.
    <Fact>
    Public Sub DayTable_AutoShiftPicksItsDaysInTheDialog()
        Dim Days As FormDayTable = Screen(Of FormDayTable)(Function(Window) Window.Menu4_DayTable)
        Days.TSB_Add.PerformClick()
        Days.TxtDayName.Text = "Shift A"
        Days.LblColor.BackColor = Drawing.Color.Yellow
        Days.TSB_Save.PerformClick()
        Dim Shift As DataRow = Table("ATT_DayTable", "WHERE Day_Name = 'Shift A'").Rows(0)
        Assert.Equal(Drawing.Color.Yellow.ToArgb(), Drawing.ColorTranslator.FromWin32(CInt(CDbl(Shift("Day_BackColor")))).ToArgb())
        Days.TSB_Add.PerformClick()
        Days.TxtDayName.Text = "Rotate"
        Days.ChkAuto.Checked = True
        Answering(Sub() Days.BtnAutoAdd.PerformClick(), Sub(Dialog)
                                                            Dim Auto As DialogAutoDayTable = Dialog
                                                            Auto.DgvDayTable.Rows(0).Selected = True
                                                            Auto.OK_Button.PerformClick()
                                                        End Sub)
        Days.TSB_Save.PerformClick()
        Dim Saved As DataRow = Table("ATT_DayTable", "WHERE Day_Name = 'Rotate'").Rows(0)
        Assert.Equal("/" & Shift("Day_ID"), Saved("Day_AutoShift"))
        Assert.Equal(1, CInt(Saved("Day_Function")))
        Answering(Sub() Days.TSB_Delete.PerformClick(), Sub(Dialog) Dialog.Close())
        Assert.Empty(Table("ATT_DayTable", "WHERE Day_Name = 'Rotate'").Rows)
        Days.Close()
    End Sub

    ''' <summary>
    ''' Fills the new work table dialog as the temporary table "Month" of the shift, for the ten days
    ''' from First, and presses OK.
    ''' </summary>
    Private Shared Sub AddTemporaryMonth(ByVal Add As DlgAddEditWorkTable, ByVal ShiftID As Integer, ByVal First As Date)
        Add.WnameTextBox.Text = "Month"
        Add.cmbtype.SelectedValue = 1
        Add.CmbDayTable.SelectedValue = ShiftID
        Add.DtpDate1.Value = CStr(First)
        Add.DtpDate2.Value = CStr(First.AddDays(9))
        Add.OK_Button.PerformClick()
    End Sub

    ' Work table: a temporary work table gets one day per date of its range; a day is then set off.
    <Fact>
    Public Sub WorkTable_TemporaryTableFillsItsDates()
        Dim Window As FormMain = Main()
        Dim ShiftID As Integer = DayTable("Shift A")
        Dim First As New Date(Today.Year, Today.Month, 1)
        Answering(Sub() Window.Menu4_WorkTable.PerformClick(), Sub(Dialog)
                                                                  If TypeOf Dialog Is DlgAddEditWorkTable Then
                                                                      AddTemporaryMonth(Dialog, ShiftID, First)
                                                                  Else
                                                                      Dim Schedules As FormScheduleTemplate = Dialog
                                                                      Schedules.TSB_Add.PerformClick()
                                                                      Schedules.ListViewWeek.Items(0).Selected = True
                                                                      Schedules.DGVCalendar.ClearSelection()
                                                                      Schedules.DGVCalendar.Rows.Cast(Of DataGridViewRow).SelectMany(Function(Row) Row.Cells.Cast(Of DataGridViewCell)) _
                                                                          .First(Function(Cell) Cell.ColumnIndex > 0 AndAlso ("" & Cell.Value).StartsWith(First.AddDays(2).ToString("dd/MM/yyyy"))).Selected = True
                                                                      Schedules.CMT_WE01.PerformClick()
                                                                  End If
                                                              End Sub)
        Dim Days As DataTable = Table("ATT_ScheduleTemplate", "ORDER BY Schedule_Date")
        Assert.Equal(10, Days.Rows.Count)
        Assert.Equal(First.AddDays(9), CDate(Days.Rows(9)("Schedule_Date")))
        Assert.Equal("W" & ShiftID, Days.Rows(0)("Schedule_DayIDstr"))
        Assert.Equal("H" & ShiftID, Days.Rows(2)("Schedule_DayIDstr"))
    End Sub

    ' Work table: a new work table named as an existing one gets the days of its own range.
    <Fact>
    Public Sub WorkTable_NamedAsAnotherFillsItsOwnDates()
        Dim Window As FormMain = Main()
        Dim ShiftID As Integer = DayTable("Shift A")
        Assert.True(QueryATTWorkTable.AddNew("Month", #1/4/2010#, #1/10/2010#, 0, ShiftID))
        Dim First As New Date(Today.Year, Today.Month, 1)
        Answering(Sub() Window.Menu4_WorkTable.PerformClick(), Sub(Dialog)
                                                                  If TypeOf Dialog Is DlgAddEditWorkTable Then
                                                                      AddTemporaryMonth(Dialog, ShiftID, First)
                                                                  Else
                                                                      CType(Dialog, FormScheduleTemplate).TSB_Add.PerformClick()
                                                                  End If
                                                              End Sub)
        Dim NewID As Integer = Table("ATT_WorkTable", "ORDER BY Work_ID DESC").Rows(0)("Work_ID")
        Assert.Equal(10, Table("ATT_ScheduleTemplate", "WHERE Schedule_WorkID = " & NewID).Rows.Count)
    End Sub

    ''' <summary>
    ''' Works FormSchedule (Dialog, as shown) as a user gives the first department's employees a
    ''' work table: the department picked in the tree, all its employees in the list, the work
    ''' table WorkID chosen, Run.
    ''' </summary>
    Friend Shared Sub GiveWorkTable(ByVal Dialog As Form, ByVal WorkID As Integer)
        Dim Schedule As FormSchedule = Dialog
        Schedule.TreeViewEmployee.SelectedNode = Schedule.TreeViewEmployee.Nodes(0).Nodes(0)
        For Each Item As ListViewItem In Schedule.ListViewEmpSchedule.Items
            Item.Selected = True
        Next
        Schedule.ComboBoxWork.SelectedValue = WorkID
        Schedule.TSB_Run.PerformClick()
    End Sub

    ' Work schedule: both employees of the department picked get the chosen work table.
    <Fact>
    Public Sub WorkSchedule_EmployeesOfADepartmentGetAWorkTable()
        Dim Window As FormMain = Main(Sub()
                                          Ann()
                                          Dim Staff As DataRow = Table("ALL_Department").Rows(0)
                                          QueryAllEmployee.AddNewEmployee(9002, "S9002", "Ben", Staff("Depart_ID"), CStr(Staff("Company_ID")), "Ben", "", 0, 0, 1, "", 0, False)
                                      End Sub)
        Assert.True(QueryATTWorkTable.AddNew("Office", #1/4/2010#, #1/10/2010#, 0, DayTable("Shift A")))
        Dim WorkID As Integer = Table("ATT_WorkTable").Rows(0)("Work_ID")
        Answering(Sub() Window.Menu4_Schedule.PerformClick(), Sub(Dialog) GiveWorkTable(Dialog, WorkID))
        Assert.Equal(Table("ALL_Employee").Rows.Cast(Of DataRow).Select(Function(r) CInt(r("Emp_ID"))).OrderBy(Function(id) id),
                     Table("ALL_EmployeeWorkTableFix", "WHERE EmpWork_WorkID = " & WorkID).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("EmpWork_EmpID"))).OrderBy(Function(id) id))
    End Sub

End Class
