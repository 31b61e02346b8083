''' <summary>
''' Lets the user pick a group time zone from a dropdown filled from the Device_GroupTimeZone table,
''' and hands the chosen ID back through the shared Var_Grobal.Var_DlgGz. Loading resets that shared
''' value to 0 and binds a list whose first entry is a blank row with ID 0. Cancel or a blank choice
''' therefore both leave 0 for the caller. OK stores the selected ID and closes with an OK result.
''' </summary>
Public Class Dlg_SetGz
    Dim DT_Gtz As System.Data.DataTable
    Dim DT_GtzFlag As Boolean
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Var_Grobal.Var_DlgGz = CInt(cmb_Gz.SelectedValue)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dlg_SetGz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DR_Temp As System.Data.DataRow
        Dim DT_Temp As New System.Data.DataTable
        Var_Grobal.Var_DlgGz = 0
        SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_GroupTimeZone", "ORDER BY Gz_ID ASC", DT_Gtz, DT_GtzFlag)
        DT_Temp.Columns.Add("Combo_ID", GetType(System.Int32))
        DT_Temp.Columns.Add("Combo_Text", GetType(System.String))

        ' This leading blank entry maps to ID 0, the same value Load just reset the shared field
        ' to.
        DR_Temp = DT_Temp.NewRow
        DR_Temp("Combo_ID") = 0
        DR_Temp("Combo_Text") = ""
        DT_Temp.Rows.Add(DR_Temp)

        Dim DR As System.Data.DataRow
        For Each DR In DT_Gtz.Rows
            DR_Temp = DT_Temp.NewRow
            DR_Temp("Combo_ID") = DR("Gz_ID")
            DR_Temp("Combo_Text") = DR("Gz_Name")
            DT_Temp.Rows.Add(DR_Temp)
        Next
        cmb_Gz.DataSource = DT_Temp
        cmb_Gz.DisplayMember = "Combo_Text"
        cmb_Gz.ValueMember = "Combo_ID"
        OK_Button.Text = LangText("OK")
        Cancel_Button.Text = LangText("Cancel")
        Me.Text = LangText("Group time zone")
    End Sub
End Class
