<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSchedule
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSchedule))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.TreeViewEmployee = New System.Windows.Forms.TreeView
        Me.ImageListTimeView = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ComboBoxWork = New System.Windows.Forms.ComboBox
        Me.ListViewEmpSchedule = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ToolStripWorkTime = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_Run = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.DGVCalendar = New System.Windows.Forms.DataGridView
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DTP_FindStart = New System.Windows.Forms.DateTimePicker
        Me.DTP_FindStop = New System.Windows.Forms.DateTimePicker
        Me.ToolStripCalendar = New System.Windows.Forms.ToolStrip
        Me.tsbl_Firstdate = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.tsbl_Lastdate = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_FindSch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.CMS_LV_Expand = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_DeptExpand = New System.Windows.Forms.ToolStripMenuItem
        Me.TMI_ExpandAll = New System.Windows.Forms.ToolStripMenuItem
        Me.TMI_CollapseAll = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_WorkTable = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_Run = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_ClearWork = New System.Windows.Forms.ToolStripMenuItem
        Me.CMT_WeekEdit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMT_WE01 = New System.Windows.Forms.ToolStripMenuItem
        Me.CMT_WE02 = New System.Windows.Forms.ToolStripMenuItem
        Me.CMT_WE03 = New System.Windows.Forms.ToolStripMenuItem
        Me.CMT_WE04 = New System.Windows.Forms.ToolStripMenuItem
        Me.CMT_WE05 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.ToolStripWorkTime.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DGVCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripCalendar.SuspendLayout()
        Me.CMS_LV_Expand.SuspendLayout()
        Me.CMS_WorkTable.SuspendLayout()
        Me.CMT_WeekEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.StatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 494)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(918, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(47, 17)
        Me.ToolStripStatusLabel1.Text = "สถานะ : "
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(62, 17)
        Me.StatusLabel.Text = "พร้อมใช้งาน"
        '
        'TreeViewEmployee
        '
        Me.TreeViewEmployee.CheckBoxes = True
        Me.TreeViewEmployee.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeViewEmployee.ImageIndex = 0
        Me.TreeViewEmployee.ImageList = Me.ImageListTimeView
        Me.TreeViewEmployee.ItemHeight = 20
        Me.TreeViewEmployee.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewEmployee.Name = "TreeViewEmployee"
        Me.TreeViewEmployee.SelectedImageIndex = 3
        Me.TreeViewEmployee.Size = New System.Drawing.Size(229, 494)
        Me.TreeViewEmployee.TabIndex = 9
        '
        'ImageListTimeView
        '
        Me.ImageListTimeView.ImageStream = CType(resources.GetObject("ImageListTimeView.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListTimeView.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListTimeView.Images.SetKeyName(0, "building32.png")
        Me.ImageListTimeView.Images.SetKeyName(1, "group32.png")
        Me.ImageListTimeView.Images.SetKeyName(2, "UserOne16.png")
        Me.ImageListTimeView.Images.SetKeyName(3, "ArrowLeft32_2.png")
        '
        'TabControl1
        '
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(229, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(6, 5)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(689, 494)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ComboBoxWork)
        Me.TabPage1.Controls.Add(Me.ListViewEmpSchedule)
        Me.TabPage1.Controls.Add(Me.ToolStripWorkTime)
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(681, 464)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "กำหนดตารางงาน"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ComboBoxWork
        '
        Me.ComboBoxWork.FormattingEnabled = True
        Me.ComboBoxWork.Location = New System.Drawing.Point(142, 11)
        Me.ComboBoxWork.Name = "ComboBoxWork"
        Me.ComboBoxWork.Size = New System.Drawing.Size(327, 21)
        Me.ComboBoxWork.TabIndex = 4
        '
        'ListViewEmpSchedule
        '
        Me.ListViewEmpSchedule.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader4, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.ListViewEmpSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewEmpSchedule.FullRowSelect = True
        Me.ListViewEmpSchedule.GridLines = True
        Me.ListViewEmpSchedule.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewEmpSchedule.Location = New System.Drawing.Point(3, 39)
        Me.ListViewEmpSchedule.Name = "ListViewEmpSchedule"
        Me.ListViewEmpSchedule.Size = New System.Drawing.Size(675, 422)
        Me.ListViewEmpSchedule.SmallImageList = Me.ImageListTimeView
        Me.ListViewEmpSchedule.TabIndex = 3
        Me.ListViewEmpSchedule.UseCompatibleStateImageBehavior = False
        Me.ListViewEmpSchedule.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "รหัส"
        Me.ColumnHeader1.Width = 50
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "แผนก/ฝ่าย"
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader4.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "ชื่อพนักงาน"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 200
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "ตารางงาน"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader3.Width = 200
        '
        'ToolStripWorkTime
        '
        Me.ToolStripWorkTime.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripLabel3, Me.ToolStripSeparator2, Me.TSB_Run, Me.ToolStripSeparator3, Me.ToolStripButton1})
        Me.ToolStripWorkTime.Location = New System.Drawing.Point(3, 3)
        Me.ToolStripWorkTime.Name = "ToolStripWorkTime"
        Me.ToolStripWorkTime.Size = New System.Drawing.Size(675, 36)
        Me.ToolStripWorkTime.TabIndex = 2
        Me.ToolStripWorkTime.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.AutoSize = False
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(120, 33)
        Me.ToolStripLabel2.Text = "กำหนดตาราง"
        Me.ToolStripLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.AutoSize = False
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(350, 33)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Run
        '
        Me.TSB_Run.Image = My.Resources.Resources.FFW1
        Me.TSB_Run.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Run.Name = "TSB_Run"
        Me.TSB_Run.Size = New System.Drawing.Size(58, 33)
        Me.TSB_Run.Text = "ดำเนินการ"
        Me.TSB_Run.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 36)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DGVCalendar)
        Me.TabPage2.Controls.Add(Me.DTP_FindStart)
        Me.TabPage2.Controls.Add(Me.DTP_FindStop)
        Me.TabPage2.Controls.Add(Me.ToolStripCalendar)
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(681, 464)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ปฎิทินการทำงาน"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DGVCalendar
        '
        Me.DGVCalendar.AllowUserToAddRows = False
        Me.DGVCalendar.AllowUserToDeleteRows = False
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVCalendar.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.DGVCalendar.ColumnHeadersHeight = 30
        Me.DGVCalendar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVCalendar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        Me.DGVCalendar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVCalendar.Location = New System.Drawing.Point(3, 39)
        Me.DGVCalendar.Name = "DGVCalendar"
        Me.DGVCalendar.ReadOnly = True
        Me.DGVCalendar.RowHeadersVisible = False
        Me.DGVCalendar.RowHeadersWidth = 20
        Me.DGVCalendar.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGVCalendar.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVCalendar.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVCalendar.RowTemplate.Height = 60
        Me.DGVCalendar.Size = New System.Drawing.Size(675, 422)
        Me.DGVCalendar.TabIndex = 22
        '
        'Column8
        '
        Me.Column8.HeaderText = ""
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Width = 25
        '
        'Column1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column1.HeaderText = "จันทร์"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 90
        '
        'Column2
        '
        Me.Column2.HeaderText = "อังคาร"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 90
        '
        'Column3
        '
        Me.Column3.HeaderText = "พุธ"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 90
        '
        'Column4
        '
        Me.Column4.HeaderText = "พฤหัสบดี"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 90
        '
        'Column5
        '
        Me.Column5.HeaderText = "ศุกร์"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 90
        '
        'Column6
        '
        Me.Column6.HeaderText = "เสาร์"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 90
        '
        'Column7
        '
        Me.Column7.HeaderText = "อาทิตย์"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 90
        '
        'DTP_FindStart
        '
        Me.DTP_FindStart.Location = New System.Drawing.Point(100, 11)
        Me.DTP_FindStart.Name = "DTP_FindStart"
        Me.DTP_FindStart.Size = New System.Drawing.Size(134, 20)
        Me.DTP_FindStart.TabIndex = 17
        '
        'DTP_FindStop
        '
        Me.DTP_FindStop.Location = New System.Drawing.Point(330, 11)
        Me.DTP_FindStop.Name = "DTP_FindStop"
        Me.DTP_FindStop.Size = New System.Drawing.Size(134, 20)
        Me.DTP_FindStop.TabIndex = 16
        '
        'ToolStripCalendar
        '
        Me.ToolStripCalendar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbl_Firstdate, Me.ToolStripLabel1, Me.tsbl_Lastdate, Me.ToolStripLabel4, Me.ToolStripSeparator1, Me.TSB_FindSch, Me.ToolStripSeparator4})
        Me.ToolStripCalendar.Location = New System.Drawing.Point(3, 3)
        Me.ToolStripCalendar.Name = "ToolStripCalendar"
        Me.ToolStripCalendar.Size = New System.Drawing.Size(675, 36)
        Me.ToolStripCalendar.TabIndex = 21
        Me.ToolStripCalendar.Text = "ToolStrip1"
        '
        'tsbl_Firstdate
        '
        Me.tsbl_Firstdate.AutoSize = False
        Me.tsbl_Firstdate.Name = "tsbl_Firstdate"
        Me.tsbl_Firstdate.Size = New System.Drawing.Size(80, 33)
        Me.tsbl_Firstdate.Text = "จากวันที่"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(150, 33)
        Me.ToolStripLabel1.Text = "                                  "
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
        Me.ToolStripLabel4.Size = New System.Drawing.Size(150, 33)
        Me.ToolStripLabel4.Text = "                           "
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_FindSch
        '
        Me.TSB_FindSch.AutoSize = False
        Me.TSB_FindSch.Image = My.Resources.Resources.Find32_2
        Me.TSB_FindSch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_FindSch.Name = "TSB_FindSch"
        Me.TSB_FindSch.Size = New System.Drawing.Size(50, 33)
        Me.TSB_FindSch.Text = "ค้นหา"
        Me.TSB_FindSch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 36)
        '
        'CMS_LV_Expand
        '
        Me.CMS_LV_Expand.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_DeptExpand, Me.TMI_ExpandAll, Me.TMI_CollapseAll})
        Me.CMS_LV_Expand.Name = "CMS_LV_Expand"
        Me.CMS_LV_Expand.Size = New System.Drawing.Size(176, 70)
        '
        'TSM_DeptExpand
        '
        Me.TSM_DeptExpand.Name = "TSM_DeptExpand"
        Me.TSM_DeptExpand.Size = New System.Drawing.Size(175, 22)
        Me.TSM_DeptExpand.Text = "ขยายออกเฉพาะแผนก"
        '
        'TMI_ExpandAll
        '
        Me.TMI_ExpandAll.Name = "TMI_ExpandAll"
        Me.TMI_ExpandAll.Size = New System.Drawing.Size(175, 22)
        Me.TMI_ExpandAll.Text = "ขยายออกทั้งหมด"
        '
        'TMI_CollapseAll
        '
        Me.TMI_CollapseAll.Name = "TMI_CollapseAll"
        Me.TMI_CollapseAll.Size = New System.Drawing.Size(175, 22)
        Me.TMI_CollapseAll.Text = "เก็บรวมทั้งหมด"
        '
        'CMS_WorkTable
        '
        Me.CMS_WorkTable.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_Run, Me.TSMI_ClearWork})
        Me.CMS_WorkTable.Name = "CMS_WorkTable"
        Me.CMS_WorkTable.Size = New System.Drawing.Size(133, 48)
        '
        'TSMI_Run
        '
        Me.TSMI_Run.Name = "TSMI_Run"
        Me.TSMI_Run.Size = New System.Drawing.Size(132, 22)
        Me.TSMI_Run.Text = "ดำเนินการ"
        '
        'TSMI_ClearWork
        '
        Me.TSMI_ClearWork.Name = "TSMI_ClearWork"
        Me.TSMI_ClearWork.Size = New System.Drawing.Size(132, 22)
        Me.TSMI_ClearWork.Text = "ลบตารางงาน"
        '
        'CMT_WeekEdit
        '
        Me.CMT_WeekEdit.AllowDrop = True
        Me.CMT_WeekEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMT_WE01, Me.CMT_WE02, Me.CMT_WE03, Me.CMT_WE04, Me.CMT_WE05})
        Me.CMT_WeekEdit.Name = "ContextMenuStrip1"
        Me.CMT_WeekEdit.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.CMT_WeekEdit.Size = New System.Drawing.Size(175, 114)
        '
        'CMT_WE01
        '
        Me.CMT_WE01.Name = "CMT_WE01"
        Me.CMT_WE01.Size = New System.Drawing.Size(174, 22)
        Me.CMT_WE01.Text = "กำหนดเป็นวันหยุด"
        '
        'CMT_WE02
        '
        Me.CMT_WE02.Name = "CMT_WE02"
        Me.CMT_WE02.Size = New System.Drawing.Size(174, 22)
        Me.CMT_WE02.Text = "เลือกกำหนดวันทำงาน"
        '
        'CMT_WE03
        '
        Me.CMT_WE03.Name = "CMT_WE03"
        Me.CMT_WE03.Size = New System.Drawing.Size(174, 22)
        Me.CMT_WE03.Text = "ลบกะชั่วคราว"
        '
        'CMT_WE04
        '
        Me.CMT_WE04.Name = "CMT_WE04"
        Me.CMT_WE04.Size = New System.Drawing.Size(174, 22)
        Me.CMT_WE04.Text = "แสดงวันหยุดประจำปี"
        '
        'CMT_WE05
        '
        Me.CMT_WE05.Name = "CMT_WE05"
        Me.CMT_WE05.Size = New System.Drawing.Size(174, 22)
        Me.CMT_WE05.Text = "แสดงวันลางาน"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 33)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'FormSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(918, 516)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TreeViewEmployee)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSchedule"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตารางการทำงานของพนักงาน"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ToolStripWorkTime.ResumeLayout(False)
        Me.ToolStripWorkTime.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DGVCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripCalendar.ResumeLayout(False)
        Me.ToolStripCalendar.PerformLayout()
        Me.CMS_LV_Expand.ResumeLayout(False)
        Me.CMS_WorkTable.ResumeLayout(False)
        Me.CMT_WeekEdit.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TreeViewEmployee As System.Windows.Forms.TreeView
    Friend WithEvents ImageListTimeView As System.Windows.Forms.ImageList
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents CMS_LV_Expand As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TMI_ExpandAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_CollapseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_DeptExpand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DTP_FindStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_FindStop As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboBoxWork As System.Windows.Forms.ComboBox
    Friend WithEvents ListViewEmpSchedule As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripWorkTime As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TSB_Run As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMS_WorkTable As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_Run As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_ClearWork As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DGVCalendar As System.Windows.Forms.DataGridView
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripCalendar As System.Windows.Forms.ToolStrip
    Friend WithEvents TSB_FindSch As System.Windows.Forms.ToolStripButton
    Friend WithEvents CMT_WeekEdit As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMT_WE01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMT_WE02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMT_WE03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMT_WE04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMT_WE05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbl_Firstdate As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbl_Lastdate As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
