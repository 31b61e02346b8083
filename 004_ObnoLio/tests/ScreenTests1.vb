''' <summary>
''' Company, day table, holiday, leave, leave limit, month schedule and administrator screens, run
''' the way their callers run them. Modal dialogs are not shown: a test sets up what the dialog
''' leaves behind and calls the screen's own methods.
''' </summary>
Public Class ScreenTests1

    ''' <summary>
    ''' One company and department that the administrator may see, with these employees.
    ''' </summary>
    Private Function Staff(ByVal ParamArray Names() As String) As Integer()
        Dim Company() As String = Enumerable.Repeat("", 13).ToArray()
        Company(0) = "Staff Co"
        SytaToDatabase.QueryAllCompany.AddNewCompany(Company, Nothing)
        Dim ComID As Integer = LastID("ALL_Company", "Company_ID")
        SytaToDatabase.QueryAllDepartment.AddNewDepartment("Staff", ComID, 0)
        Dim DeptID As Integer = LastID("ALL_Department", "Depart_ID")
        Dim IDs(Names.Length - 1) As Integer
        For i As Integer = 0 To Names.Length - 1
            SytaToDatabase.QueryAllEmployee.AddNewEmployee(9001 + i, "S900" & i, Names(i), DeptID, CStr(ComID), Names(i), "", 0, 0, 1, "", 0, False)
            IDs(i) = LastID("ALL_Employee", "Emp_ID")
        Next
        Var_CompanyRight = New String() {"Comp" & ComID}
        Var_AppAdminViewer = New String() {"Comp0/Comp" & ComID, "TDept" & DeptID}
        Return IDs
    End Function

    Private Function Table(ByVal Name As String) As DataTable
        Dim DT As DataTable = Nothing
        Dim Flag As Boolean
        SytaToDatabase.QuerySelectCommand.GetTable("*", Name, "", DT, Flag)
        Return DT
    End Function

    Private Function LastID(ByVal Name As String, ByVal Column As String) As Integer
        Dim Last As Integer = 0
        For Each Row As DataRow In Table(Name).Rows
            Last = Math.Max(Last, CInt(Row(Column)))
        Next
        Return Last
    End Function

    Private Function RowOf(ByVal Grid As Windows.Forms.DataGridView, ByVal Column As String, ByVal Value As Object) As Windows.Forms.DataGridViewRow
        For Each Row As Windows.Forms.DataGridViewRow In Grid.Rows
            If CStr(Row.Cells(Column).Value) = CStr(Value) Then Return Row
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Selects the row as a click on it does.
    ''' </summary>
    Private Function SelectRow(ByVal Grid As Windows.Forms.DataGridView, ByVal Column As String, ByVal Value As Object) As Windows.Forms.DataGridViewRow
        Grid.ClearSelection()
        Dim Row As Windows.Forms.DataGridViewRow = RowOf(Grid, Column, Value)
        Row.Selected = True
        Return Row
    End Function

    Private Function FindNode(ByVal Nodes As Windows.Forms.TreeNodeCollection, ByVal Text As String) As Windows.Forms.TreeNode
        For Each Node As Windows.Forms.TreeNode In Nodes
            If Node.Text = Text Then Return Node
            Dim Found As Windows.Forms.TreeNode = FindNode(Node.Nodes, Text)
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub FormCompany_AddsEditsAndDeletesCompanies()
        LogIn()
        Dim Form As New FormCompany
        Form.Show()
        Dim Before As Integer = Form.dgvCompany.Rows.Count
        For Each Name As String In New String() {"Alpha Co", "Beta Co"}
            Form.TSB_Add.PerformClick()
            Form.dgvDetail.Rows(0).Cells(1).Value = Name
            Form.dgvDetail.Rows(4).Cells(1).Value = "02-555"
            Form.TSB_Save.PerformClick()
        Next
        ' Beta stays shown after its save and is renamed; an empty and a taken name are refused.
        Form.dgvDetail.Rows(0).Cells(1).Value = "Beta Ltd"
        Form.TSB_Save.PerformClick()
        Form.TSB_Add.PerformClick()
        Form.TSB_Save.PerformClick()
        Form.dgvDetail.Rows(0).Cells(1).Value = "Alpha Co"
        Form.TSB_Save.PerformClick()
        Assert.Equal(Before + 2, Form.dgvCompany.Rows.Count)

        ' A company with a department is kept, one without is deleted.
        Dim Alpha As Windows.Forms.DataGridViewRow = SelectRow(Form.dgvCompany, "Company_Name", "Alpha Co")
        Assert.Equal("02-555", Form.dgvDetail.Rows(4).Cells(1).Value)
        SytaToDatabase.QueryAllDepartment.AddNewDepartment("Sales", CInt(Alpha.Cells("Company_ID").Value), 0)
        Form.DeleteCompany()
        SelectRow(Form.dgvCompany, "Company_Name", "Beta Ltd")
        Form.DeleteCompany()
        Form.Close()

        ' The department screen's tree reads the companies back.
        Dim Tree As New Windows.Forms.TreeView
        CreateTreeView(Tree, Nothing, Nothing)
        Dim Names As List(Of String) = Tree.Nodes.Cast(Of Windows.Forms.TreeNode)().Select(Function(Node) Node.Text).ToList()
        Assert.Contains("Alpha Co", Names)
        Assert.DoesNotContain("Beta Ltd", Names)
        Assert.DoesNotContain("Beta Co", Names)
    End Sub

    <Fact>
    Public Sub FormDayTable_EditsDayTablesAndHandsThePickToItsCaller()
        LogIn()
        Var_DayDialogFlag = False
        Dim Form As New FormDayTable
        Form.Show()
        Dim Before As Integer = Form.dgvDay.Rows.Count
        Form.TSB_Add.PerformClick()
        Form.TxtDayName.Text = "Shift A"
        Form.LblColor.BackColor = Drawing.Color.Yellow
        Form.TSB_Save.PerformClick()
        Dim ShiftID As Integer = CInt(Form.dgvDay.SelectedRows(0).Cells("Day_ID").Value)
        ' An auto shift needs its days, which DialogAutoDayTable leaves in Var_DayAuto from slot 1.
        Form.TSB_Add.PerformClick()
        Form.TxtDayName.Text = "Rotate"
        Form.ChkAuto.Checked = True
        Form.TSB_Save.PerformClick()
        Var_DayAuto = New Integer() {0, ShiftID}
        Form.AddAutoDays()
        Form.TSB_Save.PerformClick()
        Form.TSB_Add.PerformClick()
        Form.TSB_Save.PerformClick()
        Assert.Equal(Before + 2, Form.dgvDay.Rows.Count)
        SelectRow(Form.dgvDay, "Day_Name", "Shift A")
        Form.TxtDayName.Text = "Shift B"
        Form.TSB_Save.PerformClick()

        ' Read back as ReturnDayName and FormShiftTime read ATT_DayTable.
        Dim Days As DataTable = Table("ATT_DayTable")
        Dim DayRow As DataRow = Days.Select("Day_Name = 'Shift B'")(0)
        Assert.Equal(ShiftID, CInt(DayRow("Day_ID")))
        Assert.Equal(Drawing.Color.Yellow.ToArgb(), Drawing.ColorTranslator.FromWin32(CInt(CDbl(DayRow("Day_BackColor")))).ToArgb())
        Dim RotateRow As DataRow = Days.Select("Day_Name = 'Rotate'")(0)
        Assert.Equal("/" & ShiftID, RotateRow("Day_AutoShift").ToString)
        Assert.True(CInt(RotateRow("Day_Function")) > 0)
        SelectRow(Form.dgvDay, "Day_Name", "Rotate")
        Form.DeleteDayTable()
        Assert.Null(RowOf(Form.dgvDay, "Day_Name", "Rotate"))
        Form.Close()

        ' FormSchedule, FormScheduleTemplate and FormWorkTable set the flag and read Var_DayID on OK.
        Var_DayDialogFlag = True
        Dim Pick As New FormDayTable
        Pick.Show()
        SelectRow(Pick.dgvDay, "Day_Name", "Shift B")
        Pick.TSB_Select.PerformClick()
        Var_DayDialogFlag = False
        Assert.Equal(Windows.Forms.DialogResult.OK, Pick.DialogResult)
        Assert.Equal(ShiftID, Var_DayID)
        Assert.Equal("Shift B", Var_DayName)
    End Sub

    <Fact>
    Public Sub FormHoliDay_ListsTheYearsHolidaysForTheDialogToEditAndDeletes()
        LogIn()
        ' Saved as DialogAddEditHoliday saves them.
        SytaToDatabase.QueryAllHoliday.AddNewHoliday("New Year", #1/1/2031#, #1/1/2031 11:59:00 PM#)
        SytaToDatabase.QueryAllHoliday.AddNewHoliday("Labour Day", #5/1/2031#, #5/1/2031 11:59:00 PM#)
        SytaToDatabase.QueryAllHoliday.AddNewHoliday("Next Year", #1/1/2032#, #1/1/2032 11:59:00 PM#)
        Var_Holiday_NowYear = 2031
        Dim Form As New FormHoliDay
        Form.Show()
        Assert.Equal(2, Form.dgvHoliday.Rows.Count)

        ' The dialog edits the selected holiday and moves the year to the one it saved.
        Dim Row As Windows.Forms.DataGridViewRow = SelectRow(Form.dgvHoliday, "Holiday_Name", "Labour Day")
        Assert.Equal(CInt(Row.Cells("Holiday_ID").Value), Var_Holiday_ID)
        SytaToDatabase.QueryAllHoliday.UpdateHoliday(Var_Holiday_ID, "May Day", #5/1/2032#, #5/1/2032 11:59:00 PM#)
        Var_Holiday_NowYear = 2032
        Form.RefreshHoliday()
        Assert.Equal(2, Form.dgvHoliday.Rows.Count)
        SelectRow(Form.dgvHoliday, "Holiday_Name", "Next Year")
        Form.DeleteHoliday()
        Assert.Equal(1, Form.dgvHoliday.Rows.Count)
        Assert.Equal("May Day", Form.dgvHoliday.Rows(0).Cells("Holiday_Name").Value)
        Form.Close()
    End Sub

    <Fact>
    Public Sub FormLeave_HandsCheckedEmployeesAndSelectedLeaveToTheDialog()
        LogIn()
        Dim IDs() As Integer = Staff("Ann", "Bob")
        Dim Form As New FormLeave
        Form.Show()
        Assert.False(Form.PrepareAdd())
        Dim Ann As Windows.Forms.TreeNode = FindNode(Form.TreeViewEmployee.Nodes, "Ann")
        Ann.Checked = True
        Assert.True(Form.PrepareAdd())
        Assert.Equal(1, Var_EmpLeaveUserCount)
        Ann.Parent.Checked = True
        Assert.True(Form.PrepareAdd())
        Assert.Equal(2, Var_EmpLeaveUserCount)
        Assert.Equal("AddNew", Var_EmpLeaveFlag)
        Assert.Same(Form.TreeViewEmployee.Nodes, Var_EmpLeaveTreeNode)

        ' Saved as DialogAddEditLeave saves it: days, hours a day, hours, type, leave name.
        Dim Dates() As Date = {#3/2/2031#, #3/3/2031#, #3/2/2031 8:00:00 AM#, #3/3/2031 5:00:59 PM#}
        SytaToDatabase.QueryEmpLeave.AddNew(IDs(0), Dates, New Double() {2, 8, 16, 1, 3})
        SytaToDatabase.QueryEmpLeave.AddNew(IDs(1), Dates, New Double() {2, 8, 16, 1, 3})
        Form.TreeViewEmployee.SelectedNode = Ann.Parent
        Assert.Equal(2, Form.dgvLeave.Rows.Count)
        Form.TreeViewEmployee.SelectedNode = Ann
        Assert.Equal(1, Form.dgvLeave.Rows.Count)
        Assert.False(Form.PrepareEdit())
        Dim Row As Windows.Forms.DataGridViewRow = SelectRow(Form.dgvLeave, "Leave_Emp", "Ann")
        Assert.True(Form.PrepareEdit())
        Assert.Equal(CInt(Row.Cells("Leave_ID").Value), Var_EmpLeave_ID)
        Assert.Same(Form.dgvLeave, Var_EmpLeavedgv)
        Form.DeleteLeave()
        Assert.Equal(0, Form.dgvLeave.Rows.Count)
        Form.TreeViewEmployee.SelectedNode = Ann.Parent
        Assert.Equal("Bob", Form.dgvLeave.Rows(0).Cells("Leave_Emp").Value)
        Form.Close()
    End Sub

    <Fact>
    Public Sub FormEmployeeLeaveLimit_SavesTheLimitsTheLeaveDialogReads()
        LogIn()
        Dim IDs() As Integer = Staff("Cid")
        Dim Form As New FormEmployeeLeaveLimit
        Form.Show()
        RowOf(Form.dgvLimit, "Emp_ID", IDs(0)).Cells("LV_01").Value = "five"
        Form.TSB_Save.PerformClick()
        Assert.Empty(Table("ALL_EmployeeLeaveLimit").Select("LV_EmpID = " & IDs(0)))
        RowOf(Form.dgvLimit, "Emp_ID", IDs(0)).Cells("LV_01").Value = 5
        Form.TSB_Save.PerformClick()
        RowOf(Form.dgvLimit, "Emp_ID", IDs(0)).Cells("LV_02").Value = 2.5
        Form.TSB_Save.PerformClick()
        Form.Close()

        ' DialogAddEditLeave reads the limit of leave name n (HeaderShift_ID) from column n of the
        ' employee's row for the year.
        Dim Limits() As DataRow = Table("ALL_EmployeeLeaveLimit").Select("LV_EmpID = " & IDs(0) & " AND LV_Year = " & Today.Year)
        Assert.Single(Limits)
        Assert.Equal(5.0, CDbl(Limits(0)(3)))
        Assert.Equal(2.5, CDbl(Limits(0)(4)))
    End Sub

    Private Function AdminRow(ByVal Name As String) As DataRow
        For Each Row As DataRow In Table("App_Administrator").Rows
            If ConvertDataType.ObjectByteArrayConverter.ByteArrayToObject(Row("Admin_Name")) = Name Then Return Row
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub DialogAdmin_AddsAnAdministratorWithoutRightsOnce()
        LogIn()
        Dim Dialog As New DialogAdmin
        Dialog.Show()
        Dialog.TxtName.Text = "clerk"
        Dialog.TxtPassword.Text = "pw1"
        Dialog.TxtAgain.Text = "pw2"
        Assert.NotEqual("", Dialog.SaveAdmin())
        Dialog.TxtAgain.Text = "pw1"
        Assert.Equal("", Dialog.SaveAdmin())
        Assert.NotEqual("", Dialog.SaveAdmin())
        Dialog.TxtName.Text = ""
        Assert.NotEqual("", Dialog.SaveAdmin())
        Dialog.Close()

        ' FormAdminManage decodes the name and password and indexes the rights by node Tag.
        Dim Admin As DataRow = AdminRow("clerk")
        Assert.Equal("pw1", ConvertDataType.ObjectByteArrayConverter.ByteArrayToObject(Admin("Admin_Password")))
        Dim Rights() As Boolean = ConvertDataType.ObjectByteArrayConverter.ByteArrayToObject(Admin("Admin_Privilege"))
        Assert.Equal(256, Rights.Length)
        Assert.DoesNotContain(True, Rights)
    End Sub

    <Fact>
    Public Sub DialogAdminEdit_ChangesNameAndPasswordGivenTheOldPassword()
        LogIn()
        SytaToDatabase.QueryAllAdministrator.AddNewAdmin("clerk", "pw1", New Boolean(255) {}, New String() {"Comp0"})
        ' What FormAdminManage leaves for the administrator clicked in its list.
        Var_EditAdmin_ID = CInt(AdminRow("clerk")("Admin_ID"))
        Var_EditAdmin_Name = "clerk"
        Var_EditAdmin_Password = "pw1"
        Dim Dialog As New DialogAdminEdit
        Dialog.Show()
        Assert.Equal("clerk", Dialog.TxtName.Text)
        Dialog.TxtName.Text = "cashier"
        Dialog.TxtOldPassword.Text = "wrong"
        Dialog.TxtNewPassword.Text = "pw2"
        Dialog.TxtAgain.Text = "pw2"
        Assert.NotEqual("", Dialog.SaveAdmin())
        Dialog.TxtOldPassword.Text = "pw1"
        Assert.Equal("", Dialog.SaveAdmin())
        Dialog.Close()
        Assert.Null(AdminRow("clerk"))
        Assert.Equal("pw2", ConvertDataType.ObjectByteArrayConverter.ByteArrayToObject(AdminRow("cashier")("Admin_Password")))
    End Sub

End Class
