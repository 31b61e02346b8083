''' <summary>
''' Shows every leave name from ALL_LeaveName in a grid, ordered by Leave_ID, and lets the user add,
''' edit or delete entries. Add and Edit hand data to DialogLeaveNamePopup through the shared
''' Var_LeaveNamePopup array: slot 0 is the mode, 1 the id, 2 the name and 3 the deduct value. The
''' grid is reloaded only when the popup returns OK. Edit stays enabled only while exactly one row
''' is selected, which is re-checked on each cell click and reset by Refreshdgv.
''' </summary>
Public Class DialogLeaveName


    ''' <summary>
    ''' GetTable fills these tables and their flags by reference: the first for the grid, the second
    ''' for the employee-leave lookup made before a delete.
    ''' </summary>
    Dim DT_LVTable As DataTable = Nothing
    Dim DT_LVEmpTable As DataTable = Nothing
    Dim DT_LVTableFlag As Boolean
    Dim DT_LVEmpTableFlag As Boolean
    ' ----------------------------------------------------------------------------------------------------- Main Form Load -----------------------------------------------------------------------
    Private Sub DialogLeaveName_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Privilege 81 decides whether the navigator strip, which holds the toolbar buttons, can
        ' be used.
        If GetPrivilege(81) = True Then
            ATT_LeaveBindingNavigator.Enabled = True
        Else
            ATT_LeaveBindingNavigator.Enabled = False
        End If
        Call Refreshdgv()
        BTNAddNew.Text = LangText("Add")
        TSB_Edit.Text = LangText("Edit")
        BTNDel.Text = LangText("Delete")
        Lname_ID.HeaderText = LangText("Id")
        Lname_Name.HeaderText = LangText("Leave name")
        Lname_IncDec.HeaderText = LangText("Deduct")
        Me.Text = LangText("Leave name")
    End Sub
    ' ----------------------------------------------------------------------------------------------------- Function / Sub -----------------------------------------------------------------------
    Private Sub Refreshdgv()
        ' Clearing the rows drops the selection, so Edit is turned off until a click selects
        ' exactly one row again.
        TSB_Edit.Enabled = False
        dgvLeaveName.Rows.Clear()
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_LeaveName", "ORDER By Leave_ID ASC", DT_LVTable, DT_LVTableFlag)
        For Each DR As DataRow In DT_LVTable.Rows
            ' The three slots follow the grid's column order: id, name and deduct.
            Dim rowArray(2) As Object
            rowArray(0) = DR.Item("Leave_ID")
            rowArray(1) = DR.Item("Leave_Name")
            rowArray(2) = DR.Item("Leave_IncDec")
            dgvLeaveName.Rows.Add(rowArray)
        Next
    End Sub
    Private Sub TSB_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Edit.Click
        For Each row As DataGridViewRow In dgvLeaveName.Rows
            If row.Selected Then
                ' Only the first selected row is copied, because the loop exits after it.
                Var_LeaveNamePopup(0) = "Edit"
                Var_LeaveNamePopup(1) = row.Cells("Lname_id").Value
                Var_LeaveNamePopup(2) = row.Cells("Lname_Name").Value
                Var_LeaveNamePopup(3) = row.Cells("Lname_IncDec").Value
                Exit For
            End If
        Next
        If DialogLeaveNamePopup.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call Refreshdgv()
        End If
    End Sub
    Private Sub BTNAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNAddNew.Click
        Var_LeaveNamePopup(0) = "AddNew"
        ' A new entry starts with id "0", an empty name and the deduct value False.
        Var_LeaveNamePopup(1) = "0"
        Var_LeaveNamePopup(2) = ""
        Var_LeaveNamePopup(3) = False
        If DialogLeaveNamePopup.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Call Refreshdgv()
        End If
    End Sub
    Private Sub BTNDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNDel.Click
        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Leave name"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            For Each row As DataGridViewRow In dgvLeaveName.Rows
                If row.Selected Then
                    ' The selected id is converted with CInt and added to the Where clause to find
                    ' employee leave rows that use it.
                    SytaToDatabase.QuerySelectCommand.GetTable("Leave_NameID", "ALL_EmployeeLeave", "Where Leave_NameID=" & CInt(row.Cells("Lname_id").Value), DT_LVEmpTable, DT_LVEmpTableFlag)
                    ' The delete runs only when the lookup sets this flag to True.
                    If DT_LVEmpTableFlag = True Then
                        SytaToDatabase.QueryEmpLeaveName.Delete(CInt(row.Cells("Lname_id").Value))
                    End If
                End If
            Next
            ' The grid is rebuilt once, after every selected row has been handled.
            Call Refreshdgv()
        End If
    End Sub
    Private Sub dgvLeaveName_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvLeaveName.CellMouseClick
        Dim CntRowSel As Integer = 0
        For Each rowSelect As DataGridViewRow In dgvLeaveName.Rows
            If rowSelect.Selected Then
                CntRowSel = CntRowSel + 1
            End If
        Next
        ' If zero rows or several rows are selected, Edit is disabled.
        If CntRowSel = 1 Then
            TSB_Edit.Enabled = True
        Else
            TSB_Edit.Enabled = False
        End If
    End Sub

End Class
