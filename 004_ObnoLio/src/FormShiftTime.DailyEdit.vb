' Handles edits in the daily shift grid, right-click menus on the three shift grids, and lookups
' that turn day, work, leave and holiday ids into display names. When an edit ends, the handler
' walks the column configuration in display order and finds each visible punch-in/punch-out pair.
' It parses the typed time against the row's work date and stores a time log through
' QueryATTInOut.AddNew, or offers to delete the previous value when the cell was cleared. It
' shares state with the rest of the form through the CellEdit_* fields. CellEdit_DateBefore holds
' the value that existed before the edit and is cleared at the end of each pass that does not exit
' early. The lookup functions each scan their DataTable linearly and fall back to a default when
' no row matches.
Partial Public Class FormShiftTime
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when a cell edit ends. Display orders 1 to 39 are visited in turn, and within each
    ''' order the first DT_ColumnShiftDaily row that is active and has that order is used. The
    ''' edited column index is never compared. Every active pair TP_In0..TP_In10 / TP_Out0..TP_Out10
    ''' on the edited row is examined, and any pair that is still editable is processed and then
    ''' locked.
    ''' </summary>
    Private Sub DataGridViewShiftDaily_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewShiftDaily.CellEndEdit
        For number As Integer = 1 To 39
            For Each dt As DataRow In DT_ColumnShiftDaily.Rows
                Dim ColumnName As String = ""
                If (dt.Item("HeaderShift_Status") = True) And (dt.Item("HeaderShift_order") = number) Then
                    ColumnName = dt.Item("HeaderShift_Field")

                    For indexText As Integer = 0 To 10
                        If ("TP_In" & indexText = ColumnName) Or ("TP_out" & indexText = ColumnName) Then
                            ' The In cell takes priority: the Out cell is handled only when the In
                            ' cell of the same pair is already read-only.
                            If DataGridViewShiftDaily.Item("TP_In" & indexText, e.RowIndex).ReadOnly = False Then
                                ' The work date and employee number come from the same row and are
                                ' kept in form fields so the parsing branches and
                                ' DeletePunchBefore can share them.
                                CellEdit_Date = DataGridViewShiftDaily.Item("WDate", e.RowIndex).Value
                                CellEdit_EmpSN = DataGridViewShiftDaily.Item("Emp_No", e.RowIndex).Value
                                ' A DBNull cell writes nothing, but the pair is still locked at
                                ' the end of the loop.
                                If Not IsDBNull(DataGridViewShiftDaily.Item("TP_In" & indexText, e.RowIndex).Value) Then
                                    CellEdit_Cin = DataGridViewShiftDaily.Item("TP_In" & indexText, e.RowIndex).Value
                                    If CellEdit_Cin Is Nothing Or CellEdit_Cin = "" Then
                                        ' The cell was cleared and had no earlier value, so
                                        ' nothing needs deleting. Both cells are locked and the
                                        ' handler returns at once, which skips the remaining
                                        ' columns and leaves CellEdit_DateBefore unchanged.
                                        If (CellEdit_DateBefore Is Nothing) Or (CellEdit_DateBefore = "") Then
                                            DataGridViewShiftDaily.Item("TP_In" & indexText, e.RowIndex).ReadOnly = True
                                            DataGridViewShiftDaily.Item("TP_Out" & indexText, e.RowIndex).ReadOnly = True
                                            Exit Sub
                                        Else
                                            ' The cell was cleared over an earlier punch, so the
                                            ' user is asked to confirm the delete. Cancel is the
                                            ' default button (Button2), so pressing Enter keeps
                                            ' the punch. The argument 0 marks the In side here and
                                            ' 1 the Out side below, matching the fourth argument
                                            ' passed to AddNew.
                                            If MessageBox.Show(LangText("Delete") & " " & CDate(CellEdit_DateBefore).ToString("dd/MM/yyyy HH:mm:ss") & " " & LangText("Yes or No?"), LangText("Delete") & " " & LangText("Time Log"), MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
                                                DeletePunchBefore(0)
                                            End If
                                        End If
                                    ElseIf CellEdit_Cin.Length = 6 Then
                                        ' Six characters means a sign followed by "HH:mm". With
                                        ' row date D, "+01:30" is stored as D 01:30 moved one day
                                        ' forward, and "-23:45" as D 23:45 moved one day back.
                                        ' This covers shifts that cross midnight.
                                        If Mid(CellEdit_Cin, 1, 1) = "+" Then
                                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 5)) Then
                                                CellEdit_TestDate = CDate(CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 5))
                                                ' The fourth argument is 0 for a punch-in; the Out
                                                ' branch passes 1 in the same position.
                                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, 1, CellEdit_TestDate), 99, 0, 0, "User")
                                            Else
                                                DataGridViewShiftDaily.Item("TP_In" & indexText, e.RowIndex).Value = ""
                                            End If
                                        ElseIf Mid(CellEdit_Cin, 1, 1) = "-" Then
                                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 5)) Then
                                                CellEdit_TestDate = CDate(CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 5))
                                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, -1, CellEdit_TestDate), 99, 0, 0, "User")
                                            Else
                                                DataGridViewShiftDaily.Item("TP_In" & indexText, e.RowIndex).Value = ""
                                            End If
                                        Else
                                            ' A six-character value without a leading sign is
                                            ' rejected by blanking the cell; nothing is stored.
                                            DataGridViewShiftDaily.Item("TP_In" & indexText, e.RowIndex).Value = ""
                                        End If

                                    ElseIf CellEdit_Cin.Length = 5 Then
                                        ' Five characters is either a sign followed by four
                                        ' digits, such as "+0130", which becomes "01:30" on the
                                        ' next day, or a plain "HH:mm" value, which the last test
                                        ' below accepts as is.
                                        If Mid(CellEdit_Cin, 1, 1) = "+" Then
                                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 2) & ":" & Mid(CellEdit_Cin, 4, 2)) = True Then
                                                CellEdit_TestDate = CDate(CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 2) & ":" & Mid(CellEdit_Cin, 4, 2))
                                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, 1, CellEdit_TestDate), 99, 0, 0, "User")
                                            Else
                                                DataGridViewShiftDaily.Item("TP_In" & indexText, e.RowIndex).Value = ""
                                            End If
                                        ElseIf Mid(CellEdit_Cin, 1, 1) = "-" Then
                                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 2) & ":" & Mid(CellEdit_Cin, 4, 2)) = True Then
                                                CellEdit_TestDate = CDate(CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 2) & ":" & Mid(CellEdit_Cin, 4, 2))
                                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, -1, CellEdit_TestDate), 99, 0, 0, "User")
                                            Else
                                                DataGridViewShiftDaily.Item("TP_In" & indexText, e.RowIndex).Value = ""
                                            End If
                                        ElseIf IsDate(CellEdit_Date & " " & CellEdit_Cin) = True Then
                                            CellEdit_TestDate = CellEdit_Date & " " & CellEdit_Cin
                                            SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, CellEdit_TestDate, 99, 0, 0, "User")
                                        Else
                                            DataGridViewShiftDaily.Item("TP_In" & indexText, e.RowIndex).Value = ""
                                        End If
                                    ElseIf CellEdit_Cin.Length = 4 Then
                                        ' Four digits are read as HHmm: "0815" becomes "08:15" on
                                        ' the work date. Only this branch writes the normalised
                                        ' colon form back into the cell.
                                        If IsDate(CellEdit_Date & " " & Mid(CellEdit_Cin, 1, 2) & ":" & Mid(CellEdit_Cin, 3, 2)) = True Then
                                            CellEdit_TestDate = CDate(CellEdit_Date & " " & Mid(CellEdit_Cin, 1, 2) & ":" & Mid(CellEdit_Cin, 3, 2))
                                            DataGridViewShiftDaily.Item("TP_In" & indexText, e.RowIndex).Value = Mid(CellEdit_Cin, 1, 2) & ":" & Mid(CellEdit_Cin, 3, 2)
                                            SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, CellEdit_TestDate, 99, 0, 0, "User")
                                        Else
                                            DataGridViewShiftDaily.Item("TP_In" & indexText, e.RowIndex).Value = ""
                                        End If
                                    Else
                                        DataGridViewShiftDaily.Item("TP_In" & indexText, e.RowIndex).Value = ""
                                    End If
                                End If

                            ElseIf DataGridViewShiftDaily.Item("TP_Out" & indexText, e.RowIndex).ReadOnly = False Then
                                CellEdit_Date = DataGridViewShiftDaily.Item("WDate", e.RowIndex).Value
                                CellEdit_EmpSN = DataGridViewShiftDaily.Item("Emp_No", e.RowIndex).Value
                                If Not IsDBNull(DataGridViewShiftDaily.Item("TP_Out" & indexText, e.RowIndex).Value) Then
                                    CellEdit_COut = DataGridViewShiftDaily.Item("TP_Out" & indexText, e.RowIndex).Value
                                    ' Clearing an Out cell follows the same steps as clearing an
                                    ' In cell: it locks and exits when there was no earlier value,
                                    ' and otherwise asks before deleting.
                                    If CellEdit_COut Is Nothing Or CellEdit_COut = "" Then
                                        If (CellEdit_DateBefore Is Nothing) Or (CellEdit_DateBefore = "") Then
                                            DataGridViewShiftDaily.Item("TP_In" & indexText, e.RowIndex).ReadOnly = True
                                            DataGridViewShiftDaily.Item("TP_Out" & indexText, e.RowIndex).ReadOnly = True
                                            Exit Sub
                                        Else
                                            If MessageBox.Show(LangText("Delete") & " " & CDate(CellEdit_DateBefore).ToString("dd/MM/yyyy HH:mm:ss") & " " & LangText("Yes or No?"), LangText("Delete") & " " & LangText("Time Log"), MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
                                                DeletePunchBefore(1)
                                            End If
                                        End If
                                    ElseIf CellEdit_COut.Length = 6 Then
                                        If Mid(CellEdit_COut, 1, 1) = "+" Then
                                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_COut, 2, 5)) Then
                                                CellEdit_TestDate = CDate(CellEdit_Date & " " & Mid(CellEdit_COut, 2, 5))
                                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, 1, CellEdit_TestDate), 99, 1, 0, "User")
                                            Else
                                                DataGridViewShiftDaily.Item("TP_Out" & indexText, e.RowIndex).Value = ""
                                            End If
                                        ElseIf Mid(CellEdit_COut, 1, 1) = "-" Then
                                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_COut, 2, 5)) Then
                                                CellEdit_TestDate = CDate(CellEdit_Date & " " & Mid(CellEdit_COut, 2, 5))
                                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, -1, CellEdit_TestDate), 99, 1, 0, "User")
                                            Else
                                                DataGridViewShiftDaily.Item("TP_Out" & indexText, e.RowIndex).Value = ""
                                            End If
                                        Else
                                            DataGridViewShiftDaily.Item("TP_Out" & indexText, e.RowIndex).Value = ""
                                        End If
                                    ElseIf CellEdit_COut.Length = 5 Then
                                        If Mid(CellEdit_COut, 1, 1) = "+" Then
                                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_COut, 2, 2) & ":" & Mid(CellEdit_COut, 4, 2)) = True Then
                                                CellEdit_TestDate = CDate(CellEdit_Date & " " & Mid(CellEdit_COut, 2, 2) & ":" & Mid(CellEdit_COut, 4, 2))
                                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, 1, CellEdit_TestDate), 99, 1, 0, "User")
                                            Else
                                                DataGridViewShiftDaily.Item("TP_Out" & indexText, e.RowIndex).Value = ""
                                            End If
                                        ElseIf Mid(CellEdit_COut, 1, 1) = "-" Then
                                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_COut, 2, 2) & ":" & Mid(CellEdit_COut, 4, 2)) = True Then
                                                CellEdit_TestDate = CDate(CellEdit_Date & " " & Mid(CellEdit_COut, 2, 2) & ":" & Mid(CellEdit_COut, 4, 2))
                                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, -1, CellEdit_TestDate), 99, 1, 0, "User")
                                            Else
                                                DataGridViewShiftDaily.Item("TP_Out" & indexText, e.RowIndex).Value = ""
                                            End If
                                        ElseIf IsDate(CellEdit_Date & " " & CellEdit_COut) = True Then
                                            CellEdit_TestDate = CellEdit_Date & " " & CellEdit_COut
                                            SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, CellEdit_TestDate, 99, 1, 0, "User")
                                        Else
                                            DataGridViewShiftDaily.Item("TP_Out" & indexText, e.RowIndex).Value = ""
                                        End If
                                    ElseIf CellEdit_COut.Length = 4 Then
                                        If IsDate(CellEdit_Date & " " & Mid(CellEdit_COut, 1, 2) & ":" & Mid(CellEdit_COut, 3, 2)) = True Then
                                            CellEdit_TestDate = CDate(CellEdit_Date & " " & Mid(CellEdit_COut, 1, 2) & ":" & Mid(CellEdit_COut, 3, 2))
                                            DataGridViewShiftDaily.Item("TP_Out" & indexText, e.RowIndex).Value = Mid(CellEdit_COut, 1, 2) & ":" & Mid(CellEdit_COut, 3, 2)
                                            SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, CellEdit_TestDate, 99, 1, 0, "User")
                                        Else
                                            DataGridViewShiftDaily.Item("TP_Out" & indexText, e.RowIndex).Value = ""
                                        End If
                                    Else
                                        DataGridViewShiftDaily.Item("TP_Out" & indexText, e.RowIndex).Value = ""
                                    End If
                                End If

                            End If
                            ' After a pair is processed, both its cells become read-only
                            ' regardless of whether a log was stored. They stay locked until other
                            ' code sets ReadOnly back to False.
                            DataGridViewShiftDaily.Item("TP_In" & indexText, e.RowIndex).ReadOnly = True
                            DataGridViewShiftDaily.Item("TP_Out" & indexText, e.RowIndex).ReadOnly = True
                        End If
                    Next
                    ' Jumps to the next display order, so only the first active configuration row
                    ' for each order is examined.
                    GoTo NextNumber
                End If
            Next
NextNumber:
        Next

        ' Clears the pre-edit value so the next edit does not see a stale previous punch. Both
        ' early exits above return before reaching this line.
        CellEdit_DateBefore = ""
    End Sub

    Private Sub DataGridViewShift_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridViewShift.MouseDown
        ' Only the right button opens a menu. The menu is shown at the click point, in coordinates
        ' relative to the grid, because e.X and e.Y are client coordinates of that grid.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CMS_DGV_TimeShift.Show(DataGridViewShift, e.X, e.Y)
        End If
    End Sub
    Private Sub DataGridViewShiftDaily_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridViewShiftDaily.MouseDown
        ' Same right-click handling for the daily grid, using its own context menu.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CMS_DGV_DayShift.Show(DataGridViewShiftDaily, e.X, e.Y)
        End If
    End Sub

    Private Sub DataGridViewShiftSum_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridViewShiftSum.MouseDown
        ' Same right-click handling for the summary grid, using its own context menu.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CMS_DGV_AllShift.Show(DataGridViewShiftSum, e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' Returns the day name for DayID and passes its colours out through the ByRef parameters. When
    ''' no row matches, the name is "" and both colours keep the UnDefine defaults set first.
    ''' </summary>
    Private Function ReturnDayName(ByVal DayID As Integer, ByRef DayForeColor As Color, ByRef DayBackColor As Color) As String
        ReturnDayName = ""
        DayForeColor = ForeColorConFig_UnDefine
        DayBackColor = BackColorConFig_UnDefine
        For Each dt As DataRow In DT_Day.Rows
            If DayID = dt.Item("Day_ID") Then
                ReturnDayName = dt.Item("Day_Name")
                ' The stored colour is read as a number through CDbl, which tolerates text or
                ' decimal storage. It is narrowed with CInt and decoded as a Win32 colour value
                ' with red in the low byte. For example, 255 gives pure red.
                DayForeColor = System.Drawing.ColorTranslator.FromWin32(CInt(CDbl(dt.Item("Day_ForeColor"))))
                DayBackColor = System.Drawing.ColorTranslator.FromWin32(CInt(CDbl(dt.Item("Day_BackColor"))))
                ' The first matching Day_ID wins.
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Builds a day code from a day name: the prefix is "H" for a day off and "W" for a working
    ''' day, followed by the Day_ID. For example, a name with Day_ID 3 and dayoffFlag True gives
    ''' "H3". An unknown name gives "U0".
    ''' </summary>
    Private Function ReturnDayID(ByVal DayName As String, ByVal dayoffFlag As Boolean) As String
        ReturnDayID = "U0"
        For Each dt As DataRow In DT_Day.Rows
            If DayName = dt.Item("Day_Name") Then
                If dayoffFlag Then
                    ReturnDayID = "H" & dt.Item("Day_ID")
                Else
                    ReturnDayID = "W" & dt.Item("Day_ID")
                End If
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Maps a work id to its name. The loop has no early exit, so when several rows share a
    ''' Work_ID, the last one wins. If none matches, the result is "".
    ''' </summary>
    Private Function ReturnWorkName(ByVal workId As Integer) As String
        ReturnWorkName = ""
        For Each dtWork As DataRow In DT_Work.Rows
            If CInt(dtWork.Item("Work_ID")) = workId Then
                ReturnWorkName = dtWork.Item("Work_Name")
            End If
        Next
    End Function

    ''' <summary>
    ''' Leave names are keyed by HeaderShift_ID in DT_LeaveName.
    ''' </summary>
    Private Function ReturnLvName(ByVal LvId As Integer) As String
        ReturnLvName = ""

        Try
            ' CInt on the id throws if the column holds DBNull or non-numeric text. The Catch
            ' below then returns whatever name was found before the failure, normally "".
            For Each row As DataRow In DT_LeaveName.Rows
                If CInt(row.Item("HeaderShift_ID")) = LvId Then
                    ' ToString turns a DBNull name into "" instead of throwing.
                    ReturnLvName = row.Item("HeaderShift_Name").ToString
                    Exit For
                End If
            Next
            Return (ReturnLvName)

        Catch ex As Exception
            Return ReturnLvName
        End Try

    End Function

    ''' <summary>
    ''' Maps a holiday id to its name, stopping at the first matching row. Any exception during the
    ''' scan, such as a failed comparison of a DBNull id, returns the value assigned so far,
    ''' normally "".
    ''' </summary>
    Private Function ReturnHolidayName(ByVal HolidayId As Integer) As String
        Try
            ReturnHolidayName = ""
            For Each dtHoliday As DataRow In DT_Holiday.Rows
                If dtHoliday.Item("Holiday_ID") = HolidayId Then
                    ReturnHolidayName = dtHoliday.Item("Holiday_Name")
                    Exit For
                End If
            Next
            Return ReturnHolidayName
        Catch ex As Exception
            Return ReturnHolidayName
        End Try
    End Function

    Private Sub TSB_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
