' Shows a company/department tree beside an employee grid, and lets the user add, delete, move,
' import, search and open employees. Selecting a tree node parses its tag into the NowNode fields.
' RefreshListViewEmployee then reloads ALL_Employee and fills the grid for that company or
' department, using GetShowEmployee to recurse into child departments. Dialogs exchange values
' through global variables: the node's department and company before Add, Import or Move, and the
' employee SN and name before DialogBoxEmployee opens. Any dialog that returns OK triggers a grid
' refresh.
Imports ObnoLio.SytaToDatabase

Public Class FormEmployee
    'tem get data from database
    Dim DT_EmpComTable As DataTable = Nothing
    ''' <summary>
    ''' Department rows, each read for Company_ID, Depart_ID, Depart_Name and Depart_parent. The
    ''' grid builders follow Depart_parent links through this table to reach child departments.
    ''' </summary>
    Dim DT_EmpDeptTable As DataTable = Nothing
    ''' <summary>
    ''' Reloaded from ALL_Employee, ordered by Emp_SN, on every grid refresh. The search also scans
    ''' it, so it holds the data from the last refresh.
    ''' </summary>
    Dim DT_EmpTable As DataTable = Nothing
    Dim DT_MoveDept As DataTable = Nothing
    Dim EmpNFlag As Boolean
    Dim DT_MoveDeptFlag As Boolean
    Dim DT_EmpTableFlag As Boolean
    '-----

    'Grobal Variable
    Dim NowNodeTag As Integer
    ''' <summary>
    ''' The NowNode fields describe the node last selected, parsed from its tag. Grid refreshes and
    ''' the Add, Import and Move handlers read them.
    ''' </summary>
    Dim NowNodeText As String
    Dim NowNodeDepID As Integer
    Dim NowNodeComID As Integer

    'View Node
    Dim ViewNodeComID As Integer
    ''' <summary>
    ''' Scratch values for building grid rows. In this class they are only read right after being
    ''' set, including inside the recursive GetShowEmployee, so the recursion does not depend on
    ''' what they held before.
    ''' </summary>
    Dim ViewNodeDepID As Integer
    Dim ViewNodeDepName As String
    Dim ViewNodeDepParent As Integer
    Dim ViewNodeEmpID As Integer
    Dim ViewNodeEmpName As String
    '--------------------------

    Dim DT_SelectCompany As DataTable = Nothing
    Dim DT_SelectCompanyFlag As Boolean

    'Var Sort listview
    Private m_SortingColumn As ColumnHeader

    Private Sub FormEmployee_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' The Delete key runs the same confirmed delete as the toolbar button, but only when
        ' privilege 73 is granted.
        If e.KeyCode = Keys.Delete And GetPrivilege(73) = True Then
            TSB_Delete_Click(Nothing, Nothing)
        End If
    End Sub
    Private Sub FormEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Language
        TSB_Add.Text = LangText("Add")
        TSB_Delete.Text = LangText("Delete")
        TSB_Move.Text = LangText("Move")
        TSB_Import.Text = LangText("Import")
        TSB_Leave.Text = LangText("Leave")
        tsblText.Text = LangText("Employee") & " :"
        tsbl_Prefix.Text = "0"
        Me.Text = LangText("Employee")
        Emp_ID.HeaderText = LangText("Id")
        Emp_SN.HeaderText = LangText("User SN")
        Emp_McID.HeaderText = LangText("User MC")
        Emp_Name.HeaderText = LangText("Name")
        Emp_depart.HeaderText = LangText("Department")
        '---------

        'Refresh TreeView
        TreeViewEmployee.Nodes.Clear()
        ' The company and department tables are passed in here. The grid refresh later reads both
        ' tables, so they must hold rows by the time a node is selected.
        CreateTreeView3TagID(TreeViewEmployee, DT_EmpComTable, DT_EmpDeptTable)
        TreeViewEmployee.Refresh()
        TreeViewEmployee.ExpandAll()
        '---------

        'ปิด/เปิดู่ความสามารถ
        If GetPrivilege(73) = True Then
            ' Add stays disabled on load even with privilege 73. It is enabled only after a
            ' department node is selected.
            TSB_Add.Enabled = False
            TSB_Delete.Enabled = True
            TSB_Move.Enabled = True
        Else
            TSB_Add.Enabled = False
            TSB_Delete.Enabled = False
            TSB_Move.Enabled = False
        End If

        If GetPrivilege(74) = True Then
            TSB_Import.Enabled = True
        Else
            TSB_Import.Enabled = False
        End If

        ' Leave is enabled if any one of privileges 79 to 82 is granted.
        If GetPrivilege(79) = True Or GetPrivilege(80) = True Or GetPrivilege(81) = True Or GetPrivilege(82) = True Then
            TSB_Leave.Enabled = True
        Else
            TSB_Leave.Enabled = False
        End If
        '------------------
    End Sub
    Private Sub TreeViewEmployee_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewEmployee.AfterSelect
        Try
            Dim StrSplit() As String
            ' Tags have the form kind/departmentID/companyID. For example, "1/5/2" gives
            ' NowNodeTag 1 (department), NowNodeDepID 5 and NowNodeComID 2. A tag with fewer parts
            ' throws in CInt or in the indexing, and the empty Catch leaves the grid unchanged.
            StrSplit = Split(e.Node.Tag, "/")

            'Grobal Variable
            NowNodeText = e.Node.Text
            NowNodeTag = CInt(StrSplit(0))
            NowNodeDepID = CInt(StrSplit(1))
            NowNodeComID = CInt(StrSplit(2))
            '--------------------------
            Var_DlgMoveEmp_DeptName = e.Node.Text

            ' Only a node with a positive department ID can receive new employees. Company nodes
            ' parsed to 0 or less keep Add disabled.
            If NowNodeDepID > 0 Then
                If GetPrivilege(73) = True Then
                    TSB_Add.Enabled = True
                Else
                    TSB_Add.Enabled = False
                End If
            Else
                TSB_Add.Enabled = False
            End If

            Me.RefreshListViewEmployee()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TSB_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Add.Click
        ' รับค่าตัวแปร แผนกแล้วส่งต่อไปให้เลือกเพิ่ม เพราะฉนั้นจะได้ country department เอง
        Var_EmpNewUserDept = NowNodeDepID ' Grobal Var 
        Var_EmpNewUsercomp = NowNodeComID ' Grobal Var
        ' If the user cancels, the grid is left as it was.
        If DialogBoxNewEmployee.ShowDialog = Windows.Forms.DialogResult.OK Then 'ถ้าปิดแล้วให้ refresh ใหม่
            Me.RefreshListViewEmployee()
        End If
    End Sub

    Private Sub TSB_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Delete.Click
        Dim row As DataGridViewRow

        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Warning"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Rows are deleted one by one using the hidden Emp_ID column. A failure skips the
                ' rest and shows the error, and the grid is rebuilt afterwards either way.
                For Each row In dgvEmployee.Rows()
                    If row.Selected = True Then
                        QueryAllEmployee.DeleteEmployee(row.Cells("Emp_ID").Value)
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message, LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            Me.RefreshListViewEmployee()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub TSB_Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Import.Click
        ' The import target is the department of the current node. This is not checked against
        ' zero here, unlike Add.
        Var_DlgNewEmp_Dept = NowNodeDepID ' Grobal Var: the department DialogImportEmployee imports into
        If DialogImportEmployee.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.RefreshListViewEmployee()
        End If
    End Sub

    Private Sub TSB_Move_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Move.Click
        Dim row As DataGridViewRow
        Dim MoveDepartID As Integer = 0
        Dim MoveCompanyID As Integer = 0
        ' DialogMoveDepartment reports its choice in Var_DlgMoveEmp_DeptID. Cancelling leaves the
        ' employees unchanged.
        If DialogMoveDepartment.ShowDialog = Windows.Forms.DialogResult.OK Then
            MoveDepartID = Var_DlgMoveEmp_DeptID

            ' An employee row stores both a department and a company, so the target department's
            ' Company_ID is looked up first. If the lookup returns False, or returns with the flag
            ' set, the whole form closes and no employee is moved.
            If QuerySelectCommand.GetTable("Company_ID", "ALL_Department", "WHERE Depart_ID =" & MoveDepartID, DT_MoveDept, DT_MoveDeptFlag) = True Then
                If DT_MoveDeptFlag = False Then
                    MoveCompanyID = DT_MoveDept.Rows(0).Item("Company_ID")
                Else
                    Me.Close()
                    Exit Sub
                End If
            Else
                Me.Close()
                Exit Sub
            End If
        Else
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Every selected row is updated one at a time. An exception stops the remaining rows
            ' and shows the error, but the grid is still refreshed.
            For Each row In dgvEmployee.Rows()
                If row.Selected = True Then
                    QueryAllEmployee.UpdateEmployeeForMoveDepartment(MoveDepartID, MoveCompanyID, row.Cells("Emp_ID").Value)
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Me.RefreshListViewEmployee()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub RefreshListViewEmployee()
        ' The grid is cleared before anything is read. If a later step throws, the empty Catch
        ' leaves it empty or partly filled.
        dgvEmployee.Rows.Clear()
        ' Get list employee
        Call QuerySelectCommand.GetTable("*", "ALL_Employee", "ORDER BY Emp_SN ASC", DT_EmpTable, DT_EmpTableFlag)
        Try
            ' Tag 0 lists every department of the company with a flat loop over the department
            ' table. Tag 1 lists one department plus all of its descendants. Tag 2 leaves the grid
            ' empty.
            If NowNodeTag = 0 Then 'Company
                For Each itemComCheck As System.Data.DataRow In DT_EmpComTable.Rows
                    If itemComCheck("Company_ID") = NowNodeComID Then 'check ว่าใน tablel com ตรงกับสาขากับที่กดให้แสดงมั๊ย 
                        ViewNodeComID = CInt(itemComCheck("Company_ID"))

                        For Each itemDept As System.Data.DataRow In DT_EmpDeptTable.Rows
                            If CInt(itemDept("Company_ID")) = ViewNodeComID Then ' check ว่าใน tablel dept ตรงกับสาขากับที่กดให้แสดง 
                                ViewNodeDepID = CInt(itemDept("Depart_ID"))
                                ViewNodeDepName = CStr(itemDept("Depart_Name"))

                                'List user Employee
                                For Each itemuser As System.Data.DataRow In DT_EmpTable.Rows
                                    ' An employee is shown only if its Emp_Department is not null,
                                    ' equals the current department, and passes
                                    ' Module_TreeView.GetBoolTreeViewDepartment. AndAlso skips the
                                    ' CInt on null values.
                                    If Not IsDBNull(itemuser("Emp_Department")) AndAlso CInt(itemuser("Emp_Department")) = ViewNodeDepID AndAlso Module_TreeView.GetBoolTreeViewDepartment(CInt(itemuser("Emp_Department"))) = True Then
                                        ViewNodeEmpID = CInt(itemuser("Emp_ID"))
                                        ViewNodeEmpName = itemuser("Emp_Name").ToString()

                                        'Print to view
                                        dgvEmployee.Rows.Add(ViewNodeEmpID, itemuser("Emp_SN"), itemuser("Emp_McId"), ViewNodeEmpName, ViewNodeDepName)
                                        '-------------------------------------------------------------------------------------------
                                    End If
                                Next itemuser
                            End If
                        Next itemDept
                        ' Company IDs are compared one by one, so the first matching company row
                        ' ends the search.
                        Exit For
                    End If
                Next itemComCheck
            ElseIf NowNodeTag = 1 Then 'Department
                For Each itemDeptCheck As System.Data.DataRow In DT_EmpDeptTable.Rows
                    'Show Employee by ข้อมูลที่เกิดจาก Node 1
                    If itemDeptCheck("Depart_ID") = NowNodeDepID And itemDeptCheck("Company_ID") = NowNodeComID Then
                        ViewNodeDepID = CInt(itemDeptCheck("Depart_ID"))
                        ViewNodeDepName = CStr(itemDeptCheck("Depart_Name"))
                        ViewNodeDepParent = CInt(itemDeptCheck("Depart_parent"))

                        'List user Employee
                        For Each itemuser As System.Data.DataRow In DT_EmpTable.Rows
                            If Not IsDBNull(itemuser("Emp_Department")) AndAlso CInt(itemuser("Emp_Department")) = ViewNodeDepID AndAlso Module_TreeView.GetBoolTreeViewDepartment(CInt(itemuser("Emp_Department"))) = True Then
                                ViewNodeEmpID = CInt(itemuser("Emp_ID"))
                                ViewNodeEmpName = itemuser("Emp_Name").ToString()

                                'Print On Node Child
                                dgvEmployee.Rows.Add(ViewNodeEmpID, itemuser("Emp_SN"), itemuser("Emp_McId"), ViewNodeEmpName, ViewNodeDepName)
                                '-------------------------------------------------------------------------------------------
                            End If
                        Next itemuser

                        'Get employee from child node
                        GetShowEmployee(ViewNodeDepID, NowNodeComID)
                        Exit For
                    End If
                Next itemDeptCheck
            ElseIf NowNodeTag = 2 Then 'Favorites
            End If

            ' Rows arrive grouped by department, and this sort reorders the whole grid by SN. For
            ' example, SNs 003, 001 and 002 from three departments end up as 001, 002, 003.
            dgvEmployee.Sort(dgvEmployee.Columns("Emp_SN"), System.ComponentModel.ListSortDirection.Ascending)

            ' The label shows how many rows the grid holds after filling.
            tsbl_Prefix.Text = CStr(dgvEmployee.RowCount)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Walks the department table for rows whose parent is departID within the same company. It
    ''' adds each child's employees, then calls itself on that child, so every level below the
    ''' starting department is listed. For example, with A as parent of B and B as parent of C, a
    ''' call on A lists B's employees and then C's.
    ''' </summary>
    Private Sub GetShowEmployee(ByVal departID As Integer, ByVal CompaID As Integer)
        Dim element As System.Data.DataRow
        Dim itemuser As System.Data.DataRow
        Dim EmpRow() As Object
        For Each element In DT_EmpDeptTable.Rows
            If element("Depart_parent") = departID And element("Company_ID") = CompaID Then
                ' ดูแบบ แผนกแม่ดูลูกๆ ทั้งแผนก
                ViewNodeDepID = CInt(element("Depart_ID"))
                ViewNodeDepName = CStr(element("Depart_Name"))
                ViewNodeDepParent = CInt(element("Depart_parent"))

                'List user Employee
                For Each itemuser In DT_EmpTable.Rows
                    If Not IsDBNull(itemuser("Emp_Department")) AndAlso CInt(itemuser("Emp_Department")) = ViewNodeDepID AndAlso Module_TreeView.GetBoolTreeViewDepartment(CInt(itemuser("Emp_Department"))) = True Then
                        ViewNodeEmpID = CInt(itemuser("Emp_ID"))
                        ViewNodeEmpName = itemuser("Emp_Name").ToString()

                        'Print On Node Child
                        EmpRow = New Object(4) {}
                        EmpRow(0) = ViewNodeEmpID
                        EmpRow(1) = itemuser("Emp_SN")
                        EmpRow(2) = itemuser("Emp_McId")
                        EmpRow(3) = ViewNodeEmpName
                        EmpRow(4) = ViewNodeDepName
                        dgvEmployee.Rows.Add(EmpRow)
                        '-------------------------------------------------------------------------------------------
                    End If
                Next itemuser

                'Get employee from child node
                GetShowEmployee(ViewNodeDepID, CompaID)
            End If
        Next element
    End Sub
    Private Sub TSB_Leave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Leave.Click
        'Show form in MDI main
        For Each itemChild As Form In FormMain.MdiChildren
            If TypeOf (itemChild) Is FormLeave Then
                itemChild.MdiParent = FormMain
                itemChild.BringToFront()
                itemChild.Show()
                Exit Sub
            End If
        Next
        Dim FormShow As New FormLeave
        FormShow.MdiParent = FormMain
        FormShow.Show()
    End Sub

    Private Sub dgvEmployee_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvEmployee.MouseDoubleClick
        Dim row As DataGridViewRow
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Only the first selected row is opened. Its SN and name reach DialogBoxEmployee
                ' through globals.
                For Each row In dgvEmployee.Rows()
                    If row.Selected = True Then
                        Var_Employee_SN = row.Cells("Emp_SN").Value
                        Var_Employee_Name = row.Cells("Emp_Name").Value

                        If DialogBoxEmployee.ShowDialog = Windows.Forms.DialogResult.OK Then 'ถ้าปิดแล้วให้ refresh ใหม่
                            RefreshListViewEmployee()
                        End If
                        Exit For 'เพื่อหยุดการทำงาน
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TSM_LeaveLimit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_LeaveLimit.Click
        'Show form in MDI main
        For Each itemChild As Form In FormMain.MdiChildren
            If TypeOf (itemChild) Is FormEmployeeLeaveLimit Then
                itemChild.MdiParent = FormMain
                itemChild.BringToFront()
                itemChild.Show()
                Exit Sub
            End If
        Next
        Dim FormShow As New FormEmployeeLeaveLimit
        FormShow.MdiParent = FormMain
        FormShow.Show()
    End Sub

    Private Sub TSMI_OpenEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_OpenEmp.Click
        Dim row As DataGridViewRow
        ' Uses the same single-row, global-variable path as a double-click, for the context menu.
        For Each row In dgvEmployee.Rows()
            If row.Selected = True Then
                Var_Employee_SN = row.Cells("Emp_SN").Value
                Var_Employee_Name = row.Cells("Emp_Name").Value

                If DialogBoxEmployee.ShowDialog = Windows.Forms.DialogResult.OK Then 'ถ้าปิดแล้วให้ refresh ใหม่
                    RefreshListViewEmployee()
                End If
                Exit For 'เพื่อหยุดการทำงาน
            End If
        Next
    End Sub

    Private Sub dgvEmployee_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvEmployee.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The menu is placed at the click point, in coordinates relative to the grid.
            CMS_Open.Show(dgvEmployee, e.X, e.Y)
        End If
    End Sub

    Private Sub TSB_TimeRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_TimeRule.Click
        FormUserTimeRule.ShowDialog()
    End Sub

    Private Sub STMI_SearchEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles STMI_SearchEmployee.Click
        Dim DT_rowfind As System.Data.DataRow
        Dim row As DataGridViewRow
        Dim checkfound As Boolean = False
        If DialogTreeViewSearch.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each DT_rowfind In DT_EmpTable.Rows
                ' A row matches when its SN equals the search text exactly, or its name contains
                ' the text, since the text is wrapped in * for Like. For example, "an" matches
                ' "Dan". Characters such as ?, # or [ in the text act as Like wildcards. Only the
                ' first matching row in the table is used.
                If Var_TextTreeviewSearch = DT_rowfind("Emp_SN") Or DT_rowfind("Emp_Name") Like "*" & Var_TextTreeviewSearch & "*" Then ' find emp sn

                    'Set grobal ให้ open dialog ได้
                    Var_Employee_SN = DT_rowfind("Emp_SN")
                    Var_Employee_Name = DT_rowfind("Emp_Name")
                    '-----------

                    checkfound = True

                    'Select ให้เห็น สีฟ้า
                    For Each row In dgvEmployee.Rows()
                        row.Selected = False
                        If row.Cells("Emp_ID").Value = DT_rowfind("Emp_ID") Then
                            row.Selected = True
                        End If
                    Next
                    '-------------

                    'open dialog
                    If DialogBoxEmployee.ShowDialog = Windows.Forms.DialogResult.OK Then 'ถ้าปิดแล้วให้ refresh ใหม่
                        RefreshListViewEmployee()
                    End If
                    Exit For
                    '-----------
                End If
            Next DT_rowfind

            ' The "Not found" message appears only when no row in DT_EmpTable matched.
            If checkfound <> True Then ' ถ้าไม่เจอ
                MessageBox.Show(LangText("Not found."), LangText("Warning"), MessageBoxButtons.OK)
            End If
        End If
    End Sub

End Class
