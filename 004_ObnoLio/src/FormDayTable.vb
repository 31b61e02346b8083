''' <summary>
''' Day tables (ATT_DayTable): a name, up to eight time tables, the display colours and the auto
''' shift. Opened from the menu it edits them. With Var_DayDialogFlag set (FormSchedule,
''' FormScheduleTemplate, FormWorkTable) Select closes it with OK and leaves the chosen day in
''' Var_DayID and Var_DayName.
''' </summary>
Public Class FormDayTable

    Private DT_Day As DataTable = Nothing
    Private DT_DayFlag As Boolean
    ''' <summary>
    ''' Row i is item i of CLB_TimeTable.
    ''' </summary>
    Private DT_TimeTable As DataTable = Nothing
    Private DT_TimeTableFlag As Boolean
    ''' <summary>
    ''' 0 while a new day table is entered; otherwise the Day_ID shown, which Save, Delete and
    ''' Select act on.
    ''' </summary>
    Private NowDayID As Integer = 0
    ''' <summary>
    ''' Day_IDs of the auto shift, in the order of LB_Auto.
    ''' </summary>
    Private AutoDayID As New List(Of Integer)

    Private Sub FormDayTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_TimeTable", "ORDER BY TA1 ASC", DT_TimeTable, DT_TimeTableFlag)
        CLB_TimeTable.Items.Clear()
        For Each DR As DataRow In DT_TimeTable.Rows
            CLB_TimeTable.Items.Add(DR("TA_Name").ToString)
        Next

        TSB_Select.Visible = Var_DayDialogFlag
        ' Without privilege 96 day tables can only be viewed and picked.
        TSB_Add.Enabled = GetPrivilege(96)
        TSB_Save.Enabled = TSB_Add.Enabled
        TSB_Delete.Enabled = TSB_Add.Enabled

        TSB_Add.Text = LangText("Add")
        TSB_Save.Text = LangText("Save")
        TSB_Delete.Text = LangText("Delete")
        TSB_Select.Text = LangText("Select")
        Day_ID.HeaderText = LangText("Id")
        Day_Name.HeaderText = LangText("Name")
        Label1.Text = LangText("Name")
        Label2.Text = LangText("Time table")
        BtnForeColor.Text = LangText("Fore color")
        BtnBackColor.Text = LangText("Back color")
        ChkAuto.Text = LangText("Auto shift")
        BtnAutoAdd.Text = LangText("Add")
        BtnAutoDel.Text = LangText("Delete")
        Label3.Text = LangText("Minute")
        tsbl_txt.Text = LangText("Status :")
        tsbl_prefix.Text = LangText("Ready")
        Me.Text = LangText("Day table")

        RefreshDayTable()
    End Sub

    ''' <summary>
    ''' Reloads the list and selects the day table that was shown before, if it still exists.
    ''' </summary>
    Private Sub RefreshDayTable()
        Dim KeepID As Integer = NowDayID
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_DayTable", "ORDER BY Day_ID ASC", DT_Day, DT_DayFlag)
        dgvDay.Rows.Clear()
        For Each DR As DataRow In DT_Day.Rows
            dgvDay.Rows.Add(DR("Day_ID"), DR("Day_Name"))
        Next
        dgvDay.ClearSelection()
        NewDayTable()
        For Each row As DataGridViewRow In dgvDay.Rows
            If CInt(row.Cells("Day_ID").Value) = KeepID Then
                row.Selected = True
                ShowDayTable()
                Exit For
            End If
        Next
    End Sub

    Private Sub NewDayTable()
        NowDayID = 0
        TxtDayName.Text = ""
        For i As Integer = 0 To CLB_TimeTable.Items.Count - 1
            CLB_TimeTable.SetItemChecked(i, False)
        Next
        LblColor.ForeColor = Color.Black
        LblColor.BackColor = Color.White
        ChkAuto.Checked = False
        AutoDayID.Clear()
        NudMinute.Value = 0
        ShowAutoList()
    End Sub

    Private Sub ShowDayTable()
        NewDayTable()
        For Each row As DataGridViewRow In dgvDay.SelectedRows
            For Each DR As DataRow In DT_Day.Rows
                If CInt(DR("Day_ID")) = CInt(row.Cells("Day_ID").Value) Then
                    NowDayID = CInt(DR("Day_ID"))
                    TxtDayName.Text = DR("Day_Name").ToString
                    For n As Integer = 1 To 8
                        For i As Integer = 0 To DT_TimeTable.Rows.Count - 1
                            If CInt(DT_TimeTable.Rows(i)("TA_ID")) = Val(DR("Day_Time" & n).ToString) Then
                                CLB_TimeTable.SetItemChecked(i, True)
                            End If
                        Next
                    Next
                    ' Colours are stored as Win32 colour values, as ReturnDayName reads them.
                    LblColor.ForeColor = ColorTranslator.FromWin32(CInt(CDbl(DR("Day_ForeColor"))))
                    LblColor.BackColor = ColorTranslator.FromWin32(CInt(CDbl(DR("Day_BackColor"))))
                    ChkAuto.Checked = Val(DR("Day_Function").ToString) > 0
                    ' Day_AutoShift is "/3/5/7", the form that FormShiftTime splits.
                    For Each AutoID As String In DR("Day_AutoShift").ToString.Split("/")
                        If AutoID <> "" Then AutoDayID.Add(CInt(AutoID))
                    Next
                    NudMinute.Value = Val(DR("Day_MinuteShift").ToString)
                    Exit For
                End If
            Next
        Next
        ShowAutoList()
    End Sub

    Private Sub ShowAutoList()
        LB_Auto.Items.Clear()
        For Each AutoID As Integer In AutoDayID
            Dim AutoName As String = CStr(AutoID)
            For Each DR As DataRow In DT_Day.Rows
                If CInt(DR("Day_ID")) = AutoID Then AutoName = DR("Day_Name").ToString
            Next
            LB_Auto.Items.Add(AutoName)
        Next
    End Sub

    Private Sub dgvDay_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDay.SelectionChanged
        ShowDayTable()
    End Sub

    Private Sub TxtDayName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDayName.TextChanged
        LblColor.Text = TxtDayName.Text
    End Sub

    Private Sub TSB_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Add.Click
        dgvDay.ClearSelection()
        NewDayTable()
        tsbl_prefix.Text = LangText("Ready")
    End Sub

    Private Sub TSB_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Save.Click
        If Trim(TxtDayName.Text) = "" Then
            tsbl_prefix.Text = LangText("Please enter") & " " & LangText("Name")
            Exit Sub
        End If
        ' The schedule screens find a day table by its name, so a name is used once.
        For Each DR As DataRow In DT_Day.Rows
            If CStr(DR("Day_Name")) = TxtDayName.Text And CInt(DR("Day_ID")) <> NowDayID Then
                tsbl_prefix.Text = LangText("Items already")
                Exit Sub
            End If
        Next
        ' TimeTable(0) to (7) are Day_Time1 to Day_Time8, 0 for an unused slot; TimeTable(8) is
        ' Day_Function, above 0 for an auto shift.
        Dim TimeTable(8) As Integer
        Dim Slot As Integer = 0
        For i As Integer = 0 To CLB_TimeTable.Items.Count - 1
            If CLB_TimeTable.GetItemChecked(i) Then
                If Slot > 7 Then
                    tsbl_prefix.Text = LangText("Time table") & " : 8"
                    Exit Sub
                End If
                TimeTable(Slot) = CInt(DT_TimeTable.Rows(i)("TA_ID"))
                Slot += 1
            End If
        Next
        Dim AutoShift As String = ""
        For Each AutoID As Integer In AutoDayID
            AutoShift &= "/" & AutoID
        Next
        If ChkAuto.Checked Then
            If AutoDayID.Count = 0 Then
                tsbl_prefix.Text = LangText("Please select item.")
                Exit Sub
            End If
            TimeTable(8) = 1
        End If

        Dim IsNew As Boolean = (NowDayID = 0)
        Dim SaveOK As Boolean
        If IsNew Then
            SaveOK = SytaToDatabase.QueryATTDayTable.AddNew(TxtDayName.Text, TimeTable, LblColor.ForeColor, LblColor.BackColor, AutoShift, CInt(NudMinute.Value))
        Else
            SaveOK = SytaToDatabase.QueryATTDayTable.Update(NowDayID, TxtDayName.Text, TimeTable, LblColor.ForeColor, LblColor.BackColor, AutoShift, CInt(NudMinute.Value))
        End If
        If SaveOK Then
            SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Day table"), LangTextID(IIf(IsNew, "Add", "Edit")))
            RefreshDayTable()
            ' A new day table has the highest ID, so it is the last row of the list.
            If IsNew And dgvDay.Rows.Count > 0 Then
                dgvDay.Rows(dgvDay.Rows.Count - 1).Selected = True
                ShowDayTable()
            End If
            tsbl_prefix.Text = LangText("Save successfully")
        Else
            tsbl_prefix.Text = LangText("Save failed")
        End If
    End Sub

    Private Sub TSB_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Delete.Click
        If NowDayID = 0 Then Exit Sub
        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Warning"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            DeleteDayTable()
        End If
    End Sub

    Friend Sub DeleteDayTable()
        If SytaToDatabase.QueryATTDayTable.Delete(NowDayID) Then
            SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Day table"), LangTextID("Delete"))
            RefreshDayTable()
            tsbl_prefix.Text = LangText("Delete successfully")
        Else
            tsbl_prefix.Text = LangText("Delete failed")
        End If
    End Sub

    Private Sub TSB_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Select.Click, dgvDay.CellDoubleClick
        If Var_DayDialogFlag = False Or NowDayID = 0 Then Exit Sub
        Var_DayID = NowDayID
        Var_DayName = CStr(dgvDay.SelectedRows(0).Cells("Day_Name").Value)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub BtnForeColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnForeColor.Click
        ColorDialog1.Color = LblColor.ForeColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then LblColor.ForeColor = ColorDialog1.Color
    End Sub

    Private Sub BtnBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBackColor.Click
        ColorDialog1.Color = LblColor.BackColor
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then LblColor.BackColor = ColorDialog1.Color
    End Sub

    Private Sub BtnAutoAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAutoAdd.Click
        ' DialogAutoDayTable leaves out the IDs already in Var_DayAuto (slot 0 stays 0) and hands
        ' back the new picks from slot 1 on.
        ReDim Var_DayAuto(AutoDayID.Count)
        For i As Integer = 0 To AutoDayID.Count - 1
            Var_DayAuto(i + 1) = AutoDayID(i)
        Next
        If DialogAutoDayTable.ShowDialog() = Windows.Forms.DialogResult.OK Then
            AddAutoDays()
        End If
    End Sub

    ''' <summary>
    ''' Appends the picks DialogAutoDayTable left in Var_DayAuto.
    ''' </summary>
    Friend Sub AddAutoDays()
        For i As Integer = 1 To Var_DayAuto.Length - 1
            AutoDayID.Add(Var_DayAuto(i))
        Next
        ShowAutoList()
    End Sub

    Private Sub BtnAutoDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAutoDel.Click
        If LB_Auto.SelectedIndex >= 0 Then
            AutoDayID.RemoveAt(LB_Auto.SelectedIndex)
            ShowAutoList()
        End If
    End Sub

End Class
