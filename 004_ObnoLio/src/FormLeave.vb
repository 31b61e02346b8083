''' <summary>
''' Employees' leave (ALL_EmployeeLeave). The tree holds companies, departments and employees
''' (Tag 0, 1, 2) and the grid the leave of the employees under the selected node. Add hands the
''' checked employees to DialogAddEditLeave through Var_EmpLeaveTreeNode; Edit hands it the grid
''' through Var_EmpLeavedgv, whose Leave_ID, Leave_Emp and Leave_Name cells it reads.
''' </summary>
Public Class FormLeave

    ''' <summary>
    ''' CreateTreeViewWithEmployee receives these three tables at load. RefreshLeave later reads
    ''' Emp_ID and Emp_Name from DT_EmpTable, so that table must have been filled by that call.
    ''' </summary>
    Private DT_EmpComTable As DataTable = Nothing
    Private DT_EmpDeptTable As DataTable = Nothing
    Private DT_EmpTable As DataTable = Nothing
    ''' <summary>
    ''' ALL_EmployeeLeave is reloaded in full on every refresh.
    ''' </summary>
    Private DT_Leave As DataTable = Nothing
    Private DT_LeaveName As DataTable = Nothing
    Private DT_LeaveFlag As Boolean
    Private DT_LeaveNameFlag As Boolean
    ''' <summary>
    ''' Stays Nothing until a node is first selected, so the grid is empty until then.
    ''' </summary>
    Private NowNode As TreeNode = Nothing
    ''' <summary>
    ''' Set while AfterCheck passes a check on to the child nodes, whose own AfterCheck then
    ''' does nothing.
    ''' </summary>
    Private bChecking As Boolean = False

    Private Sub FormLeave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The tree is cleared before it is rebuilt, so reloading does not duplicate nodes.
        TreeViewEmployee.Nodes.Clear()
        CreateTreeViewWithEmployee(TreeViewEmployee, DT_EmpComTable, DT_EmpDeptTable, DT_EmpTable)
        ' Leave names are the leave columns of ATT_Header_LeaveLimit, the list DialogAddEditLeave
        ' offers.
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_Header_LeaveLimit", "ORDER BY HeaderShift_ID ASC", DT_LeaveName, DT_LeaveNameFlag)

        TSB_Add.Enabled = GetPrivilege(80)
        TSB_Edit.Enabled = TSB_Add.Enabled
        TSB_Delete.Enabled = TSB_Add.Enabled
        ' Leave names use their own privilege, separate from adding, editing and deleting leave.
        TSB_LeaveName.Enabled = GetPrivilege(81)

        TSB_Add.Text = LangText("Add")
        TSB_Edit.Text = LangText("Edit")
        TSB_Delete.Text = LangText("Delete")
        TSB_LeaveName.Text = LangText("Leave name")
        Leave_Emp.HeaderText = LangText("Employee")
        Leave_Name.HeaderText = LangText("Leave name")
        Leave_DateStart.HeaderText = LangText("Date start")
        Leave_DateStop.HeaderText = LangText("Date stop")
        Leave_TimeStart.HeaderText = LangText("Time start")
        Leave_TimeStop.HeaderText = LangText("Time stop")
        Leave_DayCount.HeaderText = LangText("Day count")
        Leave_HrDayCount.HeaderText = LangText("Hour/Day")
        Leave_Type.HeaderText = LangText("Type")
        tsbl_txt.Text = LangText("Status :")
        tsbl_prefix.Text = LangText("Ready")
        ' Nothing is loaded into the grid here; RefreshLeave runs only once a tree node is
        ' selected.
        Me.Text = LangText("Leave")
    End Sub

    Private Sub TreeViewEmployee_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewEmployee.AfterCheck
        ' Setting a child's Checked raises AfterCheck again for that child. Without this flag,
        ' every child would start its own recursive pass over its subtree.
        If bChecking Then Exit Sub
        bChecking = True
        ' Only descendants follow the check. Unchecking a child does not uncheck its parent.
        CheckChildNodes(e.Node.Nodes, e.Node.Checked)
        bChecking = False
    End Sub

    Private Sub CheckChildNodes(ByVal LookupNodes As TreeNodeCollection, ByVal Flag As Boolean)
        For Each child_node As TreeNode In LookupNodes
            child_node.Checked = Flag
            ' The recursion reaches every level, so checking a company checks its departments and
            ' every employee under them.
            CheckChildNodes(child_node.Nodes, Flag)
        Next
    End Sub

    Private Function CountCheckedEmployee(ByVal LookupNodes As TreeNodeCollection) As Integer
        Dim Count As Integer = 0
        For Each child_node As TreeNode In LookupNodes
            ' Only nodes with Tag 2 are counted, so checked company and department nodes add
            ' nothing. For example, a checked company with departments of 3 and 2 employees gives
            ' 5.
            If child_node.Checked And child_node.Tag = 2 Then Count += 1
            ' The recursion enters unchecked nodes as well, because a checked employee can sit
            ' under an unchecked department.
            Count += CountCheckedEmployee(child_node.Nodes)
        Next
        Return Count
    End Function

    Private Sub NodeEmployeeNames(ByVal Node As TreeNode, ByVal EmpNames As List(Of String))
        ' Collects the display text of every employee node at or under Node. RefreshLeave matches
        ' these names against Emp_Name, not against IDs.
        If Node.Tag = 2 Then EmpNames.Add(Node.Text)
        For Each child_node As TreeNode In Node.Nodes
            NodeEmployeeNames(child_node, EmpNames)
        Next
    End Sub

    Private Sub TreeViewEmployee_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewEmployee.AfterSelect
        ' Selecting a company or department shows the leave of every employee beneath it.
        NowNode = e.Node
        RefreshLeave()
    End Sub

    Friend Sub RefreshLeave()
        dgvLeave.Rows.Clear()
        ' The ID is reset together with the rows, so Edit and Delete need a new selection.
        Var_EmpLeave_ID = 0
        If NowNode Is Nothing Then Exit Sub
        Dim EmpNames As New List(Of String)
        NodeEmployeeNames(NowNode, EmpNames)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeLeave", "ORDER BY Leave_DateStart ASC", DT_Leave, DT_LeaveFlag)
        For Each DR As DataRow In DT_Leave.Rows
            For Each EmpRow As DataRow In DT_EmpTable.Rows
                ' For each leave row, the employee table is scanned for the matching Emp_ID, and
                ' that employee's name must be among the names under the selected node. The cost
                ' grows with the number of leaves times the number of employees.
                If CInt(EmpRow("Emp_ID")) = CInt(DR("Leave_EmpID")) And EmpNames.Contains(EmpRow("Emp_Name").ToString) Then
                    Dim LeaveName As String = ""
                    ' There is no Exit For here, so if several header rows share an ID the last
                    ' one wins. If none matches, the name stays empty.
                    For Each NameRow As DataRow In DT_LeaveName.Rows
                        If CInt(NameRow("HeaderShift_ID")) = CInt(DR("Leave_NameID")) Then LeaveName = NameRow("HeaderShift_Name").ToString
                    Next
                    ' Leave_Type 1 is a whole-day leave and 2 an hourly one, as in DialogAddEditLeave.
                    Dim LeaveType As String = IIf(CInt(DR("Leave_Type")) = 2, LangText("Leave hour"), LangText("Leave day"))
                    dgvLeave.Rows.Add(DR("Leave_ID"), EmpRow("Emp_Name"), LeaveName, _
                                      CDate(DR("Leave_DateStart")).ToString("dd/MM/yyyy"), CDate(DR("Leave_DateStop")).ToString("dd/MM/yyyy"), _
                                      CDate(DR("Leave_TimeStart")).ToString("HH:mm"), CDate(DR("Leave_TimeStop")).ToString("HH:mm"), _
                                      DR("Leave_DayCount"), DR("Leave_HrDayCount"), LeaveType)
                    ' Stops after the first matching employee, so each leave gives at most one
                    ' grid row.
                    Exit For
                End If
            Next
        Next
        dgvLeave.ClearSelection()
    End Sub

    ''' <summary>
    ''' The first selected row in grid order is the one DialogAddEditLeave edits.
    ''' </summary>
    Private Sub dgvLeave_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLeave.SelectionChanged
        Var_EmpLeave_ID = 0
        For Each row As DataGridViewRow In dgvLeave.Rows
            If row.Selected Then
                Var_EmpLeave_ID = CInt(row.Cells("Leave_ID").Value)
                Exit For
            End If
        Next
    End Sub

    Private Sub TSB_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Add.Click
        ' AndAlso opens the dialog only when PrepareAdd succeeds, and the grid is reloaded only on
        ' OK.
        If PrepareAdd() AndAlso DialogAddEditLeave.ShowDialog() = Windows.Forms.DialogResult.OK Then
            RefreshLeave()
        End If
    End Sub

    ''' <summary>
    ''' Sets the variables DialogAddEditLeave reads to add leave for the checked employees.
    ''' </summary>
    Friend Function PrepareAdd() As Boolean
        ' Counts checked employees across the whole tree, not only under the selected node.
        Var_EmpLeaveUserCount = CountCheckedEmployee(TreeViewEmployee.Nodes)
        If Var_EmpLeaveUserCount = 0 Then
            tsbl_prefix.Text = LangText("Please select") & " " & LangText("Employee")
            Return False
        End If
        Var_EmpLeaveFlag = "AddNew"
        ' The tree's own node collection is passed, so the dialog sees the check state as it is
        ' when the dialog opens.
        Var_EmpLeaveTreeNode = TreeViewEmployee.Nodes
        Return True
    End Function

    Private Sub TSB_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Edit.Click, dgvLeave.CellDoubleClick
        ' Double-clicks also come here, so the Enabled test keeps users without privilege 80 from
        ' editing.
        If TSB_Edit.Enabled AndAlso PrepareEdit() AndAlso DialogAddEditLeave.ShowDialog() = Windows.Forms.DialogResult.OK Then
            RefreshLeave()
        End If
    End Sub

    ''' <summary>
    ''' Sets the variables DialogAddEditLeave reads to edit the selected leave.
    ''' </summary>
    Friend Function PrepareEdit() As Boolean
        If Var_EmpLeave_ID = 0 Then
            tsbl_prefix.Text = LangText("Please select item.")
            Return False
        End If
        Var_EmpLeaveFlag = "Edit"
        ' The grid itself is handed over, and the dialog reads the selected row's cells from it.
        Var_EmpLeavedgv = dgvLeave
        Return True
    End Function

    Private Sub TSB_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Delete.Click
        ' Any selection is enough to continue. DeleteLeave then removes every selected row, not
        ' just the one Edit would use.
        If Var_EmpLeave_ID = 0 Then Exit Sub
        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Warning"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            DeleteLeave()
        End If
    End Sub

    ''' <summary>
    ''' Deletes every selected leave.
    ''' </summary>
    Friend Sub DeleteLeave()
        Dim DeleteOK As Boolean = True
        For Each row As DataGridViewRow In dgvLeave.SelectedRows
            ' And does not short-circuit, so each row's Delete still runs after an earlier
            ' failure. For example, with three rows where the second fails, all three are
            ' attempted and the status shows "Delete failed".
            DeleteOK = DeleteOK And SytaToDatabase.QueryEmpLeave.Delete(CInt(row.Cells("Leave_ID").Value))
        Next
        ' The log entry is written once per batch, whether or not every delete succeeded.
        SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Leave"), LangTextID("Delete"))
        ' The grid is reloaded before the status is set, so it shows what remains in the database.
        RefreshLeave()
        tsbl_prefix.Text = IIf(DeleteOK, LangText("Delete successfully"), LangText("Delete failed"))
    End Sub

    Private Sub TSB_LeaveName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_LeaveName.Click
        ' DT_LeaveName is loaded only in Load. Names changed in this dialog appear in the grid
        ' once the form is opened again.
        DialogLeaveName.ShowDialog()
    End Sub

End Class
