''' <summary>
''' Edits the weekly work patterns attached to each work schedule: a list view shows the rows of
''' ATT_WorkTable, and selecting one loads its ATT_WeekTable rows into the grid, one grid row per
''' week with seven day cells. Each stored day value is a letter plus a Day_ID, such as "W2" or
''' "H2". CreateItemDatagridview turns it into a day name and colors from ATT_DayTable, and
''' ReturnDayID rebuilds it from the cell text and colors on save. A right-click menu marks cells as
''' holidays, assigns a day type through FormDayTable, appends blank rows or deletes stored ones.
''' The save button writes rows back through SytaToDatabase and reloads the grid, and grid row i
''' must match DT_Week row i for updates and deletes.
''' </summary>
Public Class FormWorkTable
    ''' <summary>
    ''' DT_Week holds the week rows of the work shown in the grid, in grid row order; DT_Day is the
    ''' day-type lookup used to turn stored IDs into names and colors and back; DT_Work feeds the
    ''' list view.
    ''' </summary>
    Dim DT_Week As DataTable = Nothing, DT_Day As DataTable = Nothing, DT_Work As DataTable = Nothing
    Dim DT_WorkFlag As Boolean, DT_WeekFlag As Boolean, DT_DayFlag As Boolean
    ''' <summary>
    ''' Receive the colors that ReturnDayName returns for the day picked in CMT_WE02_Click.
    ''' </summary>
    Dim NowForecolor As Color, NowBackColor As Color
    ''' <summary>
    ''' Work_ID of the selected list item, used by save, delete and reload; it stays 0 until an item
    ''' is selected.
    ''' </summary>
    Dim NowWorkID As Integer
    Dim AddEditFlag As String
    Dim WorkTableFont As New Font("Microsoft Sans Serif", 10, FontStyle.Regular)

    ''' <summary>
    ''' The day lookup is loaded before anything fills the grid, because ReturnDayName and
    ''' ReturnDayID search DT_Day. DT_Week is filled with the whole table here and replaced per work
    ''' when a list item is selected.
    ''' </summary>
    Private Sub FormWorkTable_Load(sender As Object, e As EventArgs) Handles Me.Load
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_WeekTable", "", DT_Week, DT_WeekFlag)
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_DayTable", "", DT_Day, DT_DayFlag)
        refreshListView()

        'แบ่งการกำหนดหัว datagridview
        DataGridView.Columns.Clear()
        CreateHeaderDataGridView()
    End Sub

    ''' <summary>
    ''' For each order value 1 to 8, the first row with HeaderShift_Status true and that order
    ''' becomes one read-only, unsortable column, named and bound by HeaderShift_Field. An order
    ''' with no active row adds no column, so later columns shift left. The fill and save code
    ''' address columns 0 to 7 by index: 0 is the week number and 1 to 7 are Monday to Sunday.
    ''' </summary>
    Private Sub CreateHeaderDataGridView()
        Dim DT_ATT_Header_Week As DataTable = Nothing, DT_ATT_Header_Week_Bool As Boolean

        DataGridView.Columns.Clear()

        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_Header_WeekTable", "ORDER BY HeaderShift_Order ASC", DT_ATT_Header_Week, DT_ATT_Header_Week_Bool)

        'จัดการประกาศตัวแปร และ ตาราง datagridview
        For i As Integer = 1 To 8
            For Each row As DataRow In DT_ATT_Header_Week.Rows
                Dim Find_Header_ID As Integer = 0, Find_Header_Name As String = "", Find_Header_Field As String = "", Find_Header_Format As String = "", Find_Header_Width As String = ""
                If (row("HeaderShift_Status") = True And row("HeaderShift_order") = i) Then
                    Find_Header_ID = row("HeaderShift_id")
                    Find_Header_Name = row("HeaderShift_Name")
                    Find_Header_Field = row("HeaderShift_Field")
                    Find_Header_Format = row("HeaderShift_Format")
                    Find_Header_Width = row("HeaderShift_Width")
                    'จัดการ datagridview
                    Dim DataGridView_Column As New DataGridViewTextBoxColumn
                    With DataGridView_Column
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                        .HeaderText = Find_Header_Name
                        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .Name = Find_Header_Field
                        .DataPropertyName = Find_Header_Field
                        ' Width is stored as text; a value that is not a number makes CInt throw.
                        .Width = CInt(Find_Header_Width)
                        .ReadOnly = True
                    End With
                    DataGridView.Columns.Add(DataGridView_Column)
                    ' Leaving after the first match gives at most one column per order value, even
                    ' when several active rows share it.
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reloads DT_Week with only this work's rows, ordered by Week_ID, and rebuilds the grid so
    ''' that grid row i shows DT_Week row i. TSB_Save_Click and CMT_WE04_Click rely on that match.
    ''' Column 0 gets the 1-based position, not the Week_ID, which keeps it nonzero so a save treats
    ''' these rows as updates.
    ''' </summary>
    Private Sub CreateItemDatagridview(ByVal workID As Integer)
        DataGridView.Rows.Clear()
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_WeekTable", "WHERE Work_ID =" & workID & " ORDER BY Week_ID ASC", DT_Week, DT_WeekFlag)
        Dim Arraylist(7) As String
        Dim NowH As String, NowNameID As Integer
        Dim BackgroundColor As Color, ForeColor As Color
        Dim dayKind As String
        Arraylist(0) = "H0"
        For i As Integer = 0 To DT_Week.Rows.Count - 1
            DataGridView.Rows.Add()
            DataGridView.Item(0, i).Value = CStr(i + 1)
            Arraylist(1) = DT_Week.Rows(i).Item("Week_Monday").ToString
            Arraylist(2) = DT_Week.Rows(i).Item("Week_Tuesday").ToString
            Arraylist(3) = DT_Week.Rows(i).Item("Week_Wendesday").ToString
            Arraylist(4) = DT_Week.Rows(i).Item("Week_Thursday").ToString
            Arraylist(5) = DT_Week.Rows(i).Item("Week_Friday").ToString
            Arraylist(6) = DT_Week.Rows(i).Item("Week_Saturday").ToString
            Arraylist(7) = DT_Week.Rows(i).Item("Week_Sunday").ToString
            For k As Integer = 1 To 7
                NowH = Arraylist(k)
                ' The first character is the kind and the rest the Day_ID: "H5" gives kind H and
                ' ID 5, and "W12" gives kind W and ID 12. A value with nothing after the letter
                ' fails the conversion to Integer.
                dayKind = Mid(NowH, 1, 1)
                NowNameID = Mid(NowH, 2, NowH.Length - 1)
                DataGridView.Item(k, i).Value = ReturnDayName(NowNameID, ForeColor, BackgroundColor)

                ' Holiday cells always show white on red, whatever colors the day type has, and
                ' ReturnDayID reads exactly this pair back as an H value.
                If dayKind = "H" Then
                    DataGridView.Item(k, i).Style.ForeColor = Color.White
                    DataGridView.Item(k, i).Style.BackColor = Color.Red
                Else
                    DataGridView.Item(k, i).Style.ForeColor = ForeColor
                    DataGridView.Item(k, i).Style.BackColor = BackgroundColor
                End If
            Next

        Next
    End Sub

    ''' <summary>
    ''' Searches DT_Day in order and returns the colors through the ByRef parameters. If no row
    ''' matches, the name is empty and the colors stay white on red. An unknown ID such as 0
    ''' therefore shows as a blank, holiday-colored cell that a save rejects.
    ''' </summary>
    Private Function ReturnDayName(ByVal DayID As Integer, ByRef DayForeColor As Color, ByRef DayBackColor As Color) As String
        Dim DayName As String = ""
        DayForeColor = Color.White
        DayBackColor = Color.Red
        For Each row As DataRow In DT_Day.Rows
            If DayID = row("Day_ID") Then
                DayName = row("Day_Name")
                ' Stored colors are numbers converted through Double to Integer and read as Win32
                ' color values, with red in the low byte; refreshListView reads the work colors
                ' the same way.
                DayForeColor = ColorTranslator.FromWin32(CInt(CDbl(row("Day_ForeColor"))))
                DayBackColor = ColorTranslator.FromWin32(CInt(CDbl(row("Day_BackColor"))))
                Exit For
            End If
        Next
        Return DayName
    End Function

    ''' <summary>
    ''' Reverses the display step: the cell text must equal a Day_Name exactly, and the prefix is H
    ''' only for a white-on-red cell, W otherwise. Text matching Day_ID 3 gives "H3" on red with
    ''' white text and "W3" on any other colors. Unmatched or empty text returns "H0", which
    ''' TSB_Save_Click treats as an incomplete cell. If two day rows share a name, the first one
    ''' wins.
    ''' </summary>
    Private Function ReturnDayID(ByVal DayName As String, ByVal RBackColor As Color, ByVal RForeColor As Color) As String
        Dim DayID As String = "H0"
        For Each row As DataRow In DT_Day.Rows
            If DayName = row("Day_Name") Then
                If RBackColor = Color.Red And RForeColor = Color.White Then
                    DayID = "H" & row("Day_ID")
                Else
                    DayID = "W" & row("Day_ID")
                End If
                Exit For
            End If
        Next
        Return DayID
    End Function

    Private Sub TSB_Edit_Click(sender As Object, e As EventArgs) Handles TSB_Edit.Click
        AddEditFlag = "Edit"
    End Sub

    Private Sub TSB_Add_Click(sender As Object, e As EventArgs) Handles TSB_Add.Click
        AddEditFlag = "AddNew"

    End Sub

    ''' <summary>
    ''' Checks every day cell of every row before writing anything, then writes row by row. A 0 in
    ''' column 0 marks a row appended by CMT_WE03_Click, which is inserted under NowWorkID; any
    ''' other value updates the DT_Week row at the same index. A failed write is recorded in
    ''' CheckData while the remaining rows are still written, and the final reload shows new rows as
    ''' stored rows.
    ''' </summary>
    Private Sub TSB_Save_Click(sender As Object, e As EventArgs) Handles TSB_Save.Click
        'บันทึกข้อมูลแบบไม่มีการยกเลิก
        Dim Arraylist(6) As String
        Dim NowWeek_ID As Integer, CheckData As Boolean = True
        For i As Integer = 0 To DataGridView.Rows.Count - 1
            For j As Integer = 1 To 7
                ' A blank cell, or one whose text names no day, gives "H0" and stops the save with
                ' a warning.
                If ReturnDayID(DataGridView.Item(j, i).Value, DataGridView.Item(j, i).Style.BackColor, DataGridView.Item(j, i).Style.ForeColor) = "H0" Then
                    MessageBox.Show("เลือกข้อมูลไม่ครบถ้วน กรุณาลองใหม่", "รูปแบบการทำงาน", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Next
        Next
        For i As Integer = 0 To DataGridView.Rows.Count - 1
            NowWeek_ID = DataGridView.Item(0, i).Value
            If NowWeek_ID = 0 Then 'Add
                Arraylist(0) = ReturnDayID(DataGridView.Item(1, i).Value, DataGridView.Item(1, i).Style.BackColor, DataGridView.Item(1, i).Style.ForeColor)
                Arraylist(1) = ReturnDayID(DataGridView.Item(2, i).Value, DataGridView.Item(2, i).Style.BackColor, DataGridView.Item(2, i).Style.ForeColor)
                Arraylist(2) = ReturnDayID(DataGridView.Item(3, i).Value, DataGridView.Item(3, i).Style.BackColor, DataGridView.Item(3, i).Style.ForeColor)
                Arraylist(3) = ReturnDayID(DataGridView.Item(4, i).Value, DataGridView.Item(4, i).Style.BackColor, DataGridView.Item(4, i).Style.ForeColor)
                Arraylist(4) = ReturnDayID(DataGridView.Item(5, i).Value, DataGridView.Item(5, i).Style.BackColor, DataGridView.Item(5, i).Style.ForeColor)
                Arraylist(5) = ReturnDayID(DataGridView.Item(6, i).Value, DataGridView.Item(6, i).Style.BackColor, DataGridView.Item(6, i).Style.ForeColor)
                Arraylist(6) = ReturnDayID(DataGridView.Item(7, i).Value, DataGridView.Item(7, i).Style.BackColor, DataGridView.Item(7, i).Style.ForeColor)
                For j As Integer = 0 To 6
                    If Arraylist(j) = "H0" Then
                        MessageBox.Show("เลือกข้อมูลไม่ครบถ้วน กรุณาลองใหม่", "รูปแบบการทำงาน", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ' Every row was checked above, so nothing has been written when this exits.
                        Exit Sub
                    End If
                Next
                If Not SytaToDatabase.QueryATTWeekTable.AddNew(NowWorkID, Arraylist) Then
                    CheckData = False
                End If
            Else 'Update
                ' New rows are only ever appended after the loaded ones, so index i still finds
                ' this row's Week_ID in DT_Week.
                Dim EditWeek_ID As Integer = DT_Week.Rows(i).Item("Week_ID")
                Arraylist(0) = ReturnDayID(DataGridView.Item(1, i).Value, DataGridView.Item(1, i).Style.BackColor, DataGridView.Item(1, i).Style.ForeColor)
                Arraylist(1) = ReturnDayID(DataGridView.Item(2, i).Value, DataGridView.Item(2, i).Style.BackColor, DataGridView.Item(2, i).Style.ForeColor)
                Arraylist(2) = ReturnDayID(DataGridView.Item(3, i).Value, DataGridView.Item(3, i).Style.BackColor, DataGridView.Item(3, i).Style.ForeColor)
                Arraylist(3) = ReturnDayID(DataGridView.Item(4, i).Value, DataGridView.Item(4, i).Style.BackColor, DataGridView.Item(4, i).Style.ForeColor)
                Arraylist(4) = ReturnDayID(DataGridView.Item(5, i).Value, DataGridView.Item(5, i).Style.BackColor, DataGridView.Item(5, i).Style.ForeColor)
                Arraylist(5) = ReturnDayID(DataGridView.Item(6, i).Value, DataGridView.Item(6, i).Style.BackColor, DataGridView.Item(6, i).Style.ForeColor)
                Arraylist(6) = ReturnDayID(DataGridView.Item(7, i).Value, DataGridView.Item(7, i).Style.BackColor, DataGridView.Item(7, i).Style.ForeColor)
                For j As Integer = 0 To 6
                    If Arraylist(j) = "H0" Then
                        MessageBox.Show("เลือกข้อมูลไม่ครบถ้วน กรุณาลองใหม่", "รูปแบบการทำงาน", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Next
                If Not SytaToDatabase.QueryATTWeekTable.Update(EditWeek_ID, NowWorkID, Arraylist) Then
                    CheckData = False
                End If
            End If
        Next

        If CheckData = False Then
            MessageBox.Show("เกิดข้อผิดพลาดในบางขั้นตอนกรุณาตรวจสอบข้อมูลอีกครั้ง", "รูปแบบการทำงาน", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            MessageBox.Show("การบันทึกข้อมูลเรียบร้อย", "รูปแบบการทำงาน", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

        AddEditFlag = ""
        CreateItemDatagridview(NowWorkID)
    End Sub

    ''' <summary>
    ''' Adds one list item per ATT_WorkTable row, with Work_ID as the item text; the selection
    ''' handler converts that text back to NowWorkID. Items are added without clearing the list
    ''' first.
    ''' </summary>
    Private Sub refreshListView()
        Dim backColor, foreColor As Color
        SytaToDatabase.QuerySelectCommand.GetTable("*", "ATT_WorkTable", "", DT_Work, DT_WorkFlag)
        For Each Row As DataRow In DT_Work.Rows
            Dim eachItem As Windows.Forms.ListViewItem

            eachItem = New Windows.Forms.ListViewItem(Row.Item("Work_ID").ToString, 0)
            eachItem.SubItems.Add(Row.Item("Work_Name").ToString)
            eachItem.SubItems.Add(Row.Item("Work_LateRule").ToString)
            eachItem.SubItems.Add(Row.Item("Work_EarlyRule").ToString)
            eachItem.SubItems.Add(Row.Item("Work_OTRule").ToString)
            eachItem.SubItems.Add(Row.Item("Work_WeekIDFlag").ToString)
            foreColor = System.Drawing.ColorTranslator.FromWin32(CInt(CDbl(Row.Item("Work_ForeColor"))))
            backColor = System.Drawing.ColorTranslator.FromWin32(CInt(CDbl(Row.Item("Work_BackColor"))))
            ' The two blank subitems act as swatches, showing the stored fore and back colors as
            ' their background.
            eachItem.SubItems.Add(" ", Color.Black, foreColor, WorkTableFont)
            eachItem.SubItems.Add(" ", Color.Black, backColor, WorkTableFont)
            ' Without this the subitems would take the item's style and the swatch colors would
            ' not show.
            eachItem.UseItemStyleForSubItems = False
            ListViewWeek.Items.Add(eachItem)

        Next

    End Sub

    ''' <summary>
    ''' The event also fires when the selection is cleared; then the loop finds no selected item and
    ''' the grid keeps the previous work.
    ''' </summary>
    Private Sub ListViewWeek_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListViewWeek.SelectedIndexChanged
        'ปรับให้แบบสะดวง คือคลิกตรงไหนให้แสดงสัปดาห์การทำงานตรงนั้น
        If ListViewWeek.Items.Count = 0 Then
            Exit Sub
        End If
        For i As Integer = 0 To ListViewWeek.Items.Count - 1
            If ListViewWeek.Items(i).Selected Then
                NowWorkID = ListViewWeek.Items(i).Text
                CreateItemDatagridview(NowWorkID)
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Right button only; the menu opens at the click point in grid coordinates.
    ''' </summary>
    Private Sub DataGridView_MouseClick(sender As Object, e As MouseEventArgs) Handles DataGridView.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CMT_WeekEdit.Show(DataGridView, e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' Marks selected day cells as holidays by color only and keeps their text, so a cell showing
    ''' the name of Day_ID 4 saves as "H4" afterwards. A blank cell stays incomplete because its
    ''' text matches no day.
    ''' </summary>
    Private Sub CMT_WE01_Click(sender As Object, e As EventArgs) Handles CMT_WE01.Click
        'กำหน เป็นวันหยุด
        For i As Integer = 0 To DataGridView.Rows.Count - 1
            For j As Integer = 1 To 7
                If DataGridView.Item(j, i).Selected Then
                    DataGridView.Item(j, i).Style.ForeColor = Color.White
                    DataGridView.Item(j, i).Style.BackColor = Color.Red
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Var_DayDialogFlag is set only while FormDayTable is shown. After OK, the chosen Var_DayID
    ''' goes to every selected day cell with that day's own colors, which also turns a holiday cell
    ''' back into a working one. Cancel changes nothing.
    ''' </summary>
    Private Sub CMT_WE02_Click(sender As Object, e As EventArgs) Handles CMT_WE02.Click
        Var_Grobal.Var_DayDialogFlag = True
        Dim ShowDayFormat As New FormDayTable()
        If ShowDayFormat.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For i As Integer = 0 To DataGridView.Rows.Count - 1
                For j As Integer = 1 To 7
                    If DataGridView.Item(j, i).Selected Then
                        DataGridView.Item(j, i).Value = ReturnDayName(Var_Grobal.Var_DayID, NowForecolor, NowBackColor)
                        DataGridView.Item(j, i).Style.ForeColor = NowForecolor
                        DataGridView.Item(j, i).Style.BackColor = NowBackColor
                    End If
                Next
            Next
        End If
        ShowDayFormat.Dispose()
        Var_Grobal.Var_DayDialogFlag = False
    End Sub

    ''' <summary>
    ''' Appends a row with 0 in column 0, which TSB_Save_Click reads as a new row, and blank
    ''' black-on-white day cells that must all be filled before a save succeeds. The row exists only
    ''' in the grid until saved.
    ''' </summary>
    Private Sub CMT_WE03_Click(sender As Object, e As EventArgs) Handles CMT_WE03.Click
        Dim countNowRow As Integer = DataGridView.Rows.Count
        DataGridView.Rows.Add()
        DataGridView.Item(0, countNowRow).Value = 0
        For i As Integer = 1 To 7
            DataGridView.Item(i, countNowRow).Value = ""
            DataGridView.Item(i, countNowRow).Style.ForeColor = Color.Black
            DataGridView.Item(i, countNowRow).Style.BackColor = Color.White
        Next

    End Sub

    ''' <summary>
    ''' Deletes the stored week of each selected row, finding its Week_ID through the shared row
    ''' index; appended unsaved rows lie beyond DT_Week and are skipped. The first failed delete
    ''' stops the loop, and earlier deletions stay done. On success the grid reloads, which also
    ''' drops any unsaved rows.
    ''' </summary>
    Private Sub CMT_WE04_Click(sender As Object, e As EventArgs) Handles CMT_WE04.Click
        'ลบช่วงสัปดาห์การทำงาน
        Dim NowWeekID As Integer
        For i As Integer = 0 To DataGridView.Rows.Count - 1
            If DataGridView.Rows(i).Selected = True AndAlso i < DT_Week.Rows.Count Then
                NowWeekID = DT_Week.Rows(i)("Week_ID")
                If Not SytaToDatabase.QueryATTWeekTable.Delete(NowWeekID) Then
                    MessageBox.Show("การลบข้อมูลล้มเหลว", "ตารางการทำงาน", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If
        Next
        MessageBox.Show("การลบข้อมูลเรียบร้อย", "ตารางการทำงาน", MessageBoxButtons.OK, MessageBoxIcon.Information)
        AddEditFlag = ""
        CreateItemDatagridview(NowWorkID)
    End Sub
End Class
