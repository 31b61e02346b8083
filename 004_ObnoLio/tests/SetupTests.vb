Imports System.Windows.Forms
Imports ObnoLio
Imports ObnoLio.SytaToDatabase

''' <summary>
''' Holidays, leave, time tables and rules, day tables, work tables and work schedules, run as a
''' user runs them: the administrator logged in, FormMain's menu, the screen's buttons and the
''' modal dialogs they open. A dialog is filled and closed by a timer while ShowDialog waits; the
''' program's message boxes are answered Yes / OK.
''' </summary>
Public Class SetupTests

    Private Shared Failure As Exception
    Private Shared ReadOnly Waiting As New List(Of Timer)
    Private Shared Depth As Integer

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
    ''' What the user does in the window of type T that the next click opens.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal Act As Action(Of T))
        Dim Tick As New Timer With {.Interval = 20}
        Waiting.Add(Tick)
        AddHandler Tick.Tick, Sub()
                                  Dim Shown As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(F) F.Visible)
                                  If Shown Is Nothing Then Return
                                  Tick.Dispose()
                                  Waiting.Remove(Tick)
                                  Dim Closing As Boolean = False
                                  AddHandler Shown.FormClosing, Sub() Closing = True
                                  Try
                                      Act(Shown)
                                      If Not Closing Then Throw New Exception(Shown.Name & " stayed open")
                                  Catch ex As Exception
                                      Failure = ex
                                      Shown.Close()
                                  End Try
                              End Sub
        Tick.Start()
    End Sub

    ''' <summary>
    ''' Clicks the button or menu item and answers the message boxes until the dialogs the click
    ''' opened are done; a failure in them fails here.
    ''' </summary>
    Private Shared Sub Click(ByVal Item As Object)
        Dim Agree As New Timer With {.Interval = 20}
        AddHandler Agree.Tick, Sub()
                                   For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(F) F.GetType().Name = "MessageBoxForm").ToList()
                                       Box.Controls.OfType(Of Button).First(Function(B) B.Text = "Yes" Or B.Text = "OK").PerformClick()
                                   Next
                               End Sub
        Agree.Start()
        Depth += 1
        Item.PerformClick()
        Depth -= 1
        Agree.Dispose()
        If Depth = 0 Then
            Waiting.ForEach(Sub(Tick) Tick.Dispose())
            Waiting.Clear()
        End If
        If Failure IsNot Nothing And Depth = 0 Then
            Dim Failed As Exception = Failure
            Failure = Nothing
            Throw New Exception("A dialog failed", Failed)
        End If
    End Sub

    Private Shared Function Table(ByVal Name As String, Optional ByVal Where As String = "") As DataTable
        Dim DT As DataTable = Nothing
        QuerySelectCommand.ReadTable("*", Name, Where, DT)
        Return DT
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
    ' calendar stays open for the pick and moves the list to the picked year.
    <Fact>
    Public Sub Holidays_AddedOnTodayAndListedByThePickedYear()
        Dim Holidays As FormHoliDay = Screen(Of FormHoliDay)(Function(Window) Window.Menu3_Holiday)
        OnDialog(Of DialogAddEditHoliday)(Sub(Dialog)
                                              Dialog.TextHolidayName.Text = "Founding Day"
                                              Dialog.OK_Button.PerformClick()
                                          End Sub)
        Click(Holidays.TSB_Add)
        Dim Saved As DataRow = Table("ALL_Holiday").Rows(0)
        Assert.Equal(Today, CDate(Saved("Holiday_DateBegin")))
        Assert.Equal(Today.AddHours(23).AddMinutes(59), CDate(Saved("Holiday_DateEnd")))
        Assert.Equal("Founding Day", Holidays.dgvHoliday.Rows(0).Cells("Holiday_Name").Value)

        OnDialog(Of DialogCalendar)(Sub(Dialog)
                                        Dim Picked As New Date(Today.Year + 1, 2, 3)
                                        Dialog.MonthCalendar1.SetDate(Picked)
                                        GetType(MonthCalendar).GetMethod("OnDateSelected", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                                            .Invoke(Dialog.MonthCalendar1, New Object() {New DateRangeEventArgs(Picked, Picked)})
                                    End Sub)
        Click(Holidays.TSB_Year)
        Assert.Equal(Today.Year + 1, Var_Holiday_NowYear)
        Assert.Equal(0, Holidays.dgvHoliday.Rows.Count)
        Holidays.Close()
    End Sub

    ' Leave of one leave name is refused past the employee's limit for the year (column n of
    ' ALL_EmployeeLeaveLimit for leave name n); an edit counts the other leave only.
    <Fact>
    Public Sub Leave_KeptWithinTheYearsLimitOfItsLeaveName()
        Dim EmpID As Integer
        Dim Leave As FormLeave = Screen(Of FormLeave)(Function(Window) Window.Menu3_Leave, Sub() EmpID = Ann())
        Dim Limits(19) As Double
        Limits(0) = 5
        Assert.True(QueryAllEmployee.AddNewLeaveLimit(EmpID, Today.Year, Limits))
        Dim Node As TreeNode = Leave.TreeViewEmployee.Nodes(0).Nodes(0).Nodes(0)
        Node.Checked = True
        For Each Days As String In New String() {"2", "4"}
            OnDialog(Of DialogAddEditLeave)(Sub(Dialog)
                                                Dialog.TextBoxDayCount.Text = Days
                                                Dialog.TextBoxHrDay.Text = "8"
                                                Dialog.ComboBoxType.SelectedValue = 1
                                                Dialog.ComboBoxLeaveName.SelectedValue = 3
                                                Dialog.OK_Button.PerformClick()
                                            End Sub)
            Click(Leave.TSB_Add)
        Next
        Leave.TreeViewEmployee.SelectedNode = Node
        Assert.Equal(1, Leave.dgvLeave.Rows.Count)
        Assert.Equal("Leave 01", Leave.dgvLeave.Rows(0).Cells("Leave_Name").Value)

        Leave.dgvLeave.Rows(0).Selected = True
        OnDialog(Of DialogAddEditLeave)(Sub(Dialog)
                                            Dialog.TextBoxDayCount.Text = "5"
                                            Dialog.OK_Button.PerformClick()
                                        End Sub)
        Click(Leave.TSB_Edit)
        Dim Saved As DataRow = Table("ALL_EmployeeLeave").Rows.Cast(Of DataRow).Single()
        Assert.Equal(5.0, CDbl(Saved("Leave_DayCount")))
        Assert.Equal(Today, CDate(Saved("Leave_DateStart")))
        Leave.Close()
    End Sub

    ' The leave name list takes a name once: the popup refuses a taken one and stays open.
    <Fact>
    Public Sub LeaveName_IsAddedOnce()
        Dim Leave As FormLeave = Screen(Of FormLeave)(Function(Window) Window.Menu3_Leave)
        OnDialog(Of DialogLeaveName)(Sub(Names)
                                         For Each Taken As Boolean In New Boolean() {False, True}
                                             OnDialog(Of DialogLeaveNamePopup)(Sub(Popup)
                                                                                   Popup.txtId.Text = "7"
                                                                                   Popup.txtname.Text = "Sick"
                                                                                   Popup.OK_Button.PerformClick()
                                                                                   If Taken Then Popup.Cancel_Button.PerformClick()
                                                                               End Sub)
                                             Click(Names.BTNAddNew)
                                         Next
                                         Assert.Equal(1, Names.dgvLeaveName.Rows.Count)
                                         Names.Close()
                                     End Sub)
        Click(Leave.TSB_LeaveName)
        Assert.Equal("Sick", Table("ALL_LeaveName").Rows.Cast(Of DataRow).Single()("Leave_Name"))
        Leave.Close()
    End Sub

    ' A time table over midnight counts its span into the next day, less the break, in minutes.
    <Fact>
    Public Sub TimeTable_OvernightShiftIsSavedAndEdited()
        Dim Tables As FormTimeTable = Screen(Of FormTimeTable)(Function(Window) Window.Menu4_TimeTable)
        Click(Tables.TSB_Add)
        Tables.TA_NAMETextBox.Text = "Night"
        Tables.TA1MaskedTextBox.Text = "22:00"
        Tables.TA2MaskedTextBox.Text = "06:00"
        Tables.TA12_BreakTextBox.Text = "60"
        Tables.TA12_TARGET_ComboBox.SelectedValue = 1
        Tables.TA12_TARGET_DFComboBox.SelectedValue = 3
        Tables.TA12_TARGET_HComboBox.SelectedValue = 4
        Tables.TA12_SPECIALComboBox.SelectedValue = 1
        Click(Tables.TSB_Save)
        Dim Saved As DataRow = Table("ATT_TimeTable").Rows(0)
        Assert.Equal(420.0, CDbl(Saved("TA12_COUNT")))
        Assert.Equal(3, CInt(Saved("TA12_TARGET_DF")))
        Assert.Equal(4, CInt(Saved("TA12_TARGET_H")))

        Tables.dgvTimeTable.ClearSelection()
        Tables.dgvTimeTable.Rows(0).Selected = True
        Click(Tables.TSB_Edit)
        Tables.TA2MaskedTextBox.Text = "07:00"
        Click(Tables.TSB_Save)
        Assert.Equal(480.0, CDbl(Table("ATT_TimeTable").Rows(0)("TA12_COUNT")))
        Tables.Close()
    End Sub

    ' From the employee screen: a rule made in FormTimeRule's dialog is given to Ann's late
    ' column through the rule picker.
    <Fact>
    Public Sub TimeRule_MadeAndGivenToAnEmployee()
        Dim Employees As FormEmployee = Screen(Of FormEmployee)(Function(Window) Window.Menu3_Employee, Sub() Ann())
        OnDialog(Of FormUserTimeRule)(Sub(Rules)
                                          OnDialog(Of FormTimeRule)(Sub(List)
                                                                        OnDialog(Of DialogTimeRule)(Sub(Dialog)
                                                                                                        Dialog.txtRuleName.Text = "Late 15"
                                                                                                        Dialog.cmbType.SelectedValue = 1
                                                                                                        Dialog.txtDevide.Text = "15"
                                                                                                        Dialog.OK_Button.PerformClick()
                                                                                                    End Sub)
                                                                        Click(List.TSB_AddDay)
                                                                        List.Close()
                                                                    End Sub)
                                          Click(Rules.TSB_SetRule)
                                          Rules.TreeViewEmployee.SelectedNode = Rules.TreeViewEmployee.Nodes(0).Nodes(0)
                                          Rules.dgvEmployee.ClearSelection()
                                          Rules.dgvEmployee.Rows(0).Cells("Emp_Late").Selected = True
                                          OnDialog(Of FormSelectTimeRule)(Sub(Pick)
                                                                              Pick.cmb_Rule.SelectedIndex = 1
                                                                              Pick.OK_Button.PerformClick()
                                                                          End Sub)
                                          Click(Rules.CMS_SelectRule)
                                          Rules.Close()
                                      End Sub)
        Click(Employees.TSB_TimeRule)
        Dim RuleID As Integer = Table("ATT_TimeRule").Rows(0)("TimeRule_ID")
        Assert.Equal(RuleID & "/0/0/0/0/0/0/0", Table("ALL_Employee").Rows(0)("Emp_TimeRule"))
        Employees.Close()
    End Sub

    ' An auto shift takes its days from DialogAutoDayTable, which offers the plain day tables.
    <Fact>
    Public Sub DayTable_AutoShiftPicksItsDaysInTheDialog()
        Dim ShiftID As Integer
        Dim Days As FormDayTable = Screen(Of FormDayTable)(Function(Window) Window.Menu4_DayTable, Sub() ShiftID = DayTable("Shift A"))
        Click(Days.TSB_Add)
        Days.TxtDayName.Text = "Rotate"
        Days.ChkAuto.Checked = True
        OnDialog(Of DialogAutoDayTable)(Sub(Dialog)
                                            Dialog.DgvDayTable.Rows(0).Selected = True
                                            Dialog.OK_Button.PerformClick()
                                        End Sub)
        Click(Days.BtnAutoAdd)
        Click(Days.TSB_Save)
        Dim Saved As DataRow = Table("ATT_DayTable", "WHERE Day_Name = 'Rotate'").Rows(0)
        Assert.Equal("/" & ShiftID, Saved("Day_AutoShift"))
        Assert.Equal(1, CInt(Saved("Day_Function")))
        Days.Close()
    End Sub

    ' A week added to a work table gets its days from the day table picker, Sunday as a holiday.
    <Fact>
    Public Sub WorkTable_WeekOfPickedDaysIsSaved()
        Dim Window As FormMain = Main()
        Dim ShiftID As Integer = DayTable("Shift A")
        Assert.True(QueryATTWorkTable.AddNew("Office", #1/4/2010#, #1/10/2010#, 0, ShiftID))
        OnDialog(Of FormWorkTable)(Sub(Work)
                                       Work.ListViewWeek.Items(0).Selected = True
                                       Work.CMT_WE03.PerformClick()
                                       For Day As Integer = 1 To 7
                                           Work.DataGridView.Item(Day, 0).Selected = True
                                       Next
                                       OnDialog(Of FormDayTable)(Sub(Pick)
                                                                     Pick.dgvDay.ClearSelection()
                                                                     Pick.dgvDay.Rows(0).Selected = True
                                                                     Pick.TSB_Select.PerformClick()
                                                                 End Sub)
                                       Click(Work.CMT_WE02)
                                       Work.DataGridView.ClearSelection()
                                       Work.DataGridView.Item(7, 0).Selected = True
                                       Work.CMT_WE01.PerformClick()
                                       Click(Work.TSB_Save)
                                       Work.Close()
                                   End Sub)
        Click(Window.Menu4_WorkTable)
        Dim Week As DataRow = Table("ATT_WeekTable").Rows.Cast(Of DataRow).Single()
        Assert.Equal("W" & ShiftID, Week("Week_Monday"))
        Assert.Equal("H" & ShiftID, Week("Week_Sunday"))
    End Sub

    ' A temporary work schedule gets one day per date of its range; a day is then set off.
    <Fact>
    Public Sub WorkSchedule_TemporaryScheduleFillsItsDates()
        Dim Window As FormMain = Main()
        Dim ShiftID As Integer = DayTable("Shift A")
        Dim First As New Date(Today.Year, Today.Month, 1)
        OnDialog(Of FormScheduleTemplate)(Sub(Schedules)
                                              OnDialog(Of DlgAddEditWorkTable)(Sub(Dialog)
                                                                                   Dialog.WnameTextBox.Text = "Month"
                                                                                   Dialog.cmbtype.SelectedValue = 1
                                                                                   Dialog.CmbDayTable.SelectedValue = ShiftID
                                                                                   Dialog.DtpDate1.Value = CStr(First)
                                                                                   Dialog.DtpDate2.Value = CStr(First.AddDays(9))
                                                                                   Dialog.OK_Button.PerformClick()
                                                                               End Sub)
                                              Click(Schedules.TSB_Add)
                                              Schedules.ListViewWeek.Items(0).Selected = True
                                              Schedules.DGVCalendar.ClearSelection()
                                              Schedules.DGVCalendar.Rows.Cast(Of DataGridViewRow).SelectMany(Function(Row) Row.Cells.Cast(Of DataGridViewCell)) _
                                                  .First(Function(Cell) Cell.ColumnIndex > 0 AndAlso ("" & Cell.Value).StartsWith(First.AddDays(2).ToString("dd/MM/yyyy"))).Selected = True
                                              Click(Schedules.CMT_WE01)
                                              Schedules.Close()
                                          End Sub)
        Click(Window.Menu4_Schedule)
        Dim Days As DataTable = Table("ATT_ScheduleTemplate", "ORDER BY Schedule_Date")
        Assert.Equal(10, Days.Rows.Count)
        Assert.Equal(First.AddDays(9), CDate(Days.Rows(9)("Schedule_Date")))
        Assert.Equal("W" & ShiftID, Days.Rows(0)("Schedule_DayIDstr"))
        Assert.Equal("H" & ShiftID, Days.Rows(2)("Schedule_DayIDstr"))
    End Sub

End Class
