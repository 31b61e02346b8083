Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.TSMainMenu = New System.Windows.Forms.ToolStrip
        Me.BtnMain_Connection = New System.Windows.Forms.ToolStripButton
        Me.MainSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.BtnMain_Employee = New System.Windows.Forms.ToolStripButton
        Me.MainSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.BtnMain_TimeStamp = New System.Windows.Forms.ToolStripButton
        Me.MainSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.BtnMain_TimeShift = New System.Windows.Forms.ToolStripButton
        Me.MainSep4 = New System.Windows.Forms.ToolStripSeparator
        Me.BtnMain_CalSalary = New System.Windows.Forms.ToolStripButton
        Me.MainSep5 = New System.Windows.Forms.ToolStripSeparator
        Me.BtnMain_ReportPayroll = New System.Windows.Forms.ToolStripButton
        Me.MainSep6 = New System.Windows.Forms.ToolStripSeparator
        Me.BtnMain_LogOut = New System.Windows.Forms.ToolStripButton
        Me.MainSep7 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.Label_AdminName = New System.Windows.Forms.ToolStripStatusLabel
        Me.MS_Menu = New System.Windows.Forms.MenuStrip
        Me.MainMenu_Config = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu1_SetDatabase = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu1_Admin = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu1_Backup = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu1_Config = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu_Hr = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu3_Company = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu3_Dept = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu3_Employee = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu3_Holiday = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu3_Leave = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu_Connnect = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu2_DeviceConnect = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu2_SetDevice = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu2_DeviceInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu2_UserInfo = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu2_UserTimezone = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu2_ReadAttlog = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu_TimeShift = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu4_TimeTable = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu4_DayTable = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu4_Schedule = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu4_WorkTable = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu4_TimeStamp = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu4_CalTime = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu_Payroll = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu5_Payid = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu5_IncOther = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu5_CalSalary = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu5_ResultSal = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu5_ReportSal = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu_info = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu6_ProgRec = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_Update = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu_Windows = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu7_Horizontal = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu7_Vertical = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu7_Cascade = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu7_Icons = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu7_Clear = New System.Windows.Forms.ToolStripMenuItem
        Me.PanelSideBar = New System.Windows.Forms.Panel
        Me.PanelExpand1 = New System.Windows.Forms.Panel
        Me.BtnSideBar3 = New System.Windows.Forms.Button
        Me.BtnSideBar1 = New System.Windows.Forms.Button
        Me.BtnSideBar4 = New System.Windows.Forms.Button
        Me.PanelTopExpand1 = New System.Windows.Forms.Panel
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.SideBarHeader1 = New System.Windows.Forms.ToolStripLabel
        Me.btnCollapse1 = New System.Windows.Forms.ToolStripButton
        Me.PanelExpand4 = New System.Windows.Forms.Panel
        Me.BtnSideBar21 = New System.Windows.Forms.Button
        Me.BtnSideBar18 = New System.Windows.Forms.Button
        Me.BtnSideBar19 = New System.Windows.Forms.Button
        Me.BtnSideBar17 = New System.Windows.Forms.Button
        Me.BtnSideBar16 = New System.Windows.Forms.Button
        Me.PanelTopExpand4 = New System.Windows.Forms.Panel
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.SideBarHeader4 = New System.Windows.Forms.ToolStripLabel
        Me.btnCollapse4 = New System.Windows.Forms.ToolStripButton
        Me.PanelExpand2 = New System.Windows.Forms.Panel
        Me.BtnSideBar8 = New System.Windows.Forms.Button
        Me.BtnSideBar9 = New System.Windows.Forms.Button
        Me.BtnSideBar7 = New System.Windows.Forms.Button
        Me.PanelTopExpand2 = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.SideBarHeader2 = New System.Windows.Forms.ToolStripLabel
        Me.btnCollapse2 = New System.Windows.Forms.ToolStripButton
        Me.PanelExpand3 = New System.Windows.Forms.Panel
        Me.BtnSideBar20 = New System.Windows.Forms.Button
        Me.BtnSideBar10 = New System.Windows.Forms.Button
        Me.PanelTopExpand3 = New System.Windows.Forms.Panel
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.SideBarHeader3 = New System.Windows.Forms.ToolStripLabel
        Me.btnCollapse3 = New System.Windows.Forms.ToolStripButton
        Me.PanelExpand5 = New System.Windows.Forms.Panel
        Me.BtnSideBar2 = New System.Windows.Forms.Button
        Me.BtnSideBar6 = New System.Windows.Forms.Button
        Me.BtnSideBar5 = New System.Windows.Forms.Button
        Me.PanelTopExpand5 = New System.Windows.Forms.Panel
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.SideBarHeader5 = New System.Windows.Forms.ToolStripLabel
        Me.btnCollapse5 = New System.Windows.Forms.ToolStripButton
        Me.PanelSideHide = New System.Windows.Forms.Panel
        Me.ToolStripSideBar = New System.Windows.Forms.ToolStrip
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SB100PC = New AxSB100PCLib.AxSB100PC
        Me.CZKEM1 = New Axzkemkeeper.AxCZKEM
        Me.AxFKAttend1 = New AxFKAttendLib.AxFKAttend
        Me.bgWTimer = New System.ComponentModel.BackgroundWorker
        Me.TSMainMenu.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MS_Menu.SuspendLayout()
        Me.PanelSideBar.SuspendLayout()
        Me.PanelExpand1.SuspendLayout()
        Me.PanelTopExpand1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.PanelExpand4.SuspendLayout()
        Me.PanelTopExpand4.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.PanelExpand2.SuspendLayout()
        Me.PanelTopExpand2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelExpand3.SuspendLayout()
        Me.PanelTopExpand3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.PanelExpand5.SuspendLayout()
        Me.PanelTopExpand5.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.PanelSideHide.SuspendLayout()
        CType(Me.SB100PC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CZKEM1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFKAttend1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TSMainMenu
        '
        Me.TSMainMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TSMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnMain_Connection, Me.MainSep1, Me.BtnMain_Employee, Me.MainSep2, Me.BtnMain_TimeStamp, Me.MainSep3, Me.BtnMain_TimeShift, Me.MainSep4, Me.BtnMain_CalSalary, Me.MainSep5, Me.BtnMain_ReportPayroll, Me.MainSep6, Me.BtnMain_LogOut, Me.MainSep7})
        Me.TSMainMenu.Location = New System.Drawing.Point(0, 24)
        Me.TSMainMenu.Name = "TSMainMenu"
        Me.TSMainMenu.Size = New System.Drawing.Size(1024, 63)
        Me.TSMainMenu.TabIndex = 0
        Me.TSMainMenu.Text = "ToolStrip1"
        '
        'BtnMain_Connection
        '
        Me.BtnMain_Connection.AutoSize = False
        Me.BtnMain_Connection.Font = New System.Drawing.Font("CordiaUPC", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnMain_Connection.ForeColor = System.Drawing.Color.Blue
        Me.BtnMain_Connection.Image = My.Resources.Resources.Globe
        Me.BtnMain_Connection.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnMain_Connection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnMain_Connection.Name = "BtnMain_Connection"
        Me.BtnMain_Connection.Size = New System.Drawing.Size(105, 60)
        Me.BtnMain_Connection.Text = "Connection"
        Me.BtnMain_Connection.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'MainSep1
        '
        Me.MainSep1.Name = "MainSep1"
        Me.MainSep1.Size = New System.Drawing.Size(6, 63)
        '
        'BtnMain_Employee
        '
        Me.BtnMain_Employee.AutoSize = False
        Me.BtnMain_Employee.Font = New System.Drawing.Font("CordiaUPC", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnMain_Employee.ForeColor = System.Drawing.Color.Blue
        Me.BtnMain_Employee.Image = My.Resources.Resources.mini_user
        Me.BtnMain_Employee.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnMain_Employee.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnMain_Employee.Name = "BtnMain_Employee"
        Me.BtnMain_Employee.Size = New System.Drawing.Size(105, 60)
        Me.BtnMain_Employee.Text = "Employee"
        Me.BtnMain_Employee.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnMain_Employee.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.BtnMain_Employee.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'MainSep2
        '
        Me.MainSep2.Name = "MainSep2"
        Me.MainSep2.Size = New System.Drawing.Size(6, 63)
        '
        'BtnMain_TimeStamp
        '
        Me.BtnMain_TimeStamp.AutoSize = False
        Me.BtnMain_TimeStamp.Font = New System.Drawing.Font("CordiaUPC", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnMain_TimeStamp.ForeColor = System.Drawing.Color.Blue
        Me.BtnMain_TimeStamp.Image = My.Resources.Resources.log1
        Me.BtnMain_TimeStamp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnMain_TimeStamp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnMain_TimeStamp.Name = "BtnMain_TimeStamp"
        Me.BtnMain_TimeStamp.Size = New System.Drawing.Size(105, 60)
        Me.BtnMain_TimeStamp.Text = "Time Log"
        Me.BtnMain_TimeStamp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'MainSep3
        '
        Me.MainSep3.Name = "MainSep3"
        Me.MainSep3.Size = New System.Drawing.Size(6, 63)
        '
        'BtnMain_TimeShift
        '
        Me.BtnMain_TimeShift.AutoSize = False
        Me.BtnMain_TimeShift.Font = New System.Drawing.Font("CordiaUPC", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnMain_TimeShift.ForeColor = System.Drawing.Color.Blue
        Me.BtnMain_TimeShift.Image = My.Resources.Resources.AlarmClock32
        Me.BtnMain_TimeShift.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnMain_TimeShift.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnMain_TimeShift.Name = "BtnMain_TimeShift"
        Me.BtnMain_TimeShift.Size = New System.Drawing.Size(105, 60)
        Me.BtnMain_TimeShift.Text = "Calculate Time"
        Me.BtnMain_TimeShift.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'MainSep4
        '
        Me.MainSep4.Name = "MainSep4"
        Me.MainSep4.Size = New System.Drawing.Size(6, 63)
        '
        'BtnMain_CalSalary
        '
        Me.BtnMain_CalSalary.AutoSize = False
        Me.BtnMain_CalSalary.Font = New System.Drawing.Font("CordiaUPC", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnMain_CalSalary.ForeColor = System.Drawing.Color.Blue
        Me.BtnMain_CalSalary.Image = My.Resources.Resources.dollar
        Me.BtnMain_CalSalary.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnMain_CalSalary.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnMain_CalSalary.Name = "BtnMain_CalSalary"
        Me.BtnMain_CalSalary.Size = New System.Drawing.Size(105, 60)
        Me.BtnMain_CalSalary.Text = "Calculate Salary"
        Me.BtnMain_CalSalary.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'MainSep5
        '
        Me.MainSep5.Name = "MainSep5"
        Me.MainSep5.Size = New System.Drawing.Size(6, 63)
        '
        'BtnMain_ReportPayroll
        '
        Me.BtnMain_ReportPayroll.AutoSize = False
        Me.BtnMain_ReportPayroll.Font = New System.Drawing.Font("CordiaUPC", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnMain_ReportPayroll.ForeColor = System.Drawing.Color.Blue
        Me.BtnMain_ReportPayroll.Image = My.Resources.Resources.Schedule
        Me.BtnMain_ReportPayroll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnMain_ReportPayroll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnMain_ReportPayroll.Name = "BtnMain_ReportPayroll"
        Me.BtnMain_ReportPayroll.Size = New System.Drawing.Size(105, 60)
        Me.BtnMain_ReportPayroll.Text = "Salary Report"
        Me.BtnMain_ReportPayroll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'MainSep6
        '
        Me.MainSep6.Name = "MainSep6"
        Me.MainSep6.Size = New System.Drawing.Size(6, 63)
        '
        'BtnMain_LogOut
        '
        Me.BtnMain_LogOut.AutoSize = False
        Me.BtnMain_LogOut.Font = New System.Drawing.Font("CordiaUPC", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnMain_LogOut.ForeColor = System.Drawing.Color.Blue
        Me.BtnMain_LogOut.Image = My.Resources.Resources.Logout32
        Me.BtnMain_LogOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BtnMain_LogOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BtnMain_LogOut.Name = "BtnMain_LogOut"
        Me.BtnMain_LogOut.Size = New System.Drawing.Size(105, 60)
        Me.BtnMain_LogOut.Text = "LogOff"
        Me.BtnMain_LogOut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'MainSep7
        '
        Me.MainSep7.Name = "MainSep7"
        Me.MainSep7.Size = New System.Drawing.Size(6, 63)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Label_AdminName})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 720)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusStrip1.Size = New System.Drawing.Size(1024, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Label_AdminName
        '
        Me.Label_AdminName.Name = "Label_AdminName"
        Me.Label_AdminName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label_AdminName.Size = New System.Drawing.Size(0, 17)
        '
        'MS_Menu
        '
        Me.MS_Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MainMenu_Config, Me.MainMenu_Hr, Me.MainMenu_Connnect, Me.MainMenu_TimeShift, Me.MainMenu_Payroll, Me.MainMenu_info, Me.MainMenu_Windows})
        Me.MS_Menu.Location = New System.Drawing.Point(0, 0)
        Me.MS_Menu.Name = "MS_Menu"
        Me.MS_Menu.Size = New System.Drawing.Size(1024, 24)
        Me.MS_Menu.TabIndex = 1
        Me.MS_Menu.Text = "MenuStrip1"
        '
        'MainMenu_Config
        '
        Me.MainMenu_Config.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu1_SetDatabase, Me.Menu1_Admin, Me.Menu1_Backup, Me.Menu1_Config})
        Me.MainMenu_Config.Image = My.Resources.Resources.Edit
        Me.MainMenu_Config.Name = "MainMenu_Config"
        Me.MainMenu_Config.Size = New System.Drawing.Size(69, 20)
        Me.MainMenu_Config.Text = "&Setting"
        '
        'Menu1_SetDatabase
        '
        Me.Menu1_SetDatabase.Name = "Menu1_SetDatabase"
        Me.Menu1_SetDatabase.Size = New System.Drawing.Size(157, 22)
        Me.Menu1_SetDatabase.Text = "Database Select"
        '
        'Menu1_Admin
        '
        Me.Menu1_Admin.Name = "Menu1_Admin"
        Me.Menu1_Admin.Size = New System.Drawing.Size(157, 22)
        Me.Menu1_Admin.Text = "Administrator"
        '
        'Menu1_Backup
        '
        Me.Menu1_Backup.Name = "Menu1_Backup"
        Me.Menu1_Backup.Size = New System.Drawing.Size(157, 22)
        Me.Menu1_Backup.Text = "Database Backup"
        '
        'Menu1_Config
        '
        Me.Menu1_Config.Name = "Menu1_Config"
        Me.Menu1_Config.Size = New System.Drawing.Size(157, 22)
        Me.Menu1_Config.Text = "Genaral Setting"
        '
        'MainMenu_Hr
        '
        Me.MainMenu_Hr.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu3_Company, Me.Menu3_Dept, Me.Menu3_Employee, Me.Menu3_Holiday, Me.Menu3_Leave})
        Me.MainMenu_Hr.Image = My.Resources.Resources.mini_user
        Me.MainMenu_Hr.Name = "MainMenu_Hr"
        Me.MainMenu_Hr.Size = New System.Drawing.Size(76, 20)
        Me.MainMenu_Hr.Text = "&Personal"
        '
        'Menu3_Company
        '
        Me.Menu3_Company.Name = "Menu3_Company"
        Me.Menu3_Company.Size = New System.Drawing.Size(131, 22)
        Me.Menu3_Company.Text = "Company"
        '
        'Menu3_Dept
        '
        Me.Menu3_Dept.Name = "Menu3_Dept"
        Me.Menu3_Dept.Size = New System.Drawing.Size(131, 22)
        Me.Menu3_Dept.Text = "Department"
        '
        'Menu3_Employee
        '
        Me.Menu3_Employee.Name = "Menu3_Employee"
        Me.Menu3_Employee.Size = New System.Drawing.Size(131, 22)
        Me.Menu3_Employee.Text = "Employee"
        '
        'Menu3_Holiday
        '
        Me.Menu3_Holiday.Name = "Menu3_Holiday"
        Me.Menu3_Holiday.Size = New System.Drawing.Size(131, 22)
        Me.Menu3_Holiday.Text = "Holiday"
        '
        'Menu3_Leave
        '
        Me.Menu3_Leave.Name = "Menu3_Leave"
        Me.Menu3_Leave.Size = New System.Drawing.Size(131, 22)
        Me.Menu3_Leave.Text = "Leave"
        '
        'MainMenu_Connnect
        '
        Me.MainMenu_Connnect.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu2_DeviceConnect, Me.Menu2_SetDevice, Me.Menu2_DeviceInfo, Me.Menu2_UserInfo, Me.Menu2_UserTimezone, Me.Menu2_ReadAttlog})
        Me.MainMenu_Connnect.Image = My.Resources.Resources.F30_32
        Me.MainMenu_Connnect.Name = "MainMenu_Connnect"
        Me.MainMenu_Connnect.Size = New System.Drawing.Size(67, 20)
        Me.MainMenu_Connnect.Text = "&Device"
        '
        'Menu2_DeviceConnect
        '
        Me.Menu2_DeviceConnect.Name = "Menu2_DeviceConnect"
        Me.Menu2_DeviceConnect.Size = New System.Drawing.Size(146, 22)
        Me.Menu2_DeviceConnect.Text = "Connection"
        '
        'Menu2_SetDevice
        '
        Me.Menu2_SetDevice.Name = "Menu2_SetDevice"
        Me.Menu2_SetDevice.Size = New System.Drawing.Size(146, 22)
        Me.Menu2_SetDevice.Text = "Device Setting"
        '
        'Menu2_DeviceInfo
        '
        Me.Menu2_DeviceInfo.Name = "Menu2_DeviceInfo"
        Me.Menu2_DeviceInfo.Size = New System.Drawing.Size(146, 22)
        Me.Menu2_DeviceInfo.Text = "Device Info"
        '
        'Menu2_UserInfo
        '
        Me.Menu2_UserInfo.Name = "Menu2_UserInfo"
        Me.Menu2_UserInfo.Size = New System.Drawing.Size(146, 22)
        Me.Menu2_UserInfo.Text = "User Info"
        '
        'Menu2_UserTimezone
        '
        Me.Menu2_UserTimezone.Name = "Menu2_UserTimezone"
        Me.Menu2_UserTimezone.Size = New System.Drawing.Size(146, 22)
        Me.Menu2_UserTimezone.Text = "User Timezone"
        '
        'Menu2_ReadAttlog
        '
        Me.Menu2_ReadAttlog.Name = "Menu2_ReadAttlog"
        Me.Menu2_ReadAttlog.Size = New System.Drawing.Size(146, 22)
        Me.Menu2_ReadAttlog.Text = "Download Time"
        '
        'MainMenu_TimeShift
        '
        Me.MainMenu_TimeShift.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu4_TimeTable, Me.Menu4_DayTable, Me.Menu4_Schedule, Me.Menu4_WorkTable, Me.Menu4_TimeStamp, Me.Menu4_CalTime})
        Me.MainMenu_TimeShift.Image = My.Resources.Resources.Time_bar
        Me.MainMenu_TimeShift.Name = "MainMenu_TimeShift"
        Me.MainMenu_TimeShift.Size = New System.Drawing.Size(98, 20)
        Me.MainMenu_TimeShift.Text = "&Time Manage"
        '
        'Menu4_TimeTable
        '
        Me.Menu4_TimeTable.Name = "Menu4_TimeTable"
        Me.Menu4_TimeTable.Size = New System.Drawing.Size(145, 22)
        Me.Menu4_TimeTable.Text = "Time Table"
        '
        'Menu4_DayTable
        '
        Me.Menu4_DayTable.Name = "Menu4_DayTable"
        Me.Menu4_DayTable.Size = New System.Drawing.Size(145, 22)
        Me.Menu4_DayTable.Text = "Day Table"
        '
        'Menu4_Schedule
        '
        Me.Menu4_Schedule.Name = "Menu4_Schedule"
        Me.Menu4_Schedule.Size = New System.Drawing.Size(145, 22)
        Me.Menu4_Schedule.Text = "Work Schedule"
        '
        'Menu4_WorkTable
        '
        Me.Menu4_WorkTable.Name = "Menu4_WorkTable"
        Me.Menu4_WorkTable.Size = New System.Drawing.Size(145, 22)
        Me.Menu4_WorkTable.Text = "Work Table"
        '
        'Menu4_TimeStamp
        '
        Me.Menu4_TimeStamp.Name = "Menu4_TimeStamp"
        Me.Menu4_TimeStamp.Size = New System.Drawing.Size(145, 22)
        Me.Menu4_TimeStamp.Text = "Time Log"
        '
        'Menu4_CalTime
        '
        Me.Menu4_CalTime.Name = "Menu4_CalTime"
        Me.Menu4_CalTime.Size = New System.Drawing.Size(145, 22)
        Me.Menu4_CalTime.Text = "Calculate Time"
        '
        'MainMenu_Payroll
        '
        Me.MainMenu_Payroll.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu5_Payid, Me.Menu5_IncOther, Me.Menu5_CalSalary, Me.Menu5_ResultSal, Me.Menu5_ReportSal})
        Me.MainMenu_Payroll.Image = My.Resources.Resources.dollar
        Me.MainMenu_Payroll.Name = "MainMenu_Payroll"
        Me.MainMenu_Payroll.Size = New System.Drawing.Size(106, 20)
        Me.MainMenu_Payroll.Text = "&Salary Manage"
        '
        'Menu5_Payid
        '
        Me.Menu5_Payid.Name = "Menu5_Payid"
        Me.Menu5_Payid.Size = New System.Drawing.Size(151, 22)
        Me.Menu5_Payid.Text = "Pay Period"
        '
        'Menu5_IncOther
        '
        Me.Menu5_IncOther.Name = "Menu5_IncOther"
        Me.Menu5_IncOther.Size = New System.Drawing.Size(151, 22)
        Me.Menu5_IncOther.Text = "Other Revenue"
        '
        'Menu5_CalSalary
        '
        Me.Menu5_CalSalary.Name = "Menu5_CalSalary"
        Me.Menu5_CalSalary.Size = New System.Drawing.Size(151, 22)
        Me.Menu5_CalSalary.Text = "Salary Calculate"
        '
        'Menu5_ResultSal
        '
        Me.Menu5_ResultSal.Name = "Menu5_ResultSal"
        Me.Menu5_ResultSal.Size = New System.Drawing.Size(151, 22)
        Me.Menu5_ResultSal.Text = "Salary Viewer"
        '
        'Menu5_ReportSal
        '
        Me.Menu5_ReportSal.Name = "Menu5_ReportSal"
        Me.Menu5_ReportSal.Size = New System.Drawing.Size(151, 22)
        Me.Menu5_ReportSal.Text = "Salary Report"
        '
        'MainMenu_info
        '
        Me.MainMenu_info.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu6_ProgRec, Me.TSMI_Update})
        Me.MainMenu_info.Image = My.Resources.Resources.Information32
        Me.MainMenu_info.Name = "MainMenu_info"
        Me.MainMenu_info.Size = New System.Drawing.Size(55, 20)
        Me.MainMenu_info.Text = "&Info"
        '
        'Menu6_ProgRec
        '
        Me.Menu6_ProgRec.Name = "Menu6_ProgRec"
        Me.Menu6_ProgRec.Size = New System.Drawing.Size(162, 22)
        Me.Menu6_ProgRec.Text = "Application Log"
        '
        'TSMI_Update
        '
        Me.TSMI_Update.Name = "TSMI_Update"
        Me.TSMI_Update.Size = New System.Drawing.Size(162, 22)
        Me.TSMI_Update.Text = "Check for updates"
        '
        'MainMenu_Windows
        '
        Me.MainMenu_Windows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu7_Horizontal, Me.Menu7_Vertical, Me.Menu7_Cascade, Me.Menu7_Icons, Me.Menu7_Clear})
        Me.MainMenu_Windows.Image = My.Resources.Resources.Window32
        Me.MainMenu_Windows.Name = "MainMenu_Windows"
        Me.MainMenu_Windows.Size = New System.Drawing.Size(73, 20)
        Me.MainMenu_Windows.Text = "&Window"
        '
        'Menu7_Horizontal
        '
        Me.Menu7_Horizontal.Name = "Menu7_Horizontal"
        Me.Menu7_Horizontal.Size = New System.Drawing.Size(142, 22)
        Me.Menu7_Horizontal.Text = "Tile Horizontal"
        '
        'Menu7_Vertical
        '
        Me.Menu7_Vertical.Name = "Menu7_Vertical"
        Me.Menu7_Vertical.Size = New System.Drawing.Size(142, 22)
        Me.Menu7_Vertical.Text = "Tile Vertical"
        '
        'Menu7_Cascade
        '
        Me.Menu7_Cascade.Name = "Menu7_Cascade"
        Me.Menu7_Cascade.Size = New System.Drawing.Size(142, 22)
        Me.Menu7_Cascade.Text = "Cascade"
        '
        'Menu7_Icons
        '
        Me.Menu7_Icons.Name = "Menu7_Icons"
        Me.Menu7_Icons.Size = New System.Drawing.Size(142, 22)
        Me.Menu7_Icons.Text = "Arrange Icons"
        '
        'Menu7_Clear
        '
        Me.Menu7_Clear.Name = "Menu7_Clear"
        Me.Menu7_Clear.Size = New System.Drawing.Size(142, 22)
        Me.Menu7_Clear.Text = "Clear All"
        '
        'PanelSideBar
        '
        Me.PanelSideBar.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.PanelSideBar.Controls.Add(Me.PanelExpand1)
        Me.PanelSideBar.Controls.Add(Me.PanelTopExpand1)
        Me.PanelSideBar.Controls.Add(Me.PanelExpand4)
        Me.PanelSideBar.Controls.Add(Me.PanelTopExpand4)
        Me.PanelSideBar.Controls.Add(Me.PanelExpand2)
        Me.PanelSideBar.Controls.Add(Me.PanelTopExpand2)
        Me.PanelSideBar.Controls.Add(Me.PanelExpand3)
        Me.PanelSideBar.Controls.Add(Me.PanelTopExpand3)
        Me.PanelSideBar.Controls.Add(Me.PanelExpand5)
        Me.PanelSideBar.Controls.Add(Me.PanelTopExpand5)
        Me.PanelSideBar.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelSideBar.Location = New System.Drawing.Point(15, 87)
        Me.PanelSideBar.Name = "PanelSideBar"
        Me.PanelSideBar.Size = New System.Drawing.Size(165, 633)
        Me.PanelSideBar.TabIndex = 12
        '
        'PanelExpand1
        '
        Me.PanelExpand1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.PanelExpand1.Controls.Add(Me.BtnSideBar3)
        Me.PanelExpand1.Controls.Add(Me.BtnSideBar1)
        Me.PanelExpand1.Controls.Add(Me.BtnSideBar4)
        Me.PanelExpand1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelExpand1.Location = New System.Drawing.Point(0, 442)
        Me.PanelExpand1.Name = "PanelExpand1"
        Me.PanelExpand1.Size = New System.Drawing.Size(165, 72)
        Me.PanelExpand1.TabIndex = 7
        '
        'BtnSideBar3
        '
        Me.BtnSideBar3.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar3.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar3.FlatAppearance.BorderSize = 0
        Me.BtnSideBar3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar3.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar3.Location = New System.Drawing.Point(0, 44)
        Me.BtnSideBar3.Name = "BtnSideBar3"
        Me.BtnSideBar3.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar3.TabIndex = 3
        Me.BtnSideBar3.Text = "Database Backup"
        Me.BtnSideBar3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar3.UseVisualStyleBackColor = True
        '
        'BtnSideBar1
        '
        Me.BtnSideBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar1.FlatAppearance.BorderSize = 0
        Me.BtnSideBar1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar1.Location = New System.Drawing.Point(0, 22)
        Me.BtnSideBar1.Name = "BtnSideBar1"
        Me.BtnSideBar1.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar1.TabIndex = 1
        Me.BtnSideBar1.Text = "Database Select"
        Me.BtnSideBar1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar1.UseVisualStyleBackColor = True
        '
        'BtnSideBar4
        '
        Me.BtnSideBar4.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar4.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar4.FlatAppearance.BorderSize = 0
        Me.BtnSideBar4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar4.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar4.Location = New System.Drawing.Point(0, 0)
        Me.BtnSideBar4.Name = "BtnSideBar4"
        Me.BtnSideBar4.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar4.TabIndex = 4
        Me.BtnSideBar4.Text = "Genaral Setting"
        Me.BtnSideBar4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar4.UseVisualStyleBackColor = True
        '
        'PanelTopExpand1
        '
        Me.PanelTopExpand1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.PanelTopExpand1.Controls.Add(Me.ToolStrip3)
        Me.PanelTopExpand1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTopExpand1.Location = New System.Drawing.Point(0, 416)
        Me.PanelTopExpand1.Name = "PanelTopExpand1"
        Me.PanelTopExpand1.Size = New System.Drawing.Size(165, 26)
        Me.PanelTopExpand1.TabIndex = 5
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.SideBarHeader1, Me.btnCollapse1})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(165, 26)
        Me.ToolStrip3.TabIndex = 1
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.Edit
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButton3.Text = "ToolStripButton3"
        '
        'SideBarHeader1
        '
        Me.SideBarHeader1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.SideBarHeader1.ForeColor = System.Drawing.Color.Blue
        Me.SideBarHeader1.Name = "SideBarHeader1"
        Me.SideBarHeader1.Size = New System.Drawing.Size(48, 23)
        Me.SideBarHeader1.Text = "Setting"
        '
        'btnCollapse1
        '
        Me.btnCollapse1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnCollapse1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCollapse1.Image = My.Resources.Resources.gdiCollape
        Me.btnCollapse1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCollapse1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCollapse1.Name = "btnCollapse1"
        Me.btnCollapse1.Size = New System.Drawing.Size(23, 23)
        Me.btnCollapse1.Text = "ToolStripButton1"
        '
        'PanelExpand4
        '
        Me.PanelExpand4.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.PanelExpand4.Controls.Add(Me.BtnSideBar21)
        Me.PanelExpand4.Controls.Add(Me.BtnSideBar18)
        Me.PanelExpand4.Controls.Add(Me.BtnSideBar19)
        Me.PanelExpand4.Controls.Add(Me.BtnSideBar17)
        Me.PanelExpand4.Controls.Add(Me.BtnSideBar16)
        Me.PanelExpand4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelExpand4.Location = New System.Drawing.Point(0, 300)
        Me.PanelExpand4.Name = "PanelExpand4"
        Me.PanelExpand4.Size = New System.Drawing.Size(165, 116)
        Me.PanelExpand4.TabIndex = 13
        '
        'BtnSideBar21
        '
        Me.BtnSideBar21.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar21.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar21.FlatAppearance.BorderSize = 0
        Me.BtnSideBar21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar21.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar21.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar21.Location = New System.Drawing.Point(0, 88)
        Me.BtnSideBar21.Name = "BtnSideBar21"
        Me.BtnSideBar21.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar21.TabIndex = 7
        Me.BtnSideBar21.Text = "Calculate Time"
        Me.BtnSideBar21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar21.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar21.UseVisualStyleBackColor = True
        '
        'BtnSideBar18
        '
        Me.BtnSideBar18.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar18.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar18.FlatAppearance.BorderSize = 0
        Me.BtnSideBar18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar18.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar18.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar18.Location = New System.Drawing.Point(0, 66)
        Me.BtnSideBar18.Name = "BtnSideBar18"
        Me.BtnSideBar18.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar18.TabIndex = 4
        Me.BtnSideBar18.Text = "Work Schedule"
        Me.BtnSideBar18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar18.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar18.UseVisualStyleBackColor = True
        '
        'BtnSideBar19
        '
        Me.BtnSideBar19.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar19.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar19.FlatAppearance.BorderSize = 0
        Me.BtnSideBar19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar19.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar19.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar19.Location = New System.Drawing.Point(0, 44)
        Me.BtnSideBar19.Name = "BtnSideBar19"
        Me.BtnSideBar19.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar19.TabIndex = 5
        Me.BtnSideBar19.Text = "Work Table"
        Me.BtnSideBar19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar19.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar19.UseVisualStyleBackColor = True
        '
        'BtnSideBar17
        '
        Me.BtnSideBar17.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar17.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar17.FlatAppearance.BorderSize = 0
        Me.BtnSideBar17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar17.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar17.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar17.Location = New System.Drawing.Point(0, 22)
        Me.BtnSideBar17.Name = "BtnSideBar17"
        Me.BtnSideBar17.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar17.TabIndex = 3
        Me.BtnSideBar17.Text = "Day Table"
        Me.BtnSideBar17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar17.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar17.UseVisualStyleBackColor = True
        '
        'BtnSideBar16
        '
        Me.BtnSideBar16.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar16.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar16.FlatAppearance.BorderSize = 0
        Me.BtnSideBar16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar16.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar16.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar16.Location = New System.Drawing.Point(0, 0)
        Me.BtnSideBar16.Name = "BtnSideBar16"
        Me.BtnSideBar16.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar16.TabIndex = 2
        Me.BtnSideBar16.Text = "Time Table"
        Me.BtnSideBar16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar16.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar16.UseVisualStyleBackColor = True
        '
        'PanelTopExpand4
        '
        Me.PanelTopExpand4.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.PanelTopExpand4.Controls.Add(Me.ToolStrip4)
        Me.PanelTopExpand4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTopExpand4.Location = New System.Drawing.Point(0, 274)
        Me.PanelTopExpand4.Name = "PanelTopExpand4"
        Me.PanelTopExpand4.Size = New System.Drawing.Size(165, 26)
        Me.PanelTopExpand4.TabIndex = 12
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip4.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton7, Me.SideBarHeader4, Me.btnCollapse4})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(165, 26)
        Me.ToolStrip4.TabIndex = 1
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = My.Resources.Resources.Time_bar
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButton7.Text = "ToolStripButton4"
        '
        'SideBarHeader4
        '
        Me.SideBarHeader4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.SideBarHeader4.ForeColor = System.Drawing.Color.Blue
        Me.SideBarHeader4.Name = "SideBarHeader4"
        Me.SideBarHeader4.Size = New System.Drawing.Size(83, 23)
        Me.SideBarHeader4.Text = "Time Manage"
        '
        'btnCollapse4
        '
        Me.btnCollapse4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnCollapse4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCollapse4.Image = My.Resources.Resources.gdiCollape
        Me.btnCollapse4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCollapse4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCollapse4.Name = "btnCollapse4"
        Me.btnCollapse4.Size = New System.Drawing.Size(23, 23)
        Me.btnCollapse4.Text = "ToolStripButton2"
        '
        'PanelExpand2
        '
        Me.PanelExpand2.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.PanelExpand2.Controls.Add(Me.BtnSideBar8)
        Me.PanelExpand2.Controls.Add(Me.BtnSideBar9)
        Me.PanelExpand2.Controls.Add(Me.BtnSideBar7)
        Me.PanelExpand2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelExpand2.Location = New System.Drawing.Point(0, 201)
        Me.PanelExpand2.Name = "PanelExpand2"
        Me.PanelExpand2.Size = New System.Drawing.Size(165, 73)
        Me.PanelExpand2.TabIndex = 9
        '
        'BtnSideBar8
        '
        Me.BtnSideBar8.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar8.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar8.FlatAppearance.BorderSize = 0
        Me.BtnSideBar8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar8.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar8.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar8.Location = New System.Drawing.Point(0, 44)
        Me.BtnSideBar8.Name = "BtnSideBar8"
        Me.BtnSideBar8.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar8.TabIndex = 5
        Me.BtnSideBar8.Text = "Holiday"
        Me.BtnSideBar8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar8.UseVisualStyleBackColor = True
        '
        'BtnSideBar9
        '
        Me.BtnSideBar9.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar9.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar9.FlatAppearance.BorderSize = 0
        Me.BtnSideBar9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar9.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar9.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar9.Location = New System.Drawing.Point(0, 22)
        Me.BtnSideBar9.Name = "BtnSideBar9"
        Me.BtnSideBar9.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar9.TabIndex = 6
        Me.BtnSideBar9.Text = "Leave"
        Me.BtnSideBar9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar9.UseVisualStyleBackColor = True
        '
        'BtnSideBar7
        '
        Me.BtnSideBar7.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar7.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar7.FlatAppearance.BorderSize = 0
        Me.BtnSideBar7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar7.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar7.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar7.Location = New System.Drawing.Point(0, 0)
        Me.BtnSideBar7.Name = "BtnSideBar7"
        Me.BtnSideBar7.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar7.TabIndex = 4
        Me.BtnSideBar7.Text = "Employee"
        Me.BtnSideBar7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar7.UseVisualStyleBackColor = True
        '
        'PanelTopExpand2
        '
        Me.PanelTopExpand2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.PanelTopExpand2.Controls.Add(Me.ToolStrip1)
        Me.PanelTopExpand2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTopExpand2.Location = New System.Drawing.Point(0, 175)
        Me.PanelTopExpand2.Name = "PanelTopExpand2"
        Me.PanelTopExpand2.Size = New System.Drawing.Size(165, 26)
        Me.PanelTopExpand2.TabIndex = 8
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton4, Me.SideBarHeader2, Me.btnCollapse2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(165, 26)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = My.Resources.Resources.mini_user
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButton4.Text = "ToolStripButton4"
        '
        'SideBarHeader2
        '
        Me.SideBarHeader2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.SideBarHeader2.ForeColor = System.Drawing.Color.Blue
        Me.SideBarHeader2.Name = "SideBarHeader2"
        Me.SideBarHeader2.Size = New System.Drawing.Size(56, 23)
        Me.SideBarHeader2.Text = "Personal"
        '
        'btnCollapse2
        '
        Me.btnCollapse2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnCollapse2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCollapse2.Image = My.Resources.Resources.gdiCollape
        Me.btnCollapse2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCollapse2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCollapse2.Name = "btnCollapse2"
        Me.btnCollapse2.Size = New System.Drawing.Size(23, 23)
        Me.btnCollapse2.Text = "ToolStripButton2"
        '
        'PanelExpand3
        '
        Me.PanelExpand3.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.PanelExpand3.Controls.Add(Me.BtnSideBar20)
        Me.PanelExpand3.Controls.Add(Me.BtnSideBar10)
        Me.PanelExpand3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelExpand3.Location = New System.Drawing.Point(0, 125)
        Me.PanelExpand3.Name = "PanelExpand3"
        Me.PanelExpand3.Size = New System.Drawing.Size(165, 50)
        Me.PanelExpand3.TabIndex = 11
        '
        'BtnSideBar20
        '
        Me.BtnSideBar20.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar20.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar20.FlatAppearance.BorderSize = 0
        Me.BtnSideBar20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar20.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar20.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar20.Location = New System.Drawing.Point(0, 22)
        Me.BtnSideBar20.Name = "BtnSideBar20"
        Me.BtnSideBar20.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar20.TabIndex = 7
        Me.BtnSideBar20.Text = "Time Log"
        Me.BtnSideBar20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar20.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar20.UseVisualStyleBackColor = True
        '
        'BtnSideBar10
        '
        Me.BtnSideBar10.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar10.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar10.FlatAppearance.BorderSize = 0
        Me.BtnSideBar10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar10.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar10.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar10.Location = New System.Drawing.Point(0, 0)
        Me.BtnSideBar10.Name = "BtnSideBar10"
        Me.BtnSideBar10.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar10.TabIndex = 2
        Me.BtnSideBar10.Text = "Connection"
        Me.BtnSideBar10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar10.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar10.UseVisualStyleBackColor = True
        '
        'PanelTopExpand3
        '
        Me.PanelTopExpand3.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.PanelTopExpand3.Controls.Add(Me.ToolStrip2)
        Me.PanelTopExpand3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTopExpand3.Location = New System.Drawing.Point(0, 99)
        Me.PanelTopExpand3.Name = "PanelTopExpand3"
        Me.PanelTopExpand3.Size = New System.Drawing.Size(165, 26)
        Me.PanelTopExpand3.TabIndex = 10
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.SideBarHeader3, Me.btnCollapse3})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(165, 26)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = My.Resources.Resources.F30_32
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButton5.Text = "ToolStripButton4"
        '
        'SideBarHeader3
        '
        Me.SideBarHeader3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.SideBarHeader3.ForeColor = System.Drawing.Color.Blue
        Me.SideBarHeader3.Name = "SideBarHeader3"
        Me.SideBarHeader3.Size = New System.Drawing.Size(45, 23)
        Me.SideBarHeader3.Text = "Device"
        '
        'btnCollapse3
        '
        Me.btnCollapse3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnCollapse3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCollapse3.Image = My.Resources.Resources.gdiCollape
        Me.btnCollapse3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCollapse3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCollapse3.Name = "btnCollapse3"
        Me.btnCollapse3.Size = New System.Drawing.Size(23, 23)
        Me.btnCollapse3.Text = "ToolStripButton2"
        '
        'PanelExpand5
        '
        Me.PanelExpand5.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.PanelExpand5.Controls.Add(Me.BtnSideBar2)
        Me.PanelExpand5.Controls.Add(Me.BtnSideBar6)
        Me.PanelExpand5.Controls.Add(Me.BtnSideBar5)
        Me.PanelExpand5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelExpand5.Location = New System.Drawing.Point(0, 26)
        Me.PanelExpand5.Name = "PanelExpand5"
        Me.PanelExpand5.Size = New System.Drawing.Size(165, 73)
        Me.PanelExpand5.TabIndex = 15
        '
        'BtnSideBar2
        '
        Me.BtnSideBar2.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar2.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar2.FlatAppearance.BorderSize = 0
        Me.BtnSideBar2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar2.Location = New System.Drawing.Point(0, 44)
        Me.BtnSideBar2.Name = "BtnSideBar2"
        Me.BtnSideBar2.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar2.TabIndex = 6
        Me.BtnSideBar2.Text = "Administrator"
        Me.BtnSideBar2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar2.UseVisualStyleBackColor = True
        '
        'BtnSideBar6
        '
        Me.BtnSideBar6.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar6.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar6.FlatAppearance.BorderSize = 0
        Me.BtnSideBar6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar6.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar6.Location = New System.Drawing.Point(0, 22)
        Me.BtnSideBar6.Name = "BtnSideBar6"
        Me.BtnSideBar6.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar6.TabIndex = 5
        Me.BtnSideBar6.Text = "Department"
        Me.BtnSideBar6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar6.UseVisualStyleBackColor = True
        '
        'BtnSideBar5
        '
        Me.BtnSideBar5.Dock = System.Windows.Forms.DockStyle.Top
        Me.BtnSideBar5.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.BtnSideBar5.FlatAppearance.BorderSize = 0
        Me.BtnSideBar5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSideBar5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnSideBar5.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.BtnSideBar5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar5.Location = New System.Drawing.Point(0, 0)
        Me.BtnSideBar5.Name = "BtnSideBar5"
        Me.BtnSideBar5.Size = New System.Drawing.Size(165, 22)
        Me.BtnSideBar5.TabIndex = 4
        Me.BtnSideBar5.Text = "Company"
        Me.BtnSideBar5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSideBar5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSideBar5.UseVisualStyleBackColor = True
        '
        'PanelTopExpand5
        '
        Me.PanelTopExpand5.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.PanelTopExpand5.Controls.Add(Me.ToolStrip5)
        Me.PanelTopExpand5.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTopExpand5.Location = New System.Drawing.Point(0, 0)
        Me.PanelTopExpand5.Name = "PanelTopExpand5"
        Me.PanelTopExpand5.Size = New System.Drawing.Size(165, 26)
        Me.PanelTopExpand5.TabIndex = 14
        '
        'ToolStrip5
        '
        Me.ToolStrip5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.SideBarHeader5, Me.btnCollapse5})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(165, 26)
        Me.ToolStrip5.TabIndex = 1
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.Organize
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 23)
        Me.ToolStripButton1.Text = "ToolStripButton4"
        '
        'SideBarHeader5
        '
        Me.SideBarHeader5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.SideBarHeader5.ForeColor = System.Drawing.Color.Blue
        Me.SideBarHeader5.Name = "SideBarHeader5"
        Me.SideBarHeader5.Size = New System.Drawing.Size(79, 23)
        Me.SideBarHeader5.Text = "Organization"
        '
        'btnCollapse5
        '
        Me.btnCollapse5.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnCollapse5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnCollapse5.Image = My.Resources.Resources.gdiCollape
        Me.btnCollapse5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnCollapse5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnCollapse5.Name = "btnCollapse5"
        Me.btnCollapse5.Size = New System.Drawing.Size(23, 23)
        Me.btnCollapse5.Text = "ToolStripButton2"
        '
        'PanelSideHide
        '
        Me.PanelSideHide.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.PanelSideHide.Controls.Add(Me.ToolStripSideBar)
        Me.PanelSideHide.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelSideHide.Location = New System.Drawing.Point(0, 87)
        Me.PanelSideHide.Name = "PanelSideHide"
        Me.PanelSideHide.Size = New System.Drawing.Size(15, 633)
        Me.PanelSideHide.TabIndex = 15
        '
        'ToolStripSideBar
        '
        Me.ToolStripSideBar.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStripSideBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripSideBar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStripSideBar.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripSideBar.MaximumSize = New System.Drawing.Size(15, 900)
        Me.ToolStripSideBar.MinimumSize = New System.Drawing.Size(15, 400)
        Me.ToolStripSideBar.Name = "ToolStripSideBar"
        Me.ToolStripSideBar.Size = New System.Drawing.Size(15, 633)
        Me.ToolStripSideBar.TabIndex = 0
        Me.ToolStripSideBar.Text = "ToolStrip5"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(180, 87)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(3, 633)
        Me.Panel1.TabIndex = 17
        '
        'SB100PC
        '
        Me.SB100PC.Enabled = True
        Me.SB100PC.Location = New System.Drawing.Point(882, 114)
        Me.SB100PC.Name = "SB100PC"
        Me.SB100PC.OcxState = CType(resources.GetObject("SB100PC.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SB100PC.Size = New System.Drawing.Size(32, 34)
        Me.SB100PC.TabIndex = 19
        Me.SB100PC.Visible = False
        '
        'CZKEM1
        '
        Me.CZKEM1.Enabled = True
        Me.CZKEM1.Location = New System.Drawing.Point(789, 186)
        Me.CZKEM1.Name = "CZKEM1"
        Me.CZKEM1.OcxState = CType(resources.GetObject("CZKEM1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.CZKEM1.Size = New System.Drawing.Size(192, 192)
        Me.CZKEM1.TabIndex = 23
        Me.CZKEM1.Visible = False
        '
        'AxFKAttend1
        '
        Me.AxFKAttend1.Enabled = True
        Me.AxFKAttend1.Location = New System.Drawing.Point(817, 125)
        Me.AxFKAttend1.Name = "AxFKAttend1"
        Me.AxFKAttend1.OcxState = CType(resources.GetObject("AxFKAttend1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFKAttend1.Size = New System.Drawing.Size(32, 32)
        Me.AxFKAttend1.TabIndex = 25
        Me.AxFKAttend1.Visible = False
        '
        'bgWTimer
        '
        Me.bgWTimer.WorkerReportsProgress = True
        Me.bgWTimer.WorkerSupportsCancellation = True
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 742)
        Me.Controls.Add(Me.AxFKAttend1)
        Me.Controls.Add(Me.CZKEM1)
        Me.Controls.Add(Me.SB100PC)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelSideBar)
        Me.Controls.Add(Me.PanelSideHide)
        Me.Controls.Add(Me.TSMainMenu)
        Me.Controls.Add(Me.MS_Menu)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MS_Menu
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TSMainMenu.ResumeLayout(False)
        Me.TSMainMenu.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MS_Menu.ResumeLayout(False)
        Me.MS_Menu.PerformLayout()
        Me.PanelSideBar.ResumeLayout(False)
        Me.PanelExpand1.ResumeLayout(False)
        Me.PanelTopExpand1.ResumeLayout(False)
        Me.PanelTopExpand1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.PanelExpand4.ResumeLayout(False)
        Me.PanelTopExpand4.ResumeLayout(False)
        Me.PanelTopExpand4.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.PanelExpand2.ResumeLayout(False)
        Me.PanelTopExpand2.ResumeLayout(False)
        Me.PanelTopExpand2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanelExpand3.ResumeLayout(False)
        Me.PanelTopExpand3.ResumeLayout(False)
        Me.PanelTopExpand3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.PanelExpand5.ResumeLayout(False)
        Me.PanelTopExpand5.ResumeLayout(False)
        Me.PanelTopExpand5.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.PanelSideHide.ResumeLayout(False)
        Me.PanelSideHide.PerformLayout()
        CType(Me.SB100PC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CZKEM1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFKAttend1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
