''' <summary>
''' Adds or edits employee leave records from a dialog. Load fills the leave-name and leave-type
''' lists and, in edit mode, the fields from the stored record. OK_Button_Click parses the inputs
''' into the shared SetDate and SetDbl arrays and marks bad fields red. It then hands off to
''' CheckTreeNodeAdd, which covers every checked employee node in the tree, or to CheckListviewEdit,
''' which covers one selected grid row. Both check the yearly limit for the chosen leave name before
''' writing, so the arrays must be filled before either runs.
''' </summary>
Public Class DialogAddEditLeave

    ''' <summary>
    ''' Tables that GetTable fills by reference. Each companion flag is read as False when the query
    ''' returned usable rows.
    ''' </summary>
    Private DT_LeaveTable As DataTable = Nothing
    Private DT_EmpTable As DataTable = Nothing
    Private DT_EmpLeaveTable As DataTable = Nothing
    Private DT_LeaveLimit As DataTable = Nothing
    Private DT_EmpNowLeave As DataTable = Nothing
    Private DT_LeaveFlag As Boolean
    Private DT_EmpLeaveTableFlag As Boolean
    Private DT_EmpTableFlag As Boolean
    Private DT_LeaveLimitFlag As Boolean
    Private DT_EmpNowLeaveFlag As Boolean

    ''' <summary>
    ''' Index 0 is the start date and 1 is the stop date, both without time. Index 2 is the start
    ''' date plus the start time, and 3 is the stop date plus the stop time. The whole array goes to
    ''' AddNew or Update.
    ''' </summary>
    Dim SetDate(3) As Date
    ''' <summary>
    ''' Index 0 is the day count, 1 is hours per day, 2 is total hours, 3 is the leave type ID and 4
    ''' is the leave name ID. The whole array goes to the database call.
    ''' </summary>
    Dim SetDbl(4) As Double
    ''' <summary>
    ''' Set by the add and edit helpers. Each failed write appends a name and " / " to the matching
    ''' user string, which becomes the error message text.
    ''' </summary>
    Dim AddNewError As Boolean = False
    Dim AddNewErrorUser As String = ""
    Dim EditError As Boolean = False
    Dim EditErrorUser As String = ""

    ''' <summary>
    ''' Every field is checked before any flag is acted on, so all invalid inputs turn red at once
    ''' rather than only the first.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim _startTimeError As Boolean = False
        Dim _stopTimeError As Boolean = False
        Dim _dayCountFlag As Boolean = False
        Dim _hourDayFlag As Boolean = False
        Dim _typeFlag As Boolean = False
        Dim _nameFlag As Boolean = False

        Dim SetDate1 As Date = CDate(DTP1.Value)
        Dim SetDate2 As Date = CDate(DTP2.Value)
        ' Taking the Date part drops the time of day.
        SetDate(0) = SetDate1.Date
        SetDate(1) = SetDate2.Date
        Try
            ' Seconds of :00 make the start time the beginning of the chosen minute.
            SetDate(2) = SetDate1.Date.Add(CDate(Time1.Text + ":00").TimeOfDay)
            Time1.BackColor = Color.White
        Catch ex As Exception
            _startTimeError = True
            Time1.BackColor = Color.Red
        End Try
        Try
            ' Seconds of :59 make the stop time cover the whole chosen minute, so 17:30 is stored
            ' as 17:30:59.
            SetDate(3) = SetDate2.Date.Add(CDate(Time2.Text + ":59").TimeOfDay)
            Time2.BackColor = Color.White
        Catch ex As Exception
            _stopTimeError = True
            Time2.BackColor = Color.Red
        End Try

        Try
            SetDbl(0) = CDbl(TextBoxDayCount.Text)
            TextBoxDayCount.BackColor = Color.White
        Catch ex As Exception
            _dayCountFlag = True
            TextBoxDayCount.BackColor = Color.Red
        End Try
        Try
            SetDbl(1) = CDbl(TextBoxHrDay.Text)
            ' A day count below 1 takes the hours as given. For example, 0.5 days with 4 hours
            ' gives 4, while 3 days at 8 hours gives 24.
            If SetDbl(0) < 1 Then
                SetDbl(2) = SetDbl(1)
            Else
                SetDbl(2) = SetDbl(0) * SetDbl(1)
            End If
            TextBoxHrDay.BackColor = Color.White
        Catch ex As Exception
            _hourDayFlag = True
            TextBoxHrDay.BackColor = Color.Red
        End Try
        SetDbl(3) = CDbl(ComboBoxType.SelectedValue)
        SetDbl(4) = CDbl(ComboBoxLeaveName.SelectedValue)

        ' Zero is the blank first entry that Load adds to both combo boxes, so zero means nothing
        ' was chosen.
        If ComboBoxType.SelectedValue = 0 Then
            _typeFlag = True
            ComboBoxType.BackColor = Color.Red
        Else
            ComboBoxType.BackColor = Color.White
        End If

        If ComboBoxLeaveName.SelectedValue = 0 Then
            _nameFlag = True
            ComboBoxLeaveName.BackColor = Color.Red
        Else
            ComboBoxLeaveName.BackColor = Color.White
        End If

        If _startTimeError Or _stopTimeError Or _dayCountFlag Or _hourDayFlag Or _typeFlag Or _nameFlag Then
            MessageBox.Show(LangText("Please enter complete information"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            If Var_EmpLeaveFlag = "AddNew" Then

                AddNewError = False
                AddNewErrorUser = ""
                ' The tree is walked recursively from its root collection, and employees are
                ' matched by node text.
                CheckTreeNodeAdd(Var_EmpLeaveTreeNode)

                ' The dialog closes with OK whether or not some writes failed. The caller gets the
                ' same result either way, and only the message box tells the two cases apart.
                If AddNewError = True Then
                    MessageBox.Show(AddNewErrorUser, LangText("Error"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
                ' A log entry is written after Close for both outcomes. Limit refusals inside the
                ' helper do not stop it.
                SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Leave"), LangTextID("Add"))

            ElseIf Var_EmpLeaveFlag = "Edit" Then

                EditError = False
                EditErrorUser += ""
                ' Only the first selected grid row is processed, because the helper exits after
                ' handling it.
                CheckListviewEdit(Var_EmpLeavedgv)

                If EditError = True Then
                    MessageBox.Show(EditErrorUser, LangText("Error"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                Else
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
                SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Leave"), LangTextID("Edit"))

            End If
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Everything the OK handler relies on is prepared here: the employee table, the combo contents
    ''' with their zero-ID blank entries, and the field values.
    ''' </summary>
    Private Sub DialogAddEditLeave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DTP1.LanguageType = Var_Language
        DTP1.CalendarFormat = Var_ShortDate
        DTP1.YearShow = Var_Year

        DTP2.LanguageType = Var_Language
        DTP2.CalendarFormat = Var_ShortDate
        DTP2.YearShow = Var_Year

        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_Header_LeaveLimit", "ORDER BY HeaderShift_ID ASC", DT_LeaveTable, DT_LeaveFlag)
        ' This query targets one record by Var_EmpLeave_ID. It supplies the edit-mode field
        ' values.
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeLeave", "WHERE Leave_ID =" + CStr(Var_EmpLeave_ID), DT_EmpLeaveTable, DT_EmpLeaveTableFlag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Employee", "", DT_EmpTable, DT_EmpTableFlag)

        '----------- ComboBoxLeaveList --------------
        Dim data_eachColumn As DataRow

        Dim lv_Name(0) As String
        Dim lv_ID(0) As Integer
        Dim lv_count As Integer = 0
        lv_Name(0) = ""
        lv_ID(0) = 0
        ' The first two rows of the ordered limit-header table are skipped by reading Rows(i + 2).
        ' Only rows whose status is True become choices. Slot 0 stays as the blank entry with ID
        ' 0.
        For i As Integer = 0 To DT_LeaveTable.Rows.Count - 3
            If DT_LeaveTable.Rows(i + 2)("HeaderShift_Status") = True Then
                lv_count = lv_count + 1
                ReDim Preserve lv_Name(lv_count)
                ReDim Preserve lv_ID(lv_count)
                lv_Name(lv_count) = DT_LeaveTable.Rows(i + 2)("HeaderShift_Name").ToString
                lv_ID(lv_count) = CInt(DT_LeaveTable.Rows(i + 2)("HeaderShift_ID").ToString)
            End If
        Next
        ComboBoxLeaveName.DataSource = Nothing
        ComboBoxLeaveName.Items.Clear()
        Dim dt_LvName As New DataTable
        ' The row count is lv_count + 1 so the blank entry at index 0 is included. The resulting
        ' table supplies the Combo_Text and Combo_ID columns bound below.
        GenDataComboBoxFromDB(lv_count + 1, lv_ID, lv_Name, dt_LvName)
        ComboBoxLeaveName.DataSource = dt_LvName
        ComboBoxLeaveName.DisplayMember = "Combo_Text"
        ComboBoxLeaveName.ValueMember = "Combo_ID"
        ComboBoxLeaveName.DropDownStyle = ComboBoxStyle.DropDownList

        '----------- ComboBoxLeaveType --------------
        Dim lv_Type(2) As String
        ' Type IDs 0, 1 and 2 are a blank, day leave and hour leave. ID 0 is rejected by the OK
        ' handler.
        Dim lv_TypeID(2) As Integer
        lv_Type(0) = ""
        lv_Type(1) = LangText("Leave day")
        lv_Type(2) = LangText("Leave hour")
        lv_TypeID(0) = 0
        lv_TypeID(1) = 1
        lv_TypeID(2) = 2
        ComboBoxType.DataSource = Nothing
        ComboBoxType.Items.Clear()
        Dim dt_LvType As New DataTable
        GenDataComboBoxFromDB(3, lv_TypeID, lv_Type, dt_LvType)
        ComboBoxType.DataSource = dt_LvType
        ComboBoxType.DisplayMember = "Combo_Text"
        ComboBoxType.ValueMember = "Combo_ID"
        ComboBoxType.DropDownStyle = ComboBoxStyle.DropDownList

        If Var_EmpLeaveFlag = "AddNew" Then
            ' Both branches set the same defaults, so the user count does not change the starting
            ' values.
            If Var_EmpLeaveUserCount = 1 Then
                DTP1.Value = Today
                DTP2.Value = Today
                Time1.Text = "00:00"
                Time2.Text = "00:00"
                TextBoxDayCount.Text = 0
                TextBoxHrDay.Text = 0
                ComboBoxType.SelectedValue = 0
                ComboBoxLeaveName.SelectedValue = 0
            Else
                DTP1.Value = Today
                DTP2.Value = Today
                Time1.Text = "00:00"
                Time2.Text = "00:00"
                TextBoxDayCount.Text = 0
                TextBoxHrDay.Text = 0
                ComboBoxType.SelectedValue = 0
                ComboBoxLeaveName.SelectedValue = 0
            End If
        ElseIf Var_EmpLeaveFlag = "Edit" Then
            Try
                ' If the record is missing or any value fails to convert, the catch falls back to
                ' the add-mode defaults. This keeps the dialog usable.
                data_eachColumn = DT_EmpLeaveTable.Rows(0)
                ' Stores the employee ID of the edited record in the shared variable for use
                ' elsewhere.
                Var_EmpLeave_EmpID = CInt(data_eachColumn("Leave_EmpID"))
                DTP1.Value = CStr(data_eachColumn("Leave_DateStart"))
                DTP2.Value = CStr(data_eachColumn("Leave_DateStop"))
                Dim LeaveTimeStart As Date = CDate(data_eachColumn("Leave_TimeStart"))
                Dim LeaveTimeStop As Date = CDate(data_eachColumn("Leave_TimeStop"))
                Time1.Text = LeaveTimeStart.ToString("HH:mm")
                Time2.Text = LeaveTimeStop.ToString("HH:mm")
                TextBoxDayCount.Text = data_eachColumn("Leave_DayCount")
                TextBoxHrDay.Text = data_eachColumn("Leave_HrDayCount")
                ComboBoxType.SelectedValue = CInt(data_eachColumn("Leave_Type"))
                ComboBoxLeaveName.SelectedValue = CInt(data_eachColumn("Leave_NameID"))
            Catch ex As Exception
                DTP1.Value = Today
                DTP2.Value = Today
                Time1.Text = "00:00"
                Time2.Text = "00:00"
                TextBoxDayCount.Text = 0
                TextBoxHrDay.Text = 0
                ComboBoxType.SelectedValue = 0
                ComboBoxLeaveName.SelectedValue = 0
            End Try
        End If

        '-------------------------------- TextLanguage ------------------------------------
        OK_Button.Text = LangText("Save")
        Cancel_Button.Text = LangText("Cancel")

        Label1.Text = LangText("Date start")
        Label2.Text = LangText("Date stop")
        Label9.Text = LangText("Reasons")
        Label8.Text = LangText("Type")
        Label6.Text = LangText("Hour/Day")
        Label5.Text = LangText("Day count")
        Label4.Text = LangText("Time stop")
        Label3.Text = LangText("Time start")

        Me.Text = LangText("Add / Edit Leave")
    End Sub

    ''' <summary>
    ''' Visits every node at every depth. A checked node with Tag 2 counts as an employee.
    ''' </summary>
    Private Sub CheckTreeNodeAdd(ByVal LookupNodes As TreeNodeCollection)
        Dim LleaveTimeSet(19) As Double
        Dim sDateSetting As Date
        Dim fDateSetting As Date
        Dim tmpYear As Integer
        For Each child_node As TreeNode In LookupNodes
            ' Each employee row whose name equals the node text is processed, so rows sharing a
            ' name each get their own limit check and insert.
            If child_node.Checked And child_node.Tag = 2 Then

                For Each data_allemp As DataRow In DT_EmpTable.Rows
                    If data_allemp("Emp_Name") = child_node.Text Then
                        ReDim LleaveTimeSet(19)
                        tmpYear = SetDate(0).Year
                        ' The year is taken from the start date, so a leave spanning New Year is
                        ' counted against its starting year.
                        sDateSetting = CDate(CStr(tmpYear) + "/01/01 00:00:00")
                        fDateSetting = CDate(CStr(tmpYear) + "/12/31 23:59:59")

                        ' Loads this employee's limit row for that year. Only Rows(0) is read
                        ' below.
                        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeLeaveLimit", "WHERE LV_Year=" + CStr(tmpYear) + " AND LV_EmpID =" + CStr(CInt(data_allemp("Emp_ID"))), DT_LeaveLimit, DT_LeaveLimitFlag)
                        If DT_LeaveLimitFlag = False Then
                            ' The 20 limit values start at column 3 of the limit row. As a result,
                            ' LleaveTimeSet(SetDbl(4) - 3) is the column whose position equals the
                            ' leave name ID. For example, ID 5 reads element 2, which is column 5.
                            For i As Integer = 0 To 19
                                LleaveTimeSet(i) = DT_LeaveLimit.Rows(0)(i + 3)
                            Next

                            ' Fetches every existing leave of the same name for this employee. The
                            ' year filter is applied in the loop below, using the start date only.
                            SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeLeave", "WHERE Leave_NameID=" + CStr(SetDbl(4)) + " And Leave_EmpID=" & data_allemp("Emp_ID"), DT_EmpNowLeave, DT_EmpNowLeaveFlag)
                            Dim _checkNowLeaveCount As Double = 0
                            For Each _allLeave As DataRow In DT_EmpNowLeave.Rows
                                If _allLeave("Leave_DateStart") >= sDateSetting And _allLeave("Leave_DateStart") <= fDateSetting Then
                                    _checkNowLeaveCount = _checkNowLeaveCount + _allLeave("Leave_DayCount")
                                End If
                            Next

                            ' The requested day count is added to the days already used. For
                            ' example, 7 used plus 3 requested gives 10, which passes a limit of
                            ' 10 but fails a limit of 9.
                            Dim _checkAllLeave As Double = _checkNowLeaveCount + SetDbl(0)
                            If _checkAllLeave <= LleaveTimeSet(SetDbl(4) - 3) Then
                                ' A write that returns False does not stop the loop. The employee
                                ' is recorded in the error list and the walk continues.
                                If SytaToDatabase.QueryEmpLeave.AddNew(CInt(data_allemp("Emp_ID")), SetDate, SetDbl) = False Then
                                    AddNewError = True
                                    AddNewErrorUser = AddNewErrorUser + data_allemp("Emp_Name").ToString + " / "
                                End If
                            Else
                                MessageBox.Show(LangText("Can not leave work"), LangText("Warning"), MessageBoxButtons.OK)
                            End If
                        Else
                            MessageBox.Show(LangText("Can not leave work"), LangText("Warning"), MessageBoxButtons.OK)
                        End If
                    End If
                Next

            End If
            ' Recursion covers the children of every node, checked or not, so employees nested
            ' under any grouping are reached.
            CheckTreeNodeAdd(child_node.Nodes)
        Next child_node
    End Sub

    ''' <summary>
    ''' Mirrors the add-side limit check but updates an existing record by its Leave_ID. It handles
    ''' only the first selected row in the grid.
    ''' </summary>
    Private Sub CheckListviewEdit(ByVal dgvEdit As DataGridView)
        Dim LleaveTimeSet(19) As Double
        Dim sDateSetting As Date
        Dim fDateSetting As Date
        Dim tmpYear As Integer
        For Each Lv As DataGridViewRow In dgvEdit.Rows
            If Lv.Selected = True Then
                ReDim LleaveTimeSet(19)
                tmpYear = SetDate(0).Year
                sDateSetting = CDate(CStr(tmpYear) + "/01/01 00:00:00")
                fDateSetting = CDate(CStr(tmpYear) + "/12/31 23:59:59")

                For Each data_allemp As DataRow In DT_EmpTable.Rows
                    ' The employee is found by comparing the grid's Leave_Emp cell with Emp_Name.
                    If data_allemp("Emp_Name") = Lv.Cells("Leave_Emp").Value Then
                        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeLeaveLimit", "WHERE LV_Year=" + CStr(tmpYear) + " AND LV_EmpID =" + CStr(CInt(data_allemp("Emp_ID"))), DT_LeaveLimit, DT_LeaveLimitFlag)
                        If DT_LeaveLimitFlag = False Then
                            For i As Integer = 0 To 19
                                LleaveTimeSet(i) = DT_LeaveLimit.Rows(0)(i + 3)
                            Next

                            ' The record being edited is excluded with Leave_ID <>, so its old day
                            ' count is not added on top of the new one.
                            SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeLeave", "WHERE Leave_NameID=" + CStr(SetDbl(4)) + " AND Leave_ID <> " & Lv.Cells("Leave_ID").Value & " And Leave_EmpID=" & data_allemp("Emp_ID"), DT_EmpNowLeave, DT_EmpNowLeaveFlag)
                            Dim _checkNowLeaveCount As Double = 0
                            For Each _allLeave As DataRow In DT_EmpNowLeave.Rows
                                If _allLeave("Leave_DateStart") >= sDateSetting And _allLeave("Leave_DateStart") <= fDateSetting Then
                                    _checkNowLeaveCount = _checkNowLeaveCount + _allLeave("Leave_DayCount")
                                End If
                            Next

                            Dim _checkAllLeave As Double = _checkNowLeaveCount + SetDbl(0)
                            If _checkAllLeave <= LleaveTimeSet(SetDbl(4) - 3) Then
                                If SytaToDatabase.QueryEmpLeave.Update(CInt(Lv.Cells("Leave_ID").Value), SetDate, SetDbl) = False Then
                                    EditError = True
                                    ' The failure list uses the row's Leave_Name cell, not the
                                    ' employee name used in the add path.
                                    EditErrorUser &= Lv.Cells("Leave_Name").Value & " / "
                                End If
                            Else
                                MessageBox.Show(LangText("Can not leave work") + " : " & data_allemp("Emp_Name"), LangText("Warning"), MessageBoxButtons.OK)
                            End If
                        Else
                            MessageBox.Show(LangText("Can not leave work") + " : " & data_allemp("Emp_Name"), LangText("Warning"), MessageBoxButtons.OK)
                        End If
                    End If
                Next

                ' Exit Sub ends the method after the first selected row, so any further selected
                ' rows are left unchanged.
                Exit Sub
            End If
        Next
    End Sub

End Class
