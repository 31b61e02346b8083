''' <summary>
''' Lets the user pick a time zone from a dropdown built from the Device_TimeZone table and hands
''' the chosen Tz_ID to the caller through Var_Grobal.Var_DlgTz. The bound list is a two-column
''' table (Combo_ID, Combo_Text) with a blank ID 0 entry first, then one entry per row in Tz_ID
''' order. Load ends by resetting the shared value to 0, so only the OK handler writes a real
''' selection.
''' </summary>
Public Class Dlg_SetTz
    Dim DT_tz As System.Data.DataTable
    Dim DT_tzFlag As Boolean
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' SelectedValue is the bound Combo_ID, so choosing the blank entry stores 0.
        Var_Grobal.Var_DlgTz = CInt(cmb_Tz.SelectedValue)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dlg_SetTz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DR_Temp As System.Data.DataRow
        Dim DT_Temp As New System.Data.DataTable
        SytaToDatabase.QuerySelectCommand.GetTable("*", "Device_TimeZone", "ORDER BY Tz_ID ASC", DT_tz, DT_tzFlag)
        DT_Temp.Columns.Add("Combo_ID", GetType(System.Int32))
        DT_Temp.Columns.Add("Combo_Text", GetType(System.String))

        DR_Temp = DT_Temp.NewRow
        DR_Temp("Combo_ID") = 0
        DR_Temp("Combo_Text") = ""
        DT_Temp.Rows.Add(DR_Temp)

        Dim DR As System.Data.DataRow
        For Each DR In DT_tz.Rows
            DR_Temp = DT_Temp.NewRow
            DR_Temp("Combo_ID") = DR("Tz_ID")
            DR_Temp("Combo_Text") = DR("Tz_Name")
            DT_Temp.Rows.Add(DR_Temp)
        Next

        cmb_Tz.DataSource = DT_Temp
        cmb_Tz.DisplayMember = "Combo_Text"
        cmb_Tz.ValueMember = "Combo_ID"
        ' Because this reset runs after binding, closing with Cancel leaves the caller reading 0.
        Var_Grobal.Var_DlgTz = 0
        OK_Button.Text = LangText("OK")
        Cancel_Button.Text = LangText("Cancel")
        Me.Text = LangText("Time zone")
    End Sub

    Private Sub cmb_Tz_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Tz.SelectedIndexChanged

    End Sub
End Class
