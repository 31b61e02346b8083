''' <summary>
''' Month view of the employees' schedules: one row per employee, one column per day. A day shows
''' the day table that the employee's fixed work table gives it (ALL_EmployeeWorkTableFix,
''' ATT_WorkTable, ATT_ScheduleTemplate), replaced by the employee's own day
''' (ALL_EmployeeWorkTableVar) and then by a holiday, as FormSchedule's calendar shows them.
''' </summary>
Public Class FormMonthSchedule

    Private DT_Emp As DataTable = Nothing
    Private DT_EmpWorkFix As DataTable = Nothing
    Private DT_Work As DataTable = Nothing
    Private DT_SchDay As DataTable = Nothing
    Private DT_EmpWorkVar As DataTable = Nothing
    Private DT_Day As DataTable = Nothing
    Private DT_Holiday As DataTable = Nothing
    Private DT_Flag As Boolean

    Private Sub FormMonthSchedule_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = LangText("Monthly")
        BtnFind.Text = LangText("Search")
        Emp_SN.HeaderText = LangText("User SN")
        Emp_Name.HeaderText = LangText("Name")
        Me.Text = LangText("Work schedule")
        DTP_Month.Value = DateSerial(Today.Year, Today.Month, 1)
        RefreshMonth()
    End Sub

    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        RefreshMonth()
    End Sub

    Friend Sub RefreshMonth()
        Me.Cursor = Cursors.WaitCursor
        Dim FirstDay As Date = DateSerial(DTP_Month.Value.Year, DTP_Month.Value.Month, 1)
        Dim DayCount As Integer = Date.DaysInMonth(FirstDay.Year, FirstDay.Month)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Employee", "ORDER BY Emp_SN ASC", DT_Emp, DT_Flag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeWorkTableFix", "ORDER BY EmpWork_EmpID ASC", DT_EmpWorkFix, DT_Flag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_WorkTable", "", DT_Work, DT_Flag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_ScheduleTemplate", "ORDER BY Schedule_Date ASC", DT_SchDay, DT_Flag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeWorkTableVar", "ORDER BY EmpWork_Date ASC", DT_EmpWorkVar, DT_Flag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_DayTable", "", DT_Day, DT_Flag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_Holiday", "ORDER BY Holiday_DateBegin ASC", DT_Holiday, DT_Flag)

        dgvMonth.Rows.Clear()
        While dgvMonth.Columns.Count > 2
            dgvMonth.Columns.RemoveAt(2)
        End While
        For d As Integer = 1 To DayCount
            dgvMonth.Columns.Add("D" & d, CStr(d))
            dgvMonth.Columns("D" & d).Width = 70
        Next

        For Each EmpRow As DataRow In DT_Emp.Rows
            If Module_TreeView.GetBoolTreeViewDepartment(CInt(EmpRow("Emp_Department"))) Then
                Dim EmpID As Integer = CInt(EmpRow("Emp_ID"))
                ' With several fixed rows the last one read wins, as in FormSchedule.
                Dim WorkID As Integer = 0
                For Each FixRow As DataRow In DT_EmpWorkFix.Rows
                    If CInt(FixRow("EmpWork_EmpID")) = EmpID Then WorkID = CInt(FixRow("EmpWork_WorkID"))
                Next
                Dim WorkStyle As Integer = -1
                For Each WorkRow As DataRow In DT_Work.Rows
                    If CInt(WorkRow("Work_ID")) = WorkID Then WorkStyle = CInt(WorkRow("Work_style"))
                Next
                Dim NowRow As DataGridViewRow = dgvMonth.Rows(dgvMonth.Rows.Add(EmpRow("Emp_SN"), EmpRow("Emp_Name")))
                For d As Integer = 1 To DayCount
                    Dim NowDate As Date = FirstDay.AddDays(d - 1)
                    Dim DayIDStr As String = ""
                    For Each SchRow As DataRow In DT_SchDay.Rows
                        If CInt(SchRow("Schedule_WorkID")) = WorkID Then
                            Dim SchDate As Date = CDate(SchRow("Schedule_Date")).Date
                            ' Style 0 holds one row per weekday, style 1 one row per date.
                            If (WorkStyle = 0 And Weekday(SchDate, FirstDayOfWeek.Monday) = Weekday(NowDate, FirstDayOfWeek.Monday)) _
                                Or (WorkStyle = 1 And SchDate = NowDate) Then
                                DayIDStr = SchRow("Schedule_DayIDStr").ToString
                            End If
                        End If
                    Next
                    For Each VarRow As DataRow In DT_EmpWorkVar.Rows
                        If CInt(VarRow("EmpWork_EmpID")) = EmpID And CDate(VarRow("EmpWork_Date")).Date = NowDate Then
                            DayIDStr = VarRow("EmpWork_DayIDstr").ToString
                        End If
                    Next
                    ShowDay(NowRow.Cells(d + 1), DayIDStr, NowDate)
                Next
            End If
        Next
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' "W3" is a work day and "H3" a day off of day table 3; a holiday replaces either.
    ''' </summary>
    Private Sub ShowDay(ByVal DayCell As DataGridViewCell, ByVal DayIDStr As String, ByVal NowDate As Date)
        If DayIDStr.Length > 1 Then
            For Each DayRow As DataRow In DT_Day.Rows
                If CInt(DayRow("Day_ID")) = Val(Mid(DayIDStr, 2)) Then
                    DayCell.Value = DayRow("Day_Name")
                    DayCell.Style.ForeColor = ColorTranslator.FromWin32(CInt(CDbl(DayRow("Day_ForeColor"))))
                    DayCell.Style.BackColor = ColorTranslator.FromWin32(CInt(CDbl(DayRow("Day_BackColor"))))
                End If
            Next
            If Mid(DayIDStr, 1, 1) = "H" Then
                DayCell.Style.ForeColor = ForeColorConFig_DayOff
                DayCell.Style.BackColor = BackColorConFig_DayOff
            End If
        End If
        For Each HolidayRow As DataRow In DT_Holiday.Rows
            If CDate(HolidayRow("Holiday_DateBegin")).Date = NowDate Then
                DayCell.Value = HolidayRow("Holiday_Name")
                DayCell.Style.ForeColor = ForeColorConFig_Holiday
                DayCell.Style.BackColor = BackColorConFig_Holiday
            End If
        Next
    End Sub

End Class
