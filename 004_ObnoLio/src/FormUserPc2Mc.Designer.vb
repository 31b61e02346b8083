<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUserPc2Mc
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormUserPc2Mc))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lbltext = New System.Windows.Forms.ToolStripStatusLabel
        Me.LblStatusPrefix = New System.Windows.Forms.ToolStripStatusLabel
        Me.PgStatus = New System.Windows.Forms.ToolStripProgressBar
        Me.LblStatusSuffix = New System.Windows.Forms.ToolStripStatusLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PanelUser = New System.Windows.Forms.Panel
        Me.TreeViewDepart = New System.Windows.Forms.TreeView
        Me.dgvDbUser = New System.Windows.Forms.DataGridView
        Me.PcUserTick = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.PcUserMcSN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Panel14 = New System.Windows.Forms.Panel
        Me.CheckBoxUserAll = New System.Windows.Forms.CheckBox
        Me.CB_FilterDBUser = New System.Windows.Forms.CheckBox
        Me.CheckBoxUserOnly = New System.Windows.Forms.CheckBox
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.dgvConnected = New System.Windows.Forms.DataGridView
        Me.Tick = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.McName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.McType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.deviceId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.dgvViewMcUser = New System.Windows.Forms.DataGridView
        Me.UserTick = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.UserSN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UserFp = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UserPw = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.UserCr = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.GroupBoxMcUser = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel13 = New System.Windows.Forms.Panel
        Me.btnUpLoadMcUser = New System.Windows.Forms.Button
        Me.CMS_dgvConnected = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_DvSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_DvUnSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_DvViewUser = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_dgvMcUser = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_McUserHide = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_PcUser = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_PcCheckAll = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_PcUnCheckAll = New System.Windows.Forms.ToolStripMenuItem
        Me.CMS_Treeview = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_3ViewDeptExpand = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_3ViewExpandAll = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_3ViewCollapseAll = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelUser.SuspendLayout()
        CType(Me.dgvDbUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel14.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dgvConnected, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvViewMcUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.GroupBoxMcUser.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.CMS_dgvConnected.SuspendLayout()
        Me.CMS_dgvMcUser.SuspendLayout()
        Me.CMS_PcUser.SuspendLayout()
        Me.CMS_Treeview.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbltext, Me.LblStatusPrefix, Me.PgStatus, Me.LblStatusSuffix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 486)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(911, 29)
        Me.StatusStrip1.TabIndex = 78
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lbltext
        '
        Me.lbltext.Image = My.Resources.Resources.Information32
        Me.lbltext.Name = "lbltext"
        Me.lbltext.Size = New System.Drawing.Size(74, 24)
        Me.lbltext.Text = "สถานะ :  "
        '
        'LblStatusPrefix
        '
        Me.LblStatusPrefix.Name = "LblStatusPrefix"
        Me.LblStatusPrefix.Size = New System.Drawing.Size(62, 24)
        Me.LblStatusPrefix.Text = "พร้อมใช้งาน"
        '
        'PgStatus
        '
        Me.PgStatus.Name = "PgStatus"
        Me.PgStatus.Size = New System.Drawing.Size(500, 23)
        '
        'LblStatusSuffix
        '
        Me.LblStatusSuffix.Name = "LblStatusSuffix"
        Me.LblStatusSuffix.Size = New System.Drawing.Size(36, 24)
        Me.LblStatusSuffix.Text = "100%"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PanelUser)
        Me.Panel1.Controls.Add(Me.Panel14)
        Me.Panel1.Controls.Add(Me.Panel11)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(580, 486)
        Me.Panel1.TabIndex = 79
        '
        'PanelUser
        '
        Me.PanelUser.Controls.Add(Me.TreeViewDepart)
        Me.PanelUser.Controls.Add(Me.dgvDbUser)
        Me.PanelUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelUser.Location = New System.Drawing.Point(10, 65)
        Me.PanelUser.Name = "PanelUser"
        Me.PanelUser.Size = New System.Drawing.Size(570, 365)
        Me.PanelUser.TabIndex = 63
        '
        'TreeViewDepart
        '
        Me.TreeViewDepart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewDepart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewDepart.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewDepart.Name = "TreeViewDepart"
        Me.TreeViewDepart.Size = New System.Drawing.Size(226, 365)
        Me.TreeViewDepart.TabIndex = 54
        '
        'dgvDbUser
        '
        Me.dgvDbUser.AllowUserToAddRows = False
        Me.dgvDbUser.AllowUserToDeleteRows = False
        Me.dgvDbUser.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDbUser.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvDbUser.ColumnHeadersHeight = 25
        Me.dgvDbUser.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PcUserTick, Me.PcUserMcSN, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        Me.dgvDbUser.Dock = System.Windows.Forms.DockStyle.Right
        Me.dgvDbUser.Location = New System.Drawing.Point(226, 0)
        Me.dgvDbUser.MultiSelect = False
        Me.dgvDbUser.Name = "dgvDbUser"
        Me.dgvDbUser.RowHeadersWidth = 5
        Me.dgvDbUser.Size = New System.Drawing.Size(344, 365)
        Me.dgvDbUser.TabIndex = 55
        '
        'PcUserTick
        '
        Me.PcUserTick.HeaderText = ""
        Me.PcUserTick.Name = "PcUserTick"
        Me.PcUserTick.Width = 20
        '
        'PcUserMcSN
        '
        Me.PcUserMcSN.HeaderText = "รหัสที่เครื่อง"
        Me.PcUserMcSN.Name = "PcUserMcSN"
        Me.PcUserMcSN.ReadOnly = True
        Me.PcUserMcSN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PcUserMcSN.Width = 75
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "ชื่อที่เครื่อง"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.Width = 130
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn3.HeaderText = "Fp"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 30
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Pw"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn4.Width = 30
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Cr"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewTextBoxColumn5.Width = 30
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.CheckBoxUserAll)
        Me.Panel14.Controls.Add(Me.CB_FilterDBUser)
        Me.Panel14.Controls.Add(Me.CheckBoxUserOnly)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel14.Location = New System.Drawing.Point(10, 430)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(570, 56)
        Me.Panel14.TabIndex = 62
        '
        'CheckBoxUserAll
        '
        Me.CheckBoxUserAll.AutoSize = True
        Me.CheckBoxUserAll.Checked = True
        Me.CheckBoxUserAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxUserAll.Location = New System.Drawing.Point(372, 21)
        Me.CheckBoxUserAll.Name = "CheckBoxUserAll"
        Me.CheckBoxUserAll.Size = New System.Drawing.Size(153, 17)
        Me.CheckBoxUserAll.TabIndex = 77
        Me.CheckBoxUserAll.Text = "ข้อมูลผู้ใช้งานและลายนิ้วมือ"
        Me.CheckBoxUserAll.UseVisualStyleBackColor = True
        '
        'CB_FilterDBUser
        '
        Me.CB_FilterDBUser.AutoSize = True
        Me.CB_FilterDBUser.Checked = True
        Me.CB_FilterDBUser.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_FilterDBUser.Location = New System.Drawing.Point(6, 21)
        Me.CB_FilterDBUser.Name = "CB_FilterDBUser"
        Me.CB_FilterDBUser.Size = New System.Drawing.Size(163, 17)
        Me.CB_FilterDBUser.TabIndex = 75
        Me.CB_FilterDBUser.Text = "แสดงเฉพาะพนักงานที่มีข้อมูล"
        Me.CB_FilterDBUser.UseVisualStyleBackColor = True
        '
        'CheckBoxUserOnly
        '
        Me.CheckBoxUserOnly.AutoSize = True
        Me.CheckBoxUserOnly.Location = New System.Drawing.Point(242, 21)
        Me.CheckBoxUserOnly.Name = "CheckBoxUserOnly"
        Me.CheckBoxUserOnly.Size = New System.Drawing.Size(120, 17)
        Me.CheckBoxUserOnly.TabIndex = 76
        Me.CheckBoxUserOnly.Text = "เฉพาะข้อมูลผู้ใช้งาน"
        Me.CheckBoxUserOnly.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.GroupBox1)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(10, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(570, 65)
        Me.Panel11.TabIndex = 61
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(521, 57)
        Me.GroupBox1.TabIndex = 71
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Image = My.Resources.Resources.PcPic48
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(103, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(301, 42)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "ข้อมูลผู้ใช้งานในฐานข้อมูลโปรแกรม"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel7
        '
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(10, 486)
        Me.Panel7.TabIndex = 57
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(580, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(14, 486)
        Me.Panel2.TabIndex = 80
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Panel9)
        Me.Panel3.Controls.Add(Me.Panel13)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(594, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(302, 486)
        Me.Panel3.TabIndex = 80
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.dgvConnected)
        Me.Panel5.Controls.Add(Me.Splitter1)
        Me.Panel5.Controls.Add(Me.dgvViewMcUser)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 65)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(302, 365)
        Me.Panel5.TabIndex = 65
        '
        'dgvConnected
        '
        Me.dgvConnected.AllowUserToAddRows = False
        Me.dgvConnected.AllowUserToDeleteRows = False
        Me.dgvConnected.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConnected.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvConnected.ColumnHeadersHeight = 25
        Me.dgvConnected.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tick, Me.McName, Me.McType, Me.deviceId})
        Me.dgvConnected.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvConnected.Location = New System.Drawing.Point(0, 0)
        Me.dgvConnected.MultiSelect = False
        Me.dgvConnected.Name = "dgvConnected"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConnected.RowHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvConnected.RowHeadersWidth = 5
        Me.dgvConnected.Size = New System.Drawing.Size(302, 88)
        Me.dgvConnected.TabIndex = 61
        '
        'Tick
        '
        Me.Tick.HeaderText = ""
        Me.Tick.Name = "Tick"
        Me.Tick.Width = 35
        '
        'McName
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.McName.DefaultCellStyle = DataGridViewCellStyle6
        Me.McName.HeaderText = "ชื่อเครื่อง"
        Me.McName.Name = "McName"
        Me.McName.ReadOnly = True
        Me.McName.Width = 140
        '
        'McType
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.McType.DefaultCellStyle = DataGridViewCellStyle3
        Me.McType.HeaderText = "เครื่องรุ่น"
        Me.McType.Name = "McType"
        Me.McType.ReadOnly = True
        '
        'deviceId
        '
        Me.deviceId.HeaderText = "deviceId"
        Me.deviceId.Name = "deviceId"
        Me.deviceId.Visible = False
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 88)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(302, 3)
        Me.Splitter1.TabIndex = 66
        Me.Splitter1.TabStop = False
        '
        'dgvViewMcUser
        '
        Me.dgvViewMcUser.AllowUserToAddRows = False
        Me.dgvViewMcUser.AllowUserToDeleteRows = False
        Me.dgvViewMcUser.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvViewMcUser.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvViewMcUser.ColumnHeadersHeight = 25
        Me.dgvViewMcUser.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.UserTick, Me.UserSN, Me.UserName, Me.UserFp, Me.UserPw, Me.UserCr})
        Me.dgvViewMcUser.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgvViewMcUser.Location = New System.Drawing.Point(0, 91)
        Me.dgvViewMcUser.MultiSelect = False
        Me.dgvViewMcUser.Name = "dgvViewMcUser"
        Me.dgvViewMcUser.RowHeadersWidth = 5
        Me.dgvViewMcUser.Size = New System.Drawing.Size(302, 274)
        Me.dgvViewMcUser.TabIndex = 65
        '
        'UserTick
        '
        Me.UserTick.HeaderText = ""
        Me.UserTick.Name = "UserTick"
        Me.UserTick.Visible = False
        Me.UserTick.Width = 20
        '
        'UserSN
        '
        Me.UserSN.HeaderText = "รหัสที่เครื่อง"
        Me.UserSN.Name = "UserSN"
        Me.UserSN.ReadOnly = True
        Me.UserSN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.UserSN.Width = 85
        '
        'UserName
        '
        Me.UserName.HeaderText = "ชื่อที่เครื่อง"
        Me.UserName.Name = "UserName"
        Me.UserName.ReadOnly = True
        Me.UserName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'UserFp
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UserFp.DefaultCellStyle = DataGridViewCellStyle4
        Me.UserFp.HeaderText = "Fp"
        Me.UserFp.Name = "UserFp"
        Me.UserFp.ReadOnly = True
        Me.UserFp.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.UserFp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UserFp.Width = 30
        '
        'UserPw
        '
        Me.UserPw.HeaderText = "Pw"
        Me.UserPw.Name = "UserPw"
        Me.UserPw.ReadOnly = True
        Me.UserPw.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.UserPw.Width = 30
        '
        'UserCr
        '
        Me.UserCr.HeaderText = "Cr"
        Me.UserCr.Name = "UserCr"
        Me.UserCr.ReadOnly = True
        Me.UserCr.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.UserCr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.UserCr.Width = 30
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.GroupBoxMcUser)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(302, 65)
        Me.Panel9.TabIndex = 59
        '
        'GroupBoxMcUser
        '
        Me.GroupBoxMcUser.Controls.Add(Me.Label5)
        Me.GroupBoxMcUser.Location = New System.Drawing.Point(5, 1)
        Me.GroupBoxMcUser.Name = "GroupBoxMcUser"
        Me.GroupBoxMcUser.Size = New System.Drawing.Size(282, 57)
        Me.GroupBoxMcUser.TabIndex = 70
        Me.GroupBoxMcUser.TabStop = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Image = My.Resources.Resources.F30_32
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(21, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(237, 39)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "ข้อมูลผู้ใช้งานในตัวเครื่อง"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.btnUpLoadMcUser)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel13.Location = New System.Drawing.Point(0, 430)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(302, 56)
        Me.Panel13.TabIndex = 62
        '
        'btnUpLoadMcUser
        '
        Me.btnUpLoadMcUser.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnUpLoadMcUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnUpLoadMcUser.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnUpLoadMcUser.Image = My.Resources.Resources.McUpload
        Me.btnUpLoadMcUser.Location = New System.Drawing.Point(61, 6)
        Me.btnUpLoadMcUser.Name = "btnUpLoadMcUser"
        Me.btnUpLoadMcUser.Size = New System.Drawing.Size(181, 44)
        Me.btnUpLoadMcUser.TabIndex = 74
        Me.btnUpLoadMcUser.Text = "ส่งข้อมูลไปที่เครื่อง"
        Me.btnUpLoadMcUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnUpLoadMcUser.UseVisualStyleBackColor = False
        '
        'CMS_dgvConnected
        '
        Me.CMS_dgvConnected.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_DvSelectAll, Me.TSMI_DvUnSelectAll, Me.TSMI_DvViewUser})
        Me.CMS_dgvConnected.Name = "CMS_dgvConnected"
        Me.CMS_dgvConnected.Size = New System.Drawing.Size(160, 70)
        '
        'TSMI_DvSelectAll
        '
        Me.TSMI_DvSelectAll.Name = "TSMI_DvSelectAll"
        Me.TSMI_DvSelectAll.Size = New System.Drawing.Size(159, 22)
        Me.TSMI_DvSelectAll.Text = "เลือกทั้งหมด"
        '
        'TSMI_DvUnSelectAll
        '
        Me.TSMI_DvUnSelectAll.Name = "TSMI_DvUnSelectAll"
        Me.TSMI_DvUnSelectAll.Size = New System.Drawing.Size(159, 22)
        Me.TSMI_DvUnSelectAll.Text = "ไม่เลือกทั้งหมด"
        '
        'TSMI_DvViewUser
        '
        Me.TSMI_DvViewUser.Name = "TSMI_DvViewUser"
        Me.TSMI_DvViewUser.Size = New System.Drawing.Size(159, 22)
        Me.TSMI_DvViewUser.Text = "แสดงผู้ใช้ในเครื่อง"
        '
        'CMS_dgvMcUser
        '
        Me.CMS_dgvMcUser.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_McUserHide})
        Me.CMS_dgvMcUser.Name = "CMS_dgvMcUser"
        Me.CMS_dgvMcUser.Size = New System.Drawing.Size(116, 26)
        '
        'TSMI_McUserHide
        '
        Me.TSMI_McUserHide.Name = "TSMI_McUserHide"
        Me.TSMI_McUserHide.Size = New System.Drawing.Size(115, 22)
        Me.TSMI_McUserHide.Text = "ปิดตาราง"
        '
        'CMS_PcUser
        '
        Me.CMS_PcUser.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_PcCheckAll, Me.TSMI_PcUnCheckAll})
        Me.CMS_PcUser.Name = "CMS_PcUser"
        Me.CMS_PcUser.Size = New System.Drawing.Size(147, 48)
        '
        'TSMI_PcCheckAll
        '
        Me.TSMI_PcCheckAll.Name = "TSMI_PcCheckAll"
        Me.TSMI_PcCheckAll.Size = New System.Drawing.Size(146, 22)
        Me.TSMI_PcCheckAll.Text = "เลือกทั้งหมด"
        '
        'TSMI_PcUnCheckAll
        '
        Me.TSMI_PcUnCheckAll.Name = "TSMI_PcUnCheckAll"
        Me.TSMI_PcUnCheckAll.Size = New System.Drawing.Size(146, 22)
        Me.TSMI_PcUnCheckAll.Text = "ไม่เลือกทั้งหมด"
        '
        'CMS_Treeview
        '
        Me.CMS_Treeview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_3ViewDeptExpand, Me.TSMI_3ViewExpandAll, Me.TSMI_3ViewCollapseAll})
        Me.CMS_Treeview.Name = "CMS_Treeview"
        Me.CMS_Treeview.Size = New System.Drawing.Size(154, 70)
        '
        'TSMI_3ViewDeptExpand
        '
        Me.TSMI_3ViewDeptExpand.Name = "TSMI_3ViewDeptExpand"
        Me.TSMI_3ViewDeptExpand.Size = New System.Drawing.Size(153, 22)
        Me.TSMI_3ViewDeptExpand.Text = "ขยายแผนกหลัก"
        '
        'TSMI_3ViewExpandAll
        '
        Me.TSMI_3ViewExpandAll.Name = "TSMI_3ViewExpandAll"
        Me.TSMI_3ViewExpandAll.Size = New System.Drawing.Size(153, 22)
        Me.TSMI_3ViewExpandAll.Text = "ขยายออกทั้งหมด"
        '
        'TSMI_3ViewCollapseAll
        '
        Me.TSMI_3ViewCollapseAll.Name = "TSMI_3ViewCollapseAll"
        Me.TSMI_3ViewCollapseAll.Size = New System.Drawing.Size(153, 22)
        Me.TSMI_3ViewCollapseAll.Text = "ย่อเข้าทั้งหมด"
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(896, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(15, 486)
        Me.Panel4.TabIndex = 81
        '
        'FormUserPc2Mc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(911, 515)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "FormUserPc2Mc"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การจัดการผู้ใช้งาน PC >> MC"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.PanelUser.ResumeLayout(False)
        CType(Me.dgvDbUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        CType(Me.dgvConnected, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvViewMcUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.GroupBoxMcUser.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.CMS_dgvConnected.ResumeLayout(False)
        Me.CMS_dgvMcUser.ResumeLayout(False)
        Me.CMS_PcUser.ResumeLayout(False)
        Me.CMS_Treeview.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lbltext As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LblStatusPrefix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PgStatus As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents LblStatusSuffix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents CheckBoxUserAll As System.Windows.Forms.CheckBox
    Friend WithEvents CB_FilterDBUser As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxUserOnly As System.Windows.Forms.CheckBox
    Friend WithEvents PanelUser As System.Windows.Forms.Panel
    Friend WithEvents dgvDbUser As System.Windows.Forms.DataGridView
    Friend WithEvents TreeViewDepart As System.Windows.Forms.TreeView
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxMcUser As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents btnUpLoadMcUser As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents dgvViewMcUser As System.Windows.Forms.DataGridView
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents CMS_dgvConnected As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_DvSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_DvUnSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_DvViewUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_dgvMcUser As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_McUserHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvConnected As System.Windows.Forms.DataGridView
    Friend WithEvents CMS_PcUser As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_PcCheckAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_PcUnCheckAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Treeview As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_3ViewDeptExpand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_3ViewExpandAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_3ViewCollapseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents PcUserTick As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PcUserMcSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Tick As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents McName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents McType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents deviceId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserTick As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents UserSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserFp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserPw As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents UserCr As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
