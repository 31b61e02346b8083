' Builds Windows Forms TreeView hierarchies of companies, departments and, in some variants,
' employees from the ALL_Company, ALL_Department and ALL_Employee tables. DisplayEmp and
' DisplayEmpWithDevice load all three tables through module-level OleDb adapters into datasets
' that stay alive afterwards, so CheckNode can later map a selected employee label back to its
' Emp_ID. The CreateTreeView family loads tables through
' SytaToDatabase.QuerySelectCommand.GetTable into caller-supplied ByRef DataTables. Each of these
' takes departments with Depart_Parent 0 as roots under their company and hands each root to a
' recursive Gen helper that attaches deeper departments by Depart_Parent. Most variants filter
' companies and departments through GetBoolTreeViewCompany and GetBoolTreeViewDepartment, which
' read the Var_CompanyRight and Var_AppAdminViewer arrays, and the variants differ mainly in what
' they store in each node's Tag.
Imports System.Data.OleDb

Module Module_TreeView

    ''' <summary>
    ''' Each source table has its own connection, adapter and dataset. The datasets are
    ''' module-level, so the rows loaded by GetdataUse remain available to CheckNode after the tree
    ''' is drawn. Each connection is built from App_strConnection when the module is first used.
    ''' </summary>
    Dim Emp_cn As New OleDbConnection(App_strConnection)
    Dim Emp_da As New OleDbDataAdapter
    Dim Emp_ds As New DataSet
    Dim dept_cn As New OleDbConnection(App_strConnection)
    Dim dept_da As New OleDbDataAdapter
    Dim dept_ds As New DataSet
    Dim com_cn As New OleDbConnection(App_strConnection)
    Dim com_da As New OleDbDataAdapter
    Dim com_ds As New DataSet

    Public EmpImport_ComID, EmpImport_DeptID As Integer
    Public EmpImport_ComName, EmpImport_DeptName As String


    ''' <summary>
    ''' Reloads employees, departments and companies in that order, each sorted by name. Each query
    ''' fills two tables with the same rows (for example Emp_Table and Emp_Table2): the first set
    ''' feeds the tree builders and the second is read only by CheckNode. On an error the message is
    ''' shown and the sub returns at once, so datasets later in the sequence keep whatever they held
    ''' from the previous call.
    ''' </summary>
    Private Sub GetdataUse()
        Dim SQL_Str1, SQL_Str2, SQL_Str3 As String
        ' Clear empties the rows of every table already in the dataset, so the Fill calls below do
        ' not append a second copy on repeat calls.
        Emp_ds.Clear()
        SQL_Str1 = "select * from ALL_Employee Order By Emp_Name ASC"
        Emp_da.SelectCommand = New OleDbCommand(SQL_Str1, Emp_cn)
        ' The connection is opened explicitly and closed on both the success and the error path;
        ' Fill leaves an already open connection open, so each Close here is what releases it.
        Emp_cn.Open()
        Try
            Emp_da.Fill(Emp_ds, "Emp_Table")
            ' The second fill gives CheckNode its own copy of the rows under a separate table
            ' name.
            Emp_da.Fill(Emp_ds, "Emp_Table2")
        Catch ex As Exception
            MsgBox(ex.Message)
            Emp_cn.Close()
            Exit Sub
        End Try
        Emp_cn.Close()

        dept_ds.Clear()
        SQL_Str2 = "select * from ALL_Department ORDER By Depart_Name ASC"
        dept_da.SelectCommand = New OleDbCommand(SQL_Str2, dept_cn)
        dept_cn.Open()
        Try
            dept_da.Fill(dept_ds, "Dept_Table")
            dept_da.Fill(dept_ds, "Dept_Table2")

        Catch ex As Exception
            MsgBox(ex.Message)
            dept_cn.Close()
            Exit Sub
        End Try
        dept_cn.Close()

        com_ds.Clear()
        SQL_Str3 = "select * from ALL_Company ORDER By Company_Name ASC"
        com_da.SelectCommand = New OleDbCommand(SQL_Str3, com_cn)
        com_cn.Open()
        Try
            com_da.Fill(com_ds, "com_Table")
            com_da.Fill(com_ds, "com_Table2")

        Catch ex As Exception
            MsgBox(ex.Message)
            com_cn.Close()
            Exit Sub
        End Try
        com_cn.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the given tree from scratch as company &gt; department &gt; employee, re-querying
    ''' the database through GetdataUse on every call. Matching is done by nested scans, so the work
    ''' is companies × departments × employees: 10 companies, 50 departments and 400 employees make
    ''' 10 × 50 × 400 = 200,000 employee checks. Departments are attached by Company_id alone and
    ''' Depart_Parent is not read, so nested departments appear side by side under their company
    ''' here.
    ''' </summary>
    Public Sub DisplayEmp(ByVal TreeviewShow As TreeView)
        GetdataUse()
        With TreeviewShow
            Dim node As TreeNode
            Dim dvnode As TreeNode
            Dim empnode As TreeNode
            Dim DrComRow As DataRow
            Dim DrDeptRow As DataRow
            Dim DrEmpRow As DataRow
            Dim Str1 As String

            ' Nodes are cleared before BeginUpdate, and the redraw suppression covers the rebuild
            ' until EndUpdate.
            .Nodes.Clear()
            .BeginUpdate()
            ' The table is looked up as com_table although it was filled as com_Table; DataSet
            ' table lookup falls back to a case-insensitive match when no exact name exists, so
            ' this resolves to the filled table.
            For Each DrComRow In com_ds.Tables("com_table").Rows
                ' Companies with a null Company_id are left out entirely, while a company with no
                ' departments still gets a node.
                If Not IsDBNull(DrComRow("Company_id")) Then

                    ' The company node is built detached and is added to the tree only after all
                    ' its departments and employees are attached.
                    node = New TreeNode(DrComRow("Company_NAME"))
                    For Each DrDeptRow In dept_ds.Tables("Dept_Table").Rows
                        If DrComRow("Company_id") = DrDeptRow("Company_id") Then
                            dvnode = node.Nodes.Add(DrDeptRow("Depart_NAME"))
                            For Each DrEmpRow In Emp_ds.Tables("Emp_Table").Rows
                                If Not IsDBNull(DrEmpRow("Emp_Department")) Then
                                    If DrDeptRow("Depart_id") = DrEmpRow("Emp_Department") Then
                                        ' This "Emp_SN - Emp_NAME" label is the exact text
                                        ' CheckNode rebuilds to find the employee, so the two
                                        ' formats must change together.
                                        Str1 = DrEmpRow("Emp_SN") & " - " & DrEmpRow("Emp_NAME")
                                        empnode = dvnode.Nodes.Add(Str1)
                                    End If
                                End If
                            Next
                        End If
                    Next
                    TreeviewShow.Nodes.Add(node)

                End If
            Next

            .EndUpdate()
        End With

    End Sub
    ''' <summary>
    ''' Maps the text of a selected node back to an employee. It returns the Emp_ID whose "Emp_SN -
    ''' Emp_NAME" equals SelectText, and 0 for a company name, a department name or no match. It
    ''' reads the *2 tables, so GetdataUse must already have run through DisplayEmp or
    ''' DisplayEmpWithDevice. Company and department names are checked first, so an employee label
    ''' equal to one of them yields 0. Labels built by DisplayEmpWithDevice use another format and
    ''' also yield 0.
    ''' </summary>
    Public Function CheckNode(ByVal SelectText As String) As Integer
        Dim Dr As DataRow
        Dim foundEmpID As Integer
        foundEmpID = 0
        If Not IsDBNull(SelectText) Then
            For Each Dr In com_ds.Tables("com_table2").Rows
                If SelectText = Dr("Company_NAME") Then ' Compare from User
                    foundEmpID = 0
                    Return foundEmpID ' if match strings in table
                End If
            Next

            For Each Dr In dept_ds.Tables("Dept_Table2").Rows
                If SelectText = Dr("Depart_Name") Then ' Compare from User 
                    foundEmpID = 0
                    Return foundEmpID ' if match strings in table
                End If
            Next


            ' Rows are in Emp_Name order, so when two employees share the same label the first in
            ' that order is returned.
            For Each Dr In Emp_ds.Tables("Emp_Table2").Rows
                Dim Str1 As String
                ' For example, Emp_SN "A7" and Emp_NAME "X" give "A7 - X", matching the node text
                ' DisplayEmp created for that row.
                Str1 = Dr("Emp_SN") & " - " & Dr("Emp_NAME")
                If SelectText = Str1 Then ' Compare from User 
                    foundEmpID = Dr("Emp_ID")
                    Return foundEmpID
                End If
            Next

        End If

        Return foundEmpID
    End Function
    ''' <summary>
    ''' Uses the same company &gt; department &gt; employee layout and scan as DisplayEmp, but the
    ''' employee label combines Emp_McId, Emp_Showname and Emp_Name.
    ''' </summary>
    Public Sub DisplayEmpWithDevice(ByVal TreeviewShow As TreeView)
        GetdataUse()

        With TreeviewShow
            Dim node As TreeNode
            Dim dvnode As TreeNode

            Dim empnode As TreeNode
            Dim DrComRow As DataRow
            Dim DrDeptRow As DataRow
            Dim DrEmpRow As DataRow
            Dim Str1 As String
            .Nodes.Clear()
            .BeginUpdate()
            For Each DrComRow In com_ds.Tables("com_table").Rows
                If Not IsDBNull(DrComRow("Company_id")) Then
                    node = New TreeNode(DrComRow("Company_NAME"))
                    For Each DrDeptRow In dept_ds.Tables("Dept_Table").Rows
                        If DrComRow("Company_id") = DrDeptRow("Company_id") Then
                            dvnode = node.Nodes.Add(DrDeptRow("Depart_NAME"))

                            For Each DrEmpRow In Emp_ds.Tables("Emp_Table").Rows
                                If Not IsDBNull(DrEmpRow("Emp_Department")) Then
                                    If DrDeptRow("Depart_id") = DrEmpRow("Emp_Department") Then
                                        ' For example, Emp_McId 12, Emp_Showname "Q" and Emp_Name
                                        ' "R" build "12 -/- Q< R >", with no space before the "<".
                                        Str1 = DrEmpRow("Emp_McId")
                                        Str1 = Str1 & " -/- " & DrEmpRow("Emp_Showname")
                                        Str1 = Str1 & "< " & DrEmpRow("Emp_Name") & " >"
                                        empnode = dvnode.Nodes.Add(Str1)
                                    End If
                                End If
                            Next
                        End If
                    Next
                    TreeviewShow.Nodes.Add(node)

                End If

            Next
            .EndUpdate()
        End With
    End Sub
    ''' <summary>
    ''' Builds company &gt; department trees with full nesting and no permission filter. It appends
    ''' to TV_Result without clearing it, so a second call shows each company twice. The loops read
    ''' both ByRef tables right after the GetTable calls, so those calls must leave them filled, and
    ''' the caller sees the same tables afterwards. Company nodes carry Tag 0 as an Integer and
    ''' department nodes carry their Depart_ID as a string.
    ''' </summary>
    Public Sub CreateTreeView(ByRef TV_Result As TreeView, ByRef DT_ComTable As DataTable, ByRef DT_Treeview As DataTable)
        DT_ComTable = Nothing
        DT_Treeview = Nothing
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Company", "ORDER BY Company_Name ASC", DT_ComTable, False)
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Department", "ORDER BY Depart_Name ASC", DT_Treeview, False)
        For Each DrComRow As DataRow In DT_ComTable.Rows
            Dim node As TreeNode
            node = New TreeNode(DrComRow("Company_Name"))
            node.Tag = 0
            node.ForeColor = Color.Green
            For rowB As Integer = 0 To DT_Treeview.Rows.Count - 1
                ' Only root departments, those with Depart_Parent 0, are matched to a company;
                ' every deeper level is found by GenTree through Depart_Parent alone. And
                ' evaluates both CInt conversions on every row, so a null Depart_Parent or
                ' Company_ID in any row raises an error.
                If CInt(DT_Treeview.Rows(rowB).Item("Depart_Parent")) = 0 And CInt(DT_Treeview.Rows(rowB).Item("Company_ID")) = CInt(DrComRow("Company_ID")) Then
                    Dim ChildNode As TreeNode = New TreeNode(DT_Treeview.Rows(rowB).Item("Depart_Name").ToString())
                    ChildNode.Tag = DT_Treeview.Rows(rowB).Item("Depart_ID").ToString()
                    ChildNode.ForeColor = Color.Blue
                    ' The child's whole subtree is built before the child is attached to the
                    ' company node.
                    GenTree(DT_Treeview, ChildNode, DT_Treeview.Rows(rowB).Item("Depart_ID").ToString(), DT_Treeview.Rows(rowB).Item("Depart_Name").ToString())
                    node.Nodes.Add(ChildNode)
                End If
            Next
            TV_Result.Nodes.Add(node)
        Next
    End Sub

    ''' <summary>
    ''' Adds every department whose Depart_Parent equals DepartID and recurses into each one. A
    ''' department's own Company_ID is not checked below the top level. A cycle in Depart_Parent
    ''' would recurse without end, so the hierarchy must be acyclic.
    ''' </summary>
    Private Sub GenTree(ByVal DT_GT As DataTable, ByVal tn As TreeNode, ByVal DepartID As String, ByVal DepartName As String)
        For row As Integer = 0 To DT_GT.Rows.Count - 1
            ' DepartID came from Depart_ID.ToString and is converted back here for the numeric
            ' comparison.
            If CInt(DT_GT.Rows(row).Item("Depart_Parent")) = CDbl(DepartID) Then
                Dim ChildNode As TreeNode = New TreeNode(DT_GT.Rows(row).Item("Depart_Name").ToString())
                ' The Tag is the department's Depart_ID as a string, the same form CreateTreeView
                ' gives root departments.
                ChildNode.Tag = DT_GT.Rows(row).Item("Depart_ID").ToString()
                ChildNode.ForeColor = Color.Blue
                GenTree(DT_GT, ChildNode, DT_GT.Rows(row).Item("Depart_id").ToString(), DT_GT.Rows(row).Item("Depart_Name").ToString())
                tn.Nodes.Add(ChildNode)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Works like CreateTreeView3Tag but also hangs employees under each department. It skips
    ''' companies and departments for which GetBoolTreeViewCompany or GetBoolTreeViewDepartment
    ''' returns False. Tags are level numbers only: 0 for a company, 1 for a department and 2 for an
    ''' employee. Employees are loaded in Emp_SN order, so that is their order within a department.
    ''' It appends to TV_Result without clearing it.
    ''' </summary>
    Public Sub CreateTreeViewWithEmployee(ByRef TV_Result As TreeView, ByRef DT_ComTable As DataTable, ByRef DT_DepartTable As DataTable, ByRef DT_EmpTable As DataTable)
        DT_ComTable = Nothing
        DT_DepartTable = Nothing
        DT_EmpTable = Nothing
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Company", "ORDER BY Company_Name ASC", DT_ComTable, False)
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Department", "ORDER BY Depart_Name ASC", DT_DepartTable, False)
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Employee", "ORDER BY Emp_SN ASC", DT_EmpTable, False)
        ' **************************** Create Treeview ****************************
        For Each DrComRow As DataRow In DT_ComTable.Rows

            ' A company not granted through Var_CompanyRight is omitted along with all of its
            ' departments.
            If GetBoolTreeViewCompany(DrComRow("Company_ID")) = True Then
                Dim node As TreeNode
                node = New TreeNode(DrComRow("Company_Name"))
                node.Tag = 0
                node.ForeColor = Color.Green
                For rowB As Integer = 0 To DT_DepartTable.Rows.Count - 1
                    ' A department rejected by GetBoolTreeViewDepartment takes its whole subtree
                    ' with it, because recursion starts only from rows that pass this test. The
                    ' two CInt conversions joined by And still run for every row before the
                    ' permission check.
                    If CInt(DT_DepartTable.Rows(rowB).Item("Depart_Parent")) = 0 And CInt(DT_DepartTable.Rows(rowB).Item("Company_ID")) = CInt(DrComRow("Company_ID")) AndAlso GetBoolTreeViewDepartment(DT_DepartTable.Rows(rowB).Item("Depart_ID")) = True Then
                        Dim ChildNode As TreeNode = New TreeNode(DT_DepartTable.Rows(rowB).Item("Depart_Name").ToString())
                        ChildNode.Tag = 1
                        ChildNode.ForeColor = Color.Blue
                        ' **************************** Check Data Count ****************************
                        If DT_EmpTable.Rows.Count <> 0 Then
                            Dim empnode As TreeNode
                            ' Every employee row is scanned once for each visible department, so
                            ' the cost grows as departments × employees.
                            For Each DrEmpRow As DataRow In DT_EmpTable.Rows
                                Dim DepartIDEmp, DepartIDDepart As Integer
                                ' Emp_Department is assigned to an Integer, so an employee row
                                ' with a null department is skipped.
                                If IsDBNull(DrEmpRow("Emp_Department")) Then Continue For
                                ' Both IDs are converted to Integer before the comparison, so the
                                ' match is numeric.
                                DepartIDEmp = DrEmpRow("Emp_Department")
                                DepartIDDepart = DT_DepartTable.Rows(rowB).Item("Depart_ID")
                                If DepartIDEmp = DepartIDDepart Then
                                    empnode = New TreeNode(DrEmpRow("Emp_Name"))
                                    empnode.Tag = 2
                                    ChildNode.Nodes.Add(empnode)
                                End If
                            Next
                        End If
                        GenTreeWithEmployee(DT_DepartTable, DT_EmpTable, ChildNode, DT_DepartTable.Rows(rowB).Item("Depart_ID").ToString(), DT_DepartTable.Rows(rowB).Item("Depart_Name").ToString())
                        node.Nodes.Add(ChildNode)
                        ' Expand runs once for each department added, so only companies with at
                        ' least one visible department are expanded.
                        node.Expand()
                    End If
                Next
                TV_Result.Nodes.Add(node)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Recursive step for departments below the root. It applies the same permission test, uses Tag
    ''' 1, and lists employees with Tag 2 before the sub-departments. A Depart_Parent cycle among
    ''' visible departments would recurse without end.
    ''' </summary>
    Private Sub GenTreeWithEmployee(ByVal DT_DPART As DataTable, ByVal DT_EMPLOY As DataTable, ByVal tn As TreeNode, ByVal DepartID As String, ByVal DepartName As String)
        For row As Integer = 0 To DT_DPART.Rows.Count - 1
            If CInt(DT_DPART.Rows(row).Item("Depart_Parent")) = CDbl(DepartID) AndAlso GetBoolTreeViewDepartment(DT_DPART.Rows(row).Item("Depart_ID")) = True Then
                Dim ChildNode As TreeNode = New TreeNode(DT_DPART.Rows(row).Item("Depart_Name").ToString())
                ChildNode.Tag = 1
                ChildNode.ForeColor = Color.Blue
                ' ********************** Check Data Count **********************
                If DT_EMPLOY.Rows.Count <> 0 Then
                    Dim empnode As TreeNode
                    For Each DrEmpRow As DataRow In DT_EMPLOY.Rows
                        Dim DepartIDEmp, DepartIDDepart As Integer
                        If IsDBNull(DrEmpRow("Emp_Department")) Then Continue For
                        DepartIDEmp = DrEmpRow("Emp_Department")
                        DepartIDDepart = DT_DPART.Rows(row).Item("Depart_ID")
                        If DepartIDEmp = DepartIDDepart Then
                            empnode = New TreeNode(DrEmpRow("Emp_Name"))
                            empnode.Tag = 2
                            ChildNode.Nodes.Add(empnode)
                        End If
                    Next
                End If
                GenTreeWithEmployee(DT_DPART, DT_EMPLOY, ChildNode, DT_DPART.Rows(row).Item("Depart_id").ToString(), DT_DPART.Rows(row).Item("Depart_Name").ToString())
                tn.Nodes.Add(ChildNode)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds the same tree as CreateTreeViewWithEmployee, but stores "level/id/name" strings in
    ''' each Tag so a handler can recover the row from the node. For example, company 5 named
    ''' "North" gets "0/5/North", department 8 named "Sales" gets "1/8/Sales", and an employee with
    ''' Emp_SN "A1" named "X" gets "2/A1/X". Employees are identified here by Emp_SN, not Emp_ID.
    ''' Splitting a Tag on "/" gives three parts only when the name contains no "/".
    ''' </summary>
    Public Sub CreateTreeViewWithEmployeeNameSN(ByRef TV_Result As TreeView, ByRef DT_ComTable As DataTable, ByRef DT_DepartTable As DataTable, ByRef DT_EmpTable As DataTable)
        DT_ComTable = Nothing
        DT_DepartTable = Nothing
        DT_EmpTable = Nothing
        ' Clearing here, unlike the other Create methods, makes a repeated call replace the
        ' companies rather than duplicate them.
        TV_Result.Nodes.Clear()
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Company", "ORDER BY Company_Name ASC", DT_ComTable, False)
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Department", "ORDER BY Depart_Name ASC", DT_DepartTable, False)
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Employee", "ORDER BY Emp_SN ASC", DT_EmpTable, False)
        ' **************************** Create Treeview ****************************
        For Each DrComRow As DataRow In DT_ComTable.Rows

            If GetBoolTreeViewCompany(DrComRow("Company_ID")) = True Then
                Dim node As TreeNode
                node = New TreeNode(DrComRow("Company_Name"))
                node.Tag = 0 & "/" & DrComRow("Company_ID") & "/" & DrComRow("Company_Name")
                node.ForeColor = Color.Green
                For rowB As Integer = 0 To DT_DepartTable.Rows.Count - 1
                    If CInt(DT_DepartTable.Rows(rowB).Item("Depart_Parent")) = 0 And CInt(DT_DepartTable.Rows(rowB).Item("Company_ID")) = CInt(DrComRow("Company_ID")) AndAlso GetBoolTreeViewDepartment(DT_DepartTable.Rows(rowB).Item("Depart_ID")) = True Then
                        Dim ChildNode As TreeNode = New TreeNode(DT_DepartTable.Rows(rowB).Item("Depart_Name").ToString())
                        ChildNode.Tag = 1 & "/" & DT_DepartTable.Rows(rowB).Item("Depart_ID") & "/" & DT_DepartTable.Rows(rowB).Item("Depart_Name")
                        ChildNode.ForeColor = Color.Blue
                        ' **************************** Check Data Count ****************************
                        If DT_EmpTable.Rows.Count <> 0 Then
                            Dim empnode As TreeNode
                            For Each DrEmpRow As DataRow In DT_EmpTable.Rows
                                Dim DepartIDEmp, DepartIDDepart As Integer
                                If IsDBNull(DrEmpRow("Emp_Department")) Then Continue For
                                DepartIDEmp = DrEmpRow("Emp_Department")
                                DepartIDDepart = DT_DepartTable.Rows(rowB).Item("Depart_ID")
                                If DepartIDEmp = DepartIDDepart Then
                                    empnode = New TreeNode(DrEmpRow("Emp_Name"))
                                    empnode.Tag = 2 & "/" & DrEmpRow("Emp_SN") & "/" & DrEmpRow("Emp_Name")
                                    ChildNode.Nodes.Add(empnode)
                                End If
                            Next
                        End If
                        GenTreeWithEmployeeNameSN(DT_DepartTable, DT_EmpTable, ChildNode, DT_DepartTable.Rows(rowB).Item("Depart_ID").ToString(), DT_DepartTable.Rows(rowB).Item("Depart_Name").ToString())
                        node.Nodes.Add(ChildNode)
                        node.Expand()
                    End If
                Next
                TV_Result.Nodes.Add(node)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Recursive step for nested departments, using the same "level/id/name" Tag format and the
    ''' same employee-before-sub-department order as its caller.
    ''' </summary>
    Private Sub GenTreeWithEmployeeNameSN(ByVal DT_DPART As DataTable, ByVal DT_EMPLOY As DataTable, ByVal tn As TreeNode, ByVal DepartID As String, ByVal DepartName As String)
        For row As Integer = 0 To DT_DPART.Rows.Count - 1
            If CInt(DT_DPART.Rows(row).Item("Depart_Parent")) = CDbl(DepartID) AndAlso GetBoolTreeViewDepartment(DT_DPART.Rows(row).Item("Depart_ID")) = True Then
                Dim ChildNode As TreeNode = New TreeNode(DT_DPART.Rows(row).Item("Depart_Name").ToString())
                ChildNode.Tag = 1 & "/" & DT_DPART.Rows(row).Item("Depart_ID") & "/" & DT_DPART.Rows(row).Item("Depart_Name")
                ChildNode.ForeColor = Color.Blue
                ' ********************** Check Data Count **********************
                If DT_EMPLOY.Rows.Count <> 0 Then
                    Dim empnode As TreeNode
                    For Each DrEmpRow As DataRow In DT_EMPLOY.Rows
                        Dim DepartIDEmp, DepartIDDepart As Integer
                        If IsDBNull(DrEmpRow("Emp_Department")) Then Continue For
                        DepartIDEmp = DrEmpRow("Emp_Department")
                        DepartIDDepart = DT_DPART.Rows(row).Item("Depart_ID")
                        If DepartIDEmp = DepartIDDepart Then
                            empnode = New TreeNode(DrEmpRow("Emp_Name"))
                            empnode.Tag = 2 & "/" & DrEmpRow("Emp_SN") & "/" & DrEmpRow("Emp_Name")
                            ChildNode.Nodes.Add(empnode)
                        End If
                    Next
                End If
                GenTreeWithEmployeeNameSN(DT_DPART, DT_EMPLOY, ChildNode, DT_DPART.Rows(row).Item("Depart_id").ToString(), DT_DPART.Rows(row).Item("Depart_Name").ToString())
                tn.Nodes.Add(ChildNode)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds a company &gt; department tree filtered by both permission checks, without employees.
    ''' The Tag holds only the level, 0 for a company and 1 for a department at any depth, so the
    ''' node text is all that identifies the row.
    ''' </summary>
    Public Sub CreateTreeView3Tag(ByRef TV_Result As TreeView, ByRef DT_ComTable As DataTable, ByRef DT_Treeview As DataTable)
        DT_ComTable = Nothing
        DT_Treeview = Nothing
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Company", "ORDER BY Company_Name ASC", DT_ComTable, False)
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Department", "ORDER BY Depart_Name ASC", DT_Treeview, False)
        For Each DrComRow As DataRow In DT_ComTable.Rows
            If GetBoolTreeViewCompany(DrComRow("Company_ID")) = True Then
                Dim node As TreeNode
                node = New TreeNode(DrComRow("Company_Name"))
                node.Tag = 0
                node.ForeColor = Color.Green
                For rowB As Integer = 0 To DT_Treeview.Rows.Count - 1
                    If CInt(DT_Treeview.Rows(rowB).Item("Depart_Parent")) = 0 And CInt(DT_Treeview.Rows(rowB).Item("Company_ID")) = CInt(DrComRow("Company_ID")) AndAlso GetBoolTreeViewDepartment(DT_Treeview.Rows(rowB).Item("Depart_ID")) = True Then
                        Dim ChildNode As TreeNode = New TreeNode(DT_Treeview.Rows(rowB).Item("Depart_Name").ToString())
                        ChildNode.Tag = 1
                        ChildNode.ForeColor = Color.Blue
                        GenTree3Tag(DT_Treeview, ChildNode, DT_Treeview.Rows(rowB).Item("Depart_ID").ToString(), DT_Treeview.Rows(rowB).Item("Depart_Name").ToString())
                        node.Nodes.Add(ChildNode)
                    End If
                Next
                TV_Result.Nodes.Add(node)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Recursive step that keeps Tag 1 at every depth; a department failing
    ''' GetBoolTreeViewDepartment is dropped together with everything beneath it.
    ''' </summary>
    Private Sub GenTree3Tag(ByVal DT_GT As DataTable, ByVal tn As TreeNode, ByVal DepartID As String, ByVal DepartName As String)
        For row As Integer = 0 To DT_GT.Rows.Count - 1
            If CInt(DT_GT.Rows(row).Item("Depart_Parent")) = CDbl(DepartID) AndAlso GetBoolTreeViewDepartment(DT_GT.Rows(row).Item("Depart_id")) = True Then
                Dim ChildNode As TreeNode = New TreeNode(DT_GT.Rows(row).Item("Depart_Name").ToString())
                ChildNode.Tag = 1
                ChildNode.ForeColor = Color.Blue
                GenTree3Tag(DT_GT, ChildNode, DT_GT.Rows(row).Item("Depart_id").ToString(), DT_GT.Rows(row).Item("Depart_Name").ToString())
                tn.Nodes.Add(ChildNode)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds a filtered company &gt; department tree whose Tags have the form
    ''' "level/departmentId/companyId". For example, company 3 gets "0/0/3", with 0 in the
    ''' department position, and its department 8 gets "1/8/3". Both the department and its company
    ''' can therefore be read from any department node.
    ''' </summary>
    Public Sub CreateTreeView3TagID(ByRef TV_Result As TreeView, ByRef DT_ComTable As DataTable, ByRef DT_Treeview As DataTable)
        DT_ComTable = Nothing
        DT_Treeview = Nothing
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Company", "ORDER BY Company_Name ASC", DT_ComTable, False)
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Department", "ORDER BY Depart_Name ASC", DT_Treeview, False)
        For Each DrComRow As DataRow In DT_ComTable.Rows
            If GetBoolTreeViewCompany(DrComRow("Company_ID")) = True Then
                Dim node As TreeNode
                node = New TreeNode(DrComRow("Company_Name"))
                node.Tag = 0 & "/" & 0 & "/" & DrComRow("Company_ID")
                node.ForeColor = Color.Green
                For rowB As Integer = 0 To DT_Treeview.Rows.Count - 1
                    If CInt(DT_Treeview.Rows(rowB).Item("Depart_Parent")) = 0 And CInt(DT_Treeview.Rows(rowB).Item("Company_ID")) = CInt(DrComRow("Company_ID")) AndAlso GetBoolTreeViewDepartment(DT_Treeview.Rows(rowB).Item("Depart_ID")) = True Then
                        Dim ChildNode As TreeNode = New TreeNode(DT_Treeview.Rows(rowB).Item("Depart_Name").ToString())
                        ChildNode.Tag = 1 & "/" & DT_Treeview.Rows(rowB).Item("Depart_ID") & "/" & DT_Treeview.Rows(rowB).Item("Company_ID")
                        ChildNode.ForeColor = Color.Blue
                        GenTree3TagID(DT_Treeview, ChildNode, DT_Treeview.Rows(rowB).Item("Depart_ID").ToString(), DT_Treeview.Rows(rowB).Item("Depart_Name").ToString())
                        node.Nodes.Add(ChildNode)
                    End If
                Next
                TV_Result.Nodes.Add(node)
            End If
        Next
    End Sub
    Private Sub GenTree3TagID(ByVal DT_GT As DataTable, ByVal tn As TreeNode, ByVal DepartID As String, ByVal DepartName As String)
        For row As Integer = 0 To DT_GT.Rows.Count - 1
            If CInt(DT_GT.Rows(row).Item("Depart_Parent")) = CDbl(DepartID) AndAlso GetBoolTreeViewDepartment(DT_GT.Rows(row).Item("Depart_id")) = True Then
                Dim ChildNode As TreeNode = New TreeNode(DT_GT.Rows(row).Item("Depart_Name").ToString())
                ' Each nested department reports the Company_ID from its own row, not from the
                ' company node above it, because the recursion does not compare Company_ID.
                ChildNode.Tag = 1 & "/" & DT_GT.Rows(row).Item("Depart_ID") & "/" & DT_GT.Rows(row).Item("Company_ID")
                ChildNode.ForeColor = Color.Blue
                GenTree3TagID(DT_GT, ChildNode, DT_GT.Rows(row).Item("Depart_id").ToString(), DT_GT.Rows(row).Item("Depart_Name").ToString())
                tn.Nodes.Add(ChildNode)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Builds the full, unfiltered company &gt; department tree without colours. Tags are "Comp"
    ''' plus Company_ID and "Dept" plus Depart_ID; for example company 4 gives "Comp4" and
    ''' department 12 gives "Dept12". These texts have the same shape that GetBoolTreeViewDepartment
    ''' compares after the first character of a Var_AppAdminViewer entry. They also match the shape
    ''' of Var_CompanyRight entries, whose first four characters GetBoolTreeViewCompany skips.
    ''' </summary>
    Public Sub CreateTreeViewPermission(ByRef TV_Result As TreeView, ByRef DT_ComTable As DataTable, ByRef DT_Treeview As DataTable)
        DT_ComTable = Nothing
        DT_Treeview = Nothing
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Company", "ORDER BY Company_Name ASC", DT_ComTable, False)
        Call SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Department", "ORDER BY Depart_Name ASC", DT_Treeview, False)
        For Each DrComRow As DataRow In DT_ComTable.Rows
            Dim node As TreeNode
            node = New TreeNode(DrComRow("Company_Name"))
            node.Tag = "Comp" & DrComRow("Company_ID")
            For rowB As Integer = 0 To DT_Treeview.Rows.Count - 1
                If CInt(DT_Treeview.Rows(rowB).Item("Depart_Parent")) = 0 And CInt(DT_Treeview.Rows(rowB).Item("Company_ID")) = CInt(DrComRow("Company_ID")) Then
                    Dim ChildNode As TreeNode = New TreeNode(DT_Treeview.Rows(rowB).Item("Depart_Name").ToString())
                    ChildNode.Tag = "Dept" & DT_Treeview.Rows(rowB).Item("Depart_ID").ToString()
                    GenTreePermission(DT_Treeview, ChildNode, DT_Treeview.Rows(rowB).Item("Depart_ID").ToString(), DT_Treeview.Rows(rowB).Item("Depart_Name").ToString())
                    node.Nodes.Add(ChildNode)
                End If
            Next
            TV_Result.Nodes.Add(node)
        Next
    End Sub
    ''' <summary>
    ''' Recursive step with "Dept" Tags and no permission test, so every nested department appears.
    ''' </summary>
    Private Sub GenTreePermission(ByVal DT_GT As DataTable, ByVal tn As TreeNode, ByVal DepartID As String, ByVal DepartName As String)
        For row As Integer = 0 To DT_GT.Rows.Count - 1
            If CInt(DT_GT.Rows(row).Item("Depart_Parent")) = CDbl(DepartID) Then
                Dim ChildNode As TreeNode = New TreeNode(DT_GT.Rows(row).Item("Depart_Name").ToString())
                ChildNode.Tag = "Dept" & DT_GT.Rows(row).Item("Depart_ID").ToString()
                GenTreePermission(DT_GT, ChildNode, DT_GT.Rows(row).Item("Depart_id").ToString(), DT_GT.Rows(row).Item("Depart_Name").ToString())
                tn.Nodes.Add(ChildNode)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Looks for a Var_AppAdminViewer entry whose text after its first character is "Dept" followed
    ''' by DepartID. That first character is a flag, and only "T" grants access. For example, for
    ''' department 12 the entry "TDept12" returns True and "FDept12" returns False. The first
    ''' matching entry decides, so a later entry for the same department is ignored. No match, or
    ''' any exception such as an array that is Nothing, returns False.
    ''' </summary>
    Public Function GetBoolTreeViewDepartment(ByVal DepartID As Integer) As Boolean
        GetBoolTreeViewDepartment = False
        Try
            For y = 0 To Var_AppAdminViewer.Length - 1
                ' The comparison is exact, so an entry "TDept1" does not match department 12.
                If Mid(Var_AppAdminViewer(y), 2) = "Dept" & DepartID Then
                    If Mid(Var_AppAdminViewer(y), 1, 1) = "T" Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Grants a company when any Var_CompanyRight entry, read from its fifth character onward,
    ''' converts to CompanyID. There is no flag character, so the presence of an entry is enough.
    ''' For example, "Comp7" gives Mid(…, 5) = "7", which grants company 7.
    ''' </summary>
    Public Function GetBoolTreeViewCompany(ByVal CompanyID As Integer) As Boolean
        GetBoolTreeViewCompany = False
        Try
            For y = 0 To Var_CompanyRight.Length - 1
                ' If an entry reached before a match has a tail that CInt cannot convert, the
                ' exception ends the scan and the function returns False, even when a later entry
                ' would have matched.
                If CInt(Mid(Var_CompanyRight(y), 5)) = CompanyID Then
                    Return True
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
