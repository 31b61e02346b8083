<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUserMc2Pc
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormUserMc2Pc))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lbltext = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblStatusPrefix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PgStatus = New System.Windows.Forms.ToolStripProgressBar()
        Me.LblStatusSuffix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CMS_UserMC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TickMcAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnTickMcAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearLvMc = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReadMCLv = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.TreeViewDepart = New System.Windows.Forms.TreeView()
        Me.dgvDbUser = New System.Windows.Forms.DataGridView()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.btnSaveTodatabase = New System.Windows.Forms.Button()
        Me.CheckBoxUserAll = New System.Windows.Forms.CheckBox()
        Me.CB_FilterDBUser = New System.Windows.Forms.CheckBox()
        Me.CheckBoxUserOnly = New System.Windows.Forms.CheckBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.dgvViewMcUser = New System.Windows.Forms.DataGridView()
        Me.UserTick = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.UserSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserFp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserPw = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.UserCr = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.GroupBoxMcUser = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.btnLoadMcUser = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.CMS_Treeview = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_3ViewDeptExpand = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_3ViewExpandAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_3ViewCollapseAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cbLoadNameOnly = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1.SuspendLayout()
        Me.CMS_UserMC.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.dgvDbUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel12.SuspendLayout()
        CType(Me.dgvViewMcUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.GroupBoxMcUser.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.CMS_Treeview.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbltext, Me.LblStatusPrefix, Me.PgStatus, Me.LblStatusSuffix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 486)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(925, 29)
        Me.StatusStrip1.TabIndex = 77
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
        'CMS_UserMC
        '
        Me.CMS_UserMC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TickMcAll, Me.UnTickMcAll, Me.ClearLvMc, Me.ReadMCLv})
        Me.CMS_UserMC.Name = "CMS_UserMC"
        Me.CMS_UserMC.Size = New System.Drawing.Size(175, 92)
        '
        'TickMcAll
        '
        Me.TickMcAll.Name = "TickMcAll"
        Me.TickMcAll.Size = New System.Drawing.Size(174, 22)
        Me.TickMcAll.Text = "เลือกทั้งหมด"
        '
        'UnTickMcAll
        '
        Me.UnTickMcAll.Name = "UnTickMcAll"
        Me.UnTickMcAll.Size = New System.Drawing.Size(174, 22)
        Me.UnTickMcAll.Text = "ไม่เลือกทั้งหมด"
        '
        'ClearLvMc
        '
        Me.ClearLvMc.Name = "ClearLvMc"
        Me.ClearLvMc.Size = New System.Drawing.Size(174, 22)
        Me.ClearLvMc.Text = "ลบข้อมูลที่แสดง"
        '
        'ReadMCLv
        '
        Me.ReadMCLv.Name = "ReadMCLv"
        Me.ReadMCLv.Size = New System.Drawing.Size(174, 22)
        Me.ReadMCLv.Text = "โหลดข้อมูลจากเครื่อง"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel10)
        Me.Panel3.Controls.Add(Me.Panel11)
        Me.Panel3.Controls.Add(Me.Panel14)
        Me.Panel3.Controls.Add(Me.Panel7)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(368, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(557, 486)
        Me.Panel3.TabIndex = 80
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.TreeViewDepart)
        Me.Panel10.Controls.Add(Me.dgvDbUser)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Location = New System.Drawing.Point(0, 65)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(547, 365)
        Me.Panel10.TabIndex = 59
        '
        'TreeViewDepart
        '
        Me.TreeViewDepart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewDepart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewDepart.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewDepart.Name = "TreeViewDepart"
        Me.TreeViewDepart.Size = New System.Drawing.Size(228, 365)
        Me.TreeViewDepart.TabIndex = 54
        '
        'dgvDbUser
        '
        Me.dgvDbUser.AllowUserToAddRows = False
        Me.dgvDbUser.AllowUserToDeleteRows = False
        Me.dgvDbUser.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDbUser.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDbUser.ColumnHeadersHeight = 25
        Me.dgvDbUser.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        Me.dgvDbUser.Dock = System.Windows.Forms.DockStyle.Right
        Me.dgvDbUser.Location = New System.Drawing.Point(228, 0)
        Me.dgvDbUser.MultiSelect = False
        Me.dgvDbUser.Name = "dgvDbUser"
        Me.dgvDbUser.RowHeadersWidth = 5
        Me.dgvDbUser.Size = New System.Drawing.Size(319, 365)
        Me.dgvDbUser.TabIndex = 55
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = ""
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Visible = False
        Me.DataGridViewCheckBoxColumn1.Width = 20
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "รหัสที่เครื่อง"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.Width = 75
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle2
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
        Me.DataGridViewTextBoxColumn5.Width = 30
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.GroupBox1)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(547, 65)
        Me.Panel11.TabIndex = 60
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(507, 57)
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
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.btnSaveTodatabase)
        Me.Panel14.Controls.Add(Me.CheckBoxUserAll)
        Me.Panel14.Controls.Add(Me.CB_FilterDBUser)
        Me.Panel14.Controls.Add(Me.CheckBoxUserOnly)
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel14.Location = New System.Drawing.Point(0, 430)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(547, 56)
        Me.Panel14.TabIndex = 61
        '
        'btnSaveTodatabase
        '
        Me.btnSaveTodatabase.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnSaveTodatabase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnSaveTodatabase.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSaveTodatabase.Image = My.Resources.Resources.SaveData32
        Me.btnSaveTodatabase.Location = New System.Drawing.Point(294, 6)
        Me.btnSaveTodatabase.Name = "btnSaveTodatabase"
        Me.btnSaveTodatabase.Size = New System.Drawing.Size(186, 44)
        Me.btnSaveTodatabase.TabIndex = 78
        Me.btnSaveTodatabase.Text = "บันทึกข้อมูล"
        Me.btnSaveTodatabase.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSaveTodatabase.UseVisualStyleBackColor = False
        '
        'CheckBoxUserAll
        '
        Me.CheckBoxUserAll.AutoSize = True
        Me.CheckBoxUserAll.Checked = True
        Me.CheckBoxUserAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxUserAll.Location = New System.Drawing.Point(65, 36)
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
        Me.CB_FilterDBUser.Location = New System.Drawing.Point(65, 3)
        Me.CB_FilterDBUser.Name = "CB_FilterDBUser"
        Me.CB_FilterDBUser.Size = New System.Drawing.Size(163, 17)
        Me.CB_FilterDBUser.TabIndex = 75
        Me.CB_FilterDBUser.Text = "แสดงเฉพาะพนักงานที่มีข้อมูล"
        Me.CB_FilterDBUser.UseVisualStyleBackColor = True
        '
        'CheckBoxUserOnly
        '
        Me.CheckBoxUserOnly.AutoSize = True
        Me.CheckBoxUserOnly.Location = New System.Drawing.Point(65, 19)
        Me.CheckBoxUserOnly.Name = "CheckBoxUserOnly"
        Me.CheckBoxUserOnly.Size = New System.Drawing.Size(120, 17)
        Me.CheckBoxUserOnly.TabIndex = 76
        Me.CheckBoxUserOnly.Text = "เฉพาะข้อมูลผู้ใช้งาน"
        Me.CheckBoxUserOnly.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(547, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(10, 486)
        Me.Panel7.TabIndex = 56
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel12)
        Me.Panel4.Controls.Add(Me.Panel9)
        Me.Panel4.Controls.Add(Me.Panel8)
        Me.Panel4.Controls.Add(Me.Panel13)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(349, 486)
        Me.Panel4.TabIndex = 81
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.dgvViewMcUser)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(10, 65)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(339, 365)
        Me.Panel12.TabIndex = 59
        '
        'dgvViewMcUser
        '
        Me.dgvViewMcUser.AllowUserToAddRows = False
        Me.dgvViewMcUser.AllowUserToDeleteRows = False
        Me.dgvViewMcUser.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvViewMcUser.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvViewMcUser.ColumnHeadersHeight = 25
        Me.dgvViewMcUser.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.UserTick, Me.UserSN, Me.UserName, Me.UserFp, Me.UserPw, Me.UserCr})
        Me.dgvViewMcUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvViewMcUser.Location = New System.Drawing.Point(0, 0)
        Me.dgvViewMcUser.MultiSelect = False
        Me.dgvViewMcUser.Name = "dgvViewMcUser"
        Me.dgvViewMcUser.RowHeadersWidth = 5
        Me.dgvViewMcUser.Size = New System.Drawing.Size(339, 365)
        Me.dgvViewMcUser.TabIndex = 0
        '
        'UserTick
        '
        Me.UserTick.HeaderText = ""
        Me.UserTick.Name = "UserTick"
        Me.UserTick.Width = 20
        '
        'UserSN
        '
        DataGridViewCellStyle4.NullValue = Nothing
        Me.UserSN.DefaultCellStyle = DataGridViewCellStyle4
        Me.UserSN.HeaderText = "รหัสที่เครื่อง"
        Me.UserSN.Name = "UserSN"
        Me.UserSN.ReadOnly = True
        Me.UserSN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.UserSN.Width = 75
        '
        'UserName
        '
        Me.UserName.HeaderText = "ชื่อที่เครื่อง"
        Me.UserName.Name = "UserName"
        Me.UserName.ReadOnly = True
        Me.UserName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.UserName.Width = 130
        '
        'UserFp
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.UserFp.DefaultCellStyle = DataGridViewCellStyle5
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
        Me.UserCr.Width = 30
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.GroupBoxMcUser)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(10, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(339, 65)
        Me.Panel9.TabIndex = 58
        '
        'GroupBoxMcUser
        '
        Me.GroupBoxMcUser.Controls.Add(Me.Label5)
        Me.GroupBoxMcUser.Location = New System.Drawing.Point(6, 1)
        Me.GroupBoxMcUser.Name = "GroupBoxMcUser"
        Me.GroupBoxMcUser.Size = New System.Drawing.Size(327, 57)
        Me.GroupBoxMcUser.TabIndex = 70
        Me.GroupBoxMcUser.TabStop = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Image = My.Resources.Resources.F30_32
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Location = New System.Drawing.Point(45, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(242, 39)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "ข้อมูลผู้ใช้งานในตัวเครื่อง"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel8
        '
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(10, 430)
        Me.Panel8.TabIndex = 57
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.cbLoadNameOnly)
        Me.Panel13.Controls.Add(Me.btnLoadMcUser)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel13.Location = New System.Drawing.Point(0, 430)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(349, 56)
        Me.Panel13.TabIndex = 60
        '
        'btnLoadMcUser
        '
        Me.btnLoadMcUser.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnLoadMcUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnLoadMcUser.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnLoadMcUser.Image = My.Resources.Resources.McDownload
        Me.btnLoadMcUser.Location = New System.Drawing.Point(152, 6)
        Me.btnLoadMcUser.Name = "btnLoadMcUser"
        Me.btnLoadMcUser.Size = New System.Drawing.Size(181, 44)
        Me.btnLoadMcUser.TabIndex = 74
        Me.btnLoadMcUser.Text = "แสดงข้อมูลในตัวเครื่อง"
        Me.btnLoadMcUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnLoadMcUser.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(349, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(19, 486)
        Me.Panel5.TabIndex = 84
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
        'cbLoadNameOnly
        '
        Me.cbLoadNameOnly.AutoSize = True
        Me.cbLoadNameOnly.Location = New System.Drawing.Point(16, 21)
        Me.cbLoadNameOnly.Name = "cbLoadNameOnly"
        Me.cbLoadNameOnly.Size = New System.Drawing.Size(108, 17)
        Me.cbLoadNameOnly.TabIndex = 77
        Me.cbLoadNameOnly.Text = "เฉพาะชื่อและรหัส"
        Me.cbLoadNameOnly.UseVisualStyleBackColor = True
        '
        'FormUserMc2Pc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(925, 515)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "FormUserMc2Pc"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การจัดการผู้ใช้งาน MC >> PC"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.CMS_UserMC.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        CType(Me.dgvDbUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        CType(Me.dgvViewMcUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.GroupBoxMcUser.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.CMS_Treeview.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbltext As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CMS_UserMC As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TickMcAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnTickMcAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearLvMc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadMCLv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents LblStatusPrefix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TreeViewDepart As System.Windows.Forms.TreeView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents btnSaveTodatabase As System.Windows.Forms.Button
    Friend WithEvents CheckBoxUserAll As System.Windows.Forms.CheckBox
    Friend WithEvents CB_FilterDBUser As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxUserOnly As System.Windows.Forms.CheckBox
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents btnLoadMcUser As System.Windows.Forms.Button
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxMcUser As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents PgStatus As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents LblStatusSuffix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvViewMcUser As System.Windows.Forms.DataGridView
    Friend WithEvents dgvDbUser As System.Windows.Forms.DataGridView
    Friend WithEvents CMS_Treeview As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_3ViewDeptExpand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_3ViewExpandAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_3ViewCollapseAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents UserTick As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents UserSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserFp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserPw As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents UserCr As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cbLoadNameOnly As System.Windows.Forms.CheckBox
End Class
