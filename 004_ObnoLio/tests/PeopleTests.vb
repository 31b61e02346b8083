Imports System.IO
Imports System.Windows.Forms
Imports ObnoLio
Imports ObnoLio.SytaToDatabase

''' <summary>
''' Administrators, general settings, companies, departments and employees, run as a user runs them
''' behind the licence check (TestSupport.LogIn): FormMain's menu opens the window, its buttons
''' open the dialogs, and each window that then comes up (dialog or message box) is answered in
''' turn (TestSupport.InTurn).
''' </summary>
Public Class PeopleTests

    ''' <summary>
    ''' Presses the message box's button with this text.
    ''' </summary>
    Private Shared Function Choose(ByVal Text As String) As Action(Of Form)
        Return Sub(Box) Box.Controls.OfType(Of Button)().Single(Function(b) b.Text = Text).PerformClick()
    End Function

    ''' <summary>
    ''' FormVerifyAction, which asks for an administrator before each change of administrators.
    ''' </summary>
    Private Shared Function Verified(Optional ByVal Name As String = "admin", Optional ByVal Password As String = "admin") As Action(Of Form)
        Return Sub(Window)
                   Dim Verify As FormVerifyAction = Window
                   Verify.txtlogin_admin.Text = Name
                   Verify.txtlogin_pass.Text = Password
                   Verify.OK.PerformClick()
               End Sub
    End Function

    Private Shared Function NewAdmin(ByVal Name As String, ByVal Password As String) As Action(Of Form)
        Return Sub(Window)
                   Dim Dialog As DialogAdmin = Window
                   Dialog.TxtName.Text = Name
                   Dialog.TxtPassword.Text = Password
                   Dialog.TxtAgain.Text = Password
                   Dialog.OK_Button.PerformClick()
               End Sub
    End Function

    Private Shared Function Named(ByVal Name As String) As Action(Of Form)
        Return Sub(Window)
                   CType(Window, DialogBoxDepartment).TextBoxDepartName.Text = Name
                   CType(Window, DialogBoxDepartment).OK_Button.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Opens the window as FormMain's menu item does, in the program's culture (FormMain's Load
    ''' sets it once; the test runner gives each test its own). Windows left by earlier tests close.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(ByVal MenuHandler As String) As T
        Dim Culture As New Globalization.CultureInfo("en-US")
        Culture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture = Culture
        Dim Main As FormMain = ObnoLio.My.MyProject.Forms.FormMain
        For Each Child As Form In Main.MdiChildren
            Child.Close()
        Next
        Main.Show()
        Press(Main, MenuHandler)
        Return Main.MdiChildren.OfType(Of T)().Single()
    End Function

    ''' <summary>
    ''' Logged in (TestSupport.LogIn) with a company and these departments, each under the one
    ''' before (Depart_ID 1, 2, ...), which the administrator is given to see, as FormAdminManage
    ''' saves it, and logs in again to see.
    ''' </summary>
    Private Shared Function LoggedInWith(ByVal ParamArray Names() As String) As Integer()
        LogIn()
        Dim Company() As String = Enumerable.Repeat("", 13).ToArray()
        Company(0) = "Acme"
        QueryAllCompany.AddNewCompany(Company, Nothing)
        For i As Integer = 0 To Names.Length - 1
            QueryAllDepartment.AddNewDepartment(Names(i), 1, i)
        Next
        Dim IDs() As Integer = Enumerable.Range(1, Names.Length).ToArray()
        QueryAllAdministrator.UpdateAdminViewer(1, New String() {"Comp0/Comp1"}.Concat(IDs.Select(Function(ID) "TDept" & ID)).ToArray())
        LoggedInAs("admin", "admin")
        Return IDs
    End Function

    ''' <summary>
    ''' Employee number 15 (User SN and device number) in the department, as DialogBoxNewEmployee adds one.
    ''' </summary>
    Private Shared Sub Hired(ByVal Name As String, ByVal Department As Integer)
        Assert.True(QueryAllEmployee.AddNewEmployee(15, "15", Name, Department, "1", Name, "-1", 0, 0, 1, "1:0:0", 0, True))
    End Sub

    Private Shared Function FindNode(ByVal Nodes As TreeNodeCollection, ByVal Match As Func(Of TreeNode, Boolean)) As TreeNode
        For Each Node As TreeNode In Nodes
            If Match(Node) Then Return Node
            Dim Found As TreeNode = FindNode(Node.Nodes, Match)
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function

    Private Shared Function RowOf(ByVal Grid As DataGridView, ByVal Column As String, ByVal Value As Object) As DataGridViewRow
        Return Grid.Rows.Cast(Of DataGridViewRow)().Single(Function(Row) CStr(Row.Cells(Column).Value) = CStr(Value))
    End Function

    Private Shared Function Names(ByVal Grid As DataGridView, ByVal Column As Integer) As String()
        Return Grid.Rows.Cast(Of DataGridViewRow)().Select(Function(Row) CStr(Row.Cells(Column).Value)).ToArray()
    End Function

    ''' <summary>
    ''' Clicks the administrator in FormAdminManage's list.
    ''' </summary>
    Private Shared Sub Pick(ByVal Admins As FormAdminManage, ByVal Name As String)
        Admins.DgvAdmins.ClearSelection()
        Admins.DgvAdmins.Rows.Cast(Of DataGridViewRow)().Single(Function(Row) CStr(Row.Cells(0).Value) = Name).Selected = True
        Press(Admins, "DgvAdmins_MouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
    End Sub

    ''' <summary>
    ''' Logs in as the login form does (CheckUser); the administrator's rights, or Nothing.
    ''' </summary>
    Private Shared Function LoggedInAs(ByVal Name As String, ByVal Password As String) As Boolean()
        Dim Privilege() As Boolean = Nothing
        QuerySelectCompare.CheckUser(Name, Password, "", Privilege)
        Return Privilege
    End Function

    <Fact>
    Public Sub Administrators_AddedGivenRightsRenamedAndDeleted()
        Dim Sales As Integer = LoggedInWith("Sales")(0)
        Dim Admins As FormAdminManage = Open(Of FormAdminManage)("Menu1_Admin_Click")
        Answering(Sub() Admins.TSB_Add.PerformClick(), InTurn(Verified(), NewAdmin("clerk", "pw")))
        Assert.Equal({"admin", "clerk"}, Names(Admins.DgvAdmins, 0))

        ' The clerk may add employees (node 73) and sees Sales, nothing more.
        Pick(Admins, "clerk")
        FindNode(Admins.TreeViewPrivilege.Nodes, Function(Node) CStr(Node.Tag) = "73").Checked = True
        FindNode(Admins.TreeViewDepartment.Nodes, Function(Node) CStr(Node.Tag) = "Dept" & Sales).Checked = True
        Answering(Sub() Admins.ButtonSave.PerformClick(), InTurn(Verified(), Choose("OK")))
        ' The list stays on the clerk, with his rights.
        Assert.False(FindNode(Admins.TreeViewPrivilege.Nodes, Function(Node) CStr(Node.Tag) = "7").Checked)
        Dim Privilege() As Boolean = LoggedInAs("clerk", "pw")
        Assert.True(Privilege(73))
        Assert.False(Privilege(7))
        Assert.True(Module_TreeView.GetBoolTreeViewDepartment(Sales))
        Assert.True(Module_TreeView.GetBoolTreeViewCompany(1))
        LoggedInAs("admin", "admin")

        Pick(Admins, "clerk")
        Answering(Sub() Admins.TSB_Edit.PerformClick(), InTurn(Verified(), Sub(Window)
                                                                               Dim Dialog As DialogAdminEdit = Window
                                                                               Dialog.TxtName.Text = "cashier"
                                                                               Dialog.TxtOldPassword.Text = "wrong"
                                                                               Dialog.TxtNewPassword.Text = "pw2"
                                                                               Dialog.TxtAgain.Text = "pw2"
                                                                               Dialog.OK_Button.PerformClick()
                                                                               Dialog.TxtOldPassword.Text = "pw"
                                                                               Dialog.OK_Button.PerformClick()
                                                                           End Sub, Choose("OK")))
        Assert.Equal({"admin", "cashier"}, Names(Admins.DgvAdmins, 0))
        Assert.True(LoggedInAs("cashier", "pw2")(73))
        LoggedInAs("admin", "admin")

        Pick(Admins, "cashier")
        Answering(Sub() Admins.TSB_Delete.PerformClick(), InTurn(Choose("OK"), Verified(), Choose("OK")))
        Assert.Equal({"admin"}, Names(Admins.DgvAdmins, 0))
    End Sub

    ''' <summary>
    ''' Each change asks for an administrator with the right to manage administrators (node 7); a
    ''' name is taken once; the first administrator is never deleted.
    ''' </summary>
    <Fact>
    Public Sub Administrators_ChangedOnlyByOneWithTheRight_TheFirstStays()
        LogIn()
        Assert.True(QueryAllAdministrator.AddNewAdmin("clerk", "pw", New Boolean(255) {}, New String() {"Comp0"}))
        Dim Admins As FormAdminManage = Open(Of FormAdminManage)("Menu1_Admin_Click")
        Answering(Sub() Admins.TSB_Add.PerformClick(), InTurn(Verified("clerk", "pw"), NewAdmin("intruder", "x")))
        Answering(Sub() Admins.TSB_Add.PerformClick(), InTurn(Verified("admin", "wrong"), NewAdmin("intruder", "x")))
        Answering(Sub() Admins.TSB_Add.PerformClick(), InTurn(Verified(), Sub(Window)
                                                                              NewAdmin("clerk", "x")(Window)
                                                                              Window.Close()
                                                                          End Sub, Choose("OK")))
        Pick(Admins, "admin")
        Answering(Sub() Admins.TSB_Delete.PerformClick(), InTurn(Choose("OK"), Verified(), Choose("OK")))
        Assert.Equal({"admin", "clerk"}, Names(Admins.DgvAdmins, 0))
    End Sub

    ''' <summary>
    ''' The automatic download schedule of General settings is stored and read back into the
    ''' settings the timer uses, the colours chosen (one from the list, one of the user's own) into
    ''' the ones the views use; a time that is no time leaves it as it was.
    ''' </summary>
    <Fact>
    Public Sub GeneralSettings_DownloadScheduleSavedAndReadBack_BadTimeRefused()
        LogIn()
        Dim Settings As FormSoftwareConfig = Open(Of FormSoftwareConfig)("Menu1_Config_Click")
        Settings.txtAutoRead.Text = "08:00/17:30"
        Settings.txtDayCount.Text = "3"
        Settings.cb_Monday.Checked = True
        Settings.Color_7.SelectedColor = Drawing.Color.DarkOrchid
        Settings.Color_8.SelectedColor = Drawing.Color.FromArgb(10, 20, 30)
        Answering(Sub() Settings.Button_save.PerformClick())
        Assert.Equal("08:00/17:30", Var_AutoConnectTime)
        Assert.Equal(3, Var_AutoConnectDayLoad)
        Assert.True(Var_AutoConnectDayofWeek(2))

        Module_ColorConFig.BackColorConFig_Late = Drawing.Color.Empty
        Settings = Open(Of FormSoftwareConfig)("Menu1_Config_Click")
        Assert.Equal("08:00/17:30", Settings.txtAutoRead.Text)
        Assert.True(Settings.cb_Monday.Checked)
        Assert.Equal(Drawing.Color.DarkOrchid.ToArgb(), Module_ColorConFig.BackColorConFig_Late.ToArgb())
        Assert.Equal(Drawing.Color.FromArgb(10, 20, 30).ToArgb(), Settings.Color_8.SelectedColor.ToArgb())
        Settings.txtAutoRead.Text = "08:00/25:00"
        Assert.Equal({"Time format is invalid"}, Answering(Sub() Settings.Button_save.PerformClick()))
        Assert.Equal("08:00/17:30", Var_AutoConnectTime)
    End Sub

    ''' <summary>
    ''' Companies from the menu: added, the one shown renamed, an empty and a taken name refused; a
    ''' company with a department is kept, one without is deleted; the department tree reads them.
    ''' </summary>
    <Fact>
    Public Sub FormCompany_AddsEditsAndDeletesCompanies()
        LogIn()
        Dim Form As FormCompany = Open(Of FormCompany)("Menu3_Company_Click")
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

        Dim Alpha As DataGridViewRow = RowOf(Form.dgvCompany, "Company_Name", "Alpha Co")
        Form.dgvCompany.ClearSelection()
        Alpha.Selected = True
        Assert.Equal("02-555", Form.dgvDetail.Rows(4).Cells(1).Value)
        QueryAllDepartment.AddNewDepartment("Sales", CInt(Alpha.Cells("Company_ID").Value), 0)
        Answering(Sub() Form.TSB_Delete.PerformClick(), InTurn(Choose("Yes")))
        Form.dgvCompany.ClearSelection()
        RowOf(Form.dgvCompany, "Company_Name", "Beta Ltd").Selected = True
        Answering(Sub() Form.TSB_Delete.PerformClick(), InTurn(Choose("Yes")))

        Dim Tree As New TreeView
        CreateTreeView(Tree, Nothing, Nothing)
        Dim Companies As List(Of String) = Tree.Nodes.Cast(Of TreeNode)().Select(Function(Node) Node.Text).ToList()
        Assert.Contains("Alpha Co", Companies)
        Assert.DoesNotContain("Beta Ltd", Companies)
        Assert.DoesNotContain("Beta Co", Companies)
    End Sub

    <Fact>
    Public Sub Departments_AddedUnderTheCompanyRenamedAndDeletedWithTheirSubDepartments()
        LogIn()
        Dim Companies As FormCompany = Open(Of FormCompany)("Menu3_Company_Click")
        Companies.TSB_Add.PerformClick()
        Companies.dgvDetail.Rows(0).Cells(1).Value = "Acme"
        Companies.TSB_Save.PerformClick()

        Dim Depts As FormDepartment = Open(Of FormDepartment)("Menu3_Dept_Click")
        Assert.True(Depts.Parent.ClientRectangle.Contains(Depts.Bounds), "shown in FormMain's window area")
        Dim Tree As TreeView = Depts.TreeViewDepartment
        For Each Pair As String() In {New String() {"Acme", "Sales"}, New String() {"Sales", "North"}}
            Tree.SelectedNode = FindNode(Tree.Nodes, Function(Node) Node.Text = Pair(0))
            Answering(Sub() Depts.TSB_Add.PerformClick(), InTurn(Named(Pair(1))))
        Next
        Tree.SelectedNode = FindNode(Tree.Nodes, Function(Node) Node.Text = "North")
        Answering(Sub() Depts.Tsb_Edit.PerformClick(), InTurn(Named("North 2")))
        Assert.Equal("North 2", Tree.Nodes(0).Nodes(0).Nodes(0).Text)

        Tree.SelectedNode = FindNode(Tree.Nodes, Function(Node) Node.Text = "Sales")
        Answering(Sub() Depts.TSB_Delete.PerformClick(), InTurn(Choose("Yes")))
        Assert.Empty(Tree.Nodes(0).Nodes)
        Assert.Equal(0, Table("ALL_Department").Rows.Count)
    End Sub

    ''' <summary>
    ''' A department is not deleted while it, or one below it, has an employee; a department
    ''' needs a name.
    ''' </summary>
    <Fact>
    Public Sub Departments_WithEmployeesOrWithoutNameRefused()
        Dim IDs() As Integer = LoggedInWith("Sales", "North")
        Hired("Bob", IDs(1))
        Dim Depts As FormDepartment = Open(Of FormDepartment)("Menu3_Dept_Click")
        For Each Name As String In {"North", "Sales"}
            Depts.TreeViewDepartment.SelectedNode = FindNode(Depts.TreeViewDepartment.Nodes, Function(Node) Node.Text = Name)
            Answering(Sub() Depts.TSB_Delete.PerformClick(), InTurn(Choose("Yes")))
            Assert.Equal(LangText("Also contains information on employees. Not allowed to delete."), Depts.tsbl_prefix.Text)
        Next
        Answering(Sub() Depts.TSB_Add.PerformClick(), InTurn(Sub(Window)
                                                                 Named("")(Window)
                                                                 CType(Window, DialogBoxDepartment).Cancel_Button.PerformClick()
                                                             End Sub, Choose("OK")))
        Assert.Equal(2, Table("ALL_Department").Rows.Count)
    End Sub

    ''' <summary>
    ''' Dragging in the department tree: the mouse resting on the dragged department or one below
    ''' it refuses the drop at every event; a drop on itself or on no node moves nothing; a drop on
    ''' the company makes it top-level. An administrator without the right to change departments
    ''' (66) gets no toolbar and moves nothing.
    ''' </summary>
    <Fact>
    Public Sub Departments_MovedByDragOnlyWhereTheyMayGo()
        Dim IDs() As Integer = LoggedInWith("Sales", "North")
        Dim Depts As FormDepartment = Open(Of FormDepartment)("Menu3_Dept_Click")
        Dim Tree As TreeView = Depts.TreeViewDepartment
        Dim Parent As Func(Of Integer) = Function() CInt(Table("ALL_Department", "WHERE Depart_ID = " & IDs(1)).Rows(0)("Depart_Parent"))
        ' The events as the tree raises them while North is dragged to Target (Nothing: below the
        ' last node); the effect the last one leaves.
        Dim Drag As Func(Of String, Integer, DragDropEffects) =
            Function(Target, Events)
                Dim Node As TreeNode = FindNode(Tree.Nodes, Function(n) n.Text = Target)
                Dim At As Drawing.Point = Tree.PointToScreen(If(Node Is Nothing, New Drawing.Point(5, Tree.ClientSize.Height - 5), New Drawing.Point(Node.Bounds.X + 2, Node.Bounds.Y + 2)))
                Dim e As New DragEventArgs(New DataObject(FindNode(Tree.Nodes, Function(n) n.Text = "North")), 0, At.X, At.Y, DragDropEffects.Move, DragDropEffects.None)
                For Each Handler As String In Enumerable.Repeat("TreeViewDepartment_DragOver", Events).Concat({"TreeViewDepartment_DragDrop"})
                    Depts.GetType().GetMethod(Handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Depts, New Object() {Tree, e})
                Next
                Return e.Effect
            End Function
        Tree.SelectedNode = FindNode(Tree.Nodes, Function(n) n.Text = "North")
        Assert.Equal(DragDropEffects.None, Drag("North", 2))
        Assert.Equal(IDs(0), Parent())
        Drag(Nothing, 1)
        Assert.Equal(IDs(0), Parent())
        Assert.Equal(DragDropEffects.Move, Drag("Acme", 2))
        Assert.Equal(0, Parent())

        Assert.True(QueryAllAdministrator.AddNewAdmin("clerk", "pw", New Boolean(255) {}, New String() {"Comp0"}))
        Var_NowAdmin = "clerk"
        Tree.SelectedNode = FindNode(Tree.Nodes, Function(n) n.Text = "Sales")
        Assert.False(Depts.ALL_DepartmentBindingNavigator.Enabled)
        Drag("Sales", 1)
        Assert.Equal(0, Parent())
    End Sub

    ''' <summary>
    ''' A new employee in the selected department, then the record: a photo from the camera and
    ''' the details, saved and read back.
    ''' </summary>
    <Fact>
    Public Sub Employee_AddedThenDetailsAndPhotoSavedAndReadBack()
        LoggedInWith("Sales")
        Dim Staff As FormEmployee = Open(Of FormEmployee)("Menu3_Employee_Click")
        Staff.TreeViewEmployee.SelectedNode = FindNode(Staff.TreeViewEmployee.Nodes, Function(Node) Node.Text = "Sales")
        Answering(Sub() Staff.TSB_Add.PerformClick(), InTurn(Sub(Window)
                                                                 Dim Dialog As DialogBoxNewEmployee = Window
                                                                 Dialog.Emp_SNTextBox.Text = "15"
                                                                 Dialog.Emp_Name_TextBox.Text = "Ann"
                                                                 Dialog.OK_Button.PerformClick()
                                                             End Sub))
        Assert.Equal({"Ann"}, Names(Staff.dgvEmployee, 3))

        Staff.dgvEmployee.Rows(0).Selected = True
        Answering(Sub() Press(Staff, "TSMI_OpenEmp_Click"), InTurn(Sub(Window)
                                                                       Dim Record As DialogBoxEmployee = Window
                                                                       Press(Record, "Button1_Click")
                                                                       Press(Record, "Button3_Click")
                                                                       Press(Record, "btnSaveCapture_Click")
                                                                       Record.Emp_PositionTextBox.Text = "Clerk"
                                                                       Record.Emp_TelTextBox.Text = "02-555"
                                                                       Record.Emp_Bank_Acc_NoTextBox.Text = "123-4"
                                                                       Record.Emp_Cal_OTCheckBox.Checked = True
                                                                       Record.Button_UpdateEmp.PerformClick()
                                                                   End Sub))
        Dim Shown() As Object = Nothing
        Answering(Sub() Press(Staff, "TSMI_OpenEmp_Click"), InTurn(Sub(Window)
                                                                       Dim Record As DialogBoxEmployee = Window
                                                                       Shown = {Record.Emp_PositionTextBox.Text, Record.Emp_TelTextBox.Text, Record.Emp_Bank_Acc_NoTextBox.Text, Record.Emp_Cal_OTCheckBox.Checked, Record.Emp_blobPictureBox.Image.Size}
                                                                       Record.Close()
                                                                   End Sub))
        Assert.Equal(New Object() {"Clerk", "02-555", "123-4", True, New Drawing.Size(640, 480)}, Shown)
    End Sub

    ''' <summary>
    ''' Moved to another department, found by part of the name, imported from the text file into
    ''' the selected department, and deleted.
    ''' </summary>
    <Fact>
    Public Sub Employees_MovedFoundImportedAndDeleted()
        Dim IDs() As Integer = LoggedInWith("Sales", "North")
        Hired("Ann", IDs(0))
        Dim Staff As FormEmployee = Open(Of FormEmployee)("Menu3_Employee_Click")
        Dim Tree As TreeView = Staff.TreeViewEmployee
        Tree.SelectedNode = FindNode(Tree.Nodes, Function(Node) Node.Text = "Sales")
        Staff.dgvEmployee.Rows(0).Selected = True
        Answering(Sub() Staff.TSB_Move.PerformClick(), InTurn(Sub(Window)
                                                                  Dim Dialog As DialogMoveDepartment = Window
                                                                  Dialog.TreeViewDepartment.SelectedNode = FindNode(Dialog.TreeViewDepartment.Nodes, Function(Node) Node.Text = "North")
                                                                  Dialog.OK_Button.PerformClick()
                                                              End Sub))
        Assert.Equal(IDs(1), CInt(Table("ALL_Employee").Rows(0)("Emp_Department")))

        Dim Found As String = Nothing
        Answering(Sub() Press(Staff, "STMI_SearchEmployee_Click"), InTurn(Sub(Window)
                                                                              CType(Window, DialogTreeViewSearch).txtSearch.Text = "nn"
                                                                              CType(Window, DialogTreeViewSearch).OK_Button.PerformClick()
                                                                          End Sub, Sub(Window)
                                                                                       Found = CType(Window, DialogBoxEmployee).Emp_Name_TextBox.Text
                                                                                       Window.Close()
                                                                                   End Sub))
        Assert.Equal("Ann", Found)

        ' The text file as the import setting describes it: a heading line, then the number in
        ' columns 1 to 10 (a number may be padded with spaces) and the name, up to 20 characters,
        ' from column 11.
        Dim File As String = Path.Combine(Path.GetTempPath(), "obnolio-tests", Guid.NewGuid().ToString("N") & ".txt")
        IO.File.WriteAllText(File, "Number    Name" & vbCrLf & "0000000021Bob Builder" & vbCrLf & "        22Cy" & vbCrLf)
        Assert.True(QueryAllImportSetting.UpdateImport("Employee", File, {1, 11, 0, 0, 0}, {10, 20, 0, 0, 0}))
        Tree.SelectedNode = FindNode(Tree.Nodes, Function(Node) Node.Text = "North")
        Answering(Sub() Staff.TSB_Import.PerformClick(), Sub(Window)
                                                             Press(Window, "Btn_FromText_Click")
                                                             CType(Window, DialogImportEmployee).CheckBox1.Checked = True
                                                             CType(Window, DialogImportEmployee).OK_Button.PerformClick()
                                                         End Sub)
        Assert.Equal({"Ann", "Bob Builder", "Cy"}, Names(Staff.dgvEmployee, 3).OrderBy(Function(Name) Name))

        For Each Row As DataGridViewRow In Staff.dgvEmployee.Rows
            Row.Selected = True
        Next
        Answering(Sub() Staff.TSB_Delete.PerformClick(), InTurn(Choose("Yes")))
        Assert.Equal(0, Staff.dgvEmployee.Rows.Count)
        Assert.Equal(0, Table("ALL_Employee").Rows.Count)
    End Sub

    ''' <summary>
    ''' Leave limits from the employee screen: one that is no number is not saved; the limits saved
    ''' are where DialogAddEditLeave reads them: leave name n (HeaderShift_ID) in column n of the
    ''' employee's row for the year.
    ''' </summary>
    <Fact>
    Public Sub FormEmployeeLeaveLimit_SavesTheLimitsTheLeaveDialogReads()
        Hired("Cid", LoggedInWith("Sales")(0))
        Dim ID As Integer = Table("ALL_Employee").Rows(0)("Emp_ID")
        Press(Open(Of FormEmployee)("Menu3_Employee_Click"), "TSM_LeaveLimit_Click")
        Dim Form As FormEmployeeLeaveLimit = ObnoLio.My.MyProject.Forms.FormMain.MdiChildren.OfType(Of FormEmployeeLeaveLimit).Single()
        RowOf(Form.dgvLimit, "Emp_ID", ID).Cells("LV_01").Value = "five"
        Form.TSB_Save.PerformClick()
        Assert.Equal(0, Table("ALL_EmployeeLeaveLimit").Rows.Count)
        RowOf(Form.dgvLimit, "Emp_ID", ID).Cells("LV_01").Value = 5
        Form.TSB_Save.PerformClick()
        RowOf(Form.dgvLimit, "Emp_ID", ID).Cells("LV_02").Value = 2.5
        Form.TSB_Save.PerformClick()
        Dim Limits() As DataRow = Table("ALL_EmployeeLeaveLimit").Select("LV_EmpID = " & ID & " AND LV_Year = " & Today.Year)
        Assert.Single(Limits)
        Assert.Equal(5.0, CDbl(Limits(0)(3)))
        Assert.Equal(2.5, CDbl(Limits(0)(4)))
    End Sub

    ''' <summary>
    ''' A stand-in CZ clock (Clock, its text file) registered and connected in the connection window,
    ''' which is returned.
    ''' </summary>
    Private Shared Function ConnectedClock(ByRef Clock As String, Optional ByVal Family As String = "CZ") As FormDeviceConnection
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "obnolio-devices", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("OBNOLIO_DEVICES", Folder)
        Clock = Path.Combine(Folder, "127.0.0.1_4370.txt")
        File.WriteAllText(Clock, If(Family = "CZ", "tft" & vbTab & "1" & vbLf, ""))
        Dim Series As DataTable = Table("Device_Series")
        Assert.True(QueryDeviceConnection.AddNew("1", Family & " clock", Series.Select("Device_Series = '" & Family & "'")(0)("Device_ID"), "127.0.0.1", "4370", "115200", "0", "TCP/IP"))
        Dim Connection As FormDeviceConnection = Open(Of FormDeviceConnection)("Menu2_DeviceConnect_Click")
        Connection.dgvDevice.Rows(0).Selected = True
        Press(Connection, "TSB_Connect_Click")
        Return Connection
    End Function

    ''' <summary>
    ''' A finger enrolled at the connected clock from the employee's record (DialogOnlineEnroll) is
    ''' stored with the employee under its finger number, and the clock keeps his password and
    ''' privilege; deleted from the clock alone, then from both. The stand-in clock is a text file;
    ''' the person at the clock puts a finger line in it.
    ''' </summary>
    <Fact>
    Public Sub EmployeeFinger_EnrolledAtTheClockAndDeleted()
        LogIn()
        Assert.True(QueryAllEmployee.AddNewEmployee(15, "15", "Ann", 0, "1", "Ann", "4321", 2, 0, 1, "1:0:0", 0, True))
        Dim Clock As String = Nothing
        Dim Connection As FormDeviceConnection = ConnectedClock(Clock)

        ' As FormEmployee opens the record.
        Var_Employee_SN = "15"
        Var_Employee_Name = "Ann"
        Dim Flags As New List(Of Boolean)
        Dim Stored As DataRow = Nothing
        Dim Kept As Integer = 0
        Answering(Sub() ObnoLio.My.MyProject.Forms.DialogBoxEmployee.ShowDialog(), InTurn(Sub(Window)
                                                                                              Dim Record As DialogBoxEmployee = Window
                                                                                              Record.dgvOnlineFp.ClearSelection()
                                                                                              Record.dgvOnlineFp.Rows(3).Selected = True
                                                                                              Press(Record, "btnOnEnrollAdd_Click")
                                                                                              Flags.Add(CBool(Record.dgvOnlineFp.Rows(3).Cells("FpFlag").Value))
                                                                                              Stored = Table("ALL_EmployeeTemp").Rows(0)
                                                                                              Record.cbDelDB.Checked = False
                                                                                              Record.cbDelMC.Checked = True
                                                                                              Record.dgvOnlineFp.ClearSelection()
                                                                                              Record.dgvOnlineFp.Rows(3).Selected = True
                                                                                              Press(Record, "btnOnEnrollDel_Click")
                                                                                              Kept = Table("ALL_EmployeeTemp").Rows.Count
                                                                                              Record.cbDelDB.Checked = True
                                                                                              Record.dgvOnlineFp.ClearSelection()
                                                                                              Record.dgvOnlineFp.Rows(3).Selected = True
                                                                                              Press(Record, "btnOnEnrollDel_Click")
                                                                                              Flags.Add(CBool(Record.dgvOnlineFp.Rows(3).Cells("FpFlag").Value))
                                                                                              Record.Close()
                                                                                          End Sub, Sub(Enroll) File.AppendAllText(Clock, String.Join(vbTab, "finger", "15", "3", "0A0B0C") & vbLf), Choose("Yes"), Choose("Yes")))
        Connection.Close()
        Assert.Equal({True, False}, Flags)
        Assert.Equal(1, Kept)
        Assert.Contains(String.Join(vbTab, "user", "15", "Ann", "4321", "0", "2"), File.ReadAllText(Clock))
        Assert.Equal({3, 10, 11, 12}, {CInt(Stored("ObjEmp_BackupNo"))}.Concat(CType(Stored("ObjEmp_Data"), Byte()).Take(3).Select(Function(b) CInt(b))))
        Assert.Equal(0, Table("ALL_EmployeeTemp").Rows.Count)
        Assert.DoesNotContain("finger", File.ReadAllText(Clock))
    End Sub

    ''' <summary>
    ''' A card set at the connected clock from the employee's record, for an employee with no
    ''' password, is stored with the employee; clearing it again keeps the password given since.
    ''' An FK clock gets the card, and the password with the privilege, under the employee's number.
    ''' </summary>
    <Fact>
    Public Sub EmployeeCard_SetAndClearedAtTheClock()
        LogIn()
        Hired("Ann", 0)
        Dim Clock As String = Nothing
        Dim Connection As FormDeviceConnection = ConnectedClock(Clock, "FK")
        Var_Employee_SN = "15"
        Var_Employee_Name = "Ann"
        Answering(Sub() ObnoLio.My.MyProject.Forms.DialogBoxEmployee.ShowDialog(), InTurn(Sub(Window)
                                                                                              Dim Record As DialogBoxEmployee = Window
                                                                                              Record.txtRFID.Text = "123"
                                                                                              Press(Record, "btnModifyCard_Click")
                                                                                              Record.txtPassword.Text = "4321"
                                                                                              Press(Record, "btnModifyPrivilege_Click")
                                                                                              Record.Close()
                                                                                          End Sub, Choose("OK"), Choose("OK")))
        Connection.Close()
        Assert.Contains(String.Join(vbTab, "user", "15", "", "4321", "123"), File.ReadAllText(Clock))

        LogIn()
        Hired("Ann", 0)
        Connection = ConnectedClock(Clock)

        Var_Employee_SN = "15"
        Var_Employee_Name = "Ann"
        Dim Card As String = Nothing
        Answering(Sub() ObnoLio.My.MyProject.Forms.DialogBoxEmployee.ShowDialog(), InTurn(Sub(Window)
                                                                                              Dim Record As DialogBoxEmployee = Window
                                                                                              Record.txtRFID.Text = "123"
                                                                                              Press(Record, "btnModifyCard_Click")
                                                                                              Card = CStr(Table("ALL_Employee").Rows(0)("Emp_CardID"))
                                                                                              Record.txtPassword.Text = "4321"
                                                                                              Press(Record, "btnModifyPassword_Click")
                                                                                              Record.txtRFID.Text = ""
                                                                                              Press(Record, "btnModifyCard_Click")
                                                                                              Record.Close()
                                                                                          End Sub, Choose("OK"), Choose("OK"), Choose("OK")))
        Connection.Close()
        Assert.Equal("123", Card)
        Assert.Contains(String.Join(vbTab, "user", "15", "Ann", "4321", "", ""), File.ReadAllText(Clock))
    End Sub

End Class
