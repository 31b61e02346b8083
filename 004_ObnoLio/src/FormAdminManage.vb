' Runs the administrator management window, where the administrator list, the menu privilege tree
' and the department viewer tree are kept in step for one administrator at a time. Clicking a grid
' row loads that administrator's privilege flags and department entries into AdminPriv and
' AdminViewDept, and RefreshAdminTreeView copies them onto the checkboxes. CheckNode keeps parent
' and child checkboxes consistent as the user edits. ButtonSave_Click walks both trees back into
' arrays, adds a company summary, and stores the result. Every add, edit, delete and save first
' needs an OK from FormVerifyAction.
Imports System.Windows.Forms
Imports ObnoLio.ConvertDataType

Public Class FormAdminManage

    Public Structure CheckNodeArgs
        Dim Memo As String
    End Structure
#Region "Check Event"
    ''' <summary>
    ''' Called from both trees' AfterCheck and AfterSelect handlers. Setting Checked on another node
    ''' raises that tree's AfterCheck again, so each assignment below re-enters this method for that
    ''' node and the rules spread up and down the tree.
    ''' </summary>
    Private Sub CheckNode(ByVal sender As Object, ByVal stgData As CheckNodeArgs)
        Dim TNd As TreeNode = sender
        ' Checks an unchecked parent once all of its children are checked. Any unchecked child,
        ' including this node itself, jumps past this to the child handling.
        If IsNothing(TNd.Parent) = False Then
            If TNd.Parent.Checked = False Then
                For Each tnChild As TreeNode In TNd.Parent.Nodes
                    If tnChild.Checked = False Then
                        GoTo CHECK_CHILDREN
                    End If
                Next
                TNd.Parent.Checked = True
            End If
        End If
CHECK_CHILDREN:
        ' A checked node checks all of its children, and each child then cascades to its own
        ' children through AfterCheck.
        If TNd.Checked = True Then
            For Each tnChild As TreeNode In TNd.Nodes
                If tnChild.Checked = False Then
                    tnChild.Checked = True
                End If
            Next
        Else
            ' Children are cleared only while bOnClick is set. The flag is cleared here and set
            ' again just before each checked child is unchecked, so that child's re-entrant call
            ' also clears its own subtree. When there are no checked children, the flag stays
            ' false, so the parent uncheck below does not wipe this node's siblings.
            If bOnClick = True Then
                bOnClick = False
                For Each tnChild As TreeNode In TNd.Nodes
                    If tnChild.Checked = True Then
                        bOnClick = True
                        tnChild.Checked = False
                    End If
                Next
            End If
            ' An unchecked node always leaves its parent unchecked.
            If IsNothing(TNd.Parent) = False Then
                If TNd.Parent.Checked = True Then
                    If TNd.Parent.Checked = True Then
                        TNd.Parent.Checked = False
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub TSB_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Add.Click
        Dim pwd As String = ""
        Dim name As String = ""
        Var_Grobal.Var_VirifyCode = 7
        ' The administrator list is refreshed only when both the verification dialog and the add
        ' dialog return OK.
        If FormVerifyAction.ShowDialog = Windows.Forms.DialogResult.OK Then
            If DialogAdmin.ShowDialog = Windows.Forms.DialogResult.OK Then
                RefreshAdminListView()
            End If
        End If
    End Sub

    Private Sub FormAdminManage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Loading the list also runs DgvAdmins_MouseClick, which fills AdminPriv and AdminViewDept
        ' for the selected row before the trees are drawn.
        RefreshAdminListView()
        ' Needs at least five root nodes in the privilege tree; the index would throw otherwise.
        TreeViewPrivilege.Nodes(0).Expand()
        TreeViewPrivilege.Nodes(1).Expand()
        TreeViewPrivilege.Nodes(2).Expand()
        TreeViewPrivilege.Nodes(3).Expand()
        TreeViewPrivilege.Nodes(4).Expand()

        ' The admin toolbar and the Save button appear only when GetPrivilege(7) is true.
        If GetPrivilege(7) Then
            Admin_Bar.Visible = True
            Admin_Bar.Enabled = True
            ButtonSave.Enabled = True
            ButtonSave.Visible = True
        Else
            Admin_Bar.Visible = False
            Admin_Bar.Enabled = False
            ButtonSave.Enabled = False
            ButtonSave.Visible = False
        End If
    
        ' Translates every node caption in place through LangText.
        CheckTreeNode(TreeViewPrivilege.Nodes)

        'Department
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Department", "", DT_DepTable, DT_DepTableFlag)
        TreeViewDepartment.Nodes.Clear()
        CreateTreeViewPermission(TreeViewDepartment, DT_ComTable, DT_Treeview)
        TreeViewDepartment.Refresh()
        TreeViewDepartment.ExpandAll()
        ' Runs again after the department tree is rebuilt, because that tree's nodes are new and
        ' have no check state yet.
        RefreshAdminTreeView()


        TSB_Add.Text = LangText("Add")
        TSB_Edit.Text = LangText("Edit")
        TSB_Delete.Text = LangText("Delete")
        TSMI_CheckAll.Text = LangText("Select all")
        TSMI_UnCheckAll.Text = LangText("Unselect all")
        TSMI_TreeviewDefault.Text = LangText("Group by default")
        Column1.HeaderText = LangText("Administrator's name")
        ButtonSave.Text = LangText("Save privilege")
        Me.Text = LangText("Administrator")

        TabPage1.Text = LangText("Menu permission")
        TabPage2.Text = LangText("Department permission")
    End Sub

#Region "MyVariable"
    Private DT_Admin As DataTable
    Private DT_AdminFlag As Boolean
    ''' <summary>
    ''' Set by mouse clicks on either tree and consumed by CheckNode to decide whether unchecking
    ''' cascades down.
    ''' </summary>
    Private bOnClick As Boolean
#End Region
    ''' <summary>
    ''' Indexed by a privilege node's Tag, so tags must be integers from 0 to 255.
    ''' </summary>
    Private AdminPriv(255) As Boolean
    Private SaveAdminPriv(255) As Boolean
    ''' <summary>
    ''' Slot 0 holds the company summary, and slots from 1 hold one entry per department node, made
    ''' of "T" or "F" plus the node's Tag.
    ''' </summary>
    Private SavePrivDept(0) As String
    Private SavePrivDeptCount As Integer = 0
    Private DT_ComTable As DataTable = Nothing
    Private DT_Treeview As DataTable = Nothing
    ''' <summary>
    ''' Uses the same "T" or "F" plus tag format as SavePrivDept, as read back for the selected
    ''' administrator.
    ''' </summary>
    Private AdminViewDept() As String
    Private DT_DepTable As DataTable = Nothing
    Private DT_DepTableFlag As Boolean

    Private Sub RefreshAdminListView()
        ' Rows are ordered by Admin_ID, and grid rows are added in the same order.
        ' ButtonSave_Click relies on this when it selects a grid row by its DataTable index.
        SytaToDatabase.QuerySelectCommand.GetTable("*", "App_Administrator", "Order By Admin_ID ASC", DT_Admin, DT_AdminFlag)

        DgvAdmins.Rows.Clear()

        Dim drTemp As DataRow
        Dim arrCollum(0) As Object
        Dim AdminName As String
        For Each drTemp In DT_Admin.Rows
            AdminName = ObjectByteArrayConverter.ByteArrayToObject(drTemp.Item("Admin_Name"))
            arrCollum(0) = AdminName
            DgvAdmins.Rows.Add(arrCollum)
        Next
        ' Called with Nothing arguments to load the state of whichever grid row is selected after
        ' the reload.
        DgvAdmins_MouseClick(Nothing, Nothing)
    End Sub

    Private Sub RefreshAdminTreeView()
        ' The privilege tree reads AdminPriv by tag, and the department tree looks up each tag in
        ' AdminViewDept.
        SetTreeNodeCheckBox(TreeViewPrivilege.Nodes, AdminPriv)
        SetTreeNodeViewerCheckBox(TreeViewDepartment.Nodes)
    End Sub

    ''' <summary>
    ''' Recursive, depth-first translation of every node caption.
    ''' </summary>
    Private Sub CheckTreeNode(ByVal LookupNodes As TreeNodeCollection)
        Dim nodeMe As TreeNode

        For Each nodeMe In LookupNodes
            nodeMe.Text = LangText(nodeMe.Text)
            CheckTreeNode(nodeMe.Nodes)
        Next
    End Sub
#End Region

#Region "MyFunction"

#Region "Admin Privilege"

#Region "TreeView Privilege"
    Private Sub TreeViewPrivilege_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewPrivilege.MouseClick
        bOnClick = True
    End Sub

    Private Sub TreeViewPrivilege_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewPrivilege.AfterCheck
        CheckNode(e.Node, Nothing)
    End Sub

    Private Sub TreeViewPrivilege_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewPrivilege.AfterSelect
        CheckNode(e.Node, Nothing)
    End Sub

    Private Sub TreeViewPrivilege_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewPrivilege.MouseDown
        '---------When an item is right-clicked, shows the first menu---------
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Opens the privilege context menu at the pointer position.
            CMS_Admin.Show(TreeViewPrivilege, e.X, e.Y)
        End If
    End Sub
#End Region


#Region "TreeView Dept"
    Private Sub TreeViewDepartment_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewDepartment.MouseClick
        bOnClick = True
    End Sub

    Private Sub TreeViewDepartment_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewDepartment.AfterCheck
        CheckNode(e.Node, Nothing)
    End Sub
    Private Sub TreeViewDepartment_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewDepartment.AfterSelect
        CheckNode(e.Node, Nothing)
    End Sub
    Private Sub TreeViewDepartment_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeViewDepartment.MouseDown
        '---------When an item is right-clicked, shows the first menu---------
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CMS_AdminDept.Show(TreeViewDepartment, e.X, e.Y)
        End If
    End Sub
#End Region

#Region "ContextMenu Admin Privilege"
    Private Sub TSMI_TreeviewDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_TreeviewDefault.Click
        ' Restores the same layout as at load: all nodes collapsed, then the first five roots
        ' expanded.
        TreeViewPrivilege.CollapseAll()
        TreeViewPrivilege.Nodes(0).Expand()
        TreeViewPrivilege.Nodes(1).Expand()
        TreeViewPrivilege.Nodes(2).Expand()
        TreeViewPrivilege.Nodes(3).Expand()
        TreeViewPrivilege.Nodes(4).Expand()
    End Sub
    Private Sub TSMI_CheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_CheckAll.Click
        EnableTreeNodeCheckBox(TreeViewPrivilege.Nodes, True)
    End Sub
    Private Sub TSMI_UnCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_UnCheckAll.Click
        EnableTreeNodeCheckBox(TreeViewPrivilege.Nodes, False)
    End Sub
#End Region
#Region "ContextMenu Dept"
    Private Sub TSMI_CheckAll_Dept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_CheckAll_Dept.Click
        EnableTreeNodeCheckBox(TreeViewDepartment.Nodes, True)
    End Sub
    Private Sub TSMI_UnCheckAll_Dept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_UnCheckAll_Dept.Click
        EnableTreeNodeCheckBox(TreeViewDepartment.Nodes, False)
    End Sub
    Private Sub TSMI_TreeviewDefault_Dept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMI_TreeviewDefault_Dept.Click
        TreeViewDepartment.ExpandAll()
    End Sub
#End Region
#End Region

#End Region
    ''' <summary>
    ''' Sets every node recursively. Each assignment raises AfterCheck, so CheckNode also runs for
    ''' each node.
    ''' </summary>
    Private Sub EnableTreeNodeCheckBox(ByVal LookupNodes As TreeNodeCollection, ByVal Flag As Boolean)
        Dim nodeMe As TreeNode


        For Each nodeMe In LookupNodes
            nodeMe.Checked = Flag
            EnableTreeNodeCheckBox(nodeMe.Nodes, Flag)
        Next
    End Sub

    Private Sub SaveArrTreeNodeCheckBox(ByVal LookupNodes As TreeNodeCollection)
        Dim nodeMe As TreeNode

        For Each nodeMe In LookupNodes
            ' Overwrites the slot named by the node's Tag. Tags missing from the tree keep the
            ' False value from the ReDim in ButtonSave_Click.
            SaveAdminPriv(nodeMe.Tag) = nodeMe.Checked
            SaveArrTreeNodeCheckBox(nodeMe.Nodes)
        Next
    End Sub
    Private Sub SaveArrTreeNodeCheckBoxDept(ByVal LookupNodes As TreeNodeCollection)
        Dim nodeMe As TreeNode

        For Each nodeMe In LookupNodes
            ' Grows the array by one slot per node, in pre-order. For example, a checked root
            ' tagged X followed by an unchecked child tagged Y gives slot 1 "TX" and slot 2 "FY".
            ' The caller must reset SavePrivDeptCount to 0 first.
            SavePrivDeptCount = SavePrivDeptCount + 1
            ReDim Preserve SavePrivDept(SavePrivDeptCount)
            If nodeMe.Checked Then
                SavePrivDept(SavePrivDeptCount) = "T" & nodeMe.Tag
            Else
                SavePrivDept(SavePrivDeptCount) = "F" & nodeMe.Tag
            End If

            SaveArrTreeNodeCheckBoxDept(nodeMe.Nodes)
        Next
    End Sub

    Private Sub SetTreeNodeCheckBox(ByVal LookupNodes As TreeNodeCollection, ByVal TextPriv() As Boolean)
        Dim nodeMe As TreeNode

        For Each nodeMe In LookupNodes
            nodeMe.Checked = TextPriv(nodeMe.Tag)
            SetTreeNodeCheckBox(nodeMe.Nodes, TextPriv)
        Next
    End Sub

    Private Sub SetTreeNodeViewerCheckBox(ByVal LookupNodes As TreeNodeCollection)
        Dim nodeMe As TreeNode

        For Each nodeMe In LookupNodes
            nodeMe.Checked = GetBoolFromTreeviewTag(nodeMe.Tag)
            SetTreeNodeViewerCheckBox(nodeMe.Nodes)
        Next
    End Sub
    ''' <summary>
    ''' The first entry whose text after its first character equals the tag decides the result,
    ''' which is true only when that first character is "T". No match returns False, as does any
    ''' exception, such as AdminViewDept being Nothing.
    ''' </summary>
    Public Function GetBoolFromTreeviewTag(ByVal TagData As String) As Boolean
        Dim i As Integer
        Try
            GetBoolFromTreeviewTag = False
            For i = 0 To AdminViewDept.Length - 1
                If Not IsDBNull(AdminViewDept(i)) Then
                    If TagData = Mid(AdminViewDept(i), 2) Then
                        If Mid(AdminViewDept(i), 1, 1) = "T" Then
                            GetBoolFromTreeviewTag = True
                        Else
                            GetBoolFromTreeviewTag = False
                        End If
                        Exit Function
                    End If
                End If
            Next
        Catch ex As Exception
            GetBoolFromTreeviewTag = False
        End Try
    End Function

#Region "Admin:Edit,Delete,Save"
    Private Sub TSB_AdminEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Edit.Click
        Var_Grobal.Var_VirifyCode = 7
        If FormVerifyAction.ShowDialog = Windows.Forms.DialogResult.OK Then
            If DialogAdminEdit.ShowDialog = Windows.Forms.DialogResult.OK Then
                RefreshAdminListView()
            End If
        End If
    End Sub

    Private Sub TSB_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Delete.Click
        '-----------------------------Check Event Delete-----------------------
        If MessageBox.Show(Var_Grobal.Var_EditAdmin_Name & " > " & LangText("Are you sure to delete yes or no?"), LangText("Warning"), MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            Var_Grobal.Var_VirifyCode = 7
            If FormVerifyAction.ShowDialog = Windows.Forms.DialogResult.OK Then
                If SytaToDatabase.QueryAllAdministrator.DeleteAdmin(Var_Grobal.Var_EditAdmin_ID) Then
                    MessageBox.Show(LangText("Save successfully"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    RefreshAdminListView()
                Else
                    MessageBox.Show(LangText("Save failed"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End If
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Dim rowItem As DataRow
        Dim rowDepartment As DataRow
        Dim bAdminSave As Boolean
        Dim IsFound As Boolean = False

        ' Both arrays start empty on every save, so nothing is left over from an earlier save.
        ReDim SaveAdminPriv(255)
        ReDim SavePrivDept(0)

        Var_Grobal.Var_VirifyCode = 7
        If FormVerifyAction.ShowDialog = Windows.Forms.DialogResult.OK Then
            SaveArrTreeNodeCheckBox(TreeViewPrivilege.Nodes)

            SavePrivDeptCount = 0
            ' The summary always starts as "Comp0", and each company with at least one checked
            ' department adds "/Comp" plus its ID.
            SavePrivDept(0) = "Comp" & "0"
            SaveArrTreeNodeCheckBoxDept(TreeViewDepartment.Nodes)
            Dim flagFound As Boolean = False
            ' For each company, the loop scans every department entry. When an entry's text from
            ' its sixth character matches a Depart_ID, an unchecked entry stops the search for
            ' that entry, and a checked one sets flagFound if the department belongs to this
            ' company. For example, with companies 1 and 2 and a checked department in company 2,
            ' the summary becomes "Comp0/Comp2".
            For Each rowItem In DT_ComTable.Rows
                flagFound = False
                For i As Integer = 1 To SavePrivDept.Length - 1
                    For Each rowDepartment In DT_DepTable.Rows
                        If rowDepartment.Item("Depart_ID") = Mid(SavePrivDept(i), 6) Then 'if JobID found
                            If Not Mid(SavePrivDept(i), 1, 1) = "T" Then Exit For
                            If rowDepartment.Item("Company_ID") = rowItem.Item("Company_ID") Then flagFound = True
                            ' Moves on to the next department entry once its matching department
                            ' row has been handled.
                            GoTo FOUND_JOBID
                        End If
                    Next
FOUND_JOBID:
                Next
                If flagFound Then SavePrivDept(0) &= "/Comp" & rowItem.Item("Company_ID")
            Next

            bAdminSave = SytaToDatabase.QueryAllAdministrator.UpdateAdminPrivilege(Var_Grobal.Var_EditAdmin_ID, SaveAdminPriv, SavePrivDept)
            'bAdminSave = True,saving completed
            If bAdminSave = True Then
                MessageBox.Show(LangText("Save successfully"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The name is kept because RefreshAdminListView runs DgvAdmins_MouseClick, which
                ' can overwrite Var_EditAdmin_Name from whatever row is selected after the reload.
                Dim editAdminName As String = Var_Grobal.Var_EditAdmin_Name
                RefreshAdminListView()
                Var_Grobal.Var_EditAdmin_Name = editAdminName
                RefreshAdminTreeView()

                ' Finds the edited administrator again by decoded name, reloads its stored data,
                ' redraws the trees, and reselects its grid row.
                For Each rowItem In DT_Admin.Rows
                    If Var_Grobal.Var_EditAdmin_Name = ObjectByteArrayConverter.ByteArrayToObject(rowItem.Item("Admin_Name")) Then
                        Var_Grobal.Var_EditAdmin_ID = rowItem.Item("Admin_ID")
                        Var_Grobal.Var_EditAdmin_Password = ObjectByteArrayConverter.ByteArrayToObject(rowItem.Item("Admin_Password"))
                        AdminPriv = ObjectByteArrayConverter.ByteArrayToObject(rowItem.Item("Admin_Privilege"))
                        AdminViewDept = ObjectByteArrayConverter.ByteArrayToObject(rowItem.Item("Admin_Viewer"))
                        RefreshAdminTreeView()
                        DgvAdmins.ClearSelection()
                        DgvAdmins.Rows(DT_Admin.Rows.IndexOf(rowItem)).Selected = True
                        Exit For
                    End If
                Next

                ' Only a change to the logged-in administrator's own record asks for a restart.
                ' Var_CheckLogOff is cleared before Application.Restart.
                If Var_Grobal.Var_Admin_ID = Var_Grobal.Var_EditAdmin_ID Then
                    If (MessageBox.Show(LangText("This change will take effect after restart program.You want to restart program now ?"), "", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes) Then
                        Var_Grobal.Var_CheckLogOff = False
                        Windows.Forms.Application.Restart()
                    End If
                End If
            Else
                MessageBox.Show(LangText("Save failed"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Only the first selected grid row is used. It is matched to DT_Admin by decoded name, so with
    ''' duplicate names the first row in Admin_ID order wins. Any exception is swallowed, which
    ''' leaves the previously loaded state in place.
    ''' </summary>
    Private Sub DgvAdmins_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DgvAdmins.MouseClick
        Try
            For Each row As DataGridViewRow In DgvAdmins.Rows
                If row.Selected Then
                    Dim rowT As DataRow
                    For Each rowT In DT_Admin.Rows
                        If row.Cells(0).Value = ObjectByteArrayConverter.ByteArrayToObject(rowT.Item("Admin_Name")) Then
                            Var_Grobal.Var_EditAdmin_ID = rowT.Item("Admin_ID")
                            Var_Grobal.Var_EditAdmin_Name = row.Cells(0).Value
                            Var_Grobal.Var_EditAdmin_Password = ObjectByteArrayConverter.ByteArrayToObject(rowT.Item("Admin_Password"))
                            AdminPriv = ObjectByteArrayConverter.ByteArrayToObject(rowT.Item("Admin_Privilege"))
                            AdminViewDept = ObjectByteArrayConverter.ByteArrayToObject(rowT.Item("Admin_Viewer"))
                            ' Redraws both trees from the newly loaded arrays. Each checkbox
                            ' assignment also runs CheckNode through AfterCheck.
                            RefreshAdminTreeView()

                            Exit For
                        End If
                    Next

                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
