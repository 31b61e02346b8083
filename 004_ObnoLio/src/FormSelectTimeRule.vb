''' <summary>
''' Picks one time rule for the selected cells of FormUserTimeRule. The caller puts the rule table
''' in DlgSelectTimeRule before showing it and reads Var_ReturnRuleID after OK.
''' </summary>
Public Class FormSelectTimeRule

    Private Sub FormSelectTimeRule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DT_Temp As New DataTable
        DT_Temp.Columns.Add("Combo_ID", GetType(System.Int32))
        DT_Temp.Columns.Add("Combo_Text", GetType(System.String))
        ' A blank row with ID 0 goes first; choosing it clears the rule, which the caller saves as 0.
        DT_Temp.Rows.Add(0, "")
        If DlgSelectTimeRule IsNot Nothing Then
            For Each DR As DataRow In DlgSelectTimeRule.Rows
                DT_Temp.Rows.Add(DR("TimeRule_ID"), DR("TimeRule_Name"))
            Next
        End If
        cmb_Rule.DataSource = DT_Temp
        cmb_Rule.DisplayMember = "Combo_Text"
        cmb_Rule.ValueMember = "Combo_ID"

        OK_Button.Text = LangText("OK")
        Cancel_Button.Text = LangText("Cancel")
        ' Var_DlgTmRule holds the tree node the employees were listed from.
        Me.Text = LangText("Time condition") & " : " & Var_DlgTmRule
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Var_ReturnRuleID = CInt(cmb_Rule.SelectedValue)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
