' Lets the user copy users from a connected fingerprint machine into the employee database, using
' two grids side by side. dgvViewMcUser is cleared before each request to the device for its user
' list. dgvDbUser lists the database employees of the company, department or employee chosen in
' TreeViewDepart. Load picks the device row and reads its fingerprint type, builds the tree and
' calls Reload, which reads ALL_Employee and then RefreshListViewSchedule, which rereads
' ALL_EmployeeTemp and redraws dgvDbUser for NowNodeTag and NowNodeText. RunDevice, DeviceTypeFp
' and the node fields are shared state that the later handlers expect Load to have set, and Save
' is enabled only while a department node is listed.
Option Explicit On
Public Class FormUserMc2Pc

    'Database Table
    Private DT_EmpComTable As DataTable = Nothing
    ''' <summary>
    ''' DT_EmpComTable above and this table are passed to CreateTreeView3Tag when the tree is built,
    ''' and are then searched by Company_Name or Depart_Name to turn the selected node's text back
    ''' into IDs.
    ''' </summary>
    Private DT_EmpDeptTable As DataTable = Nothing
    ''' <summary>
    ''' Read by Reload from ALL_Employee ordered by Emp_McId, and walked in that order by every
    ''' listing loop, so within one department the rows follow the machine ID order.
    ''' </summary>
    Public DT_EmpTable As DataTable = Nothing
    Private DT_EmpTableFlag As Boolean
    ''' <summary>
    ''' Fingerprint rows from ALL_EmployeeTemp, read again at the start of every
    ''' RefreshListViewSchedule call; a row is tied to an employee by ObjEmp_Emp_ID.
    ''' </summary>
    Private DT_FpTable As DataTable = Nothing
    Private DT_FpTableFlag As Boolean

    ''' <summary>
    ''' Fingerprint type of the connected device, set only in Load from its DeviceFpType cell;
    ''' fingerprint rows whose ObjEmp_Type differs are left out of every Fp count.
    ''' </summary>
    Private DeviceTypeFp As String = ""

    ''' <summary>
    ''' Tag and text of the node being shown. The tag picks the listing branch (0 company, 1
    ''' department, 2 employee) and the text is matched against Company_Name, Depart_Name or
    ''' Emp_Name, so when two entries share a name the first one in the table wins.
    ''' </summary>
    Private NowNodeTag As Integer
    Private NowNodeText As String
    ''' <summary>
    ''' ViewNodeComID and ViewNodeDepID carry the matched IDs into the inner loops and into
    ''' GetShowEmployeeWork; the name, parent and employee fields only record the last values
    ''' visited while listing.
    ''' </summary>
    Private ViewNodeComID As Integer
    Private ViewNodeDepID As Integer
    Private ViewNodeDepName As String
    Private ViewNodeDepParent As Integer
    Private ViewNodeEmpID As Integer
    Private ViewNodeEmpName As String

    ''' <summary>
    ''' Form-level counters reset before each employee is counted and written into cells 3 to 5 of
    ''' that employee's row; PwCount and CrCount are only ever 0 or 1.
    ''' </summary>
    Private FpCount As Integer = 0
    Private PwCount As Integer = 0
    Private CrCount As Integer = 0

    ''' <summary>
    ''' Row of Var_Grobal.Var_DGVConnection for the device this form works with; the download and
    ''' save handlers both pass it to the device layer.
    ''' </summary>
    Private RunDevice As DataGridViewRow

    ''' <summary>
    ''' When this form closes, the first FormDeviceConnection among FormMain's MDI children is
    ''' brought to the front and shown; Return stops after that one, and nothing happens if none is
    ''' open.
    ''' </summary>
    Private Sub FormUserMc2Pc_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        For Each ChildForm As Form In FormMain.MdiChildren
            If TypeOf (ChildForm) Is FormDeviceConnection Then
                ChildForm.MdiParent = FormMain
                ChildForm.BringToFront()
                ChildForm.Show()
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sets the shared state in the order later steps need: RunDevice before DeviceTypeFp, the tree
    ''' before the first node is chosen, and the node before Reload lists employees for it.
    ''' </summary>
    Private Sub FormUserMc2Pc_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        dgvViewMcUser.Rows.Clear()

        ' Takes the first row that is both selected and shows the translated Connected status;
        ' RunDevice.Cells is read right after, so the form must be opened while such a row is
        ' selected.
        RunDevice = Nothing
        For Each AllRow As DataGridViewRow In Var_Grobal.Var_DGVConnection.Rows
            If AllRow.Selected = True And AllRow.Cells("DeviceStatus").Value = LangText("Connected") Then
                RunDevice = AllRow
                Exit For
            End If
        Next

        DeviceTypeFp = SytaToFpDevice.DeviceInfo.ReadFpType(RunDevice.Cells("DeviceFpType").Value)

        TreeViewDepart.Nodes.Clear()
        CreateTreeView3Tag(TreeViewDepart, DT_EmpComTable, DT_EmpDeptTable)
        TreeViewDepart.Refresh()
        TreeViewDepart.ExpandAll()
        ' The first root node becomes the current node, so the grid has a list when the form
        ' opens; a tag that does not convert to an integer is swallowed and the node fields keep
        ' their earlier values.
        If TreeViewDepart.Nodes.Count > 0 Then
            Try
                NowNodeTag = CInt(TreeViewDepart.Nodes(0).Tag)
                NowNodeText = TreeViewDepart.Nodes(0).Text
            Catch ex As Exception

            End Try
        End If

        Reload()


        'This form Language check is here

        lbltext.Text = LangText("Status :")
        ' Status starts at Ready; the download and save handlers replace the prefix with
        ' Downloading or Saving.
        LblStatusPrefix.Text = LangText("Ready")

        TickMcAll.Text = LangText("Select all")
        UnTickMcAll.Text = LangText("Unselect all")
        ClearLvMc.Text = LangText("Clear display")
        ReadMCLv.Text = LangText("Download data")

        DataGridViewTextBoxColumn1.HeaderText = LangText("Mc ID")
        DataGridViewTextBoxColumn2.HeaderText = LangText("Mc name")
        DataGridViewTextBoxColumn3.HeaderText = LangText("Fp")
        DataGridViewTextBoxColumn4.HeaderText = LangText("Pw")
        DataGridViewTextBoxColumn5.HeaderText = LangText("Cr")

        UserSN.HeaderText = LangText("Mc ID")
        UserName.HeaderText = LangText("Mc name")
        UserFp.HeaderText = LangText("Fp")
        UserPw.HeaderText = LangText("Pw")
        UserCr.HeaderText = LangText("Cr")

        ' Types DataGridViewTextBoxColumn1 and its cell template as Integer, so new cells in that
        ' column hold Integer values rather than text.
        DataGridViewTextBoxColumn1.ValueType = GetType(Integer)
        DataGridViewTextBoxColumn1.CellTemplate.ValueType = GetType(Integer)

        Label1.Text = LangText("User data in a database program")
        btnSaveTodatabase.Text = LangText("Save")
        CheckBoxUserAll.Text = LangText("User and fingerprints")
        CB_FilterDBUser.Text = LangText("Show only users with information")
        CheckBoxUserOnly.Text = LangText("Only users")

        Label5.Text = LangText("Data users in the machine")
        btnLoadMcUser.Text = LangText("Download data")

        TSMI_3ViewDeptExpand.Text = LangText("Expand group")
        TSMI_3ViewExpandAll.Text = LangText("Expand all")
        TSMI_3ViewCollapseAll.Text = LangText("Collapse all")

        ' Window title made of three translated words joined with a space and " >> ".
        Text = LangText("User manage") & " " & LangText("Machine") & " >> " & LangText("Computer")

        PgStatus.Visible = False
        LblStatusSuffix.Text = ""

    End Sub

    ''' <summary>
    ''' Rereads all employees into DT_EmpTable, then redraws dgvDbUser for the current node. It is
    ''' Public, so code outside the form can call it after the employee table changes; the tree and
    ''' the company and department tables are not rebuilt here.
    ''' </summary>
    Public Sub Reload()

        'Load all employees

        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Employee", "ORDER By Emp_McId ASC", DT_EmpTable, DT_EmpTableFlag)

        RefreshListViewSchedule()

    End Sub

    ''' <summary>
    ''' Serves both the Download data button and the ReadMCLv menu item. The machine grid is emptied
    ''' before ViewUserInfo receives the form name, the name-only choice and RunDevice, so rows from
    ''' an earlier download are not left beside the new ones.
    ''' </summary>
    Private Sub btnLoadMcUser_Click(sender As Object, e As EventArgs) Handles btnLoadMcUser.Click, ReadMCLv.Click

        Me.Cursor = Cursors.Default
        LblStatusPrefix.Text = LangText("Downloading")

        dgvViewMcUser.Rows.Clear()

        SytaToFpDevice.DeviceUser.ViewUserInfo("FormUserMc2Pc", cbLoadNameOnly.Checked, RunDevice)

    End Sub

    ''' <summary>
    ''' A node whose tag does not convert to an integer is ignored: the exception is swallowed
    ''' before NowNodeText changes and before the refresh, so the grid keeps the previous node's
    ''' list.
    ''' </summary>
    Private Sub TreeViewDepart_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewDepart.AfterSelect
        Try
            NowNodeTag = CInt(e.Node.Tag)
            NowNodeText = e.Node.Text
            RefreshListViewSchedule()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds dgvDbUser for the current node. Tag 0 lists the employees of every department whose
    ''' Company_ID matches the named company. Tag 1 lists the named department's employees and then,
    ''' through GetShowEmployeeWork, those of all its descendants. Tag 2 lists the single employee
    ''' with that name. Each branch stops at its first name match and sets whether Save is enabled,
    ''' which only the department branch allows.
    ''' </summary>
    Private Sub RefreshListViewSchedule()


        ' Fingerprint rows are read again on every call, so the counts follow the latest
        ' ALL_EmployeeTemp contents, while DT_EmpTable changes only when Reload runs.
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeTemp", "", DT_FpTable, DT_FpTableFlag)

        ' Rows are cleared before the Try, so an early exception still leaves no rows from the
        ' previous node.
        dgvDbUser.Rows.Clear()
        ' Any exception while listing, such as a password that does not decrypt to a number, is
        ' shown to the user here and ends the listing, leaving only the rows added so far.
        Try

            'Add Employee in company and department on table Department and Company
            If NowNodeTag = "0" Then
                'Is Company

                btnSaveTodatabase.Enabled = False

                ' Only the first company whose name equals the node text is listed: the Exit Sub
                ' after its departments ends the method. The Exit Sub after the loop covers the
                ' no-match case and leaves the grid empty.
                For Each COMDR As DataRow In DT_EmpComTable.Rows
                    If COMDR("Company_Name") = NowNodeText Then
                        ViewNodeComID = CInt(COMDR("Company_ID"))
                        For Each DEPTDR As DataRow In DT_EmpDeptTable.Rows
                            ' Departments are matched by Company_ID alone, so every department row
                            ' carrying that Company_ID is listed whatever its Depart_parent, each
                            ' followed by its own employees.
                            If CInt(DEPTDR("Company_ID")) = ViewNodeComID Then
                                ViewNodeDepID = CInt(DEPTDR("Depart_ID"))
                                ViewNodeDepName = DEPTDR("Depart_Name")
                                For Each EMPDR As DataRow In DT_EmpTable.Rows
                                    If CInt(EMPDR("Emp_Department")) = ViewNodeDepID Then
                                        ViewNodeEmpID = CInt(EMPDR("Emp_ID"))
                                        ViewNodeEmpName = EMPDR("Emp_Name")

                                        ' Reset for each employee; without it an employee would
                                        ' inherit the previous employee's fingerprint count and
                                        ' flags.
                                        FpCount = 0
                                        PwCount = 0
                                        CrCount = 0
                                        ' PwCount becomes 1 when the decrypted Emp_Password
                                        ' converts to any integer other than -1, and CrCount
                                        ' becomes 1 when Emp_CardID is above zero.
                                        If CInt(SytaToCrypt.StringCrypt.RDeCrypt(EMPDR("Emp_Password"))) <> -1 Then
                                            PwCount = 1
                                        End If
                                        If CInt(EMPDR("Emp_CardID")) > 0 Then
                                            CrCount = 1
                                        End If
                                        ' Counts this employee's fingerprint rows whose
                                        ' ObjEmp_Type equals DeviceTypeFp and whose
                                        ' ObjEmp_BackupNo is under 10. For example, matching rows
                                        ' numbered 0, 3 and 12 give FpCount 2, and a row of
                                        ' another type is not counted. And does not short-circuit,
                                        ' so both comparisons run on every row.
                                        For Each FPDR As DataRow In DT_FpTable.Rows
                                            If (EMPDR("Emp_ID") = FPDR("ObjEmp_Emp_ID") And FPDR("ObjEmp_Type") = DeviceTypeFp) Then
                                                If CInt(FPDR("ObjEmp_BackupNo")) < 10 Then
                                                    FpCount += 1
                                                End If
                                            End If
                                        Next
                                        ' With the filter on, an employee with no fingerprint, no
                                        ' password and no card gets no row; Continue For moves on
                                        ' to the next employee of the same department.
                                        If CB_FilterDBUser.Checked = True Then
                                            If FpCount = 0 And PwCount = 0 And CrCount = 0 Then
                                                Continue For
                                            Else
                                                ' Cells are added in column order: tick box left
                                                ' False, Emp_McId, Emp_ShowName, fingerprint count,
                                                ' then the password and card check boxes made from
                                                ' the 0 or 1 counters.
                                                Dim dgvrow As New DataGridViewRow
                                                Dim dgvrowColumn0 As New DataGridViewCheckBoxCell
                                                Dim dgvrowColumn1 As New DataGridViewTextBoxCell
                                                Dim dgvrowColumn2 As New DataGridViewTextBoxCell
                                                Dim dgvrowColumn3 As New DataGridViewTextBoxCell
                                                Dim dgvrowColumn4 As New DataGridViewCheckBoxCell
                                                Dim dgvrowColumn5 As New DataGridViewCheckBoxCell


                                                dgvrowColumn0.Value = False
                                                dgvrowColumn1.Value = EMPDR("Emp_McId").ToString
                                                dgvrowColumn2.Value = EMPDR("Emp_ShowName").ToString
                                                dgvrowColumn3.Value = FpCount
                                                dgvrowColumn4.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                                                dgvrowColumn5.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)

                                                dgvrow.Cells.Add(dgvrowColumn0)
                                                dgvrow.Cells.Add(dgvrowColumn1)
                                                dgvrow.Cells.Add(dgvrowColumn2)
                                                dgvrow.Cells.Add(dgvrowColumn3)
                                                dgvrow.Cells.Add(dgvrowColumn4)
                                                dgvrow.Cells.Add(dgvrowColumn5)

                                                ' Any nonzero Emp_Privilege paints the three
                                                ' credential cells yellow, which sets those
                                                ' employees apart in the list.
                                                If CInt(EMPDR("Emp_Privilege")) <> 0 Then
                                                    dgvrow.Cells(3).Style.BackColor = Color.Yellow
                                                    dgvrow.Cells(4).Style.BackColor = Color.Yellow
                                                    dgvrow.Cells(5).Style.BackColor = Color.Yellow
                                                End If

                                                dgvDbUser.Rows.Add(dgvrow)

                                            End If
                                        Else
                                            ' Unfiltered, every employee of the department gets a
                                            ' row built the same way.
                                            Dim dgvrow As New DataGridViewRow
                                            Dim dgvrowColumn0 As New DataGridViewCheckBoxCell
                                            Dim dgvrowColumn1 As New DataGridViewTextBoxCell
                                            Dim dgvrowColumn2 As New DataGridViewTextBoxCell
                                            Dim dgvrowColumn3 As New DataGridViewTextBoxCell
                                            Dim dgvrowColumn4 As New DataGridViewCheckBoxCell
                                            Dim dgvrowColumn5 As New DataGridViewCheckBoxCell

                                            dgvrowColumn0.Value = False
                                            dgvrowColumn1.Value = EMPDR("Emp_McId").ToString
                                            dgvrowColumn2.Value = EMPDR("Emp_ShowName").ToString
                                            dgvrowColumn3.Value = FpCount
                                            dgvrowColumn4.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                                            dgvrowColumn5.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)

                                            dgvrow.Cells.Add(dgvrowColumn0)
                                            dgvrow.Cells.Add(dgvrowColumn1)
                                            dgvrow.Cells.Add(dgvrowColumn2)
                                            dgvrow.Cells.Add(dgvrowColumn3)
                                            dgvrow.Cells.Add(dgvrowColumn4)
                                            dgvrow.Cells.Add(dgvrowColumn5)

                                            If CInt(EMPDR("Emp_Privilege")) <> 0 Then
                                                dgvrow.Cells(3).Style.BackColor = Color.Yellow
                                                dgvrow.Cells(4).Style.BackColor = Color.Yellow
                                                dgvrow.Cells(5).Style.BackColor = Color.Yellow
                                            End If

                                            dgvDbUser.Rows.Add(dgvrow)
                                        End If
                                    End If
                                Next
                            End If
                        Next
                        Exit Sub
                    End If
                Next
                Exit Sub 'Exit Sub because is ComName
            End If

            'Add Employee in department and sub department on table Employee
            If NowNodeTag = "1" Then 'Is department
                ' Save is enabled only for a department node, the one case in which
                ' btnSaveTodatabase_Click can find a Company_ID and Depart_ID from the node text.
                btnSaveTodatabase.Enabled = True

                ' The first department whose name equals the node text is used. Its direct
                ' employees are listed here, GetShowEmployeeWork then appends those of its
                ' descendants, and Exit Sub skips any later department of the same name.
                For Each DEPTDR As DataRow In DT_EmpDeptTable.Rows
                    If DEPTDR("Depart_Name") = NowNodeText Then
                        ViewNodeDepID = CInt(DEPTDR("Depart_ID"))
                        ViewNodeDepName = DEPTDR("Depart_Name")
                        ViewNodeDepParent = CInt(DEPTDR("Depart_parent"))

                        For Each EMPDR As DataRow In DT_EmpTable.Rows
                            If CInt(EMPDR("Emp_Department")) = ViewNodeDepID Then
                                ViewNodeEmpID = CInt(EMPDR("Emp_ID"))
                                ViewNodeEmpName = EMPDR("Emp_Name")

                                FpCount = 0
                                PwCount = 0
                                CrCount = 0
                                If CInt(SytaToCrypt.StringCrypt.RDeCrypt(EMPDR("Emp_Password"))) <> -1 Then PwCount = 1
                                If CInt(EMPDR("Emp_CardID")) > 0 Then CrCount = 1

                                ' Same fingerprint rule as the company branch: this employee, the
                                ' device's type, and a backup number below 10.
                                For Each FPDR As DataRow In DT_FpTable.Rows
                                    If (EMPDR("Emp_ID") = FPDR("ObjEmp_Emp_ID") And FPDR("ObjEmp_Type") = DeviceTypeFp) Then
                                        If CInt(FPDR("ObjEmp_BackupNo")) < 10 Then
                                            FpCount += 1
                                        End If
                                    End If
                                Next

                                ' Employees filtered out are skipped with Continue For; the others
                                ' get the same six-cell row as in the company branch.
                                If CB_FilterDBUser.Checked = True Then
                                    If FpCount = 0 And PwCount = 0 And CrCount = 0 Then
                                        Continue For
                                    Else
                                        Dim dgvrow As New DataGridViewRow
                                        Dim dgvrowColumn0 As New DataGridViewCheckBoxCell
                                        Dim dgvrowColumn1 As New DataGridViewTextBoxCell
                                        Dim dgvrowColumn2 As New DataGridViewTextBoxCell
                                        Dim dgvrowColumn3 As New DataGridViewTextBoxCell
                                        Dim dgvrowColumn4 As New DataGridViewCheckBoxCell
                                        Dim dgvrowColumn5 As New DataGridViewCheckBoxCell

                                        dgvrowColumn0.Value = False
                                        dgvrowColumn1.Value = EMPDR("Emp_McId").ToString
                                        dgvrowColumn2.Value = EMPDR("Emp_ShowName").ToString
                                        dgvrowColumn3.Value = FpCount
                                        dgvrowColumn4.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                                        dgvrowColumn5.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)

                                        dgvrow.Cells.Add(dgvrowColumn0)
                                        dgvrow.Cells.Add(dgvrowColumn1)
                                        dgvrow.Cells.Add(dgvrowColumn2)
                                        dgvrow.Cells.Add(dgvrowColumn3)
                                        dgvrow.Cells.Add(dgvrowColumn4)
                                        dgvrow.Cells.Add(dgvrowColumn5)

                                        If CInt(EMPDR("Emp_Privilege")) <> 0 Then
                                            dgvrow.Cells(3).Style.BackColor = Color.Yellow
                                            dgvrow.Cells(4).Style.BackColor = Color.Yellow
                                            dgvrow.Cells(5).Style.BackColor = Color.Yellow
                                        End If

                                        dgvDbUser.Rows.Add(dgvrow)

                                    End If
                                Else
                                    Dim dgvrow As New DataGridViewRow
                                    Dim dgvrowColumn0 As New DataGridViewCheckBoxCell
                                    Dim dgvrowColumn1 As New DataGridViewTextBoxCell
                                    Dim dgvrowColumn2 As New DataGridViewTextBoxCell
                                    Dim dgvrowColumn3 As New DataGridViewTextBoxCell
                                    Dim dgvrowColumn4 As New DataGridViewCheckBoxCell
                                    Dim dgvrowColumn5 As New DataGridViewCheckBoxCell

                                    dgvrowColumn0.Value = False
                                    dgvrowColumn1.Value = EMPDR("Emp_McId").ToString
                                    dgvrowColumn2.Value = EMPDR("Emp_ShowName").ToString
                                    dgvrowColumn3.Value = FpCount
                                    dgvrowColumn4.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                                    dgvrowColumn5.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)

                                    dgvrow.Cells.Add(dgvrowColumn0)
                                    dgvrow.Cells.Add(dgvrowColumn1)
                                    dgvrow.Cells.Add(dgvrowColumn2)
                                    dgvrow.Cells.Add(dgvrowColumn3)
                                    dgvrow.Cells.Add(dgvrowColumn4)
                                    dgvrow.Cells.Add(dgvrowColumn5)

                                    If CInt(EMPDR("Emp_Privilege")) <> 0 Then
                                        dgvrow.Cells(3).Style.BackColor = Color.Yellow
                                        dgvrow.Cells(4).Style.BackColor = Color.Yellow
                                        dgvrow.Cells(5).Style.BackColor = Color.Yellow
                                    End If

                                    dgvDbUser.Rows.Add(dgvrow)

                                End If
                            End If
                        Next
                        ' Runs only after the direct employees are listed, so the grid shows the
                        ' selected department first and then its sub-departments depth first;
                        ' ViewNodeDepID still holds the selected department here, since the
                        ' employee loop does not change it.
                        GetShowEmployeeWork(ViewNodeDepID)
                        Exit Sub
                    End If
                Next
            End If

            'Add Employee data on table Employee
            If NowNodeTag = "2" Then
                ' An employee node gives no department to save into, so Save is turned off.
                btnSaveTodatabase.Enabled = False

                ' Only the first employee whose Emp_Name equals the node text is shown; the Exit
                ' For at the end of this branch stops the search whether or not a row was added.
                For Each EMPDR As DataRow In DT_EmpTable.Rows
                    If EMPDR("Emp_Name") = NowNodeText Then
                        ViewNodeEmpID = CInt(EMPDR("Emp_ID"))
                        ViewNodeEmpName = EMPDR("Emp_Name")
                        ' This loop has no exit, so if several department rows carried the same
                        ' Depart_ID, the last one's name would be kept.
                        For Each DEPTDR As DataRow In DT_EmpDeptTable.Rows
                            If CInt(EMPDR("Emp_Department")) = CInt(DEPTDR("Depart_ID")) Then
                                ViewNodeDepName = DEPTDR("Depart_Name")
                            End If
                        Next


                        FpCount = 0
                        PwCount = 0
                        CrCount = 0
                        If CInt(SytaToCrypt.StringCrypt.RDeCrypt(EMPDR("Emp_Password"))) <> -1 Then
                            PwCount = 1
                        End If
                        If CInt(EMPDR("Emp_CardID")) > 0 Then
                            CrCount = 1
                        End If

                        For Each FPDR As DataRow In DT_FpTable.Rows
                            If (EMPDR("Emp_ID") = FPDR("ObjEmp_Emp_ID") And FPDR("ObjEmp_Type") = DeviceTypeFp) Then
                                If CInt(FPDR("ObjEmp_BackupNo")) < 10 Then
                                    FpCount += 1
                                End If
                            End If
                        Next

                        ' Here the filter leaves the employee loop instead of skipping one
                        ' employee, which comes to the same thing because only one employee is
                        ' shown.
                        If CB_FilterDBUser.Checked = True Then
                            If FpCount = 0 And PwCount = 0 And CrCount = 0 Then
                                Exit For
                            Else
                                Dim dgvrow As New DataGridViewRow
                                Dim dgvrowColumn0 As New DataGridViewCheckBoxCell
                                Dim dgvrowColumn1 As New DataGridViewTextBoxCell
                                Dim dgvrowColumn2 As New DataGridViewTextBoxCell
                                Dim dgvrowColumn3 As New DataGridViewTextBoxCell
                                Dim dgvrowColumn4 As New DataGridViewCheckBoxCell
                                Dim dgvrowColumn5 As New DataGridViewCheckBoxCell

                                dgvrowColumn0.Value = False
                                dgvrowColumn1.Value = EMPDR("Emp_McId").ToString
                                dgvrowColumn2.Value = EMPDR("Emp_ShowName").ToString
                                dgvrowColumn3.Value = FpCount
                                dgvrowColumn4.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                                dgvrowColumn5.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)

                                dgvrow.Cells.Add(dgvrowColumn0)
                                dgvrow.Cells.Add(dgvrowColumn1)
                                dgvrow.Cells.Add(dgvrowColumn2)
                                dgvrow.Cells.Add(dgvrowColumn3)
                                dgvrow.Cells.Add(dgvrowColumn4)
                                dgvrow.Cells.Add(dgvrowColumn5)

                                If CInt(EMPDR("Emp_Privilege")) <> 0 Then
                                    dgvrow.Cells(3).Style.BackColor = Color.Yellow
                                    dgvrow.Cells(4).Style.BackColor = Color.Yellow
                                    dgvrow.Cells(5).Style.BackColor = Color.Yellow
                                End If

                                dgvDbUser.Rows.Add(dgvrow)

                            End If
                        Else
                            Dim dgvrow As New DataGridViewRow
                            Dim dgvrowColumn0 As New DataGridViewCheckBoxCell
                            Dim dgvrowColumn1 As New DataGridViewTextBoxCell
                            Dim dgvrowColumn2 As New DataGridViewTextBoxCell
                            Dim dgvrowColumn3 As New DataGridViewTextBoxCell
                            Dim dgvrowColumn4 As New DataGridViewCheckBoxCell
                            Dim dgvrowColumn5 As New DataGridViewCheckBoxCell

                            dgvrowColumn0.Value = False
                            dgvrowColumn1.Value = EMPDR("Emp_McId").ToString
                            dgvrowColumn2.Value = EMPDR("Emp_ShowName").ToString
                            dgvrowColumn3.Value = FpCount
                            dgvrowColumn4.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                            dgvrowColumn5.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)

                            dgvrow.Cells.Add(dgvrowColumn0)
                            dgvrow.Cells.Add(dgvrowColumn1)
                            dgvrow.Cells.Add(dgvrowColumn2)
                            dgvrow.Cells.Add(dgvrowColumn3)
                            dgvrow.Cells.Add(dgvrowColumn4)
                            dgvrow.Cells.Add(dgvrowColumn5)

                            If CInt(EMPDR("Emp_Privilege")) <> 0 Then
                                dgvrow.Cells(3).Style.BackColor = Color.Yellow
                                dgvrow.Cells(4).Style.BackColor = Color.Yellow
                                dgvrow.Cells(5).Style.BackColor = Color.Yellow
                            End If

                            dgvDbUser.Rows.Add(dgvrow)
                        End If
                        Exit For
                    End If
                Next
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Adds the employees of every department whose Depart_parent is departID, then recurses into
    ''' that department, giving depth-first order. This relies on the Depart_parent links forming a
    ''' tree: a department that is its own ancestor would recurse without end. The Try sits inside
    ''' each call, so an exception cuts short only the level where it happens, its message is shown,
    ''' and the caller goes on with its next department.
    ''' </summary>
    Private Sub GetShowEmployeeWork(departID As Integer)

        Try
            For Each DEPTDR As DataRow In DT_EmpDeptTable.Rows
                ' Each department whose Depart_parent equals departID is a direct child, and
                ' children are visited in table order.
                If DEPTDR("Depart_parent") = (departID) Then
                    ' The shared ViewNodeDepID is set for each child and not restored after the
                    ' recursive call; each pass of this loop sets it again before using it, so
                    ' every level still lists the right employees.
                    ViewNodeDepID = CInt(DEPTDR("Depart_ID"))
                    ViewNodeDepName = DEPTDR("Depart_Name")
                    ViewNodeDepParent = CInt(DEPTDR("Depart_parent"))

                    For Each EMPDR As DataRow In DT_EmpTable.Rows
                        If CInt(EMPDR("Emp_Department")) = ViewNodeDepID Then
                            ViewNodeEmpID = CInt(EMPDR("Emp_ID"))
                            ViewNodeEmpName = EMPDR("Emp_Name")

                            FpCount = 0
                            PwCount = 0
                            CrCount = 0
                            If CInt(SytaToCrypt.StringCrypt.RDeCrypt(EMPDR("Emp_Password"))) <> -1 Then
                                PwCount = 1
                            End If
                            If CInt(EMPDR("Emp_CardID")) > 0 Then
                                CrCount = 1
                            End If

                            For Each FPDR As DataRow In DT_FpTable.Rows
                                If (EMPDR("Emp_ID") = FPDR("ObjEmp_Emp_ID") And FPDR("ObjEmp_Type") = DeviceTypeFp) Then
                                    If CInt(FPDR("ObjEmp_BackupNo")) < 10 Then
                                        FpCount += 1
                                    End If
                                End If
                            Next

                            If CB_FilterDBUser.Checked = True Then
                                If FpCount = 0 And PwCount = 0 And CrCount = 0 Then
                                    Continue For
                                Else
                                    Dim dgvrow As New DataGridViewRow
                                    Dim dgvrowColumn0 As New DataGridViewCheckBoxCell
                                    Dim dgvrowColumn1 As New DataGridViewTextBoxCell
                                    Dim dgvrowColumn2 As New DataGridViewTextBoxCell
                                    Dim dgvrowColumn3 As New DataGridViewTextBoxCell
                                    Dim dgvrowColumn4 As New DataGridViewCheckBoxCell
                                    Dim dgvrowColumn5 As New DataGridViewCheckBoxCell

                                    dgvrowColumn0.Value = False
                                    dgvrowColumn1.Value = EMPDR("Emp_McId").ToString
                                    dgvrowColumn2.Value = EMPDR("Emp_ShowName").ToString
                                    dgvrowColumn3.Value = FpCount
                                    dgvrowColumn4.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                                    dgvrowColumn5.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)

                                    dgvrow.Cells.Add(dgvrowColumn0)
                                    dgvrow.Cells.Add(dgvrowColumn1)
                                    dgvrow.Cells.Add(dgvrowColumn2)
                                    dgvrow.Cells.Add(dgvrowColumn3)
                                    dgvrow.Cells.Add(dgvrowColumn4)
                                    dgvrow.Cells.Add(dgvrowColumn5)

                                    If CInt(EMPDR("Emp_Privilege")) <> 0 Then
                                        dgvrow.Cells(3).Style.BackColor = Color.Yellow
                                        dgvrow.Cells(4).Style.BackColor = Color.Yellow
                                        dgvrow.Cells(5).Style.BackColor = Color.Yellow
                                    End If

                                    dgvDbUser.Rows.Add(dgvrow)

                                End If
                            Else
                                Dim dgvrow As New DataGridViewRow
                                Dim dgvrowColumn0 As New DataGridViewCheckBoxCell
                                Dim dgvrowColumn1 As New DataGridViewTextBoxCell
                                Dim dgvrowColumn2 As New DataGridViewTextBoxCell
                                Dim dgvrowColumn3 As New DataGridViewTextBoxCell
                                Dim dgvrowColumn4 As New DataGridViewCheckBoxCell
                                Dim dgvrowColumn5 As New DataGridViewCheckBoxCell

                                dgvrowColumn0.Value = False
                                dgvrowColumn1.Value = EMPDR("Emp_McId").ToString
                                dgvrowColumn2.Value = EMPDR("Emp_ShowName").ToString
                                dgvrowColumn3.Value = FpCount
                                dgvrowColumn4.Value = ConvertDataType.IntToBoolean.GetBoolean(PwCount)
                                dgvrowColumn5.Value = ConvertDataType.IntToBoolean.GetBoolean(CrCount)

                                dgvrow.Cells.Add(dgvrowColumn0)
                                dgvrow.Cells.Add(dgvrowColumn1)
                                dgvrow.Cells.Add(dgvrowColumn2)
                                dgvrow.Cells.Add(dgvrowColumn3)
                                dgvrow.Cells.Add(dgvrowColumn4)
                                dgvrow.Cells.Add(dgvrowColumn5)

                                If CInt(EMPDR("Emp_Privilege")) <> 0 Then
                                    dgvrow.Cells(3).Style.BackColor = Color.Yellow
                                    dgvrow.Cells(4).Style.BackColor = Color.Yellow
                                    dgvrow.Cells(5).Style.BackColor = Color.Yellow
                                End If

                                dgvDbUser.Rows.Add(dgvrow)
                            End If

                        End If
                    Next

                    ' Recurses with the child's ID, which the employee loop above leaves
                    ' unchanged, so each child's sub-departments follow right after that child's
                    ' own employees.
                    GetShowEmployeeWork(ViewNodeDepID)

                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Changing the filter redraws the grid for the current node. InitializeComponent checks the
    ''' box before Load has read the tables, and then there is nothing to redraw.
    ''' </summary>
    Private Sub CB_FilterDBUser_CheckedChanged(sender As Object, e As EventArgs) Handles CB_FilterDBUser.CheckedChanged
        If DT_EmpTable Is Nothing Then Exit Sub
        RefreshListViewSchedule()
    End Sub

    ''' <summary>
    ''' Turns Save off at once; it is turned on again only when RefreshListViewSchedule lists a
    ''' department node.
    ''' </summary>
    Private Sub btnSaveTodatabase_Click(sender As Object, e As EventArgs) Handles btnSaveTodatabase.Click

        Dim ComID As Integer
        Dim DepID As Integer
        btnSaveTodatabase.Enabled = False

        If dgvViewMcUser.Rows.Count > 0 Then
            dgvViewMcUser.Rows(0).Cells(1).Selected = True
        End If

        LblStatusPrefix.Text = LangText("Saving")

        ' Company and department IDs come from the first department named like the node text; with
        ' no match both stay 0 and are passed on as 0.
        For Each DEPTDR As DataRow In DT_EmpDeptTable.Rows
            If NowNodeText = DEPTDR("Depart_Name") Then
                ComID = CInt(DEPTDR("Company_ID"))
                DepID = CInt(DEPTDR("Depart_ID"))
                Exit For
            End If
        Next


        ' The save is logged for Var_NowAdmin before SaveUserInfo receives the device row, the
        ' machine grid, both IDs and whether fingerprints go with the users.
        SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("User manage"), LangTextID("Save"))

        SytaToFpDevice.DeviceUser.SaveUserInfo(RunDevice, dgvViewMcUser, ComID, DepID, CheckBoxUserAll.Checked)

    End Sub

    ''' <summary>
    ''' A right-click opens the tree menu at the pointer; MouseEventArgs coordinates are relative to
    ''' the tree, which is the control passed to Show.
    ''' </summary>
    Private Sub TreeViewDepart_MouseDown(sender As Object, e As MouseEventArgs) Handles TreeViewDepart.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CMS_Treeview.Show(TreeViewDepart, e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' Collapses everything and then expands only the root nodes, so one level of children shows
    ''' under each root.
    ''' </summary>
    Private Sub TSMI_3ViewDeptExpand_Click(sender As Object, e As EventArgs) Handles TSMI_3ViewDeptExpand.Click
        TreeViewDepart.CollapseAll()
        For i As Integer = 0 To TreeViewDepart.Nodes.Count - 1
            TreeViewDepart.Nodes(i).Expand()
        Next
    End Sub

    Private Sub TSMI_3ViewExpandAll_Click(sender As Object, e As EventArgs) Handles TSMI_3ViewExpandAll.Click
        TreeViewDepart.ExpandAll()
    End Sub

    Private Sub TSMI_3ViewCollapseAll_Click(sender As Object, e As EventArgs) Handles TSMI_3ViewCollapseAll.Click
        TreeViewDepart.CollapseAll()
    End Sub


    ''' <summary>
    ''' A right-click on the machine grid opens its tick and clear menu at the pointer.
    ''' </summary>
    Private Sub dgvViewMcUser_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvViewMcUser.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CMS_UserMC.Show(dgvViewMcUser, e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' Ticks the UserTick box of every downloaded row; an empty grid returns early, so Rows(0) is
    ''' never read when there are no rows.
    ''' </summary>
    Private Sub TickMcAll_Click(sender As Object, e As EventArgs) Handles TickMcAll.Click
        If dgvViewMcUser.Rows.Count = 0 Then Exit Sub
        dgvViewMcUser.Rows(0).Cells(1).Selected = True
        For Each row As DataGridViewRow In dgvViewMcUser.Rows
            row.Cells("UserTick").Value = True
        Next
    End Sub

    ''' <summary>
    ''' Same as TickMcAll_Click, but clears every UserTick box.
    ''' </summary>
    Private Sub UnTickMcAll_Click(sender As Object, e As EventArgs) Handles UnTickMcAll.Click
        If dgvViewMcUser.Rows.Count = 0 Then Exit Sub
        dgvViewMcUser.Rows(0).Cells(1).Selected = True
        For Each row As DataGridViewRow In dgvViewMcUser.Rows
            row.Cells("UserTick").Value = False
        Next
    End Sub

    ''' <summary>
    ''' Empties only the machine grid; the database grid keeps its rows.
    ''' </summary>
    Private Sub ClearLvMc_Click(sender As Object, e As EventArgs) Handles ClearLvMc.Click
        dgvViewMcUser.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Column 1 (Mc ID) sorts by numeric value instead of by text, so 9 comes before 10: for
    ''' CellValue1 9 and CellValue2 10 the result is -1. Other columns keep the grid's own
    ''' comparison because Handled stays False.
    ''' </summary>
    Private Sub dgvViewMcUser_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles dgvViewMcUser.SortCompare
        If (e.Column.Index = 1) Then ' By SN
            If (Double.Parse(e.CellValue1) > Double.Parse(e.CellValue2)) Then
                e.SortResult = 1
            ElseIf (Double.Parse(e.CellValue1) < Double.Parse(e.CellValue2)) Then
                e.SortResult = -1
            Else
                e.SortResult = 0
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same numeric sort for the Mc ID column of the database grid, whose cells hold the Emp_McId
    ''' text written while listing.
    ''' </summary>
    Private Sub dgvDbUser_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles dgvDbUser.SortCompare
        If (e.Column.Index = 1) Then ' By SN
            If (Double.Parse(e.CellValue1) > Double.Parse(e.CellValue2)) Then
                e.SortResult = 1
            ElseIf (Double.Parse(e.CellValue1) < Double.Parse(e.CellValue2)) Then
                e.SortResult = -1
            Else
                e.SortResult = 0
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' This handler and the next keep exactly one of the two boxes checked. Checking User and
    ''' fingerprints clears Only users. That change runs the other handler, which sets this box
    ''' True, its value already, so no further event is raised and the chain stops.
    ''' </summary>
    Private Sub CheckBoxUserAll_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxUserAll.CheckedChanged
        If CheckBoxUserAll.Checked = True Then
            CheckBoxUserOnly.Checked = False
        Else
            CheckBoxUserOnly.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Same rule from the other side; the value handed to SaveUserInfo is CheckBoxUserAll.Checked,
    ''' which this pair keeps opposite to CheckBoxUserOnly.
    ''' </summary>
    Private Sub CheckBoxUserOnly_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxUserOnly.CheckedChanged
        If CheckBoxUserOnly.Checked = True Then
            CheckBoxUserAll.Checked = False
        Else
            CheckBoxUserAll.Checked = True
        End If
    End Sub

End Class
