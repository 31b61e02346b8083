' Shows employees of the company or department picked in a tree, with the names of the eight time
' rules stored for each, and lets the user assign one rule to selected grid cells. Selecting a
' node parses its tag into a level, a department ID and a company ID. RefreshListViewEmployee then
' reloads the employee and rule tables and fills the grid; a department selection also walks its
' sub-departments through the recursive GetShowEmployee. Each employee's rule IDs are stored as
' one slash-separated string. ReturnRuleName turns IDs into names for display, and ReturnRuleID
' turns the displayed names back into IDs when that string is rebuilt.
Imports System.Data.OleDb
Imports ObnoLio.SytaToDatabase

Public Class FormUserTimeRule
    ''' <summary>
    ''' Company and department tables handed to CreateTreeView3TagID and read again in
    ''' RefreshListViewEmployee and GetShowEmployee.
    ''' </summary>
    Dim DT_EmpComTable As DataTable = Nothing
    Dim DT_EmpDeptTable As DataTable = Nothing
    ''' <summary>
    ''' Level taken from the selected node's tag: 0 filters by company, 1 by department and company,
    ''' 2 adds no rows.
    ''' </summary>
    Dim NowNodeTag As Integer
    Dim NowNodeText As String
    Dim NowNodeDepID As Integer
    Dim NowNodeComID As Integer
    ''' <summary>
    ''' The ViewNode fields are scratch values, overwritten for every department and employee
    ''' visited, including inside GetShowEmployee's recursion; each is read only right after it is
    ''' set.
    ''' </summary>
    Dim ViewNodeComID As Integer
    Dim ViewNodeDepID As Integer
    Dim ViewNodeDepName As String
    Dim ViewNodeDepParent As Integer
    Dim ViewNodeEmpID As Integer
    Dim ViewNodeEmpName As String
    Dim DT_EmpTable As DataTable = Nothing
    Dim DT_EmpTableFlag As Boolean
    Dim DT_RuleTable As DataTable = Nothing
    Dim DT_RuleTableFlag As Boolean

    Private Sub FormUserTimeRule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TSB_SetRule.Text = LangText("Time condition")
        Me.Text = LangText("Employee")
        Emp_ID.HeaderText = LangText("Id")
        Emp_SN.HeaderText = LangText("User SN")
        Me.Text = LangText("Time condition for employee")
        Emp_Late.HeaderText = LangText("Late")
        Emp_Early.HeaderText = LangText("Early")
        TreeViewEmployee.Nodes.Clear()
        ' The two tables passed here are the ones the selection handlers later search by
        ' Company_ID, Depart_ID and Depart_parent.
        Call CreateTreeView3TagID(TreeViewEmployee, DT_EmpComTable, DT_EmpDeptTable)
        TreeViewEmployee.Refresh()
        TreeViewEmployee.ExpandAll()
    End Sub

    Private Sub TreeViewEmployee_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewEmployee.AfterSelect
        Const SEP_CHAR = "/"
        Dim StrArray() As String
        Try
            ' Tags have the form level/department/company; for example "1/12/3" selects department
            ' 12 of company 3. A tag with fewer than three parts or non-numeric parts throws, and
            ' the empty Catch leaves the grid unchanged.
            StrArray = Split(e.Node.Tag, SEP_CHAR)
            NowNodeText = e.Node.Text
            NowNodeTag = StrArray(0)
            NowNodeDepID = StrArray(1)
            NowNodeComID = StrArray(2)
            Var_DlgTmRule = e.Node.Text
            Call RefreshListViewEmployee()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RefreshListViewEmployee()
        Dim RowTb As DataRow
        Dim RowDptTb As DataRow
        Dim RowEmp As DataRow
        dgvEmployee.Rows.Clear()
        ' Both tables are reloaded on every refresh, so rules edited in dialogs and changes stored
        ' by UpdateEmployeeTimeRule show up.
        GetTable("*", "ALL_Employee", "ORDER BY Emp_SN ASC", DT_EmpTable, DT_EmpTableFlag)
        GetTable("*", "ATT_TimeRule", "", DT_RuleTable, DT_RuleTableFlag)

        Try
            If NowNodeTag = 0 Then
                ' Company level uses only the first matching company row. It lists employees of
                ' each of that company's departments, limited to those whose department passes
                ' GetBoolTreeViewDepartment.
                For Each RowTb In DT_EmpComTable.Rows
                    If RowTb("Company_ID") = NowNodeComID Then
                        ViewNodeComID = RowTb("Company_ID")
                        For Each RowDptTb In DT_EmpDeptTable.Rows
                            If (CInt(RowDptTb("Company_ID")) = ViewNodeComID) Then
                                ViewNodeDepID = RowDptTb("Depart_ID")
                                ViewNodeDepName = RowDptTb("Depart_Name")
                                For Each RowEmp In DT_EmpTable.Rows
                                    If (CInt(RowEmp("Emp_Department")) = ViewNodeDepID) Then
                                        If (GetBoolTreeViewDepartment(RowEmp("Emp_Department")) = True) Then
                                            ViewNodeEmpID = RowEmp("Emp_ID")
                                            ViewNodeEmpName = RowEmp("Emp_Name")
                                            Dim TimeRule() As String
                                            If IsDBNull(RowEmp("Emp_TimeRule")) = False Then
                                                TimeRule = Split(RowEmp("Emp_TimeRule"), "/")
                                                ' Pads or cuts the stored list to exactly eight
                                                ' slots. For example, "3/5" becomes 3, 5 and six
                                                ' Nothing slots, and Nothing converts to 0 when
                                                ' passed to the Integer parameter of ReturnRuleName.
                                                ' Parts beyond the eighth are dropped.
                                                ReDim Preserve TimeRule(7)
                                            Else
                                                ' A null rule field gives eight Nothing slots, so
                                                ' every rule column is looked up with ID 0.
                                                ReDim TimeRule(7)
                                            End If
                                            ' Column order is ID, SN, name, then the eight rule
                                            ' names at cell indexes 3 to 10, which
                                            ' CMS_SelectRule_Click depends on.
                                            dgvEmployee.Rows.Add(ViewNodeEmpID, RowEmp("Emp_SN"), ViewNodeEmpName, ReturnRuleName(TimeRule(0)), ReturnRuleName(TimeRule(1)), ReturnRuleName(TimeRule(2)), ReturnRuleName(TimeRule(3)), ReturnRuleName(TimeRule(4)), ReturnRuleName(TimeRule(5)), ReturnRuleName(TimeRule(6)), ReturnRuleName(TimeRule(7)))
                                        End If
                                    End If
                                Next
                            End If
                        Next
                        Exit For
                    End If
                Next
            ElseIf NowNodeTag = 1 Then
                For Each RowDptTb In DT_EmpDeptTable.Rows
                    ' Department level first lists the department's own employees, then descends
                    ' into its sub-departments below.
                    If (RowDptTb("Depart_ID") = NowNodeDepID) And (RowDptTb("Company_ID") = NowNodeComID) Then
                        ViewNodeDepID = RowDptTb("Depart_ID")
                        ViewNodeDepName = RowDptTb("Depart_Name")
                        ViewNodeDepParent = RowDptTb("Depart_parent")

                        For Each RowEmp In DT_EmpTable.Rows
                            If (CInt(RowEmp("Emp_Department")) = ViewNodeDepID) Then
                                If (GetBoolTreeViewDepartment(RowEmp("Emp_Department")) = True) Then
                                    ViewNodeEmpID = RowEmp("Emp_ID")
                                    ViewNodeEmpName = RowEmp("Emp_Name")
                                    Dim TimeRule() As String
                                    If IsDBNull(RowEmp("Emp_TimeRule")) = False Then
                                        TimeRule = Split(RowEmp("Emp_TimeRule"), "/")
                                        ReDim Preserve TimeRule(7)
                                    Else
                                        ReDim TimeRule(7)
                                    End If
                                    dgvEmployee.Rows.Add(ViewNodeEmpID, RowEmp("Emp_SN"), ViewNodeEmpName, ReturnRuleName(TimeRule(0)), ReturnRuleName(TimeRule(1)), ReturnRuleName(TimeRule(2)), ReturnRuleName(TimeRule(3)), ReturnRuleName(TimeRule(4)), ReturnRuleName(TimeRule(5)), ReturnRuleName(TimeRule(6)), ReturnRuleName(TimeRule(7)))

                                End If

                            End If
                        Next
                        ' Rows from sub-departments are appended after the direct employees; the
                        ' Sort afterwards reorders everything by SN.
                        Call GetShowEmployee(ViewNodeDepID, NowNodeComID)
                        Exit For
                    End If
                Next

            ElseIf NowNodeTag = 2 Then
            End If
            ' The nested walks add rows in department order, so the grid is sorted by serial
            ' number afterward.
            dgvEmployee.Sort(dgvEmployee.Columns("Emp_SN"), System.ComponentModel.ListSortDirection.Ascending)
        Catch ex As Exception
            ' On an error the grid keeps whatever rows were added before it.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk. For each department whose parent is departID within the company, it adds
    ''' that department's employees and then recurses into its children. The parent links must form
    ''' a tree, since a department that is its own ancestor would recurse until the stack overflows.
    ''' </summary>
    Private Sub GetShowEmployee(ByVal departID As Integer, ByVal CompaID As Integer)
        Dim RowDptTb As DataRow
        Dim RowEmp As DataRow
        For Each RowDptTb In DT_EmpDeptTable.Rows
            If (RowDptTb("Depart_parent") = departID) And (RowDptTb("Company_ID") = CompaID) Then
                ViewNodeDepID = RowDptTb("Depart_ID")
                ViewNodeDepName = RowDptTb("Depart_Name")
                ViewNodeDepParent = RowDptTb("Depart_parent")
                For Each RowEmp In DT_EmpTable.Rows
                    If (CInt(RowEmp("Emp_Department")) = ViewNodeDepID) Then
                        If (GetBoolTreeViewDepartment(RowEmp("Emp_Department")) = True) Then
                            ViewNodeEmpID = RowEmp("Emp_ID")
                            ViewNodeEmpName = RowEmp("Emp_Name")
                            Dim TimeRule() As String
                            If IsDBNull(RowEmp("Emp_TimeRule")) = False Then
                                TimeRule = Split(RowEmp("Emp_TimeRule"), "/")
                                ReDim Preserve TimeRule(7)
                            Else
                                ReDim TimeRule(7)
                            End If
                            dgvEmployee.Rows.Add(ViewNodeEmpID, RowEmp("Emp_SN"), ViewNodeEmpName, ReturnRuleName(TimeRule(0)), ReturnRuleName(TimeRule(1)), ReturnRuleName(TimeRule(2)), ReturnRuleName(TimeRule(3)), ReturnRuleName(TimeRule(4)), ReturnRuleName(TimeRule(5)), ReturnRuleName(TimeRule(6)), ReturnRuleName(TimeRule(7)))
                        End If
                    End If
                Next
                Call GetShowEmployee(ViewNodeDepID, CompaID)
            End If
        Next
    End Sub

    Private Sub TSB_SetRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_SetRule.Click
        ' The grid is refreshed only when the rule editor closes with OK, so renamed or added
        ' rules appear.
        If (FormTimeRule.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Call RefreshListViewEmployee()
        End If
    End Sub

    ''' <summary>
    ''' Linear search of the cached rule table; the first row with a matching ID wins, and no match
    ''' returns an empty name.
    ''' </summary>
    Private Function ReturnRuleName(ByVal RuleID As Integer) As String
        Dim RowTb As DataRow
        Dim RtnString As String
        Try
            RtnString = ""
            For Each RowTb In DT_RuleTable.Rows
                If (RowTb("TimeRule_ID") = RuleID) Then
                    RtnString = RowTb("TimeRule_Name")
                    Exit For
                End If
            Next
            ReturnRuleName = RtnString
        Catch ex As Exception
            ReturnRuleName = ""
        End Try
    End Function

    ''' <summary>
    ''' Reverse of ReturnRuleName. The first rule whose name matches gives the ID, so duplicate
    ''' names always resolve to the earliest row, and no match returns 0.
    ''' </summary>
    Private Function ReturnRuleID(ByVal RuleName As String) As Integer
        Dim RowTb As DataRow
        Dim RtnInt As Integer
        Try
            ' A VB string compared with Nothing is True for Nothing and for an empty string, so
            ' both are searched as an empty name.
            If IsDBNull(RuleName) Or (RuleName = Nothing) Then
                RuleName = ""
            End If
            RtnInt = 0
            For Each RowTb In DT_RuleTable.Rows
                If (RowTb("TimeRule_Name") = RuleName) Then
                    RtnInt = RowTb("TimeRule_ID")
                    Exit For
                End If
            Next
            ReturnRuleID = RtnInt
        Catch ex As Exception
            ReturnRuleID = 0
        End Try
    End Function

    Private Sub CMS_SelectRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMS_SelectRule.Click
        Dim chkselectcell As Boolean
        Dim strRuleString As String
        Dim rwDataget As DataGridViewRow
        '-------------------------------------------------------------------
        DlgSelectTimeRule = DT_RuleTable
        If (FormSelectTimeRule.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            chkselectcell = False
            strRuleString = ""
            For Each rwDataget In dgvEmployee.Rows
                chkselectcell = False
                strRuleString = ""
                ' Rebuilds all eight slots for each row. Selected cells take Var_ReturnRuleID, and
                ' the others are mapped from their shown name back to an ID. For example, with new
                ' ID 4, cells 3 and 5 selected and cell 4 showing a rule with ID 2, the string
                ' starts "4/2/4/".
                For ck As Integer = 3 To 10
                    If rwDataget.Cells(ck).Selected = True Then
                        chkselectcell = True
                        If ck < 10 Then
                            strRuleString = strRuleString & Var_ReturnRuleID & "/"
                        Else
                            strRuleString = strRuleString & Var_ReturnRuleID
                        End If
                    Else
                        If ck < 10 Then
                            strRuleString = strRuleString & ReturnRuleID(rwDataget.Cells(ck).Value) & "/"
                        Else
                            strRuleString = strRuleString & ReturnRuleID(rwDataget.Cells(ck).Value)
                        End If
                    End If
                Next
                ' Rows with no selected rule cell are not written back.
                If chkselectcell = True Then
                    ' Cell 0 holds Emp_ID, the key passed to UpdateEmployeeTimeRule.
                    Call UpdateEmployeeTimeRule(rwDataget.Cells(0).Value, strRuleString)
                End If
            Next
            ' Reloads from the database, so the grid shows what was stored rather than the edited
            ' cells.
            Call RefreshListViewEmployee()
        End If
    End Sub

    Private Sub dgvEmployee_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvEmployee.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The rule table is refreshed before the context menu opens, so the selection dialog
            ' and ReturnRuleID see current rules.
            GetTable("*", "ATT_TimeRule", "", DT_RuleTable, DT_RuleTableFlag)
            DlgSelectTimeRule = Nothing
            DlgSelectTimeRule = DT_RuleTable
            CMS_Menu.Show(dgvEmployee, e.X, e.Y)
        End If
    End Sub

End Class
