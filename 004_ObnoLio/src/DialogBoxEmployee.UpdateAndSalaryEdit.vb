' Saves edits from the employee dialog and manages its salary, special-fix and webcam controls.
' The update handler copies form fields into three positional arrays and adds photo bytes, then
' passes everything to QueryAllEmployee.UpdateEmployee in one call; on success it logs the edit
' and closes the dialog with OK. Salary saving depends on TabSalaryFlag, which
' BtnSalary_Edit_Click sets to "Edit", and on NowSalaryID, which must already identify the record.
' Salary handlers restore text and button states through EnableSalaryText and EnableSalaryButton.
' The webcam handlers share the cam field: Button1 must create it before Button3 can take a
' snapshot, and Button2 disposes it.
Imports ObnoLio.SytaToDatabase
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Partial Public Class DialogBoxEmployee
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Three buttons share this handler. Each array slot is positional, so the index order must
    ''' match what UpdateEmployee reads. Because the trailing "As String" applies to all three
    ''' declared names, every slot holds text: numbers, booleans and dates are converted to strings
    ''' when they are assigned.
    ''' </summary>
    Private Sub Button_UpdateEmp_Click(sender As System.Object, e As System.EventArgs) Handles Button_UpdateEmp.Click, Button_Update2.Click, Button_Update3.Click
        Dim ImageByte As Byte()
        Dim Data_Emp1(19), Data_Emp_BankAcc(5), Data_Emp2(39) As String

        Data_Emp1(0) = DBE_EmpID
        ' The text is sent as typed; Emp_McIdTextBox_TextChanged resets any non-numeric entry,
        ' including an empty one, to "0" before it can get here.
        Data_Emp1(1) = IIf(IsDBNull(Emp_McIdTextBox.Text), 0, Emp_McIdTextBox.Text)
        Data_Emp1(2) = IIf(IsDBNull(Emp_SNTextBox.Text), "", Emp_SNTextBox.Text)
        Data_Emp1(3) = IIf(IsDBNull(Emp_Name_TextBox.Text), "", Emp_Name_TextBox.Text)
        Data_Emp1(4) = IIf(IsDBNull(Emp_Name_ENTextBox.Text), "", Emp_Name_ENTextBox.Text)
        Data_Emp1(5) = IIf(IsDBNull(Emp_PositionTextBox.Text), "", Emp_PositionTextBox.Text)
        Data_Emp1(6) = IIf(IsDBNull(Emp_DepartmentTextBox.Text), 0, Emp_DepartmentTextBox.Text)
        Data_Emp1(7) = IIf(IsDBNull(Emp_CompanyTextBox.Text), 0, Emp_CompanyTextBox.Text)
        ' Work type is taken from the combo's SelectedValue, its value member, whereas the bank at
        ' slot 2 of the bank array uses the combo's displayed Text.
        Data_Emp1(8) = IIf(IsDBNull(Emp_Work_TypeComboBox.SelectedValue), 0, Emp_Work_TypeComboBox.SelectedValue)
        Data_Emp1(9) = IIf(IsDBNull(Emp_ShowNameTextBox.Text), "", Emp_ShowNameTextBox.Text)
        ' Slots 10 to 12 are sent as the fixed texts "-1", "0" and "True" on every update,
        ' whatever the form shows.
        Data_Emp1(10) = "-1"
        Data_Emp1(11) = 0
        Data_Emp1(12) = True
        ' Each checkbox state is stored as the text "True" or "False" because the array is String.
        Data_Emp1(13) = Emp_Cal_LateCheckBox.Checked
        Data_Emp1(14) = Emp_Cal_EarlyCheckBox.Checked
        Data_Emp1(15) = Emp_Cal_OTCheckBox.Checked
        Data_Emp1(16) = Emp_CinCheckBox.Checked
        Data_Emp1(17) = Emp_CoutCheckBox.Checked
        Data_Emp1(18) = Emp_Cal_HolidayCheckBox.Checked
        Data_Emp1(19) = Emp_Cal_RealDayCheckBox.Checked


        Data_Emp2(0) = DBE_EmpID
        Data_Emp2(1) = IIf(IsDBNull(Emp_ID_CardMaskedTextBox.Text), "", Emp_ID_CardMaskedTextBox.Text)
        Data_Emp2(2) = IIf(IsDBNull(Emp_Tax_CardMaskedTextBox.Text), "", Emp_Tax_CardMaskedTextBox.Text)
        Data_Emp2(3) = IIf(IsDBNull(Emp_Address_LiveTextBox.Text), "", Emp_Address_LiveTextBox.Text)
        Data_Emp2(4) = IIf(IsDBNull(Emp_Address_CardTextBox.Text), "", Emp_Address_CardTextBox.Text)
        Data_Emp2(5) = IIf(IsDBNull(Emp_TelTextBox.Text), "", Emp_TelTextBox.Text)
        Data_Emp2(6) = IIf(IsDBNull(Emp_EmailTextBox.Text), "", Emp_EmailTextBox.Text)

        ' The DateTime is converted to text in the current culture's date format and keeps its
        ' time of day, unlike the salary dates, which are cut to the Date part.
        Data_Emp2(7) = IIf(IsDBNull(DTP_Emp_Startjob.Value), CStr(Now), DTP_Emp_Startjob.Value)
        Data_Emp2(8) = IIf(IsDBNull(DTP_Emp_Turnpro.Value), CStr(Now), DTP_Emp_Turnpro.Value)

        Data_Emp2(9) = IIf(IsDBNull(Emp_BirthdayDateTimePicker.Value), CStr(Now), Emp_BirthdayDateTimePicker.Value)
        Data_Emp2(10) = IIf(IsDBNull(Emp_AgeTextBox.Text), "", Emp_AgeTextBox.Text)
        Data_Emp2(11) = IIf(IsDBNull(Emp_GenderTextBox.Text), "", Emp_GenderTextBox.Text)
        Data_Emp2(12) = IIf(IsDBNull(Emp_MarryTextBox.Text), "", Emp_MarryTextBox.Text)
        Data_Emp2(13) = IIf(IsDBNull(Emp_ChildTextBox.Text), "", Emp_ChildTextBox.Text)
        Data_Emp2(14) = IIf(IsDBNull(Emp_HeightTextBox.Text), "", Emp_HeightTextBox.Text)
        Data_Emp2(15) = IIf(IsDBNull(Emp_WeightTextBox.Text), "", Emp_WeightTextBox.Text)
        Data_Emp2(16) = IIf(IsDBNull(Emp_NationalityTextBox.Text), "", Emp_NationalityTextBox.Text)
        Data_Emp2(17) = IIf(IsDBNull(Emp_ReligionTextBox.Text), "", Emp_ReligionTextBox.Text)
        Data_Emp2(18) = IIf(IsDBNull(Emp_MilitaryTextBox.Text), "", Emp_MilitaryTextBox.Text)
        Data_Emp2(19) = IIf(IsDBNull(Emp_UniversityTextBox.Text), "", Emp_UniversityTextBox.Text)
        Data_Emp2(20) = IIf(IsDBNull(Emp_DegreeTextBox.Text), "", Emp_DegreeTextBox.Text)
        Data_Emp2(21) = IIf(IsDBNull(Emp_FacultyTextBox.Text), "", Emp_FacultyTextBox.Text)
        Data_Emp2(22) = IIf(IsDBNull(Emp_MajorTextBox.Text), "", Emp_MajorTextBox.Text)
        Data_Emp2(23) = IIf(IsDBNull(Emp_GPATextBox.Text), "", Emp_GPATextBox.Text)
        Data_Emp2(24) = IIf(IsDBNull(Emp_GraduateTextBox.Text), "", Emp_GraduateTextBox.Text)
        Data_Emp2(25) = IIf(IsDBNull(Emp_University2TextBox.Text), "", Emp_University2TextBox.Text)
        Data_Emp2(26) = IIf(IsDBNull(Emp_Degree2TextBox.Text), "", Emp_Degree2TextBox.Text)
        Data_Emp2(27) = IIf(IsDBNull(Emp_Faculty2TextBox.Text), "", Emp_Faculty2TextBox.Text)
        Data_Emp2(28) = IIf(IsDBNull(Emp_Major2TextBox.Text), "", Emp_Major2TextBox.Text)
        Data_Emp2(29) = IIf(IsDBNull(Emp_GPA2TextBox.Text), "", Emp_GPA2TextBox.Text)
        Data_Emp2(30) = IIf(IsDBNull(Emp_Graduate2TextBox.Text), "", Emp_Graduate2TextBox.Text)
        Data_Emp2(31) = IIf(IsDBNull(Emp_TrainingTextBox.Text), "", Emp_TrainingTextBox.Text)
        Data_Emp2(32) = Emp_Driverlicence_CarCheckBox.Checked
        Data_Emp2(33) = Emp_Driverlicence_MocCheckBox.Checked
        Data_Emp2(34) = Emp_Driver_CarCheckBox.Checked
        Data_Emp2(35) = Emp_Driver_MocCheckBox.Checked
        Data_Emp2(36) = Emp_Owncar_CarCheckBox.Checked
        Data_Emp2(37) = Emp_Owncar_MocCheckBox.Checked
        Data_Emp2(38) = IIf(IsDBNull(Emp_SpecialjobTextBox.Text), "", Emp_SpecialjobTextBox.Text)
        Data_Emp2(39) = IIf(IsDBNull(Emp_LanguageTextBox.Text), "", Emp_LanguageTextBox.Text)


        If Not IsNothing(Emp_blobPictureBox.Image) Then
            ' In Visual Basic, Nothing = "" is True, so the first test already covers a Nothing
            ' path. The displayed photo is sent: from its file when one was chosen, otherwise the
            ' picture itself (the stored or captured photo). Nothing, which clears the stored
            ' photo, goes to UpdateEmployee only when no photo is displayed.
            If LogoPath = "" Or LogoPath Is Nothing Then
                ' Saving to the stream as JPEG re-encodes the displayed image, so a stored photo
                ' is recompressed each time the employee is saved without choosing a new file.
                Dim ms As New System.IO.MemoryStream()
                Emp_blobPictureBox.Image.Save(ms, ImageFormat.Jpeg)
                ImageByte = ms.ToArray()

            Else
                ' GetPhoto supplies the bytes for the file at LogoPath.
                ImageByte = GetPhoto(LogoPath)
            End If
        Else
            ImageByte = Nothing

        End If


        Data_Emp_BankAcc(0) = DBE_EmpID
        Data_Emp_BankAcc(1) = IIf(IsDBNull(Emp_Bank_Acc_NameTextBox.Text), "", Emp_Bank_Acc_NameTextBox.Text)
        ' Using Text rather than SelectedValue means a bank name typed into the combo is sent even
        ' if it is not in the list.
        Data_Emp_BankAcc(2) = IIf(IsDBNull(Emp_Bank_Acc_BankComboBox.Text), "", Emp_Bank_Acc_BankComboBox.Text)
        Data_Emp_BankAcc(3) = IIf(IsDBNull(Emp_Bank_Acc_LocalTextBox.Text), "", Emp_Bank_Acc_LocalTextBox.Text)
        Data_Emp_BankAcc(4) = IIf(IsDBNull(Emp_Bank_Acc_TypeTextBox.Text), "", Emp_Bank_Acc_TypeTextBox.Text)
        Data_Emp_BankAcc(5) = IIf(IsDBNull(Emp_Bank_Acc_NoTextBox.Text), "", Emp_Bank_Acc_NoTextBox.Text)

        ' If the update returns False, the handler exits before logging, and the dialog stays open
        ' with the user's edits in place so they can save again.
        If QueryAllEmployee.UpdateEmployee(Data_Emp1, Data_Emp2, Data_Emp_BankAcc, ImageByte) = True Then
            MessageBox.Show(LangText("Save successfully"), LangText("Employee"), MessageBoxButtons.OK, MessageBoxIcon.None)
        Else
            MessageBox.Show(LangText("Save failed"), LangText("Employee"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The log entry is written after a successful save, and the dialog then closes with OK.
        QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Employee"), LangTextID("Edit"))
        ' Setting DialogResult to OK tells a caller that opened the form with ShowDialog that the
        ' save succeeded.
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Records the clicked row's Column1 value in NowSpecialFixID for the other special-fix
    ''' handlers. Clicking a header gives RowIndex -1, and an empty cell has no value; both throw
    ''' here, show the error box and leave NowSpecialFixID at its previous value.
    ''' </summary>
    Private Sub DataGridView_FixValue_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_FixValue.CellClick

        Try
            NowSpecialFixID = CInt(DataGridView_FixValue.Rows(e.RowIndex).Cells("Column1").Value.ToString)
        Catch ex As Exception
            MessageBox.Show(LangText("Error"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    Private Sub Button_Undo_Click(sender As System.Object, e As System.EventArgs) Handles Button_Undo.Click
        ' The grid returns to read-only, the special-fix buttons return to their default state,
        ' and the list is reloaded through RefreshListviewSpecialFix.
        DataGridView_FixValue.ReadOnly = True
        EnableSpecialFixButton(True, True, True, False)

        RefreshListviewSpecialFix()
    End Sub

    Private Sub BtnSalary_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSalary_Edit.Click
        ' Puts salary saving into edit mode; BtnSalary_Save_Click then updates the record in
        ' NowSalaryID, so a salary row must already be selected.
        TabSalaryFlag = "Edit"

        EnableSalaryText(True, False)
        EnableSalaryButton(False, False, False, True)
    End Sub

    Private Sub BtnSalary_Save_Click(sender As System.Object, e As System.EventArgs) Handles BtnSalary_Save.Click
        ' Object slots keep their real types (Date, Double, Boolean), unlike the String arrays of
        ' the employee update. All 19 slots are filled inside the Try, so one unparsable field
        ' stops the save before any database call.
        Dim Data_eSalary(18) As Object
        Try

            Data_eSalary(0) = DBE_EmpID
            ' Taking the Date part drops the time of day.
            Data_eSalary(1) = DTP_DateBegin.Value.Date
            Data_eSalary(2) = DTP_DateEnd.Value.Date
            ' CDbl parses with the current culture; for example "1,500.50" gives 1500.5 where
            ' comma is the group separator, while an empty box throws and leads to the error box.
            Data_eSalary(3) = CDbl(Emp_SalaryTextBox.Text)
            Data_eSalary(4) = CDbl(Emp_OT_Hr10TextBox.Text)
            Data_eSalary(5) = CDbl(Emp_OT_Hr15TextBox.Text)
            Data_eSalary(6) = CDbl(Emp_OT_Hr20TextBox.Text)
            Data_eSalary(7) = CDbl(Emp_OT_Hr25TextBox.Text)
            Data_eSalary(8) = CDbl(Emp_OT_Hr30TextBox.Text)
            Data_eSalary(9) = CDbl(Emp_OT_Hr35TextBox.Text)
            Data_eSalary(10) = CDbl(Emp_AbsentDecTextBox.Text)
            Data_eSalary(11) = Emp_Cal_SelectCheckBox.Checked
            Data_eSalary(12) = Emp_cal_sosCheckBox.Checked
            Data_eSalary(13) = Emp_Sos_BaseCheckBox.Checked
            Data_eSalary(14) = Emp_Hr_DivCheckBox.Checked
            Data_eSalary(15) = Emp_LE_TypeComboBox.SelectedValue
            Data_eSalary(16) = CDbl(Emp_LE_ValueTextBox.Text)
            Data_eSalary(17) = Emp_Work_TypeComboBox.SelectedValue
            ' Slot 18 is always True for both adding and editing.
            Data_eSalary(18) = True

        Catch ex As Exception
            MessageBox.Show(LangText("Error"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try


        ' If the flag is neither "AddNew" nor "Edit", nothing is saved, but the fields are still
        ' locked and the buttons reset at the end.
        If TabSalaryFlag = "AddNew" Then
            If QueryAllEmployee.AddNewSalary(Data_eSalary) = True Then
                refreshListviewSalary()

                MessageBox.Show(LangText("Save successfully"), LangText("Salary"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Salary"), LangTextID("Add"))
            Else
                MessageBox.Show(LangText("Save failed"), LangText("Salary"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Exiting on failure leaves the fields editable and the mode unchanged, so the
                ' user can correct the values and press save again.
                Exit Sub
            End If
        ElseIf TabSalaryFlag = "Edit" Then
            If QueryAllEmployee.UpdateSalary(NowSalaryID, Data_eSalary) = True Then
                refreshListviewSalary()

                MessageBox.Show(LangText("Save successfully"), LangText("Salary"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                QueryAllLogData.AddNewSoftlog(Var_NowAdmin, LangTextID("Salary"), LangTextID("Edit"))
            Else
                MessageBox.Show(LangText("Save failed"), LangText("Salary"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        ' These run only after a successful save: fields are locked and the button states are
        ' restored.
        EnableSalaryText(False, True)
        EnableSalaryButton(True, True, True, False)

    End Sub

    Private Sub BtnSalary_del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSalary_del.Click
        ' Button2, No, is the default, so pressing Enter does not delete. The record removed is
        ' the one in NowSalaryID.
        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Salary"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            If QueryAllEmployee.DeleteSalary(NowSalaryID) = True Then
                refreshListviewSalary()

                MessageBox.Show(LangText("Delete successfully"), LangText("Salary"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(LangText("Delete failed"), LangText("Salary"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
        ' Buttons are reset whether the delete succeeded, failed or was cancelled.
        EnableSalaryButton(True, True, True, False)
    End Sub

    Private Sub Button_SalaryUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SalaryUndo.Click
        ' Reloading the list and locking the fields discards unsaved input; TabSalaryFlag is left
        ' as it was.
        refreshListviewSalary()
        EnableSalaryText(False, True)
        EnableSalaryButton(True, True, True, False)
    End Sub

    Private Sub Emp_McIdTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles Emp_McIdTextBox.TextChanged
        ' IsNumeric("") is False, so clearing the box also triggers the warning. Typing "12a"
        ' shows the warning and replaces the whole entry with "0". Setting Text raises TextChanged
        ' again, and that second check passes because "0" is numeric.
        If IsNumeric(Emp_McIdTextBox.Text) = False Then
            MessageBox.Show(LangText("Only numbers"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Emp_McIdTextBox.Text = "0"
        End If
    End Sub

    Private Sub Emp_SalaryTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles Emp_SalaryTextBox.TextChanged
        If IsNumeric(Emp_SalaryTextBox.Text) = False Then
            MessageBox.Show(LangText("Only numbers"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The integer 0 is converted to the text "0".
            Emp_SalaryTextBox.Text = 0
        End If
    End Sub

    Private Sub Emp_LE_ValueTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles Emp_LE_ValueTextBox.TextChanged
        If IsNumeric(Emp_LE_ValueTextBox.Text) = False Then
            MessageBox.Show(LangText("Only numbers"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Emp_LE_ValueTextBox.Text = 0
        End If
    End Sub

    Private Sub Emp_AbsentDecTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles Emp_AbsentDecTextBox.TextChanged
        If IsNumeric(Emp_AbsentDecTextBox.Text) = False Then
            MessageBox.Show(LangText("Only numbers"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Emp_AbsentDecTextBox.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Only the localized "Deduct" text maps to 1; any other text, including "Income" or an empty
    ''' string, maps to 0.
    ''' </summary>
    Private Function ReturnSpFixTypeID(FixType As String) As Integer
        ReturnSpFixTypeID = 0
        If FixType = LangText("Deduct") Then
            ReturnSpFixTypeID = 1
        End If

    End Function

    ''' <summary>
    ''' The inverse of ReturnSpFixTypeID: ID 1 gives the localized "Deduct", and every other ID
    ''' gives "Income". A round trip therefore turns "Deduct" into 1 and back into "Deduct".
    ''' </summary>
    Private Function ReturnSpFixTypeName(FixTypeID As Integer) As String
        ReturnSpFixTypeName = LangText("Income")
        If FixTypeID = 1 Then
            ReturnSpFixTypeName = LangText("Deduct")
        End If

    End Function

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' ICam is the camera index taken from ComboCam's SelectedValue.
        Dim ICam As Integer = 0
        pictureBoxCam.Image = Nothing
        ICam = ComboCam.SelectedValue
        ' Any previous capture is disposed before a new one is created, so only one capture object
        ' is kept in cam.
        If cam IsNot Nothing Then
            cam.Dispose()
        End If
        cam = Nothing
        ' Requests 640 by 480 at 24 bits per pixel, which matches the Format24bppRgb that Button3
        ' uses to read the frame.
        cam = New SnapShot.Capture(ICam, 640, 480, 24, pictureBoxCam)

        CamOpenFlag = True

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' If no camera was started, this only clears the preview and the flag.
        If cam IsNot Nothing Then
            cam.Dispose()
        End If
        cam = Nothing
        pictureBoxCam.Image = Nothing
        CamOpenFlag = False
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            'from camera
            Dim b As Bitmap
            Dim p As IntPtr = IntPtr.Zero
            'free the old pointer
            If (p <> IntPtr.Zero) Then
                System.Runtime.InteropServices.Marshal.FreeCoTaskMem(p)
                p = IntPtr.Zero
            End If
            'get image from camera
            p = cam.Click()
            ' The Bitmap is built from cam's Width, Height and Stride. With this constructor, the
            ' Bitmap uses the memory at p for its pixels instead of copying it, so that memory
            ' must stay valid while the image is displayed.
            b = New Bitmap(cam.Width, cam.Height, cam.Stride, PixelFormat.Format24bppRgb, p)
            ' RotateNoneFlipY mirrors the rows top to bottom before the image is shown in
            ' PictureBoxCapture.
            b.RotateFlip(RotateFlipType.RotateNoneFlipY)
            PictureBoxCapture.Image = b

        Catch ex As Exception
            MessageBox.Show(LangText("Error"), LangText("Warning"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' This runs even when the capture failed, because the Catch handles the error, for
        ' example when cam is Nothing because no camera was started.
        Cursor.Current = Cursors.Default

    End Sub

End Class
