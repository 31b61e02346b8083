Imports ObnoLio.SytaToDatabase

Partial Public Class DialogBoxEmployee
    Inherits System.Windows.Forms.Form

    Private Sub DialogBoxEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Emp_ShowNameLabel.Text = LangText("Mc name")
        Emp_Name_ENLabel.Text = LangText("User name") & "(2)"
        Label3.Text = LangText("Mc ID")
        Label33.Text = LangText("Work start")
        Label37.Text = LangText("Trainee")
        Label38.Text = LangText("Work type")
        Label39.Text = LangText("User SN")
        Label40.Text = LangText("Position")
        Emp_CoutLabel.Text = LangText("Check out")
        Emp_Cal_LateLabel.Text = LangText("Late")
        Emp_Cal_EarlyLabel.Text = LangText("Early")
        Emp_CinLabel.Text = LangText("Check in")
        Emp_Cal_OTLabel.Text = LangText("OT")
        Emp_CompanyLabel.Text = LangText("Company")
        Emp_DepartmentLabel.Text = LangText("Department")
        Emp_OT_Hr35Label.Text = LangText("OT") & " 3.5"
        Emp_OT_Hr30Label.Text = LangText("OT") & " 3.0"
        Emp_OT_Hr25Label.Text = LangText("OT") & " 2.5"
        Emp_OT_Hr20Label.Text = LangText("OT") & " 2.0"
        Emp_OT_Hr15Label.Text = LangText("OT") & " 1.5"
        Emp_OT_HrLabel.Text = LangText("OT") & " 1.0"
        Emp_LE_ValueLabel.Text = LangText("Condition value")
        Emp_LE_TypeLabel.Text = LangText("Late") & "-" & LangText("Early")
        Emp_AbsentDecLabel.Text = LangText("Deduct absent")
        Emp_SalaryLabel.Text = LangText("Income")
        Emp_Cal_SelectLabel.Text = LangText("Salary calculated on actual work")
        Emp_Hr_DivLabel.Text = LangText("Use OT / hours")
        Emp_Sos_BaseLabel.Text = LangText("Social calculated from base salary")
        Label36.Text = LangText("Calculate social security")
        Emp_ChildLabel.Text = LangText("Children")
        Emp_MilitaryLabel.Text = LangText("Military status")
        Emp_MarryLabel.Text = LangText("Marital status")
        Emp_ReligionLabel.Text = LangText("Religion")
        Emp_WeightLabel.Text = LangText("Weight")
        Emp_Address_LiveLabel.Text = LangText("Current address")
        Emp_NationalityLabel.Text = LangText("Nationality")
        Emp_HeightLabel.Text = LangText("Height")
        Emp_AgeLabel.Text = LangText("Age")
        Emp_EmailLabel.Text = LangText("Email")
        Emp_GenderLabel.Text = LangText("Gender")
        Emp_TelLabel.Text = LangText("Phone")
        Emp_Tax_CardLabel.Text = LangText("Tax ID Number")
        Emp_ID_CardLabel.Text = LangText("ID Card")
        Emp_BirthdayLabel.Text = LangText("Birthday")
        Emp_Address_CardLabel.Text = LangText("On card address")
        Label25.Text = LangText("Date start")
        Label27.Text = LangText("Date stop")
        Label28.Text = LangText("Holiday")
        Label29.Text = LangText("Calculate actual day")
        Emp_Owncar_MocLabel.Text = LangText("Motorcycle")
        Emp_Owncar_CarLabel.Text = LangText("Car")
        Emp_Dirverlicence_MocLabel.Text = LangText("Motorcycle")
        Emp_Dirverlicence_CarLabel.Text = LangText("Car")
        Emp_Driver_MocLabel.Text = LangText("Motorcycle")
        Emp_Driver_CarLabel.Text = LangText("Car")
        Label30.Text = LangText("Ability to drive")
        Label31.Text = LangText("Driver license")
        Label32.Text = LangText("Personal car")
        Label35.Text = LangText("Language skill")
        Emp_Graduate2Label.Text = LangText("Regular school year")
        Emp_GPA2Label.Text = LangText("GPA")
        Emp_Major2Label.Text = LangText("Major")
        Emp_Faculty2Label.Text = LangText("Faculty")
        Emp_Degree2Label.Text = LangText("Education")
        Emp_University2Label.Text = LangText("Institution")
        Emp_GraduateLabel.Text = LangText("Regular school year")
        Emp_GPALabel.Text = LangText("GPA")
        Emp_MajorLabel.Text = LangText("Major")
        Emp_FacultyLabel.Text = LangText("Faculty")
        Emp_DegreeLabel.Text = LangText("Education")
        Emp_UniversityLabel.Text = LangText("Institution")
        Label51.Text = LangText("Acc No")
        Label52.Text = LangText("Acc type")
        Label53.Text = LangText("Acc name")
        Label54.Text = LangText("Branch")
        Label55.Text = LangText("Bank")
        ToolStripButton1.Text = LangText("Import") & " " & LangText("Employee")
        ToolStripButton2.Text = LangText("Refresh")
        TabPage4.Text = LangText("Employee")
        Label41.Text = "** " & LangText("Do not edit")
        Button_UpdateEmp.Text = LangText("Save")
        GroupBoxMc.Text = LangText("Device info")
        Label17.Text = "** " & LangText("Please enter complete information")
        GroupBoxAtt.Text = LangText("Work setting")
        GroupBox1.Text = LangText("Employee")
        Label2.Text = LangText("User name") & "(1)"
        TabPage3.Text = LangText("Personal information")
        GroupBox11.Text = LangText("Education") & "2"
        GroupBox6.Text = LangText("Education") & "1"
        Label1.Text = LangText("User name")
        Button_Update2.Text = LangText("Save")
        TabPage5.Text = LangText("General")
        GroupBox18.Text = LangText("Bank account information")
        GroupBox15.Text = LangText("Other")
        GroupBox12.Text = LangText("Training")
        GroupBox13.Text = LangText("Additional information")
        Button_Update3.Text = LangText("Save")
        TabPage6.Text = LangText("Salary")
        Button_SalaryUndo.Text = LangText("Cancel")
        BtnSalary_Save.Text = LangText("Save")
        BtnSalary_del.Text = LangText("Delete")
        BtnSalary_Edit.Text = LangText("Edit")
        BtnSalary_AddNew.Text = LangText("Add")
        ColumnHeader10.Text = LangText("Id")
        ColumnHeader11.Text = LangText("Date start")
        ColumnHeader12.Text = LangText("Date stop")
        GroupBox21.Text = LangText("OT / hours")
        Label18.Text = "** " & LangText("Please enter complete information")
        GroupBox2.Text = LangText("Revenue")
        GroupBox19.Text = LangText("Condition")
        TabPage1.Text = LangText("Other income")
        Button_Undo.Text = LangText("Cancel")
        Column1.HeaderText = LangText("Id")
        Column2.HeaderText = LangText("Item")
        Column3.HeaderText = LangText("Amount")
        Column4.HeaderText = LangText("Type")
        Column5.HeaderText = LangText("SSO")
        Column6.HeaderText = LangText("Used")
        SaveSpecialFix.Text = LangText("Save")
        DeleteSpecialFix.Text = LangText("Delete")
        EditSpecialFix.Text = LangText("Edit")
        AddSpecialFix.Text = LangText("Add")
        BindingNavigatorDeleteItem.Text = LangText("Delete")
        BindingNavigatorAddNewItem.Text = LangText("Add")
        ALL_EmployeeBindingNavigatorSaveItem.Text = LangText("Save")

        Column4.Items.Clear()
        Column4.Items.AddRange(LangText("Income"), LangText("Deduct"))

        DBE_SN = Var_Grobal.Var_Employee_SN
        DBE_Name = Var_Grobal.Var_Employee_Name
        Text = LangText("Employee") & " : " & Var_Grobal.Var_Employee_Name
        Me.Show()
        Me.Refresh()

        QuerySelectCommand.GetTable("*", "ALL_Employee", "WHERE Emp_SN = '" & Replace(DBE_SN, "'", "''") & "'", DT_EmpTable, EmpNFlag)
        DBE_EmpID = CInt(DT_EmpTable.Rows(0)("Emp_ID").ToString())
        QuerySelectCommand.GetTable("*", "ALL_EmployeeResume", "WHERE Emp_ID = " & DBE_EmpID, DT_EmpResumeTable, EmpResumeNFlag)
        QuerySelectCommand.GetTable("*", "ALL_EmployeeBookbanks", "WHERE Emp_ID = " & DBE_EmpID, DT_EmpBankTable, EmpBankNFlag)
        QuerySelectCommand.GetTable("*", "ALL_Company", "", DT_Company, DT_CompanyFlag)
        QuerySelectCommand.GetTable("*", "ALL_Department", "", DT_Department, DT_DepartmentFlag)

        RowEmply = DT_EmpTable.Rows(0)
        RowEmpBk = DT_EmpBankTable.Rows(0)
        RowEmpRe = DT_EmpResumeTable.Rows(0)

        Emp_SNTextBox.Text = CStr(IIf(IsDBNull(RowEmply("Emp_SN")), "", RowEmply("Emp_SN")))
        Emp_Name_TextBox.Text = CStr(IIf(IsDBNull(RowEmply("Emp_Name")), "", RowEmply("Emp_Name")))
        Emp_Name_ENTextBox.Text = CStr(IIf(IsDBNull(RowEmply("Emp_Name_EN")), "", RowEmply("Emp_Name_EN")))

        For Each rowDepart As DataRow In DT_Department.Rows
            If CInt(rowDepart("Depart_ID")) = CInt(RowEmply("Emp_Department")) Then
                Emp_DepartmentTextBox.Text = CStr(rowDepart("Depart_Name"))
                Exit For
            End If
        Next

        For Each rowCompany As DataRow In DT_Company.Rows
            If CInt(rowCompany("Company_id")) = CInt(RowEmply("Emp_Company")) Then
                Emp_CompanyTextBox.Text = CStr(rowCompany("Company_Name"))
                Exit For
            End If
        Next

        Emp_PositionTextBox.Text = CStr(IIf(IsDBNull(RowEmply("Emp_Position")), "", RowEmply("Emp_Position")))
        DTP_Emp_Startjob.Value = CStr(IIf(IsDBNull(RowEmpRe("Emp_Startjob")), Now.ToString("dd/MM/yyyy"), RowEmpRe("Emp_Startjob")))
        If IsNothing(DTP_Emp_Startjob.Value) Then
            DTP_Emp_Startjob.Value = Now.ToString("dd/MM/yyyy")
        End If
        DTP_Emp_Turnpro.Value = CStr(IIf(IsDBNull(RowEmpRe("Emp_Turnpro")), Now.ToString("dd/MM/yyyy"), RowEmpRe("Emp_Turnpro")))
        If IsNothing(DTP_Emp_Turnpro.Value) Then
            DTP_Emp_Turnpro.Value = Now.ToString("dd/MM/yyyy")
        End If

        Dim workTypeTable As New DataTable
        Dim workTypes(3) As String
        workTypes(0) = ""
        workTypes(1) = LangText("Monthly")
        workTypes(2) = LangText("Daily")
        workTypes(3) = LangText("Hourly")
        GenDataComboBox(4, workTypes, workTypeTable)
        Emp_Work_TypeComboBox.DataSource = workTypeTable
        Emp_Work_TypeComboBox.ValueMember = "Combo_ID"
        Emp_Work_TypeComboBox.DisplayMember = "Combo_Text"
        Emp_Work_TypeComboBox.SelectedValue = IIf(IsDBNull(RowEmply("Emp_Work_Type")), 0, RowEmply("Emp_Work_Type"))

        Emp_ShowNameTextBox.Text = CStr(IIf(IsDBNull(RowEmply("Emp_ShowName")), "", RowEmply("Emp_ShowName")))
        Emp_McIdTextBox.Text = CStr(IIf(IsDBNull(RowEmply("Emp_McId")), "", RowEmply("Emp_McId")))
        txtPassword.Text = CStr(If(IsDBNull(RowEmply("Emp_Password")), "", SytaToCrypt.StringCrypt.RDeCrypt(CStr(RowEmply("Emp_Password")))))
        If txtPassword.Text = "-1" Then
            txtPassword.Text = ""
        End If
        txtRFID.Text = CStr(IIf(IsDBNull(RowEmply("Emp_CardID")), "", RowEmply("Emp_CardID")))

        Dim privTable As New DataTable
        Dim privileges(3) As String
        privileges(0) = LangText("User")
        privileges(1) = LangText("Enroller")
        privileges(2) = LangText("Manager")
        privileges(3) = LangText("Supervisor")
        GenDataComboBox(4, privileges, privTable)
        cbbPriv.DataSource = privTable
        cbbPriv.ValueMember = "Combo_ID"
        cbbPriv.DisplayMember = "Combo_Text"
        cbbPriv.SelectedValue = IIf(IsDBNull(RowEmply("Emp_privilege")), 0, RowEmply("Emp_privilege"))

        Emp_Cal_LateCheckBox.Checked = CBool(RowEmply("Emp_Cal_Late"))
        Emp_Cal_EarlyCheckBox.Checked = CBool(RowEmply("Emp_Cal_Early"))
        Emp_Cal_OTCheckBox.Checked = CBool(RowEmply("Emp_Cal_OT"))
        Emp_CinCheckBox.Checked = CBool(RowEmply("Emp_Cin"))
        Emp_CoutCheckBox.Checked = CBool(RowEmply("Emp_Cout"))
        Emp_Cal_RealDayCheckBox.Checked = CBool(RowEmply("Emp_Cal_RealDay"))
        Emp_Cal_HolidayCheckBox.Checked = CBool(RowEmply("Emp_Cal_Holiday"))

        refreshListviewSalary()

        Dim lateEarlyTable As New DataTable
        Dim lateEarlyTypes(2) As String
        lateEarlyTypes(0) = LangText("Based on income")
        lateEarlyTypes(1) = LangText("Charged by time")
        lateEarlyTypes(2) = LangText("Charged by minute")
        GenDataComboBox(3, lateEarlyTypes, lateEarlyTable)
        Emp_LE_TypeComboBox.DataSource = lateEarlyTable
        Emp_LE_TypeComboBox.ValueMember = "Combo_ID"
        Emp_LE_TypeComboBox.DisplayMember = "Combo_Text"
        EnableSalaryText(False, True)

        Dim imageStream As New System.IO.MemoryStream
        If Not IsDBNull(RowEmpRe("Emp_blob")) Then
            Dim imageBytes As Byte() = DirectCast(RowEmpRe("Emp_blob"), Byte())
            imageStream = New System.IO.MemoryStream(imageBytes)
            Emp_blobPictureBox.Image = Image.FromStream(imageStream)
        Else
            Emp_blobPictureBox.Image = Nothing
        End If

        Emp_NameTextBox.Text = CStr(IIf(IsDBNull(RowEmply("Emp_Name")), "", RowEmply("Emp_Name")))
        Emp_ID_CardMaskedTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_ID_Card")), "", RowEmpRe("Emp_ID_Card")))
        Emp_Tax_CardMaskedTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Tax_Card")), "", RowEmpRe("Emp_Tax_Card")))
        Emp_Address_LiveTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Address_Live")), "", RowEmpRe("Emp_Address_Live")))
        Emp_Address_CardTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Address_Card")), "", RowEmpRe("Emp_Address_Card")))
        Emp_TelTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Tel")), "", RowEmpRe("Emp_Tel")))
        Emp_EmailTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Email")), "", RowEmpRe("Emp_Email")))
        Emp_BirthdayDateTimePicker.Value = CStr(IIf(IsDBNull(RowEmpRe("Emp_Birthday")), Now.ToString("dd/MM/yyyy"), RowEmpRe("Emp_Birthday")))
        If IsNothing(Emp_BirthdayDateTimePicker.Value) Then
            Emp_BirthdayDateTimePicker.Value = Now.ToString("dd/MM/yyyy")
        End If
        Emp_AgeTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Age")), "", RowEmpRe("Emp_Age")))
        Emp_GenderTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Gender")), "", RowEmpRe("Emp_Gender")))
        Emp_MarryTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Marry")), "", RowEmpRe("Emp_Marry")))
        Emp_ChildTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Child")), "", RowEmpRe("Emp_Child")))
        Emp_HeightTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Height")), "", RowEmpRe("Emp_Height")))
        Emp_WeightTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Weight")), "", RowEmpRe("Emp_Weight")))
        Emp_NationalityTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Nationality")), "", RowEmpRe("Emp_Nationality")))
        Emp_ReligionTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Religion")), "", RowEmpRe("Emp_Religion")))
        Emp_MilitaryTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Military")), "", RowEmpRe("Emp_Military")))
        Emp_Graduate2TextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Graduate2")), "", RowEmpRe("Emp_Graduate2")))
        Emp_GPA2TextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_GPA2")), "", RowEmpRe("Emp_GPA2")))
        Emp_Major2TextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Major2")), "", RowEmpRe("Emp_Major2")))
        Emp_Faculty2TextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Faculty2")), "", RowEmpRe("Emp_Faculty2")))
        Emp_Degree2TextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Degree2")), "", RowEmpRe("Emp_Degree2")))
        Emp_University2TextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_University2")), "", RowEmpRe("Emp_University2")))
        Emp_GraduateTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Graduate")), "", RowEmpRe("Emp_Graduate")))
        Emp_GPATextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_GPA")), "", RowEmpRe("Emp_GPA")))
        Emp_MajorTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Major")), "", RowEmpRe("Emp_Major")))
        Emp_FacultyTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Faculty")), "", RowEmpRe("Emp_Faculty")))
        Emp_DegreeTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Degree")), "", RowEmpRe("Emp_Degree")))
        Emp_UniversityTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_University")), "", RowEmpRe("Emp_University")))
        Emp_TrainingTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Training")), "", RowEmpRe("Emp_Training")))
        Emp_SpecialjobTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Specialjob")), "", RowEmpRe("Emp_Specialjob")))
        Emp_LanguageTextBox.Text = CStr(IIf(IsDBNull(RowEmpRe("Emp_Language")), "", RowEmpRe("Emp_Language")))
        Emp_Owncar_MocCheckBox.Checked = CBool(RowEmpRe("Emp_Owncar_Moc"))
        Emp_Owncar_CarCheckBox.Checked = CBool(RowEmpRe("Emp_Owncar_Car"))
        Emp_Driverlicence_CarCheckBox.Checked = CBool(RowEmpRe("Emp_Driverlicence_Car"))
        Emp_Driverlicence_MocCheckBox.Checked = CBool(RowEmpRe("Emp_Driverlicence_Moc"))
        Emp_Driver_CarCheckBox.Checked = CBool(RowEmpRe("Emp_Driver_Car"))
        Emp_Driver_MocCheckBox.Checked = CBool(RowEmpRe("Emp_Driver_Moc"))

        Emp_Bank_Acc_BankComboBox.Text = CStr(IIf(IsDBNull(RowEmpBk("Emp_Bank_Acc_Bank")), "", RowEmpBk("Emp_Bank_Acc_Bank")))
        Emp_Bank_Acc_NoTextBox.Text = CStr(IIf(IsDBNull(RowEmpBk("Emp_Bank_Acc_No")), "", RowEmpBk("Emp_Bank_Acc_No")))
        Emp_Bank_Acc_TypeTextBox.Text = CStr(IIf(IsDBNull(RowEmpBk("Emp_Bank_Acc_Type")), "", RowEmpBk("Emp_Bank_Acc_Type")))
        Emp_Bank_Acc_LocalTextBox.Text = CStr(IIf(IsDBNull(RowEmpBk("Emp_Bank_Acc_Local")), "", RowEmpBk("Emp_Bank_Acc_Local")))
        Emp_Bank_Acc_NameTextBox.Text = CStr(IIf(IsDBNull(RowEmpBk("Emp_Bank_Acc_Name")), "", RowEmpBk("Emp_Bank_Acc_Name")))

        RefreshListviewSpecialFix()
        DataGridView_FixValue.ReadOnly = True

        RefreshOnlineTemplate()

        PictureBoxCapture.Image = Nothing
        pictureBoxCam.Image = Nothing
        ComboCam.DataSource = Nothing
        cbDelDB.Checked = False
        cbDelMC.Checked = False

        Try
            Dim camNames(0) As String
            Dim camTable As New DataTable
            Dim camItems(0) As String
            If SnapShot.CamList.DeviceList(camNames) Then
                camItems = New String(camNames.Length - 1) {}
                For index As Integer = 0 To camNames.Length - 1
                    camItems(index) = camNames(index)
                Next
            Else
                camItems(0) = ""
            End If
            GenDataComboBox(camItems.Length, camItems, camTable)
            ComboCam.DataSource = camTable
            ComboCam.ValueMember = "Combo_ID"
            ComboCam.DisplayMember = "Combo_Text"
        Catch ex As Exception
        End Try

        'เช็คสิทธิ์
        If Not GetPrivilege(69) Then
            TabControl2.Controls.Remove(TabControl2.TabPages("TabPage3"))
            TabControl2.Controls.Remove(TabControl2.TabPages("TabPage5"))
        End If
        If Not GetPrivilege(70) Then
            GroupBoxMc.Visible = False
        Else
            GroupBoxMc.Visible = True
        End If
        If GetPrivilege(71) Then
            GroupBoxAtt.Enabled = True
        Else
            GroupBoxAtt.Enabled = False
        End If
        If Not GetPrivilege(72) Then
            TabControl2.Controls.Remove(TabControl2.TabPages("TabPage1"))
            TabControl2.Controls.Remove(TabControl2.TabPages("TabPage6"))
        End If

    End Sub
End Class
