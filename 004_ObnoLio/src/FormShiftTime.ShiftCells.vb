' Fills the shift grid from a table of shift records and colours the clock-in and clock-out cells
' from each record's status code. For each record row, the code walks the column-definition table
' DT_ColumnShift in display order. It reads each enabled column's format string into the
' form-level Config_TimeNumber and Config_NormalReal, then uses them to convert duration values
' before writing the cell. Cells are addressed by the HeaderShift_Field name, so the grid needs a
' column of each such name. FlagCinData and FlagCoutData are form-level and are reset per row.
' They record whether the clock cells were filled, and the colouring step reads them.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class FormShiftTime
    Inherits System.Windows.Forms.Form

    'Datagridview Timeshift  
    ''' <summary>
    ''' Fills DataGridViewShift from dtDataview, one grid row per data row in the same order, then
    ''' colours the Shift_Cin and Shift_Cout cells from the row's Shift_Status.
    ''' </summary>
    Private Sub CreateCellStypeShift(ByVal dtDataview As DataTable)
        ' Holds the parts of Shift_Status split on "/". Part 0 is always read, part 1 is always
        ' read, and part 2 is read only when part 1 is "NR". A status with fewer parts than the
        ' code reads raises an index error.
        Dim DateStatus() As String
        Dim shiftStatus As String
        Dim findFormatTime As String
        Dim filedname As String
        ' Maps the integer stored in Shift_Type to its display text. For example, 0 shows blank, 1
        ' shows the localised "Normal" and 3 shows "OT1.5". A stored value outside 0 to 7 raises
        ' an index error.
        Dim ComboType(7) As String
        Dim c As Integer
        ComboType(0) = ""
        ComboType(1) = LangText("Normal")
        ComboType(2) = "OT1.0"
        ComboType(3) = "OT1.5"
        ComboType(4) = "OT2.0"
        ComboType(5) = "OT2.5"
        ComboType(6) = "OT3.0"
        ComboType(7) = "OT3.5"

        ' Clearing first keeps grid row i in step with data row i, since every later cell write
        ' uses the same index i.
        DataGridViewShift.Rows.Clear()
        For i = 0 To dtDataview.Rows.Count - 1
            DataGridViewShift.Rows.Add()
            ' Both flags stay False unless an enabled Shift_Cin or Shift_Cout column is met for
            ' this row. The colouring below therefore only restyles clock cells that were
            ' populated.
            FlagCinData = False
            FlagCoutData = False
            shiftStatus = dtDataview.Rows(i).Item("Shift_Status")
            ' The outer loop asks for order positions 1 to the column count, and the inner loop
            ' finds the enabled column with that order. A position with no enabled column fills
            ' nothing, and Exit For limits each position to one column.
            For c = 1 To DT_ColumnShift.Rows.Count
                For Each rw As DataRow In DT_ColumnShift.Rows
                    filedname = ""
                    findFormatTime = ""
                    If rw("HeaderShift_Status") = True And rw("HeaderShift_order") = c Then
                        filedname = rw("HeaderShift_Field")
                        findFormatTime = rw("HeaderShift_Format")
                        'Find Format 'Normal' 'Real'

                        If findFormatTime = "HH:mm" Then
                            ' "HH:mm" shows minute values as clock text. Config_NormalReal keeps
                            ' whatever the previous column set, but the Time branch below is
                            ' tested first, so that value is not used here.
                            Config_TimeNumber = "Time"

                        ElseIf Mid(findFormatTime, 1, 2) = "HH" Then
                            ' A leading "HH" selects hours and strips those two characters. For
                            ' example, "HH0.00" leaves "0.00" and sets the unit to Hour.
                            findFormatTime = Mid(findFormatTime, 3)
                            Config_TimeNumber = "Number"
                            Config_NormalReal = "Hour"
                        ElseIf Mid(findFormatTime, 1, 2) = "dd" Then
                            ' A leading "dd" selects the Day unit. With Day, the Shift_Normal and
                            ' Shift_Real cases fall through and show the stored value unchanged.
                            findFormatTime = Mid(findFormatTime, 3)
                            Config_TimeNumber = "Number"
                            Config_NormalReal = "Day"
                        Else
                            ' Any other format keeps the stored value as minutes.
                            Config_TimeNumber = "Number"
                            Config_NormalReal = "Minute"
                        End If
                        Select Case filedname
                            Case "Shift_Cin"
                                FlagCinData = True
                                ' An empty clock value is written as Nothing, so the status
                                ' colouring can find blank Shift_Cin cells and mark them.
                                If dtDataview.Rows(i).Item(filedname) = Nothing Then
                                    DataGridViewShift.Item(filedname, i).Value = Nothing
                                Else
                                    DataGridViewShift.Item(filedname, i).Value = dtDataview.Rows(i).Item(filedname)
                                End If
                            Case "Shift_Cout"
                                FlagCoutData = True
                                If dtDataview.Rows(i).Item(filedname) = Nothing Then
                                    DataGridViewShift.Item(filedname, i).Value = Nothing
                                Else
                                    DataGridViewShift.Item(filedname, i).Value = dtDataview.Rows(i).Item(filedname)
                                End If
                            Case "Shift_Type"
                                ' The stored number is converted to Integer and used as the
                                ' ComboType index.
                                DataGridViewShift.Item(filedname, i).Value = ComboType(CType(dtDataview.Rows(i).Item(filedname), Integer))
                            Case "Shift_Normal"
                                ' When Config_ZeroIsNull is "Yes", a zero duration is shown as a
                                ' blank cell instead of 0. The value must convert to Double, or
                                ' CDbl fails.
                                If CDbl(dtDataview.Rows(i).Item(filedname)) = 0 And Config_ZeroIsNull = "Yes" Then
                                    DataGridViewShift.Item(filedname, i).Value = Nothing
                                Else
                                    ' Stored values are minutes. Time mode formats them through
                                    ' Minute2TimeFormat, and Hour mode divides by 60, so 90 shows
                                    ' as 1.5. The Day and Minute units show the raw number.
                                    If Config_TimeNumber = "Time" Then
                                        DataGridViewShift.Item(filedname, i).Value = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(dtDataview.Rows(i).Item(filedname))
                                    ElseIf Config_NormalReal = "Hour" Then
                                        DataGridViewShift.Item(filedname, i).Value = CDbl(dtDataview.Rows(i).Item(filedname)) / 60
                                    Else
                                        DataGridViewShift.Item(filedname, i).Value = dtDataview.Rows(i).Item(filedname)
                                    End If

                                End If

                            ' Uses the same zero-blanking and unit conversion as Shift_Normal.
                            Case "Shift_Real"
                                If CDbl(dtDataview.Rows(i).Item(filedname)) = 0 And Config_ZeroIsNull = "Yes" Then
                                    DataGridViewShift.Item(filedname, i).Value = Nothing
                                Else
                                    If Config_TimeNumber = "Time" Then
                                        DataGridViewShift.Item(filedname, i).Value = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(dtDataview.Rows(i).Item(filedname))
                                    ElseIf Config_NormalReal = "Hour" Then
                                        DataGridViewShift.Item(filedname, i).Value = CDbl(dtDataview.Rows(i).Item(filedname)) / 60
                                    Else
                                        DataGridViewShift.Item(filedname, i).Value = dtDataview.Rows(i).Item(filedname)
                                    End If

                                End If

                            ' Day counts, late, early and reason columns only get zero-blanking,
                            ' with no unit conversion.
                            Case "Shift_NormalDay"
                                If CDbl(dtDataview.Rows(i).Item(filedname)) = 0 And Config_ZeroIsNull = "Yes" Then
                                    DataGridViewShift.Item(filedname, i).Value = Nothing
                                Else
                                    DataGridViewShift.Item(filedname, i).Value = dtDataview.Rows(i).Item(filedname)
                                End If
                            Case "Shift_RealDay"
                                If CDbl(dtDataview.Rows(i).Item(filedname)) = 0 And Config_ZeroIsNull = "Yes" Then
                                    DataGridViewShift.Item(filedname, i).Value = Nothing
                                Else
                                    DataGridViewShift.Item(filedname, i).Value = dtDataview.Rows(i).Item(filedname)
                                End If

                            Case "Shift_Late"
                                If CDbl(dtDataview.Rows(i).Item(filedname)) = 0 And Config_ZeroIsNull = "Yes" Then
                                    DataGridViewShift.Item(filedname, i).Value = Nothing
                                Else
                                    DataGridViewShift.Item(filedname, i).Value = dtDataview.Rows(i).Item(filedname)
                                End If
                            Case "Shift_Early"
                                If CDbl(dtDataview.Rows(i).Item(filedname)) = 0 And Config_ZeroIsNull = "Yes" Then
                                    DataGridViewShift.Item(filedname, i).Value = Nothing
                                Else
                                    DataGridViewShift.Item(filedname, i).Value = dtDataview.Rows(i).Item(filedname)
                                End If
                            ' The reason is held as a numeric code here. It must convert with
                            ' CDbl, and holiday or leave rows later swap it for a name.
                            Case "Shift_Reasons"
                                If CDbl(dtDataview.Rows(i).Item(filedname)) = 0 And Config_ZeroIsNull = "Yes" Then
                                    DataGridViewShift.Item(filedname, i).Value = Nothing
                                Else
                                    DataGridViewShift.Item(filedname, i).Value = dtDataview.Rows(i).Item(filedname)
                                End If

                            ' Any other field is copied from the record unchanged.
                            Case Else
                                DataGridViewShift.Item(filedname, i).Value = dtDataview.Rows(i).Item(filedname)
                        End Select
                        ' Stops the inner search once the column for this order position has been
                        ' written.
                        Exit For
                    End If
                Next
            Next

            'color//
            DateStatus = shiftStatus.Split("/"c)
            ' A first status part of "N" marks Shift_Cin or Shift_Cout cells that are still empty
            ' with the UnDefine colours. Any other first part leaves them unstyled.
            Select Case DateStatus(0)
                Case "N"
                    If FlagCinData = True Then
                        If DataGridViewShift.Item("Shift_Cin", i).Value = Nothing Then
                            DataGridViewShift.Item("Shift_Cin", i).Style.BackColor = BackColorConFig_UnDefine
                            DataGridViewShift.Item("Shift_Cin", i).Style.ForeColor = ForeColorConFig_UnDefine
                        End If
                    End If
                    If FlagCoutData = True Then
                        If DataGridViewShift.Item("Shift_Cout", i).Value = Nothing Then
                            DataGridViewShift.Item("Shift_Cout", i).Style.BackColor = BackColorConFig_UnDefine
                            DataGridViewShift.Item("Shift_Cout", i).Style.ForeColor = ForeColorConFig_UnDefine
                        End If
                    End If

                Case Else

            End Select
            ' The second part is applied after the first, so day-off, holiday and leave colours
            ' replace any UnDefine colour already set on the same cell.
            Select Case DateStatus(1)
                Case "DF"
                    If FlagCinData = True Then
                        DataGridViewShift.Item("Shift_Cin", i).Style.BackColor = BackColorConFig_DayOff
                        DataGridViewShift.Item("Shift_Cin", i).Style.ForeColor = ForeColorConFig_DayOff
                    End If
                    If FlagCoutData = True Then
                        DataGridViewShift.Item("Shift_Cout", i).Style.BackColor = BackColorConFig_DayOff
                        DataGridViewShift.Item("Shift_Cout", i).Style.ForeColor = ForeColorConFig_DayOff
                    End If

                Case "HD"
                    ' On holiday rows, the reason code in the grid is replaced by the name that
                    ' ReturnHolidayName returns.
                    If IsDBNull(DataGridViewShift.Item("Shift_Reasons", i).Value) = False Then
                        DataGridViewShift.Item("Shift_Reasons", i).Value = ReturnHolidayName(DataGridViewShift.Item("Shift_Reasons", i).Value)
                    End If

                    If FlagCinData = True Then
                        DataGridViewShift.Item("Shift_Cin", i).Style.BackColor = BackColorConFig_Holiday
                        DataGridViewShift.Item("Shift_Cin", i).Style.ForeColor = ForeColorConFig_Holiday
                    End If
                    If FlagCoutData = True Then
                        DataGridViewShift.Item("Shift_Cout", i).Style.BackColor = BackColorConFig_Holiday
                        DataGridViewShift.Item("Shift_Cout", i).Style.ForeColor = ForeColorConFig_Holiday
                    End If
                ' Both "+LV" and "-LV" use the Leave colours and swap the reason code for the name
                ' that ReturnLvName returns.
                Case "+LV"
                    If IsDBNull(DataGridViewShift.Item("Shift_Reasons", i).Value) = False Then
                        DataGridViewShift.Item("Shift_Reasons", i).Value = ReturnLvName(DataGridViewShift.Item("Shift_Reasons", i).Value)
                    End If
                    If FlagCinData = True Then
                        DataGridViewShift.Item("Shift_Cin", i).Style.BackColor = BackColorConFig_Leave
                        DataGridViewShift.Item("Shift_Cin", i).Style.ForeColor = ForeColorConFig_Leave
                    End If
                    If FlagCoutData = True Then
                        DataGridViewShift.Item("Shift_Cout", i).Style.BackColor = BackColorConFig_Leave
                        DataGridViewShift.Item("Shift_Cout", i).Style.ForeColor = ForeColorConFig_Leave
                    End If
                Case "-LV"
                    If IsDBNull(DataGridViewShift.Item("Shift_Reasons", i).Value) = False Then
                        DataGridViewShift.Item("Shift_Reasons", i).Value = ReturnLvName(DataGridViewShift.Item("Shift_Reasons", i).Value)
                    End If
                    If FlagCinData = True Then
                        DataGridViewShift.Item("Shift_Cin", i).Style.BackColor = BackColorConFig_Leave
                        DataGridViewShift.Item("Shift_Cin", i).Style.ForeColor = ForeColorConFig_Leave
                    End If
                    If FlagCoutData = True Then
                        DataGridViewShift.Item("Shift_Cout", i).Style.BackColor = BackColorConFig_Leave
                        DataGridViewShift.Item("Shift_Cout", i).Style.ForeColor = ForeColorConFig_Leave
                    End If
                Case Else

            End Select

            ' The third part is read only on "NR" days. "NL" colours Shift_Cin as late, "NE"
            ' colours Shift_Cout as early, and "LE" does both. For example, "N/NR/LE" gives a
            ' late-coloured clock-in and an early-coloured clock-out.
            If DateStatus(1) = "NR" Then
                Select Case DateStatus(2)
                    Case "NL"
                        If FlagCinData = True Then
                            DataGridViewShift.Item("Shift_Cin", i).Style.BackColor = BackColorConFig_Late
                            DataGridViewShift.Item("Shift_Cin", i).Style.ForeColor = ForeColorConFig_Late
                        End If

                    Case "NE"
                        If FlagCoutData = True Then
                            DataGridViewShift.Item("Shift_Cout", i).Style.BackColor = BackColorConFig_Early
                            DataGridViewShift.Item("Shift_Cout", i).Style.ForeColor = ForeColorConFig_Early
                        End If
                    Case "LE"
                        If FlagCinData = True Then
                            DataGridViewShift.Item("Shift_Cin", i).Style.BackColor = BackColorConFig_Late
                            DataGridViewShift.Item("Shift_Cin", i).Style.ForeColor = ForeColorConFig_Late
                        End If
                        If FlagCoutData = True Then
                            DataGridViewShift.Item("Shift_Cout", i).Style.BackColor = BackColorConFig_Early
                            DataGridViewShift.Item("Shift_Cout", i).Style.ForeColor = ForeColorConFig_Early
                        End If
                    Case Else


                End Select
            End If

        Next
    End Sub
  
  
End Class
