''' <summary>
''' Leave limits per employee and year (ALL_EmployeeLeaveLimit), in days, one column per leave
''' name of ATT_Header_LeaveLimit. Leave name n (HeaderShift_ID 3 to 22) is column LV_(n-2), the
''' limit DialogAddEditLeave checks a new leave of that name against.
''' </summary>
Public Class FormEmployeeLeaveLimit

    Private DT_Emp As DataTable = Nothing
    Private DT_LeaveName As DataTable = Nothing
    ''' <summary>
    ''' Holds limit rows for every employee and year. Save reloads it just before deciding whether
    ''' to add or update.
    ''' </summary>
    Private DT_Limit As DataTable = Nothing
    Private DT_EmpFlag As Boolean
    Private DT_LeaveNameFlag As Boolean
    Private DT_LimitFlag As Boolean

    ''' <summary>
    ''' The columns must exist before the year is selected at the end. That selection fills the LV_
    ''' cells by column name.
    ''' </summary>
    Private Sub FormEmployeeLeaveLimit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All twenty limits stay in the grid so that saving writes them all back; only the leave
        ' names shown in the header set-up are visible.
        For i As Integer = 1 To 20
            Dim LimitColumn As New DataGridViewTextBoxColumn
            LimitColumn.Name = "LV_" & Format(i, "00")
            LimitColumn.HeaderText = LimitColumn.Name
            LimitColumn.Width = 70
            LimitColumn.Visible = False
            dgvLimit.Columns.Add(LimitColumn)
        Next
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_Header_LeaveLimit", "ORDER BY HeaderShift_ID ASC", DT_LeaveName, DT_LeaveNameFlag)
        For Each DR As DataRow In DT_LeaveName.Rows
            ' Worked example: HeaderShift_ID 3 gives n = 1 and column LV_01, and ID 22 gives
            ' LV_20. IDs below 3 or above 22 have no column and are skipped.
            Dim n As Integer = CInt(DR("HeaderShift_ID")) - 2
            If n >= 1 And n <= 20 Then
                dgvLimit.Columns("LV_" & Format(n, "00")).HeaderText = DR("HeaderShift_Name").ToString
                ' A status of False only hides the column. Its values are still loaded and saved.
                dgvLimit.Columns("LV_" & Format(n, "00")).Visible = CBool(DR("HeaderShift_Status"))
            End If
        Next

        TSB_Save.Enabled = GetPrivilege(80)
        TSL_Year.Text = LangText("Year")
        TSB_Save.Text = LangText("Save")
        Emp_SN.HeaderText = LangText("User SN")
        Emp_Name.HeaderText = LangText("Name")
        tsbl_txt.Text = LangText("Status :")
        tsbl_prefix.Text = LangText("Ready")
        Me.Text = LangText("Leave")

        ' Selecting the year fills the grid.
        For NowYear As Integer = Today.Year - 5 To Today.Year + 5
            TSC_Year.Items.Add(NowYear)
        Next
        TSC_Year.SelectedItem = Today.Year
    End Sub

    Private Sub TSC_Year_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSC_Year.SelectedIndexChanged
        RefreshLimit()
    End Sub

    Private Sub RefreshLimit()
        dgvLimit.Rows.Clear()
        Dim NowYear As Integer = CInt(TSC_Year.SelectedItem)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Employee", "ORDER BY Emp_SN ASC", DT_Emp, DT_EmpFlag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeLeaveLimit", "", DT_Limit, DT_LimitFlag)
        For Each EmpRow As DataRow In DT_Emp.Rows
            ' Only employees in departments for which GetBoolTreeViewDepartment returns True are
            ' listed. Save writes only listed rows, so other employees' limits are left as they
            ' are.
            If Module_TreeView.GetBoolTreeViewDepartment(CInt(EmpRow("Emp_Department"))) Then
                Dim NowRow As DataGridViewRow = dgvLimit.Rows(dgvLimit.Rows.Add())
                NowRow.Cells("Emp_ID").Value = EmpRow("Emp_ID")
                NowRow.Cells("Emp_SN").Value = EmpRow("Emp_SN")
                NowRow.Cells("Emp_Name").Value = EmpRow("Emp_Name")
                ' Every cell starts at 0, so an employee with no row for the year shows zeros.
                ' Saving then adds a row of zeros for that employee.
                For i As Integer = 1 To 20
                    NowRow.Cells("LV_" & Format(i, "00")).Value = 0
                Next
                For Each LimitRow As DataRow In DT_Limit.Rows
                    If CInt(LimitRow("LV_EmpID")) = CInt(EmpRow("Emp_ID")) And CInt(LimitRow("LV_Year")) = NowYear Then
                        For i As Integer = 1 To 20
                            ' An empty or DBNull column becomes "" through ToString, and Val turns
                            ' that into 0. The first matching row wins.
                            NowRow.Cells("LV_" & Format(i, "00")).Value = Val(LimitRow("LV_" & Format(i, "00")).ToString)
                        Next
                        Exit For
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub TSB_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Save.Click
        dgvLimit.EndEdit()
        Dim NowYear As Integer = CInt(TSC_Year.SelectedItem)
        ' Every value is checked before anything is written; the bad cells turn red.
        Dim InputError As Boolean = False
        ' IsNumeric rejects an emptied cell but accepts values such as 1.5, so half days can be
        ' stored.
        For Each NowRow As DataGridViewRow In dgvLimit.Rows
            For i As Integer = 1 To 20
                Dim NowCell As DataGridViewCell = NowRow.Cells("LV_" & Format(i, "00"))
                If IsNumeric(NowCell.Value) Then
                    NowCell.Style.BackColor = Color.White
                Else
                    NowCell.Style.BackColor = Color.Red
                    InputError = True
                End If
            Next
        Next
        If InputError Then
            tsbl_prefix.Text = LangText("Only numbers")
            Exit Sub
        End If

        Dim SaveOK As Boolean = True
        ' The table is reloaded so that the add-or-update choice sees rows written since the grid
        ' was filled.
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeLeaveLimit", "", DT_Limit, DT_LimitFlag)
        For Each NowRow As DataGridViewRow In dgvLimit.Rows
            Dim EmpID As Integer = CInt(NowRow.Cells("Emp_ID").Value)
            ' Twenty values, where index 0 holds LV_01 and index 19 holds LV_20.
            Dim NewData20(19) As Double
            For i As Integer = 1 To 20
                NewData20(i - 1) = CDbl(NowRow.Cells("LV_" & Format(i, "00")).Value)
            Next
            ' One row per employee and year: an existing row is updated, otherwise one is added.
            Dim RowFound As Boolean = False
            For Each LimitRow As DataRow In DT_Limit.Rows
                If CInt(LimitRow("LV_EmpID")) = EmpID And CInt(LimitRow("LV_Year")) = NowYear Then RowFound = True
            Next
            If RowFound Then
                ' And does not short-circuit, so later employees are still written after a
                ' failure. One failure alone makes the final status "Save failed".
                SaveOK = SaveOK And SytaToDatabase.QueryAllEmployee.UpdateLeaveLimit(EmpID, NowYear, NewData20)
            Else
                SaveOK = SaveOK And SytaToDatabase.QueryAllEmployee.AddNewLeaveLimit(EmpID, NowYear, NewData20)
            End If
        Next
        ' The log entry is written whether or not every row saved. RefreshLimit then rebuilds the
        ' grid from the database, which also drops the cell colours.
        SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Leave"), LangTextID("Save"))
        RefreshLimit()
        tsbl_prefix.Text = IIf(SaveOK, LangText("Save successfully"), LangText("Save failed"))
    End Sub

End Class
