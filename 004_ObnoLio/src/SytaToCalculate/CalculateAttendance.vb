Namespace SytaToCalculate
''' <summary>
''' The tables that FormShiftTime fills while it calculates, and the minute-to-time text that its
''' views, the time table form and the export show.
''' </summary>
Public Class CalculateAttendance

    ''' <summary>
    ''' The totals a daily row and a summary row share, all in minutes except the *Day columns
    ''' (days) and Absent and Dayoff (days).
    ''' </summary>
    Private Shared ReadOnly TotalFields() As String = {"Normal", "Actual", "NormalDay", "ActualDay", "Late", "Early", "Absent", _
        "Leave_Inc", "Leave_Dec", "Dayoff", "OT10", "OT15", "OT20", "OT25", "OT30", "OT35", "BufNormal", "BufNormalDay"}

    ''' <summary>
    ''' Minutes as hours and minutes, e.g. 485 gives "08:05" and 1500 gives "25:00". Fractions are
    ''' rounded to the nearest minute, and a negative value keeps its sign.
    ''' </summary>
    Public Shared Function Minute2TimeFormat(ByVal MinuteValue As Double) As String
        Dim AllMinute As Long = CLng(Math.Round(Math.Abs(MinuteValue)))
        Minute2TimeFormat = (AllMinute \ 60).ToString("00") & ":" & (AllMinute Mod 60).ToString("00")
        If MinuteValue < 0 And AllMinute > 0 Then Minute2TimeFormat = "-" & Minute2TimeFormat
    End Function

    ''' <summary>
    ''' One row per employee, date and time table slot, as CALATTENDANCE writes it. Shift_Cin and
    ''' Shift_Cout hold Nothing (no punch) rather than DBNull, because the views compare them with
    ''' Nothing.
    ''' </summary>
    Public Shared Sub GenNewShiftTable(ByRef DT_ShiftTable As DataTable)
        DT_ShiftTable = New DataTable("ShiftTable")
        AddColumns(DT_ShiftTable, GetType(Integer), "Shift_Emp_ID", "Shift_Type", "Shift_Reasons")
        AddColumns(DT_ShiftTable, GetType(String), "Shift_Emp_SN", "Shift_Emp_Name", "Shift_TimeTable", "Shift_TimeIn", "Shift_TimeOut", "Shift_Status")
        AddColumns(DT_ShiftTable, GetType(Date), "Shift_Date", "Shift_Cin", "Shift_Cout")
        AddColumns(DT_ShiftTable, GetType(Double), "Shift_Normal", "Shift_Real", "Shift_NormalDay", "Shift_RealDay", _
                   "Shift_Late", "Shift_Early", "Shift_BufNormal", "Shift_BufNormalDay")
    End Sub

    ''' <summary>
    ''' One row per employee and date: the day's totals, up to ten punch pairs with their status,
    ''' and the leave of each leave type in Leave01 to Leave20.
    ''' </summary>
    Public Shared Sub GenNewShiftTableDaily(ByRef DT_ShiftDaily As DataTable)
        DT_ShiftDaily = New DataTable("ShiftDaily")
        AddColumns(DT_ShiftDaily, GetType(String), "Name", "Emp_No", "Reasons")
        AddColumns(DT_ShiftDaily, GetType(Date), "WDATE")
        AddColumns(DT_ShiftDaily, GetType(Double), TotalFields)
        For i As Integer = 1 To 10
            AddColumns(DT_ShiftDaily, GetType(Date), "TP_In" & i, "TP_Out" & i)
            AddColumns(DT_ShiftDaily, GetType(String), "TP_Status" & i)
        Next
        AddNumberedColumns(DT_ShiftDaily, "Leave", 20)
    End Sub

    ''' <summary>
    ''' One row per employee: the period's totals, Day01 onwards (one per date of
    ''' Var_ExportDate, the period being calculated) and Leave01 to Leave20.
    ''' </summary>
    Public Shared Sub GenNewShiftTableSum(ByRef DT_ShiftSum As DataTable)
        DT_ShiftSum = New DataTable("ShiftSum")
        AddColumns(DT_ShiftSum, GetType(String), "Name", "Emp_No")
        AddColumns(DT_ShiftSum, GetType(Double), TotalFields)
        AddNumberedColumns(DT_ShiftSum, "Day", Var_ExportDate.Length)
        AddNumberedColumns(DT_ShiftSum, "Leave", 20)
    End Sub

    Private Shared Sub AddColumns(ByVal Table As DataTable, ByVal ColumnType As Type, ByVal ParamArray Names() As String)
        For Each Name As String In Names
            Table.Columns.Add(Name, ColumnType)
        Next
    End Sub

    ''' <summary>
    ''' Double columns Prefix01 to PrefixNN, e.g. "Day", 3 gives Day01, Day02, Day03.
    ''' </summary>
    Private Shared Sub AddNumberedColumns(ByVal Table As DataTable, ByVal Prefix As String, ByVal Count As Integer)
        For i As Integer = 1 To Count
            Table.Columns.Add(Prefix & i.ToString("00"), GetType(Double))
        Next
    End Sub

End Class
End Namespace
