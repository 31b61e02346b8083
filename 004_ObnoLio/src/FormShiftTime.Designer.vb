Partial Class FormShiftTime
    Inherits System.Windows.Forms.Form

    'หมายเหตุ: กระบวนการต่อไปนี้จำเป็นสำหรับตัวออกแบบ Windows Form
    '          คุณสามารถปรับปรุงแก้ไขด้วยตัวออกแบบ Windows Form 
    '          คุณอย่าปรับปรุงแก้ไขด้วยตัวแก้ไขโค้ด
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormShiftTime))
        Me.ToolStripCalendar = New System.Windows.Forms.ToolStrip
        Me.tsbl_Firstdate = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.tsbl_Lastdate = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_CalTime = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.PgCaption = New System.Windows.Forms.ToolStripStatusLabel
        Me.TreeViewEmployee = New System.Windows.Forms.TreeView
        Me.TabControlShift = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.DataGridViewShift = New System.Windows.Forms.DataGridView
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.DataGridViewShiftDaily = New System.Windows.Forms.DataGridView
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.DataGridViewShiftSum = New System.Windows.Forms.DataGridView
        Me.PanelWait = New System.Windows.Forms.Panel
        Me.ProgressWait = New System.Windows.Forms.ProgressBar
        Me.CancelCalculate = New System.Windows.Forms.Button
        Me.lblWait = New System.Windows.Forms.TextBox
        Me.CMS_LV_Expand = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_ViewMain = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_ExpandDep = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_ExpandAll = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_CollapseAll = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_CheckedMain = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_CheckedAll = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_UnCheckedAll = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_SearchEmployee = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_DGV_TimeShift = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_TimeShiftPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_TimeShiftExport = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_HeaderTimeShift = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_Timetablefilter = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_DGV_DayShift = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_DayShiftPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_DayShiftExport = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_HeaderDayShift = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_DayFilter = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_DGV_AllShift = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_AllShiftPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_AllShiftExport = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_HeaderAllShift = New System.Windows.Forms.ToolStripMenuItem
        Me.ButtonHide3View = New System.Windows.Forms.Button
        Me.BgWCalculate = New System.ComponentModel.BackgroundWorker
        Me.BgWFilterShift = New System.ComponentModel.BackgroundWorker
        Me.lblProgress = New System.Windows.Forms.Label
        Me.ButtonCancelSync = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.DTP_FindStop = New ObnoLio.thDateTimePicker
        Me.DTP_FindStart = New ObnoLio.thDateTimePicker
        Me.TSP_Progress = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStripCalendar.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControlShift.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridViewShift, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridViewShiftDaily, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridViewShiftSum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelWait.SuspendLayout()
        Me.CMS_LV_Expand.SuspendLayout()
        Me.CMS_DGV_TimeShift.SuspendLayout()
        Me.CMS_DGV_DayShift.SuspendLayout()
        Me.CMS_DGV_AllShift.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripCalendar
        '
        Me.ToolStripCalendar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbl_Firstdate, Me.ToolStripLabel2, Me.tsbl_Lastdate, Me.ToolStripLabel4, Me.ToolStripSeparator2, Me.TSB_CalTime, Me.ToolStripSeparator1})
        Me.ToolStripCalendar.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripCalendar.Name = "ToolStripCalendar"
        Me.ToolStripCalendar.Size = New System.Drawing.Size(942, 36)
        Me.ToolStripCalendar.TabIndex = 24
        Me.ToolStripCalendar.Text = "ToolStrip1"
        '
        'tsbl_Firstdate
        '
        Me.tsbl_Firstdate.AutoSize = False
        Me.tsbl_Firstdate.Name = "tsbl_Firstdate"
        Me.tsbl_Firstdate.Size = New System.Drawing.Size(80, 33)
        Me.tsbl_Firstdate.Text = "จากวันที่"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.AutoSize = False
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(170, 33)
        Me.ToolStripLabel2.Text = "                                  "
        '
        'tsbl_Lastdate
        '
        Me.tsbl_Lastdate.AutoSize = False
        Me.tsbl_Lastdate.Name = "tsbl_Lastdate"
        Me.tsbl_Lastdate.Size = New System.Drawing.Size(80, 33)
        Me.tsbl_Lastdate.Text = "ถึงวันที่"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.AutoSize = False
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(170, 33)
        Me.ToolStripLabel4.Text = "                           "
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_CalTime
        '
        Me.TSB_CalTime.AutoSize = False
        Me.TSB_CalTime.Image = My.Resources.Resources.FFW1
        Me.TSB_CalTime.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_CalTime.Name = "TSB_CalTime"
        Me.TSB_CalTime.Size = New System.Drawing.Size(80, 33)
        Me.TSB_CalTime.Text = "คำนวณเวลา"
        Me.TSB_CalTime.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 36)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.TSP_Progress, Me.PgCaption})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 490)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(942, 26)
        Me.StatusStrip1.TabIndex = 28
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(47, 21)
        Me.ToolStripStatusLabel1.Text = "สถานะ : "
        '
        'PgCaption
        '
        Me.PgCaption.Name = "PgCaption"
        Me.PgCaption.Size = New System.Drawing.Size(44, 21)
        Me.PgCaption.Text = "Caption"
        '
        'TreeViewEmployee
        '
        Me.TreeViewEmployee.CheckBoxes = True
        Me.TreeViewEmployee.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeViewEmployee.ItemHeight = 20
        Me.TreeViewEmployee.Location = New System.Drawing.Point(0, 36)
        Me.TreeViewEmployee.Name = "TreeViewEmployee"
        Me.TreeViewEmployee.Size = New System.Drawing.Size(229, 454)
        Me.TreeViewEmployee.TabIndex = 29
        '
        'TabControlShift
        '
        Me.TabControlShift.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControlShift.Controls.Add(Me.TabPage1)
        Me.TabControlShift.Controls.Add(Me.TabPage2)
        Me.TabControlShift.Controls.Add(Me.TabPage3)
        Me.TabControlShift.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlShift.ItemSize = New System.Drawing.Size(107, 25)
        Me.TabControlShift.Location = New System.Drawing.Point(0, 0)
        Me.TabControlShift.Name = "TabControlShift"
        Me.TabControlShift.SelectedIndex = 0
        Me.TabControlShift.Size = New System.Drawing.Size(713, 454)
        Me.TabControlShift.TabIndex = 30
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridViewShift)
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(705, 421)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "แสดงตามตารางเวลา"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'DataGridViewShift
        '
        Me.DataGridViewShift.AllowUserToAddRows = False
        Me.DataGridViewShift.AllowUserToDeleteRows = False
        Me.DataGridViewShift.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewShift.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewShift.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewShift.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewShift.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewShift.Name = "DataGridViewShift"
        Me.DataGridViewShift.Size = New System.Drawing.Size(699, 415)
        Me.DataGridViewShift.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DataGridViewShiftDaily)
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(705, 421)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "แสดงแบบรายวัน"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DataGridViewShiftDaily
        '
        Me.DataGridViewShiftDaily.AllowUserToAddRows = False
        Me.DataGridViewShiftDaily.AllowUserToDeleteRows = False
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewShiftDaily.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewShiftDaily.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewShiftDaily.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewShiftDaily.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewShiftDaily.Location = New System.Drawing.Point(3, 3)
        Me.DataGridViewShiftDaily.Name = "DataGridViewShiftDaily"
        Me.DataGridViewShiftDaily.Size = New System.Drawing.Size(699, 415)
        Me.DataGridViewShiftDaily.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.DataGridViewShiftSum)
        Me.TabPage3.Location = New System.Drawing.Point(4, 4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(705, 421)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "แสดงแบบผลรวม"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'DataGridViewShiftSum
        '
        Me.DataGridViewShiftSum.AllowUserToAddRows = False
        Me.DataGridViewShiftSum.AllowUserToDeleteRows = False
        Me.DataGridViewShiftSum.BackgroundColor = System.Drawing.Color.White
        Me.DataGridViewShiftSum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewShiftSum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewShiftSum.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewShiftSum.Name = "DataGridViewShiftSum"
        Me.DataGridViewShiftSum.ReadOnly = True
        Me.DataGridViewShiftSum.Size = New System.Drawing.Size(705, 421)
        Me.DataGridViewShiftSum.TabIndex = 0
        '
        'PanelWait
        '
        Me.PanelWait.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PanelWait.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PanelWait.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelWait.Controls.Add(Me.ProgressWait)
        Me.PanelWait.Controls.Add(Me.CancelCalculate)
        Me.PanelWait.Controls.Add(Me.lblWait)
        Me.PanelWait.Location = New System.Drawing.Point(321, 195)
        Me.PanelWait.MaximumSize = New System.Drawing.Size(300, 130)
        Me.PanelWait.MinimumSize = New System.Drawing.Size(300, 130)
        Me.PanelWait.Name = "PanelWait"
        Me.PanelWait.Size = New System.Drawing.Size(300, 130)
        Me.PanelWait.TabIndex = 32
        Me.PanelWait.Visible = False
        '
        'ProgressWait
        '
        Me.ProgressWait.Location = New System.Drawing.Point(3, 51)
        Me.ProgressWait.Name = "ProgressWait"
        Me.ProgressWait.Size = New System.Drawing.Size(292, 24)
        Me.ProgressWait.TabIndex = 5
        '
        'CancelCalculate
        '
        Me.CancelCalculate.Location = New System.Drawing.Point(112, 89)
        Me.CancelCalculate.Name = "CancelCalculate"
        Me.CancelCalculate.Size = New System.Drawing.Size(75, 32)
        Me.CancelCalculate.TabIndex = 4
        Me.CancelCalculate.Text = "ยกเลิก"
        Me.CancelCalculate.UseVisualStyleBackColor = True
        '
        'lblWait
        '
        Me.lblWait.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lblWait.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblWait.Font = New System.Drawing.Font("AngsanaUPC", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblWait.ForeColor = System.Drawing.Color.White
        Me.lblWait.Location = New System.Drawing.Point(3, 15)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.ReadOnly = True
        Me.lblWait.Size = New System.Drawing.Size(294, 30)
        Me.lblWait.TabIndex = 3
        Me.lblWait.Text = "กรุณารอสักครู่ ....."
        Me.lblWait.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lblWait.WordWrap = False
        '
        'CMS_LV_Expand
        '
        Me.CMS_LV_Expand.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_ViewMain, Me.TSMI_CheckedMain, Me.TSMI_SearchEmployee})
        Me.CMS_LV_Expand.Name = "CMS_LV_Expand"
        Me.CMS_LV_Expand.Size = New System.Drawing.Size(115, 70)
        '
        'TSMI_ViewMain
        '
        Me.TSMI_ViewMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_ExpandDep, Me.TSMI_ExpandAll, Me.TSMI_CollapseAll})
        Me.TSMI_ViewMain.Name = "TSMI_ViewMain"
        Me.TSMI_ViewMain.Size = New System.Drawing.Size(114, 22)
        Me.TSMI_ViewMain.Text = "แสดงผล"
        '
        'TSMI_ExpandDep
        '
        Me.TSMI_ExpandDep.Name = "TSMI_ExpandDep"
        Me.TSMI_ExpandDep.Size = New System.Drawing.Size(153, 22)
        Me.TSMI_ExpandDep.Text = "ขยายแผนกหลัก"
        '
        'TSMI_ExpandAll
        '
        Me.TSMI_ExpandAll.Name = "TSMI_ExpandAll"
        Me.TSMI_ExpandAll.Size = New System.Drawing.Size(153, 22)
        Me.TSMI_ExpandAll.Text = "ขยายออกทั้งหมด"
        '
        'TSMI_CollapseAll
        '
        Me.TSMI_CollapseAll.Name = "TSMI_CollapseAll"
        Me.TSMI_CollapseAll.Size = New System.Drawing.Size(153, 22)
        Me.TSMI_CollapseAll.Text = "เก็บเข้าทั้งหมด"
        '
        'TSMI_CheckedMain
        '
        Me.TSMI_CheckedMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_CheckedAll, Me.TSMI_UnCheckedAll})
        Me.TSMI_CheckedMain.Name = "TSMI_CheckedMain"
        Me.TSMI_CheckedMain.Size = New System.Drawing.Size(114, 22)
        Me.TSMI_CheckedMain.Text = "ตัวเลือก"
        '
        'TSMI_CheckedAll
        '
        Me.TSMI_CheckedAll.Name = "TSMI_CheckedAll"
        Me.TSMI_CheckedAll.Size = New System.Drawing.Size(146, 22)
        Me.TSMI_CheckedAll.Text = "เลือกทั้งหมด"
        '
        'TSMI_UnCheckedAll
        '
        Me.TSMI_UnCheckedAll.Name = "TSMI_UnCheckedAll"
        Me.TSMI_UnCheckedAll.Size = New System.Drawing.Size(146, 22)
        Me.TSMI_UnCheckedAll.Text = "ไม่เลือกทั้งหมด"
        '
        'TSMI_SearchEmployee
        '
        Me.TSMI_SearchEmployee.Name = "TSMI_SearchEmployee"
        Me.TSMI_SearchEmployee.Size = New System.Drawing.Size(114, 22)
        Me.TSMI_SearchEmployee.Text = "ค้นหา"
        '
        'CMS_DGV_TimeShift
        '
        Me.CMS_DGV_TimeShift.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_TimeShiftPrint, Me.TSMI_TimeShiftExport, Me.TSMI_HeaderTimeShift, Me.TSMI_Timetablefilter})
        Me.CMS_DGV_TimeShift.Name = "CMS_DGV_TimeShift"
        Me.CMS_DGV_TimeShift.Size = New System.Drawing.Size(148, 92)
        '
        'TSMI_TimeShiftPrint
        '
        Me.TSMI_TimeShiftPrint.Name = "TSMI_TimeShiftPrint"
        Me.TSMI_TimeShiftPrint.Size = New System.Drawing.Size(147, 22)
        Me.TSMI_TimeShiftPrint.Text = "พิมพ์"
        '
        'TSMI_TimeShiftExport
        '
        Me.TSMI_TimeShiftExport.Name = "TSMI_TimeShiftExport"
        Me.TSMI_TimeShiftExport.Size = New System.Drawing.Size(147, 22)
        Me.TSMI_TimeShiftExport.Text = "ส่งออก"
        '
        'TSMI_HeaderTimeShift
        '
        Me.TSMI_HeaderTimeShift.Name = "TSMI_HeaderTimeShift"
        Me.TSMI_HeaderTimeShift.Size = New System.Drawing.Size(147, 22)
        Me.TSMI_HeaderTimeShift.Text = "กำหนดแสดงผล"
        '
        'TSMI_Timetablefilter
        '
        Me.TSMI_Timetablefilter.Name = "TSMI_Timetablefilter"
        Me.TSMI_Timetablefilter.Size = New System.Drawing.Size(147, 22)
        Me.TSMI_Timetablefilter.Text = "กรองข้อมูล"
        '
        'CMS_DGV_DayShift
        '
        Me.CMS_DGV_DayShift.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_DayShiftPrint, Me.TSMI_DayShiftExport, Me.TSMI_HeaderDayShift, Me.TSMI_DayFilter})
        Me.CMS_DGV_DayShift.Name = "CMS_DGV_DayShift"
        Me.CMS_DGV_DayShift.Size = New System.Drawing.Size(148, 92)
        '
        'TSMI_DayShiftPrint
        '
        Me.TSMI_DayShiftPrint.Name = "TSMI_DayShiftPrint"
        Me.TSMI_DayShiftPrint.Size = New System.Drawing.Size(147, 22)
        Me.TSMI_DayShiftPrint.Text = "พิมพ์"
        '
        'TSMI_DayShiftExport
        '
        Me.TSMI_DayShiftExport.Name = "TSMI_DayShiftExport"
        Me.TSMI_DayShiftExport.Size = New System.Drawing.Size(147, 22)
        Me.TSMI_DayShiftExport.Text = "ส่งออก"
        '
        'TSMI_HeaderDayShift
        '
        Me.TSMI_HeaderDayShift.Name = "TSMI_HeaderDayShift"
        Me.TSMI_HeaderDayShift.Size = New System.Drawing.Size(147, 22)
        Me.TSMI_HeaderDayShift.Text = "กำหนดแสดงผล"
        '
        'TSMI_DayFilter
        '
        Me.TSMI_DayFilter.Name = "TSMI_DayFilter"
        Me.TSMI_DayFilter.Size = New System.Drawing.Size(147, 22)
        Me.TSMI_DayFilter.Text = "กรองข้อมูล"
        '
        'CMS_DGV_AllShift
        '
        Me.CMS_DGV_AllShift.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_AllShiftPrint, Me.TSMI_AllShiftExport, Me.TSMI_HeaderAllShift})
        Me.CMS_DGV_AllShift.Name = "CMS_DGV_AllShift"
        Me.CMS_DGV_AllShift.Size = New System.Drawing.Size(148, 70)
        '
        'TSMI_AllShiftPrint
        '
        Me.TSMI_AllShiftPrint.Name = "TSMI_AllShiftPrint"
        Me.TSMI_AllShiftPrint.Size = New System.Drawing.Size(147, 22)
        Me.TSMI_AllShiftPrint.Text = "พิมพ์"
        '
        'TSMI_AllShiftExport
        '
        Me.TSMI_AllShiftExport.Name = "TSMI_AllShiftExport"
        Me.TSMI_AllShiftExport.Size = New System.Drawing.Size(147, 22)
        Me.TSMI_AllShiftExport.Text = "ส่งออก"
        '
        'TSMI_HeaderAllShift
        '
        Me.TSMI_HeaderAllShift.Name = "TSMI_HeaderAllShift"
        Me.TSMI_HeaderAllShift.Size = New System.Drawing.Size(147, 22)
        Me.TSMI_HeaderAllShift.Text = "กำหนดแสดงผล"
        '
        'ButtonHide3View
        '
        Me.ButtonHide3View.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ButtonHide3View.FlatAppearance.BorderSize = 0
        Me.ButtonHide3View.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonHide3View.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ButtonHide3View.ForeColor = System.Drawing.Color.White
        Me.ButtonHide3View.Location = New System.Drawing.Point(-1, 228)
        Me.ButtonHide3View.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonHide3View.Name = "ButtonHide3View"
        Me.ButtonHide3View.Size = New System.Drawing.Size(12, 60)
        Me.ButtonHide3View.TabIndex = 0
        Me.ButtonHide3View.Text = "<<<<"
        Me.ButtonHide3View.UseVisualStyleBackColor = False
        '
        'BgWCalculate
        '
        Me.BgWCalculate.WorkerReportsProgress = True
        Me.BgWCalculate.WorkerSupportsCancellation = True
        '
        'BgWFilterShift
        '
        Me.BgWFilterShift.WorkerReportsProgress = True
        Me.BgWFilterShift.WorkerSupportsCancellation = True
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblProgress.ForeColor = System.Drawing.Color.Blue
        Me.lblProgress.Location = New System.Drawing.Point(31, 24)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(204, 16)
        Me.lblProgress.TabIndex = 2
        Me.lblProgress.Text = "กรุณารอสักครู่ ระบบกำลังค้นหาข้อมูล"
        '
        'ButtonCancelSync
        '
        Me.ButtonCancelSync.Location = New System.Drawing.Point(92, 89)
        Me.ButtonCancelSync.Name = "ButtonCancelSync"
        Me.ButtonCancelSync.Size = New System.Drawing.Size(75, 29)
        Me.ButtonCancelSync.TabIndex = 1
        Me.ButtonCancelSync.Text = "ยกเลิก"
        Me.ButtonCancelSync.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(18, 50)
        Me.ProgressBar1.MarqueeAnimationSpeed = 50
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(226, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControlShift)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(229, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(713, 454)
        Me.Panel1.TabIndex = 35
        '
        'DTP_FindStop
        '
        Me.DTP_FindStop.CalendarFormat = "dd/MM/yyyy"
        Me.DTP_FindStop.LanguageType = "en-US"
        Me.DTP_FindStop.Location = New System.Drawing.Point(347, 8)
        Me.DTP_FindStop.Name = "DTP_FindStop"
        Me.DTP_FindStop.Size = New System.Drawing.Size(157, 20)
        Me.DTP_FindStop.TabIndex = 34
        Me.DTP_FindStop.Value = Nothing
        Me.DTP_FindStop.YearShow = "en"
        '
        'DTP_FindStart
        '
        Me.DTP_FindStart.CalendarFormat = "dd/MM/yyyy"
        Me.DTP_FindStart.LanguageType = "en-US"
        Me.DTP_FindStart.Location = New System.Drawing.Point(96, 8)
        Me.DTP_FindStart.Name = "DTP_FindStart"
        Me.DTP_FindStart.Size = New System.Drawing.Size(157, 20)
        Me.DTP_FindStart.TabIndex = 33
        Me.DTP_FindStart.Value = Nothing
        Me.DTP_FindStart.YearShow = "en"
        '
        'TSP_Progress
        '
        Me.TSP_Progress.Name = "TSP_Progress"
        Me.TSP_Progress.Size = New System.Drawing.Size(292, 20)
        '
        'FormShiftTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(942, 516)
        Me.Controls.Add(Me.PanelWait)
        Me.Controls.Add(Me.ButtonHide3View)
        Me.Controls.Add(Me.DTP_FindStop)
        Me.Controls.Add(Me.DTP_FindStart)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TreeViewEmployee)
        Me.Controls.Add(Me.ToolStripCalendar)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormShiftTime"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "คำนวณเวลาทำงาน"
        Me.ToolStripCalendar.ResumeLayout(False)
        Me.ToolStripCalendar.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControlShift.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DataGridViewShift, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DataGridViewShiftDaily, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.DataGridViewShiftSum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelWait.ResumeLayout(False)
        Me.PanelWait.PerformLayout()
        Me.CMS_LV_Expand.ResumeLayout(False)
        Me.CMS_DGV_TimeShift.ResumeLayout(False)
        Me.CMS_DGV_DayShift.ResumeLayout(False)
        Me.CMS_DGV_AllShift.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
