' Fills the shift summary grid from a summary table, and decides which cells of the shift grid a
' double-click opens for editing. CreateCellStypeShiftSum walks the column configuration in
' DT_ColumnShiftSum by display order. For each summary value it writes clock text, hours or the
' raw value, depending on that column's format string. As it goes it overwrites the form-wide
' Config_TimeNumber and Config_NormalReal fields. The double-click handler unlocks a cell when it
' is a Shift_Cin or Shift_Cout cell, or when either of those cells in the row is already editable,
' and it records the cell's prior value in CellEdit_DateBefore.
Partial Public Class FormShiftTime
    Inherits System.Windows.Forms.Form

#Region "Code Shift =================================================================="

    ''' <summary>
    ''' Fills DataGridViewShiftSum with one grid row per summary row, writing only the enabled
    ''' columns from DT_ColumnShiftSum. Any exception is shown to the user, and a failure leaves
    ''' the grid filled up to the failing cell.
    ''' </summary>
    Private Sub CreateCellStypeShiftSum(ByVal dtSumDataview As DataTable)
        ' Rows are written one cell at a time, so an exception stops partway through a row and
        ' leaves earlier cells filled; CDbl on a DBNull value is one way to raise one.
        Try
            Dim i, c As Integer
            Dim FieldName, Format As String
            ' Clearing first keeps grid row index i equal to summary row index i, and every later
            ' DataGridViewShiftSum(FieldName, i) lookup relies on that.
            DataGridViewShiftSum.Rows.Clear()
            For i = 0 To dtSumDataview.Rows.Count - 1
                If dtSumDataview.Rows.Count = 0 Then Exit For
                DataGridViewShiftSum.Rows.Add()
                ' c runs over display positions 1 to N, where N is the number of config rows, and
                ' the inner scan looks for the enabled config row whose HeaderShift_order equals
                ' c. Disabled rows and rows whose order falls outside 1 to N are never written;
                ' when several rows share an order, only the first is written.
                For c = 1 To DT_ColumnShiftSum.Rows.Count
                    For Each row As DataRow In DT_ColumnShiftSum.Rows
                        ' Reset for each config row, so values from a row that does not match are
                        ' never carried into the next one.
                        FieldName = "" : Format = ""
                        If row("HeaderShift_Status") = True And row("HeaderShift_order") = c Then
                            FieldName = row("HeaderShift_Field")
                            Format = row("HeaderShift_Format")
                            ' Example mapping: "HH:mm" selects clock text, a format starting with
                            ' "HH" selects Number/Hour, one starting with "dd" selects Number/Day,
                            ' and anything else selects Number/Minute. In the "HH:mm" case
                            ' Config_NormalReal keeps its value from an earlier column, but Time
                            ' mode never reads it.
                            If Format = "HH:mm" Then
                                Config_TimeNumber = "Time"
                            Else
                                If Mid(Format, 1, 2) = "HH" Then
                                    Format = Mid(Format, 3)
                                    Config_TimeNumber = "Number"
                                    Config_NormalReal = "Hour"
                                ElseIf Mid(Format, 1, 2) = "dd" Then
                                    Format = Mid(Format, 3)
                                    Config_TimeNumber = "Number"
                                    Config_NormalReal = "Day"
                                Else
                                    Config_TimeNumber = "Number"
                                    Config_NormalReal = "Minute"
                                End If
                            End If

                            ' Source values are minutes. Hour mode divides by 60, so 90 becomes
                            ' 1.5, while Day and Minute modes both copy the stored value
                            ' unchanged.
                            If FieldName = "Normal" Or FieldName = "Actual" Then
                                ' VB's And evaluates both operands, so CDbl runs even when
                                ' Config_ZeroIsNull is not "Yes", and a non-numeric value raises
                                ' here either way. A zero with Config_ZeroIsNull set to "Yes"
                                ' leaves the cell empty instead of showing 0.
                                If CDbl(dtSumDataview.Rows(i).Item(FieldName)) = 0 And Config_ZeroIsNull = "Yes" Then
                                    DataGridViewShiftSum(FieldName, i).Value = Nothing
                                Else
                                    If Config_TimeNumber = "Time" Then
                                        DataGridViewShiftSum(FieldName, i).Value = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(CDbl(dtSumDataview.Rows(i).Item(FieldName)))
                                    Else
                                        If Config_NormalReal = "Hour" Then
                                            DataGridViewShiftSum(FieldName, i).Value = CDbl(dtSumDataview.Rows(i).Item(FieldName)) / 60
                                        Else
                                            DataGridViewShiftSum(FieldName, i).Value = dtSumDataview.Rows(i).Item(FieldName)
                                        End If
                                    End If
                                End If
                            ElseIf FieldName = "NormalDay" Or FieldName = "ActualDay" Then
                                ' Day counts are copied as stored whatever the column's format;
                                ' only the zero rule applies.
                                If CDbl(dtSumDataview.Rows(i).Item(FieldName)) = 0 And Config_ZeroIsNull = "Yes" Then
                                    DataGridViewShiftSum(FieldName, i).Value = Nothing
                                Else
                                    DataGridViewShiftSum(FieldName, i).Value = dtSumDataview.Rows(i).Item(FieldName)
                                End If
                            ElseIf FieldName = "Absent" Or FieldName = "Dayoff" Then
                                ' Absent and Dayoff are also copied as stored, apart from the zero
                                ' rule.
                                If CDbl(dtSumDataview.Rows(i).Item(FieldName)) = 0 And Config_ZeroIsNull = "Yes" Then
                                    DataGridViewShiftSum(FieldName, i).Value = Nothing
                                Else
                                    DataGridViewShiftSum(FieldName, i).Value = dtSumDataview.Rows(i).Item(FieldName)
                                End If
                            ElseIf FieldName = "Leave_Inc" Or FieldName = "Leave_Dec" Then
                                ' Leave columns are converted like Normal, with one difference:
                                ' Day mode converts the value to Double, while Hour mode still
                                ' divides minutes by 60, so 240 becomes 4.
                                If CDbl(dtSumDataview.Rows(i).Item(FieldName)) = 0 And Config_ZeroIsNull = "Yes" Then
                                    DataGridViewShiftSum(FieldName, i).Value = Nothing
                                Else
                                    If Config_TimeNumber = "Time" Then
                                        DataGridViewShiftSum(FieldName, i).Value = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(CDbl(dtSumDataview.Rows(i).Item(FieldName)))
                                    Else
                                        If Config_NormalReal = "Day" Then
                                            DataGridViewShiftSum(FieldName, i).Value = CDbl(dtSumDataview.Rows(i).Item(FieldName))
                                        ElseIf Config_NormalReal = "Hour" Then
                                            DataGridViewShiftSum(FieldName, i).Value = CDbl(dtSumDataview.Rows(i).Item(FieldName)) / 60
                                        Else
                                            DataGridViewShiftSum(FieldName, i).Value = dtSumDataview.Rows(i).Item(FieldName)
                                        End If
                                    End If
                                End If
                            ElseIf FieldName = "Late" Or FieldName = "Early" Then
                                ' Late and Early follow the same minute conversion as Normal and
                                ' Actual.
                                If CDbl(dtSumDataview.Rows(i).Item(FieldName)) = 0 And Config_ZeroIsNull = "Yes" Then
                                    DataGridViewShiftSum(FieldName, i).Value = Nothing
                                Else
                                    If Config_TimeNumber = "Time" Then
                                        DataGridViewShiftSum(FieldName, i).Value = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(CDbl(dtSumDataview.Rows(i).Item(FieldName)))
                                    Else
                                        If Config_NormalReal = "Hour" Then
                                            DataGridViewShiftSum(FieldName, i).Value = CDbl(dtSumDataview.Rows(i).Item(FieldName)) / 60
                                        Else
                                            DataGridViewShiftSum(FieldName, i).Value = dtSumDataview.Rows(i).Item(FieldName)
                                        End If
                                    End If
                                End If
                            ElseIf FieldName = "OT10" Or FieldName = "OT15" Or FieldName = "OT20" Then
                                ' Overtime columns use the same minute conversion: clock text,
                                ' hours by dividing by 60, or the raw value.
                                If CDbl(dtSumDataview.Rows(i).Item(FieldName)) = 0 And Config_ZeroIsNull = "Yes" Then
                                    DataGridViewShiftSum(FieldName, i).Value = Nothing
                                Else
                                    If Config_TimeNumber = "Time" Then
                                        DataGridViewShiftSum(FieldName, i).Value = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(CDbl(dtSumDataview.Rows(i).Item(FieldName)))
                                    Else
                                        If Config_NormalReal = "Hour" Then
                                            DataGridViewShiftSum(FieldName, i).Value = CDbl(dtSumDataview.Rows(i).Item(FieldName)) / 60
                                        Else
                                            DataGridViewShiftSum(FieldName, i).Value = dtSumDataview.Rows(i).Item(FieldName)
                                        End If
                                    End If
                                End If
                            ElseIf FieldName = "OT25" Or FieldName = "OT30" Or FieldName = "OT35" Then
                                ' The higher overtime columns repeat the same conversion.
                                If CDbl(dtSumDataview.Rows(i).Item(FieldName)) = 0 And Config_ZeroIsNull = "Yes" Then
                                    DataGridViewShiftSum(FieldName, i).Value = Nothing
                                Else
                                    If Config_TimeNumber = "Time" Then
                                        DataGridViewShiftSum(FieldName, i).Value = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(CDbl(dtSumDataview.Rows(i).Item(FieldName)))
                                    Else
                                        If Config_NormalReal = "Hour" Then
                                            DataGridViewShiftSum(FieldName, i).Value = CDbl(dtSumDataview.Rows(i).Item(FieldName)) / 60
                                        Else
                                            DataGridViewShiftSum(FieldName, i).Value = dtSumDataview.Rows(i).Item(FieldName)
                                        End If
                                    End If
                                End If
                            ElseIf FieldName = "Loop_Day" Then
                                ' Loop_Day expands one config entry into Day01 through DayN, where
                                ' N is ArrDate.Length. The "#00" format pads to two digits, so h =
                                ' 7 gives "Day07". Both the summary table and the grid must hold
                                ' every such column, or the lookup raises.
                                For h As Integer = 1 To ArrDate.Length
                                    If CDbl(dtSumDataview.Rows(i).Item("Day" & h.ToString("#00"))) = 0 And Config_ZeroIsNull = "Yes" Then
                                        DataGridViewShiftSum("Day" & h.ToString("#00"), i).Value = Nothing
                                    Else
                                        DataGridViewShiftSum("Day" & h.ToString("#00"), i).Value = dtSumDataview.Rows(i).Item("Day" & h.ToString("#00"))
                                    End If
                                Next
                            ElseIf FieldName = "Loop_Leave" Then
                                ' Loop_Leave expands into Leave01 through LeaveN over
                                ' ArrLeave.Length, with the same conversion rules as Leave_Inc and
                                ' Leave_Dec.
                                For h As Integer = 1 To ArrLeave.Length
                                    If CDbl(dtSumDataview.Rows(i).Item("Leave" & h.ToString("#00"))) = 0 And Config_ZeroIsNull = "Yes" Then
                                        DataGridViewShiftSum("Leave" & h.ToString("#00"), i).Value = Nothing
                                    Else
                                        If Config_TimeNumber = "Time" Then
                                            DataGridViewShiftSum("Leave" & h.ToString("#00"), i).Value = SytaToCalculate.CalculateAttendance.Minute2TimeFormat(CDbl(dtSumDataview.Rows(i).Item("Leave" & h.ToString("#00"))))
                                        Else
                                            If Config_NormalReal = "Day" Then
                                                DataGridViewShiftSum("Leave" & h.ToString("#00"), i).Value = CDbl(dtSumDataview.Rows(i).Item("Leave" & h.ToString("#00")))
                                            ElseIf Config_NormalReal = "Hour" Then
                                                DataGridViewShiftSum("Leave" & h.ToString("#00"), i).Value = CDbl(dtSumDataview.Rows(i).Item("Leave" & h.ToString("#00"))) / 60
                                            Else
                                                DataGridViewShiftSum("Leave" & h.ToString("#00"), i).Value = dtSumDataview.Rows(i).Item("Leave" & h.ToString("#00"))
                                            End If
                                        End If
                                    End If
                                Next
                            Else
                                ' Any other field is copied unchanged with no zero check, so
                                ' non-numeric columns pass through as they are.
                                DataGridViewShiftSum(FieldName, i).Value = dtSumDataview.Rows(i).Item(FieldName)
                            End If
                            ' Stopping after the first matching config row means each display
                            ' position writes at most one column, or one expanded set.
                            Exit For
                        End If
                    Next
                Next
            Next
            ' One repaint after all rows are written.
            DataGridViewShiftSum.Refresh()
        Catch ex As Exception
            ' The error is only shown to the user; the caller gets no signal that the fill stopped
            ' early.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub


    Private Sub DataGridViewShift_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewShift.CellDoubleClick
        ' Clicks on column or row headers report an index of -1 and are ignored.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        ' The clicked cell is unlocked before the test, so the test passes whenever the clicked
        ' cell is itself Shift_Cin or Shift_Cout.
        DataGridViewShift(e.ColumnIndex, e.RowIndex).ReadOnly = False
        ' The test also passes if either time cell in this row was left editable by an earlier
        ' double-click; the clicked cell then stays unlocked whatever its column.
        If (DataGridViewShift("Shift_Cin", e.RowIndex).ReadOnly = False) Or (DataGridViewShift("Shift_Cout", e.RowIndex).ReadOnly = False) Then
            ' The value before editing is kept in the form field CellEdit_DateBefore, and each
            ' qualifying double-click overwrites it.
            CellEdit_DateBefore = DataGridViewShift(e.ColumnIndex, e.RowIndex).Value
            DataGridViewShift(e.ColumnIndex, e.RowIndex).ReadOnly = False
        Else
            ' Any other cell is locked again, which undoes the unlock made at the start of the
            ' handler.
            DataGridViewShift(e.ColumnIndex, e.RowIndex).ReadOnly = True
        End If
    End Sub

#End Region
End Class
