Imports ObnoLio.SytaToDatabase

Namespace SytaToCalculate
''' <summary>
''' The worked-time rules: one time table slot of one day (CALATTENDANCE) and the time rules that
''' round a day's late, early and overtime totals (CalcTimeRule).
''' </summary>
Public Module Module_Calculate

    ''' <summary>
    ''' Adds one DT_ShiftTable row for the slot DrTimeTable of EmpID on CheckDate, from the punches
    ''' in DT_InOut. The rules, all times in minutes:
    ''' - The slot runs TA1 to TA2 (TA2 not after TA1 means the next day), moved TA12_AddDay days.
    '''   The check-in is the earliest punch from TA1_ON to TA1_OFF, the check-out the latest from
    '''   TA2_ON to TA2_OFF after it (an ON later than its time opens the day before, an OFF
    '''   earlier than it closes the day after). With TA12_UseIO only in-punches (mode 0) count as
    '''   check-in and out-punches (mode 1) as check-out.
    ''' - The slot is worked ("Y") when it has a punch and every required one; a check-in is
    '''   required when both the time table (TA12_CIN) and the employee (Emp_Cin) ask for it, a
    '''   check-out likewise (TA12_COUT, Emp_Cout). A missing punch that is not required stands at
    '''   the slot's own time.
    ''' - Late is the minutes after the due start, early the minutes before the due end; each
    '''   counts only above its grace (TA12_Late, TA12_Early), and then whole. Flexible lunch (2)
    '''   adds the lunch taken beyond TA12_Break (first to last punch inside the slot) to late.
    '''   Flexible in-out (3) has no late: what is short of TA12_COUNT is early. An employee
    '''   without Emp_Cal_Late (Emp_Cal_Early) has no late (early) counted.
    ''' - Worked (Shift_Real) is TA12_COUNT less late, early and leave minutes; worked days
    '''   (Shift_RealDay) are TA12_COUNT_Day when the slot is worked. An employee without
    '''   Emp_Cal_OT gets no worked minutes in a slot whose type is overtime (2 to 7).
    ''' - The day is, in this order: day off (DF, type TA12_TARGET_DF), holiday (HD, type
    '''   TA12_TARGET_H, reason Holiday_ID), leave (-LV when its leave type deducts, else +LV,
    '''   reason the leave type), normal (NR, type TA12_TARGET). Holidays apply only to an employee
    '''   with Emp_Cal_Holiday. Day off and holiday owe no time: their Normal, NormalDay, Late and
    '''   Early are 0. Day leave covers the slot; hour leave (type 2) covers its own hours, which
    '''   are then not late, early or owed; a slot that leave covers whole is not worked, whatever
    '''   its punches.
    ''' - Shift_Status is worked/day/late-early: Y or N, then NR, DF, HD, +LV or -LV, then NN, NL
    '''   (late), NE (early) or LE (both), e.g. "Y/NR/NL".
    ''' DT_NewTT, DT_NewTTLV and DT_NewTTSP are the callers' working tables; nothing reads them
    ''' back, and the calculation needs none.
    ''' </summary>
    Public Sub CALATTENDANCE(ByVal EmpID As Integer, ByVal CheckDate As Date, ByVal FlagDayoff As Boolean, _
                             ByVal DrHoliday As DataRow, ByVal DrLeave As DataRow, ByVal DrEmp As DataRow, _
                             ByVal DrTimeTable As DataRow, ByVal DT_InOut As DataTable, ByVal DT_ShiftTable As DataTable, _
                             ByVal DT_NewTT As DataTable, ByVal DT_NewTTLV As DataTable, ByVal DT_NewTTSP As DataTable)
        Dim TT As DataRow = DrTimeTable
        Dim TimeIn As Date = ClockAt(CheckDate.Date.AddDays(CDbl(TT("TA12_AddDay"))), TT("TA1"), False)
        Dim TimeOut As Date = ClockAt(TimeIn, TT("TA2"), False)
        If TimeOut = TimeIn Then TimeOut = TimeOut.AddDays(1)
        Dim InStop As Date = ClockAt(TimeIn, TT("TA1_OFF"), False)
        Dim OutStart As Date = ClockAt(TimeOut, TT("TA2_ON"), True)
        Dim SlotCount As Double = CDbl(TT("TA12_COUNT"))
        Dim SlotDays As Double = CDbl(TT("TA12_COUNT_Day"))

        ' Which day this is, and from when to when the employee is due.
        Dim DayKind As String = "NR"
        Dim ShiftType As Integer = CInt(TT("TA12_TARGET"))
        Dim Reasons As Integer = 0
        Dim DueIn As Date = TimeIn
        Dim DueOut As Date = TimeOut
        Dim LeaveMinute As Double = 0
        If FlagDayoff Then
            DayKind = "DF"
            ShiftType = CInt(TT("TA12_TARGET_DF"))
        ElseIf DrHoliday IsNot Nothing AndAlso EmpFlag(DrEmp, "Emp_Cal_Holiday") Then
            DayKind = "HD"
            ShiftType = CInt(TT("TA12_TARGET_H"))
            Reasons = CInt(DrHoliday("Holiday_ID"))
        ElseIf DrLeave IsNot Nothing Then
            Dim LeaveFrom As Date = TimeIn
            Dim LeaveTo As Date = TimeOut
            If CInt(DrLeave("TypeLV")) = 2 Then
                LeaveFrom = CDate(DrLeave("DateStart"))
                LeaveTo = CDate(DrLeave("DateStop"))
                If LeaveTo < LeaveFrom Then LeaveTo = LeaveTo.AddDays(1)
            End If
            If LeaveFrom < TimeOut And LeaveTo > TimeIn Then
                Reasons = CInt(DrLeave("NameIDLV"))
                DayKind = IIf(LeaveDeduct(Reasons), "-LV", "+LV")
                LeaveMinute = DateDiff(DateInterval.Minute, CDate(IIf(LeaveFrom > TimeIn, LeaveFrom, TimeIn)), CDate(IIf(LeaveTo < TimeOut, LeaveTo, TimeOut)))
                ' Leave over the start moves the due start (and the check-in window) to its end;
                ' leave over the end moves the due end (and the check-out window) to its start.
                If LeaveFrom <= TimeIn Then
                    DueIn = IIf(LeaveTo < TimeOut, LeaveTo, TimeOut)
                    InStop = InStop.Add(DueIn - TimeIn)
                End If
                If LeaveTo >= TimeOut Then
                    DueOut = IIf(LeaveFrom > DueIn, LeaveFrom, DueIn)
                    OutStart = OutStart.Add(DueOut - TimeOut)
                End If
            End If
        End If

        ' Punches of the slot.
        Dim UseIO As Boolean = CBool(TT("TA12_UseIO"))
        Dim ScanIn As Date = FindPunch(DT_InOut, ClockAt(TimeIn, TT("TA1_ON"), True), InStop, IIf(UseIO, 0, -1), False)
        Dim OutFrom As Date = OutStart
        If ScanIn <> Nothing And ScanIn >= OutFrom Then OutFrom = ScanIn.AddSeconds(1)
        Dim ScanOut As Date = FindPunch(DT_InOut, OutFrom, ClockAt(TimeOut, TT("TA2_OFF"), False), IIf(UseIO, 1, -1), True)
        Dim Attend As Boolean = (ScanIn <> Nothing Or ScanOut <> Nothing) _
                                And (ScanIn <> Nothing Or Not (CBool(TT("TA12_CIN")) And EmpFlag(DrEmp, "Emp_Cin"))) _
                                And (ScanOut <> Nothing Or Not (CBool(TT("TA12_COUT")) And EmpFlag(DrEmp, "Emp_Cout"))) _
                                And DueIn < DueOut

        Dim LateMinute As Double = 0
        Dim EarlyMinute As Double = 0
        Dim RealMinute As Double = 0
        If Attend Then
            Dim WorkIn As Date = IIf(ScanIn <> Nothing, ScanIn, DueIn)
            Dim WorkOut As Date = IIf(ScanOut <> Nothing, ScanOut, DueOut)
            Dim Owed As Double = Math.Max(0, SlotCount - LeaveMinute)
            If CInt(TT("TA12_SPECIAL")) = 3 Then
                Dim Span As Double = DateDiff(DateInterval.Minute, WorkIn, WorkOut) - CDbl(TT("TA12_Break"))
                EarlyMinute = Owed - Math.Min(Owed, Math.Max(0, Span))
            Else
                LateMinute = Math.Max(0, DateDiff(DateInterval.Minute, DueIn, WorkIn))
                EarlyMinute = Math.Max(0, DateDiff(DateInterval.Minute, WorkOut, DueOut))
            End If
            If LateMinute <= CDbl(TT("TA12_Late")) Then LateMinute = 0
            If EarlyMinute <= CDbl(TT("TA12_Early")) Then EarlyMinute = 0
            If CInt(TT("TA12_SPECIAL")) = 2 Then
                LateMinute += LunchOver(DT_InOut, WorkIn, WorkOut, CDbl(TT("TA12_Break")))
            End If
            If Not EmpFlag(DrEmp, "Emp_Cal_Late") Then LateMinute = 0
            If Not EmpFlag(DrEmp, "Emp_Cal_Early") Then EarlyMinute = 0
            RealMinute = Math.Max(0, Owed - LateMinute - EarlyMinute)
            If ShiftType >= 2 And Not EmpFlag(DrEmp, "Emp_Cal_OT") Then RealMinute = 0
        End If
        Dim NoTimeOwed As Boolean = (DayKind = "DF" Or DayKind = "HD")
        If NoTimeOwed Then
            LateMinute = 0
            EarlyMinute = 0
        End If

        Dim LateEarly As String = "NN"
        If LateMinute > 0 And EarlyMinute > 0 Then
            LateEarly = "LE"
        ElseIf LateMinute > 0 Then
            LateEarly = "NL"
        ElseIf EarlyMinute > 0 Then
            LateEarly = "NE"
        End If

        Dim Dr As DataRow = DT_ShiftTable.NewRow
        Dr("Shift_Emp_ID") = EmpID
        Dr("Shift_Emp_SN") = DrEmp("Emp_SN")
        Dr("Shift_Emp_Name") = DrEmp("Emp_Name")
        Dr("Shift_Date") = CheckDate.Date
        Dr("Shift_TimeTable") = TT("TA_Name")
        Dr("Shift_TimeIn") = TimeIn.ToString("HH:mm")
        Dr("Shift_TimeOut") = TimeOut.ToString("HH:mm")
        Dr("Shift_Cin") = ScanIn
        Dr("Shift_Cout") = ScanOut
        Dr("Shift_Type") = ShiftType
        Dr("Shift_Normal") = IIf(NoTimeOwed, 0, SlotCount)
        Dr("Shift_NormalDay") = IIf(NoTimeOwed, 0, SlotDays)
        Dr("Shift_Real") = RealMinute
        Dr("Shift_RealDay") = IIf(Attend, SlotDays, 0)
        Dr("Shift_Late") = LateMinute
        Dr("Shift_Early") = EarlyMinute
        Dr("Shift_BufNormal") = SlotCount
        Dr("Shift_BufNormalDay") = SlotDays
        Dr("Shift_Reasons") = Reasons
        Dr("Shift_Status") = IIf(Attend, "Y", "N") & "/" & DayKind & "/" & LateEarly
        DT_ShiftTable.Rows.Add(Dr)
    End Sub

    ''' <summary>
    ''' Applies the time rule in ArrTm(RuleIndex, ...) (ID, name, RoundRule, RoundUpDown,
    ''' DivideValue, UpDownSplit, as FormShiftTime reads them from ATT_TimeRule) to a day's total.
    ''' RoundRule 1 rounds to whole multiples of DivideValue: RoundUpDown 1 up, 2 down, 3 up from
    ''' the fraction UpDownSplit (e.g. 0.5) and down below it, 0 not at all. RoundRule 2 gives the
    ''' Tr_Count of the first ATT_TimeRuleStep of the rule with Tr_Start &lt;= value &lt;= Tr_Stop.
    ''' Any other rule, a zero total or no matching step leaves the total as it is.
    ''' </summary>
    Public Function CalcTimeRule(ByVal RoundRule As Integer, ByVal RuleIndex As Integer, ByVal TimeValue As Double, ByVal ArrTm As Object(,)) As Double
        If TimeValue = 0 Then Return 0
        If RoundRule = 1 Then
            Dim DivideValue As Double = CDbl(ArrTm(RuleIndex, 4))
            If DivideValue <= 0 Then Return TimeValue
            Dim Part As Double = TimeValue / DivideValue
            Select Case CInt(ArrTm(RuleIndex, 3))
                Case 1
                    Return Math.Ceiling(Part) * DivideValue
                Case 2
                    Return Math.Floor(Part) * DivideValue
                Case 3
                    If Part - Math.Floor(Part) >= CDbl(ArrTm(RuleIndex, 5)) Then Return Math.Ceiling(Part) * DivideValue
                    Return Math.Floor(Part) * DivideValue
            End Select
        ElseIf RoundRule = 2 Then
            Dim DT_Step As DataTable = Nothing
            Dim DT_StepFlag As Boolean
            If QuerySelectCommand.GetTable("*", "ATT_TimeRuleStep", "ORDER BY Tr_Start ASC", DT_Step, DT_StepFlag) Then
                For Each DrStep As DataRow In DT_Step.Rows
                    If CInt(DrStep("Tr_RuleID")) = CInt(ArrTm(RuleIndex, 0)) AndAlso _
                       TimeValue >= CDbl(DrStep("Tr_Start")) AndAlso TimeValue <= CDbl(DrStep("Tr_Stop")) Then
                        Return CDbl(DrStep("Tr_Count"))
                    End If
                Next
            End If
        End If
        Return TimeValue
    End Function

    ''' <summary>
    ''' A True/False column of the employee row; an empty one counts as False.
    ''' </summary>
    Private Function EmpFlag(ByVal DrEmp As DataRow, ByVal ColumnName As String) As Boolean
        Return Not IsDBNull(DrEmp(ColumnName)) AndAlso CBool(DrEmp(ColumnName))
    End Function

    ''' <summary>
    ''' The clock time Clock ("HH:mm" text or a Date) on Anchor's date, moved a day back when
    ''' NotAfter and it falls after Anchor, or a day on when not NotAfter and it falls before.
    ''' </summary>
    Private Function ClockAt(ByVal Anchor As Date, ByVal Clock As Object, ByVal NotAfter As Boolean) As Date
        Dim TimeOfDay As TimeSpan
        If TypeOf Clock Is Date Then
            TimeOfDay = CDate(Clock).TimeOfDay
        Else
            TimeOfDay = TimeSpan.Parse(CStr(Clock).Trim)
        End If
        ClockAt = Anchor.Date.Add(TimeOfDay)
        If NotAfter And ClockAt > Anchor Then ClockAt = ClockAt.AddDays(-1)
        If Not NotAfter And ClockAt < Anchor Then ClockAt = ClockAt.AddDays(1)
    End Function

    ''' <summary>
    ''' The earliest (or, with Latest, the latest) punch from FromTime to ToTime whose
    ''' Emp_dwInOutMode is Mode (-1: any); Nothing when there is none.
    ''' </summary>
    Private Function FindPunch(ByVal DT_InOut As DataTable, ByVal FromTime As Date, ByVal ToTime As Date, ByVal Mode As Integer, ByVal Latest As Boolean) As Date
        FindPunch = Nothing
        For Each DrPunch As DataRow In DT_InOut.Rows
            Dim PunchTime As Date = CDate(DrPunch("Emp_InOut"))
            If PunchTime >= FromTime And PunchTime <= ToTime And (Mode = -1 OrElse CInt(DrPunch("Emp_dwInOutMode")) = Mode) Then
                If FindPunch = Nothing Or (Latest And PunchTime > FindPunch) Or (Not Latest And PunchTime < FindPunch) Then FindPunch = PunchTime
            End If
        Next
    End Function

    ''' <summary>
    ''' Minutes of lunch beyond BreakMinute: from the first to the last punch strictly inside the
    ''' worked span, when there are at least two.
    ''' </summary>
    Private Function LunchOver(ByVal DT_InOut As DataTable, ByVal WorkIn As Date, ByVal WorkOut As Date, ByVal BreakMinute As Double) As Double
        Dim LunchOut As Date = FindPunch(DT_InOut, WorkIn.AddSeconds(1), WorkOut.AddSeconds(-1), -1, False)
        Dim LunchIn As Date = FindPunch(DT_InOut, WorkIn.AddSeconds(1), WorkOut.AddSeconds(-1), -1, True)
        If LunchOut = Nothing Or LunchIn = LunchOut Then Return 0
        Return Math.Max(0, DateDiff(DateInterval.Minute, LunchOut, LunchIn) - BreakMinute)
    End Function

    ''' <summary>
    ''' HeaderShift_Deduct of the leave type NameID in ATT_Header_LeaveLimit (the leave names that
    ''' ALL_EmployeeLeave.Leave_NameID points to).
    ''' </summary>
    Private Function LeaveDeduct(ByVal NameID As Integer) As Boolean
        Dim DT_LeaveName As DataTable = Nothing
        Dim DT_LeaveNameFlag As Boolean
        If QuerySelectCommand.GetTable("*", "ATT_Header_LeaveLimit", "", DT_LeaveName, DT_LeaveNameFlag) Then
            For Each DrName As DataRow In DT_LeaveName.Rows
                If CInt(DrName("HeaderShift_ID")) = NameID Then
                    Return Not IsDBNull(DrName("HeaderShift_Deduct")) AndAlso CBool(DrName("HeaderShift_Deduct"))
                End If
            Next
        End If
        Return False
    End Function

End Module
End Namespace
