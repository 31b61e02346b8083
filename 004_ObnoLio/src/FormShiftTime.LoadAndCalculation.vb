' Turns the clock records of the employees checked in the tree into daily and summary attendance
' tables, working inside a BackgroundWorker. TSB_CalTime_Click checks the period, fills ArrDate,
' reloads lookup tables and starts BgWCalculate with the tree's nodes. DoWork then runs three
' passes in order over shared form fields: it calls CalCulateAttTime per employee, folds
' DT_ShiftTable into one DT_ShiftDaily row per employee and day, and folds DT_ShiftDaily into one
' DT_ShiftSum row per employee. Both folding passes walk rows in table order and close a group
' when the key changes, then close the last group again after the loop. Progress counts 6, 2 and 1
' steps per employee. RunWorkerCompleted uses that count to tell a finished run from a stopped one
' before redrawing the grids.
Imports System.Data.OleDb
Imports System.IO.Ports
Imports Microsoft.Win32
Imports AxSB100PCLib.AxSB100
Imports System.Runtime.InteropServices
Imports ObnoLio.SytaToCalculate
Imports ObnoLio.SytaToDatabase

'สร้าง ตาราง ShiftTime
Partial Public Class FormShiftTime
    Inherits System.Windows.Forms.Form

#Region "Calculate Data Method"


    ''' <summary>
    ''' Depends on fields that TSB_CalTime_Click sets before RunWorkerAsync: DtpDate1, DtpDate2,
    ''' ArrDate, DT_Work and DT_EmpWorkFix. It also uses DT_EmpTable. e.Argument is the employee
    ''' tree's node collection. Each pass reads the table the pass before it filled, so their order
    ''' must stay as written.
    ''' </summary>
    Private Sub BgWCalculate_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BgWCalculate.DoWork
        '********************************************************'
        'Create Table'
        '1.Shift Table'
        'Algorithm /-------------------------/
        '1.ตรวจสอบจำนวนของพนักงานทั้งหมดที่คำนวณ'
        '2.ค้นหา เวลา กะ เมื่อมีระบบการคำนวณแล้ว'
        '3.ค้นหาวันหยุดกะ(กรณี พนักงาน ใช้กระการทำงาน ต้องสร้างดูด้วยว่ามีสิทธิใช้กะ)'
        '4.คำนวณเวลาทำงานแบบ Flexible'
        '5.คำนวณเวลาทำงานแบบ Fixed'
        '6.เพิ่มข้อมูลลงในแต่ละ บรรทัดให้เรียบร้อย /-------------------------/'
        'Data Calculate'
        '1.Get IN'
        '2.Get Out'
        '3.Get Normal [MN.TH]'
        '4.Get Wage [Price]'
        '5.Get Status'
        '6.Teansfer Status to Foomular'
        '7.Do Calculateate'
        '********************************************************'
        '********************************************************'
        '<Calculate> '
        '-Late '
        '-Early '
        '-Leave '
        '-Dayoff '
        '- OT'
        '-- No OT '
        '-- OT 1 Round'
        '-- OT 2 Round'
        '********************************************************'
        '********************************************************'
        '1.Search Rule From Header Table'
        '2.Get Value Leave ,Day_Shift, Ot from Header Table'
        '3.Calculate Value'
        '********************************************************'
        '********************************************************'
        'Rule For CalculateAttendance'
        '********************************************************'
        'Start Calculate All Emp Use Shift Type.
        '********************************************************'
        'Start Search Working Time'
        CalculateAttendance.GenNewShiftTable(DT_ShiftTable)
        ' Passes two and three add rows to DT_ShiftDaily and DT_ShiftSum with NewRow, so these
        ' tables are prepared here before any employee is read.
        CalculateAttendance.GenNewShiftTableDaily(DT_ShiftDaily)
        CalculateAttendance.GenNewShiftTableSum(DT_ShiftSum)
        'Create New List'
        ReDim BgwCal_EmpName(0)
        ' The name list starts with one unused slot and a zero count. The loop below reads names
        ' from BgwCal_EmpName(1) to BgwCal_EmpName(BgwCal_EmpCount), after
        ' FindTreeViewCheckedNodes has been given the nodes from RunWorkerAsync.
        BgwCal_EmpCount = 0
        'เลือกชื่อ cDbUser.Emp_Name'
        FindTreeViewCheckedNodes(e.Argument)
        'Create Progress'
        BgWCalculate.ReportProgress(0)
        ' Rp_Count is the shared step counter. ProgressChanged scales it against nine steps per
        ' employee, and RunWorkerCompleted compares it with that total to decide whether the run
        ' finished.
        Rp_Count = 0
        '<FIXED FIX >
        '1.Create Select SQL'
        'Use in (1.FIXED)'
        If BgwCal_EmpCount > 0 Then
            ' Each checked name is looked up in DT_EmpTable by Emp_Name. The Exit For at the end
            ' of the match stops at the first matching row, so two employees with the same name
            ' are worked once, for the first row only. A name with no matching row adds no
            ' progress, and the catch-up after the loop makes up for it.
            For I As Integer = 1 To BgwCal_EmpCount
                For Each DrEmpTable As DataRow In DT_EmpTable.Rows
                    If BgwCal_EmpName(I) = DrEmpTable("Emp_Name") Then
                        'RP_Progress'
                        Rp_Count += 6
                        ' Each matched employee adds six steps to Rp_Count.
                        BgWCalculate.ReportProgress(Rp_Count)
                        'Use for up process'
                        If BgWCalculate.CancellationPending Then
                            ' Returning here leaves Rp_Count below nine steps per employee.
                            ' RunWorkerCompleted reads that as a stopped run and empties the
                            ' result tables.
                            Exit Sub
                        End If
                        'Create Search'
                        Dim DtBeforDay As Date = DateAdd(DateInterval.Day, -1, DtpDate1)
                        ' The clock query covers one extra day on each side of the period.
                        ' Example: for the 1st to the 31st of a month it reads from the last day
                        ' of the month before at 00:00:00 to the 1st of the next month at
                        ' 23:59:59.
                        Dim DtafterDay As Date = DateAdd(DateInterval.Day, +1, DtpDate2)
                        ' Dates are written as dd/MM/yyyy with Var_ComCultureInfo inside Cdate in
                        ' the SQL text. ATT_INOUT's Emp_ID is compared with the employee's Emp_SN,
                        ' with single quotes doubled so the text stays inside its literal. Rows
                        ' come back ordered by Emp_InOut.
                        Dim strWhere As String = "WHERE Emp_InOut BETWEEN Cdate('" & DtBeforDay.ToString("dd/MM/yyyy", Var_ComCultureInfo) & _
                                                       " 00:00:00') " & "And Cdate('" & DtafterDay.ToString("dd/MM/yyyy", Var_ComCultureInfo) & _
                                                       " 23:59:59') And Emp_ID ='" & _
                                                        Replace(CStr(DrEmpTable("Emp_SN")), "'", "''") & _
                                                        "' ORDER BY Emp_InOut ASC"
                        'Search Table'
                        'Search in Table ATT_INOUT'
                        QuerySelectCommand.GetTable("*", "ATT_INOUT", strWhere, DT_InOut, DT_InOutFlag)
                        'Insert Table DT_TimeRecord'
                        CalDr_Emp = DrEmpTable
                        '<FIXED FIX >
                        '1.CAL EMP.Work_Group = (Work_ID)
                        For Each DrEmpWork As DataRow In DT_EmpWorkFix.Rows
                            ' Only the first DT_EmpWorkFix row for this Emp_ID is used, and within
                            ' it only the first DT_Work row whose Work_ID matches.
                            ' CalCulateAttTime receives the employee ID, that work ID and its
                            ' Work_Style, with DT_InOut and CalDr_Emp set just before the call. An
                            ' employee with no fixed-work row gets no call.
                            If CInt(DrEmpWork("EmpWork_EmpID")) = CInt(DrEmpTable("Emp_ID")) Then
                                For Each DrWork As DataRow In DT_Work.Rows
                                    If CInt(DrWork("Work_ID")) = CInt(DrEmpWork("EmpWork_WorkID")) Then
                                        '<FIXED FIX >
                                        '1.Cal Att with parameter(EmpID,WorkID,Style'
                                        CalCulateAttTime(CInt(DrEmpTable("Emp_ID")), _
                                                            CInt(DrEmpWork("EmpWork_WorkID")), _
                                                            CInt(DrWork("Work_Style")))
                                        Exit For
                                    End If
                                Next
                                ' The assignment loop ends after the first row for this employee,
                                ' whether or not a DT_Work row matched.
                                Exit For
                            End If
                        Next
                        ' Ends the search of DT_EmpTable for this name, so the next checked name
                        ' is taken.
                        Exit For
                    End If
                Next
            Next
        End If
        'Fix Error Progress'
        If Rp_Count < (BgwCal_EmpCount * 6) Then
            ' Names that matched no employee row added no steps, so the counter is raised to
            ' exactly six per employee before pass two adds its own. Example: 5 checked names with
            ' 4 matches reach 24 and are raised to 30.
            Rp_Count = BgwCal_EmpCount * 6
            'RP_Progress'
            BgWCalculate.ReportProgress(Rp_Count)
        End If
        ' A 50 ms pause after the pass's last progress report, before the next pass starts.
        Threading.Thread.Sleep(50)
        '<FIXED FIX >
        '1.Create New Datatable'
        'Get Data from ShiftTable'
        'DT_ShiftTable'
        '<FLEX FLEX >
        '1.Create New Datatable'
        'Get Data from ShiftTable'
        'DT_ShiftTable'
        'Start CalCulate from DT_ShiftTable'
        'เตรียมตัวแปรสำหรับการทำงาน'
        Dim KeyEmpBfr As String = ""
        ' KeyEmpBfr holds the employee of the open group and KeyEmpAfr the employee of the current
        ' row. ShiftIn holds the group's date, which completes the key.
        Dim KeyEmpAfr As String = ""
        Dim EmpName As String = ""
        ' True means the next pass through the While loop opens a new group and clears every
        ' total.
        Dim cFlagLoopEmp As Boolean = True
        'CAL
        Dim TlNormalTime As Double = 0
        ' The four work totals map as follows: Shift_Normal goes to TlNormalTime and column
        ' Normal, Shift_REAL to TlCalActP and Actual, Shift_NormalDay to TlCalAct and NormalDay,
        ' and Shift_REALDay to TlActPrice and ActualDay.
        Dim TlCalAct As Double = 0
        Dim TlCalActP As Double = 0
        Dim TlActPrice As Double = 0
        'Leave
        Dim TlLateTime As Double = 0
        ' Leave and absence totals for the day. TlLeaveInc and TlLeaveDec take the Shift_BufNormal
        ' of +LV and -LV rows, TlDayOff takes holiday Shift_BufNormalDay, and TlAbsendTime takes
        ' Shift_NormalDay of other N rows.
        Dim TlLeaveInc As Double = 0
        Dim TlLeaveDec As Double = 0
        Dim TlDayOff As Double = 0
        Dim TlAbsendTime As Double = 0
        Dim TlEarlyTime As Double = 0
        'OT
        Dim TlOt10 As Double = 0
        ' TlOt10 to TlOt35 collect Shift_REAL for Shift_Type 2 to 7 in that order and are written
        ' to OT10 to OT35.
        Dim TlOt15 As Double = 0
        Dim TlOt20 As Double = 0
        Dim TlOt25 As Double = 0
        Dim TlOt30 As Double = 0
        Dim TlOt35 As Double = 0
        ' BfrBufNormal sums Shift_BufNormal and BfrBufWage sums Shift_BufNormalDay for rows
        ' counted as normal work. They become BufNormal and BufNormalDay, and pass three divides
        ' leave by BufNormal.
        Dim BfrBufNormal As Double = 0
        Dim BfrBufWage As Double = 0
        ' LoopCheck is the position of the current row within its group, counting from 1. It picks
        ' the slot in tpdateIn, tpdateOut and tpStatus. Slots 1 to 10 become TP_In1 to TP_Out10
        ' and TP_Status1 to TP_Status10, so slot 0 is never written out.
        Dim LoopCheck As Integer = 0
        Dim tpdateIn(10) As Date
        Dim tpdateOut(10) As Date
        Dim tpStatus(10) As String
        ' ShiftIn is the Shift_Date of the open group; the group's daily row is written under it
        ' as WDATE.
        Dim ShiftIn As Date
        Dim EmpNameBfr As String = ""
        ' Reasons collects holiday names and then leave names, each followed by two spaces, for
        ' the daily row.
        Dim Reasons As String = ""
        'Create Arr Time'เก็บมาคำนวณ'
        Dim ArrTm(7, 5)
        ' Twenty leave slots: LeaveTypeUsed marks which leave types occur on the day, and DayLeave
        ' sums their amounts for columns Leave01 to Leave20.
        Dim LeaveTypeUsed As Boolean() = New Boolean(19) {}
        Dim DayLeave As Double() = New Double(19) {}
        'Gen Time Rule for IN/OUT OT and Working Time'
        'ใช้เฉพาะเวลาคำนวณอย่างเดียว ไม่ใช่เวลาบันทึก'
        'เป็นเวลาคำนวณ'
        QuerySelectCommand.GetTable("*", "ATT_TimeRuleStep", "", DT_RuleStep, DT_RuleStepFlag)
        ' Both rule tables are read once per run before any group is opened. Each group's ArrTm is
        ' filled from DT_TimeRule.
        QuerySelectCommand.GetTable("*", "ATT_TimeRule", "", DT_TimeRule, DT_TimeRuleFlag)
        '<FLEX FLEX >
        For Each DrShiftDaily As DataRow In DT_ShiftTable.Rows
            'Condition'
            'Is Flexible'
            While True
                ' A new group opens with this row, keyed by its Shift_Emp_SN and Shift_Date, and
                ' all totals, punch slots and leave arrays are cleared. Grouping only compares
                ' each row with the open key, so rows of one employee and day must lie next to
                ' each other in DT_ShiftTable to give a single daily row.
                If cFlagLoopEmp Then
                    KeyEmpBfr = DrShiftDaily("Shift_Emp_SN")
                    'GetKeyDate'
                    ShiftIn = DrShiftDaily("Shift_Date")
                    'Set Array  ArrTm(,)'
                    'Reset'
                    ReDim ArrTm(7, 5)
                    cFlagLoopEmp = False
                    TlNormalTime = 0
                    TlCalActP = 0
                    TlCalAct = 0
                    TlActPrice = 0
                    TlLateTime = 0
                    TlEarlyTime = 0
                    TlAbsendTime = 0
                    TlLeaveInc = 0
                    TlLeaveDec = 0
                    TlDayOff = 0
                    TlOt10 = 0
                    TlOt15 = 0
                    TlOt20 = 0
                    TlOt25 = 0
                    TlOt30 = 0
                    TlOt35 = 0
                    BfrBufNormal = 0
                    BfrBufWage = 0
                    'Reset Time'
                    Reasons = ""
                    LoopCheck = 0
                    ReDim LeaveTypeUsed(19)
                    ReDim DayLeave(19)
                    ' All eleven slots are cleared so that a day with fewer records than the day
                    ' before writes Nothing to its unused TP columns.
                    For I As Integer = 0 To 10
                        tpdateIn(I) = Nothing
                        tpdateOut(I) = Nothing
                        tpStatus(I) = Nothing
                    Next
                    '//////////////////////////////////////////////////////////////////////////////////'
                    'FOR GET DATA USING IN CALCULATE OT RULE'
                    For Each DrEmp As DataRow In DT_EmpTable.Rows
                        ' The employee's Emp_TimeRule is a slash-separated list of up to eight
                        ' TimeRule_IDs in ArrTm's row order. Example: 4/4/7 fills rows 0 to 2 from
                        ' rules 4, 4 and 7 and zeroes rows 3 to 7. A DBNull or empty value zeroes
                        ' all rows.
                        If DrEmp("Emp_SN") = KeyEmpBfr Then
                            'GetDataFromEmployee'
                            If IsDBNull(DrEmp("Emp_TimeRule")) Then
                                For I As Integer = 0 To 7
                                    For J As Integer = 0 To 5
                                        'Set Array'
                                        ArrTm(I, J) = 0
                                    Next
                                Next
                            ElseIf DrEmp("Emp_TimeRule") = "" Or DrEmp("Emp_TimeRule") = Nothing Then
                                For I As Integer = 0 To 7
                                    For J As Integer = 0 To 5
                                        'Set Array'
                                        ArrTm(I, J) = 0
                                    Next
                                Next
                            Else
                                Dim ArrSplit() As String = Split(DrEmp("Emp_TimeRule"), "/")
                                ' Padding to eight entries lets the loop index 0 to 7 even when
                                ' fewer IDs are listed. The added entries are Nothing, which
                                ' IsNumeric rejects, and any IDs past the eighth are dropped.
                                ReDim Preserve ArrSplit(7)
                                For I As Integer = 0 To 7
                                    If IsNumeric(ArrSplit(I)) Then
                                        For Each DrTimeRule As DataRow In DT_TimeRule.Rows
                                            ' A listed ID that matches no DT_TimeRule row leaves
                                            ' that ArrTm row as the ReDim above left it.
                                            If DrTimeRule("TimeRule_ID") = ArrSplit(I) Then
                                                ArrTm(I, 0) = DrTimeRule("TimeRule_ID")
                                                ArrTm(I, 1) = DrTimeRule("TimeRule_Name")
                                                ArrTm(I, 2) = DrTimeRule("TimeRule_RoundRule")
                                                ArrTm(I, 3) = DrTimeRule("TimeRule_RoundUpDown")
                                                ArrTm(I, 4) = DrTimeRule("TimeRule_DivideValue")
                                                ArrTm(I, 5) = DrTimeRule("TimeRule_UpDownSplit")
                                                Exit For
                                            End If
                                        Next
                                    Else
                                        For J As Integer = 0 To 5
                                            ArrTm(I, J) = 0
                                        Next
                                    End If
                                Next
                            End If
                            ' Only the first DT_EmpTable row with this Emp_SN supplies the rules.
                            Exit For
                        End If
                    Next
                    ' Progress moves only when the employee changes, not on each new day of the
                    ' same employee. Each run of an employee's days therefore adds two steps.
                    If EmpNameBfr <> KeyEmpBfr Then
                        'RP_Progress'
                        Rp_Count += 2
                        BgWCalculate.ReportProgress(Rp_Count)
                        'Use for up process'
                        If BgWCalculate.CancellationPending Then
                            ' Returning here leaves Rp_Count below the full count, which
                            ' RunWorkerCompleted reads as a stopped run.
                            Exit Sub
                        End If
                        EmpNameBfr = KeyEmpBfr
                    End If
                End If
                'Increase'
                LoopCheck = LoopCheck + 1
                KeyEmpAfr = DrShiftDaily("Shift_Emp_SN")
                'GetKeyDate'
                Dim ShiftOut As Date = DrShiftDaily("Shift_Date")
                ' The row joins the open group only when both employee and Shift_Date match.
                ' Otherwise the Else branch closes the group, and the While repeats for this same
                ' row, which then opens the next group.
                If KeyEmpAfr = KeyEmpBfr And ShiftOut = ShiftIn Then
                    'GetDataFromEmployee'
                    '****************'
                    'Start Calculate'
                    '****************'
                    'Get Value'
                    'Case Use time Nomal'
                    'Condition'
                    tpdateIn(LoopCheck) = IIf(IsDBNull(DrShiftDaily("Shift_Cin")), Nothing, DrShiftDaily("Shift_Cin"))
                    tpdateOut(LoopCheck) = IIf(IsDBNull(DrShiftDaily("Shift_Cout")), Nothing, DrShiftDaily("Shift_Cout"))
                    tpStatus(LoopCheck) = IIf(IsDBNull(DrShiftDaily("Shift_Status")), Nothing, DrShiftDaily("Shift_Status"))
                    ' EmpName is taken from each row in turn, so the daily row carries the name of
                    ' the group's last row.
                    EmpName = DrShiftDaily("Shift_Emp_Name")
                    ' Shift_Status has the form category/code, for example N/+LV. A DBNull status
                    ' becomes "/", so ArrStatus(0) and ArrStatus(1) both exist and are empty.
                    Dim BfrStatus As String = IIf(IsDBNull(DrShiftDaily("Shift_Status")), "/", DrShiftDaily("Shift_Status"))
                    Dim ArrStatus() As String = BfrStatus.Split("/"c)
                    '****************'
                    'CalCulate Status'
                    '****************'
                    TlLateTime += CDbl(DrShiftDaily("Shift_Late"))
                    TlEarlyTime += CDbl(DrShiftDaily("Shift_Early"))
                    ' Late and early values are summed for every row. A DBNull Shift_Type skips
                    ' the type step, and Shift_Type 1 adds the row to the four work totals.
                    ' Example: a Shift_Type 3 row with Shift_REAL 2 and Shift_NormalDay 0 adds 2
                    ' to TlOt15 only. With Shift_NormalDay 1 it also adds 2 to TlCalActP and 1 to
                    ' TlCalAct.
                    Dim CatRec As Integer = 0
                    If Not IsDBNull(DrShiftDaily("Shift_Type")) Then
                        CatRec = CInt(DrShiftDaily("Shift_Type"))
                        Select Case CatRec
                            Case 1
                                ' 1 CatRec = In Day'
                                TlCalAct += CDbl(DrShiftDaily("Shift_NormalDay"))
                                TlNormalTime += CDbl(DrShiftDaily("Shift_Normal"))
                                BfrBufNormal += CDbl(DrShiftDaily("Shift_BufNormal"))
                                BfrBufWage += CDbl(DrShiftDaily("Shift_BufNormalDay"))
                                If Not IsDBNull(DrShiftDaily("Shift_REAL")) Then
                                    TlCalActP += CDbl(DrShiftDaily("Shift_REAL"))
                                End If
                                If Not IsDBNull(DrShiftDaily("Shift_REALDay")) Then
                                    TlActPrice += CDbl(DrShiftDaily("Shift_REALDay"))
                                End If
                            Case 2
                                ' 2 CatRec = In Night'
                                If Not IsDBNull(DrShiftDaily("Shift_REAL")) Then
                                    ' For Shift_Type 2 to 7, Shift_REAL always goes to the
                                    ' matching OT total. The row adds to the work and buffer
                                    ' totals only when its Shift_NormalDay is above zero.
                                    TlOt10 += CDbl(DrShiftDaily("Shift_REAL"))
                                End If
                                If CDbl(DrShiftDaily("Shift_NormalDay")) > 0 Then
                                    TlCalAct += CDbl(DrShiftDaily("Shift_NormalDay"))
                                    TlNormalTime += CDbl(DrShiftDaily("Shift_Normal"))
                                    BfrBufNormal += CDbl(DrShiftDaily("Shift_BufNormal"))
                                    BfrBufWage += CDbl(DrShiftDaily("Shift_BufNormalDay"))
                                    'Price'
                                    If Not IsDBNull(DrShiftDaily("Shift_REAL")) Then
                                        TlCalActP += CDbl(DrShiftDaily("Shift_REAL"))
                                    End If
                                    If Not IsDBNull(DrShiftDaily("Shift_REALDay")) Then
                                        TlActPrice += CDbl(DrShiftDaily("Shift_REALDay"))
                                    End If
                                End If
                            Case 3
                                ' 3 CatRec = OT 1 Round'
                                If Not IsDBNull(DrShiftDaily("Shift_REAL")) Then
                                    TlOt15 += CDbl(DrShiftDaily("Shift_REAL"))
                                End If
                                If CDbl(DrShiftDaily("Shift_NormalDay")) > 0 Then
                                    TlCalAct += CDbl(DrShiftDaily("Shift_NormalDay"))
                                    TlNormalTime += CDbl(DrShiftDaily("Shift_Normal"))
                                    BfrBufNormal += CDbl(DrShiftDaily("Shift_BufNormal"))
                                    BfrBufWage += CDbl(DrShiftDaily("Shift_BufNormalDay"))
                                    'Price'
                                    If Not IsDBNull(DrShiftDaily("Shift_REAL")) Then
                                        TlCalActP += CDbl(DrShiftDaily("Shift_REAL"))
                                    End If
                                    If Not IsDBNull(DrShiftDaily("Shift_REALDay")) Then
                                        TlActPrice += CDbl(DrShiftDaily("Shift_REALDay"))
                                    End If
                                End If
                            Case 4
                                ' 4 CatRec = OT  2 Round '
                                If Not IsDBNull(DrShiftDaily("Shift_REAL")) Then
                                    TlOt20 += CDbl(DrShiftDaily("Shift_REAL"))
                                End If
                                If CDbl(DrShiftDaily("Shift_NormalDay")) > 0 Then
                                    TlCalAct += CDbl(DrShiftDaily("Shift_NormalDay"))
                                    TlNormalTime += CDbl(DrShiftDaily("Shift_Normal"))
                                    BfrBufNormal += CDbl(DrShiftDaily("Shift_BufNormal"))
                                    BfrBufWage += CDbl(DrShiftDaily("Shift_BufNormalDay"))
                                    'Price'
                                    If Not IsDBNull(DrShiftDaily("Shift_REAL")) Then
                                        TlCalActP += CDbl(DrShiftDaily("Shift_REAL"))
                                    End If
                                    If Not IsDBNull(DrShiftDaily("Shift_REALDay")) Then
                                        TlActPrice += CDbl(DrShiftDaily("Shift_REALDay"))
                                    End If
                                End If
                            Case 5
                                ' 5 CatRec = OT  2.5 Round '
                                If Not IsDBNull(DrShiftDaily("Shift_REAL")) Then
                                    TlOt25 += CDbl(DrShiftDaily("Shift_REAL"))
                                End If
                                If CDbl(DrShiftDaily("Shift_NormalDay")) > 0 Then
                                    TlCalAct += CDbl(DrShiftDaily("Shift_NormalDay"))
                                    TlNormalTime += CDbl(DrShiftDaily("Shift_Normal"))
                                    BfrBufNormal += CDbl(DrShiftDaily("Shift_BufNormal"))
                                    BfrBufWage += CDbl(DrShiftDaily("Shift_BufNormalDay"))
                                    'Price'
                                    If Not IsDBNull(DrShiftDaily("Shift_REAL")) Then
                                        TlCalActP += CDbl(DrShiftDaily("Shift_REAL"))
                                    End If
                                    If Not IsDBNull(DrShiftDaily("Shift_REALDay")) Then
                                        TlActPrice += CDbl(DrShiftDaily("Shift_REALDay"))
                                    End If
                                End If
                            Case 6
                                ' 6 CatRec = OT  3 Round '
                                If Not IsDBNull(DrShiftDaily("Shift_REAL")) Then
                                    TlOt30 += CDbl(DrShiftDaily("Shift_REAL"))
                                End If
                                If CDbl(DrShiftDaily("Shift_NormalDay")) > 0 Then
                                    TlCalAct += CDbl(DrShiftDaily("Shift_NormalDay"))
                                    TlNormalTime += CDbl(DrShiftDaily("Shift_Normal"))
                                    BfrBufNormal += CDbl(DrShiftDaily("Shift_BufNormal"))
                                    BfrBufWage += CDbl(DrShiftDaily("Shift_BufNormalDay"))
                                    'Price'
                                    If Not IsDBNull(DrShiftDaily("Shift_REAL")) Then
                                        TlCalActP += CDbl(DrShiftDaily("Shift_REAL"))
                                    End If
                                    If Not IsDBNull(DrShiftDaily("Shift_REALDay")) Then
                                        TlActPrice += CDbl(DrShiftDaily("Shift_REALDay"))
                                    End If
                                End If
                            Case 7
                                ' 7 CatRec = Ot special '
                                If Not IsDBNull(DrShiftDaily("Shift_REAL")) Then
                                    TlOt35 += CDbl(DrShiftDaily("Shift_REAL"))
                                End If
                                If CDbl(DrShiftDaily("Shift_NormalDay")) > 0 Then
                                    TlCalAct += CDbl(DrShiftDaily("Shift_NormalDay"))
                                    TlNormalTime += CDbl(DrShiftDaily("Shift_Normal"))
                                    BfrBufNormal += CDbl(DrShiftDaily("Shift_BufNormal"))
                                    BfrBufWage += CDbl(DrShiftDaily("Shift_BufNormalDay"))
                                    'Price'
                                    If Not IsDBNull(DrShiftDaily("Shift_REAL")) Then
                                        TlCalActP += CDbl(DrShiftDaily("Shift_REAL"))
                                    End If
                                    If Not IsDBNull(DrShiftDaily("Shift_REALDay")) Then
                                        TlActPrice += CDbl(DrShiftDaily("Shift_REALDay"))
                                    End If
                                End If
                        End Select
                    End If
                    '****************'
                    'Calculate Holiday'
                    '****************'
                    If ArrStatus(1) = "HD" Or ArrStatus(1) = "DF" Then
                        ' A holiday row adds the holiday name found from Shift_Reasons to Reasons
                        ' and its Shift_BufNormalDay to TlDayOff. A DF code passes the outer test
                        ' but adds nothing here.
                        If ArrStatus(1) = "HD" Then
                            '********************************************'
                            Reasons = Reasons & ReturnHolidayName(DrShiftDaily("Shift_Reasons")) & "  "
                            TlDayOff += CDbl(DrShiftDaily("Shift_BufNormalDay"))
                            TlAbsendTime += 0
                            '********************************************'
                        End If
                    End If
                    '******************'
                    'Cal Normal Leave 7'
                    '******************'
                    If IsDBNull(DrShiftDaily("Shift_Status")) Then
                        ' A row without a status has no leave or absence to count, so it ends
                        ' here. The holiday test above has already run on the empty ArrStatus.
                        Exit While
                    End If
                    ' Only status category N is checked for leave or absence. Any other category
                    ' adds nothing further.
                    If ArrStatus(0) = "N" Then
                        '<กรณีเป็นการลาทั่วไป /N>'
                        'ลาหยุด'
                        If ArrStatus(1) = "+LV" Or ArrStatus(1) = "-LV" Then
                            Dim TlBufTime As Double = 0
                            Dim TlBufWage As Double = 0
                            ' Shift_Reasons holds the leave type code here. The code minus 3 is
                            ' the slot in LeaveTypeUsed and DayLeave, so codes 3 to 22 fill slots 0
                            ' to 19, which become columns Leave01 to Leave20. Example: code 5 goes
                            ' to slot 2 and Leave03.
                            TlBufWage = CDbl(DrShiftDaily("Shift_BufNormal"))
                            '***************************************'บรรทัดนี้'
                            LeaveTypeUsed(DrShiftDaily("Shift_Reasons") - 3) = True
                            '*************************************************'
                            If ArrStatus(1) = "+LV" Then
                                ' Example: a -LV row with leave code 4 and Shift_BufNormal 8 adds
                                ' 8 to TlLeaveDec and to DayLeave(1), which is written as Leave02.
                                ' A +LV row adds to TlLeaveInc instead.
                                TlLeaveInc += TlBufWage
                                DayLeave(DrShiftDaily("Shift_Reasons") - 3) += TlBufWage
                                TlAbsendTime += 0
                            Else
                                TlLeaveDec += TlBufWage
                                DayLeave(DrShiftDaily("Shift_Reasons") - 3) += TlBufWage
                                TlAbsendTime += 0
                            End If
                        ElseIf ArrStatus(1) = "HD" Then
                            TlAbsendTime += 0
                        Else
                            ' Any other code under category N counts the row's Shift_NormalDay as
                            ' absence.
                            TlAbsendTime += CDbl(DrShiftDaily("Shift_NormalDay"))
                        End If
                        '</กรณีเป็นการลาทั่วไป /N>'
                    End If
                    ' Leaving the While moves on to the next DT_ShiftTable row while the group
                    ' stays open.
                    Exit While

                    '--------------------------------------------'
                    'Case บรรทัดสุดท้าย ใส่ข้อมูลให้เรียบร้อย ต้องเรียกแทรกเต็ม ยกเว้น รายการสุดท้าย'
                    '--------------------------------------------'
                Else
                    'Insert Value End Line'
                    'GetDataFromEmployee'
                    For I As Integer = 0 To 7 'print 2'
                        ' The group is closed here. Each of the eight totals passes through
                        ' CalcTimeRule with the RoundRule in ArrTm(I, 2) of its row, and the
                        ' result replaces the raw total. Rows left at 0 or empty by the rule
                        ' lookup still go through the call.
                        Select Case I
                            Case 0
                                TlLateTime = CalcTimeRule(ArrTm(I, 2), I, TlLateTime, ArrTm)
                            Case 1
                                TlEarlyTime = CalcTimeRule(ArrTm(I, 2), I, TlEarlyTime, ArrTm)
                            Case 2
                                TlOt10 = CalcTimeRule(ArrTm(I, 2), I, TlOt10, ArrTm)
                            Case 3
                                TlOt15 = CalcTimeRule(ArrTm(I, 2), I, TlOt15, ArrTm)
                            Case 4
                                TlOt20 = CalcTimeRule(ArrTm(I, 2), I, TlOt20, ArrTm)
                            Case 5
                                TlOt25 = CalcTimeRule(ArrTm(I, 2), I, TlOt25, ArrTm)
                            Case 6
                                TlOt30 = CalcTimeRule(ArrTm(I, 2), I, TlOt30, ArrTm)
                            Case 7
                                TlOt35 = CalcTimeRule(ArrTm(I, 2), I, TlOt35, ArrTm)
                        End Select
                    Next
                    'Cal For Leave'
                    For I As Integer = 0 To LeaveTypeUsed.Length - 1
                        ' Each leave slot marked on the day adds its name to Reasons in slot
                        ' order. I + 3 turns the slot back into the leave code it came from.
                        If LeaveTypeUsed(I) Then
                            Reasons = Reasons & ReturnLvName(I + 3) & "  "
                        End If
                    Next
                    ' The code that fills this row is repeated after the loop for the last group.
                    ' A change to the columns must be made in both places.
                    Dim DrDaily As DataRow = DT_ShiftDaily.NewRow
                    DrDaily("Name") = EmpName
                    DrDaily("Emp_No") = KeyEmpBfr
                    DrDaily("WDATE") = ShiftIn

                    ' Totals are stored as text formatted with RoundValue. Pass three parses them
                    ' back with CDbl, so it sums the rounded figures, not the raw ones.
                    DrDaily("Normal") = TlNormalTime.ToString(RoundValue)
                    DrDaily("Actual") = TlCalActP.ToString(RoundValue)
                    DrDaily("NormalDay") = TlCalAct.ToString(RoundValue)
                    DrDaily("ActualDay") = TlActPrice.ToString(RoundValue)

                    DrDaily("Late") = TlLateTime.ToString(RoundValue)
                    DrDaily("Early") = TlEarlyTime.ToString(RoundValue)
                    DrDaily("Absent") = TlAbsendTime.ToString(RoundValue)
                    DrDaily("Leave_Inc") = TlLeaveInc.ToString(RoundValue)
                    DrDaily("Leave_Dec") = TlLeaveDec.ToString(RoundValue)
                    DrDaily("Dayoff") = TlDayOff.ToString(RoundValue)
                    DrDaily("OT10") = TlOt10.ToString(RoundValue)
                    DrDaily("OT15") = TlOt15.ToString(RoundValue)
                    DrDaily("OT20") = TlOt20.ToString(RoundValue)
                    DrDaily("OT25") = TlOt25.ToString(RoundValue)
                    DrDaily("OT30") = TlOt30.ToString(RoundValue)
                    DrDaily("OT35") = TlOt35.ToString(RoundValue)
                    DrDaily("BufNormal") = BfrBufNormal.ToString(RoundValue)
                    DrDaily("BufNormalDay") = BfrBufWage.ToString(RoundValue)
                    'TimeBase Table'
                    DrDaily("TP_In1") = tpdateIn(1)
                    DrDaily("TP_Out1") = tpdateOut(1)
                    DrDaily("TP_In2") = tpdateIn(2)
                    DrDaily("TP_Out2") = tpdateOut(2)
                    DrDaily("TP_In3") = tpdateIn(3)
                    DrDaily("TP_Out3") = tpdateOut(3)
                    DrDaily("TP_In4") = tpdateIn(4)
                    DrDaily("TP_Out4") = tpdateOut(4)
                    DrDaily("TP_In5") = tpdateIn(5)
                    DrDaily("TP_Out5") = tpdateOut(5)
                    DrDaily("TP_In6") = tpdateIn(6)
                    DrDaily("TP_Out6") = tpdateOut(6)
                    DrDaily("TP_In7") = tpdateIn(7)
                    DrDaily("TP_Out7") = tpdateOut(7)
                    DrDaily("TP_In8") = tpdateIn(8)
                    DrDaily("TP_Out8") = tpdateOut(8)
                    DrDaily("TP_In9") = tpdateIn(9)
                    DrDaily("TP_Out9") = tpdateOut(9)
                    DrDaily("TP_In10") = tpdateIn(10)
                    DrDaily("TP_Out10") = tpdateOut(10)
                    DrDaily("TP_Status1") = tpStatus(1)
                    DrDaily("TP_Status2") = tpStatus(2)
                    DrDaily("TP_Status3") = tpStatus(3)
                    DrDaily("TP_Status4") = tpStatus(4)
                    DrDaily("TP_Status5") = tpStatus(5)
                    DrDaily("TP_Status6") = tpStatus(6)
                    DrDaily("TP_Status7") = tpStatus(7)
                    DrDaily("TP_Status8") = tpStatus(8)
                    DrDaily("TP_Status9") = tpStatus(9)
                    DrDaily("TP_Status10") = tpStatus(10)
                    DrDaily("Reasons") = Reasons
                    For i As Integer = 1 To DayLeave.Length
                        ' i.ToString("#00") gives Leave01 for DayLeave(0) up to Leave20 for
                        ' DayLeave(19).
                        DrDaily("Leave" & i.ToString("#00")) = DayLeave(i - 1)
                    Next
                    DT_ShiftDaily.Rows.Add(DrDaily)
                    ' The flag is set without Exit While, so the loop runs again on the same row,
                    ' which now opens the next group.
                    cFlagLoopEmp = True
                End If
            End While
        Next
        ' The last group is never followed by a row with a different key, so it is closed here
        ' with the same steps as the Else branch. An empty DT_ShiftTable produces no row.
        If DT_ShiftTable.Rows.Count <> 0 Then
            '//////////////////////////////////////////////////////////////////////////////////'
            'FOR GET DATA USING IN CALCULATE OT RULE'
            For I As Integer = 0 To 7 'print 2'
                Select Case I
                    Case 0
                        TlLateTime = CalcTimeRule(ArrTm(I, 2), I, TlLateTime, ArrTm)
                    Case 1
                        TlEarlyTime = CalcTimeRule(ArrTm(I, 2), I, TlEarlyTime, ArrTm)
                    Case 2
                        TlOt10 = CalcTimeRule(ArrTm(I, 2), I, TlOt10, ArrTm)
                    Case 3
                        TlOt15 = CalcTimeRule(ArrTm(I, 2), I, TlOt15, ArrTm)
                    Case 4
                        TlOt20 = CalcTimeRule(ArrTm(I, 2), I, TlOt20, ArrTm)
                    Case 5
                        TlOt25 = CalcTimeRule(ArrTm(I, 2), I, TlOt25, ArrTm)
                    Case 6
                        TlOt30 = CalcTimeRule(ArrTm(I, 2), I, TlOt30, ArrTm)
                    Case 7
                        TlOt35 = CalcTimeRule(ArrTm(I, 2), I, TlOt35, ArrTm)
                End Select
            Next
            'Cal For Leave'
            For I As Integer = 0 To LeaveTypeUsed.Length - 1
                If LeaveTypeUsed(I) Then
                    Reasons = Reasons & ReturnLvName(I + 3) & "  "
                End If
            Next
            Dim DrDaily As DataRow = DT_ShiftDaily.NewRow
            DrDaily("Name") = EmpName
            DrDaily("Emp_No") = KeyEmpBfr
            DrDaily("WDATE") = ShiftIn

            DrDaily("Normal") = TlNormalTime.ToString(RoundValue)
            DrDaily("Actual") = TlCalActP.ToString(RoundValue)
            DrDaily("NormalDay") = TlCalAct.ToString(RoundValue)
            DrDaily("ActualDay") = TlActPrice.ToString(RoundValue)

            DrDaily("Late") = TlLateTime.ToString(RoundValue)
            DrDaily("Early") = TlEarlyTime.ToString(RoundValue)
            DrDaily("Absent") = TlAbsendTime.ToString(RoundValue)
            DrDaily("Leave_Inc") = TlLeaveInc.ToString(RoundValue)
            DrDaily("Leave_Dec") = TlLeaveDec.ToString(RoundValue)
            DrDaily("Dayoff") = TlDayOff.ToString(RoundValue)
            DrDaily("OT10") = TlOt10.ToString(RoundValue)
            DrDaily("OT15") = TlOt15.ToString(RoundValue)
            DrDaily("OT20") = TlOt20.ToString(RoundValue)
            DrDaily("OT25") = TlOt25.ToString(RoundValue)
            DrDaily("OT30") = TlOt30.ToString(RoundValue)
            DrDaily("OT35") = TlOt35.ToString(RoundValue)
            DrDaily("BufNormal") = BfrBufNormal.ToString(RoundValue)
            DrDaily("BufNormalDay") = BfrBufWage.ToString(RoundValue)
            'TimeBase Table'
            DrDaily("TP_In1") = tpdateIn(1)
            DrDaily("TP_Out1") = tpdateOut(1)
            DrDaily("TP_In2") = tpdateIn(2)
            DrDaily("TP_Out2") = tpdateOut(2)
            DrDaily("TP_In3") = tpdateIn(3)
            DrDaily("TP_Out3") = tpdateOut(3)
            DrDaily("TP_In4") = tpdateIn(4)
            DrDaily("TP_Out4") = tpdateOut(4)
            DrDaily("TP_In5") = tpdateIn(5)
            DrDaily("TP_Out5") = tpdateOut(5)
            DrDaily("TP_In6") = tpdateIn(6)
            DrDaily("TP_Out6") = tpdateOut(6)
            DrDaily("TP_In7") = tpdateIn(7)
            DrDaily("TP_Out7") = tpdateOut(7)
            DrDaily("TP_In8") = tpdateIn(8)
            DrDaily("TP_Out8") = tpdateOut(8)
            DrDaily("TP_In9") = tpdateIn(9)
            DrDaily("TP_Out9") = tpdateOut(9)
            DrDaily("TP_In10") = tpdateIn(10)
            DrDaily("TP_Out10") = tpdateOut(10)
            DrDaily("TP_Status1") = tpStatus(1)
            DrDaily("TP_Status2") = tpStatus(2)
            DrDaily("TP_Status3") = tpStatus(3)
            DrDaily("TP_Status4") = tpStatus(4)
            DrDaily("TP_Status5") = tpStatus(5)
            DrDaily("TP_Status6") = tpStatus(6)
            DrDaily("TP_Status7") = tpStatus(7)
            DrDaily("TP_Status8") = tpStatus(8)
            DrDaily("TP_Status9") = tpStatus(9)
            DrDaily("TP_Status10") = tpStatus(10)
            DrDaily("Reasons") = Reasons
            For i As Integer = 1 To DayLeave.Length
                DrDaily("Leave" & i.ToString("#00")) = DayLeave(i - 1)
            Next
            DT_ShiftDaily.Rows.Add(DrDaily)
        End If
        'Fix Error Progress'
        If Rp_Count < (BgwCal_EmpCount * 8) Then
            ' Raises the counter to eight steps per employee whatever pass two added. Example: 5
            ' employees end this pass at 40.
            Rp_Count = BgwCal_EmpCount * 8
            'RP_Progress'
            BgWCalculate.ReportProgress(Rp_Count)
        End If
        ' A 50 ms pause after the pass's final progress report.
        Threading.Thread.Sleep(50)
        'Start Summary'''''''''''''''''''''''''''''''''''''
        '1.Create New Datatable'
        'Get Data from ShiftTable'
        'DT_ShiftTable'
        'Start CalCulate from DT_ShiftTable'
        'เตรียมตัวแปรสำหรับการทำงาน'
        ReDim ArrDay(61, 15)
        ' ArrDay holds one row per period day, 62 at most to match ArrDate, and sixteen measures
        ' in the daily column order from Normal to OT35. ArrLeave holds the twenty per-type leave
        ' sums. Both are cleared again at each employee.
        ReDim ArrLeave(19)
        ' Fm(0), Fm(1) and Fm(2) say whether Leave_Inc, Leave_Dec and the per-type leave columns
        ' are summed as day fractions ("dd") or as stored. A field with no header row keeps
        ' Nothing and is summed as stored.
        Dim Fm(2) As String
        'Create Select SQL'
        'Use in (1,2)'
        QuerySelectCommand.GetTable("*", "ATT_Header_LeaveLimit", " ORDER BY HeaderShift_Order ASC", DT_ColumnLeave, DT_ColumnLeaveFlag)
        ' DT_ColumnLeave, ordered by HeaderShift_Order, names the leave columns that the summary
        ' fills. DT_ColumnShiftSum sets the three Fm flags.
        QuerySelectCommand.GetTable("*", "ATT_Header_ShiftSum", " ORDER BY HeaderShift_Order ASC", DT_ColumnShiftSum, DT_ColumnShiftSumFlag)
        For Each DrShiftSum As DataRow In DT_ColumnShiftSum.Rows
            ' A HeaderShift_Format whose first two characters are dd switches that field to day
            ' fractions; any other format keeps the stored hours.
            If DrShiftSum("HeaderShift_Field") = "Leave_Inc" Then
                'Start Calculate'
                If Mid(DrShiftSum("HeaderShift_Format"), 1, 2) = "dd" Then
                    Fm(0) = "dd"
                Else
                    Fm(0) = "0"
                End If
            ElseIf DrShiftSum("HeaderShift_Field") = "Leave_Dec" Then
                'Start Calculate'
                If Mid(DrShiftSum("HeaderShift_Format"), 1, 2) = "dd" Then
                    Fm(1) = "dd"
                Else
                    Fm(1) = "0"
                End If
            ElseIf DrShiftSum("HeaderShift_Field") = "Loop_Leave" Then
                'Start Calculate'
                If Mid(DrShiftSum("HeaderShift_Format"), 1, 2) = "dd" Then
                    Fm(2) = "dd"
                Else
                    Fm(2) = "0"
                End If
            End If
        Next
        'Condition'
        KeyEmpAfr = ""
        ' The summary pass reuses the daily pass's variables, so the key, name, flag and all
        ' totals start again from empty.
        KeyEmpBfr = ""
        EmpName = ""
        cFlagLoopEmp = True
        TlNormalTime = 0
        TlCalActP = 0
        TlCalAct = 0
        TlActPrice = 0
        TlLateTime = 0
        TlEarlyTime = 0
        TlAbsendTime = 0
        TlLeaveInc = 0
        TlLeaveDec = 0
        TlDayOff = 0
        TlOt10 = 0
        TlOt15 = 0
        TlOt20 = 0
        TlOt25 = 0
        TlOt30 = 0
        TlOt35 = 0
        BfrBufNormal = 0
        BfrBufWage = 0
        EmpNameBfr = ""
        '<SummaryDaily>
        For Each DrDaily As DataRow In DT_ShiftDaily.Rows
            ' Groups consecutive daily rows by Emp_No alone, so each employee's days become one
            ' summary row. WDATE is used only to place each day in ArrDay, and pass two writes an
            ' employee's days together.
            While True
                ' Opening an employee clears its totals along with ArrDay and ArrLeave, so day and
                ' leave figures never carry over to the next employee.
                If cFlagLoopEmp Then
                    KeyEmpBfr = DrDaily("Emp_No")
                    ShiftIn = DrDaily("WDate")
                    cFlagLoopEmp = False
                    TlNormalTime = 0
                    TlCalActP = 0
                    TlCalAct = 0
                    TlActPrice = 0
                    TlLateTime = 0
                    TlEarlyTime = 0
                    TlAbsendTime = 0
                    TlLeaveInc = 0
                    TlLeaveDec = 0
                    TlDayOff = 0
                    TlOt10 = 0
                    TlOt15 = 0
                    TlOt20 = 0
                    TlOt25 = 0
                    TlOt30 = 0
                    TlOt35 = 0
                    BfrBufNormal = 0
                    BfrBufWage = 0
                    ReDim ArrDay(61, 15)
                    ReDim ArrLeave(19)
                    ' One progress step per new employee, which makes nine per employee over the
                    ' three passes.
                    If EmpNameBfr <> KeyEmpBfr Then
                        'RP_Progress'
                        Rp_Count += 1
                        BgWCalculate.ReportProgress(Rp_Count)
                        'Use for up process'
                        If BgWCalculate.CancellationPending Then
                            Exit Sub
                        End If
                        EmpNameBfr = KeyEmpBfr
                    End If
                End If
                'Increase'
                KeyEmpAfr = DrDaily("Emp_No")
                Dim ShiftOut As Date = DrDaily("WDate")
                ' A row of the same employee is added to the totals and the loop moves on. A
                ' different employee falls through to write the open summary row first.
                If KeyEmpAfr = KeyEmpBfr Then
                    EmpName = DrDaily("Name")
                    TlNormalTime += CDbl(DrDaily("Normal"))
                    TlCalActP += CDbl(DrDaily("Actual"))
                    TlCalAct += CDbl(DrDaily("NormalDay"))
                    TlActPrice += CDbl(DrDaily("ActualDay"))
                    TlLateTime += CDbl(DrDaily("Late"))
                    TlEarlyTime += CDbl(DrDaily("Early"))
                    TlAbsendTime += CDbl(DrDaily("Absent"))

                    If Fm(0) = "dd" Then
                        ' Example: Leave_Inc 4 with BufNormal 8 adds 0.5. A day with BufNormal 0
                        ' gives no day fraction and adds nothing.
                        If CDbl(DrDaily("BufNormal")) <> 0 Then TlLeaveInc += CDbl(DrDaily("Leave_Inc")) / CDbl(DrDaily("BufNormal"))
                    Else
                        TlLeaveInc += CDbl(DrDaily("Leave_Inc"))
                    End If
                    ' Leave_Dec follows the same rule under Fm(1); days with BufNormal 0 add
                    ' nothing in day mode.
                    If Fm(1) = "dd" Then
                        If CDbl(DrDaily("BufNormal")) <> 0 Then TlLeaveDec += CDbl(DrDaily("Leave_Dec")) / CDbl(DrDaily("BufNormal"))
                    Else
                        TlLeaveDec += CDbl(DrDaily("Leave_Dec"))
                    End If

                    TlDayOff += CDbl(DrDaily("Dayoff"))
                    TlOt10 += CDbl(DrDaily("OT10"))
                    TlOt15 += CDbl(DrDaily("OT15"))
                    TlOt20 += CDbl(DrDaily("OT20"))
                    TlOt25 += CDbl(DrDaily("OT25"))
                    TlOt30 += CDbl(DrDaily("OT30"))
                    TlOt35 += CDbl(DrDaily("OT35"))
                    BfrBufNormal += CDbl(DrDaily("BufNormal"))
                    BfrBufWage += CDbl(DrDaily("BufNormalDay"))
                    ' ArrDate rises one day at a time from DtpDate1, so the search stops at the
                    ' first later date. A WDATE not in ArrDate is placed in no column, and its
                    ' figures reach only the totals. Example: with a period starting on the 1st, a
                    ' WDATE on the 3rd lands in ArrDay(2, ...).
                    For I As Integer = 0 To ArrDate.Length - 1
                        If ArrDate(I) = ShiftOut Then
                            '<Summary Shift>
                            ArrDay(I, 0) = CDbl(DrDaily("Normal"))
                            ArrDay(I, 1) = CDbl(DrDaily("Actual"))
                            ArrDay(I, 2) = CDbl(DrDaily("NormalDay"))
                            ArrDay(I, 3) = CDbl(DrDaily("ActualDay"))
                            ArrDay(I, 4) = CDbl(DrDaily("Late"))
                            ArrDay(I, 5) = CDbl(DrDaily("Early"))
                            ArrDay(I, 6) = CDbl(DrDaily("Absent"))
                            ArrDay(I, 7) = CDbl(DrDaily("Leave_Inc"))
                            ArrDay(I, 8) = CDbl(DrDaily("Leave_Dec"))
                            ArrDay(I, 9) = CDbl(DrDaily("Dayoff"))
                            ArrDay(I, 10) = CDbl(DrDaily("OT10"))
                            ArrDay(I, 11) = CDbl(DrDaily("OT15"))
                            ArrDay(I, 12) = CDbl(DrDaily("OT20"))
                            ArrDay(I, 13) = CDbl(DrDaily("OT25"))
                            ArrDay(I, 14) = CDbl(DrDaily("OT30"))
                            ArrDay(I, 15) = CDbl(DrDaily("OT35"))
                            Exit For
                        ElseIf ArrDate(I) > ShiftOut Then
                            Exit For
                        End If
                    Next
                    '<Summary Leave>
                    For Each DrColLeave As DataRow In DT_ColumnLeave.Rows
                        If DrColLeave("HeaderShift_ID") > 2 Then
                            'Cal Leave'
                            If Fm(2) = "dd" Then
                                If CDbl(DrDaily("BufNormal")) <> 0 Then ArrLeave(DrColLeave("HeaderShift_ID") - 3) += CDbl(DrDaily("Leave" & CInt(DrColLeave("HeaderShift_ID") - 2).ToString("#00"))) / CDbl(DrDaily("BufNormal"))
                            Else
                                ArrLeave(DrColLeave("HeaderShift_ID") - 3) += CDbl(DrDaily("Leave" & CInt(DrColLeave("HeaderShift_ID") - 2).ToString("#00")))
                            End If
                        End If
                    Next
                    ' The row is added to the open employee and the next daily row is taken.
                    Exit While
                End If
                'Insert Value'''''''''''''''''''''''''''
                Dim DrSummary As DataRow = DT_ShiftSum.NewRow
                DrSummary("Name") = EmpName
                DrSummary("Emp_No") = KeyEmpBfr

                DrSummary("Normal") = TlNormalTime.ToString(RoundValue)
                DrSummary("Actual") = TlCalActP.ToString(RoundValue)
                DrSummary("NormalDay") = TlCalAct.ToString(RoundValue)
                DrSummary("ActualDay") = TlActPrice.ToString(RoundValue)

                DrSummary("Late") = TlLateTime.ToString(RoundValue)
                DrSummary("Early") = TlEarlyTime.ToString(RoundValue)
                DrSummary("Absent") = TlAbsendTime.ToString(RoundValue)
                DrSummary("Leave_Inc") = TlLeaveInc.ToString(RoundValue)
                DrSummary("Leave_Dec") = TlLeaveDec.ToString(RoundValue)
                DrSummary("Dayoff") = TlDayOff.ToString(RoundValue)
                DrSummary("OT10") = TlOt10.ToString(RoundValue)
                DrSummary("OT15") = TlOt15.ToString(RoundValue)
                DrSummary("OT20") = TlOt20.ToString(RoundValue)
                DrSummary("OT25") = TlOt25.ToString(RoundValue)
                DrSummary("OT30") = TlOt30.ToString(RoundValue)
                DrSummary("OT35") = TlOt35.ToString(RoundValue)
                DrSummary("BufNormal") = BfrBufNormal.ToString(RoundValue)
                DrSummary("BufNormalDay") = BfrBufWage.ToString(RoundValue)
                For i As Integer = 1 To ArrDate.Length
                    ' DayNN carries each day's ActualDay from ArrDay column 3, for as many columns
                    ' as ArrDate has days. Example: a 31-day period fills Day01 to Day31.
                    DrSummary("Day" & i.ToString("#00")) = ArrDay(i - 1, 3)
                Next
                ' Leave01 to Leave20 carry the per-type sums in ArrLeave slot order.
                For i As Integer = 1 To ArrLeave.Length
                    DrSummary("Leave" & i.ToString("#00")) = ArrLeave(i - 1)
                Next
                DT_ShiftSum.Rows.Add(DrSummary)
                'Condition'
                cFlagLoopEmp = True
            End While
        Next
        ' Writes the last employee, which no later row closes. It runs only when pass two produced
        ' any daily row.
        If DT_ShiftDaily.Rows.Count <> 0 Then
            'Insert Value'''''''''''''''''''''''''''
            Dim DrSummary As DataRow = DT_ShiftSum.NewRow
            DrSummary("Name") = EmpName
            DrSummary("Emp_No") = KeyEmpBfr
            DrSummary("Normal") = TlNormalTime.ToString(RoundValue)
            DrSummary("Actual") = TlCalActP.ToString(RoundValue)
            DrSummary("NormalDay") = TlCalAct.ToString(RoundValue)
            DrSummary("ActualDay") = TlActPrice.ToString(RoundValue)
            DrSummary("Late") = TlLateTime.ToString(RoundValue)
            DrSummary("Early") = TlEarlyTime.ToString(RoundValue)
            DrSummary("Absent") = TlAbsendTime.ToString(RoundValue)
            DrSummary("Leave_Inc") = TlLeaveInc.ToString(RoundValue)
            DrSummary("Leave_Dec") = TlLeaveDec.ToString(RoundValue)
            DrSummary("Dayoff") = TlDayOff.ToString(RoundValue)
            DrSummary("OT10") = TlOt10.ToString(RoundValue)
            DrSummary("OT15") = TlOt15.ToString(RoundValue)
            DrSummary("OT20") = TlOt20.ToString(RoundValue)
            DrSummary("OT25") = TlOt25.ToString(RoundValue)
            DrSummary("OT30") = TlOt30.ToString(RoundValue)
            DrSummary("OT35") = TlOt35.ToString(RoundValue)
            DrSummary("BufNormal") = BfrBufNormal.ToString(RoundValue)
            DrSummary("BufNormalDay") = BfrBufWage.ToString(RoundValue)
            For i As Integer = 1 To ArrDate.Length
                DrSummary("Day" & i.ToString("#00")) = ArrDay(i - 1, 3)
            Next
            For i As Integer = 1 To ArrLeave.Length
                DrSummary("Leave" & i.ToString("#00")) = ArrLeave(i - 1)
            Next
            DT_ShiftSum.Rows.Add(DrSummary)
        End If
        'Fix Error Progress'
        If Rp_Count < (BgwCal_EmpCount * 9) Then
            ' Reaching nine steps per employee is what RunWorkerCompleted takes as a finished run.
            ' A return on cancellation skips this line.
            Rp_Count = BgwCal_EmpCount * 9
            'RP_Progress'
            BgWCalculate.ReportProgress(Rp_Count)
        End If
        ' A 50 ms pause after the last progress report, before the worker completes.
        Threading.Thread.Sleep(50)

    End Sub

    Private Sub FormShiftTime_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Every caption is looked up through LangText by its English text.
        Me.Text = LangText("Calculate time")
        tsbl_Firstdate.Text = LangText("From date")
        tsbl_Lastdate.Text = LangText("To date")
        TSB_CalTime.Text = LangText("Calculate time")
        ToolStripStatusLabel1.Text = LangText("Status :")
        PgCaption.Text = LangText("Ready")
        TabPage1.Text = LangText("Time view")
        TabPage2.Text = LangText("Daily view")
        TabPage3.Text = LangText("Sum view")
        lblWait.Text = LangText("Please wait")
        CancelCalculate.Text = LangText("Cancel")
        TSMI_ViewMain.Text = LangText("View")
        TSMI_ExpandDep.Text = LangText("Expand group")
        TSMI_ExpandAll.Text = LangText("Expand all")
        TSMI_CollapseAll.Text = LangText("Collapse all")
        TSMI_CheckedMain.Text = LangText("Selection")
        TSMI_CheckedAll.Text = LangText("Select all")
        TSMI_UnCheckedAll.Text = LangText("Unselect all")
        TSMI_SearchEmployee.Text = LangText("Search")
        ' Each group of menu items is enabled by its own GetPrivilege number, and TSB_CalTime by
        ' another. Items a user may not use stay visible but disabled.
        For Each Item As ToolStripMenuItem In {TSMI_TimeShiftPrint, TSMI_DayShiftPrint, TSMI_AllShiftPrint}
            Item.Text = LangText("Print")
            Item.Enabled = GetPrivilege(108)
        Next
        For Each Item As ToolStripMenuItem In {TSMI_TimeShiftExport, TSMI_DayShiftExport, TSMI_AllShiftExport}
            Item.Text = LangText("Export")
            Item.Enabled = GetPrivilege(109)
        Next
        For Each Item As ToolStripMenuItem In {TSMI_HeaderTimeShift, TSMI_HeaderDayShift, TSMI_HeaderAllShift}
            Item.Text = LangText("Display settings")
            Item.Enabled = GetPrivilege(107)
        Next
        For Each Item As ToolStripMenuItem In {TSMI_Timetablefilter, TSMI_DayFilter}
            Item.Text = LangText("Filter")
            Item.Enabled = GetPrivilege(106)
        Next
        TSB_CalTime.Enabled = GetPrivilege(104)

        ' The period starts as the current month, as in FormScheduleTemplate.
        For Each Picker As thDateTimePicker In {DTP_FindStart, DTP_FindStop}
            ' The pickers take their language, date format and year display from Var_Grobal.
            Picker.LanguageType = Var_Grobal.Var_Language
            Picker.CalendarFormat = Var_Grobal.Var_ShortDate
            Picker.YearShow = Var_Grobal.Var_Year
        Next
        ' The period defaults to the first through last day of the current month, with DaysInMonth
        ' giving the last day, for example 30 in a 30-day month. The values are assigned as text,
        ' which TSB_CalTime_Click converts back with CDate.
        DTP_FindStart.Value = CStr(DateSerial(Now.Year, Now.Month, 1))
        DTP_FindStop.Value = CStr(DateSerial(Now.Year, Now.Month, DateTime.DaysInMonth(Now.Year, Now.Month)))

        ' Employee nodes carry Tag 2 and Emp_Name as text, which the calculation looks up in
        ' DT_EmpTable.
        TreeViewEmployee.Nodes.Clear()
        ' The tree is rebuilt from DT_EmpComTable, DT_EmpDeptTable and DT_EmpTable and fully
        ' expanded, so every employee can be seen and checked at once.
        CreateTreeViewWithEmployee(TreeViewEmployee, DT_EmpComTable, DT_EmpDeptTable, DT_EmpTable)
        TreeViewEmployee.ExpandAll()
    End Sub

    ''' <summary>
    ''' Closing during a run only requests a stop. The worker ends at its next CancellationPending
    ''' check.
    ''' </summary>
    Private Sub FormShiftTime_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If BgWCalculate.IsBusy Then BgWCalculate.CancelAsync()
    End Sub

    Private Sub FormShiftTime_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The wait panel stays in the middle, and the tree's hide button halfway down its edge.
        PanelWait.Left = (ClientSize.Width - PanelWait.Width) \ 2
        ' Integer division keeps positions whole. Example: a client width of 800 and a panel width
        ' of 300 give Left 250.
        PanelWait.Top = (ClientSize.Height - PanelWait.Height) \ 2
        ButtonHide3View.Top = (ClientSize.Height - ButtonHide3View.Height) \ 2
    End Sub

    ''' <summary>
    ''' Calculates the checked employees over the chosen period (at most 62 days, the size of
    ''' ArrDate) in BgWCalculate. The tables the day loops read are loaded fresh first.
    ''' </summary>
    Private Sub TSB_CalTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSB_CalTime.Click
        ' A click during a run is ignored, so the fields and tables DoWork reads are not replaced
        ' under it.
        If BgWCalculate.IsBusy Then Exit Sub
        ' Both pickers must hold a date before anything is read or started.
        If Not IsDate(DTP_FindStart.Value) Or Not IsDate(DTP_FindStop.Value) Then
            MessageBox.Show(LangText("Please enter complete information"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        DtpDate1 = CDate(DTP_FindStart.Value)
        DtpDate2 = CDate(DTP_FindStop.Value)
        If DtpDate1 > DtpDate2 Then
            MessageBox.Show(LangText("Start date must be less than end date, please try again."), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' DateDiff counts the days between the dates, so a limit of 61 allows 62 days inclusive,
        ' the size of ArrDay's first dimension. Example: the 1st to the 31st gives 30, and ArrDate
        ' gets 31 entries.
        If DateDiff(DateInterval.Day, DtpDate1, DtpDate2) > 61 Then
            MessageBox.Show(LangText("Number of days selected. Must be less than 62 days or 2 months."), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' ArrDate gets one entry per day, DtpDate1 plus 0, 1, 2 and so on, in rising order. Pass
        ' three's day search relies on that order.
        ReDim ArrDate(DateDiff(DateInterval.Day, DtpDate1, DtpDate2))
        For i As Integer = 0 To ArrDate.Length - 1
            ArrDate(i) = DtpDate1.AddDays(i)
        Next
        ' The summary's Day01, Day02, ... columns and the export's day captions follow this.
        Var_ExportDate = ArrDate

        ' DT_Work and DT_EmpWorkFix are read in pass one to find each employee's fixed work and
        ' its style.
        QuerySelectCommand.GetTable("*", "ATT_DayTable", "", DT_Day, DT_DayFlag)
        QuerySelectCommand.GetTable("*", "ATT_TimeTable", "", DT_TimeTable, DT_TimeTableFlag)
        QuerySelectCommand.GetTable("*", "ATT_WorkTable", "", DT_Work, DT_WorkFlag)
        QuerySelectCommand.GetTable("*", "ALL_EmployeeWorkTableFix", "", DT_EmpWorkFix, DT_EmpWorkFixFlag)
        QuerySelectCommand.GetTable("*", "ATT_Header_LeaveLimit", "", DT_LeaveName, DT_LeaveNameFlag)

        ' The button stays disabled and the wait panel stays visible until RunWorkerCompleted
        ' undoes both.
        TSB_CalTime.Enabled = False
        lblWait.Text = LangText("Calculating")
        PgCaption.Text = LangText("Calculating")
        ProgressWait.Value = 0
        PanelWait.Visible = True
        ' The node collection arrives as e.Argument in DoWork, which hands it to
        ' FindTreeViewCheckedNodes.
        BgWCalculate.RunWorkerAsync(TreeViewEmployee.Nodes)
    End Sub

    ''' <summary>
    ''' CancelAsync only sets CancellationPending. RunWorkerCompleted still runs, sees the short
    ''' step count and empties the tables.
    ''' </summary>
    Private Sub CancelCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCalculate.Click
        ' The worker stops when it next starts an employee.
        BgWCalculate.CancelAsync()
    End Sub

    Private Sub BgWCalculate_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BgWCalculate.ProgressChanged
        ' DoWork counts 6, 2 and 1 steps per employee in its three phases.
        ProgressWait.Maximum = Math.Max(1, BgwCal_EmpCount * 9)
        ' Example: 4 employees give a Maximum of 36. Math.Max keeps Maximum at 1 when no employee
        ' was found, and Math.Min stops a value past Maximum from being assigned, which
        ' ProgressBar rejects with an exception.
        ProgressWait.Value = Math.Min(e.ProgressPercentage, ProgressWait.Maximum)
    End Sub

    Private Sub BgWCalculate_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BgWCalculate.RunWorkerCompleted
        PanelWait.Visible = False
        TSB_CalTime.Enabled = True
        ' On an exception the grids keep their previous content, and the worker's message is
        ' shown.
        If e.Error IsNot Nothing Then
            PgCaption.Text = LangText("Failed")
            MessageBox.Show(e.Error.Message, LangText("Error"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' DoWork brings Rp_Count to nine steps per employee only when it runs to the end; a
        ' cancelled run leaves no results.
        If Rp_Count < BgwCal_EmpCount * 9 Then
            DT_ShiftTable.Rows.Clear()
            DT_ShiftDaily.Rows.Clear()
            DT_ShiftSum.Rows.Clear()
            PgCaption.Text = LangText("Cancel")
        Else
            PgCaption.Text = LangText("Calculate completed")
        End If
        ' Runs after both finished and stopped runs, so a stopped run shows empty grids.
        ShowShiftTables()
    End Sub

    ''' <summary>
    ''' Builds the three views' columns from their header tables and fills them from the last
    ''' calculation; before the first calculation there is nothing to show.
    ''' </summary>
    Private Sub ShowShiftTables()
        If DT_ShiftSum Is Nothing Then Exit Sub
        ' Each view is set up in the same order: its grid columns first, then its cell styles
        ' applied from its result table.
        CreateHeaderDataGridViewShift(DataGridViewShift)
        CreateCellStypeShift(DT_ShiftTable)
        CreateHeaderDataGridViewShiftDaily(DataGridViewShiftDaily)
        CreateCellStypeShiftDaily(DT_ShiftDaily)
        CreateHeaderDataGridViewShiftSum(DataGridViewShiftSum)
        CreateCellStypeShiftSum(DT_ShiftSum)
    End Sub

#End Region

End Class
