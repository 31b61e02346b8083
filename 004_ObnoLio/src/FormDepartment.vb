Imports ObnoLio.SytaToDatabase
Imports ObnoLio.SytaToDatabase.QuerySelectCommand
Imports ObnoLio.SytaToDatabase.QueryDeleteCommand

''' <summary>
''' Screen showing companies and their departments as one tree. The selected node is copied into the
''' Var_Grobal.Var_Department_* fields, which the delete handler reads. A company selection is
''' marked by DepartID 0.
''' </summary>
Public Class FormDepartment

    ' Variable
    Dim nowcompany As Integer = 0
    Dim nowDepart As Integer = 0
    Dim nowDepartName As String
    Dim updateSt As Boolean = False
    Dim NewSt As Boolean = False
    Dim DelSt As Boolean = False
    Dim NodeExpandShow As Integer = 0

    Dim DT_ComTable As DataTable = Nothing
    Dim DT_Treeview As DataTable = Nothing
    Dim EmpTable As DataTable = Nothing

    Dim EmpTableFlag As Boolean = False
    ''' <summary>
    ''' Set True by CheckUserInDepart when any department below the one being deleted has an
    ''' employee.
    ''' </summary>
    Dim VerifyDelete As Boolean = False

    Dim DT_Flag As Boolean
    Dim DT_ComFlag As Boolean

    Dim TreeViewSelectComFlag As Boolean = False
    ''' <summary>
    ''' Set by CheckParent. DragDrop resets it before each check.
    ''' </summary>
    Dim DragDropError As Boolean = False

    ' When form is loaded
    Private Sub FormDepartment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Clear old record
        TreeViewDepartment.Nodes.Clear()

        ' Create treeview
        Call CreateTreeView(TreeViewDepartment, DT_ComTable, DT_Treeview)
        TreeViewDepartment.Refresh()
        TreeViewDepartment.ExpandAll()

        ' Check Privilege
        If GetPrivilege(66) = True Then
            ALL_DepartmentBindingNavigator.Enabled = True
        Else
            ALL_DepartmentBindingNavigator.Enabled = False
        End If

        ' Set language
        TSB_Add.Text = LangText("Add")
        Tsb_Edit.Text = LangText("Edit")
        TSB_Delete.Text = LangText("Delete")

        tsbl_txt.Text = LangText("Status :")
        tsbl_prefix.Text = LangText("Ready")

        Me.Text = LangText("Department")

    End Sub

    'เลือก treeview
    Private Sub TreeViewDepartment_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewDepartment.AfterSelect

        Try

            ' Set Flag is false
            TreeViewSelectComFlag = False

            'รับ Company_ID
            For Each Company As DataRow In DT_ComTable.Rows
                If Company("Company_Name") = e.Node.Text Then

                    ' Set Global Variable
                    Var_Grobal.Var_Department_DepartID = 0
                    Var_Grobal.Var_Department_DepartName = e.Node.Text
                    Var_Grobal.Var_Department_DepartParent = 0
                    Var_Grobal.Var_Department_CompanyID = Company("Company_ID")

                    ' Set Flag is true
                    TreeViewSelectComFlag = True

                    ' Enable Binding Navigator
                    ALL_DepartmentBindingNavigator.Enabled = GetPrivilege(66)
                    Exit For

                End If
            Next

            ' If not found company. It time to found Department
            If TreeViewSelectComFlag = False Then
                For Each Depart As DataRow In DT_Treeview.Rows
                    ' Department nodes carry their Depart_ID in Tag.
                    If CInt(Depart("Depart_ID")) = CInt(e.Node.Tag) Then

                        ' Set Global Variable
                        Var_Grobal.Var_Department_DepartID = CInt(Depart("Depart_ID"))
                        Var_Grobal.Var_Department_DepartName = Depart("Depart_Name")
                        Var_Grobal.Var_Department_DepartParent = Depart("Depart_Parent")
                        Var_Grobal.Var_Department_CompanyID = Depart("Company_ID")

                        ' Enable Binding Navigator
                        ALL_DepartmentBindingNavigator.Enabled = GetPrivilege(66)

                    End If
                Next
            End If

        Catch ex As Exception

            ' Set Global Variable
            Var_Grobal.Var_Department_DepartID = 0
            Var_Grobal.Var_Department_DepartName = ""
            Var_Grobal.Var_Department_DepartParent = 0
            Var_Grobal.Var_Department_CompanyID = 0

            ' Disable Binding Navigator
            ALL_DepartmentBindingNavigator.Enabled = False

        End Try

    End Sub

    ' Add New Item
    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Add.Click
        ' Set Flag is Add
        Var_Grobal.Var_Department_AddEditFlag = "Add"

        ' Show Dialogbox Department
        If DialogBoxDepartment.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            tsbl_prefix.Text = LangText("Save successfully")
        Else
            tsbl_prefix.Text = LangText("Cancel")
        End If

        ' Disable Binding Navigator
        ALL_DepartmentBindingNavigator.Enabled = False

        ' Reload Treeview Department
        TreeViewDepartment.Nodes.Clear()
        ' Rebuilding the tree drops the selection, which is why the toolbar is disabled first.
        Call CreateTreeView(TreeViewDepartment, DT_ComTable, DT_Treeview)
        TreeViewDepartment.Refresh()
        TreeViewDepartment.ExpandAll()

    End Sub

    ' Edit Item
    Private Sub Tsb_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsb_Edit.Click
        ' Set Flag is Edit
        Var_Grobal.Var_Department_AddEditFlag = "Edit"

        ' Show Dialogbox Department
        If DialogBoxDepartment.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            tsbl_prefix.Text = LangText("Save successfully")
        Else
            tsbl_prefix.Text = LangText("Cancel")
        End If

        ' Disable Binding Navigator
        ALL_DepartmentBindingNavigator.Enabled = False

        ' Reload Treeview Department
        TreeViewDepartment.Nodes.Clear()
        Call CreateTreeView(TreeViewDepartment, DT_ComTable, DT_Treeview)
        TreeViewDepartment.Refresh()
        TreeViewDepartment.ExpandAll()

    End Sub

    ' Delete Item
    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Delete.Click

        ' Warning massage
        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Warning"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then

            ' Get Employee Table
            Call GetTable("*", "ALL_Employee", "", EmpTable, EmpTableFlag)

            ' Check there have user in deleted department
            ' The selected department is checked here and its sub-departments below. VerifyDelete
            ' is set first because the sub-department check only ever sets it to True.
            VerifyDelete = CheckUser(Var_Grobal.Var_Department_DepartID)
            Call CheckUserInDepart(Var_Grobal.Var_Department_DepartID)

            If VerifyDelete = False Then
                ' The selected row is deleted first and its descendants after. DT_Treeview still
                ' holds the rows loaded before this delete, so the walk still finds children of
                ' rows already removed.
                If DeleteDepartment(Var_Grobal.Var_Department_DepartID) Then
                    ' Delete subtitle department
                    Call DeleteDepartParent(Var_Grobal.Var_Department_DepartID)
                    tsbl_prefix.Text = LangText("Delete successfully")
                Else
                    tsbl_prefix.Text = LangText("Delete failed")
                End If
            Else
                tsbl_prefix.Text = LangText("Also contains information on employees. Not allowed to delete.")
            End If

            ' Set Global Variable
            Var_Grobal.Var_Department_DepartID = 0
            Var_Grobal.Var_Department_DepartName = ""
            Var_Grobal.Var_Department_DepartParent = 0
            Var_Grobal.Var_Department_CompanyID = 0

            ' Disable Binding Navigator
            ALL_DepartmentBindingNavigator.Enabled = False

            ' Reload Treeview Department
            TreeViewDepartment.Nodes.Clear()
            Call CreateTreeView(TreeViewDepartment, DT_ComTable, DT_Treeview)
            TreeViewDepartment.Refresh()
            TreeViewDepartment.ExpandAll()
        End If

    End Sub

    ''' <summary>
    ''' Deletes every descendant of departID depth first, following Depart_parent in DT_Treeview.
    ''' Exit Sub leaves only the current level; the caller's loop carries on with the next sibling.
    ''' </summary>
    Private Sub DeleteDepartParent(ByVal departID As Integer)

        Dim SubDepartID As Integer = 0
        Dim DepartName As String = ""
        Dim DeparParent As Integer = 0

        For Each Depart As DataRow In DT_Treeview.Rows
            ' DataRow column names are matched without regard to case, so Depart_parent reads the
            ' Depart_Parent column.
            If Depart("Depart_parent") = departID Then

                SubDepartID = Depart("Depart_ID")
                DepartName = Depart("Depart_Name")
                DeparParent = Depart("Depart_parent")

                If DeleteDepartment(SubDepartID) = False Then
                    tsbl_txt.Text = LangText("Delete failed")
                    Exit Sub
                Else
                    ' Delete next level department
                    Call DeleteDepartParent(SubDepartID)

                End If

            End If
        Next Depart

    End Sub

    ' Check user in department before delete
    Private Sub CheckUserInDepart(ByVal DepartId As Integer)

        Dim SubDepartID As Integer = 0
        Dim DeparParent As Integer = 0

        For Each Depart As DataRow In DT_Treeview.Rows
            If Depart("Depart_parent") = DepartId Then

                SubDepartID = Depart("Depart_ID")
                DeparParent = Depart("Depart_parent")

                ' Stops this level at the first sub-department with an employee. Outer levels may
                ' keep scanning, but VerifyDelete stays True.
                If CheckUser(SubDepartID) = True Then
                    VerifyDelete = True
                    Exit Sub
                Else
                    ' Check next level department
                    Call CheckUserInDepart(SubDepartID)
                End If

            End If
        Next Depart
    End Sub

    ' Check user in department
    Public Function CheckUser(ByVal departID As Integer) As Boolean

        ' Needs EmpTable loaded first; the delete handler reloads it on every confirmed delete. An
        ' empty table gives False.
        CheckUser = False

        For Each Employee As DataRow In EmpTable.Rows
            If Employee("Emp_Department") = departID Then
                CheckUser = True
                Exit Function
            End If
        Next Employee

    End Function

    ' Drag and drop
    ' TreeView item dropped
    Private Sub TreeViewDepartment_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewDepartment.DragDrop

        'Check Drag end is treenode, and the right to change departments
        If Not (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True)) OrElse Not GetPrivilege(66) Then Exit Sub

        Dim DragNodeText As String
        Dim DragNodeTag As Integer

        Dim DropNodeText As String
        Dim DropNodeTag As Integer

        Dim tv As TreeView
        Dim DragNode As TreeNode

        tv = CType(sender, TreeView)
        DragNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

        ' The drop target is the node that DragOver last selected under the cursor, not a hit test
        ' at the drop point.
        Dim DropNode As TreeNode = tv.SelectedNode
        If DropNode Is Nothing Then Exit Sub

        ' Get Drag Node
        DragNodeText = DragNode.Text
        DragNodeTag = DragNode.Tag

        ' Get Drop Node
        DropNodeText = DropNode.Text
        DropNodeTag = DropNode.Tag

        ' Check Drag Error
        DragDropError = False

        ' Drop Node is all node not company
        If DragNodeTag <> 0 Then

            ' Company nodes carry Tag 0 and are never moved. CheckParent flags a target lying
            ' below the dragged department, which would make the department an ancestor of itself;
            ' the department itself is no target either.
            Call CheckParent(DragNodeTag, DropNodeTag)
            If DragDropError = True OrElse DropNodeTag = DragNodeTag Then
                Exit Sub
            End If

            ' Dropping on a company makes the department top-level there (parent 0). The company
            ' is found by its name.
            If DropNodeTag = 0 Then


                For Each Company As DataRow In DT_ComTable.Rows

                    If Company("Company_Name") = DropNodeText Then

                        ' Update Department Treeview
                        UpdateDepartment(DragNodeText, Company("Company_ID"), 0, DragNodeTag)

                        ' Reload treeview department
                        TreeViewDepartment.Nodes.Clear()
                        Call CreateTreeView(TreeViewDepartment, DT_ComTable, DT_Treeview)
                        TreeViewDepartment.Refresh()
                        TreeViewDepartment.ExpandAll()

                        Exit Sub
                    End If
                Next

            Else

                ' Dropping on a department makes that department the parent and moves the dragged
                ' department into its company.
                For Each Depart As DataRow In DT_Treeview.Rows

                    If CInt(Depart("Depart_ID")) = DropNodeTag Then

                        ' Update Department Treeview
                        UpdateDepartment(DragNodeText, Depart("Company_ID"), DropNodeTag, DragNodeTag)

                        ' Reload treeview department
                        TreeViewDepartment.Nodes.Clear()
                        Call CreateTreeView(TreeViewDepartment, DT_ComTable, DT_Treeview)
                        TreeViewDepartment.Refresh()
                        TreeViewDepartment.ExpandAll()

                        Exit Sub
                    End If
                Next

            End If

        End If

    End Sub
    ' Drag and drop
    ' TreeView item dragging enter
    Private Sub TreeViewDepartment_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewDepartment.DragEnter
        If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True)) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ' Drag and drop
    ' TreeView item dragging over
    Private Sub TreeViewDepartment_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeViewDepartment.DragOver

        'Check Drag end is treenode
        If Not (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True)) Then Exit Sub


        Dim newLocation As Point
        Dim tv1 As TreeView = CType(sender, TreeView)
        ' DragEventArgs gives screen coordinates, and GetNodeAt needs client coordinates.
        newLocation = tv1.PointToClient(New Point(e.X, e.Y))
        Dim nView As TreeView
        Dim nNode, DragNode As TreeNode

        nView = DirectCast(sender, TreeView)
        nNode = nView.GetNodeAt(newLocation)

        ' Selecting the hovered node lets DragDrop read the target from SelectedNode. Walking up
        ' its parents refuses a drop on the dragged node or anywhere below it, at every event.
        If nView.SelectedNode IsNot nNode Then nView.SelectedNode = nNode

        DragNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

        While nNode IsNot Nothing
            If nNode Is DragNode Then
                e.Effect = DragDropEffects.None
                Exit Sub
            Else
                nNode = nNode.Parent
            End If
        End While

        e.Effect = DragDropEffects.Move

    End Sub

    ' Drag and drop
    ' TreeView start item dragging
    Private Sub TreeViewDepartment_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeViewDepartment.ItemDrag

        ' Starts a move that carries the TreeNode itself. DragEnter and DragDrop accept only that
        ' data format.
        DoDragDrop(e.Item, DragDropEffects.Move)

    End Sub


    Private Sub CheckParent(ByVal departID As Integer, ByVal TargetID As Integer)

        Dim SubDepartID As Integer = 0

        For Each Depart As DataRow In DT_Treeview.Rows
            If Depart("Depart_parent") = departID Then

                SubDepartID = Depart("Depart_ID")
                If SubDepartID = TargetID Then
                    DragDropError = True
                End If

                ' Check next level department
                Call CheckParent(SubDepartID, TargetID)
            End If
        Next Depart

    End Sub

End Class
