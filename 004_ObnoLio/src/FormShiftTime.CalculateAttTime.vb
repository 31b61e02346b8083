' Computes attendance for one employee across the form's range DtpDate1 to DtpDate2. It resolves
' which shift applies on each day and passes each of that shift's time slots to CALATTENDANCE. It
' first loads the schedule template, per-employee day overrides, holidays and leave into DataTable
' fields through QuerySelectCommand.GetTable, then expands leave into one row per day. For each
' day, an override can replace the scheduled day code. An auto-shift day picks among candidate
' shifts by comparing the earliest clock-in scan with each candidate's start time.
Imports ObnoLio.SytaToDatabase
Imports ObnoLio.SytaToConnect
Imports ObnoLio.SytaToControl
Imports ObnoLio.SytaToMain
Imports ObnoLio.SytaToCalculate
Imports ObnoLio.SytaToFunction
Imports System.Text

Partial Public Class FormShiftTime
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WorkStyle 0 treats the template as a weekly rotation keyed by weekday and walks every
    ''' calendar date in the range. WorkStyle 1 walks only the dated template rows inside the range.
    ''' Any other value loads data but computes nothing. DT_Day, DT_TimeTable, DT_InOut and
    ''' CalDr_Emp are read here but not loaded, so they have to be filled beforehand.
    ''' </summary>
    Private Sub CalCulateAttTime(ByVal EmpID As Integer, ByVal workID As Integer, ByVal WorkStyle As Integer)
        ' Return Shift Table 
        ' Condition Select Data empworkvar orderby Date 

        Dim SelectString As String = "WHERE Schedule_WorkID =" & workID
        ' In WorkStyle 1 the template rows carry real dates, so only rows inside the range are
        ' loaded. In WorkStyle 0 every row of the work is loaded in date order, because later only
        ' their weekdays matter.
        If WorkStyle = 1 Then
            ' Dates are embedded as dd/MM/yyyy text wrapped in Cdate('...') and formatted with
            ' Var_ComCultureInfo, so the text does not depend on the machine's culture.
            SelectString &= " And Schedule_Date Between Cdate('" & DtpDate1.ToString("dd/MM/yyyy", Var_ComCultureInfo) & "')"
            SelectString &= " And Cdate('" & DtpDate2.ToString("dd/MM/yyyy", Var_ComCultureInfo) & "') ORDER BY Schedule_Date ASC"
        ElseIf WorkStyle = 0 Then
            SelectString &= " ORDER BY Schedule_Date ASC"
        End If

        ' GetTable fills DT_SchDay and its flag from the filter text. If no rows come back, the
        ' method stops at the empty check further down.
        Call QuerySelectCommand.GetTable("*", "ATT_ScheduleTemplate", SelectString, DT_SchDay, DT_SchDayFlag)
        ' Check Date From Work Form
        Dim SelectStringEmpWV As String = "WHERE EmpWork_Date BETWEEN Cdate('" & DtpDate1.ToString("dd/MM/yyyy", Var_ComCultureInfo) & "') "
        SelectStringEmpWV = SelectStringEmpWV & "And Cdate('" & DtpDate2.ToString("dd/MM/yyyy", Var_ComCultureInfo) & "') And EmpWork_EmpID=" & EmpID & " ORDER BY EmpWork_Date ASC"
        ' Override rows hold a replacement day code (EmpWork_DayIDstr) for specific dates of this
        ' employee. In both branches they take precedence over the template's day code.
        Call QuerySelectCommand.GetTable("*", "ALL_EmployeeWorkTableVar", SelectStringEmpWV, DT_EmpWorkVar, DT_EmpWorkVarFlag)
        ' ดึง วัน หยุด นักขัตฤกษ์
        Dim SelectStringNOFF As String = "WHERE Holiday_DateBegin BETWEEN Cdate('" & DtpDate1.ToString("dd/MM/yyyy", Var_ComCultureInfo) & "') "
        SelectStringNOFF = SelectStringNOFF & "And Cdate('" & DtpDate2.ToString("dd/MM/yyyy", Var_ComCultureInfo) & "') ORDER BY Holiday_DateBegin ASC"
        ' Only a holiday's begin date is filtered here and matched later, so a holiday counts on
        ' the date it starts.
        Call QuerySelectCommand.GetTable("*", "ALL_Holiday", SelectStringNOFF, DT_Holiday, DT_HolidayFlag)

        'เนื่องจากการลางาน Leave_DateStart โดยตัวมันเอง ไม่สามารถระบุช่วงของวันที่เปลี่ยน และเวลาที่เปลียน ได้ ดังนั้นจึงได้กำหนดให้ มีการเพิ่มระยะของคำสั่ง Select ข้อมูลเพิ่มเข้าไปอีก 1 วัน
        'เพื่อไม่ให้การคำนวณเวลามาทำงานสาย มีค่าผิดพลาด เนื่องจากถ้าหากว่าพนักงานลาในวันนั้น (ทั่วทั้งวัน,อนุญาต) ไม่ควรจะถือว่าพนักงานคนนั้นมาทำงานสาย (หลังกะการทำงาน) (ในวันนั้น)
        'โดยจะเลือกข้อมูลการลาเพิ่มมา 1 วัน
        LeaveDate1 = DateAdd(DateInterval.Day, -1, DtpDate1)
        ' The leave range is widened by one day on each side. For example, a range of 10/03 to
        ' 12/03 fetches leave overlapping 09/03 to 13/03.
        LeaveDate2 = DateAdd(DateInterval.Day, 1, DtpDate2)

        Dim SelectStringLeavetxt As New StringBuilder()
        ' This is an overlap test: a leave is fetched if it starts on or before the widened end
        ' and stops on or after the widened start. Leaves that began before the range therefore
        ' still appear.
        SelectStringLeavetxt.Append("WHERE Leave_DateStart <= Cdate('")
        SelectStringLeavetxt.Append(LeaveDate2.ToString("dd/MM/yyyy", Var_ComCultureInfo) & "') And Leave_DateStop >= Cdate('")
        SelectStringLeavetxt.Append(LeaveDate1.ToString("dd/MM/yyyy", Var_ComCultureInfo) & "') And Leave_EmpID=")
        SelectStringLeavetxt.Append(EmpID & " ORDER BY Leave_DateStart ASC")
        Call QuerySelectCommand.GetTable("*", "ALL_EmployeeLeave", SelectStringLeavetxt.ToString(), DT_Leave, DT_LeaveFlag)

        ' NewLeaveTable holds one row per calendar day of each leave, so a day can later be
        ' matched with a single date comparison on DateStart.
        NewLeaveTable = New DataTable()
        NewLeaveTable.Columns.Add("Emp_ID", GetType(Integer))
        NewLeaveTable.Columns.Add("DateStart", GetType(Date))
        NewLeaveTable.Columns.Add("DateStop", GetType(Date))
        NewLeaveTable.Columns.Add("DayCount", GetType(Double))
        NewLeaveTable.Columns.Add("HrDayCount", GetType(Double))
        NewLeaveTable.Columns.Add("HrAllCount", GetType(Double))
        NewLeaveTable.Columns.Add("TypeLV", GetType(Integer))
        NewLeaveTable.Columns.Add("NameIDLV", GetType(Integer))
        Dim DaysCount As Integer

        ' Each leave is expanded day by day. For example, a leave from 03/05 to 05/05 with times
        ' 08:00 to 12:00 yields three rows (03/05, 04/05 and 05/05), each running 08:00 to 12:00.
        For Each row As DataRow In DT_Leave.Rows
            Dim dateBegin As Date = CDate(row("Leave_DateStart"))
            Dim dateEnd As Date = CDate(row("Leave_DateStop"))
            Dim TimeStart As Date = CDate(row("Leave_TimeStart"))
            Dim TimeStop As Date = CDate(row("Leave_TimeStop"))
            DaysCount = 0
            ' DateDiff counts day boundaries, so a one-day leave gives 0 and the +1 turns it into
            ' one row.
            DaysCount = DateDiff(DateInterval.Day, dateBegin, dateEnd)
            DaysCount = DaysCount + 1
            ' Both ends are built on the first leave day's date using only the hour and minute of
            ' the stored times, so any seconds are dropped.
            Dim DateStart As Date = dateBegin.Date.AddHours(TimeStart.Hour).AddMinutes(TimeStart.Minute)
            Dim DateStop As Date = dateBegin.Date.AddHours(TimeStop.Hour).AddMinutes(TimeStop.Minute)
            For j = 1 To DaysCount
                ' Type 2 rows copy the stored Leave_DayCount onto every expanded row. Every other
                ' type counts each expanded day as 1.
                If CInt(row("Leave_Type")) = 2 Then
                    Dim drLV As DataRow = NewLeaveTable.NewRow
                    drLV("Emp_ID") = row("Leave_EmpID")
                    drLV("DateStart") = DateStart
                    drLV("DateStop") = DateStop
                    drLV("DayCount") = row("Leave_DayCount")
                    drLV("HrDayCount") = row("Leave_HrDayCount")
                    ' HrAllCount receives the per-day hour figure, the same value written to
                    ' HrDayCount.
                    drLV("HrAllCount") = row("Leave_HrDayCount")
                    drLV("TypeLV") = row("Leave_Type")
                    drLV("NameIDLV") = row("Leave_NameID")
                    NewLeaveTable.Rows.Add(drLV)
                Else
                    Dim drLV As DataRow = NewLeaveTable.NewRow
                    drLV("Emp_ID") = row("Leave_EmpID")
                    drLV("DateStart") = DateStart
                    drLV("DateStop") = DateStop
                    drLV("DayCount") = 1
                    drLV("HrDayCount") = row("Leave_HrDayCount")
                    drLV("HrAllCount") = row("Leave_HrDayCount")
                    drLV("TypeLV") = row("Leave_Type")
                    drLV("NameIDLV") = row("Leave_NameID")
                    NewLeaveTable.Rows.Add(drLV)
                End If
                ' Both ends move forward one day, so the next expanded row falls on the following
                ' date with the same times.
                DateStart = DateAdd(DateInterval.Day, 1, DateStart)
                DateStop = DateAdd(DateInterval.Day, 1, DateStop)
            Next
        Next

        ' ดึงข้อมูล Employee Shift Day ก่อน จากนั้น init CalDay= 1 ทำการ Select ข้อมูลวันนั้นๆออกมา
        ' เพื่อหาจำนวนเวลา ในการคำนวณ Auto Shift Time 
        ' จากนั้น loop ตาม จำนวน Auto Shift ,Sort Order of Minute Distance 

        Dim CheckDate As Date
        Dim schDayIDStr As String
        Dim checkdayOrder As Integer
        Dim SchRK As String
        Dim SchDayID As Integer
        Dim MainDate As String
        Dim scText As String
        Dim DayDescName As String
        Dim MainDateText As String
        Dim StartAutoTime As Integer
        Dim StopAutoTime As Integer
        Dim dayForeColor As Color
        Dim dayBackColor As Color

        Dim name(7) As String
        name(0) = "U0"
        Dim dr_SchDay As DataRow = Nothing

        ' nameA maps a weekday number (1 for Monday through 7 for Sunday) to the template day
        ' code. Weekday never returns 0, so index 0 stays empty.
        Dim nameA As String() = New String(7) {}
        Dim ChkAutoShift As Boolean = False
        ' These arrays are rebuilt for each day. AutoShift lists candidate day IDs, ScanIn holds
        ' each candidate's start, ScanInA and ScanOutA its scan window, and ScanMinIn and
        ' ScanMinOut the earliest in-scan and latest out-scan found in that window.
        Dim AutoShift(0) As Integer
        Dim ScanIn(0) As Date
        Dim ScanInA(0) As Date
        Dim ScanOutA(0) As Date
        Dim ScanMinIn(0) As Date
        Dim ScanMinOut(0) As Date

        ' With no template rows there is no day code to resolve, so no attendance is computed,
        ' even though leave has already been expanded.
        If DT_SchDay.Rows.Count = 0 Then Exit Sub

        If WorkStyle = 0 Then
            ' Rotate Shift
            For i = 0 To DT_SchDay.Rows.Count - 1
                ' At most the first eight template rows are read. When two rows fall on the same
                ' weekday, the later one overwrites the earlier.
                If i > 7 Then Exit For
                dr_SchDay = DT_SchDay.Rows(i)
                CheckDate = dr_SchDay("Schedule_Date")
                schDayIDStr = dr_SchDay("Schedule_DayIDStr")
                checkdayOrder = Weekday(CheckDate, FirstDayOfWeek.Monday)
                nameA(checkdayOrder) = schDayIDStr
            Next
            ' Taking the date part drops the time of day, so equality tests against
            ' stored dates compare whole days.
            CheckDate = DtpDate1.Date
            Dim Calindex As Integer = 0

            ' The body runs before the end test, so the start date is always processed once, even
            ' if it lies after the end date.
            Do
                CalFlag_Dayoff = False
                checkdayOrder = Weekday(CheckDate, FirstDayOfWeek.Monday)
                schDayIDStr = nameA(checkdayOrder)
                ' The first override for this employee and date replaces the weekday's code.
                For Each drX As DataRow In DT_EmpWorkVar.Rows
                    If drX("EmpWork_EmpID") = EmpID And CDate(drX("EmpWork_Date")) = CheckDate Then
                        schDayIDStr = drX("EmpWork_DayIDstr")
                        Exit For
                    End If
                Next

                ' A day code is one prefix letter followed by a numeric day ID; for example, "H12"
                ' gives prefix "H" and ID 12. The ID text is converted implicitly to Integer, so
                ' it has to contain only digits.
                SchRK = Mid(schDayIDStr, 1, 1)
                SchDayID = Mid(schDayIDStr, 2, schDayIDStr.Length - 1)
                MainDate = CheckDate.ToString("dd/MM/yyyy")
                scText = vbNewLine & "---------------" & vbNewLine & "> "
                DayDescName = ReturnDayName(SchDayID, dayForeColor, dayBackColor)
                MainDateText = MainDate & scText & DayDescName
                ' The H prefix marks the date as a day off, and that flag is passed on to
                ' CALATTENDANCE.
                If SchRK = "H" Then
                    CalFlag_Dayoff = True
                Else
                    CalFlag_Dayoff = False
                End If

                ' Leave is looked up only on days that are not marked H. The first expanded leave
                ' row starting on this date is used, so overlapping leaves on one date yield just
                ' one row.
                CalDr_Leave = Nothing
                If SchRK <> "H" Then
                    Dim drLeave As DataRow
                    For Each drLeave In NewLeaveTable.Rows
                        Dim dateBegin As Date = CDate(drLeave("DateStart"))
                        If dateBegin.Date = CheckDate Then
                            CalDr_Leave = drLeave
                            Exit For
                        End If
                    Next
                End If

                ' The holiday row is reset each day so a match from the previous date is not
                ' carried forward, then the first holiday beginning on this date is taken.
                CalDr_Holiday = Nothing
                Dim drHoliday As DataRow
                For Each drHoliday In DT_Holiday.Rows
                    Dim dateBegin As Date = CDate(drHoliday("Holiday_DateBegin"))
                    If CheckDate = dateBegin.Date Then
                        CalDr_Holiday = drHoliday
                        Exit For
                    End If
                Next

                ' Auto-shift state is reset each day; ReDim without Preserve discards the previous
                ' day's candidates and scan times.
                ChkAutoShift = False
                ReDim AutoShift(0), ScanIn(0), ScanInA(0), ScanOutA(0)
                StartAutoTime = 0
                StopAutoTime = 0

                For Each sDrX As DataRow In DT_Day.Rows
                    ' A day whose Day_Function is above zero is an auto-shift day. In this branch
                    ' the tolerance for choosing a candidate is fixed at 1440 minutes, one full
                    ' day.
                    If sDrX("Day_ID") = SchDayID AndAlso sDrX("Day_Function") > 0 Then
                        ChkAutoShift = True
                        StartAutoTime = 1440
                        Dim autoDayAry() As String
                        Dim autoShiftText As String = sDrX("Day_AutoShift")
                        ' The first slash-separated part is skipped and the rest become candidate
                        ' day IDs; for example, "A/3/5/7" gives AutoShift = {3, 5, 7}.
                        autoDayAry = autoShiftText.Split("/")
                        StopAutoTime = autoDayAry.Length
                        For i = 0 To StopAutoTime - 2
                            ReDim Preserve AutoShift(i)
                            AutoShift(i) = autoDayAry(i + 1)

                        Next
                        Exit For
                    End If
                Next


                ' For each candidate, its first time slot (Day_Time1) in DT_TimeTable defines the
                ' start time and the window in which scans count.
                If ChkAutoShift Then
                    For i = 0 To AutoShift.Length - 1
                        For Each drDay As DataRow In DT_Day.Rows
                            If drDay("Day_ID") = AutoShift(i) Then
                                For Each drTT As DataRow In DT_TimeTable.Rows
                                    If drDay("Day_Time1") = drTT("TA_ID") Then


                                        ReDim Preserve ScanIn(i)
                                        ReDim Preserve ScanInA(i)
                                        ReDim Preserve ScanOutA(i)

                                        ' Each time is built from the check date's short date text
                                        ' plus the stored time text, then converted back to Date
                                        ' implicitly, so both parts must parse in the current
                                        ' culture.
                                        ScanIn(i) = CheckDate.ToShortDateString & " " & drTT("TA1")
                                        ScanInA(i) = CheckDate.ToShortDateString & " " & drTT("TA1_ON")
                                        ScanOutA(i) = CheckDate.ToShortDateString & " " & drTT("TA1_OFF")
                                        ' A window that opens later than the start lies on the
                                        ' previous day. For example, a start of 06:00 with an
                                        ' opening of 23:00 becomes 23:00 the day before.
                                        If ScanInA(i) > ScanIn(i) Then
                                            ScanInA(i) = DateAdd(DateInterval.Day, -1, ScanInA(i))
                                        End If
                                        ' A closing time before the start means the window runs
                                        ' past midnight, so it moves to the next day. For example,
                                        ' a start of 22:00 with a closing of 06:00 becomes 06:00
                                        ' the next day. Both routes then continue with the next
                                        ' candidate.
                                        If ScanOutA(i) >= ScanIn(i) Then
                                            Exit For
                                        End If
                                        ScanOutA(i) = DateAdd(DateInterval.Day, 1, ScanOutA(i))
                                        GoTo nextauto1
                                    End If
                                Next
                                ' This is reached when the candidate's Day_Time1 has no timetable
                                ' row, or after the Exit For above. Either way, the next candidate
                                ' is tried.
                                GoTo nextauto1 ' shift time not found
                            End If
                        Next
nextauto1:
                    Next

                    ' For each candidate, scans inside its window are folded into the earliest
                    ' in-scan (mode 0) and the latest out-scan (mode 1). The value 01/01/1900
                    ' marks that no scan of that kind was found.
                    For i = 0 To ScanIn.Length - 1
                        ReDim Preserve ScanMinIn(i)
                        ReDim Preserve ScanMinOut(i)
                        ScanMinIn(i) = DateSerial(1900, 1, 1)
                        ScanMinOut(i) = DateSerial(1900, 1, 1)
                        For Each drx As DataRow In DT_InOut.Rows
                            ' Both ends of the window are inclusive, so a scan exactly at the
                            ' opening or closing time counts.
                            If CDate(drx("Emp_InOut")) >= ScanInA(i) And CDate(drx("Emp_InOut")) <= ScanOutA(i) Then
                                If drx("Emp_dwInOutMode") = 0 Then
                                    If ScanMinIn(i) = DateSerial(1900, 1, 1) Then
                                        ScanMinIn(i) = drx("Emp_InOut")
                                    Else
                                        If ScanMinIn(i) > drx("Emp_InOut") Then
                                            ScanMinIn(i) = drx("Emp_InOut")
                                        End If
                                    End If
                                ElseIf drx("Emp_dwInOutMode") = 1 Then
                                    If ScanMinOut(i) = (DateSerial(1900, 1, 1)) Then
                                        ScanMinOut(i) = drx("Emp_InOut")
                                    Else
                                        If ScanMinOut(i) < drx("Emp_InOut") Then
                                            ScanMinOut(i) = drx("Emp_InOut")
                                        End If
                                    End If
                                End If

                            End If
                        Next
                    Next
                    ' find near min
                    Dim MinIn1 As Integer = 100000
                    ' MinIn2 is the number of minutes from a candidate's start to its earliest
                    ' in-scan: zero or negative means on time or early, positive means late. The
                    ' nearest early-or-on-time candidate and the nearest late candidate are
                    ' tracked separately.
                    Dim MinIn2 As Integer = 100000
                    Dim MinInLarg2 As Integer = -100000
                    Dim MinIn1idx As Integer = 0
                    Dim MinIn2idx As Integer = 0

                    SchDayID = AutoShift(0)
                    For i = 0 To ScanIn.Length - 1
                        ' With no in-scan, the 01/01/1900 mark gives a very large negative value.
                        ' It never beats a real early scan and exceeds a 1440-minute tolerance.
                        MinIn2 = DateDiff(DateInterval.Minute, ScanIn(i), ScanMinIn(i))
                        If i = 0 Then
                            SchDayID = AutoShift(i)
                            If MinIn2 <= 0 Then
                                MinInLarg2 = MinIn2
                                MinIn2idx = i
                            Else
                                MinIn1 = MinIn2
                                MinIn1idx = i
                            End If
                            ' An exact on-time scan on the first candidate ends the search at
                            ' once.
                            If MinIn2 = 0 Then Exit For
                        Else
                            If MinIn2 <= 0 Then
                                If MinIn2 > MinInLarg2 Then
                                    MinInLarg2 = MinIn2
                                    MinIn2idx = i
                                End If
                            Else
                                If MinIn2 < MinIn1 Then
                                    MinIn1 = MinIn2
                                    MinIn1idx = i
                                End If
                            End If
                        End If
                    Next

                    ' Candidates are chosen in priority order: an exact start, then the nearest
                    ' early arrival within StartAutoTime minutes, then the nearest late arrival
                    ' within it; otherwise the first candidate stays. For example, offsets of -10
                    ' and +5 with a 1440-minute tolerance pick the early candidate (-10).
                    If MinInLarg2 = 0 Then
                        SchDayID = AutoShift(MinIn2idx)
                    ElseIf Math.Abs(MinInLarg2) <= StartAutoTime Then
                        SchDayID = AutoShift(MinIn2idx)
                    ElseIf Math.Abs(MinIn1) <= StartAutoTime Then
                        SchDayID = AutoShift(MinIn1idx)
                    End If

                End If

                'Next working day for get all time (1-8)
                For Each dr As DataRow In DT_Day.Rows
                    ' The first day row with the resolved ID supplies up to eight time slots. Each
                    ' slot that matches a timetable row triggers its own CALATTENDANCE call for
                    ' this date, so a shift with several slots is computed slot by slot.
                    If dr("Day_ID") = SchDayID Then
                        For n = 1 To 8 'diff time
                            For Each drTT As DataRow In DT_TimeTable.Rows
                                If CInt(dr.Item("Day_Time" & n)) = CInt(drTT("TA_ID")) Then
                                    ' Do Calculate
                                    CalDr_TimeTable = drTT
                                    ' This call receives the day-off flag and the holiday and
                                    ' leave rows found above for this date, along with the shared
                                    ' tables DT_InOut, DT_ShiftTable, DT_NewTT, DT_NewTTLV and
                                    ' DT_NewTTSP.
                                    Call CALATTENDANCE(EmpID, CheckDate, CalFlag_Dayoff, CalDr_Holiday, CalDr_Leave, CalDr_Emp, CalDr_TimeTable, DT_InOut, DT_ShiftTable, DT_NewTT, DT_NewTTLV, DT_NewTTSP)
                                    Exit For
                                End If
                            Next
                        Next
                        ' The jump leaves the day-table scan after the first matching ID. If no
                        ' day row matches, nothing is computed for this date.
                        GoTo FindDayNextStep
                    End If
                Next
FindDayNextStep:
                CheckDate = DateAdd(DateInterval.Day, 1, CheckDate)
                ' Comparing against the date part of DtpDate2 keeps the last day inclusive,
                ' whatever its time of day.
                If CheckDate > DtpDate2.Date Then Exit Do
                Calindex = Calindex + 1
            Loop

        ElseIf WorkStyle = 1 Then
            ' Each dated template row is one day to compute. Dates without a template row are
            ' skipped, and a date that appears twice is computed twice.
            For Cal = 0 To (DT_SchDay.Rows.Count - 1)
                dr_SchDay = DT_SchDay.Rows(Cal)
                CheckDate = dr_SchDay("Schedule_Date")
                schDayIDStr = dr_SchDay("Schedule_DayIDStr")

                For Each drX As DataRow In DT_EmpWorkVar.Rows
                    If CDate(drX("EmpWork_Date")) = CheckDate And drX("EmpWork_EmpID") = EmpID Then
                        schDayIDStr = drX("EmpWork_DayIDstr")
                        ' The jump leaves the override scan at the first match, which the label
                        ' right below continues from.
                        GoTo loopedit1
                    End If
                Next
loopedit1:
                ' Only this loop's index is set here; day-off, leave and holiday resolution
                ' proceed the same way as in the rotation branch.
                checkdayOrder = Weekday(CheckDate, FirstDayOfWeek.Monday)

                SchRK = Mid(schDayIDStr, 1, 1)
                SchDayID = Mid(schDayIDStr, 2, schDayIDStr.Length - 1)
                MainDate = CheckDate.ToString("dd/MM/yyyy")
                scText = vbNewLine & "---------------" & vbNewLine & "> "
                DayDescName = ReturnDayName(SchDayID, dayForeColor, dayBackColor)
                MainDateText = MainDate & scText & DayDescName
                If SchRK = "H" Then
                    CalFlag_Dayoff = True
                Else
                    CalFlag_Dayoff = False
                End If

                CalDr_Leave = Nothing
                If SchRK <> "H" Then
                    Dim drLeave As DataRow
                    For Each drLeave In NewLeaveTable.Rows
                        Dim dateBegin As Date = CDate(drLeave("DateStart"))
                        If dateBegin.Date = CheckDate Then
                            CalDr_Leave = drLeave
                            Exit For
                        End If
                    Next
                End If

                CalDr_Holiday = Nothing
                Dim drHoliday As DataRow
                For Each drHoliday In DT_Holiday.Rows
                    Dim dateBegin As Date = CDate(drHoliday("Holiday_DateBegin"))
                    If CheckDate = dateBegin.Date Then
                        CalDr_Holiday = drHoliday
                        Exit For
                    End If
                Next

                ChkAutoShift = False
                ReDim AutoShift(0), ScanIn(0), ScanInA(0), ScanOutA(0)
                StartAutoTime = 0
                StopAutoTime = 0
                For Each sDrX As DataRow In DT_Day.Rows
                    If sDrX("Day_ID") = SchDayID AndAlso sDrX("Day_Function") > 0 Then
                        ChkAutoShift = True
                        ' Unlike the rotation branch, the tolerance here comes from the day's
                        ' Day_MinuteShift value.
                        StartAutoTime = sDrX("Day_MinuteShift")
                        Dim autoDayAry() As String
                        Dim autoShiftText As String = sDrX("Day_AutoShift")
                        autoDayAry = autoShiftText.Split("/")

                        StopAutoTime = autoDayAry.Length
                        For i = 0 To StopAutoTime - 2
                            ReDim Preserve AutoShift(i)
                            AutoShift(i) = autoDayAry(i + 1)
                        Next
                        Exit For
                    End If
                Next


                ' Candidate windows, scan folding and the nearest-start choice repeat the rotation
                ' branch step for step, differing only in the tolerance read above.
                If ChkAutoShift Then
                    For i = 0 To AutoShift.Length - 1
                        For Each drDay As DataRow In DT_Day.Rows
                            If drDay("Day_ID") = AutoShift(i) Then
                                For Each drTT As DataRow In DT_TimeTable.Rows
                                    If drDay("Day_Time1") = drTT("TA_ID") Then

                                        ReDim Preserve ScanIn(i)
                                        ReDim Preserve ScanInA(i)
                                        ReDim Preserve ScanOutA(i)

                                        ScanIn(i) = CheckDate.ToShortDateString & " " & drTT("TA1")
                                        ScanInA(i) = CheckDate.ToShortDateString & " " & drTT("TA1_ON")
                                        ScanOutA(i) = CheckDate.ToShortDateString & " " & drTT("TA1_OFF")
                                        If ScanInA(i) > ScanIn(i) Then
                                            ScanInA(i) = DateAdd(DateInterval.Day, -1, ScanInA(i))
                                        End If
                                        If ScanOutA(i) >= ScanIn(i) Then
                                            Exit For
                                        End If
                                        ScanOutA(i) = DateAdd(DateInterval.Day, 1, ScanOutA(i))
                                        GoTo nextauto
                                    End If
                                Next

                                GoTo nextauto ' shift time not found
                            End If
                        Next
nextauto:
                    Next

                    For i = 0 To ScanIn.Length - 1
                        ReDim Preserve ScanMinIn(i)
                        ReDim Preserve ScanMinOut(i)
                        ScanMinIn(i) = DateSerial(1900, 1, 1)
                        ScanMinOut(i) = DateSerial(1900, 1, 1)
                        For Each drx As DataRow In DT_InOut.Rows
                            If CDate(drx("Emp_InOut")) >= ScanInA(i) And CDate(drx("Emp_InOut")) <= ScanOutA(i) Then
                                If drx("Emp_dwInOutMode") = 0 Then
                                    If ScanMinIn(i) = DateSerial(1900, 1, 1) Then
                                        ScanMinIn(i) = drx("Emp_InOut")
                                    Else
                                        If ScanMinIn(i) > drx("Emp_InOut") Then
                                            ScanMinIn(i) = drx("Emp_InOut")
                                        End If
                                    End If
                                ElseIf drx("Emp_dwInOutMode") = 1 Then
                                    If ScanMinOut(i) = (DateSerial(1900, 1, 1)) Then
                                        ScanMinOut(i) = drx("Emp_InOut")
                                    Else
                                        If ScanMinOut(i) < drx("Emp_InOut") Then
                                            ScanMinOut(i) = drx("Emp_InOut")
                                        End If
                                    End If
                                End If

                            End If
                        Next
                    Next
                    ' find near min
                    Dim MinIn1 As Integer = 100000
                    Dim MinIn2 As Integer = 100000
                    Dim MinInLarg2 As Integer = -100000
                    Dim MinIn1idx As Integer = 0
                    Dim MinIn2idx As Integer = 0

                    SchDayID = AutoShift(0)
                    For i = 0 To ScanIn.Length - 1
                        MinIn2 = DateDiff(DateInterval.Minute, ScanIn(i), ScanMinIn(i))
                        If i = 0 Then
                            SchDayID = AutoShift(i)
                            If MinIn2 <= 0 Then
                                MinInLarg2 = MinIn2
                                MinIn2idx = i
                            Else
                                MinIn1 = MinIn2
                                MinIn1idx = i
                            End If
                            If MinIn2 = 0 Then Exit For
                        Else
                            If MinIn2 <= 0 Then
                                If MinIn2 > MinInLarg2 Then
                                    MinInLarg2 = MinIn2
                                    MinIn2idx = i
                                End If
                            Else
                                If MinIn2 < MinIn1 Then
                                    MinIn1 = MinIn2
                                    MinIn1idx = i
                                End If
                            End If
                        End If
                    Next

                    ' The same priority applies as in the rotation branch: exact, then early
                    ' within tolerance, then late within tolerance, otherwise the first candidate.
                    If MinInLarg2 = 0 Then
                        SchDayID = AutoShift(MinIn2idx)
                    ElseIf Math.Abs(MinInLarg2) <= StartAutoTime Then
                        SchDayID = AutoShift(MinIn2idx)
                    ElseIf Math.Abs(MinIn1) <= StartAutoTime Then
                        SchDayID = AutoShift(MinIn1idx)
                    End If

                End If

                'Next working day for get all time (1-8)
                For Each dr As DataRow In DT_Day.Rows
                    If dr("Day_ID") = SchDayID Then
                        For n = 1 To 8 'diff time
                            For Each drTT As DataRow In DT_TimeTable.Rows
                                If CInt(dr.Item("Day_Time" & n)) = CInt(drTT("TA_ID")) Then
                                    ' Do Calculate
                                    CalDr_TimeTable = drTT
                                    ' There is one call per matching time slot of the resolved
                                    ' day, passing the same shared tables as in the rotation
                                    ' branch.
                                    Call CALATTENDANCE(EmpID, CheckDate, CalFlag_Dayoff, CalDr_Holiday, CalDr_Leave, CalDr_Emp, CalDr_TimeTable, DT_InOut, DT_ShiftTable, DT_NewTT, DT_NewTTLV, DT_NewTTSP)
                                    Exit For
                                End If
                            Next
                        Next
                        ' The jump ends the day-table scan at the first matching ID, then the loop
                        ' moves to the next template row.
                        GoTo FindDayNextStep1
                    End If
                Next
FindDayNextStep1:
            Next Cal
        End If

    End Sub
End Class
