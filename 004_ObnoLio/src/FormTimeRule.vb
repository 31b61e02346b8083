''' <summary>
''' Lists the time rules stored in ATT_TimeRule in a grid, and opens DialogTimeRule to add or edit a
''' rule; selected rules are deleted directly from here. The shared variables Var_TimeRuleDlgFlag
''' and Var_TimeRuleID tell the dialog which mode to use and which rule to load, so they are set
''' before ShowDialog. After each add, edit or delete that goes through, RefreshList rebuilds the
''' grid from the table.
''' </summary>
Public Class FormTimeRule

    Private DT_TimeName As New DataTable
    Private DT_TimeNameflag As Boolean
    Private DT_Time As New DataTable
    Private DT_Timeflag As Boolean
    Private NowTimeRuleName As String

    Private DT_ViewCombo1 As New DataTable
    Private DT_ViewCombo2 As New DataTable

    Private Sub FormTimeRule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '===================== Language
        Me.TSB_AddDay.Text = LangText("Add")
        Me.TSB_EditDay.Text = LangText("Edit")
        Me.TSB_DelDay.Text = LangText("Delete")
        Me.Column1.HeaderText = LangText("Condition name")
        Me.Column2.HeaderText = LangText("Type")
        Me.Column3.HeaderText = LangText("Divide value")
        Me.Column4.HeaderText = LangText("Round")
        Me.Column5.HeaderText = LangText("Round value")
        Me.Text = LangText("Time condition")
        '=======================
        Var_TimeRuleDlgFlag = ""
        RefreshList()
    End Sub

    Private Sub TSB_AddDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_AddDay.Click
        Var_TimeRuleDlgFlag = "AddNew"
        If DialogTimeRule.ShowDialog() = DialogResult.OK Then
            RefreshList()
        End If
    End Sub

    Private Sub TSB_EditDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_EditDay.Click
        If dgvRule.CurrentRow Is Nothing Then Exit Sub
        ' The ID comes from the current row's RuleID cell, which RefreshList fills from
        ' TimeRule_ID.
        Var_TimeRuleID = CInt(dgvRule.CurrentRow.Cells("RuleID").Value)
        Var_TimeRuleDlgFlag = "Edit"
        If DialogTimeRule.ShowDialog() = DialogResult.OK Then
            RefreshList()
        End If
    End Sub

    Private Sub TSB_DelDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_DelDay.Click
        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Warning"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            ' Every selected row is deleted with its own Delete call, and the grid is rebuilt only
            ' once, after all of them.
            For Each row As DataGridViewRow In dgvRule.Rows
                If row.Selected = True Then
                    SytaToDatabase.QueryTimeRule.Delete(CInt(row.Cells("RuleID").Value))
                End If
            Next
            RefreshList()
        End If
    End Sub

    Private Sub RefreshList()
        ' The grid is cleared before the query runs, so if the query fails the grid is left empty.
        dgvRule.Rows.Clear()
        If SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_TimeRule", "Order By TimeRule_Name", DT_TimeName, DT_TimeNameflag) Then
            If DT_TimeName.Rows.Count > 0 Then
                For Each Row As DataRow In DT_TimeName.Rows
                    ' Val(5) holds six values, indices 0 to 5, which are added as one grid row in
                    ' column order.
                    Dim Val(5) As Object
                    Val(0) = Row("TimeRule_ID")
                    Val(1) = Row("TimeRule_Name")
                    ' A TimeRule_RoundRule of 1 shows as Round and 2 as Condition; any other value
                    ' shows as blank.
                    If Row("TimeRule_RoundRule") = 1 Then
                        Val(2) = LangText("Round")
                    ElseIf Row("TimeRule_RoundRule") = 2 Then
                        Val(2) = LangText("Condition")
                    Else
                        Val(2) = ""
                    End If
                    Val(3) = Row("TimeRule_DivideValue")
                    ' A TimeRule_RoundUpDown of 1 means round up, 2 round down and 3 custom round;
                    ' any other value, such as 0, shows "Not round".
                    If Row("TimeRule_RoundUpDown") = 1 Then
                        Val(4) = LangText("Round up")
                    ElseIf Row("TimeRule_RoundUpDown") = 2 Then
                        Val(4) = LangText("Round down")
                    ElseIf Row("TimeRule_RoundUpDown") = 3 Then
                        Val(4) = LangText("Custom round")
                    Else
                        Val(4) = LangText("Not round")
                    End If
                    Val(5) = Row("TimeRule_UpDownSplit")
                    dgvRule.Rows.Add(Val)
                Next
            End If
        End If
    End Sub

    Private Sub dgvRule_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvRule.CellMouseDown
        ' Pressing the mouse on a data row records that row's ID; header cells have a RowIndex of
        ' -1 and are skipped.
        If e.RowIndex >= 0 Then
            Var_TimeRuleID = CInt(dgvRule.Rows(e.RowIndex).Cells("RuleID").Value)
        End If
    End Sub

End Class
