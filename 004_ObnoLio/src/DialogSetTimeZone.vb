''' <summary>
''' Edits one time-zone record in a dialog that holds an ID, a name and a start/end time pair for
''' each weekday. On load, TzAddEditFlag chooses between two modes. Add mode offers only IDs from 1
''' to 50 whose ArrAddEditTz entry is 0 and fills default times. Edit mode loads the row held in
''' TzDgvRows and locks its ID. Saving runs ValidateData, which marks bad inputs in red and packs
''' the values into StrTz; only then is StrTz passed to QueryTimeZone.AddNew or Update and a
''' software log entry written.
''' </summary>
Public Class DialogSetTimeZone

    ''' <summary>
    ''' Record buffer shared by ValidateData and the OK handler: index 0 holds the ID, 1 the name,
    ''' and 2 to 8 the Monday to Sunday times.
    ''' </summary>
    Dim StrTz(8) As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' ValidateData must run first because it is what fills StrTz; on failure nothing is saved
        ' and the dialog stays open with the red fields showing which inputs to correct.
        If ValidateData() = False Then
            MessageBox.Show(LangText("Please enter complete information"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If TzAddEditFlag = True Then
            'เพิ่ม Timezome
            SytaToDatabase.QueryTimeZone.AddNew(StrTz)
            SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Time zone"), CStr(LangTextID("Add")))
        Else
            'แก้ไข Timezome
            SytaToDatabase.QueryTimeZone.Update(CInt(StrTz(0)), StrTz)
            SytaToDatabase.QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Time zone"), CStr(LangTextID("Edit")))
        End If

        ' Setting DialogResult before closing lets the code that opened the dialog tell a save
        ' from a cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Function ValidateData() As Boolean

        ' ReDim without Preserve re-creates the array on every call, so values packed during an
        ' earlier failed attempt do not carry over.
        ReDim StrTz(8)
        ' Every field is checked even after one fails, so all bad inputs are coloured at once;
        ' Test only records whether at least one failed.
        Dim Test As Boolean = True
        Dim Slot As Integer

        ' IsDate accepts the masked text as a time, such as "08:30". A valid field is reset to
        ' black on white, so a field that was red clears once it is corrected.
        If IsDate(MT1_1.Text) = False Then
            Test = False
            MT1_1.BackColor = Color.Red
            MT1_1.ForeColor = Color.White
        Else
            StrTz(2) = MT1_1.Text
            MT1_1.BackColor = Color.White
            MT1_1.ForeColor = Color.Black
        End If

        If IsDate(MT1_2.Text) = False Then
            Test = False
            MT1_2.BackColor = Color.Red
            MT1_2.ForeColor = Color.White
        Else
            StrTz(3) = MT1_2.Text
            MT1_2.BackColor = Color.White
            MT1_2.ForeColor = Color.Black
        End If

        If IsDate(MT1_3.Text) = False Then
            Test = False
            MT1_3.BackColor = Color.Red
            MT1_3.ForeColor = Color.White
        Else
            StrTz(4) = MT1_3.Text
            MT1_3.BackColor = Color.White
            MT1_3.ForeColor = Color.Black
        End If

        If IsDate(MT1_4.Text) = False Then
            Test = False
            MT1_4.BackColor = Color.Red
            MT1_4.ForeColor = Color.White
        Else
            StrTz(5) = MT1_4.Text
            MT1_4.BackColor = Color.White
            MT1_4.ForeColor = Color.Black
        End If

        If IsDate(MT1_5.Text) = False Then
            Test = False
            MT1_5.BackColor = Color.Red
            MT1_5.ForeColor = Color.White
        Else
            StrTz(6) = MT1_5.Text
            MT1_5.BackColor = Color.White
            MT1_5.ForeColor = Color.Black
        End If

        If IsDate(MT1_6.Text) = False Then
            Test = False
            MT1_6.BackColor = Color.Red
            MT1_6.ForeColor = Color.White
        Else
            StrTz(7) = MT1_6.Text
            MT1_6.BackColor = Color.White
            MT1_6.ForeColor = Color.Black
        End If

        If IsDate(MT1_7.Text) = False Then
            Test = False
            MT1_7.BackColor = Color.Red
            MT1_7.ForeColor = Color.White
        Else
            StrTz(8) = MT1_7.Text
            MT1_7.BackColor = Color.White
            MT1_7.ForeColor = Color.Black
        End If
        'ตรวจสอบเวลาสิ้นสุด
        If IsDate(MT2_1.Text) = False Then
            Test = False
            MT2_1.BackColor = Color.Red
            MT2_1.ForeColor = Color.White
        Else
            Slot = 2
            StrTz(Slot) = StrTz(Slot) & MT2_1.Text
            MT2_1.BackColor = Color.White
            MT2_1.ForeColor = Color.Black
        End If

        If IsDate(MT2_2.Text) = False Then
            Test = False
            MT2_2.BackColor = Color.Red
            MT2_2.ForeColor = Color.White
        Else
            Slot = 3
            StrTz(Slot) = StrTz(Slot) & MT2_2.Text
            MT2_2.BackColor = Color.White
            MT2_2.ForeColor = Color.Black
        End If

        If IsDate(MT2_3.Text) = False Then
            Test = False
            MT2_3.BackColor = Color.Red
            MT2_3.ForeColor = Color.White
        Else
            Slot = 4
            StrTz(Slot) = StrTz(Slot) & MT2_3.Text
            MT2_3.BackColor = Color.White
            MT2_3.ForeColor = Color.Black
        End If

        If IsDate(MT2_4.Text) = False Then
            Test = False
            MT2_4.BackColor = Color.Red
            MT2_4.ForeColor = Color.White
        Else
            Slot = 5
            StrTz(Slot) = StrTz(Slot) & MT2_4.Text
            MT2_4.BackColor = Color.White
            MT2_4.ForeColor = Color.Black
        End If

        If IsDate(MT2_5.Text) = False Then
            Test = False
            MT2_5.BackColor = Color.Red
            MT2_5.ForeColor = Color.White
        Else
            Slot = 6
            StrTz(Slot) = StrTz(Slot) & MT2_5.Text
            MT2_5.BackColor = Color.White
            MT2_5.ForeColor = Color.Black
        End If

        If IsDate(MT2_6.Text) = False Then
            Test = False
            MT2_6.BackColor = Color.Red
            MT2_6.ForeColor = Color.White
        Else
            Slot = 7
            StrTz(Slot) = StrTz(Slot) & MT2_6.Text
            MT2_6.BackColor = Color.White
            MT2_6.ForeColor = Color.Black
        End If

        If IsDate(MT2_7.Text) = False Then
            Test = False
            MT2_7.BackColor = Color.Red
            MT2_7.ForeColor = Color.White
        Else
            Slot = 8
            StrTz(Slot) = StrTz(Slot) & MT2_7.Text
            MT2_7.BackColor = Color.White
            MT2_7.ForeColor = Color.Black
        End If

        ' VB treats a string compared with Nothing as an empty string, so both tests reject only
        ' an empty name.
        If txt_TzName.Text = "" Or txt_TzName.Text = Nothing Then
            Test = False
            txt_TzName.BackColor = Color.Red
            txt_TzName.ForeColor = Color.White
        Else
            StrTz(1) = txt_TzName.Text
            txt_TzName.BackColor = Color.White
            txt_TzName.ForeColor = Color.Black
        End If

        ' An empty selection or "0" is rejected before CInt runs. Any other value must convert to
        ' an integer from 1 to 50, the same range the add-mode list is built from; for example,
        ' "51" turns the combo red.
        If CmbTz_ID.Text = "" Or CmbTz_ID.Text = Nothing Or CmbTz_ID.Text = "0" Then
            Test = False
            CmbTz_ID.BackColor = Color.Red
            CmbTz_ID.ForeColor = Color.White
        Else
            If CInt(CmbTz_ID.Text) > 0 And CInt(CmbTz_ID.Text) <= 50 Then
                StrTz(0) = CmbTz_ID.Text
                CmbTz_ID.BackColor = Color.White
                CmbTz_ID.ForeColor = Color.Black
            Else
                Test = False
                CmbTz_ID.BackColor = Color.Red
                CmbTz_ID.ForeColor = Color.White
            End If
        End If

        Return Test
    End Function

    Private Sub DialogSetTimeZone_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'ตรวจสอบ Logon Login
        If GetPrivilege(47) = True Then
            OK_Button.Enabled = True
        Else
            OK_Button.Enabled = False
        End If
        'แปลภาษา
        If TzAddEditFlag = True Then
            '--------------------------------------Add
            Me.Text = LangText("Time zone") & " ( " & LangText("Add") & " )"
            CmbTz_ID.Items.Clear()

            ' Only IDs whose ArrAddEditTz entry is 0 are listed; for example, if entries 1 and 2
            ' are non-zero, the list starts at 3.
            For i As Integer = 1 To 50
                If ArrAddEditTz(i) = 0 Then
                    CmbTz_ID.Items.Add(i)
                End If
            Next
            CmbTz_ID.Enabled = True

            ' Every day defaults to the whole day, 00:00 to 23:59, so an add with untouched times
            ' passes ValidateData once an ID and a name are given.
            MT1_1.Text = "00:00"
            MT1_2.Text = "00:00"
            MT1_3.Text = "00:00"
            MT1_4.Text = "00:00"
            MT1_5.Text = "00:00"
            MT1_6.Text = "00:00"
            MT1_7.Text = "00:00"
            MT2_1.Text = "23:59"
            MT2_2.Text = "23:59"
            MT2_3.Text = "23:59"
            MT2_4.Text = "23:59"
            MT2_5.Text = "23:59"
            MT2_6.Text = "23:59"
            MT2_7.Text = "23:59"
        Else
            '--------------------------------------Edit
            Me.Text = LangText("Time zone") & " ( " & LangText("Edit") & " )"

            CmbTz_ID.Items.Clear()
            ' The combo holds just this row's ID and is disabled, so the ID cannot be changed in
            ' edit mode.
            CmbTz_ID.Items.Add(TzDgvRows.Cells("TZ_ID").Value)
            CmbTz_ID.Text = CStr(TzDgvRows.Cells("TZ_ID").Value)
            CmbTz_ID.Enabled = False

            txt_TzName.Text = CStr(TzDgvRows.Cells("TZ_Name").Value)

            ' Each day column is read as one "start - end" text and split across that day's pair
            ' of boxes; the column names, including TZ_Wendesday, are used as they stand.
            SplitTime(CStr(TzDgvRows.Cells("TZ_Monday").Value), MT1_1, MT2_1)
            SplitTime(CStr(TzDgvRows.Cells("TZ_Tuesday").Value), MT1_2, MT2_2)
            SplitTime(CStr(TzDgvRows.Cells("TZ_Wendesday").Value), MT1_3, MT2_3)
            SplitTime(CStr(TzDgvRows.Cells("TZ_Thursday").Value), MT1_4, MT2_4)
            SplitTime(CStr(TzDgvRows.Cells("TZ_Friday").Value), MT1_5, MT2_5)
            SplitTime(CStr(TzDgvRows.Cells("TZ_Saturday").Value), MT1_6, MT2_6)
            SplitTime(CStr(TzDgvRows.Cells("TZ_Sunday").Value), MT1_7, MT2_7)

        End If
        'แปลภาษา
        OK_Button.Text = LangText("Save")
        Cancel_Button.Text = LangText("Cancel")
        ' Label numbers do not follow day order: Label2 is Monday, Label3 Tuesday, Label5
        ' Wednesday, and so on up to Label13 for Sunday.
        Label13.Text = LangText("Sunday")
        Label11.Text = LangText("Saturday")
        Label9.Text = LangText("Friday")
        Label7.Text = LangText("Thursday")
        Label5.Text = LangText("Wendesday")
        Label3.Text = LangText("Tuesday")
        Label2.Text = LangText("Monday")
        Label15.Text = LangText("Time zone")
        Label16.Text = LangText("Time zone ID")
        Label17.Text = LangText("Time zone name")
    End Sub

    ''' <summary>
    ''' Expects a cell text of the form "start - end". Text without " - " splits into one element,
    ''' and reading Parts(1) then throws.
    ''' </summary>
    Private Shared Sub SplitTime(ByVal DgvTime As String, ByRef TxtBegin As MaskedTextBox, ByRef TxtEnd As MaskedTextBox)
        Dim Parts() As String
        ' Split with a string delimiter matches the whole " - ", so "08:00 - 17:00" gives "08:00"
        ' and "17:00"; any parts after the second are ignored.
        Parts = Split(DgvTime, " - ")
        TxtBegin.Text = Parts(0)
        TxtEnd.Text = Parts(1)

    End Sub
End Class
