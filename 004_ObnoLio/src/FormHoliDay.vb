''' <summary>
''' Holidays (ALL_Holiday) of the year in Var_Holiday_NowYear. Add and Edit go through
''' DialogAddEditHoliday, which reads Var_Holiday_Status and Var_Holiday_ID and moves
''' Var_Holiday_NowYear to the year of the holiday it saved. The year button picks another year
''' through DialogCalendar.
''' </summary>
Public Class FormHoliDay

    ''' <summary>
    ''' Each refresh reloads ALL_Holiday in full, with no year filter in the query, so this table
    ''' holds holidays of every year and the filter is applied row by row in RefreshHoliday.
    ''' </summary>
    Private DT_Holiday As DataTable = Nothing
    Private DT_HolidayFlag As Boolean

    Private Sub FormHoliDay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Zero means no year has been chosen yet. Because the variable lives outside this form and
        ' the dialogs change it, reopening the form shows the year last viewed or saved.
        If Var_Holiday_NowYear = 0 Then Var_Holiday_NowYear = Today.Year
        ' Without privilege 77 holidays can only be viewed.
        TSB_Add.Enabled = GetPrivilege(77)
        ' Edit and Delete follow the same privilege as Add.
        TSB_Edit.Enabled = TSB_Add.Enabled
        TSB_Delete.Enabled = TSB_Add.Enabled

        TSB_Add.Text = LangText("Add")
        TSB_Edit.Text = LangText("Edit")
        TSB_Delete.Text = LangText("Delete")
        Holiday_ID.HeaderText = LangText("Id")
        Holiday_Name.HeaderText = LangText("Holiday name")
        Holiday_Date.HeaderText = LangText("Date")
        Holiday_Time.HeaderText = LangText("Time")
        tsbl_txt.Text = LangText("Status :")
        tsbl_prefix.Text = LangText("Ready")
        Me.Text = LangText("Holiday")

        RefreshHoliday()
    End Sub

    Friend Sub RefreshHoliday()
        TSB_Year.Text = LangText("Year") & " " & Var_Holiday_NowYear
        ' Ordering by start date keeps the grid chronological within the year shown.
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Holiday", "ORDER BY Holiday_DateBegin ASC", DT_Holiday, DT_HolidayFlag)
        dgvHoliday.Rows.Clear()
        For Each DR As DataRow In DT_Holiday.Rows
            Dim Hdate1 As Date = CDate(DR("Holiday_DateBegin"))
            Dim Hdate2 As Date = CDate(DR("Holiday_DateEnd"))
            ' Only the start date's year is tested. A holiday that starts on the last day of one
            ' year and ends the next day is listed only under the first year.
            If Hdate1.Year = Var_Holiday_NowYear Then
                ' The Date column shows only the start day, and the Time column joins the start
                ' and end clock times. For example, a holiday from 08:00 on one day to 17:00 two
                ' days later shows the first day's date and "08:00 - 17:00".
                dgvHoliday.Rows.Add(DR("Holiday_ID"), DR("Holiday_Name"), Hdate1.ToString("dd/MM/yyyy"), Hdate1.ToString("HH:mm") & " - " & Hdate2.ToString("HH:mm"))
            End If
        Next
        dgvHoliday.ClearSelection()
        ' The ID is reset after the rows are rebuilt, so Edit and Delete do nothing until a row is
        ' picked again. No stale ID can point at a deleted row.
        Var_Holiday_ID = 0
    End Sub

    ''' <summary>
    ''' The selected row's ID is the one Edit and Delete act on.
    ''' </summary>
    Private Sub dgvHoliday_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvHoliday.SelectionChanged
        Var_Holiday_ID = 0
        For Each row As DataGridViewRow In dgvHoliday.SelectedRows
            ' When several rows are selected, the ID of the last row in SelectedRows order is
            ' kept.
            Var_Holiday_ID = CInt(row.Cells("Holiday_ID").Value)
        Next
    End Sub

    Private Sub TSB_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Add.Click
        Var_Holiday_Status = "Add"
        ShowHolidayDialog()
    End Sub

    ''' <summary>
    ''' A double-click also lands here, so the Enabled test stops users without privilege 77 from
    ''' editing by double-clicking.
    ''' </summary>
    Private Sub TSB_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Edit.Click, dgvHoliday.CellDoubleClick
        If Var_Holiday_ID = 0 Or TSB_Edit.Enabled = False Then Exit Sub
        Var_Holiday_Status = "Edit"
        ShowHolidayDialog()
    End Sub

    Private Sub ShowHolidayDialog()
        ' OK reloads the grid and Abort reports failure. Any other result, such as Cancel, leaves
        ' the grid and status text as they were.
        Select Case DialogAddEditHoliday.ShowDialog()
            Case Windows.Forms.DialogResult.OK
                ' The reload also picks up the year the dialog may have moved Var_Holiday_NowYear
                ' to.
                RefreshHoliday()
                tsbl_prefix.Text = LangText("Save successfully")
            Case Windows.Forms.DialogResult.Abort
                tsbl_prefix.Text = LangText("Save failed")
        End Select
    End Sub

    Private Sub TSB_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Delete.Click
        If Var_Holiday_ID = 0 Then Exit Sub
        ' MessageBoxDefaultButton.Button2 makes No the default, so pressing Enter does not delete.
        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Warning"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            DeleteHoliday()
        End If
    End Sub

    Friend Sub DeleteHoliday()
        ' Only the single ID set by SelectionChanged is deleted.
        If SytaToDatabase.QueryAllHoliday.DeleteHoliday(Var_Holiday_ID) Then
            ' The log entry is written only when the delete succeeds.
            SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Holiday"), CStr(LangTextID("Delete")))
            RefreshHoliday()
            tsbl_prefix.Text = LangText("Delete successfully")
        Else
            tsbl_prefix.Text = LangText("Delete failed")
        End If
    End Sub

    Private Sub TSB_Year_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Year.Click
        ' DialogCalendar opens on Calendar_Showdate at Calendar_x, Calendar_y and closes as soon as
        ' a date is picked; the year of that date is shown.
        Dim CalendarPoint As Point = TSBar.PointToScreen(New Point(TSB_Year.Bounds.Left, TSB_Year.Bounds.Bottom))
        Calendar_x = CalendarPoint.X
        Calendar_y = CalendarPoint.Y
        ' The calendar opens on 1 January of the year currently shown.
        Calendar_Showdate = DateSerial(Var_Holiday_NowYear, 1, 1)
        DialogCalendar.ShowDialog()
        ' The year is read after the dialog closes. RefreshHoliday then rebuilds the grid and
        ' clears the selection.
        Var_Holiday_NowYear = DialogCalendar.MonthCalendar1.SelectionStart.Year
        RefreshHoliday()
    End Sub

End Class
