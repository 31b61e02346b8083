' Edits one time rule and its list of steps in a dialog. The mode comes from
' Var_Grobal.Var_TimeRuleDlgFlag ("AddNew" or "Edit"), and the target rule is
' Var_Grobal.Var_TimeRuleID. Load fills the two combo boxes, then either blanks the form or loads
' the rule row and its step rows from ATT_TimeRule and ATT_TimeRuleStep. Save writes the rule
' first and then each grid row as a step, since steps are keyed by the rule's ID. The Delete
' button removes steps from the database at once rather than on Save.
Imports ObnoLio.SytaToDatabase

Public Class DialogTimeRule
    Private DT_Rule As DataTable
    Private DT_Step As DataTable
    Private DT_RuleFlag As Boolean
    Private DT_StepFlag As Boolean
    Private DT_ViewCombo1 As New DataTable
    Private DT_ViewCombo2 As New DataTable

    ''' <summary>
    ''' Saves only when a name is entered; with an empty name or a failed rule write, the dialog
    ''' stays open and no result is set.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Len(txtRuleName.Text) = 0 Then
            Exit Sub
        End If
        If dgvStep.Rows.Count > 0 Then
            dgvStep.Rows(0).Cells(1).Selected = True
        End If
        ' The insert does not return the new rule's ID. The rule table is re-read newest first and
        ' the top row's TimeRule_ID is taken, so the highest ID must be the row just added. Steps
        ' are then inserted under that ID.
        If Var_Grobal.Var_TimeRuleDlgFlag = "AddNew" Then
            If QueryTimeRule.AddNew(txtRuleName.Text, cmbType.SelectedValue, cmbRound.SelectedValue, txtDevide.Text, txtSplit.Text) Then
                QuerySelectCommand.GetTable("*", "ATT_TimeRule", "ORDER By TimeRule_ID DESC", DT_Rule, DT_RuleFlag)
                Var_Grobal.Var_TimeRuleID = DT_Rule.Rows(0).Item("TimeRule_ID")
            Else
                Exit Sub
            End If
            For Each R As DataGridViewRow In dgvStep.Rows
                QueryTimeRuleStep.AddNew(Var_Grobal.Var_TimeRuleID, R.Cells("Column1").Value, R.Cells("Column2").Value, R.Cells("Column3").Value)
            Next
        ElseIf Var_Grobal.Var_TimeRuleDlgFlag = "Edit" Then
            If QueryTimeRule.Update(Var_Grobal.Var_TimeRuleID, txtRuleName.Text, cmbType.SelectedValue, cmbRound.SelectedValue, txtDevide.Text, txtSplit.Text) Then
                ' The StepID cell holds each row's step ID. A value of 0 marks a row added with
                ' ButtonAdd and not yet stored, so it is inserted; any other value updates the
                ' existing step.
                For Each R As DataGridViewRow In dgvStep.Rows
                    If R.Cells("StepID").Value = 0 Then
                        QueryTimeRuleStep.AddNew(Var_Grobal.Var_TimeRuleID, R.Cells("Column1").Value, R.Cells("Column2").Value, R.Cells("Column3").Value)
                    Else
                        QueryTimeRuleStep.Update(R.Cells("StepID").Value, R.Cells("Column1").Value, R.Cells("Column2").Value, R.Cells("Column3").Value)
                    End If
                Next
            Else
                Exit Sub
            End If
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DialogTimeRule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DT_ViewCombo1 As New DataTable
        GenDataComboBox(3, {"", LangText("Round"), LangText("Condition")}, DT_ViewCombo1)
        cmbType.DataSource = DT_ViewCombo1
        cmbType.ValueMember = "Combo_ID"
        cmbType.DisplayMember = "Combo_Text"
        Dim DT_ViewCombo2 As New DataTable
        GenDataComboBox(4, {LangText("Not round"), LangText("Round up"), LangText("Round down"), LangText("Custom round")}, DT_ViewCombo2)
        cmbRound.DataSource = DT_ViewCombo2
        cmbRound.ValueMember = "Combo_ID"
        cmbRound.DisplayMember = "Combo_Text"

        ' A new rule starts with type 0, divide value 0, round 0 and split 0.5. The step panel is
        ' disabled because there is no rule ID yet to attach steps to.
        If Var_Grobal.Var_TimeRuleDlgFlag = "AddNew" Then
            txtRuleName.Text = ""
            cmbType.SelectedValue = 0
            txtDevide.Text = "0"
            cmbRound.SelectedValue = 0
            txtSplit.Text = "0.5"
            dgvStep.Rows.Clear()
            PanelStep.Enabled = False
        ElseIf Var_Grobal.Var_TimeRuleDlgFlag = "Edit" Then
            QuerySelectCommand.GetTable("*", "ATT_TimeRule", "WHERE TimeRule_ID=" & Var_Grobal.Var_TimeRuleID, DT_Rule, DT_RuleFlag)
            QuerySelectCommand.GetTable("*", "ATT_TimeRuleStep", "WHERE Tr_RuleID=" & Var_Grobal.Var_TimeRuleID, DT_Step, DT_StepFlag)
            If DT_Rule.Rows.Count > 0 Then
                txtRuleName.Text = DT_Rule.Rows(0).Item("TimeRule_Name")
                cmbType.SelectedValue = DT_Rule.Rows(0).Item("TimeRule_RoundRule")
                txtDevide.Text = DT_Rule.Rows(0).Item("TimeRule_DivideValue")
                cmbRound.SelectedValue = DT_Rule.Rows(0).Item("TimeRule_RoundUpDown")
                txtSplit.Text = DT_Rule.Rows(0).Item("TimeRule_UpDownSplit")
                dgvStep.Rows.Clear()
                ' Step rows fill the grid as ID, start, stop, count, in the StepID, Column1,
                ' Column2, Column3 order that the save and delete handlers read back.
                For Each row As DataRow In DT_Step.Rows
                    dgvStep.Rows.Add(row("Tr_id"), row("Tr_Start"), row("Tr_Stop"), row("Tr_Count"))
                Next
                PanelStep.Enabled = True
            End If
        End If
        Label1.Text = LangText("Condition name")
        Label2.Text = LangText("Type")
        Label3.Text = LangText("Divide value")
        Label4.Text = LangText("Round")
        Label5.Text = LangText("Round value")
        Column1.HeaderText = LangText("Start value")
        Column2.HeaderText = LangText("Stop value")
        Column3.HeaderText = LangText("Count value")

        OK_Button.Text = LangText("Save")
        Cancel_Button.Text = LangText("Cancel")
        Me.Text = LangText("Condition")
    End Sub

    Private Sub txtDevide_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDevide.TextChanged
        ' Non-numeric text, including an empty box, is replaced with 0. That assignment raises
        ' TextChanged again, and "0" then passes the check; the split box below works the same
        ' way.
        If IsNumeric(txtDevide.Text) = False Then
            txtDevide.Text = 0
        End If
    End Sub

    Private Sub txtSplit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSplit.TextChanged
        If IsNumeric(txtSplit.Text) = False Then
            txtSplit.Text = 0
        End If
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        ' The leading 0 is the StepID that marks the row as unsaved.
        dgvStep.Rows.Add(0, 0, 0, 0)
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        ' Walks from the last row down so that removing a row does not shift the rows still to be
        ' checked. A row is removed when any of its three value cells is selected, and its step is
        ' deleted in the database right away, so Cancel does not restore it.
        For i As Integer = dgvStep.Rows.Count - 1 To 0 Step -1
            Dim R As DataGridViewRow = dgvStep.Rows(i)
            If R.Cells("Column1").Selected = True Or R.Cells("Column2").Selected = True Or R.Cells("Column3").Selected = True Then
                QueryTimeRuleStep.Delete(R.Cells("StepID").Value)
                dgvStep.Rows.Remove(R)
            End If
        Next
    End Sub

End Class
