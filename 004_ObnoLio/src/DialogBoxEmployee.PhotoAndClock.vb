' Handles the employee photo, the ten-slot fingerprint template grid and changes to device
' password, privilege and RFID card for the employee being edited. Every handler works from the
' same form state: DBE_EmpID selects the database record and Emp_McIdTextBox.Text identifies the
' user on the fingerprint device. RefreshOnlineTemplate rebuilds the grid from the
' ALL_EmployeeTemp table, and the enroll and delete handlers call it after they act. The grid row
' index is passed straight to the device as the backup slot. The modify handlers call the device
' first and then update the database, and any exception is shown in a message box.
Imports System.Data
Imports System.IO

Partial Public Class DialogBoxEmployee
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the captured image against DBE_EmpID. Any exception is shown to the user in a
    ''' message.
    ''' </summary>
    Private Sub btnSaveCapture_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveCapture.Click
        Try

            Dim imageArray As [Byte]()

            ' With no captured image, Nothing is passed to UpdateEmployeeImage as the image bytes.
            If Not IsNothing(PictureBoxCapture.Image) Then
                Dim ms As New MemoryStream()
                ' The captured image is always encoded as JPEG, whatever format it came from.
                PictureBoxCapture.Image.Save(ms, Drawing.Imaging.ImageFormat.Jpeg)
                imageArray = ms.GetBuffer()
            Else
                imageArray = Nothing
            End If

            ' The main picture box and the success message change only when the update returns
            ' True. A False result gives no feedback.
            If SytaToDatabase.QueryAllEmployee.UpdateEmployeeImage(DBE_EmpID, imageArray) = True Then
                Emp_blobPictureBox.Image = PictureBoxCapture.Image
                MessageBox.Show(LangText("Save successfully"), LangText("Employee"), MessageBoxButtons.OK, MessageBoxIcon.None)
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The grid is rebuilt as ten fixed rows, one for each backup slot 0 to 9. A row's index equals
    ''' its slot number, which lets the enroll and delete handlers send row.Index to the device
    ''' unchanged.
    ''' </summary>
    Public Sub RefreshOnlineTemplate()
        '*REFRESH GRID ONLINE TEMPLATE'
        dgvOnlineFp.Rows.Clear()
        For tm As Integer = 0 To 9
            ' The cells are the enrolled flag, the label and the template ID, for example tm = 3
            ' gives {False, "Fingerprint 3", 0}. Only the prefix goes through LangText.
            Dim newdata() As Object = {False, LangText("Fingerprint ") & tm, 0}
            dgvOnlineFp.Rows.Add(newdata)
        Next

        ' Each refresh resets the RFID text and RfCardFlag.
        txtRFID.Text = ""
        RfCardFlag = False
        Dim DataTemp As DataRow
        ' Query results go into DT_EmpTempTable, and rows are marked only when GetTable returns
        ' True. Otherwise all ten rows stay unflagged with template ID 0.
        If SytaToDatabase.QuerySelectCommand.GetTable("*", "ALL_EmployeeTemp", "WHERE ObjEmp_Emp_ID=" & DBE_EmpID, DT_EmpTempTable, EmpTempNFlag) = True Then
            For Each DataTemp In DT_EmpTempTable.Rows
                ' Backup numbers above 9 have no grid row and are skipped. Rows.Item would throw
                ' for them.
                If DataTemp("ObjEmp_BackupNo") <= 9 Then
                    dgvOnlineFp.Rows.Item(CInt(DataTemp("ObjEmp_BackupNo"))).Cells("FpFlag").Value = True
                    ' The stored ObjEmp_ID is kept in the row so that a delete can send the exact
                    ' template record.
                    dgvOnlineFp.Rows.Item(CInt(DataTemp("ObjEmp_BackupNo"))).Cells("FpTempID").Value = DataTemp("ObjEmp_ID")
                End If
            Next
        End If

        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Loads a JPEG, GIF or BMP file into the picture box only when the file is at most 52224 bytes
    ''' (51 × 1024). Larger files clear LogoPath and show a warning.
    ''' </summary>
    Private Sub TSMI_SelectPic_Click(sender As System.Object, e As System.EventArgs) Handles TSMI_SelectPic.Click
        OFD02.InitialDirectory = Application.StartupPath
        OFD02.Title = LangText("Select image file")
        OFD02.Filter = "JPEG Files (*.jpg)|*.jpg|GIF Files (*.gif)|*.gif|BMP Files (*.bmp)|*.bmp"
        OFD02.DefaultExt = ".jpeg"
        OFD02.FileName = ""
        OFD02.CheckFileExists = True
        OFD02.CheckPathExists = True
        OFD02.ValidateNames = False
        If OFD02.ShowDialog = Windows.Forms.DialogResult.OK Then
            '*CHECK FILE SIZE LOGO*
            If GetFileSize(OFD02.FileName) <= 52224& Then
                ' The image is copied into a new Bitmap inside Using, so the file handle from
                ' Image.FromFile is released when the block ends.
                Using img As Image = Image.FromFile(OFD02.FileName)
                    Emp_blobPictureBox.Image = New Bitmap(img)
                End Using
                ' LogoPath records the accepted file.
                LogoPath = OFD02.FileName
            Else
                LogoPath = ""
                MessageBox.Show(LangText("Image size must not exceed 50 KB."), LangText("Warning"), MessageBoxButtons.OK)
            End If
        End If
    End Sub

    Private Sub TSMI_DelPic_Click(sender As System.Object, e As System.EventArgs) Handles TSMI_DelPic.Click
        ' Only the displayed image is cleared. This handler writes nothing to the database.
        Emp_blobPictureBox.Image = Nothing
    End Sub

    Private Sub Emp_blobPictureBox_MouseDown(sender As Object, e As MouseEventArgs) Handles Emp_blobPictureBox.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Right-clicking opens the picture context menu at the pointer position, which gives
            ' access to the select and delete items.
            CMS_Pic.Show(Emp_blobPictureBox, e.X, e.Y)
        End If
    End Sub

    Private Sub btnOnEnrollAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnOnEnrollAdd.Click
        Try
            Dim row As DataGridViewRow
            Dim ROWCOUNT As Integer = 0
            Dim IndexRow As Integer = 0
            ' Counts the selected rows and remembers the index of the last one seen.
            For Each row In dgvOnlineFp.Rows
                If row.Selected = True Then
                    ROWCOUNT = ROWCOUNT + 1
                    IndexRow = row.Index
                End If
            Next

            ' Enrolling needs exactly one selected row. Zero rows or several rows both show the
            ' error message.
            If ROWCOUNT = 1 Then
                ' OnlineEnroll receives the device user ID and the slot. The grid is reloaded
                ' after the modal dialog closes, so new templates show up.
                SytaToFpDevice.DeviceRealTime.OnlineEnroll(Emp_McIdTextBox.Text, IndexRow)
                DialogOnlineEnroll.ShowDialog()
                Me.RefreshOnlineTemplate()
            Else
                MessageBox.Show("Error multi Select")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnOnEnrollDel_Click(sender As System.Object, e As System.EventArgs) Handles btnOnEnrollDel.Click
        If MessageBox.Show(LangText("Are you sure to delete yes or no?"), LangText("Warning"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            Try
                Dim row As DataGridViewRow
                Dim ROWCOUNT As Integer = 0
                Dim IndexRow As Integer = 0
                ' Each selected row is deleted separately with its own slot and template ID. The
                ' two check boxes decide whether deletion happens on the machine, in the database,
                ' or both. With no selection nothing is deleted, but the grid is still refreshed.
                For Each row In dgvOnlineFp.Rows
                    If row.Selected = True Then
                        ROWCOUNT = ROWCOUNT + 1
                        IndexRow = row.Index
                        SytaToFpDevice.DeviceRealTime.OnlineDeleteEnroll(Emp_McIdTextBox.Text, IndexRow, row.Cells("FpTempID").Value, cbDelMC.Checked, cbDelDB.Checked)
                    End If
                Next
                Me.RefreshOnlineTemplate()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Resets every personal, education, vehicle and bank field, plus the photo, to blank or
    ''' unchecked.
    ''' </summary>
    Private Sub InitialTextBox()
        Emp_ShowNameTextBox.Text = ""
        Emp_McIdTextBox.Text = ""
        Emp_Cal_LateCheckBox.Checked = False
        Emp_Cal_EarlyCheckBox.Checked = False
        Emp_Cal_OTCheckBox.Checked = False
        Emp_CinCheckBox.Checked = False
        Emp_CoutCheckBox.Checked = False
        Emp_Cal_RealDayCheckBox.Checked = False
        Emp_Cal_HolidayCheckBox.Checked = False
        Emp_blobPictureBox.Image = Nothing
        Emp_NameTextBox.Text = ""
        Emp_ID_CardMaskedTextBox.Text = ""
        Emp_Tax_CardMaskedTextBox.Text = ""
        Emp_Address_LiveTextBox.Text = ""
        Emp_Address_CardTextBox.Text = ""
        Emp_TelTextBox.Text = ""
        Emp_EmailTextBox.Text = ""
        Emp_AgeTextBox.Text = ""
        Emp_GenderTextBox.Text = ""
        Emp_MarryTextBox.Text = ""
        Emp_ChildTextBox.Text = ""
        Emp_HeightTextBox.Text = ""
        Emp_WeightTextBox.Text = ""
        Emp_NationalityTextBox.Text = ""
        Emp_ReligionTextBox.Text = ""
        Emp_MilitaryTextBox.Text = ""
        Emp_Graduate2TextBox.Text = ""
        Emp_GPA2TextBox.Text = ""
        Emp_Major2TextBox.Text = ""
        Emp_Faculty2TextBox.Text = ""
        Emp_Degree2TextBox.Text = ""
        Emp_University2TextBox.Text = ""
        Emp_GraduateTextBox.Text = ""
        Emp_GPATextBox.Text = ""
        Emp_MajorTextBox.Text = ""
        Emp_FacultyTextBox.Text = ""
        Emp_DegreeTextBox.Text = ""
        Emp_UniversityTextBox.Text = ""
        Emp_TrainingTextBox.Text = ""
        Emp_SpecialjobTextBox.Text = ""
        Emp_LanguageTextBox.Text = ""
        Emp_Owncar_MocCheckBox.Checked = False
        Emp_Owncar_CarCheckBox.Checked = False
        Emp_Driverlicence_CarCheckBox.Checked = False
        Emp_Driverlicence_MocCheckBox.Checked = False
        Emp_Driver_CarCheckBox.Checked = False
        Emp_Driver_MocCheckBox.Checked = False
        Emp_Bank_Acc_BankComboBox.Text = ""
        Emp_Bank_Acc_NoTextBox.Text = ""
        Emp_Bank_Acc_TypeTextBox.Text = ""
        Emp_Bank_Acc_LocalTextBox.Text = ""
        Emp_Bank_Acc_NameTextBox.Text = ""
    End Sub

    Private Sub btnModifyPassword_Click(sender As System.Object, e As System.EventArgs) Handles btnModifyPassword.Click
        Try
            ' An empty password is sent to the device as the string "-1" and stored in the
            ' database as -1.
            If txtPassword.Text = "" Then
                ' The device call comes first. If it throws, the database update is skipped and
                ' the exception message is shown instead.
                SytaToFpDevice.DeviceRealTime.OnlineModifyPassword(Emp_McIdTextBox.Text, Emp_ShowNameTextBox.Text, "-1", cbbPriv.SelectedValue, True)
                SytaToDatabase.QueryAllEmployee.UpdateEmployeeDevicePassword(DBE_EmpID, -1)

            Else
                SytaToFpDevice.DeviceRealTime.OnlineModifyPassword(Emp_McIdTextBox.Text, Emp_ShowNameTextBox.Text, txtPassword.Text, cbbPriv.SelectedValue, True)
                SytaToDatabase.QueryAllEmployee.UpdateEmployeeDevicePassword(DBE_EmpID, txtPassword.Text)
            End If
            MessageBox.Show(LangText("Verify completed"))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnModifyPrivilege_Click(sender As System.Object, e As System.EventArgs) Handles btnModifyPrivilege.Click
        Try
            ' Uses the same empty-password-to-"-1" substitution as the password handler, because
            ' the device call always carries a password. The privilege is then written to the
            ' database whichever branch ran.
            If txtPassword.Text = "" Then
                SytaToFpDevice.DeviceRealTime.OnlineModifyPrivilege(Emp_McIdTextBox.Text, Emp_ShowNameTextBox.Text, "-1", cbbPriv.SelectedValue, True)
            Else
                SytaToFpDevice.DeviceRealTime.OnlineModifyPrivilege(Emp_McIdTextBox.Text, Emp_ShowNameTextBox.Text, txtPassword.Text, cbbPriv.SelectedValue, True)
            End If
            SytaToDatabase.QueryAllEmployee.UpdateEmployeePrivilege(DBE_EmpID, cbbPriv.SelectedValue)

            MessageBox.Show(LangText("Verify completed"))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnModifyCard_Click(sender As System.Object, e As System.EventArgs) Handles btnModifyCard.Click
        Try
            If txtRFID.Text = "" Then
                ' The password substitution is done inline with If(). The card text is sent as it
                ' stands, even when it is empty.
                SytaToFpDevice.DeviceRealTime.OnlineModifyCardRFID(Emp_McIdTextBox.Text, Emp_ShowNameTextBox.Text, txtRFID.Text, If(txtPassword.Text = "", "-1", txtPassword.Text), cbbPriv.SelectedValue, True)
                SytaToDatabase.QueryAllEmployee.UpdateEmployeeCardID(DBE_EmpID, txtRFID.Text)
            Else
                SytaToFpDevice.DeviceRealTime.OnlineModifyCardRFID(Emp_McIdTextBox.Text, Emp_ShowNameTextBox.Text, txtRFID.Text, If(txtPassword.Text = "", "-1", txtPassword.Text), cbbPriv.SelectedValue, True)
                SytaToDatabase.QueryAllEmployee.UpdateEmployeeCardID(DBE_EmpID, txtRFID.Text)
            End If
            MessageBox.Show(LangText("Verify completed"))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
