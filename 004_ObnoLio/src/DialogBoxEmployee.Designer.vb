Partial Class DialogBoxEmployee
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialogBoxEmployee))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Emp_ShowNameLabel = New System.Windows.Forms.Label
        Me.Emp_Name_ENLabel = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Emp_CoutLabel = New System.Windows.Forms.Label
        Me.Emp_Cal_LateLabel = New System.Windows.Forms.Label
        Me.Emp_Cal_EarlyLabel = New System.Windows.Forms.Label
        Me.Emp_CinLabel = New System.Windows.Forms.Label
        Me.Emp_Cal_OTLabel = New System.Windows.Forms.Label
        Me.Emp_CompanyLabel = New System.Windows.Forms.Label
        Me.Emp_DepartmentLabel = New System.Windows.Forms.Label
        Me.Emp_OT_Hr35Label = New System.Windows.Forms.Label
        Me.Emp_OT_Hr30Label = New System.Windows.Forms.Label
        Me.Emp_OT_Hr25Label = New System.Windows.Forms.Label
        Me.Emp_OT_Hr20Label = New System.Windows.Forms.Label
        Me.Emp_OT_Hr15Label = New System.Windows.Forms.Label
        Me.Emp_OT_HrLabel = New System.Windows.Forms.Label
        Me.Emp_LE_ValueLabel = New System.Windows.Forms.Label
        Me.Emp_LE_TypeLabel = New System.Windows.Forms.Label
        Me.Emp_AbsentDecLabel = New System.Windows.Forms.Label
        Me.Emp_SalaryLabel = New System.Windows.Forms.Label
        Me.Emp_Cal_SelectLabel = New System.Windows.Forms.Label
        Me.Emp_Hr_DivLabel = New System.Windows.Forms.Label
        Me.Emp_Sos_BaseLabel = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Emp_ChildLabel = New System.Windows.Forms.Label
        Me.Emp_MilitaryLabel = New System.Windows.Forms.Label
        Me.Emp_MarryLabel = New System.Windows.Forms.Label
        Me.Emp_ReligionLabel = New System.Windows.Forms.Label
        Me.Emp_WeightLabel = New System.Windows.Forms.Label
        Me.Emp_Address_LiveLabel = New System.Windows.Forms.Label
        Me.Emp_NationalityLabel = New System.Windows.Forms.Label
        Me.Emp_HeightLabel = New System.Windows.Forms.Label
        Me.Emp_AgeLabel = New System.Windows.Forms.Label
        Me.Emp_EmailLabel = New System.Windows.Forms.Label
        Me.Emp_GenderLabel = New System.Windows.Forms.Label
        Me.Emp_TelLabel = New System.Windows.Forms.Label
        Me.Emp_Tax_CardLabel = New System.Windows.Forms.Label
        Me.Emp_ID_CardLabel = New System.Windows.Forms.Label
        Me.Emp_BirthdayLabel = New System.Windows.Forms.Label
        Me.Emp_Address_CardLabel = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Emp_Owncar_MocLabel = New System.Windows.Forms.Label
        Me.Emp_Owncar_CarLabel = New System.Windows.Forms.Label
        Me.Emp_Dirverlicence_MocLabel = New System.Windows.Forms.Label
        Me.Emp_Dirverlicence_CarLabel = New System.Windows.Forms.Label
        Me.Emp_Driver_MocLabel = New System.Windows.Forms.Label
        Me.Emp_Driver_CarLabel = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Emp_Graduate2Label = New System.Windows.Forms.Label
        Me.Emp_GPA2Label = New System.Windows.Forms.Label
        Me.Emp_Major2Label = New System.Windows.Forms.Label
        Me.Emp_Faculty2Label = New System.Windows.Forms.Label
        Me.Emp_Degree2Label = New System.Windows.Forms.Label
        Me.Emp_University2Label = New System.Windows.Forms.Label
        Me.Emp_GraduateLabel = New System.Windows.Forms.Label
        Me.Emp_GPALabel = New System.Windows.Forms.Label
        Me.Emp_MajorLabel = New System.Windows.Forms.Label
        Me.Emp_FacultyLabel = New System.Windows.Forms.Label
        Me.Emp_DegreeLabel = New System.Windows.Forms.Label
        Me.Emp_UniversityLabel = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label41 = New System.Windows.Forms.Label
        Me.Button_UpdateEmp = New System.Windows.Forms.Button
        Me.GroupBoxMc = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Emp_ShowNameTextBox = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Emp_McIdTextBox = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBoxAtt = New System.Windows.Forms.GroupBox
        Me.Emp_Cal_RealDayCheckBox = New System.Windows.Forms.CheckBox
        Me.Emp_Cal_HolidayCheckBox = New System.Windows.Forms.CheckBox
        Me.Emp_Cal_OTCheckBox = New System.Windows.Forms.CheckBox
        Me.Emp_Cal_LateCheckBox = New System.Windows.Forms.CheckBox
        Me.Emp_CoutCheckBox = New System.Windows.Forms.CheckBox
        Me.Emp_Cal_EarlyCheckBox = New System.Windows.Forms.CheckBox
        Me.Emp_CinCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DTP_Emp_Turnpro = New ObnoLio.thDateTimePicker
        Me.Label43 = New System.Windows.Forms.Label
        Me.DTP_Emp_Startjob = New ObnoLio.thDateTimePicker
        Me.Label42 = New System.Windows.Forms.Label
        Me.Emp_CompanyTextBox = New System.Windows.Forms.TextBox
        Me.Emp_DepartmentTextBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Emp_Name_TextBox = New System.Windows.Forms.TextBox
        Me.Emp_Name_ENTextBox = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Emp_PositionTextBox = New System.Windows.Forms.TextBox
        Me.Emp_Work_TypeComboBox = New System.Windows.Forms.ComboBox
        Me.Emp_SNTextBox = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.Emp_Graduate2TextBox = New System.Windows.Forms.TextBox
        Me.Emp_GPA2TextBox = New System.Windows.Forms.TextBox
        Me.Emp_Major2TextBox = New System.Windows.Forms.TextBox
        Me.Emp_Faculty2TextBox = New System.Windows.Forms.TextBox
        Me.Emp_Degree2TextBox = New System.Windows.Forms.TextBox
        Me.Emp_University2TextBox = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Emp_GraduateTextBox = New System.Windows.Forms.TextBox
        Me.Emp_GPATextBox = New System.Windows.Forms.TextBox
        Me.Emp_MajorTextBox = New System.Windows.Forms.TextBox
        Me.Emp_FacultyTextBox = New System.Windows.Forms.TextBox
        Me.Emp_DegreeTextBox = New System.Windows.Forms.TextBox
        Me.Emp_UniversityTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Emp_MilitaryTextBox = New System.Windows.Forms.TextBox
        Me.Emp_EmailTextBox = New System.Windows.Forms.TextBox
        Me.Emp_ReligionTextBox = New System.Windows.Forms.TextBox
        Me.Emp_Address_LiveTextBox = New System.Windows.Forms.TextBox
        Me.Emp_ChildTextBox = New System.Windows.Forms.TextBox
        Me.Emp_TelTextBox = New System.Windows.Forms.TextBox
        Me.Emp_MarryTextBox = New System.Windows.Forms.TextBox
        Me.Emp_WeightTextBox = New System.Windows.Forms.TextBox
        Me.Emp_HeightTextBox = New System.Windows.Forms.TextBox
        Me.Emp_NationalityTextBox = New System.Windows.Forms.TextBox
        Me.Emp_GenderTextBox = New System.Windows.Forms.TextBox
        Me.Emp_AgeTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Emp_BirthdayDateTimePicker = New ObnoLio.thDateTimePicker
        Me.Emp_Address_CardTextBox = New System.Windows.Forms.TextBox
        Me.Emp_ID_CardMaskedTextBox = New System.Windows.Forms.MaskedTextBox
        Me.Emp_NameTextBox = New System.Windows.Forms.TextBox
        Me.Emp_blobPictureBox = New System.Windows.Forms.PictureBox
        Me.Emp_Tax_CardMaskedTextBox = New System.Windows.Forms.MaskedTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button_Update2 = New System.Windows.Forms.Button
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.Emp_Bank_Acc_BankComboBox = New System.Windows.Forms.TextBox
        Me.Emp_Bank_Acc_NoTextBox = New System.Windows.Forms.TextBox
        Me.Emp_Bank_Acc_TypeTextBox = New System.Windows.Forms.TextBox
        Me.Emp_Bank_Acc_LocalTextBox = New System.Windows.Forms.TextBox
        Me.Emp_Bank_Acc_NameTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Emp_LanguageTextBox = New System.Windows.Forms.TextBox
        Me.Emp_Owncar_MocCheckBox = New System.Windows.Forms.CheckBox
        Me.Emp_Owncar_CarCheckBox = New System.Windows.Forms.CheckBox
        Me.Emp_Driver_MocCheckBox = New System.Windows.Forms.CheckBox
        Me.Emp_Driverlicence_CarCheckBox = New System.Windows.Forms.CheckBox
        Me.Emp_Driverlicence_MocCheckBox = New System.Windows.Forms.CheckBox
        Me.Emp_Driver_CarCheckBox = New System.Windows.Forms.CheckBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Emp_TrainingTextBox = New System.Windows.Forms.TextBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.Emp_SpecialjobTextBox = New System.Windows.Forms.TextBox
        Me.Button_Update3 = New System.Windows.Forms.Button
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Button_SalaryUndo = New System.Windows.Forms.Button
        Me.BtnSalary_Save = New System.Windows.Forms.Button
        Me.BtnSalary_del = New System.Windows.Forms.Button
        Me.BtnSalary_Edit = New System.Windows.Forms.Button
        Me.BtnSalary_AddNew = New System.Windows.Forms.Button
        Me.ListViewDateSalary = New System.Windows.Forms.ListView
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ImageListEmployee = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Emp_OT_Hr35TextBox = New System.Windows.Forms.TextBox
        Me.Emp_OT_Hr30TextBox = New System.Windows.Forms.TextBox
        Me.Emp_OT_Hr25TextBox = New System.Windows.Forms.TextBox
        Me.Emp_OT_Hr20TextBox = New System.Windows.Forms.TextBox
        Me.Emp_OT_Hr15TextBox = New System.Windows.Forms.TextBox
        Me.Emp_OT_Hr10TextBox = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.DTP_DateEnd = New System.Windows.Forms.DateTimePicker
        Me.DTP_DateBegin = New System.Windows.Forms.DateTimePicker
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Emp_LE_ValueTextBox = New System.Windows.Forms.TextBox
        Me.Emp_LE_TypeComboBox = New System.Windows.Forms.ComboBox
        Me.Emp_AbsentDecTextBox = New System.Windows.Forms.TextBox
        Me.Emp_SalaryTextBox = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.Emp_Hr_DivCheckBox = New System.Windows.Forms.CheckBox
        Me.Emp_Cal_SelectCheckBox = New System.Windows.Forms.CheckBox
        Me.Emp_cal_sosCheckBox = New System.Windows.Forms.CheckBox
        Me.Emp_Sos_BaseCheckBox = New System.Windows.Forms.CheckBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Button_Undo = New System.Windows.Forms.Button
        Me.DataGridView_FixValue = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.SaveSpecialFix = New System.Windows.Forms.Button
        Me.DeleteSpecialFix = New System.Windows.Forms.Button
        Me.EditSpecialFix = New System.Windows.Forms.Button
        Me.AddSpecialFix = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.txtRFID = New System.Windows.Forms.TextBox
        Me.btnModifyCard = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.cbbPriv = New System.Windows.Forms.ComboBox
        Me.btnModifyPrivilege = New System.Windows.Forms.Button
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.ComboCam = New System.Windows.Forms.ComboBox
        Me.btnSaveCapture = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.PictureBoxCapture = New System.Windows.Forms.PictureBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.pictureBoxCam = New System.Windows.Forms.PictureBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.btnModifyPassword = New System.Windows.Forms.Button
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cbDelMC = New System.Windows.Forms.CheckBox
        Me.btnOnEnrollDel = New System.Windows.Forms.Button
        Me.cbDelDB = New System.Windows.Forms.CheckBox
        Me.btnOnEnrollAdd = New System.Windows.Forms.Button
        Me.dgvOnlineFp = New System.Windows.Forms.DataGridView
        Me.FpFlag = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.FpDetail = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FpTempID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OFD02 = New System.Windows.Forms.OpenFileDialog
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton
        Me.ALL_EmployeeBindingNavigatorSaveItem = New System.Windows.Forms.ToolStripButton
        Me.CMS_Pic = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_SelectPic = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_DelPic = New System.Windows.Forms.ToolStripMenuItem
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBoxMc.SuspendLayout()
        Me.GroupBoxAtt.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Emp_blobPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridView_FixValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.PictureBoxCapture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBoxCam, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvOnlineFp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Pic.SuspendLayout()
        Me.SuspendLayout()
        '
        'Emp_ShowNameLabel
        '
        Me.Emp_ShowNameLabel.Location = New System.Drawing.Point(11, 22)
        Me.Emp_ShowNameLabel.Name = "Emp_ShowNameLabel"
        Me.Emp_ShowNameLabel.Size = New System.Drawing.Size(97, 13)
        Me.Emp_ShowNameLabel.TabIndex = 93
        Me.Emp_ShowNameLabel.Text = "ชื่อที่เครื่องสแกน"
        '
        'Emp_Name_ENLabel
        '
        Me.Emp_Name_ENLabel.Location = New System.Drawing.Point(10, 74)
        Me.Emp_Name_ENLabel.Name = "Emp_Name_ENLabel"
        Me.Emp_Name_ENLabel.Size = New System.Drawing.Size(97, 13)
        Me.Emp_Name_ENLabel.TabIndex = 82
        Me.Emp_Name_ENLabel.Text = "ชื่อ-สกุล (อังกฤษ)"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(11, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 13)
        Me.Label3.TabIndex = 81
        Me.Label3.Text = "รหัสเครื่องสแกน"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(10, 205)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(97, 13)
        Me.Label33.TabIndex = 53
        Me.Label33.Text = "วันที่ผ่านทดลองงาน"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(10, 179)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(97, 13)
        Me.Label37.TabIndex = 22
        Me.Label37.Text = "วันเริ่มทดลองงาน"
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(10, 230)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(97, 13)
        Me.Label38.TabIndex = 36
        Me.Label38.Text = "ลักษณะงาน"
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(10, 22)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(97, 13)
        Me.Label39.TabIndex = 23
        Me.Label39.Text = "รหัสพนักงาน"
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(10, 152)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(97, 13)
        Me.Label40.TabIndex = 27
        Me.Label40.Text = "ตำแหน่ง"
        '
        'Emp_CoutLabel
        '
        Me.Emp_CoutLabel.Location = New System.Drawing.Point(209, 26)
        Me.Emp_CoutLabel.Name = "Emp_CoutLabel"
        Me.Emp_CoutLabel.Size = New System.Drawing.Size(97, 13)
        Me.Emp_CoutLabel.TabIndex = 91
        Me.Emp_CoutLabel.Text = "ต้องลงเวลาออก"
        '
        'Emp_Cal_LateLabel
        '
        Me.Emp_Cal_LateLabel.Location = New System.Drawing.Point(49, 56)
        Me.Emp_Cal_LateLabel.Name = "Emp_Cal_LateLabel"
        Me.Emp_Cal_LateLabel.Size = New System.Drawing.Size(97, 13)
        Me.Emp_Cal_LateLabel.TabIndex = 87
        Me.Emp_Cal_LateLabel.Text = "คำนวณมาสาย"
        '
        'Emp_Cal_EarlyLabel
        '
        Me.Emp_Cal_EarlyLabel.Location = New System.Drawing.Point(209, 56)
        Me.Emp_Cal_EarlyLabel.Name = "Emp_Cal_EarlyLabel"
        Me.Emp_Cal_EarlyLabel.Size = New System.Drawing.Size(97, 13)
        Me.Emp_Cal_EarlyLabel.TabIndex = 88
        Me.Emp_Cal_EarlyLabel.Text = "คำนวณออกก่อน"
        '
        'Emp_CinLabel
        '
        Me.Emp_CinLabel.Location = New System.Drawing.Point(49, 26)
        Me.Emp_CinLabel.Name = "Emp_CinLabel"
        Me.Emp_CinLabel.Size = New System.Drawing.Size(97, 13)
        Me.Emp_CinLabel.TabIndex = 90
        Me.Emp_CinLabel.Text = "ต้องลงเวลาเข้า"
        '
        'Emp_Cal_OTLabel
        '
        Me.Emp_Cal_OTLabel.Location = New System.Drawing.Point(209, 91)
        Me.Emp_Cal_OTLabel.Name = "Emp_Cal_OTLabel"
        Me.Emp_Cal_OTLabel.Size = New System.Drawing.Size(97, 13)
        Me.Emp_Cal_OTLabel.TabIndex = 89
        Me.Emp_Cal_OTLabel.Text = "คำนวณ OT"
        '
        'Emp_CompanyLabel
        '
        Me.Emp_CompanyLabel.Location = New System.Drawing.Point(10, 100)
        Me.Emp_CompanyLabel.Name = "Emp_CompanyLabel"
        Me.Emp_CompanyLabel.Size = New System.Drawing.Size(97, 13)
        Me.Emp_CompanyLabel.TabIndex = 78
        Me.Emp_CompanyLabel.Text = "บริษัท"
        '
        'Emp_DepartmentLabel
        '
        Me.Emp_DepartmentLabel.Location = New System.Drawing.Point(10, 126)
        Me.Emp_DepartmentLabel.Name = "Emp_DepartmentLabel"
        Me.Emp_DepartmentLabel.Size = New System.Drawing.Size(97, 13)
        Me.Emp_DepartmentLabel.TabIndex = 79
        Me.Emp_DepartmentLabel.Text = "แผนก"
        '
        'Emp_OT_Hr35Label
        '
        Me.Emp_OT_Hr35Label.Location = New System.Drawing.Point(8, 149)
        Me.Emp_OT_Hr35Label.Name = "Emp_OT_Hr35Label"
        Me.Emp_OT_Hr35Label.Size = New System.Drawing.Size(96, 13)
        Me.Emp_OT_Hr35Label.TabIndex = 94
        Me.Emp_OT_Hr35Label.Text = "ค่าล่วงเวลา 3.5 เท่า"
        Me.Emp_OT_Hr35Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_OT_Hr30Label
        '
        Me.Emp_OT_Hr30Label.Location = New System.Drawing.Point(8, 123)
        Me.Emp_OT_Hr30Label.Name = "Emp_OT_Hr30Label"
        Me.Emp_OT_Hr30Label.Size = New System.Drawing.Size(96, 13)
        Me.Emp_OT_Hr30Label.TabIndex = 93
        Me.Emp_OT_Hr30Label.Text = "ค่าล่วงเวลา 3.0 เท่า"
        Me.Emp_OT_Hr30Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_OT_Hr25Label
        '
        Me.Emp_OT_Hr25Label.Location = New System.Drawing.Point(8, 97)
        Me.Emp_OT_Hr25Label.Name = "Emp_OT_Hr25Label"
        Me.Emp_OT_Hr25Label.Size = New System.Drawing.Size(96, 13)
        Me.Emp_OT_Hr25Label.TabIndex = 92
        Me.Emp_OT_Hr25Label.Text = "ค่าล่วงเวลา 2.5 เท่า"
        Me.Emp_OT_Hr25Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_OT_Hr20Label
        '
        Me.Emp_OT_Hr20Label.Location = New System.Drawing.Point(8, 71)
        Me.Emp_OT_Hr20Label.Name = "Emp_OT_Hr20Label"
        Me.Emp_OT_Hr20Label.Size = New System.Drawing.Size(96, 13)
        Me.Emp_OT_Hr20Label.TabIndex = 91
        Me.Emp_OT_Hr20Label.Text = "ค่าล่วงเวลา 2.0 เท่า"
        Me.Emp_OT_Hr20Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_OT_Hr15Label
        '
        Me.Emp_OT_Hr15Label.Location = New System.Drawing.Point(8, 45)
        Me.Emp_OT_Hr15Label.Name = "Emp_OT_Hr15Label"
        Me.Emp_OT_Hr15Label.Size = New System.Drawing.Size(96, 13)
        Me.Emp_OT_Hr15Label.TabIndex = 90
        Me.Emp_OT_Hr15Label.Text = "ค่าล่วงเวลา 1.5 เท่า"
        Me.Emp_OT_Hr15Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_OT_HrLabel
        '
        Me.Emp_OT_HrLabel.Location = New System.Drawing.Point(8, 19)
        Me.Emp_OT_HrLabel.Name = "Emp_OT_HrLabel"
        Me.Emp_OT_HrLabel.Size = New System.Drawing.Size(96, 13)
        Me.Emp_OT_HrLabel.TabIndex = 73
        Me.Emp_OT_HrLabel.Text = "ค่าล่วงเวลา 1.0 เท่า"
        Me.Emp_OT_HrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_LE_ValueLabel
        '
        Me.Emp_LE_ValueLabel.Location = New System.Drawing.Point(8, 121)
        Me.Emp_LE_ValueLabel.Name = "Emp_LE_ValueLabel"
        Me.Emp_LE_ValueLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_LE_ValueLabel.TabIndex = 77
        Me.Emp_LE_ValueLabel.Text = "หักเงิน/เงื่อนไข"
        Me.Emp_LE_ValueLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_LE_TypeLabel
        '
        Me.Emp_LE_TypeLabel.Location = New System.Drawing.Point(8, 95)
        Me.Emp_LE_TypeLabel.Name = "Emp_LE_TypeLabel"
        Me.Emp_LE_TypeLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_LE_TypeLabel.TabIndex = 76
        Me.Emp_LE_TypeLabel.Text = "สาย-ออกก่อน"
        Me.Emp_LE_TypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_AbsentDecLabel
        '
        Me.Emp_AbsentDecLabel.Location = New System.Drawing.Point(8, 147)
        Me.Emp_AbsentDecLabel.Name = "Emp_AbsentDecLabel"
        Me.Emp_AbsentDecLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_AbsentDecLabel.TabIndex = 75
        Me.Emp_AbsentDecLabel.Text = "หักขาดงาน(เท่า)"
        Me.Emp_AbsentDecLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_SalaryLabel
        '
        Me.Emp_SalaryLabel.Location = New System.Drawing.Point(8, 69)
        Me.Emp_SalaryLabel.Name = "Emp_SalaryLabel"
        Me.Emp_SalaryLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_SalaryLabel.TabIndex = 71
        Me.Emp_SalaryLabel.Text = "รายได้"
        Me.Emp_SalaryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_Cal_SelectLabel
        '
        Me.Emp_Cal_SelectLabel.Location = New System.Drawing.Point(46, 21)
        Me.Emp_Cal_SelectLabel.Name = "Emp_Cal_SelectLabel"
        Me.Emp_Cal_SelectLabel.Size = New System.Drawing.Size(180, 13)
        Me.Emp_Cal_SelectLabel.TabIndex = 74
        Me.Emp_Cal_SelectLabel.Text = "เงินเดือนคำนวณจากวันทำงานจริง"
        '
        'Emp_Hr_DivLabel
        '
        Me.Emp_Hr_DivLabel.Location = New System.Drawing.Point(46, 78)
        Me.Emp_Hr_DivLabel.Name = "Emp_Hr_DivLabel"
        Me.Emp_Hr_DivLabel.Size = New System.Drawing.Size(180, 13)
        Me.Emp_Hr_DivLabel.TabIndex = 86
        Me.Emp_Hr_DivLabel.Text = "ใช้ค่าล่วงเวลา/ชม."
        '
        'Emp_Sos_BaseLabel
        '
        Me.Emp_Sos_BaseLabel.Location = New System.Drawing.Point(46, 60)
        Me.Emp_Sos_BaseLabel.Name = "Emp_Sos_BaseLabel"
        Me.Emp_Sos_BaseLabel.Size = New System.Drawing.Size(180, 13)
        Me.Emp_Sos_BaseLabel.TabIndex = 75
        Me.Emp_Sos_BaseLabel.Text = "คำนวณประกันสังคมจากฐานเงินเดือน"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(46, 41)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(180, 13)
        Me.Label36.TabIndex = 39
        Me.Label36.Text = "คำนวณประกันสังคม"
        '
        'Emp_ChildLabel
        '
        Me.Emp_ChildLabel.Location = New System.Drawing.Point(0, 327)
        Me.Emp_ChildLabel.Name = "Emp_ChildLabel"
        Me.Emp_ChildLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_ChildLabel.TabIndex = 70
        Me.Emp_ChildLabel.Text = "จำนวนบุตร"
        Me.Emp_ChildLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_MilitaryLabel
        '
        Me.Emp_MilitaryLabel.Location = New System.Drawing.Point(1, 353)
        Me.Emp_MilitaryLabel.Name = "Emp_MilitaryLabel"
        Me.Emp_MilitaryLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_MilitaryLabel.TabIndex = 51
        Me.Emp_MilitaryLabel.Text = "สถานะภาพทางทหาร"
        Me.Emp_MilitaryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_MarryLabel
        '
        Me.Emp_MarryLabel.Location = New System.Drawing.Point(0, 301)
        Me.Emp_MarryLabel.Name = "Emp_MarryLabel"
        Me.Emp_MarryLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_MarryLabel.TabIndex = 43
        Me.Emp_MarryLabel.Text = "สถานภาพสมรส"
        Me.Emp_MarryLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_ReligionLabel
        '
        Me.Emp_ReligionLabel.Location = New System.Drawing.Point(0, 145)
        Me.Emp_ReligionLabel.Name = "Emp_ReligionLabel"
        Me.Emp_ReligionLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_ReligionLabel.TabIndex = 50
        Me.Emp_ReligionLabel.Text = "ศาสนา"
        Me.Emp_ReligionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_WeightLabel
        '
        Me.Emp_WeightLabel.Location = New System.Drawing.Point(0, 275)
        Me.Emp_WeightLabel.Name = "Emp_WeightLabel"
        Me.Emp_WeightLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_WeightLabel.TabIndex = 46
        Me.Emp_WeightLabel.Text = "น้ำหนัก"
        Me.Emp_WeightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_Address_LiveLabel
        '
        Me.Emp_Address_LiveLabel.Location = New System.Drawing.Point(0, 47)
        Me.Emp_Address_LiveLabel.Name = "Emp_Address_LiveLabel"
        Me.Emp_Address_LiveLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_Address_LiveLabel.TabIndex = 33
        Me.Emp_Address_LiveLabel.Text = "ที่อยู่ปัจจุบัน"
        Me.Emp_Address_LiveLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_NationalityLabel
        '
        Me.Emp_NationalityLabel.Location = New System.Drawing.Point(0, 171)
        Me.Emp_NationalityLabel.Name = "Emp_NationalityLabel"
        Me.Emp_NationalityLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_NationalityLabel.TabIndex = 48
        Me.Emp_NationalityLabel.Text = "สัญชาติ"
        Me.Emp_NationalityLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_HeightLabel
        '
        Me.Emp_HeightLabel.Location = New System.Drawing.Point(0, 249)
        Me.Emp_HeightLabel.Name = "Emp_HeightLabel"
        Me.Emp_HeightLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_HeightLabel.TabIndex = 44
        Me.Emp_HeightLabel.Text = "ส่วนสูง"
        Me.Emp_HeightLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_AgeLabel
        '
        Me.Emp_AgeLabel.Location = New System.Drawing.Point(0, 197)
        Me.Emp_AgeLabel.Name = "Emp_AgeLabel"
        Me.Emp_AgeLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_AgeLabel.TabIndex = 40
        Me.Emp_AgeLabel.Text = "อายุ"
        Me.Emp_AgeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_EmailLabel
        '
        Me.Emp_EmailLabel.Location = New System.Drawing.Point(0, 119)
        Me.Emp_EmailLabel.Name = "Emp_EmailLabel"
        Me.Emp_EmailLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_EmailLabel.TabIndex = 38
        Me.Emp_EmailLabel.Text = "อีเมลล์"
        Me.Emp_EmailLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_GenderLabel
        '
        Me.Emp_GenderLabel.Location = New System.Drawing.Point(0, 223)
        Me.Emp_GenderLabel.Name = "Emp_GenderLabel"
        Me.Emp_GenderLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_GenderLabel.TabIndex = 42
        Me.Emp_GenderLabel.Text = "เพศ"
        Me.Emp_GenderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_TelLabel
        '
        Me.Emp_TelLabel.Location = New System.Drawing.Point(0, 93)
        Me.Emp_TelLabel.Name = "Emp_TelLabel"
        Me.Emp_TelLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_TelLabel.TabIndex = 36
        Me.Emp_TelLabel.Text = "เบอร์โทรศัพท์"
        Me.Emp_TelLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_Tax_CardLabel
        '
        Me.Emp_Tax_CardLabel.Location = New System.Drawing.Point(6, 249)
        Me.Emp_Tax_CardLabel.Name = "Emp_Tax_CardLabel"
        Me.Emp_Tax_CardLabel.Size = New System.Drawing.Size(86, 13)
        Me.Emp_Tax_CardLabel.TabIndex = 44
        Me.Emp_Tax_CardLabel.Text = "หมายเลขผู้เสียภาษี"
        Me.Emp_Tax_CardLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_ID_CardLabel
        '
        Me.Emp_ID_CardLabel.Location = New System.Drawing.Point(5, 222)
        Me.Emp_ID_CardLabel.Name = "Emp_ID_CardLabel"
        Me.Emp_ID_CardLabel.Size = New System.Drawing.Size(86, 13)
        Me.Emp_ID_CardLabel.TabIndex = 30
        Me.Emp_ID_CardLabel.Text = "เลขบัตรประชาชน"
        Me.Emp_ID_CardLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_BirthdayLabel
        '
        Me.Emp_BirthdayLabel.Location = New System.Drawing.Point(6, 276)
        Me.Emp_BirthdayLabel.Name = "Emp_BirthdayLabel"
        Me.Emp_BirthdayLabel.Size = New System.Drawing.Size(86, 13)
        Me.Emp_BirthdayLabel.TabIndex = 36
        Me.Emp_BirthdayLabel.Text = "วัน/เดือน/ปี เกิด"
        Me.Emp_BirthdayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_Address_CardLabel
        '
        Me.Emp_Address_CardLabel.Location = New System.Drawing.Point(5, 324)
        Me.Emp_Address_CardLabel.Name = "Emp_Address_CardLabel"
        Me.Emp_Address_CardLabel.Size = New System.Drawing.Size(86, 13)
        Me.Emp_Address_CardLabel.TabIndex = 35
        Me.Emp_Address_CardLabel.Text = "ที่อยู่ตามบัตร"
        Me.Emp_Address_CardLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(100, 13)
        Me.Label25.TabIndex = 94
        Me.Label25.Text = "วันเริ่มต้นการใช้"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 43)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(100, 13)
        Me.Label27.TabIndex = 97
        Me.Label27.Text = "วันสิ้นสุดการใช้"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(49, 125)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(97, 13)
        Me.Label28.TabIndex = 91
        Me.Label28.Text = "ใช้สิทธิวันหยุดประจำปี"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(49, 91)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(97, 13)
        Me.Label29.TabIndex = 93
        Me.Label29.Text = "คำนวณเฉพาะวันจริง"
        '
        'Emp_Owncar_MocLabel
        '
        Me.Emp_Owncar_MocLabel.Location = New System.Drawing.Point(209, 63)
        Me.Emp_Owncar_MocLabel.Name = "Emp_Owncar_MocLabel"
        Me.Emp_Owncar_MocLabel.Size = New System.Drawing.Size(81, 13)
        Me.Emp_Owncar_MocLabel.TabIndex = 2
        Me.Emp_Owncar_MocLabel.Text = "รถจักรยานยนต์"
        '
        'Emp_Owncar_CarLabel
        '
        Me.Emp_Owncar_CarLabel.Location = New System.Drawing.Point(137, 63)
        Me.Emp_Owncar_CarLabel.Name = "Emp_Owncar_CarLabel"
        Me.Emp_Owncar_CarLabel.Size = New System.Drawing.Size(42, 13)
        Me.Emp_Owncar_CarLabel.TabIndex = 0
        Me.Emp_Owncar_CarLabel.Text = "รถยนต์"
        '
        'Emp_Dirverlicence_MocLabel
        '
        Me.Emp_Dirverlicence_MocLabel.Location = New System.Drawing.Point(209, 42)
        Me.Emp_Dirverlicence_MocLabel.Name = "Emp_Dirverlicence_MocLabel"
        Me.Emp_Dirverlicence_MocLabel.Size = New System.Drawing.Size(81, 13)
        Me.Emp_Dirverlicence_MocLabel.TabIndex = 2
        Me.Emp_Dirverlicence_MocLabel.Text = "รถจักรยานยนต์"
        '
        'Emp_Dirverlicence_CarLabel
        '
        Me.Emp_Dirverlicence_CarLabel.Location = New System.Drawing.Point(137, 42)
        Me.Emp_Dirverlicence_CarLabel.Name = "Emp_Dirverlicence_CarLabel"
        Me.Emp_Dirverlicence_CarLabel.Size = New System.Drawing.Size(42, 13)
        Me.Emp_Dirverlicence_CarLabel.TabIndex = 0
        Me.Emp_Dirverlicence_CarLabel.Text = "รถยนต์"
        '
        'Emp_Driver_MocLabel
        '
        Me.Emp_Driver_MocLabel.Location = New System.Drawing.Point(209, 19)
        Me.Emp_Driver_MocLabel.Name = "Emp_Driver_MocLabel"
        Me.Emp_Driver_MocLabel.Size = New System.Drawing.Size(81, 13)
        Me.Emp_Driver_MocLabel.TabIndex = 2
        Me.Emp_Driver_MocLabel.Text = "รถจักรยานยนต์"
        '
        'Emp_Driver_CarLabel
        '
        Me.Emp_Driver_CarLabel.Location = New System.Drawing.Point(138, 19)
        Me.Emp_Driver_CarLabel.Name = "Emp_Driver_CarLabel"
        Me.Emp_Driver_CarLabel.Size = New System.Drawing.Size(42, 13)
        Me.Emp_Driver_CarLabel.TabIndex = 0
        Me.Emp_Driver_CarLabel.Text = "รถยนต์"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(6, 19)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(100, 13)
        Me.Label30.TabIndex = 40
        Me.Label30.Text = "ความสามารถขับขี่รถ"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(6, 42)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(100, 13)
        Me.Label31.TabIndex = 41
        Me.Label31.Text = "ใบอนุญาตขับขี่รถ"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(6, 63)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(100, 13)
        Me.Label32.TabIndex = 42
        Me.Label32.Text = "รถส่วนตัว"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(6, 87)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(110, 13)
        Me.Label35.TabIndex = 43
        Me.Label35.Text = "ความสามารถทางภาษา"
        '
        'Emp_Graduate2Label
        '
        Me.Emp_Graduate2Label.Location = New System.Drawing.Point(7, 147)
        Me.Emp_Graduate2Label.Name = "Emp_Graduate2Label"
        Me.Emp_Graduate2Label.Size = New System.Drawing.Size(100, 13)
        Me.Emp_Graduate2Label.TabIndex = 10
        Me.Emp_Graduate2Label.Text = "ปีการศึกษาที่จบ"
        Me.Emp_Graduate2Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_GPA2Label
        '
        Me.Emp_GPA2Label.Location = New System.Drawing.Point(8, 121)
        Me.Emp_GPA2Label.Name = "Emp_GPA2Label"
        Me.Emp_GPA2Label.Size = New System.Drawing.Size(100, 13)
        Me.Emp_GPA2Label.TabIndex = 8
        Me.Emp_GPA2Label.Text = "เกรดเฉลี่ย"
        Me.Emp_GPA2Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_Major2Label
        '
        Me.Emp_Major2Label.Location = New System.Drawing.Point(8, 95)
        Me.Emp_Major2Label.Name = "Emp_Major2Label"
        Me.Emp_Major2Label.Size = New System.Drawing.Size(100, 13)
        Me.Emp_Major2Label.TabIndex = 6
        Me.Emp_Major2Label.Text = "สาขา"
        Me.Emp_Major2Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_Faculty2Label
        '
        Me.Emp_Faculty2Label.Location = New System.Drawing.Point(6, 69)
        Me.Emp_Faculty2Label.Name = "Emp_Faculty2Label"
        Me.Emp_Faculty2Label.Size = New System.Drawing.Size(100, 13)
        Me.Emp_Faculty2Label.TabIndex = 4
        Me.Emp_Faculty2Label.Text = "คณะ"
        Me.Emp_Faculty2Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_Degree2Label
        '
        Me.Emp_Degree2Label.Location = New System.Drawing.Point(7, 43)
        Me.Emp_Degree2Label.Name = "Emp_Degree2Label"
        Me.Emp_Degree2Label.Size = New System.Drawing.Size(100, 13)
        Me.Emp_Degree2Label.TabIndex = 2
        Me.Emp_Degree2Label.Text = "ระดับการศึกษา"
        Me.Emp_Degree2Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_University2Label
        '
        Me.Emp_University2Label.Location = New System.Drawing.Point(6, 17)
        Me.Emp_University2Label.Name = "Emp_University2Label"
        Me.Emp_University2Label.Size = New System.Drawing.Size(100, 13)
        Me.Emp_University2Label.TabIndex = 0
        Me.Emp_University2Label.Text = "สถาบันการศึกษา"
        Me.Emp_University2Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_GraduateLabel
        '
        Me.Emp_GraduateLabel.Location = New System.Drawing.Point(6, 145)
        Me.Emp_GraduateLabel.Name = "Emp_GraduateLabel"
        Me.Emp_GraduateLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_GraduateLabel.TabIndex = 16
        Me.Emp_GraduateLabel.Text = "ปีการศึกษาที่จบ"
        Me.Emp_GraduateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_GPALabel
        '
        Me.Emp_GPALabel.Location = New System.Drawing.Point(6, 120)
        Me.Emp_GPALabel.Name = "Emp_GPALabel"
        Me.Emp_GPALabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_GPALabel.TabIndex = 14
        Me.Emp_GPALabel.Text = "เกรดเฉลี่ย"
        Me.Emp_GPALabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_MajorLabel
        '
        Me.Emp_MajorLabel.Location = New System.Drawing.Point(6, 94)
        Me.Emp_MajorLabel.Name = "Emp_MajorLabel"
        Me.Emp_MajorLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_MajorLabel.TabIndex = 12
        Me.Emp_MajorLabel.Text = "สาขา"
        Me.Emp_MajorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_FacultyLabel
        '
        Me.Emp_FacultyLabel.Location = New System.Drawing.Point(6, 68)
        Me.Emp_FacultyLabel.Name = "Emp_FacultyLabel"
        Me.Emp_FacultyLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_FacultyLabel.TabIndex = 11
        Me.Emp_FacultyLabel.Text = "คณะ"
        Me.Emp_FacultyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_DegreeLabel
        '
        Me.Emp_DegreeLabel.Location = New System.Drawing.Point(6, 42)
        Me.Emp_DegreeLabel.Name = "Emp_DegreeLabel"
        Me.Emp_DegreeLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_DegreeLabel.TabIndex = 10
        Me.Emp_DegreeLabel.Text = "ระดับการศึกษา"
        Me.Emp_DegreeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Emp_UniversityLabel
        '
        Me.Emp_UniversityLabel.Location = New System.Drawing.Point(6, 16)
        Me.Emp_UniversityLabel.Name = "Emp_UniversityLabel"
        Me.Emp_UniversityLabel.Size = New System.Drawing.Size(100, 13)
        Me.Emp_UniversityLabel.TabIndex = 9
        Me.Emp_UniversityLabel.Text = "สถาบันการศึกษา"
        Me.Emp_UniversityLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(6, 126)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(90, 13)
        Me.Label51.TabIndex = 8
        Me.Label51.Text = "เลขที่บัญชี"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(6, 100)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(90, 13)
        Me.Label52.TabIndex = 6
        Me.Label52.Text = "ประเภทบัญชี"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(6, 74)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(90, 13)
        Me.Label53.TabIndex = 4
        Me.Label53.Text = "ชื่อบัญชี"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(6, 48)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(90, 13)
        Me.Label54.TabIndex = 2
        Me.Label54.Text = "สาขา"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(6, 22)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(90, 13)
        Me.Label55.TabIndex = 0
        Me.Label55.Text = "ชื่อธนาคาร"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(105, 33)
        Me.ToolStripButton1.Text = "นำเข้าข้อมูลพนักงาน"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 36)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(61, 33)
        Me.ToolStripButton2.Text = "  Refresh  "
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 36)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 450)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(816, 22)
        Me.StatusStrip1.TabIndex = 25
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage1)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TabControl2.ItemSize = New System.Drawing.Size(70, 30)
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(816, 450)
        Me.TabControl2.TabIndex = 26
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Controls.Add(Me.Label41)
        Me.TabPage4.Controls.Add(Me.Button_UpdateEmp)
        Me.TabPage4.Controls.Add(Me.GroupBoxMc)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Controls.Add(Me.GroupBoxAtt)
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 34)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(808, 412)
        Me.TabPage4.TabIndex = 5
        Me.TabPage4.Text = "ข้อมูลพนักงาน"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(266, 386)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(106, 13)
        Me.Label41.TabIndex = 92
        Me.Label41.Text = "** ไม่อนุญาตให้แก้ไข"
        '
        'Button_UpdateEmp
        '
        Me.Button_UpdateEmp.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Button_UpdateEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Button_UpdateEmp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button_UpdateEmp.Image = My.Resources.Resources.SaveData32
        Me.Button_UpdateEmp.Location = New System.Drawing.Point(672, 359)
        Me.Button_UpdateEmp.Name = "Button_UpdateEmp"
        Me.Button_UpdateEmp.Size = New System.Drawing.Size(109, 44)
        Me.Button_UpdateEmp.TabIndex = 91
        Me.Button_UpdateEmp.Text = "บันทึก"
        Me.Button_UpdateEmp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_UpdateEmp.UseVisualStyleBackColor = False
        '
        'GroupBoxMc
        '
        Me.GroupBoxMc.Controls.Add(Me.Label4)
        Me.GroupBoxMc.Controls.Add(Me.Emp_ShowNameLabel)
        Me.GroupBoxMc.Controls.Add(Me.Emp_ShowNameTextBox)
        Me.GroupBoxMc.Controls.Add(Me.Label13)
        Me.GroupBoxMc.Controls.Add(Me.Emp_McIdTextBox)
        Me.GroupBoxMc.Controls.Add(Me.Label3)
        Me.GroupBoxMc.Controls.Add(Me.Label34)
        Me.GroupBoxMc.Location = New System.Drawing.Point(434, 14)
        Me.GroupBoxMc.Name = "GroupBoxMc"
        Me.GroupBoxMc.Size = New System.Drawing.Size(342, 87)
        Me.GroupBoxMc.TabIndex = 0
        Me.GroupBoxMc.TabStop = False
        Me.GroupBoxMc.Text = "ข้อมูลที่เครื่องสแกน"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(315, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 97
        Me.Label4.Text = "**"
        '
        'Emp_ShowNameTextBox
        '
        Me.Emp_ShowNameTextBox.Location = New System.Drawing.Point(111, 19)
        Me.Emp_ShowNameTextBox.MaxLength = 8
        Me.Emp_ShowNameTextBox.Name = "Emp_ShowNameTextBox"
        Me.Emp_ShowNameTextBox.Size = New System.Drawing.Size(200, 20)
        Me.Emp_ShowNameTextBox.TabIndex = 94
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Lime
        Me.Label13.Location = New System.Drawing.Point(314, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 13)
        Me.Label13.TabIndex = 92
        Me.Label13.Text = "**"
        '
        'Emp_McIdTextBox
        '
        Me.Emp_McIdTextBox.BackColor = System.Drawing.Color.White
        Me.Emp_McIdTextBox.Location = New System.Drawing.Point(111, 45)
        Me.Emp_McIdTextBox.Name = "Emp_McIdTextBox"
        Me.Emp_McIdTextBox.ReadOnly = True
        Me.Emp_McIdTextBox.Size = New System.Drawing.Size(200, 20)
        Me.Emp_McIdTextBox.TabIndex = 82
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 210)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(0, 13)
        Me.Label34.TabIndex = 52
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(8, 386)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(233, 13)
        Me.Label17.TabIndex = 90
        Me.Label17.Text = "** กรุณากรอกข้อมูลให้ครบในช่องที่มีเครื่องหมาย "
        '
        'GroupBoxAtt
        '
        Me.GroupBoxAtt.Controls.Add(Me.Emp_Cal_RealDayCheckBox)
        Me.GroupBoxAtt.Controls.Add(Me.Label29)
        Me.GroupBoxAtt.Controls.Add(Me.Emp_Cal_HolidayCheckBox)
        Me.GroupBoxAtt.Controls.Add(Me.Label28)
        Me.GroupBoxAtt.Controls.Add(Me.Emp_Cal_OTLabel)
        Me.GroupBoxAtt.Controls.Add(Me.Emp_Cal_OTCheckBox)
        Me.GroupBoxAtt.Controls.Add(Me.Emp_CoutLabel)
        Me.GroupBoxAtt.Controls.Add(Me.Emp_Cal_LateLabel)
        Me.GroupBoxAtt.Controls.Add(Me.Emp_Cal_EarlyLabel)
        Me.GroupBoxAtt.Controls.Add(Me.Emp_Cal_LateCheckBox)
        Me.GroupBoxAtt.Controls.Add(Me.Emp_CoutCheckBox)
        Me.GroupBoxAtt.Controls.Add(Me.Emp_Cal_EarlyCheckBox)
        Me.GroupBoxAtt.Controls.Add(Me.Emp_CinLabel)
        Me.GroupBoxAtt.Controls.Add(Me.Emp_CinCheckBox)
        Me.GroupBoxAtt.Location = New System.Drawing.Point(434, 114)
        Me.GroupBoxAtt.Name = "GroupBoxAtt"
        Me.GroupBoxAtt.Size = New System.Drawing.Size(342, 163)
        Me.GroupBoxAtt.TabIndex = 89
        Me.GroupBoxAtt.TabStop = False
        Me.GroupBoxAtt.Text = "ตั้งค่าการทำงาน"
        '
        'Emp_Cal_RealDayCheckBox
        '
        Me.Emp_Cal_RealDayCheckBox.Location = New System.Drawing.Point(28, 86)
        Me.Emp_Cal_RealDayCheckBox.Name = "Emp_Cal_RealDayCheckBox"
        Me.Emp_Cal_RealDayCheckBox.Size = New System.Drawing.Size(23, 24)
        Me.Emp_Cal_RealDayCheckBox.TabIndex = 94
        '
        'Emp_Cal_HolidayCheckBox
        '
        Me.Emp_Cal_HolidayCheckBox.Location = New System.Drawing.Point(28, 120)
        Me.Emp_Cal_HolidayCheckBox.Name = "Emp_Cal_HolidayCheckBox"
        Me.Emp_Cal_HolidayCheckBox.Size = New System.Drawing.Size(23, 24)
        Me.Emp_Cal_HolidayCheckBox.TabIndex = 92
        '
        'Emp_Cal_OTCheckBox
        '
        Me.Emp_Cal_OTCheckBox.Location = New System.Drawing.Point(188, 86)
        Me.Emp_Cal_OTCheckBox.Name = "Emp_Cal_OTCheckBox"
        Me.Emp_Cal_OTCheckBox.Size = New System.Drawing.Size(23, 24)
        Me.Emp_Cal_OTCheckBox.TabIndex = 90
        '
        'Emp_Cal_LateCheckBox
        '
        Me.Emp_Cal_LateCheckBox.Location = New System.Drawing.Point(28, 51)
        Me.Emp_Cal_LateCheckBox.Name = "Emp_Cal_LateCheckBox"
        Me.Emp_Cal_LateCheckBox.Size = New System.Drawing.Size(23, 24)
        Me.Emp_Cal_LateCheckBox.TabIndex = 88
        '
        'Emp_CoutCheckBox
        '
        Me.Emp_CoutCheckBox.Location = New System.Drawing.Point(188, 21)
        Me.Emp_CoutCheckBox.Name = "Emp_CoutCheckBox"
        Me.Emp_CoutCheckBox.Size = New System.Drawing.Size(23, 24)
        Me.Emp_CoutCheckBox.TabIndex = 92
        '
        'Emp_Cal_EarlyCheckBox
        '
        Me.Emp_Cal_EarlyCheckBox.Location = New System.Drawing.Point(188, 51)
        Me.Emp_Cal_EarlyCheckBox.Name = "Emp_Cal_EarlyCheckBox"
        Me.Emp_Cal_EarlyCheckBox.Size = New System.Drawing.Size(23, 24)
        Me.Emp_Cal_EarlyCheckBox.TabIndex = 89
        '
        'Emp_CinCheckBox
        '
        Me.Emp_CinCheckBox.Location = New System.Drawing.Point(28, 21)
        Me.Emp_CinCheckBox.Name = "Emp_CinCheckBox"
        Me.Emp_CinCheckBox.Size = New System.Drawing.Size(23, 24)
        Me.Emp_CinCheckBox.TabIndex = 91
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DTP_Emp_Turnpro)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.DTP_Emp_Startjob)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.Emp_CompanyLabel)
        Me.GroupBox1.Controls.Add(Me.Emp_DepartmentLabel)
        Me.GroupBox1.Controls.Add(Me.Emp_CompanyTextBox)
        Me.GroupBox1.Controls.Add(Me.Emp_DepartmentTextBox)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Emp_Name_TextBox)
        Me.GroupBox1.Controls.Add(Me.Emp_Name_ENTextBox)
        Me.GroupBox1.Controls.Add(Me.Emp_Name_ENLabel)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Emp_PositionTextBox)
        Me.GroupBox1.Controls.Add(Me.Emp_Work_TypeComboBox)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.Emp_SNTextBox)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(422, 263)
        Me.GroupBox1.TabIndex = 83
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ข้อมูลพนักงาน"
        '
        'DTP_Emp_Turnpro
        '
        Me.DTP_Emp_Turnpro.CalendarFormat = "dd/MM/yyyy"
        Me.DTP_Emp_Turnpro.LanguageType = "en-US"
        Me.DTP_Emp_Turnpro.Location = New System.Drawing.Point(111, 201)
        Me.DTP_Emp_Turnpro.Name = "DTP_Emp_Turnpro"
        Me.DTP_Emp_Turnpro.Size = New System.Drawing.Size(290, 20)
        Me.DTP_Emp_Turnpro.TabIndex = 94
        Me.DTP_Emp_Turnpro.Value = Nothing
        Me.DTP_Emp_Turnpro.YearShow = "en"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(401, 126)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(15, 13)
        Me.Label43.TabIndex = 95
        Me.Label43.Text = "**"
        '
        'DTP_Emp_Startjob
        '
        Me.DTP_Emp_Startjob.CalendarFormat = "dd/MM/yyyy"
        Me.DTP_Emp_Startjob.LanguageType = "en-US"
        Me.DTP_Emp_Startjob.Location = New System.Drawing.Point(111, 175)
        Me.DTP_Emp_Startjob.Name = "DTP_Emp_Startjob"
        Me.DTP_Emp_Startjob.Size = New System.Drawing.Size(290, 20)
        Me.DTP_Emp_Startjob.TabIndex = 93
        Me.DTP_Emp_Startjob.Value = Nothing
        Me.DTP_Emp_Startjob.YearShow = "en"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(401, 100)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(15, 13)
        Me.Label42.TabIndex = 94
        Me.Label42.Text = "**"
        '
        'Emp_CompanyTextBox
        '
        Me.Emp_CompanyTextBox.BackColor = System.Drawing.Color.White
        Me.Emp_CompanyTextBox.Location = New System.Drawing.Point(111, 96)
        Me.Emp_CompanyTextBox.Name = "Emp_CompanyTextBox"
        Me.Emp_CompanyTextBox.ReadOnly = True
        Me.Emp_CompanyTextBox.Size = New System.Drawing.Size(290, 20)
        Me.Emp_CompanyTextBox.TabIndex = 79
        '
        'Emp_DepartmentTextBox
        '
        Me.Emp_DepartmentTextBox.BackColor = System.Drawing.Color.White
        Me.Emp_DepartmentTextBox.Location = New System.Drawing.Point(111, 123)
        Me.Emp_DepartmentTextBox.Name = "Emp_DepartmentTextBox"
        Me.Emp_DepartmentTextBox.ReadOnly = True
        Me.Emp_DepartmentTextBox.Size = New System.Drawing.Size(290, 20)
        Me.Emp_DepartmentTextBox.TabIndex = 80
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 79
        Me.Label2.Text = "ชื่อ-สกุล (ไทย)"
        '
        'Emp_Name_TextBox
        '
        Me.Emp_Name_TextBox.Location = New System.Drawing.Point(111, 45)
        Me.Emp_Name_TextBox.Name = "Emp_Name_TextBox"
        Me.Emp_Name_TextBox.Size = New System.Drawing.Size(290, 20)
        Me.Emp_Name_TextBox.TabIndex = 80
        '
        'Emp_Name_ENTextBox
        '
        Me.Emp_Name_ENTextBox.Location = New System.Drawing.Point(111, 71)
        Me.Emp_Name_ENTextBox.Name = "Emp_Name_ENTextBox"
        Me.Emp_Name_ENTextBox.Size = New System.Drawing.Size(290, 20)
        Me.Emp_Name_ENTextBox.TabIndex = 83
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(401, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 13)
        Me.Label11.TabIndex = 90
        Me.Label11.Text = "**"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(401, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 13)
        Me.Label12.TabIndex = 91
        Me.Label12.Text = "**"
        '
        'Emp_PositionTextBox
        '
        Me.Emp_PositionTextBox.Location = New System.Drawing.Point(111, 149)
        Me.Emp_PositionTextBox.Name = "Emp_PositionTextBox"
        Me.Emp_PositionTextBox.Size = New System.Drawing.Size(290, 20)
        Me.Emp_PositionTextBox.TabIndex = 65
        '
        'Emp_Work_TypeComboBox
        '
        Me.Emp_Work_TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Emp_Work_TypeComboBox.FormattingEnabled = True
        Me.Emp_Work_TypeComboBox.Location = New System.Drawing.Point(111, 227)
        Me.Emp_Work_TypeComboBox.Name = "Emp_Work_TypeComboBox"
        Me.Emp_Work_TypeComboBox.Size = New System.Drawing.Size(290, 21)
        Me.Emp_Work_TypeComboBox.TabIndex = 78
        '
        'Emp_SNTextBox
        '
        Me.Emp_SNTextBox.Location = New System.Drawing.Point(111, 19)
        Me.Emp_SNTextBox.Name = "Emp_SNTextBox"
        Me.Emp_SNTextBox.Size = New System.Drawing.Size(290, 20)
        Me.Emp_SNTextBox.TabIndex = 69
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Controls.Add(Me.GroupBox11)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.Button_Update2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 34)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(808, 412)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "ประวัติพนักงาน"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Emp_Graduate2Label)
        Me.GroupBox11.Controls.Add(Me.Emp_Graduate2TextBox)
        Me.GroupBox11.Controls.Add(Me.Emp_GPA2Label)
        Me.GroupBox11.Controls.Add(Me.Emp_GPA2TextBox)
        Me.GroupBox11.Controls.Add(Me.Emp_Major2Label)
        Me.GroupBox11.Controls.Add(Me.Emp_Major2TextBox)
        Me.GroupBox11.Controls.Add(Me.Emp_Faculty2Label)
        Me.GroupBox11.Controls.Add(Me.Emp_Faculty2TextBox)
        Me.GroupBox11.Controls.Add(Me.Emp_Degree2Label)
        Me.GroupBox11.Controls.Add(Me.Emp_Degree2TextBox)
        Me.GroupBox11.Controls.Add(Me.Emp_University2Label)
        Me.GroupBox11.Controls.Add(Me.Emp_University2TextBox)
        Me.GroupBox11.Location = New System.Drawing.Point(536, 179)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(242, 171)
        Me.GroupBox11.TabIndex = 99
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "ประวัติการศึกษา 2"
        '
        'Emp_Graduate2TextBox
        '
        Me.Emp_Graduate2TextBox.Location = New System.Drawing.Point(109, 144)
        Me.Emp_Graduate2TextBox.MaxLength = 50
        Me.Emp_Graduate2TextBox.Name = "Emp_Graduate2TextBox"
        Me.Emp_Graduate2TextBox.Size = New System.Drawing.Size(127, 20)
        Me.Emp_Graduate2TextBox.TabIndex = 11
        '
        'Emp_GPA2TextBox
        '
        Me.Emp_GPA2TextBox.Location = New System.Drawing.Point(109, 118)
        Me.Emp_GPA2TextBox.MaxLength = 50
        Me.Emp_GPA2TextBox.Name = "Emp_GPA2TextBox"
        Me.Emp_GPA2TextBox.Size = New System.Drawing.Size(127, 20)
        Me.Emp_GPA2TextBox.TabIndex = 9
        '
        'Emp_Major2TextBox
        '
        Me.Emp_Major2TextBox.Location = New System.Drawing.Point(109, 92)
        Me.Emp_Major2TextBox.MaxLength = 255
        Me.Emp_Major2TextBox.Name = "Emp_Major2TextBox"
        Me.Emp_Major2TextBox.Size = New System.Drawing.Size(127, 20)
        Me.Emp_Major2TextBox.TabIndex = 7
        '
        'Emp_Faculty2TextBox
        '
        Me.Emp_Faculty2TextBox.Location = New System.Drawing.Point(109, 66)
        Me.Emp_Faculty2TextBox.MaxLength = 255
        Me.Emp_Faculty2TextBox.Name = "Emp_Faculty2TextBox"
        Me.Emp_Faculty2TextBox.Size = New System.Drawing.Size(127, 20)
        Me.Emp_Faculty2TextBox.TabIndex = 5
        '
        'Emp_Degree2TextBox
        '
        Me.Emp_Degree2TextBox.Location = New System.Drawing.Point(109, 40)
        Me.Emp_Degree2TextBox.MaxLength = 255
        Me.Emp_Degree2TextBox.Name = "Emp_Degree2TextBox"
        Me.Emp_Degree2TextBox.Size = New System.Drawing.Size(127, 20)
        Me.Emp_Degree2TextBox.TabIndex = 3
        '
        'Emp_University2TextBox
        '
        Me.Emp_University2TextBox.Location = New System.Drawing.Point(109, 14)
        Me.Emp_University2TextBox.MaxLength = 255
        Me.Emp_University2TextBox.Name = "Emp_University2TextBox"
        Me.Emp_University2TextBox.Size = New System.Drawing.Size(127, 20)
        Me.Emp_University2TextBox.TabIndex = 1
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Emp_GraduateTextBox)
        Me.GroupBox6.Controls.Add(Me.Emp_GPATextBox)
        Me.GroupBox6.Controls.Add(Me.Emp_MajorTextBox)
        Me.GroupBox6.Controls.Add(Me.Emp_FacultyTextBox)
        Me.GroupBox6.Controls.Add(Me.Emp_DegreeTextBox)
        Me.GroupBox6.Controls.Add(Me.Emp_UniversityTextBox)
        Me.GroupBox6.Controls.Add(Me.Emp_GraduateLabel)
        Me.GroupBox6.Controls.Add(Me.Emp_GPALabel)
        Me.GroupBox6.Controls.Add(Me.Emp_MajorLabel)
        Me.GroupBox6.Controls.Add(Me.Emp_FacultyLabel)
        Me.GroupBox6.Controls.Add(Me.Emp_DegreeLabel)
        Me.GroupBox6.Controls.Add(Me.Emp_UniversityLabel)
        Me.GroupBox6.Location = New System.Drawing.Point(536, 7)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(242, 170)
        Me.GroupBox6.TabIndex = 98
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "ประวัติการศึกษา 1"
        '
        'Emp_GraduateTextBox
        '
        Me.Emp_GraduateTextBox.Location = New System.Drawing.Point(109, 143)
        Me.Emp_GraduateTextBox.MaxLength = 50
        Me.Emp_GraduateTextBox.Name = "Emp_GraduateTextBox"
        Me.Emp_GraduateTextBox.Size = New System.Drawing.Size(127, 20)
        Me.Emp_GraduateTextBox.TabIndex = 22
        '
        'Emp_GPATextBox
        '
        Me.Emp_GPATextBox.Location = New System.Drawing.Point(109, 117)
        Me.Emp_GPATextBox.MaxLength = 50
        Me.Emp_GPATextBox.Name = "Emp_GPATextBox"
        Me.Emp_GPATextBox.Size = New System.Drawing.Size(127, 20)
        Me.Emp_GPATextBox.TabIndex = 21
        '
        'Emp_MajorTextBox
        '
        Me.Emp_MajorTextBox.Location = New System.Drawing.Point(109, 91)
        Me.Emp_MajorTextBox.MaxLength = 255
        Me.Emp_MajorTextBox.Name = "Emp_MajorTextBox"
        Me.Emp_MajorTextBox.Size = New System.Drawing.Size(127, 20)
        Me.Emp_MajorTextBox.TabIndex = 20
        '
        'Emp_FacultyTextBox
        '
        Me.Emp_FacultyTextBox.Location = New System.Drawing.Point(109, 65)
        Me.Emp_FacultyTextBox.MaxLength = 255
        Me.Emp_FacultyTextBox.Name = "Emp_FacultyTextBox"
        Me.Emp_FacultyTextBox.Size = New System.Drawing.Size(127, 20)
        Me.Emp_FacultyTextBox.TabIndex = 19
        '
        'Emp_DegreeTextBox
        '
        Me.Emp_DegreeTextBox.Location = New System.Drawing.Point(109, 39)
        Me.Emp_DegreeTextBox.MaxLength = 255
        Me.Emp_DegreeTextBox.Name = "Emp_DegreeTextBox"
        Me.Emp_DegreeTextBox.Size = New System.Drawing.Size(127, 20)
        Me.Emp_DegreeTextBox.TabIndex = 18
        '
        'Emp_UniversityTextBox
        '
        Me.Emp_UniversityTextBox.Location = New System.Drawing.Point(109, 13)
        Me.Emp_UniversityTextBox.MaxLength = 255
        Me.Emp_UniversityTextBox.Name = "Emp_UniversityTextBox"
        Me.Emp_UniversityTextBox.Size = New System.Drawing.Size(127, 20)
        Me.Emp_UniversityTextBox.TabIndex = 17
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Emp_MilitaryTextBox)
        Me.GroupBox4.Controls.Add(Me.Emp_EmailTextBox)
        Me.GroupBox4.Controls.Add(Me.Emp_Address_LiveLabel)
        Me.GroupBox4.Controls.Add(Me.Emp_ReligionTextBox)
        Me.GroupBox4.Controls.Add(Me.Emp_Address_LiveTextBox)
        Me.GroupBox4.Controls.Add(Me.Emp_ChildTextBox)
        Me.GroupBox4.Controls.Add(Me.Emp_TelTextBox)
        Me.GroupBox4.Controls.Add(Me.Emp_GenderLabel)
        Me.GroupBox4.Controls.Add(Me.Emp_MarryTextBox)
        Me.GroupBox4.Controls.Add(Me.Emp_AgeLabel)
        Me.GroupBox4.Controls.Add(Me.Emp_WeightTextBox)
        Me.GroupBox4.Controls.Add(Me.Emp_HeightTextBox)
        Me.GroupBox4.Controls.Add(Me.Emp_NationalityTextBox)
        Me.GroupBox4.Controls.Add(Me.Emp_GenderTextBox)
        Me.GroupBox4.Controls.Add(Me.Emp_AgeTextBox)
        Me.GroupBox4.Controls.Add(Me.Emp_EmailLabel)
        Me.GroupBox4.Controls.Add(Me.Emp_TelLabel)
        Me.GroupBox4.Controls.Add(Me.Emp_ChildLabel)
        Me.GroupBox4.Controls.Add(Me.Emp_MilitaryLabel)
        Me.GroupBox4.Controls.Add(Me.Emp_HeightLabel)
        Me.GroupBox4.Controls.Add(Me.Emp_MarryLabel)
        Me.GroupBox4.Controls.Add(Me.Emp_NationalityLabel)
        Me.GroupBox4.Controls.Add(Me.Emp_ReligionLabel)
        Me.GroupBox4.Controls.Add(Me.Emp_WeightLabel)
        Me.GroupBox4.Location = New System.Drawing.Point(277, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(253, 384)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        '
        'Emp_MilitaryTextBox
        '
        Me.Emp_MilitaryTextBox.Location = New System.Drawing.Point(102, 350)
        Me.Emp_MilitaryTextBox.Name = "Emp_MilitaryTextBox"
        Me.Emp_MilitaryTextBox.Size = New System.Drawing.Size(146, 20)
        Me.Emp_MilitaryTextBox.TabIndex = 82
        '
        'Emp_EmailTextBox
        '
        Me.Emp_EmailTextBox.Location = New System.Drawing.Point(102, 116)
        Me.Emp_EmailTextBox.Name = "Emp_EmailTextBox"
        Me.Emp_EmailTextBox.Size = New System.Drawing.Size(146, 20)
        Me.Emp_EmailTextBox.TabIndex = 73
        '
        'Emp_ReligionTextBox
        '
        Me.Emp_ReligionTextBox.Location = New System.Drawing.Point(102, 142)
        Me.Emp_ReligionTextBox.Name = "Emp_ReligionTextBox"
        Me.Emp_ReligionTextBox.Size = New System.Drawing.Size(146, 20)
        Me.Emp_ReligionTextBox.TabIndex = 74
        '
        'Emp_Address_LiveTextBox
        '
        Me.Emp_Address_LiveTextBox.Location = New System.Drawing.Point(102, 14)
        Me.Emp_Address_LiveTextBox.Multiline = True
        Me.Emp_Address_LiveTextBox.Name = "Emp_Address_LiveTextBox"
        Me.Emp_Address_LiveTextBox.Size = New System.Drawing.Size(145, 70)
        Me.Emp_Address_LiveTextBox.TabIndex = 71
        '
        'Emp_ChildTextBox
        '
        Me.Emp_ChildTextBox.Location = New System.Drawing.Point(102, 324)
        Me.Emp_ChildTextBox.Name = "Emp_ChildTextBox"
        Me.Emp_ChildTextBox.Size = New System.Drawing.Size(146, 20)
        Me.Emp_ChildTextBox.TabIndex = 81
        '
        'Emp_TelTextBox
        '
        Me.Emp_TelTextBox.Location = New System.Drawing.Point(102, 90)
        Me.Emp_TelTextBox.Name = "Emp_TelTextBox"
        Me.Emp_TelTextBox.Size = New System.Drawing.Size(146, 20)
        Me.Emp_TelTextBox.TabIndex = 72
        '
        'Emp_MarryTextBox
        '
        Me.Emp_MarryTextBox.Location = New System.Drawing.Point(102, 298)
        Me.Emp_MarryTextBox.Name = "Emp_MarryTextBox"
        Me.Emp_MarryTextBox.Size = New System.Drawing.Size(146, 20)
        Me.Emp_MarryTextBox.TabIndex = 80
        '
        'Emp_WeightTextBox
        '
        Me.Emp_WeightTextBox.Location = New System.Drawing.Point(102, 272)
        Me.Emp_WeightTextBox.Name = "Emp_WeightTextBox"
        Me.Emp_WeightTextBox.Size = New System.Drawing.Size(146, 20)
        Me.Emp_WeightTextBox.TabIndex = 79
        '
        'Emp_HeightTextBox
        '
        Me.Emp_HeightTextBox.Location = New System.Drawing.Point(102, 246)
        Me.Emp_HeightTextBox.Name = "Emp_HeightTextBox"
        Me.Emp_HeightTextBox.Size = New System.Drawing.Size(146, 20)
        Me.Emp_HeightTextBox.TabIndex = 78
        '
        'Emp_NationalityTextBox
        '
        Me.Emp_NationalityTextBox.Location = New System.Drawing.Point(102, 168)
        Me.Emp_NationalityTextBox.Name = "Emp_NationalityTextBox"
        Me.Emp_NationalityTextBox.Size = New System.Drawing.Size(146, 20)
        Me.Emp_NationalityTextBox.TabIndex = 75
        '
        'Emp_GenderTextBox
        '
        Me.Emp_GenderTextBox.Location = New System.Drawing.Point(102, 220)
        Me.Emp_GenderTextBox.Name = "Emp_GenderTextBox"
        Me.Emp_GenderTextBox.Size = New System.Drawing.Size(146, 20)
        Me.Emp_GenderTextBox.TabIndex = 77
        '
        'Emp_AgeTextBox
        '
        Me.Emp_AgeTextBox.Location = New System.Drawing.Point(102, 194)
        Me.Emp_AgeTextBox.Name = "Emp_AgeTextBox"
        Me.Emp_AgeTextBox.Size = New System.Drawing.Size(146, 20)
        Me.Emp_AgeTextBox.TabIndex = 76
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Emp_BirthdayDateTimePicker)
        Me.GroupBox3.Controls.Add(Me.Emp_Address_CardTextBox)
        Me.GroupBox3.Controls.Add(Me.Emp_ID_CardMaskedTextBox)
        Me.GroupBox3.Controls.Add(Me.Emp_NameTextBox)
        Me.GroupBox3.Controls.Add(Me.Emp_blobPictureBox)
        Me.GroupBox3.Controls.Add(Me.Emp_Tax_CardMaskedTextBox)
        Me.GroupBox3.Controls.Add(Me.Emp_Address_CardLabel)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Emp_ID_CardLabel)
        Me.GroupBox3.Controls.Add(Me.Emp_BirthdayLabel)
        Me.GroupBox3.Controls.Add(Me.Emp_Tax_CardLabel)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(263, 384)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'Emp_BirthdayDateTimePicker
        '
        Me.Emp_BirthdayDateTimePicker.CalendarFormat = "dd/MM/yyyy"
        Me.Emp_BirthdayDateTimePicker.LanguageType = "en-US"
        Me.Emp_BirthdayDateTimePicker.Location = New System.Drawing.Point(93, 272)
        Me.Emp_BirthdayDateTimePicker.Name = "Emp_BirthdayDateTimePicker"
        Me.Emp_BirthdayDateTimePicker.Size = New System.Drawing.Size(163, 20)
        Me.Emp_BirthdayDateTimePicker.TabIndex = 100
        Me.Emp_BirthdayDateTimePicker.Value = Nothing
        Me.Emp_BirthdayDateTimePicker.YearShow = "en"
        '
        'Emp_Address_CardTextBox
        '
        Me.Emp_Address_CardTextBox.Location = New System.Drawing.Point(93, 298)
        Me.Emp_Address_CardTextBox.Multiline = True
        Me.Emp_Address_CardTextBox.Name = "Emp_Address_CardTextBox"
        Me.Emp_Address_CardTextBox.Size = New System.Drawing.Size(163, 72)
        Me.Emp_Address_CardTextBox.TabIndex = 53
        '
        'Emp_ID_CardMaskedTextBox
        '
        Me.Emp_ID_CardMaskedTextBox.Location = New System.Drawing.Point(93, 219)
        Me.Emp_ID_CardMaskedTextBox.Name = "Emp_ID_CardMaskedTextBox"
        Me.Emp_ID_CardMaskedTextBox.Size = New System.Drawing.Size(164, 20)
        Me.Emp_ID_CardMaskedTextBox.TabIndex = 50
        '
        'Emp_NameTextBox
        '
        Me.Emp_NameTextBox.Location = New System.Drawing.Point(93, 193)
        Me.Emp_NameTextBox.Name = "Emp_NameTextBox"
        Me.Emp_NameTextBox.Size = New System.Drawing.Size(164, 20)
        Me.Emp_NameTextBox.TabIndex = 49
        '
        'Emp_blobPictureBox
        '
        Me.Emp_blobPictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Emp_blobPictureBox.Location = New System.Drawing.Point(47, 38)
        Me.Emp_blobPictureBox.Name = "Emp_blobPictureBox"
        Me.Emp_blobPictureBox.Size = New System.Drawing.Size(160, 120)
        Me.Emp_blobPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Emp_blobPictureBox.TabIndex = 48
        Me.Emp_blobPictureBox.TabStop = False
        '
        'Emp_Tax_CardMaskedTextBox
        '
        Me.Emp_Tax_CardMaskedTextBox.Location = New System.Drawing.Point(93, 245)
        Me.Emp_Tax_CardMaskedTextBox.Name = "Emp_Tax_CardMaskedTextBox"
        Me.Emp_Tax_CardMaskedTextBox.Size = New System.Drawing.Size(163, 20)
        Me.Emp_Tax_CardMaskedTextBox.TabIndex = 51
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 196)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "ชื่อ-สกุล"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_Update2
        '
        Me.Button_Update2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Button_Update2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Button_Update2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button_Update2.Image = My.Resources.Resources.SaveData32
        Me.Button_Update2.Location = New System.Drawing.Point(672, 359)
        Me.Button_Update2.Name = "Button_Update2"
        Me.Button_Update2.Size = New System.Drawing.Size(109, 44)
        Me.Button_Update2.TabIndex = 97
        Me.Button_Update2.Text = "บันทึก"
        Me.Button_Update2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Update2.UseVisualStyleBackColor = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox18)
        Me.TabPage5.Controls.Add(Me.GroupBox15)
        Me.TabPage5.Controls.Add(Me.GroupBox12)
        Me.TabPage5.Controls.Add(Me.GroupBox13)
        Me.TabPage5.Controls.Add(Me.Button_Update3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 34)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(808, 412)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "  ข้อมูลทั่วไป "
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Emp_Bank_Acc_BankComboBox)
        Me.GroupBox18.Controls.Add(Me.Emp_Bank_Acc_NoTextBox)
        Me.GroupBox18.Controls.Add(Me.Emp_Bank_Acc_TypeTextBox)
        Me.GroupBox18.Controls.Add(Me.Emp_Bank_Acc_LocalTextBox)
        Me.GroupBox18.Controls.Add(Me.Emp_Bank_Acc_NameTextBox)
        Me.GroupBox18.Controls.Add(Me.Label51)
        Me.GroupBox18.Controls.Add(Me.Label52)
        Me.GroupBox18.Controls.Add(Me.Label53)
        Me.GroupBox18.Controls.Add(Me.Label54)
        Me.GroupBox18.Controls.Add(Me.Label55)
        Me.GroupBox18.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(332, 151)
        Me.GroupBox18.TabIndex = 93
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "ข้อมูลบัญชีธนาคาร"
        '
        'Emp_Bank_Acc_BankComboBox
        '
        Me.Emp_Bank_Acc_BankComboBox.Location = New System.Drawing.Point(98, 19)
        Me.Emp_Bank_Acc_BankComboBox.Name = "Emp_Bank_Acc_BankComboBox"
        Me.Emp_Bank_Acc_BankComboBox.Size = New System.Drawing.Size(217, 20)
        Me.Emp_Bank_Acc_BankComboBox.TabIndex = 15
        '
        'Emp_Bank_Acc_NoTextBox
        '
        Me.Emp_Bank_Acc_NoTextBox.Location = New System.Drawing.Point(98, 123)
        Me.Emp_Bank_Acc_NoTextBox.Name = "Emp_Bank_Acc_NoTextBox"
        Me.Emp_Bank_Acc_NoTextBox.Size = New System.Drawing.Size(217, 20)
        Me.Emp_Bank_Acc_NoTextBox.TabIndex = 14
        '
        'Emp_Bank_Acc_TypeTextBox
        '
        Me.Emp_Bank_Acc_TypeTextBox.Location = New System.Drawing.Point(98, 97)
        Me.Emp_Bank_Acc_TypeTextBox.Name = "Emp_Bank_Acc_TypeTextBox"
        Me.Emp_Bank_Acc_TypeTextBox.Size = New System.Drawing.Size(217, 20)
        Me.Emp_Bank_Acc_TypeTextBox.TabIndex = 12
        '
        'Emp_Bank_Acc_LocalTextBox
        '
        Me.Emp_Bank_Acc_LocalTextBox.Location = New System.Drawing.Point(98, 45)
        Me.Emp_Bank_Acc_LocalTextBox.Name = "Emp_Bank_Acc_LocalTextBox"
        Me.Emp_Bank_Acc_LocalTextBox.Size = New System.Drawing.Size(217, 20)
        Me.Emp_Bank_Acc_LocalTextBox.TabIndex = 11
        '
        'Emp_Bank_Acc_NameTextBox
        '
        Me.Emp_Bank_Acc_NameTextBox.Location = New System.Drawing.Point(98, 71)
        Me.Emp_Bank_Acc_NameTextBox.Name = "Emp_Bank_Acc_NameTextBox"
        Me.Emp_Bank_Acc_NameTextBox.Size = New System.Drawing.Size(217, 20)
        Me.Emp_Bank_Acc_NameTextBox.TabIndex = 9
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Emp_LanguageTextBox)
        Me.GroupBox15.Controls.Add(Me.Label32)
        Me.GroupBox15.Controls.Add(Me.Label31)
        Me.GroupBox15.Controls.Add(Me.Label30)
        Me.GroupBox15.Controls.Add(Me.Emp_Owncar_MocLabel)
        Me.GroupBox15.Controls.Add(Me.Emp_Dirverlicence_MocLabel)
        Me.GroupBox15.Controls.Add(Me.Emp_Owncar_CarLabel)
        Me.GroupBox15.Controls.Add(Me.Emp_Driver_MocLabel)
        Me.GroupBox15.Controls.Add(Me.Emp_Owncar_MocCheckBox)
        Me.GroupBox15.Controls.Add(Me.Emp_Owncar_CarCheckBox)
        Me.GroupBox15.Controls.Add(Me.Emp_Dirverlicence_CarLabel)
        Me.GroupBox15.Controls.Add(Me.Emp_Driver_MocCheckBox)
        Me.GroupBox15.Controls.Add(Me.Emp_Driverlicence_CarCheckBox)
        Me.GroupBox15.Controls.Add(Me.Emp_Driverlicence_MocCheckBox)
        Me.GroupBox15.Controls.Add(Me.Emp_Driver_CarLabel)
        Me.GroupBox15.Controls.Add(Me.Emp_Driver_CarCheckBox)
        Me.GroupBox15.Controls.Add(Me.Label35)
        Me.GroupBox15.Location = New System.Drawing.Point(8, 160)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(332, 193)
        Me.GroupBox15.TabIndex = 41
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "อื่นๆ"
        '
        'Emp_LanguageTextBox
        '
        Me.Emp_LanguageTextBox.Location = New System.Drawing.Point(9, 103)
        Me.Emp_LanguageTextBox.Multiline = True
        Me.Emp_LanguageTextBox.Name = "Emp_LanguageTextBox"
        Me.Emp_LanguageTextBox.Size = New System.Drawing.Size(306, 87)
        Me.Emp_LanguageTextBox.TabIndex = 41
        '
        'Emp_Owncar_MocCheckBox
        '
        Me.Emp_Owncar_MocCheckBox.Location = New System.Drawing.Point(185, 58)
        Me.Emp_Owncar_MocCheckBox.Name = "Emp_Owncar_MocCheckBox"
        Me.Emp_Owncar_MocCheckBox.Size = New System.Drawing.Size(22, 24)
        Me.Emp_Owncar_MocCheckBox.TabIndex = 39
        '
        'Emp_Owncar_CarCheckBox
        '
        Me.Emp_Owncar_CarCheckBox.Location = New System.Drawing.Point(121, 58)
        Me.Emp_Owncar_CarCheckBox.Name = "Emp_Owncar_CarCheckBox"
        Me.Emp_Owncar_CarCheckBox.Size = New System.Drawing.Size(22, 24)
        Me.Emp_Owncar_CarCheckBox.TabIndex = 38
        '
        'Emp_Driver_MocCheckBox
        '
        Me.Emp_Driver_MocCheckBox.Location = New System.Drawing.Point(185, 14)
        Me.Emp_Driver_MocCheckBox.Name = "Emp_Driver_MocCheckBox"
        Me.Emp_Driver_MocCheckBox.Size = New System.Drawing.Size(22, 24)
        Me.Emp_Driver_MocCheckBox.TabIndex = 37
        '
        'Emp_Driverlicence_CarCheckBox
        '
        Me.Emp_Driverlicence_CarCheckBox.Location = New System.Drawing.Point(121, 38)
        Me.Emp_Driverlicence_CarCheckBox.Name = "Emp_Driverlicence_CarCheckBox"
        Me.Emp_Driverlicence_CarCheckBox.Size = New System.Drawing.Size(22, 24)
        Me.Emp_Driverlicence_CarCheckBox.TabIndex = 34
        '
        'Emp_Driverlicence_MocCheckBox
        '
        Me.Emp_Driverlicence_MocCheckBox.Location = New System.Drawing.Point(185, 37)
        Me.Emp_Driverlicence_MocCheckBox.Name = "Emp_Driverlicence_MocCheckBox"
        Me.Emp_Driverlicence_MocCheckBox.Size = New System.Drawing.Size(22, 24)
        Me.Emp_Driverlicence_MocCheckBox.TabIndex = 35
        '
        'Emp_Driver_CarCheckBox
        '
        Me.Emp_Driver_CarCheckBox.Location = New System.Drawing.Point(121, 14)
        Me.Emp_Driver_CarCheckBox.Name = "Emp_Driver_CarCheckBox"
        Me.Emp_Driver_CarCheckBox.Size = New System.Drawing.Size(22, 24)
        Me.Emp_Driver_CarCheckBox.TabIndex = 36
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Emp_TrainingTextBox)
        Me.GroupBox12.Location = New System.Drawing.Point(346, 3)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(433, 170)
        Me.GroupBox12.TabIndex = 35
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "ฝึกอบรม"
        '
        'Emp_TrainingTextBox
        '
        Me.Emp_TrainingTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Emp_TrainingTextBox.Location = New System.Drawing.Point(3, 16)
        Me.Emp_TrainingTextBox.Multiline = True
        Me.Emp_TrainingTextBox.Name = "Emp_TrainingTextBox"
        Me.Emp_TrainingTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Emp_TrainingTextBox.Size = New System.Drawing.Size(427, 151)
        Me.Emp_TrainingTextBox.TabIndex = 1
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Emp_SpecialjobTextBox)
        Me.GroupBox13.Location = New System.Drawing.Point(346, 179)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(433, 174)
        Me.GroupBox13.TabIndex = 36
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "ความสามารถพิเศษ , ผลงาน , ประกาศนียบัตร"
        '
        'Emp_SpecialjobTextBox
        '
        Me.Emp_SpecialjobTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Emp_SpecialjobTextBox.Location = New System.Drawing.Point(3, 16)
        Me.Emp_SpecialjobTextBox.Multiline = True
        Me.Emp_SpecialjobTextBox.Name = "Emp_SpecialjobTextBox"
        Me.Emp_SpecialjobTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Emp_SpecialjobTextBox.Size = New System.Drawing.Size(427, 155)
        Me.Emp_SpecialjobTextBox.TabIndex = 1
        '
        'Button_Update3
        '
        Me.Button_Update3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Button_Update3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Button_Update3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button_Update3.Image = My.Resources.Resources.SaveData32
        Me.Button_Update3.Location = New System.Drawing.Point(672, 359)
        Me.Button_Update3.Name = "Button_Update3"
        Me.Button_Update3.Size = New System.Drawing.Size(109, 44)
        Me.Button_Update3.TabIndex = 92
        Me.Button_Update3.Text = "บันทึก"
        Me.Button_Update3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Update3.UseVisualStyleBackColor = False
        '
        'TabPage6
        '
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Controls.Add(Me.Button_SalaryUndo)
        Me.TabPage6.Controls.Add(Me.BtnSalary_Save)
        Me.TabPage6.Controls.Add(Me.BtnSalary_del)
        Me.TabPage6.Controls.Add(Me.BtnSalary_Edit)
        Me.TabPage6.Controls.Add(Me.BtnSalary_AddNew)
        Me.TabPage6.Controls.Add(Me.ListViewDateSalary)
        Me.TabPage6.Controls.Add(Me.GroupBox21)
        Me.TabPage6.Controls.Add(Me.Label18)
        Me.TabPage6.Controls.Add(Me.GroupBox2)
        Me.TabPage6.Controls.Add(Me.GroupBox19)
        Me.TabPage6.Location = New System.Drawing.Point(4, 34)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(808, 412)
        Me.TabPage6.TabIndex = 6
        Me.TabPage6.Text = "  เงินเดือน  "
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Button_SalaryUndo
        '
        Me.Button_SalaryUndo.Image = My.Resources.Resources.Re_Back32
        Me.Button_SalaryUndo.Location = New System.Drawing.Point(599, 311)
        Me.Button_SalaryUndo.Name = "Button_SalaryUndo"
        Me.Button_SalaryUndo.Size = New System.Drawing.Size(129, 39)
        Me.Button_SalaryUndo.TabIndex = 99
        Me.Button_SalaryUndo.Text = "ยกเลิก"
        Me.Button_SalaryUndo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_SalaryUndo.UseVisualStyleBackColor = True
        '
        'BtnSalary_Save
        '
        Me.BtnSalary_Save.Image = My.Resources.Resources.SaveData32
        Me.BtnSalary_Save.Location = New System.Drawing.Point(599, 266)
        Me.BtnSalary_Save.Name = "BtnSalary_Save"
        Me.BtnSalary_Save.Size = New System.Drawing.Size(129, 39)
        Me.BtnSalary_Save.TabIndex = 98
        Me.BtnSalary_Save.Text = "บันทึกรายการ"
        Me.BtnSalary_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSalary_Save.UseVisualStyleBackColor = True
        '
        'BtnSalary_del
        '
        Me.BtnSalary_del.Image = My.Resources.Resources.Delete32
        Me.BtnSalary_del.Location = New System.Drawing.Point(599, 221)
        Me.BtnSalary_del.Name = "BtnSalary_del"
        Me.BtnSalary_del.Size = New System.Drawing.Size(129, 39)
        Me.BtnSalary_del.TabIndex = 97
        Me.BtnSalary_del.Text = "ลบรายการ"
        Me.BtnSalary_del.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSalary_del.UseVisualStyleBackColor = True
        '
        'BtnSalary_Edit
        '
        Me.BtnSalary_Edit.Image = My.Resources.Resources.Edit1
        Me.BtnSalary_Edit.Location = New System.Drawing.Point(599, 176)
        Me.BtnSalary_Edit.Name = "BtnSalary_Edit"
        Me.BtnSalary_Edit.Size = New System.Drawing.Size(129, 39)
        Me.BtnSalary_Edit.TabIndex = 96
        Me.BtnSalary_Edit.Text = "แก้ไขรายการ"
        Me.BtnSalary_Edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSalary_Edit.UseVisualStyleBackColor = True
        '
        'BtnSalary_AddNew
        '
        Me.BtnSalary_AddNew.Image = My.Resources.Resources.AddNew32
        Me.BtnSalary_AddNew.Location = New System.Drawing.Point(599, 131)
        Me.BtnSalary_AddNew.Name = "BtnSalary_AddNew"
        Me.BtnSalary_AddNew.Size = New System.Drawing.Size(129, 39)
        Me.BtnSalary_AddNew.TabIndex = 95
        Me.BtnSalary_AddNew.Text = "เพิ่มรายการ"
        Me.BtnSalary_AddNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSalary_AddNew.UseVisualStyleBackColor = True
        '
        'ListViewDateSalary
        '
        Me.ListViewDateSalary.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.ListViewDateSalary.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListViewDateSalary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ListViewDateSalary.FullRowSelect = True
        Me.ListViewDateSalary.GridLines = True
        Me.ListViewDateSalary.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewDateSalary.Location = New System.Drawing.Point(3, 3)
        Me.ListViewDateSalary.Name = "ListViewDateSalary"
        Me.ListViewDateSalary.Size = New System.Drawing.Size(271, 406)
        Me.ListViewDateSalary.SmallImageList = Me.ImageListEmployee
        Me.ListViewDateSalary.TabIndex = 94
        Me.ListViewDateSalary.UseCompatibleStateImageBehavior = False
        Me.ListViewDateSalary.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "รหัส"
        Me.ColumnHeader10.Width = 50
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "วันเริ่ม"
        Me.ColumnHeader11.Width = 95
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "วันสิ้นสุด"
        Me.ColumnHeader12.Width = 97
        '
        'ImageListEmployee
        '
        Me.ImageListEmployee.ImageStream = CType(resources.GetObject("ImageListEmployee.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListEmployee.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListEmployee.Images.SetKeyName(0, "False.png")
        Me.ImageListEmployee.Images.SetKeyName(1, "True.png")
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label23)
        Me.GroupBox21.Controls.Add(Me.Label22)
        Me.GroupBox21.Controls.Add(Me.Label21)
        Me.GroupBox21.Controls.Add(Me.Label20)
        Me.GroupBox21.Controls.Add(Me.Label19)
        Me.GroupBox21.Controls.Add(Me.Emp_OT_Hr35Label)
        Me.GroupBox21.Controls.Add(Me.Emp_OT_Hr35TextBox)
        Me.GroupBox21.Controls.Add(Me.Emp_OT_Hr30Label)
        Me.GroupBox21.Controls.Add(Me.Emp_OT_Hr30TextBox)
        Me.GroupBox21.Controls.Add(Me.Emp_OT_Hr25Label)
        Me.GroupBox21.Controls.Add(Me.Emp_OT_Hr25TextBox)
        Me.GroupBox21.Controls.Add(Me.Emp_OT_Hr20Label)
        Me.GroupBox21.Controls.Add(Me.Emp_OT_Hr20TextBox)
        Me.GroupBox21.Controls.Add(Me.Emp_OT_Hr15Label)
        Me.GroupBox21.Controls.Add(Me.Emp_OT_Hr15TextBox)
        Me.GroupBox21.Controls.Add(Me.Emp_OT_Hr10TextBox)
        Me.GroupBox21.Controls.Add(Me.Emp_OT_HrLabel)
        Me.GroupBox21.Controls.Add(Me.Label6)
        Me.GroupBox21.Location = New System.Drawing.Point(280, 189)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(264, 175)
        Me.GroupBox21.TabIndex = 93
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "กำหนดค่าล่วงเวลา/ชั่วโมง"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(245, 148)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(15, 13)
        Me.Label23.TabIndex = 100
        Me.Label23.Text = "**"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(244, 121)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(15, 13)
        Me.Label22.TabIndex = 99
        Me.Label22.Text = "**"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(245, 95)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(15, 13)
        Me.Label21.TabIndex = 98
        Me.Label21.Text = "**"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(244, 69)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(15, 13)
        Me.Label20.TabIndex = 97
        Me.Label20.Text = "**"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(244, 43)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 13)
        Me.Label19.TabIndex = 96
        Me.Label19.Text = "**"
        '
        'Emp_OT_Hr35TextBox
        '
        Me.Emp_OT_Hr35TextBox.Location = New System.Drawing.Point(110, 145)
        Me.Emp_OT_Hr35TextBox.Name = "Emp_OT_Hr35TextBox"
        Me.Emp_OT_Hr35TextBox.Size = New System.Drawing.Size(133, 20)
        Me.Emp_OT_Hr35TextBox.TabIndex = 95
        Me.Emp_OT_Hr35TextBox.Text = "0"
        Me.Emp_OT_Hr35TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Emp_OT_Hr30TextBox
        '
        Me.Emp_OT_Hr30TextBox.Location = New System.Drawing.Point(110, 119)
        Me.Emp_OT_Hr30TextBox.Name = "Emp_OT_Hr30TextBox"
        Me.Emp_OT_Hr30TextBox.Size = New System.Drawing.Size(133, 20)
        Me.Emp_OT_Hr30TextBox.TabIndex = 94
        Me.Emp_OT_Hr30TextBox.Text = "0"
        Me.Emp_OT_Hr30TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Emp_OT_Hr25TextBox
        '
        Me.Emp_OT_Hr25TextBox.Location = New System.Drawing.Point(110, 93)
        Me.Emp_OT_Hr25TextBox.Name = "Emp_OT_Hr25TextBox"
        Me.Emp_OT_Hr25TextBox.Size = New System.Drawing.Size(133, 20)
        Me.Emp_OT_Hr25TextBox.TabIndex = 93
        Me.Emp_OT_Hr25TextBox.Text = "0"
        Me.Emp_OT_Hr25TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Emp_OT_Hr20TextBox
        '
        Me.Emp_OT_Hr20TextBox.Location = New System.Drawing.Point(110, 67)
        Me.Emp_OT_Hr20TextBox.Name = "Emp_OT_Hr20TextBox"
        Me.Emp_OT_Hr20TextBox.Size = New System.Drawing.Size(133, 20)
        Me.Emp_OT_Hr20TextBox.TabIndex = 92
        Me.Emp_OT_Hr20TextBox.Text = "0"
        Me.Emp_OT_Hr20TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Emp_OT_Hr15TextBox
        '
        Me.Emp_OT_Hr15TextBox.Location = New System.Drawing.Point(110, 41)
        Me.Emp_OT_Hr15TextBox.Name = "Emp_OT_Hr15TextBox"
        Me.Emp_OT_Hr15TextBox.Size = New System.Drawing.Size(133, 20)
        Me.Emp_OT_Hr15TextBox.TabIndex = 91
        Me.Emp_OT_Hr15TextBox.Text = "0"
        Me.Emp_OT_Hr15TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Emp_OT_Hr10TextBox
        '
        Me.Emp_OT_Hr10TextBox.Location = New System.Drawing.Point(110, 15)
        Me.Emp_OT_Hr10TextBox.Name = "Emp_OT_Hr10TextBox"
        Me.Emp_OT_Hr10TextBox.Size = New System.Drawing.Size(133, 20)
        Me.Emp_OT_Hr10TextBox.TabIndex = 74
        Me.Emp_OT_Hr10TextBox.Text = "0"
        Me.Emp_OT_Hr10TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(245, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 90
        Me.Label6.Text = "**"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Red
        Me.Label18.Location = New System.Drawing.Point(276, 390)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(239, 13)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = " กรุณากรอกข้อมูลให้ครบในช่องที่มีเครื่องหมาย   **"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.DTP_DateEnd)
        Me.GroupBox2.Controls.Add(Me.DTP_DateBegin)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Emp_LE_ValueLabel)
        Me.GroupBox2.Controls.Add(Me.Emp_LE_ValueTextBox)
        Me.GroupBox2.Controls.Add(Me.Emp_LE_TypeLabel)
        Me.GroupBox2.Controls.Add(Me.Emp_LE_TypeComboBox)
        Me.GroupBox2.Controls.Add(Me.Emp_AbsentDecLabel)
        Me.GroupBox2.Controls.Add(Me.Emp_AbsentDecTextBox)
        Me.GroupBox2.Controls.Add(Me.Emp_SalaryTextBox)
        Me.GroupBox2.Controls.Add(Me.Emp_SalaryLabel)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(280, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(264, 177)
        Me.GroupBox2.TabIndex = 85
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ข้อมูลรายได้"
        '
        'DTP_DateEnd
        '
        Me.DTP_DateEnd.Location = New System.Drawing.Point(110, 39)
        Me.DTP_DateEnd.Name = "DTP_DateEnd"
        Me.DTP_DateEnd.Size = New System.Drawing.Size(133, 20)
        Me.DTP_DateEnd.TabIndex = 101
        '
        'DTP_DateBegin
        '
        Me.DTP_DateBegin.Location = New System.Drawing.Point(110, 13)
        Me.DTP_DateBegin.Name = "DTP_DateBegin"
        Me.DTP_DateBegin.Size = New System.Drawing.Size(133, 20)
        Me.DTP_DateBegin.TabIndex = 100
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(245, 43)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(15, 13)
        Me.Label26.TabIndex = 99
        Me.Label26.Text = "**"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(245, 17)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 13)
        Me.Label16.TabIndex = 96
        Me.Label16.Text = "**"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(245, 147)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 13)
        Me.Label9.TabIndex = 93
        Me.Label9.Text = "**"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(245, 121)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 13)
        Me.Label8.TabIndex = 92
        Me.Label8.Text = "**"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(245, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 13)
        Me.Label5.TabIndex = 89
        Me.Label5.Text = "**"
        '
        'Emp_LE_ValueTextBox
        '
        Me.Emp_LE_ValueTextBox.Location = New System.Drawing.Point(110, 118)
        Me.Emp_LE_ValueTextBox.Name = "Emp_LE_ValueTextBox"
        Me.Emp_LE_ValueTextBox.Size = New System.Drawing.Size(132, 20)
        Me.Emp_LE_ValueTextBox.TabIndex = 78
        Me.Emp_LE_ValueTextBox.Text = "0"
        Me.Emp_LE_ValueTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Emp_LE_TypeComboBox
        '
        Me.Emp_LE_TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Emp_LE_TypeComboBox.FormattingEnabled = True
        Me.Emp_LE_TypeComboBox.Items.AddRange(New Object() {"", "คิดเป็นครั้ง", "คิดเป็นนาที", "คิดตามรายได้"})
        Me.Emp_LE_TypeComboBox.Location = New System.Drawing.Point(110, 92)
        Me.Emp_LE_TypeComboBox.Name = "Emp_LE_TypeComboBox"
        Me.Emp_LE_TypeComboBox.Size = New System.Drawing.Size(132, 21)
        Me.Emp_LE_TypeComboBox.TabIndex = 77
        '
        'Emp_AbsentDecTextBox
        '
        Me.Emp_AbsentDecTextBox.Location = New System.Drawing.Point(110, 144)
        Me.Emp_AbsentDecTextBox.Name = "Emp_AbsentDecTextBox"
        Me.Emp_AbsentDecTextBox.Size = New System.Drawing.Size(132, 20)
        Me.Emp_AbsentDecTextBox.TabIndex = 76
        Me.Emp_AbsentDecTextBox.Text = "1"
        Me.Emp_AbsentDecTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Emp_SalaryTextBox
        '
        Me.Emp_SalaryTextBox.Location = New System.Drawing.Point(110, 66)
        Me.Emp_SalaryTextBox.Name = "Emp_SalaryTextBox"
        Me.Emp_SalaryTextBox.Size = New System.Drawing.Size(132, 20)
        Me.Emp_SalaryTextBox.TabIndex = 72
        Me.Emp_SalaryTextBox.Text = "0"
        Me.Emp_SalaryTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(245, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 91
        Me.Label7.Text = "**"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Emp_Cal_SelectLabel)
        Me.GroupBox19.Controls.Add(Me.Emp_Hr_DivLabel)
        Me.GroupBox19.Controls.Add(Me.Emp_Hr_DivCheckBox)
        Me.GroupBox19.Controls.Add(Me.Emp_Sos_BaseLabel)
        Me.GroupBox19.Controls.Add(Me.Label36)
        Me.GroupBox19.Controls.Add(Me.Emp_Cal_SelectCheckBox)
        Me.GroupBox19.Controls.Add(Me.Emp_cal_sosCheckBox)
        Me.GroupBox19.Controls.Add(Me.Emp_Sos_BaseCheckBox)
        Me.GroupBox19.Location = New System.Drawing.Point(550, 6)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(228, 98)
        Me.GroupBox19.TabIndex = 88
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "กำหนดเงื่อนไข"
        '
        'Emp_Hr_DivCheckBox
        '
        Me.Emp_Hr_DivCheckBox.Location = New System.Drawing.Point(25, 74)
        Me.Emp_Hr_DivCheckBox.Name = "Emp_Hr_DivCheckBox"
        Me.Emp_Hr_DivCheckBox.Size = New System.Drawing.Size(16, 24)
        Me.Emp_Hr_DivCheckBox.TabIndex = 87
        '
        'Emp_Cal_SelectCheckBox
        '
        Me.Emp_Cal_SelectCheckBox.Location = New System.Drawing.Point(25, 16)
        Me.Emp_Cal_SelectCheckBox.Name = "Emp_Cal_SelectCheckBox"
        Me.Emp_Cal_SelectCheckBox.Size = New System.Drawing.Size(20, 24)
        Me.Emp_Cal_SelectCheckBox.TabIndex = 75
        '
        'Emp_cal_sosCheckBox
        '
        Me.Emp_cal_sosCheckBox.Location = New System.Drawing.Point(25, 36)
        Me.Emp_cal_sosCheckBox.Name = "Emp_cal_sosCheckBox"
        Me.Emp_cal_sosCheckBox.Size = New System.Drawing.Size(20, 24)
        Me.Emp_cal_sosCheckBox.TabIndex = 71
        '
        'Emp_Sos_BaseCheckBox
        '
        Me.Emp_Sos_BaseCheckBox.Location = New System.Drawing.Point(25, 55)
        Me.Emp_Sos_BaseCheckBox.Name = "Emp_Sos_BaseCheckBox"
        Me.Emp_Sos_BaseCheckBox.Size = New System.Drawing.Size(20, 24)
        Me.Emp_Sos_BaseCheckBox.TabIndex = 76
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button_Undo)
        Me.TabPage1.Controls.Add(Me.DataGridView_FixValue)
        Me.TabPage1.Controls.Add(Me.SaveSpecialFix)
        Me.TabPage1.Controls.Add(Me.DeleteSpecialFix)
        Me.TabPage1.Controls.Add(Me.EditSpecialFix)
        Me.TabPage1.Controls.Add(Me.AddSpecialFix)
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(808, 412)
        Me.TabPage1.TabIndex = 8
        Me.TabPage1.Text = "รายได้อื่นๆ คงที่"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button_Undo
        '
        Me.Button_Undo.Image = My.Resources.Resources.Re_Back32
        Me.Button_Undo.Location = New System.Drawing.Point(611, 202)
        Me.Button_Undo.Name = "Button_Undo"
        Me.Button_Undo.Size = New System.Drawing.Size(129, 39)
        Me.Button_Undo.TabIndex = 8
        Me.Button_Undo.Text = "ยกเลิก"
        Me.Button_Undo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Undo.UseVisualStyleBackColor = True
        '
        'DataGridView_FixValue
        '
        Me.DataGridView_FixValue.AllowUserToAddRows = False
        Me.DataGridView_FixValue.AllowUserToDeleteRows = False
        Me.DataGridView_FixValue.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_FixValue.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_FixValue.ColumnHeadersHeight = 25
        Me.DataGridView_FixValue.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_FixValue.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView_FixValue.Dock = System.Windows.Forms.DockStyle.Left
        Me.DataGridView_FixValue.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView_FixValue.Name = "DataGridView_FixValue"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_FixValue.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView_FixValue.RowHeadersWidth = 10
        Me.DataGridView_FixValue.Size = New System.Drawing.Size(575, 406)
        Me.DataGridView_FixValue.TabIndex = 7
        '
        'Column1
        '
        Me.Column1.HeaderText = "รหัส"
        Me.Column1.Name = "Column1"
        Me.Column1.Visible = False
        '
        'Column2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column2.HeaderText = "รายการ"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 200
        '
        'Column3
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column3.HeaderText = "จำนวนเงิน"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "รูปแบบ"
        Me.Column4.Items.AddRange(New Object() {"รายได้", "รายหัก"})
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.HeaderText = "ประกันสังคม"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 80
        '
        'Column6
        '
        Me.Column6.HeaderText = "เลือกใช้"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 60
        '
        'SaveSpecialFix
        '
        Me.SaveSpecialFix.Image = My.Resources.Resources.SaveData32
        Me.SaveSpecialFix.Location = New System.Drawing.Point(611, 157)
        Me.SaveSpecialFix.Name = "SaveSpecialFix"
        Me.SaveSpecialFix.Size = New System.Drawing.Size(129, 39)
        Me.SaveSpecialFix.TabIndex = 6
        Me.SaveSpecialFix.Text = "บันทึกรายการ"
        Me.SaveSpecialFix.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.SaveSpecialFix.UseVisualStyleBackColor = True
        '
        'DeleteSpecialFix
        '
        Me.DeleteSpecialFix.Image = My.Resources.Resources.Delete32
        Me.DeleteSpecialFix.Location = New System.Drawing.Point(611, 112)
        Me.DeleteSpecialFix.Name = "DeleteSpecialFix"
        Me.DeleteSpecialFix.Size = New System.Drawing.Size(129, 39)
        Me.DeleteSpecialFix.TabIndex = 5
        Me.DeleteSpecialFix.Text = "ลบรายการ"
        Me.DeleteSpecialFix.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.DeleteSpecialFix.UseVisualStyleBackColor = True
        '
        'EditSpecialFix
        '
        Me.EditSpecialFix.Image = My.Resources.Resources.Edit1
        Me.EditSpecialFix.Location = New System.Drawing.Point(611, 67)
        Me.EditSpecialFix.Name = "EditSpecialFix"
        Me.EditSpecialFix.Size = New System.Drawing.Size(129, 39)
        Me.EditSpecialFix.TabIndex = 4
        Me.EditSpecialFix.Text = "แก้ไขรายการ"
        Me.EditSpecialFix.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.EditSpecialFix.UseVisualStyleBackColor = True
        '
        'AddSpecialFix
        '
        Me.AddSpecialFix.Image = My.Resources.Resources.AddNew32
        Me.AddSpecialFix.Location = New System.Drawing.Point(611, 22)
        Me.AddSpecialFix.Name = "AddSpecialFix"
        Me.AddSpecialFix.Size = New System.Drawing.Size(129, 39)
        Me.AddSpecialFix.TabIndex = 1
        Me.AddSpecialFix.Text = "เพิ่มรายการ"
        Me.AddSpecialFix.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.AddSpecialFix.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox10)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(808, 412)
        Me.TabPage2.TabIndex = 9
        Me.TabPage2.Text = "ข้อมูลในเครื่องบันทึก"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtRFID)
        Me.GroupBox10.Controls.Add(Me.btnModifyCard)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(294, 290)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(134, 115)
        Me.GroupBox10.TabIndex = 31
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Card RFID"
        '
        'txtRFID
        '
        Me.txtRFID.Location = New System.Drawing.Point(8, 29)
        Me.txtRFID.Name = "txtRFID"
        Me.txtRFID.Size = New System.Drawing.Size(120, 20)
        Me.txtRFID.TabIndex = 6
        Me.txtRFID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnModifyCard
        '
        Me.btnModifyCard.Location = New System.Drawing.Point(6, 69)
        Me.btnModifyCard.Name = "btnModifyCard"
        Me.btnModifyCard.Size = New System.Drawing.Size(123, 32)
        Me.btnModifyCard.TabIndex = 5
        Me.btnModifyCard.Text = "Modify Card"
        Me.btnModifyCard.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cbbPriv)
        Me.GroupBox8.Controls.Add(Me.btnModifyPrivilege)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(294, 152)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(134, 115)
        Me.GroupBox8.TabIndex = 30
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Privilege"
        '
        'cbbPriv
        '
        Me.cbbPriv.FormattingEnabled = True
        Me.cbbPriv.Location = New System.Drawing.Point(6, 29)
        Me.cbbPriv.Name = "cbbPriv"
        Me.cbbPriv.Size = New System.Drawing.Size(123, 21)
        Me.cbbPriv.TabIndex = 31
        '
        'btnModifyPrivilege
        '
        Me.btnModifyPrivilege.Location = New System.Drawing.Point(6, 66)
        Me.btnModifyPrivilege.Name = "btnModifyPrivilege"
        Me.btnModifyPrivilege.Size = New System.Drawing.Size(123, 32)
        Me.btnModifyPrivilege.TabIndex = 5
        Me.btnModifyPrivilege.Text = "Modify Privilege"
        Me.btnModifyPrivilege.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.ComboCam)
        Me.GroupBox9.Controls.Add(Me.btnSaveCapture)
        Me.GroupBox9.Controls.Add(Me.Button3)
        Me.GroupBox9.Controls.Add(Me.PictureBoxCapture)
        Me.GroupBox9.Controls.Add(Me.Button2)
        Me.GroupBox9.Controls.Add(Me.Button1)
        Me.GroupBox9.Controls.Add(Me.pictureBoxCam)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(445, 10)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(355, 257)
        Me.GroupBox9.TabIndex = 29
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Capture"
        '
        'ComboCam
        '
        Me.ComboCam.FormattingEnabled = True
        Me.ComboCam.Location = New System.Drawing.Point(7, 181)
        Me.ComboCam.Name = "ComboCam"
        Me.ComboCam.Size = New System.Drawing.Size(160, 21)
        Me.ComboCam.TabIndex = 9
        '
        'btnSaveCapture
        '
        Me.btnSaveCapture.Location = New System.Drawing.Point(273, 181)
        Me.btnSaveCapture.Name = "btnSaveCapture"
        Me.btnSaveCapture.Size = New System.Drawing.Size(75, 50)
        Me.btnSaveCapture.TabIndex = 8
        Me.btnSaveCapture.Text = "Save"
        Me.btnSaveCapture.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(188, 181)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 50)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "Capture"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'PictureBoxCapture
        '
        Me.PictureBoxCapture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBoxCapture.Location = New System.Drawing.Point(188, 19)
        Me.PictureBoxCapture.Name = "PictureBoxCapture"
        Me.PictureBoxCapture.Size = New System.Drawing.Size(160, 120)
        Me.PictureBoxCapture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxCapture.TabIndex = 6
        Me.PictureBoxCapture.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(92, 208)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Stop CAM"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(7, 208)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Open CAM"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'pictureBoxCam
        '
        Me.pictureBoxCam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictureBoxCam.Location = New System.Drawing.Point(7, 19)
        Me.pictureBoxCam.Name = "pictureBoxCam"
        Me.pictureBoxCam.Size = New System.Drawing.Size(160, 120)
        Me.pictureBoxCam.TabIndex = 3
        Me.pictureBoxCam.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.btnModifyPassword)
        Me.GroupBox7.Controls.Add(Me.txtPassword)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(294, 10)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(134, 115)
        Me.GroupBox7.TabIndex = 27
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Password Info"
        '
        'btnModifyPassword
        '
        Me.btnModifyPassword.Location = New System.Drawing.Point(5, 68)
        Me.btnModifyPassword.Name = "btnModifyPassword"
        Me.btnModifyPassword.Size = New System.Drawing.Size(123, 32)
        Me.btnModifyPassword.TabIndex = 4
        Me.btnModifyPassword.Text = "Modify Password"
        Me.btnModifyPassword.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(6, 33)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(120, 20)
        Me.txtPassword.TabIndex = 2
        Me.txtPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cbDelMC)
        Me.GroupBox5.Controls.Add(Me.btnOnEnrollDel)
        Me.GroupBox5.Controls.Add(Me.cbDelDB)
        Me.GroupBox5.Controls.Add(Me.btnOnEnrollAdd)
        Me.GroupBox5.Controls.Add(Me.dgvOnlineFp)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(6, 10)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(272, 396)
        Me.GroupBox5.TabIndex = 26
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Fingerprint Info"
        '
        'cbDelMC
        '
        Me.cbDelMC.AutoSize = True
        Me.cbDelMC.Location = New System.Drawing.Point(145, 378)
        Me.cbDelMC.Name = "cbDelMC"
        Me.cbDelMC.Size = New System.Drawing.Size(85, 17)
        Me.cbDelMC.TabIndex = 36
        Me.cbDelMC.Text = "Delete MC"
        Me.cbDelMC.UseVisualStyleBackColor = True
        '
        'btnOnEnrollDel
        '
        Me.btnOnEnrollDel.Location = New System.Drawing.Point(6, 349)
        Me.btnOnEnrollDel.Name = "btnOnEnrollDel"
        Me.btnOnEnrollDel.Size = New System.Drawing.Size(260, 26)
        Me.btnOnEnrollDel.TabIndex = 34
        Me.btnOnEnrollDel.Text = "Delete"
        Me.btnOnEnrollDel.UseVisualStyleBackColor = True
        '
        'cbDelDB
        '
        Me.cbDelDB.AutoSize = True
        Me.cbDelDB.Location = New System.Drawing.Point(55, 378)
        Me.cbDelDB.Name = "cbDelDB"
        Me.cbDelDB.Size = New System.Drawing.Size(84, 17)
        Me.cbDelDB.TabIndex = 35
        Me.cbDelDB.Text = "Delete DB"
        Me.cbDelDB.UseVisualStyleBackColor = True
        '
        'btnOnEnrollAdd
        '
        Me.btnOnEnrollAdd.Location = New System.Drawing.Point(6, 321)
        Me.btnOnEnrollAdd.Name = "btnOnEnrollAdd"
        Me.btnOnEnrollAdd.Size = New System.Drawing.Size(260, 24)
        Me.btnOnEnrollAdd.TabIndex = 33
        Me.btnOnEnrollAdd.Text = "Add/Edit"
        Me.btnOnEnrollAdd.UseVisualStyleBackColor = True
        '
        'dgvOnlineFp
        '
        Me.dgvOnlineFp.AllowUserToAddRows = False
        Me.dgvOnlineFp.AllowUserToDeleteRows = False
        Me.dgvOnlineFp.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOnlineFp.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvOnlineFp.ColumnHeadersHeight = 30
        Me.dgvOnlineFp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FpFlag, Me.FpDetail, Me.FpTempID})
        Me.dgvOnlineFp.Location = New System.Drawing.Point(6, 15)
        Me.dgvOnlineFp.Name = "dgvOnlineFp"
        Me.dgvOnlineFp.ReadOnly = True
        Me.dgvOnlineFp.RowHeadersWidth = 5
        Me.dgvOnlineFp.RowTemplate.Height = 25
        Me.dgvOnlineFp.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOnlineFp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOnlineFp.Size = New System.Drawing.Size(260, 300)
        Me.dgvOnlineFp.TabIndex = 32
        '
        'FpFlag
        '
        Me.FpFlag.HeaderText = "นิ้วมือ"
        Me.FpFlag.Name = "FpFlag"
        Me.FpFlag.ReadOnly = True
        Me.FpFlag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FpFlag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.FpFlag.Width = 50
        '
        'FpDetail
        '
        Me.FpDetail.HeaderText = "คำอธิบาย"
        Me.FpDetail.Name = "FpDetail"
        Me.FpDetail.ReadOnly = True
        Me.FpDetail.Width = 200
        '
        'FpTempID
        '
        Me.FpTempID.HeaderText = "FpTempID"
        Me.FpTempID.Name = "FpTempID"
        Me.FpTempID.ReadOnly = True
        Me.FpTempID.Visible = False
        '
        'OFD02
        '
        Me.OFD02.FileName = "OFD02"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(53, 33)
        Me.BindingNavigatorDeleteItem.Text = "ลบข้อมูล"
        Me.BindingNavigatorDeleteItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(57, 33)
        Me.BindingNavigatorAddNewItem.Text = "เพิ่มข้อมูล"
        Me.BindingNavigatorAddNewItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ALL_EmployeeBindingNavigatorSaveItem
        '
        Me.ALL_EmployeeBindingNavigatorSaveItem.Image = CType(resources.GetObject("ALL_EmployeeBindingNavigatorSaveItem.Image"), System.Drawing.Image)
        Me.ALL_EmployeeBindingNavigatorSaveItem.Name = "ALL_EmployeeBindingNavigatorSaveItem"
        Me.ALL_EmployeeBindingNavigatorSaveItem.Size = New System.Drawing.Size(68, 33)
        Me.ALL_EmployeeBindingNavigatorSaveItem.Text = "บันทึกข้อมูล"
        Me.ALL_EmployeeBindingNavigatorSaveItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CMS_Pic
        '
        Me.CMS_Pic.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_SelectPic, Me.TSMI_DelPic})
        Me.CMS_Pic.Name = "CMS_Pic"
        Me.CMS_Pic.Size = New System.Drawing.Size(133, 48)
        '
        'TSMI_SelectPic
        '
        Me.TSMI_SelectPic.Name = "TSMI_SelectPic"
        Me.TSMI_SelectPic.Size = New System.Drawing.Size(132, 22)
        Me.TSMI_SelectPic.Text = "เลือกรูปภาพ"
        '
        'TSMI_DelPic
        '
        Me.TSMI_DelPic.Name = "TSMI_DelPic"
        Me.TSMI_DelPic.Size = New System.Drawing.Size(132, 22)
        Me.TSMI_DelPic.Text = "ลบรูปภาพ"
        '
        'DialogBoxEmployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(816, 472)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogBoxEmployee"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBoxMc.ResumeLayout(False)
        Me.GroupBoxMc.PerformLayout()
        Me.GroupBoxAtt.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.Emp_blobPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DataGridView_FixValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        CType(Me.PictureBoxCapture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBoxCam, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.dgvOnlineFp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_Pic.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
