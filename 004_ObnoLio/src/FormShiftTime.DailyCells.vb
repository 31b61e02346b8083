' Fills the daily shift grid from a table of computed attendance rows, one grid row per data row,
' with columns placed in the order and display format given by the DT_ColumnShiftDaily
' configuration table. For each enabled configured column, the format string sets the form-level
' Config_TimeNumber and Config_NormalReal fields, and the same pass reads them at once to show
' minute totals as time text, hours, day fractions or raw numbers. Zeros can be blanked through
' Config_ZeroIsNull. Punch columns TP_In1 to TP_In10 and TP_Out1 to TP_Out10 are paired with their
' TP_Status column, whose slash-separated code blanks empty punches and colours the cell for day
' off, holiday, leave, late or early. The colour fields, Config_ZeroIsNull and the FlagCinData and
' FlagCoutData switches are only read here, so they must hold their values before the call.
Imports System.Data.OleDb
Imports ZKFPEngXControl
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Net.Mime.MediaTypeNames
Imports Microsoft.Office.Interop
Imports TeamNet.Data
Imports TeamNet.Data.File
Imports Microsoft.Office.Interop.Excel
Partial Public Class FormShiftTime
    Inherits System.Windows.Forms.Form

#Region "Data Declare Veriable"

#End Region

#Region "Cell Style Shift Daily"
    ''' <summary>
    ''' Rebuilds every grid row from dtDataview, so any rows, values or styles already in
    ''' DataGridViewShiftDaily are discarded first. Each cell is addressed by column name, so every
    ''' enabled HeaderShift_Field must exist both as a grid column and as a column of dtDataview,
    ''' and a missing name throws. Numeric fields go through CDbl and punch fields through CDate, so
    ''' a DBNull in those columns raises a cast error rather than producing an empty cell.
    ''' </summary>
    Private Sub CreateCellStypeShiftDaily(ByVal dtDataview As DataTable)
        ' DateValue is never assigned, so it keeps the default Date value, midnight on 1 January
        ' 0001. CDate("00:00:00") yields that same value, so both empty-punch tests below compare
        ' against one moment.
        Dim DateValue As Date
        Dim tpInPrefix As String
        Dim arrTP() As String
        Dim tpStatusPrefix As String
        ' The prefixes are joined with a slot number from 1 to 10; for example, "TP_In" & 3 gives
        ' TP_In3, whose status is read from TP_Status3, so each In/Out pair shares one status
        ' column.
        tpInPrefix = "TP_In"
        Dim tpOutPrefix = "TP_Out"
        tpStatusPrefix = "TP_Status"


        ' Clearing first means the row added for data row iRow sits at grid index iRow, which
        ' every cell write below relies on.
        DataGridViewShiftDaily.Rows.Clear()
        For iRow As Integer = 0 To (dtDataview.Rows.Count - 1)
            If dtDataview.Rows.Count = 0 Then Exit For
            DataGridViewShiftDaily.Rows.Add()
            ' Columns are placed by HeaderShift_order: for each position from 1 to N, the whole
            ' configuration table is scanned for the enabled row with that order. A position with
            ' no enabled row is skipped, and because the loop stops at the row count N, an order
            ' above N is never shown.
            For i As Integer = 1 To DT_ColumnShiftDaily.Rows.Count
                For Each row As DataRow In DT_ColumnShiftDaily.Rows
                    Dim _strHeader, _strFormat, _TP_Status As String
                    _strHeader = "" : _strFormat = "" : _TP_Status = ""
                    ' Rows with HeaderShift_Status False are ignored even when their order
                    ' matches.
                    If row!HeaderShift_Status = True And
                        row!HeaderShift_order = i Then
                        _strHeader = row!HeaderShift_Field
                        _strFormat = row!HeaderShift_Format
                        ' The format picks the display unit: exactly "HH:mm" means time text, a
                        ' leading "HH" means hours, a leading "dd" means days, and anything else
                        ' means raw minutes. For "HH:mm", Config_NormalReal keeps whatever the
                        ' previous column set, but every branch that reads it tests Time first.
                        ' Both fields keep the last column's values after the method returns.
                        If _strFormat = "HH:mm" Then
                            Config_TimeNumber = "Time"
                        ElseIf Mid(_strFormat, 1, 2) = "HH" Then
                            ' Mid from position 3 drops the two-letter unit prefix; for example,
                            ' "HH0.0" becomes "0.0".
                            _strFormat = Mid(_strFormat, 3)
                            Config_TimeNumber = "Number"
                            Config_NormalReal = "Hour"
                        ElseIf Mid(_strFormat, 1, 2) = "dd" Then
                            _strFormat = Mid(_strFormat, 3)
                            Config_TimeNumber = "Number"
                            Config_NormalReal = "Day"
                        Else
                            Config_TimeNumber = "Number"
                            Config_NormalReal = "Minute"
                        End If
                        ' The raw value is written first and remains for any field not named in
                        ' the branches below, such as text or date columns; the named branches
                        ' then overwrite it.
                        DataGridViewShiftDaily(_strHeader, iRow).Value = dtDataview.Rows(iRow).Item(_strHeader)
                        If _strHeader = "Normal" Or _strHeader = "Actual" Then 'Xét định dạng thời gian (phút/Giờ/)
                            ' VB's And evaluates both sides, so CDbl runs even when
                            ' Config_ZeroIsNull is not "Yes". With "Yes", a zero total shows as an
                            ' empty cell.
                            If CDbl(dtDataview.Rows(iRow).Item(_strHeader)) = 0 And Config_ZeroIsNull = "Yes" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = Nothing
                            ElseIf Config_TimeNumber = "Time" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(dtDataview.Rows(iRow).Item(_strHeader))

                            ElseIf Config_NormalReal = "Hour" Then
                                ' Minutes become hours by dividing by 60; for example, 90 minutes
                                ' shows as 1.5. A "dd" format reaches the raw-minutes Else here,
                                ' because only the Leave columns convert to days.
                                DataGridViewShiftDaily(_strHeader, iRow).Value = CDbl(dtDataview.Rows(iRow).Item(_strHeader)) / 60
                            Else
                                DataGridViewShiftDaily(_strHeader, iRow).Value = dtDataview.Rows(iRow).Item(_strHeader)
                            End If
                        ElseIf _strHeader = "NormalDay" Or _strHeader = "ActualDay" Then '25/8/2020
                            If CDbl(dtDataview.Rows(iRow).Item(_strHeader)) = 0 And Config_ZeroIsNull = "Yes" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = Nothing
                            Else
                                DataGridViewShiftDaily(_strHeader, iRow).Value = dtDataview.Rows(iRow).Item(_strHeader)
                            End If

                        ElseIf _strHeader = "Absent" Or _strHeader = "Dayoff" Then
                            If CDbl(dtDataview.Rows(iRow).Item(_strHeader)) = 0 And Config_ZeroIsNull = "Yes" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = Nothing
                            Else
                                DataGridViewShiftDaily(_strHeader, iRow).Value = dtDataview.Rows(iRow).Item(_strHeader)
                            End If
                        ElseIf _strHeader = "Leave_Inc" Or _strHeader = "Leave_Dec" Then
                            If CDbl(dtDataview.Rows(iRow).Item(_strHeader)) = 0 And Config_ZeroIsNull = "Yes" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = Nothing
                            ElseIf Config_TimeNumber = "Time" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(dtDataview.Rows(iRow).Item(_strHeader))
                            ElseIf Config_NormalReal = "Day" Then
                                ' Leave is shown as a fraction of the day's normal minutes, e.g.
                                ' 240 / 480 = 0.5 day. A zero BufNormal gives no day fraction, so
                                ' the cell is left empty.
                                If CDbl(dtDataview.Rows(iRow).Item("BufNormal")) = 0 Then
                                    DataGridViewShiftDaily(_strHeader, iRow).Value = Nothing
                                Else
                                    DataGridViewShiftDaily(_strHeader, iRow).Value = CDbl(dtDataview.Rows(iRow).Item(_strHeader)) / CDbl(dtDataview.Rows(iRow).Item("BufNormal"))
                                End If
                            ElseIf Config_NormalReal = "Hour" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = CDbl(dtDataview.Rows(iRow).Item(_strHeader)) / 60
                            Else
                                DataGridViewShiftDaily(_strHeader, iRow).Value = dtDataview.Rows(iRow).Item(_strHeader)
                            End If
                        ElseIf _strHeader = "Late" Or _strHeader = "Early" Then
                            If CDbl(dtDataview.Rows(iRow).Item(_strHeader)) = 0 And Config_ZeroIsNull = "Yes" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = Nothing
                            ElseIf Config_TimeNumber = "Time" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(dtDataview.Rows(iRow).Item(_strHeader))
                            ElseIf Config_NormalReal = "Hour" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = CDbl(dtDataview.Rows(iRow).Item(_strHeader)) / 60
                            Else
                                DataGridViewShiftDaily(_strHeader, iRow).Value = dtDataview.Rows(iRow).Item(_strHeader)
                            End If
                        ElseIf _strHeader = "OT10" Or _strHeader = "OT15" Or _strHeader = "OT20" Then
                            If CDbl(dtDataview.Rows(iRow).Item(_strHeader)) = 0 And Config_ZeroIsNull = "Yes" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = Nothing
                            ElseIf Config_TimeNumber = "Time" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(dtDataview.Rows(iRow).Item(_strHeader))
                            ElseIf Config_NormalReal = "Hour" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = CDbl(dtDataview.Rows(iRow).Item(_strHeader)) / 60
                            Else
                                DataGridViewShiftDaily(_strHeader, iRow).Value = dtDataview.Rows(iRow).Item(_strHeader)
                            End If

                        ElseIf _strHeader = "OT25" Or _strHeader = "OT30" Or _strHeader = "OT35" Then
                            If CDbl(dtDataview.Rows(iRow).Item(_strHeader)) = 0 And Config_ZeroIsNull = "Yes" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = Nothing
                            ElseIf Config_TimeNumber = "Time" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(dtDataview.Rows(iRow).Item(_strHeader))
                            ElseIf Config_NormalReal = "Hour" Then
                                DataGridViewShiftDaily(_strHeader, iRow).Value = CDbl(dtDataview.Rows(iRow).Item(_strHeader)) / 60
                            Else
                                DataGridViewShiftDaily(_strHeader, iRow).Value = dtDataview.Rows(iRow).Item(_strHeader)
                            End If

                        End If
                        ' Each of the ten slots is tried against the current header. Headers that
                        ' match no slot, such as Normal or OT10, skip punch handling entirely.
                        For j As Integer = 1 To 10
                            If _strHeader = tpInPrefix & j Then
                                ' IIf turns a DBNull status into Nothing. Comparing a String with
                                ' Nothing by <> treats Nothing and the empty string alike, so both
                                ' a missing and an empty status take the Else branch, which blanks
                                ' the punch cell.
                                _TP_Status = IIf(IsDBNull(dtDataview.Rows(iRow).Item(tpStatusPrefix & j)) = True, Nothing, dtDataview.Rows(iRow).Item(tpStatusPrefix & j))
                                If _TP_Status <> Nothing Then
                                    ' The status is read by position: part 0 is checked for "N",
                                    ' part 1 for the day kind, and part 2 only when part 1 is
                                    ' "NR". A status with fewer parts than the code reads raises
                                    ' IndexOutOfRangeException; for example, "N/NR/LE" supplies
                                    ' all three.
                                    arrTP = _TP_Status.Split("/")
                                    ' Whichever way part 0 reads, a punch equal to that default
                                    ' midnight is blanked and given the UnDefine colours. The
                                    ' day-kind colours that follow can then replace those colours.
                                    If arrTP(0) = "N" Then
                                        If CDate(dtDataview.Rows(iRow).Item(_strHeader)) = CDate("00:00:00") Then
                                            DataGridViewShiftDaily(_strHeader, iRow).Value = Nothing
                                            DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_UnDefine
                                            DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_UnDefine
                                        End If
                                    Else
                                        If CDate(dtDataview.Rows(iRow).Item(_strHeader)) = DateValue Then
                                            DataGridViewShiftDaily(_strHeader, iRow).Value = Nothing
                                            DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_UnDefine
                                            DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_UnDefine
                                        End If
                                    End If

                                    ' Day-kind colours apply when either FlagCinData or
                                    ' FlagCoutData is True, and both flags set the same colours.
                                    ' DF gives the DayOff colours, HD the Holiday colours, and +LV
                                    ' and -LV share the Leave colours.
                                    Select Case arrTP(1)
                                        Case "DF"
                                            If FlagCinData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_DayOff
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_DayOff
                                            End If
                                            If FlagCoutData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_DayOff
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_DayOff
                                            End If

                                        Case "HD"
                                            If FlagCinData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Holiday
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Holiday
                                            End If
                                            If FlagCoutData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Holiday
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Holiday
                                            End If

                                        Case "+LV"
                                            If FlagCinData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Leave
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Leave
                                            End If
                                            If FlagCoutData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Leave
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Leave
                                            End If
                                        Case "-LV"
                                            If FlagCinData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Leave
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Leave
                                            End If
                                            If FlagCoutData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Leave
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Leave
                                            End If

                                    End Select
                                    ' On a normal day, the In cell takes the Late colours for NL
                                    ' or LE, gated by FlagCinData. NE leaves the In cell
                                    ' unchanged.
                                    If arrTP(1) = "NR" Then
                                        Select Case arrTP(2)
                                            Case "NL"
                                                If FlagCinData = True Then
                                                    DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Late
                                                    DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Late
                                                End If
                                            Case "NE"
                                                If FlagCoutData = True Then
                                                End If
                                            Case "LE"
                                                If FlagCinData = True Then
                                                    DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Late
                                                    DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Late
                                                End If
                                                If FlagCoutData = True Then
                                                End If
                                        End Select
                                    End If
                                    ' Leaves the slot loop once this header's slot is handled;
                                    ' equality matching means no other j can match the same header
                                    ' name.
                                    Exit For

                                Else
                                    ' With no status, the punch value written earlier is replaced
                                    ' by an empty string, so the time is hidden and no colour is
                                    ' applied.
                                    DataGridViewShiftDaily(_strHeader, iRow).Value = ""
                                End If
                            ElseIf _strHeader = tpOutPrefix & j Then
                                ' The Out punch reads the same TP_Status column as the In punch of
                                ' its slot, so one status code drives the colours of both cells in
                                ' the pair.
                                _TP_Status = IIf(IsDBNull(dtDataview.Rows(iRow).Item(tpStatusPrefix & j)) = True, Nothing, dtDataview.Rows(iRow).Item(tpStatusPrefix & j))
                                If _TP_Status <> Nothing Then
                                    arrTP = _TP_Status.Split("/")
                                    If arrTP(0) = "N" Then
                                        If CDate(dtDataview.Rows(iRow).Item(_strHeader)) = CDate("00:00:00") Then
                                            DataGridViewShiftDaily(_strHeader, iRow).Value = Nothing
                                            DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_UnDefine
                                            DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_UnDefine
                                        End If
                                    Else
                                        If CDate(dtDataview.Rows(iRow).Item(_strHeader)) = DateValue Then
                                            DataGridViewShiftDaily(_strHeader, iRow).Value = Nothing
                                            DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_UnDefine
                                            DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_UnDefine
                                        End If
                                    End If

                                    Select Case arrTP(1)
                                        Case "DF"
                                            If FlagCinData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_DayOff
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_DayOff
                                            End If
                                            If FlagCoutData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_DayOff
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_DayOff
                                            End If

                                        Case "HD"
                                            If FlagCinData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Holiday
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Holiday
                                            End If
                                            If FlagCoutData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Holiday
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Holiday
                                            End If

                                        Case "+LV"
                                            If FlagCinData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Leave
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Leave
                                            End If
                                            If FlagCoutData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Leave
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Leave
                                            End If
                                        Case "-LV"
                                            If FlagCinData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Leave
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Leave
                                            End If
                                            If FlagCoutData = True Then
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Leave
                                                DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Leave
                                            End If

                                    End Select
                                    ' This mirrors the In rule: the Out cell takes the Early
                                    ' colours for NE or LE, gated by FlagCoutData, and NL leaves
                                    ' it unchanged.
                                    If arrTP(1) = "NR" Then
                                        Select Case arrTP(2)
                                            Case "NL"
                                                If FlagCinData = True Then
                                                End If
                                            Case "NE"
                                                If FlagCoutData = True Then
                                                    DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Early
                                                    DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Early
                                                End If
                                            Case "LE"
                                                If FlagCinData = True Then
                                                End If
                                                If FlagCoutData = True Then
                                                    DataGridViewShiftDaily(_strHeader, iRow).Style.BackColor = BackColorConFig_Early
                                                    DataGridViewShiftDaily(_strHeader, iRow).Style.ForeColor = ForeColorConFig_Early
                                                End If
                                        End Select
                                    End If
                                    Exit For

                                Else
                                    DataGridViewShiftDaily(_strHeader, iRow).Value = ""
                                End If
                            End If
                        Next
                        ' Stops the configuration scan after the first enabled row with order i,
                        ' so if two enabled rows share an order, only the first in table order is
                        ' shown.
                        Exit For
                    End If

                Next
            Next
        Next
        ' Repaints the grid once, after all rows, values and styles have been set.
        DataGridViewShiftDaily.Refresh()
    End Sub

#End Region

End Class
