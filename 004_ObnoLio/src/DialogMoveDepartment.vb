''' <summary>
''' Lets the user pick a target department from a fully expanded tree built by CreateTreeView, which
''' is given the two tables while they are still Nothing. Selecting a node copies its Tag into the
''' shared Var_DlgMoveEmp_DeptID, and the caller reads it after an OK result. OK and Cancel only set
''' the result and close.
''' </summary>
Public Class DialogMoveDepartment
    Dim DT_EmpComTable As DataTable = Nothing
    Dim DT_EmpDeptTable As DataTable = Nothing
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogMoveDepartment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Remove all node
        TreeViewDepartment.Nodes.Clear()
        'Reload tree view
        CreateTreeView(TreeViewDepartment, DT_EmpComTable, DT_EmpDeptTable)
        TreeViewDepartment.Refresh()
        'Expand tree view
        TreeViewDepartment.ExpandAll()

        OK_Button.Text = LangText("Save")
        Cancel_Button.Text = LangText("Cancel")
        Text = LangText("Move") & "" & LangText("Department")
    End Sub

    Private Sub TreeViewDepartment_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeViewDepartment.AfterSelect
        ' This runs only when a node is selected, so if the user never clicks a node, the shared
        ' ID keeps whatever value it held before.
        Var_DlgMoveEmp_DeptID = e.Node.Tag
    End Sub
End Class
