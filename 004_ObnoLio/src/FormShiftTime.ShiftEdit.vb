' Lets the user add or delete employee punch times by editing cells on two grids. Double-clicking
' a daily-grid cell can unlock it and store its value in CellEdit_DateBefore. Ending an edit on
' the shift grid turns the typed time and the row's date into a new punch through
' QueryATTInOut.AddNew. If the cell was emptied instead, the user is asked whether to delete the
' punch in the stored value's minute. The handlers share their state only through the CellEdit_*
' fields, so a delete depends on a double-click having stored a value before the edit ended.
Partial Public Class FormShiftTime
    Inherits System.Windows.Forms.Form

#Region "DataGridViewShift"
    ''' <summary>
    ''' The edited column is found by which cell is writable, Shift_Cin or Shift_Cout, with clock-in
    ''' checked first, so only the clock-in branch runs if both are writable. The text is read by
    ''' its length: six characters as a sign plus "HH:mm", five as a sign plus "HHmm" or as a plain
    ''' "HH:mm", and four as "HHmm". Each accepted form makes one AddNew call. Any other form blanks
    ''' the cell and writes nothing.
    ''' </summary>
    Private Sub DataGridViewShift_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewShift.CellEndEdit
        Try
            If Not DataGridViewShift.Item("Shift_Cin", e.RowIndex).ReadOnly Then
                ' The row's date and the typed time are joined as text, and IsDate below decides
                ' whether the pair is valid.
                CellEdit_Date = DataGridViewShift.Item("Shift_Date", e.RowIndex).Value
                CellEdit_EmpSN = DataGridViewShift.Item("Shift_Emp_SN", e.RowIndex).Value
                ' A DBNull cell is blanked by the matching Else, with no delete prompt.
                If Not IsDBNull(DataGridViewShift.Item("Shift_Cin", e.RowIndex).Value) Then
                    CellEdit_Cin = DataGridViewShift.Item("Shift_Cin", e.RowIndex).Value
                    ' An emptied cell means delete the value captured on the daily grid. With
                    ' nothing captured, nothing is deleted.
                    If CellEdit_Cin Is Nothing Or CellEdit_Cin = "" Then
                        If CellEdit_DateBefore Is Nothing Or CellEdit_DateBefore = "" Then
                            'not anythings to delete
                        Else
                            Dim AlertMessage As String
                            ' CDate throws if the stored value is not a date; the Catch below then
                            ' shows the error and nothing is deleted.
                            AlertMessage = "" & LangText("Delete") & " " & CDate(CellEdit_DateBefore).ToString("dd/MM/yyyy HH:mm:ss") & " " & LangText("Yes or No?")

                            ' Cancel is the default button, so pressing Enter keeps the punch.
                            Select Case MessageBox.Show(AlertMessage, "" & LangText("Delete") & " " & LangText("Time Log") & "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                                Case Windows.Forms.DialogResult.OK
                                    ' Deletes the whole minute of the earlier value. For example,
                                    ' 08:15:42 removes entries from 08:15:00 through 08:15:59. The
                                    ' last argument is 0 for the clock-in column and 1 for the
                                    ' clock-out column.
                                    DeletePunchBefore(0)
                            End Select

                        End If
                    ElseIf CellEdit_Cin.Length = 6 Then
                        ' For example, "+07:30" is read as 07:30 on the row's date and then moved
                        ' one day forward by DateAdd.
                        If Mid(CellEdit_Cin, 1, 1) = "+" Then
                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 5)) Then
                                CellEdit_TestDate = CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 5)
                                ' The fourth argument is 0 in every clock-in call and 1 in every
                                ' clock-out call, the same as the mode passed to
                                ' DeletePunchBefore. The other arguments are the same in every
                                ' call.
                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, 1, CellEdit_TestDate), 99, 0, 0, "User")
                            Else
                                ' A signed six-character entry whose rest fails IsDate, such as
                                ' "+25:00", is blanked.
                                DataGridViewShift.Item("Shift_Cin", e.RowIndex).Value = ""
                            End If
                        ElseIf Mid(CellEdit_Cin, 1, 1) = "-" Then
                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 5)) Then
                                CellEdit_TestDate = CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 5)
                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, -1, CellEdit_TestDate), 99, 0, 0, "User")
                            Else
                                DataGridViewShift.Item("Shift_Cin", e.RowIndex).Value = ""
                            End If
                        Else
                            ' Six characters without a leading sign are not accepted.
                            DataGridViewShift.Item("Shift_Cin", e.RowIndex).Value = ""
                        End If

                    ElseIf CellEdit_Cin.Length = 5 Then
                        ' Five characters with a sign are read as hours and minutes, so "-2330"
                        ' becomes 23:30 one day back.
                        If Mid(CellEdit_Cin, 1, 1) = "+" Then
                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 2) & ":" & Mid(CellEdit_Cin, 4, 2)) Then
                                CellEdit_TestDate = CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 2) & ":" & Mid(CellEdit_Cin, 4, 2)
                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, 1, CellEdit_TestDate), 99, 0, 0, "User")
                            Else
                                DataGridViewShift.Item("Shift_Cin", e.RowIndex).Value = ""
                            End If
                        ElseIf Mid(CellEdit_Cin, 1, 1) = "-" Then
                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 2) & ":" & Mid(CellEdit_Cin, 4, 2)) Then
                                CellEdit_TestDate = CellEdit_Date & " " & Mid(CellEdit_Cin, 2, 2) & ":" & Mid(CellEdit_Cin, 4, 2)
                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, -1, CellEdit_TestDate), 99, 0, 0, "User")
                            Else
                                DataGridViewShift.Item("Shift_Cin", e.RowIndex).Value = ""
                            End If
                        Else
                            ' An unsigned five-character entry is used as typed, so "07:30" is
                            ' stored unchanged on the row's date.
                            If IsDate(CellEdit_Date & " " & CellEdit_Cin) Then
                                CellEdit_TestDate = CellEdit_Date & " " & CellEdit_Cin
                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, CellEdit_TestDate, 99, 0, 0, "User")
                            Else
                                DataGridViewShift.Item("Shift_Cin", e.RowIndex).Value = ""
                            End If
                        End If
                    ElseIf CellEdit_Cin.Length = 4 Then
                        ' Four digits are split into hours and minutes, so "0715" gives 07:15.
                        ' Only this form also rewrites the cell in "HH:mm" form.
                        If IsDate(CellEdit_Date & " " & Mid(CellEdit_Cin, 1, 2) & ":" & Mid(CellEdit_Cin, 3, 2)) Then
                            CellEdit_TestDate = CellEdit_Date & " " & Mid(CellEdit_Cin, 1, 2) & ":" & Mid(CellEdit_Cin, 3, 2)
                            DataGridViewShift.Item("Shift_Cin", e.RowIndex).Value = Mid(CellEdit_Cin, 1, 2) & ":" & Mid(CellEdit_Cin, 3, 2)
                            SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, CellEdit_TestDate, 99, 0, 0, "User")
                        Else
                            DataGridViewShift.Item("Shift_Cin", e.RowIndex).Value = ""
                        End If

                    Else
                        ' Lengths of 1 to 3, or more than 6, blank the cell.
                        DataGridViewShift.Item("Shift_Cin", e.RowIndex).Value = ""
                    End If
                Else
                    DataGridViewShift.Item("Shift_Cin", e.RowIndex).Value = ""
                End If
            ElseIf Not DataGridViewShift.Item("Shift_Cout", e.RowIndex).ReadOnly Then
                ' The clock-out branch parses exactly like the clock-in branch but passes mode 1
                ' to AddNew and to DeletePunchBefore.
                CellEdit_Date = DataGridViewShift.Item("Shift_Date", e.RowIndex).Value
                CellEdit_EmpSN = DataGridViewShift.Item("Shift_Emp_SN", e.RowIndex).Value
                If Not IsDBNull(DataGridViewShift.Item("Shift_Cout", e.RowIndex).Value) Then
                    CellEdit_COut = DataGridViewShift.Item("Shift_Cout", e.RowIndex).Value
                    If CellEdit_COut Is Nothing Or CellEdit_COut = "" Then
                        If CellEdit_DateBefore Is Nothing Or CellEdit_DateBefore = "" Then
                            'not anythings to delete
                        Else
                            Dim AlertMessage As String
                            AlertMessage = "" & LangText("Delete") & " " & CDate(CellEdit_DateBefore).ToString("dd/MM/yyyy HH:mm:ss") & " " & LangText("Yes or No?")

                            Select Case MessageBox.Show(AlertMessage, "" & LangText("Delete") & " " & LangText("Time Log") & "", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                                Case Windows.Forms.DialogResult.OK
                                    DeletePunchBefore(1)
                            End Select
                        End If
                    ElseIf CellEdit_COut.Length = 6 Then
                        If Mid(CellEdit_COut, 1, 1) = "+" Then
                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_COut, 2, 5)) Then
                                CellEdit_TestDate = CellEdit_Date & " " & Mid(CellEdit_COut, 2, 5)
                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, 1, CellEdit_TestDate), 99, 1, 0, "User")
                            Else
                                DataGridViewShift.Item("Shift_Cout", e.RowIndex).Value = ""
                            End If
                        ElseIf Mid(CellEdit_COut, 1, 1) = "-" Then
                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_COut, 2, 5)) Then
                                CellEdit_TestDate = CellEdit_Date & " " & Mid(CellEdit_COut, 2, 5)
                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, -1, CellEdit_TestDate), 99, 1, 0, "User")
                            Else
                                DataGridViewShift.Item("Shift_Cout", e.RowIndex).Value = ""
                            End If
                        Else
                            DataGridViewShift.Item("Shift_Cout", e.RowIndex).Value = ""
                        End If

                    ElseIf CellEdit_COut.Length = 5 Then
                        If Mid(CellEdit_COut, 1, 1) = "+" Then
                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_COut, 2, 2) & ":" & Mid(CellEdit_COut, 4, 2)) Then
                                CellEdit_TestDate = CellEdit_Date & " " & Mid(CellEdit_COut, 2, 2) & ":" & Mid(CellEdit_COut, 4, 2)
                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, 1, CellEdit_TestDate), 99, 1, 0, "User")
                            Else
                                DataGridViewShift.Item("Shift_Cout", e.RowIndex).Value = ""
                            End If
                        ElseIf Mid(CellEdit_COut, 1, 1) = "-" Then
                            If IsDate(CellEdit_Date & " " & Mid(CellEdit_COut, 2, 2) & ":" & Mid(CellEdit_COut, 4, 2)) Then
                                CellEdit_TestDate = CellEdit_Date & " " & Mid(CellEdit_COut, 2, 2) & ":" & Mid(CellEdit_COut, 4, 2)
                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, DateAdd(DateInterval.Day, -1, CellEdit_TestDate), 99, 1, 0, "User")
                            Else
                                DataGridViewShift.Item("Shift_Cout", e.RowIndex).Value = ""
                            End If
                        Else
                            ' For example, an unsigned "17:45" is saved as 17:45 on the row's date
                            ' with mode 1.
                            If IsDate(CellEdit_Date & " " & CellEdit_COut) Then
                                CellEdit_TestDate = CellEdit_Date & " " & CellEdit_COut
                                SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, CellEdit_TestDate, 99, 1, 0, "User")
                            Else
                                DataGridViewShift.Item("Shift_Cout", e.RowIndex).Value = ""
                            End If
                        End If
                    ElseIf CellEdit_COut.Length = 4 Then
                        ' For example, "1745" becomes 17:45, and the cell then shows "17:45".
                        If IsDate(CellEdit_Date & " " & Mid(CellEdit_COut, 1, 2) & ":" & Mid(CellEdit_COut, 3, 2)) Then
                            CellEdit_TestDate = CellEdit_Date & " " & Mid(CellEdit_COut, 1, 2) & ":" & Mid(CellEdit_COut, 3, 2)
                            DataGridViewShift.Item("Shift_Cout", e.RowIndex).Value = Mid(CellEdit_COut, 1, 2) & ":" & Mid(CellEdit_COut, 3, 2)
                            SytaToDatabase.QueryATTInOut.AddNew(CellEdit_EmpSN, CellEdit_TestDate, 99, 1, 0, "User")
                        Else
                            DataGridViewShift.Item("Shift_Cout", e.RowIndex).Value = ""
                        End If
                    Else
                        DataGridViewShift.Item("Shift_Cout", e.RowIndex).Value = ""
                    End If
                Else
                    DataGridViewShift.Item("Shift_Cout", e.RowIndex).Value = ""
                End If
            End If
        Catch ex As Exception
            ' Any exception from parsing, deleting or AddNew is shown and then swallowed, so the
            ' reset below runs after every edit.
            MessageBox.Show(ex.Message, "" & LangText("Time Log") & "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Clearing the stored value stops a later empty edit from deleting a punch that an earlier
        ' double-click recorded.
        CellEdit_DateBefore = ""
        ' Both cells become read-only after every edit, whether it worked or not, so each new edit
        ' needs its cell unlocked again.
        DataGridViewShift.Item("Shift_Cin", e.RowIndex).ReadOnly = True
        DataGridViewShift.Item("Shift_Cout", e.RowIndex).ReadOnly = True
    End Sub

    ''' <summary>
    ''' Deletes the employee's punch of the given in/out mode in the minute of CellEdit_DateBefore,
    ''' the value before the edit.
    ''' </summary>
    Private Sub DeletePunchBefore(ByVal InOutMode As Integer)
        Dim Minute As Date = CDate(CellEdit_DateBefore)
        ' A new Date built with seconds set to zero also drops the milliseconds, so the range
        ' starts at the first instant of the minute.
        Minute = New Date(Minute.Year, Minute.Month, Minute.Day, Minute.Hour, Minute.Minute, 0)
        ' CellEdit_EmpSN was set from the edited row just before this call, so the delete targets
        ' that row's employee.
        SytaToDatabase.QueryATTInOut.Delete(CellEdit_EmpSN, Minute, Minute.AddSeconds(59), InOutMode)
    End Sub

#End Region
#Region "DataGridViewShiftDaily"

    ''' <summary>
    ''' Orders 1 to 39 are scanned in turn. At each order, only the first active header row with
    ''' that order is looked at; if its field is a TP_In or TP_out name for pair 0 to 10, that
    ''' pair's cells in the clicked row decide the outcome. If either cell is writable, the clicked
    ''' cell's value is stored and the cell stays open; if not, the cell is locked again.
    ''' </summary>
    Private Sub DataGridViewShiftDaily_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridViewShiftDaily.CellDoubleClick
        ' A click on the column header row or the row header column gives an index of -1 and is
        ' ignored.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        ' The cell is unlocked before any check. It stays writable if no active header at any
        ' order names a TP_In or TP_out field.
        DataGridViewShiftDaily.Item(e.ColumnIndex, e.RowIndex).ReadOnly = False
        For indexOrder As Integer = 1 To 39
            For Each ViewRow As DataRow In DT_ColumnShiftDaily.Rows
                Dim HeaderField As String = ""
                ' Headers that are inactive, or whose order is not the current one, are passed
                ' over.
                If ViewRow("HeaderShift_Status") = True And ViewRow("HeaderShift_order") = indexOrder Then
                    HeaderField = ViewRow("HeaderShift_Field")
                    For indexSet As Integer = 0 To 10
                        If "TP_In" & indexSet = HeaderField Or "TP_out" & indexSet = HeaderField Then
                            DataGridViewShiftDaily.Item(e.ColumnIndex, e.RowIndex).ReadOnly = False
                            If DataGridViewShiftDaily.Item("TP_In" & indexSet, e.RowIndex).ReadOnly = False Or DataGridViewShiftDaily.Item("TP_Out" & indexSet, e.RowIndex).ReadOnly = False Then
                                ' The current value is stored so that emptying this cell later can
                                ' offer to delete the punch in that minute.
                                CellEdit_DateBefore = DataGridViewShiftDaily.Item(e.ColumnIndex, e.RowIndex).Value
                                DataGridViewShiftDaily.Item(e.ColumnIndex, e.RowIndex).ReadOnly = False
                                Exit Sub
                            Else
                                ' The scan goes on through the remaining pair indexes and orders,
                                ' and a later match can unlock the cell again.
                                DataGridViewShiftDaily.Item(e.ColumnIndex, e.RowIndex).ReadOnly = True
                            End If
                        End If
                    Next
                    ' Once the active header for this order has been handled, the remaining header
                    ' rows are skipped and the next order begins.
                    GoTo next_HeaderIndex
                End If
            Next
next_HeaderIndex:
        Next

    End Sub

#End Region
End Class
