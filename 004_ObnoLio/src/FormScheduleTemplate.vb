''' <summary>
''' Lists work schedules from ATT_WorkTable in ListViewWeek and, for the one picked, draws a
''' week-per-row calendar in DGVCalendar from its ATT_ScheduleTemplate rows, coloured by
''' ATT_DayTable entries and overlaid with ALL_Holiday dates. Selecting a schedule sets NowWorkID
''' and NowStyle, copies the row into Var_Grobal.DlgWorkTime slots 0–5 and redraws; every later
''' redraw, cell update, delete and TSB_Select reuse those two fields. Add and Edit open
''' DlgAddEditWorkTable with slot 6 naming the mode, then SaveItem writes the work row and inserts a
''' template row for each missing day in its date range. The context menu rewrites the stored day
''' code of the selected calendar cells and redraws. When Var_ScheduleDialogFlag is set, the form
''' runs as a picker that hands NowWorkID back through Var_ScheduleID.
''' </summary>
Public Class FormScheduleTemplate


    Dim selectItemNow As ListViewItem
    ''' <summary>
    ''' Query results, each passed to GetTable with its companion flag field below. DT_Day is read
    ''' once at load and backs ReturnDayName and ReturnDayID, DT_Work is re-read by every
    ''' refreshListView, and DT_SchDay and DT_Holiday are re-read on each calendar draw and again by
    ''' SaveItem.
    ''' </summary>
    Private DT_Holiday As DataTable = Nothing
    Private DT_Day As DataTable = Nothing
    Private DT_Work As DataTable = Nothing
    Private DT_SchDay As DataTable = Nothing
    Private DT_WorkFlag As Boolean
    Private DT_DayFlag As Boolean
    Private DT_SchDayFlag As Boolean
    Private DT_HolidayFlag As Boolean
    ''' <summary>
    ''' Receive the chosen day type's colours from ReturnDayName in CMT_WE02_Click before they are
    ''' applied to each edited cell.
    ''' </summary>
    Private NowForecolor As Color
    Private NowBackColor As Color
    ''' <summary>
    ''' Work_ID of the schedule in use, set by a list selection or from dialog slot 0 in SaveItem;
    ''' it stays 0 until one of those runs.
    ''' </summary>
    Private NowWorkID As Integer
    ''' <summary>
    ''' Work_style of the selected schedule; style 1 limits the calendar query to the picker range,
    ''' any other value loads every template row.
    ''' </summary>
    Private NowStyle As Integer
    ''' <summary>
    ''' "Add" or "Edit" while a dialog save is under way, otherwise empty;
    ''' ListViewWeek_SelectedIndexChanged does nothing while it is non-empty.
    ''' </summary>
    Private AddEditFlag As String
    ''' <summary>
    ''' True overlays holiday names and colours on the calendar; toggled by CMT_WE04_Click.
    ''' </summary>
    Private HolidayShowSelect As Boolean
    Private WorkTableFont As Font = New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

    Private Sub FormScheduleTemplate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim NumOfDayinMonth As Int32
        Dim NowYear As Integer
        Dim NowMonth As Integer
        Pg_AddDate.Visible = False
        ' Normal mode shows the editing toolbar and date pickers; dialog mode shows only the
        ' selection bar.
        If Var_Grobal.Var_ScheduleDialogFlag = False Then
            WorkBar.Visible = True
            DTP_FindStart.Visible = True
            DTP_FindStop.Visible = True
            SelectBar.Visible = False
        Else
            WorkBar.Visible = False
            DTP_FindStart.Visible = False
            DTP_FindStop.Visible = False
            SelectBar.Visible = True
        End If

        ' DT_Day must be loaded before any calendar draw, because ReturnDayName reads it for every
        ' cell.
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_DayTable", "", DT_Day, DT_DayFlag)

        ' refreshListView enables Add unconditionally, so the privilege block at the end of this
        ' method must run after it to take that back for users without privilege 99.
        refreshListView()

        NowYear = Now.Year
        NowMonth = Now.Month
        ' Gives the picker range the whole current month, e.g. in a 30-day month the stop picker
        ' gets day 30.
        NumOfDayinMonth = DateTime.DaysInMonth(NowYear, NowMonth)
        DTP_FindStart.LanguageType = Var_Grobal.Var_Language
        DTP_FindStart.CalendarFormat = Var_Grobal.Var_ShortDate
        DTP_FindStart.YearShow = Var_Grobal.Var_Year

        DTP_FindStop.LanguageType = Var_Grobal.Var_Language
        DTP_FindStop.CalendarFormat = Var_Grobal.Var_ShortDate
        DTP_FindStop.YearShow = Var_Grobal.Var_Year
        ' The pickers take strings, so the DateSerial results go through CStr and follow the
        ' current culture's format.
        DTP_FindStart.Value = CStr(DateSerial(NowYear, NowMonth, 1))
        DTP_FindStop.Value = CStr(DateSerial(NowYear, NowMonth, NumOfDayinMonth))

        CMT_WE04.Text = LangText("Do not show holidays")
        ' Holidays are shown from the start, matching the menu text that offers to hide them.
        HolidayShowSelect = True

        TSB_Add.Text = LangText("Add")
        TSB_Edit.Text = LangText("Edit")
        TSB_Delete.Text = LangText("Delete")
        btn_Summit.Text = LangText("Show schedule")


        StatusTopic.Text = LangText("Status :")
        StatusLabel.Text = LangText("Ready")


        Column1.HeaderText = LangText("Monday")
        Column2.HeaderText = LangText("Tuesday")
        Column3.HeaderText = LangText("Wendesday")
        Column4.HeaderText = LangText("Thursday")
        Column5.HeaderText = LangText("Friday")
        Column6.HeaderText = LangText("Saturday")
        Column7.HeaderText = LangText("Sunday")

        CMT_WE01.Text = LangText("Set day off")
        CMT_WE02.Text = LangText("Select work table")
        CMT_WE04.Text = LangText("Do not show holidays")

        tsbl_Firstdate.Text = LangText("From date")
        tsbl_Lastdate.Text = LangText("To date")

        Me.Text = LangText("Work schedule")

        ' Only privilege 99 may add, edit, delete or use the calendar context menu; the selection
        ' handler repeats this check when it re-enables buttons.
        If GetPrivilege(99) = True Then
            'admin
            TSB_Add.Enabled = True
            TSB_Edit.Enabled = True
            TSB_Delete.Enabled = True
            CMT_WeekEdit.Enabled = True
        Else
            'User
            TSB_Add.Enabled = False
            TSB_Edit.Enabled = False
            TSB_Delete.Enabled = False
            CMT_WeekEdit.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds the list from a fresh ATT_WorkTable read and leaves only Add enabled (plus refresh)
    ''' until a row is selected. Callers that need the newest work rows in DT_Work, such as
    ''' SaveItem, depend on this re-read.
    ''' </summary>
    Private Sub refreshListView()

        Dim item As ListViewItem

        ListViewWeek.Controls.Clear()
        ListViewWeek.Columns.Clear()
        ListViewWeek.Items.Clear()

        ListViewWeek.Columns.Add(LangText("Id"), 50, HorizontalAlignment.Center)
        ListViewWeek.Columns.Add("       " & LangText("Schedule name"), 150, HorizontalAlignment.Left)

        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_WorkTable", "", DT_Work, DT_WorkFlag)
        For Each RowData As DataRow In DT_Work.Rows
            ' The item text must stay the plain Work_ID, since the selection handler turns it back
            ' into NowWorkID with CInt.
            item = New ListViewItem(RowData("Work_ID").ToString, 0)
            item.SubItems.Add(RowData("Work_Name").ToString)
            ' Lets the selection handler colour the name sub-item separately from the id.
            item.UseItemStyleForSubItems = False
            ListViewWeek.Items.Add(item)
        Next

        ListViewWeek.Refresh()
        ButtonEnable(True, False, False, False, True)
    End Sub


    Private Sub ListViewWeek_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewWeek.SelectedIndexChanged
        Dim i, NumOfRows, j As Integer

        ' Skipped during add or edit so list rebuilds in that window do not change the selection
        ' state or redraw the calendar.
        If AddEditFlag = "" Then
            If ListViewWeek.Items.Count = 0 Then
                Exit Sub
            End If

            NumOfRows = ListViewWeek.Items.Count - 1
            ' Only the first selected item is handled; the Exit For below stops the scan after it.
            For i = 0 To NumOfRows
                If ListViewWeek.Items(i).Selected = True Then
                    NowWorkID = CInt(ListViewWeek.Items(i).Text)
                    ' Copies the matching work row into DlgWorkTime slots 0–5, which
                    ' TSB_Edit_Click relies on to prefill the dialog with the selected schedule.
                    For Each RowData As DataRow In DT_Work.Rows
                        If RowData("Work_ID") = NowWorkID Then
                            Var_Grobal.DlgWorkTime(0) = CStr(NowWorkID)
                            Var_Grobal.DlgWorkTime(1) = CStr(RowData("Work_Name"))
                            Var_Grobal.DlgWorkTime(2) = CStr(RowData("Work_style"))
                            Var_Grobal.DlgWorkTime(3) = CStr(RowData("Work_DayID"))
                            Var_Grobal.DlgWorkTime(4) = CStr(RowData("Work_DateBegin"))
                            Var_Grobal.DlgWorkTime(5) = CStr(RowData("Work_DateEnd"))

                            NowStyle = CInt(RowData("Work_style"))
                            StatusTopic.Text = LangText("Type") & " : "
                            StatusLabel.Text = LangText("Name") & " = " & (RowData("Work_Name"))
                            StatusLabel.Text = StatusLabel.Text & LangText("Date start") & " = " & (RowData("Work_DateBegin"))
                            StatusLabel.Text = StatusLabel.Text & LangText("Date stop") & " = " & (RowData("Work_DateEnd"))

                            ' Add, Edit and Delete follow privilege 99 once a row is picked; the
                            ' last two arguments do not change Add, Edit or Delete.
                            ButtonEnable(GetPrivilege(99), GetPrivilege(99), GetPrivilege(99), False, True)
                        End If
                    Next
                    ' Highlighting is drawn by hand: all rows are reset to black on white, then
                    ' the chosen row gets white on blue.
                    For j = 0 To ListViewWeek.Items.Count - 1
                        ListViewWeek.Items(j).BackColor = Color.White
                        ListViewWeek.Items(j).ForeColor = Color.Black
                        ListViewWeek.Items(j).SubItems(1).BackColor = Color.White
                        ListViewWeek.Items(j).SubItems(1).ForeColor = Color.Black
                    Next
                    ListViewWeek.Items(i).BackColor = Color.Blue
                    ListViewWeek.Items(i).ForeColor = Color.White
                    ListViewWeek.Items(i).SubItems(1).BackColor = Color.Blue
                    ListViewWeek.Items(i).SubItems(1).ForeColor = Color.White
                    CreateItemDGVCalendar(NowWorkID, NowStyle)
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clears the grid, loads the schedule's template rows and the holidays whose begin date falls
    ''' in the picker range, then writes one cell per template row. Column 0 holds the week number
    ''' and columns 1–7 hold Monday to Sunday, and a new grid row starts at each Monday.
    ''' </summary>
    Private Sub CreateItemDGVCalendar(ByVal workID As Integer, ByVal WorkStyle As Integer)
        Dim ForeColor, BackColor As Color
        Dim sqlWhere, holidayWhere As String
        Dim Layout() As String
        Dim FirstDate, LastDate As DateTime
        Dim NumOfRow As Integer

        DGVCalendar.Rows.Clear()

        FirstDate = CDate(DTP_FindStart.Value)
        LastDate = CDate(DTP_FindStop.Value)

        sqlWhere = "WHERE Schedule_WorkID =" & workID
        ' Only style 1 is filtered by the picker range; other styles show all template rows
        ' whatever the pickers say.
        If WorkStyle = 1 Then
            ' Dates are written as yyyy/MM/dd with Var_ComCultureInfo and wrapped in the SQL
            ' text's Cdate call, so the query text does not depend on the user's culture.
            sqlWhere = sqlWhere & " And Schedule_Date Between Cdate('" & FirstDate.ToString("yyyy/MM/dd", Var_Grobal.Var_ComCultureInfo) & "')"
            sqlWhere = sqlWhere & " And Cdate('" & LastDate.ToString("yyyy/MM/dd", Var_Grobal.Var_ComCultureInfo) & "') ORDER BY Schedule_Date ASC"
        Else
            sqlWhere = sqlWhere & " ORDER BY Schedule_Date ASC"
        End If
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_ScheduleTemplate", sqlWhere, DT_SchDay, DT_SchDayFlag)

        ' Holidays are matched only on Holiday_DateBegin, so only the begin date of a holiday can
        ' recolour a cell.
        holidayWhere = "WHERE Holiday_DateBegin BETWEEN Cdate('" & FirstDate.ToString("yyyy/MM/dd", Var_Grobal.Var_ComCultureInfo) & "') "
        holidayWhere = holidayWhere & "And Cdate('" & LastDate.ToString("yyyy/MM/dd", Var_Grobal.Var_ComCultureInfo) & "') ORDER BY Holiday_DateBegin ASC"
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Holiday", holidayWhere, DT_Holiday, DT_HolidayFlag)

        ReDim Layout(7)
        Layout(0) = "U0"
        Dim RowData As DataRow = Nothing
        Dim RowHo As DataRow
        Dim DTVar As Date
        Dim HoDate As Date
        Dim WeekDayNum As Integer
        Dim TypeDay As String
        Dim LayoutDaySelected As Integer
        Dim LayoutDayStr As String
        Dim cellValue As String
        Dim DateText As String
        Dim middleOfcellValue As String
        Dim DayName As String

        ' With no template rows the grid stays empty after the Clear above, and holidays are not
        ' drawn either.
        If (DT_SchDay.Rows.Count = 0) Then
            Exit Sub
        End If

        For i = 0 To DT_SchDay.Rows.Count - 1
            RowData = DT_SchDay.Rows(i)
            DTVar = CDate(RowData("Schedule_Date"))
            LayoutDayStr = CStr(RowData("Schedule_DayIDStr"))
            ' With Monday as first day, Weekday returns 1 for Monday through 7 for Sunday, which
            ' is exactly the grid column; a Wednesday gives 3 and lands in column 3.
            WeekDayNum = Weekday(DTVar, FirstDayOfWeek.Monday)
            ' The first record always opens a row even when it is not a Monday, so a schedule that
            ' starts midweek leaves the earlier columns of its first row empty.
            If i = 0 Then
                NumOfRow = 0
                Me.DGVCalendar.Rows.Add()
                DGVCalendar(0, DGVCalendar.Rows.Count - 1).Value = System.Globalization.CultureInfo.CurrentCulture.Calendar.GetWeekOfYear(DTVar, System.Globalization.CalendarWeekRule.FirstDay, DayOfWeek.Monday)
            End If

            ' Schedule_DayIDStr is a one-letter type followed by a Day_ID, as built by ReturnDayID
            ' and SaveItem; "W12" gives TypeDay "W" and LayoutDaySelected 12.
            TypeDay = Mid(LayoutDayStr, 1, 1)
            LayoutDaySelected = CInt(Mid(LayoutDayStr, 2, LayoutDayStr.Length - 1))

            ' The date occupies the first ten characters of the cell text; the context-menu
            ' handlers cut it back out with Mid(strText, 1, 10) and parse it with the same
            ' pattern.
            DateText = DTVar.ToString("dd/MM/yyyy")
            ' The "> " marker ends the fixed prefix, and the context-menu handlers find the day
            ' name right after it.
            middleOfcellValue = vbCrLf & "---------------" & vbCrLf & "> "
            ' ReturnDayName also sets ForeColor and BackColor by reference; an id missing from
            ' DT_Day yields an empty name and the UnDefine colours.
            DayName = ReturnDayName(LayoutDaySelected, ForeColor, BackColor)
            cellValue = DateText & middleOfcellValue & DayName

            If HolidayShowSelect = True Then
                For Each RowHo In DT_Holiday.Rows
                    HoDate = CDate(RowHo("Holiday_DateBegin"))
                    ' The holiday date goes through a dd/MM/yyyy string to drop its time of day
                    ' before it is compared with the schedule date.
                    If DTVar = CDate(HoDate.ToString("dd/MM/yyyy")) Then
                        ' Replacing TypeDay makes a holiday override a day-off code in the colour
                        ' choice below.
                        TypeDay = "Holiday"
                        DayName = CStr(RowHo("Holiday_Name"))
                        cellValue = DateText & middleOfcellValue & DayName
                        Exit For
                    End If
                Next
            End If

            ' A Monday opens a new grid row, except for the first record whose row was added
            ' above, and stamps its week number.
            If WeekDayNum = 1 Then
                If i <> 0 Then
                    Me.DGVCalendar.Rows.Add()
                    NumOfRow = DGVCalendar.Rows.Count - 1
                End If
                DGVCalendar(0, NumOfRow).Value = System.Globalization.CultureInfo.CurrentCulture.Calendar.GetWeekOfYear(DTVar, System.Globalization.CalendarWeekRule.FirstDay, DayOfWeek.Monday)
            End If
            DGVCalendar.Item(WeekDayNum, NumOfRow).Value = cellValue
            ' "H" codes use the configured day-off colours, holidays their own configured colours,
            ' and any other code the colours of its day type.
            If TypeDay = "H" Then
                DGVCalendar.Item(WeekDayNum, NumOfRow).Style.ForeColor = ForeColorConFig_DayOff
                DGVCalendar.Item(WeekDayNum, NumOfRow).Style.BackColor = BackColorConFig_DayOff
            ElseIf TypeDay = "Holiday" Then
                DGVCalendar.Item(WeekDayNum, NumOfRow).Style.ForeColor = ForeColorConFig_Holiday
                DGVCalendar.Item(WeekDayNum, NumOfRow).Style.BackColor = BackColorConFig_Holiday
            Else
                DGVCalendar.Item(WeekDayNum, NumOfRow).Style.ForeColor = ForeColor
                DGVCalendar.Item(WeekDayNum, NumOfRow).Style.BackColor = BackColor
            End If

        Next

    End Sub

    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Add.Click
        AddEditFlag = "Add"
        StatusTopic.Text = LangText("Status :")
        StatusLabel.Text = LangText("Add") & " " & LangText("Work schedule")

        ' Slot 6 tells DlgAddEditWorkTable which mode it runs in; on OK, SaveItem reads the values
        ' the dialog left in slots 0–5.
        Var_Grobal.DlgWorkTime(6) = "Add"
        If My.Forms.DlgAddEditWorkTable.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SaveItem()
        Else
            ' Cancelling clears the flag and reloads the list so selection handling resumes.
            AddEditFlag = ""
            refreshListView()
        End If



    End Sub

    Private Sub TSB_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Edit.Click
        AddEditFlag = "Edit"
        StatusTopic.Text = LangText("Status :")
        StatusLabel.Text = LangText("Edit") & " " & LangText("Work schedule")


        ' Relies on slots 0–5 already holding the selected schedule, which
        ' ListViewWeek_SelectedIndexChanged fills.
        Var_Grobal.DlgWorkTime(6) = "Edit"
        If My.Forms.DlgAddEditWorkTable.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SaveItem()
        Else
            AddEditFlag = ""
            refreshListView()
        End If

    End Sub

    ''' <summary>
    ''' Writes the work row from the dialog values, reloads the list, finds that row again in
    ''' DT_Work and then inserts a "W" template row for each day between its begin and end dates
    ''' that has none yet. Existing template rows, including edited day codes, are left as they are.
    ''' </summary>
    Private Sub SaveItem()
        Dim ResultFlag As Boolean = True
        Dim DateStart, DateEnd As Date
        Dim DayTableID As Integer
        Dim WorkName As String
        Dim style As Integer
        Dim WorkID As Integer
        Dim DateBegin, DateFinish As Date
        Dim DtVar As Date
        Dim AddFlag As Boolean
        ' Captured before AddEditFlag is cleared further down, because the search over DT_Work
        ' still needs the mode.
        Dim EditMode As Boolean = (AddEditFlag = "Edit")
        ' The progress bar is shown and painted before the database work starts.
        Pg_AddDate.Visible = True
        Me.Refresh()

        NowWorkID = CInt(Var_Grobal.DlgWorkTime(0))
        WorkName = Var_Grobal.DlgWorkTime(1)
        style = CInt(Var_Grobal.DlgWorkTime(2))
        DayTableID = CInt(Var_Grobal.DlgWorkTime(3))
        DateStart = CDate(Var_Grobal.DlgWorkTime(4))
        DateEnd = CDate(Var_Grobal.DlgWorkTime(5))

        If AddEditFlag = "Add" Then
            ' Style 1 stores the dialog's dates; any other style stores a fixed seven-day range,
            ' so the loop below creates seven template rows for it. Dates go through a dd/MM/yyyy
            ' string to drop their time part.
            If style = 1 Then
                If SytaToDatabase.QueryATTWorkTable.AddNew(WorkName, CDate(DateStart.ToString("dd/MM/yyyy")), CDate(DateEnd.ToString("dd/MM/yyyy")), style, DayTableID) = False Then
                    ResultFlag = False
                End If
            Else
                If SytaToDatabase.QueryATTWorkTable.AddNew(WorkName, CDate("2010/01/04"), CDate("2010/01/10"), style, DayTableID) = False Then
                    ResultFlag = False
                End If
            End If
        ElseIf AddEditFlag = "Edit" Then
            If SytaToDatabase.QueryATTWorkTable.Update(NowWorkID, WorkName, CDate(DateStart.ToString("dd/MM/yyyy")), CDate(DateEnd.ToString("dd/MM/yyyy")), style, DayTableID) = False Then
                ResultFlag = False
            End If
        End If
        ' On a failed write nothing is added to ATT_ScheduleTemplate and the form goes back to its
        ' ready state.
        If ResultFlag = False Then
            MessageBox.Show(LangText("Save failed"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            AddEditFlag = ""
            refreshListView()
            StatusTopic.Text = LangText("Status :")
            StatusLabel.Text = LangText("Ready")
            Pg_AddDate.Visible = False
            Exit Sub
        Else
            SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_Grobal.Var_NowAdmin, LangTextID("Work Schedule"), CStr(LangTextID("Save")))
            MessageBox.Show(LangText("Save successfully"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        AddEditFlag = ""
        ' This reload must come before the search below, so that a newly added work row is present
        ' in DT_Work.
        refreshListView()

        MessageBox.Show(LangText("Start monitoring scope of work schedules on the new record."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Me.Cursor = Cursors.WaitCursor
        For Each RowDataWork As DataRow In DT_Work.Rows

            ' An edited record is found by its id. A new record is found by name, and the highest
            ' Work_ID with that name wins.
            If (EditMode AndAlso CInt(RowDataWork("Work_ID")) = NowWorkID) OrElse (Not EditMode AndAlso RowDataWork("Work_Name") = WorkName AndAlso CInt(RowDataWork("Work_ID")) > WorkID) Then
                WorkID = CInt(RowDataWork("Work_id"))
                DateBegin = CDate(RowDataWork("Work_DateBegin"))
                DateFinish = CDate(RowDataWork("Work_DateEnd"))
                If EditMode Then Exit For
            End If
        Next
        ' Loads the template rows already stored for the found WorkID so that only missing dates
        ' are inserted; if no work row matched, WorkID stays 0.
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_ScheduleTemplate", "WHERE Schedule_WorkID =" & WorkID & " ORDER BY Schedule_Date ASC", DT_SchDay, DT_SchDayFlag)
        AddFlag = False
        ' One step per day, both ends included; begin and finish three days apart give a Maximum
        ' of 4.
        Pg_AddDate.Maximum = CInt(DateDiff(DateInterval.Day, DateBegin, DateFinish) + 1)
        Pg_AddDate.Value = 0
        ' The body runs once before the end check, so the begin date is always processed. Each
        ' date is looked up in DT_Schday by a linear scan, and the first failed insert stops the
        ' loop.
        Do
            DtVar = DateBegin
            AddFlag = False
            For Each RowData As DataRow In DT_SchDay.Rows
                If DtVar = CDate(RowData("Schedule_Date")) Then
                    AddFlag = True
                    Exit For
                End If
            Next
            If AddFlag = False Then
                If SytaToDatabase.QueryATTScheduleTemplate.AddNew(WorkID, CDate(DtVar.ToString("dd/MM/yyyy")), "W" & DayTableID) = False Then
                    MessageBox.Show(LangText("An error, please review the records again."), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Do
                End If

            End If
            ' Moves to the day after the one just handled; the loop ends once that passes
            ' DateFinish.
            DateBegin = DateAdd(DateInterval.Day, 1, DtVar)
            Pg_AddDate.Value += 1
            If DateBegin > DateFinish Then
                MessageBox.Show(LangText("Audit completed."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Do
            End If
        Loop

        StatusTopic.Text = LangText("Status :")
        StatusLabel.Text = LangText("Ready")
        WorkID = 0
        Pg_AddDate.Visible = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Delete.Click
        ' Deletes the schedule in NowWorkID, which is the last one selected or saved.
        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Warning"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' A NowWorkID of 16 is never deleted; the user gets the same failure message as a
            ' failed delete.
            If Not NowWorkID = 16 Then
                If SytaToDatabase.QueryATTWorkTable.Delete(NowWorkID) = False Then
                    MessageBox.Show(LangText("Delete failed"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show(LangText("Delete successfully"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                AddEditFlag = ""
                refreshListView()
            Else
                MessageBox.Show(LangText("Delete failed"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Maps its first three arguments onto the Add, Edit and Delete toolbar buttons.
    ''' </summary>
    Private Sub ButtonEnable(ByVal btnAdd As Boolean, ByVal btnEdit As Boolean, _
                             ByVal btnDel As Boolean, ByVal btnSave As Boolean, _
                             ByVal BtnRefresh As Boolean)

        TSB_Add.Enabled = btnAdd
        TSB_Edit.Enabled = btnEdit
        TSB_Delete.Enabled = btnDel

    End Sub

    ''' <summary>
    ''' Marks each selected, non-empty calendar cell as a day off by storing "H" plus the Day_ID
    ''' whose name the cell shows, then redraws from the database.
    ''' </summary>
    Private Sub CMT_WE01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMT_WE01.Click
        Dim NumOfRow As Integer
        Dim strText As String
        Dim pos, leng As Integer
        Dim DateDay, middleOfcellValue, DayName As String


        Me.Cursor = Cursors.WaitCursor
        NumOfRow = DGVCalendar.Rows.Count

        For i = 0 To NumOfRow - 1
            For j = 1 To 7
                ' An empty cell's Value is Nothing, which VB compares equal to "", so blank cells
                ' are skipped.
                If DGVCalendar.Item(j, i).Selected And DGVCalendar.Item(j, i).Value <> "" Then
                    strText = CStr(DGVCalendar.Item(j, i).Value)
                    ' IndexOf is zero-based and Mid one-based, so +1 converts and +2 skips "> ";
                    ' with the fixed 29-character prefix the marker sits at index 29 and pos is
                    ' 32, the name's first character.
                    pos = strText.IndexOf("> ") + 3
                    leng = strText.Length - pos + 1
                    DateDay = Mid(strText, 1, 10)
                    middleOfcellValue = vbCrLf & "---------------" & vbCrLf & "> "
                    DayName = Mid(strText, pos, leng)
                    ' The date is parsed with the pattern and culture that wrote it. A cell
                    ' showing a holiday name, or any name not in DT_Day, maps to "U0".
                    If Not SytaToDatabase.QueryATTScheduleTemplate.Update(NowWorkID, Date.ParseExact(DateDay, "dd/MM/yyyy", System.Globalization.CultureInfo.CurrentCulture), ReturnDayID(DayName, True)) Then
                        MessageBox.Show(LangText("Some information is incorrect, please try again."), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' After a failed update the calendar is redrawn from the database; cells
                        ' updated before the failure keep their new codes.
                        CreateItemDGVCalendar(NowWorkID, NowStyle)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            Next
        Next

        MessageBox.Show(LangText("Done successfully."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        CreateItemDGVCalendar(NowWorkID, NowStyle)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Lets the user pick a day type in FormDayTable and applies it to every selected, non-empty
    ''' calendar cell as a "W" code. The cells are recoloured at once and the database is updated
    ''' cell by cell.
    ''' </summary>
    Private Sub CMT_WE02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMT_WE02.Click
        Dim NumOfRow As Integer
        Dim strText As String
        Dim pos, leng As Integer
        Dim DateDay, middleOfcellValue, DayName As String

        ' Var_DayDialogFlag is set while FormDayTable is open and cleared on every way out of this
        ' method.
        Var_Grobal.Var_DayDialogFlag = True
        Dim ShowFormDayTable As New FormDayTable()
        If ShowFormDayTable.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Refresh()
            Me.Cursor = Cursors.WaitCursor
            NumOfRow = DGVCalendar.Rows.Count

            For i = 0 To NumOfRow - 1
                For j = 1 To 7
                    If DGVCalendar.Item(j, i).Selected And DGVCalendar.Item(j, i).Value <> "" Then
                        strText = CStr(DGVCalendar.Item(j, i).Value)
                        pos = strText.IndexOf("> ") + 3
                        leng = strText.Length - pos + 1
                        DateDay = Mid(strText, 1, 10)
                        middleOfcellValue = vbCrLf & "---------------" & vbCrLf & "> "
                        DayName = Mid(strText, pos, leng)

                        ' The name parsed from the cell is replaced by the name of the day chosen
                        ' in FormDayTable (Var_Grobal.Var_DayID).
                        DayName = ReturnDayName(Var_Grobal.Var_DayID, NowForecolor, NowBackColor)
                        DGVCalendar.Item(j, i).Value = DateDay & middleOfcellValue & DayName
                        DGVCalendar.Item(j, i).Style.ForeColor = NowForecolor
                        DGVCalendar.Item(j, i).Style.BackColor = NowBackColor
                        ' ReturnDayID looks the name up again, so if two day types share a name
                        ' the first one in DT_Day is stored.
                        If Not SytaToDatabase.QueryATTScheduleTemplate.Update(NowWorkID, CDate(DateDay), ReturnDayID(DayName, False)) Then
                            Var_Grobal.Var_DayDialogFlag = False
                            MessageBox.Show(LangText("Some information is incorrect, please try again."), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            CreateItemDGVCalendar(NowWorkID, NowStyle)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If
                Next
            Next
            MessageBox.Show(LangText("Done successfully."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Reached after both OK and cancel; the redraw replaces the optimistic cell edits with
        ' what the database holds.
        Var_Grobal.Var_DayDialogFlag = False
        CreateItemDGVCalendar(NowWorkID, NowStyle)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub DGVCalendar_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DGVCalendar.MouseClick
        ' The menu opens at the pointer without changing the selection, so it acts on the cells
        ' selected before the right-click.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CMT_WeekEdit.Show(DGVCalendar, e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' Returns the Day_Name for DayID and sets both colours by reference, using the first matching
    ''' DT_Day row. With no match the name is empty and the UnDefine colours are returned.
    ''' </summary>
    Private Function ReturnDayName(ByVal DayID As Integer, ByRef DayForeColor As Color, ByRef DayBackColor As Color) As String
        ReturnDayName = ""
        DayForeColor = ForeColorConFig_UnDefine
        DayBackColor = BackColorConFig_UnDefine
        For Each RowData As DataRow In DT_Day.Rows
            If DayID = RowData("Day_ID") Then
                ReturnDayName = CStr(RowData("Day_Name"))
                ' Colours are stored as numbers and read as Win32 COLORREF values, which hold red
                ' in the low byte.
                DayForeColor = ColorTranslator.FromWin32(CInt(CDbl(RowData("Day_ForeColor"))))
                DayBackColor = ColorTranslator.FromWin32(CInt(CDbl(RowData("Day_BackColor"))))
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Builds a stored day code from a day name: "H" or "W" plus the first matching Day_ID, or "U0"
    ''' when no Day_Name matches.
    ''' </summary>
    Private Function ReturnDayID(ByVal DayName As String, ByVal DayOffFlag As Boolean) As String
        ReturnDayID = "U0"
        For Each RowData As DataRow In DT_Day.Rows
            If DayName = RowData("Day_Name") Then
                If DayOffFlag = True Then
                    ReturnDayID = "H" & RowData("Day_ID")
                Else
                    ReturnDayID = "W" & RowData("Day_ID")
                End If
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' The menu text doubles as the toggle state. Load leaves it as "Do not show holidays", so the
    ''' first click takes the Else branch and hides holidays.
    ''' </summary>
    Private Sub CMT_WE04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMT_WE04.Click
        ' Both branches redraw, which re-queries the template and holiday rows as well.
        If CMT_WE04.Text = LangText("Show holidays") Then
            CMT_WE04.Text = LangText("Do not show holidays")
            HolidayShowSelect = True
            CreateItemDGVCalendar(NowWorkID, NowStyle)
        Else
            CMT_WE04.Text = LangText("Show holidays")
            HolidayShowSelect = False
            CreateItemDGVCalendar(NowWorkID, NowStyle)
        End If
    End Sub


    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Summit.Click
        ' Equal dates are accepted; a reversed range resets both pickers to today without
        ' redrawing.
        If CDate(DTP_FindStart.Value) > CDate(DTP_FindStop.Value) Then
            MessageBox.Show(LangText("Start date must be less than end date, please try again."), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            DTP_FindStart.Value = Today.ToString("dd/MM/yyyy")
            DTP_FindStop.Value = Today.ToString("dd/MM/yyyy")
        Else
            CreateItemDGVCalendar(NowWorkID, NowStyle)
        End If
    End Sub

    Private Sub TSB_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_Select.Click
        ' Hands back the last selected or saved schedule id, or 0 if neither has happened since
        ' the form opened.
        Var_Grobal.Var_ScheduleID = NowWorkID
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
End Class
