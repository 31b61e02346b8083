<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAdminManage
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAdminManage))
        Dim Node3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("View location database")
        Dim Node4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Edit location database")
        Dim Node2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Select database", New System.Windows.Forms.TreeNode() {Node3, Node4})
        Dim Node6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("View users privilege")
        Dim Node7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add/Edit/Delete users privilege")
        Dim Node5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Users privilege", New System.Windows.Forms.TreeNode() {Node6, Node7})
        Dim Node8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Backup database")
        Dim Node10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("View genaral setting")
        Dim Node11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Edit genaral setting")
        Dim Node9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Genaral setting", New System.Windows.Forms.TreeNode() {Node10, Node11})
        Dim Node12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Advance setting")
        Dim Node13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Enter a password before close")
        Dim Node1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Setting", New System.Windows.Forms.TreeNode() {Node2, Node5, Node8, Node9, Node12, Node13})
        Dim Node32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Open device setting")
        Dim Node33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add/Edit/Delete device setting")
        Dim Node31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Device setting", New System.Windows.Forms.TreeNode() {Node32, Node33})
        Dim Node51 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Connect/Disconnect")
        Dim Node42 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Device connection", New System.Windows.Forms.TreeNode() {Node51})
        Dim Node35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Open device info")
        Dim Node36 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Edit device info")
        Dim Node37 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Delete data in device")
        Dim Node34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Device info", New System.Windows.Forms.TreeNode() {Node35, Node36, Node37})
        Dim Node39 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Download user")
        Dim Node40 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Upload user")
        Dim Node38 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Device user", New System.Windows.Forms.TreeNode() {Node39, Node40})
        Dim Node41 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Download time")
        Dim Node44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set lock/unlock info")
        Dim Node46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Open door")
        Dim Node45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Read lock/unlock info")
        Dim Node47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time zone")
        Dim Node48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Group time zone")
        Dim Node49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Unlock combine")
        Dim Node50 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Set user lock/unlock")
        Dim Node43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Door setting", New System.Windows.Forms.TreeNode() {Node44, Node46, Node45, Node47, Node48, Node49, Node50})
        Dim Node30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time device", New System.Windows.Forms.TreeNode() {Node31, Node42, Node34, Node38, Node41, Node43})
        Dim Node62 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Open company list")
        Dim Node63 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add/Edit/Delete company list")
        Dim Node61 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Company", New System.Windows.Forms.TreeNode() {Node62, Node63})
        Dim Node65 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Open department list")
        Dim Node66 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add/Edit/Delete department list")
        Dim Node64 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Department", New System.Windows.Forms.TreeNode() {Node65, Node66})
        Dim Node69 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Personal info")
        Dim Node70 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Device info")
        Dim Node71 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Work time info")
        Dim Node72 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Financial info")
        Dim Node68 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Employee info", New System.Windows.Forms.TreeNode() {Node69, Node70, Node71, Node72})
        Dim Node73 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add/Edit/Delete employee info")
        Dim Node74 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Imports user info")
        Dim Node67 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Employee", New System.Windows.Forms.TreeNode() {Node68, Node73, Node74})
        Dim Node76 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Open holiday list")
        Dim Node77 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add/Edit/Delete holiday list")
        Dim Node75 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Holiday", New System.Windows.Forms.TreeNode() {Node76, Node77})
        Dim Node79 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Open leave info")
        Dim Node80 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add/Edit/Delete leave info")
        Dim Node81 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Update leave topic")
        Dim Node82 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Leave report")
        Dim Node78 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Leave", New System.Windows.Forms.TreeNode() {Node79, Node80, Node81, Node82})
        Dim Node60 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Personal", New System.Windows.Forms.TreeNode() {Node61, Node64, Node67, Node75, Node78})
        Dim Node92 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Open time table info")
        Dim Node93 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add/Edit/Delete time table")
        Dim Node91 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time table", New System.Windows.Forms.TreeNode() {Node92, Node93})
        Dim Node95 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Open day table info")
        Dim Node96 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add/Edit/Delete day table")
        Dim Node94 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Day table", New System.Windows.Forms.TreeNode() {Node95, Node96})
        Dim Node98 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Open work schedule")
        Dim Node99 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add/Edit/Delete work schedule")
        Dim Node97 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Work schedule", New System.Windows.Forms.TreeNode() {Node98, Node99})
        Dim Node101 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Open work table")
        Dim Node102 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add/Edit/Delete work table")
        Dim Node100 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Work table", New System.Windows.Forms.TreeNode() {Node101, Node102})
        Dim Node111 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Open time log")
        Dim Node112 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time log display setting")
        Dim Node113 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Print/Export time log")
        Dim Node110 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time log", New System.Windows.Forms.TreeNode() {Node111, Node112, Node113})
        Dim Node104 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Calculate time")
        Dim Node105 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Edit in-out time")
        Dim Node106 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Filter display")
        Dim Node107 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Display setting")
        Dim Node108 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Print report")
        Dim Node109 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Export data")
        Dim Node103 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Calculation work time", New System.Windows.Forms.TreeNode() {Node104, Node105, Node106, Node107, Node108, Node109})
        Dim Node90 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time manage", New System.Windows.Forms.TreeNode() {Node91, Node94, Node97, Node100, Node110, Node103})
        Dim Node121 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("About program")
        Dim Node123 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Open application log")
        Dim Node124 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Delete application log")
        Dim Node125 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Application report")
        Dim Node122 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Application log", New System.Windows.Forms.TreeNode() {Node123, Node124, Node125})
        Dim Node120 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Application info", New System.Windows.Forms.TreeNode() {Node121, Node122})
        Me.Admin_Bar = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.TSB_Add = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_Edit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_Delete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ButtonSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.CMS_Admin = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_CheckAll = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_UnCheckAll = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_TreeviewDefault = New System.Windows.Forms.ToolStripMenuItem
        Me.DgvAdmins = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TreeViewPrivilege = New System.Windows.Forms.TreeView
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TreeViewDepartment = New System.Windows.Forms.TreeView
        Me.CMS_AdminDept = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_CheckAll_Dept = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_UnCheckAll_Dept = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMI_TreeviewDefault_Dept = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        CType(Me.Admin_Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Admin_Bar.SuspendLayout()
        Me.CMS_Admin.SuspendLayout()
        CType(Me.DgvAdmins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.CMS_AdminDept.SuspendLayout()
        Me.SuspendLayout()
        '
        'Admin_Bar
        '
        Me.Admin_Bar.AddNewItem = Nothing
        Me.Admin_Bar.CountItem = Nothing
        Me.Admin_Bar.DeleteItem = Nothing
        Me.Admin_Bar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Add, Me.ToolStripSeparator1, Me.TSB_Edit, Me.ToolStripSeparator4, Me.TSB_Delete, Me.ToolStripSeparator2, Me.ButtonSave, Me.ToolStripSeparator3})
        Me.Admin_Bar.Location = New System.Drawing.Point(0, 0)
        Me.Admin_Bar.MoveFirstItem = Nothing
        Me.Admin_Bar.MoveLastItem = Nothing
        Me.Admin_Bar.MoveNextItem = Nothing
        Me.Admin_Bar.MovePreviousItem = Nothing
        Me.Admin_Bar.Name = "Admin_Bar"
        Me.Admin_Bar.PositionItem = Nothing
        Me.Admin_Bar.Size = New System.Drawing.Size(564, 36)
        Me.Admin_Bar.TabIndex = 20
        Me.Admin_Bar.Text = "adminbar"
        '
        'TSB_Add
        '
        Me.TSB_Add.AutoSize = False
        Me.TSB_Add.Image = CType(resources.GetObject("TSB_Add.Image"), System.Drawing.Image)
        Me.TSB_Add.Name = "TSB_Add"
        Me.TSB_Add.RightToLeftAutoMirrorImage = True
        Me.TSB_Add.Size = New System.Drawing.Size(60, 33)
        Me.TSB_Add.Text = "เพิ่ม"
        Me.TSB_Add.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Edit
        '
        Me.TSB_Edit.AutoSize = False
        Me.TSB_Edit.Image = My.Resources.Resources.Edit
        Me.TSB_Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Edit.Name = "TSB_Edit"
        Me.TSB_Edit.Size = New System.Drawing.Size(60, 33)
        Me.TSB_Edit.Text = "แก้ไข"
        Me.TSB_Edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Delete
        '
        Me.TSB_Delete.AutoSize = False
        Me.TSB_Delete.Image = CType(resources.GetObject("TSB_Delete.Image"), System.Drawing.Image)
        Me.TSB_Delete.Name = "TSB_Delete"
        Me.TSB_Delete.RightToLeftAutoMirrorImage = True
        Me.TSB_Delete.Size = New System.Drawing.Size(60, 33)
        Me.TSB_Delete.Text = "ลบ"
        Me.TSB_Delete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'ButtonSave
        '
        Me.ButtonSave.Image = My.Resources.Resources.Save
        Me.ButtonSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(61, 33)
        Me.ButtonSave.Text = "บันทึกสิทธิ"
        Me.ButtonSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 36)
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(20, 20)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'CMS_Admin
        '
        Me.CMS_Admin.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_CheckAll, Me.TSMI_UnCheckAll, Me.TSMI_TreeviewDefault})
        Me.CMS_Admin.Name = "CMS_Admin"
        Me.CMS_Admin.Size = New System.Drawing.Size(170, 70)
        '
        'TSMI_CheckAll
        '
        Me.TSMI_CheckAll.Name = "TSMI_CheckAll"
        Me.TSMI_CheckAll.Size = New System.Drawing.Size(169, 22)
        Me.TSMI_CheckAll.Text = "เลือกทั้งหมด"
        '
        'TSMI_UnCheckAll
        '
        Me.TSMI_UnCheckAll.Name = "TSMI_UnCheckAll"
        Me.TSMI_UnCheckAll.Size = New System.Drawing.Size(169, 22)
        Me.TSMI_UnCheckAll.Text = "ไม่เลือกทั้งหมด"
        '
        'TSMI_TreeviewDefault
        '
        Me.TSMI_TreeviewDefault.Name = "TSMI_TreeviewDefault"
        Me.TSMI_TreeviewDefault.Size = New System.Drawing.Size(169, 22)
        Me.TSMI_TreeviewDefault.Text = "จัดกลุ่มตามค่าเริ่มต้น"
        '
        'DgvAdmins
        '
        Me.DgvAdmins.AllowUserToAddRows = False
        Me.DgvAdmins.AllowUserToDeleteRows = False
        Me.DgvAdmins.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvAdmins.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DgvAdmins.ColumnHeadersHeight = 30
        Me.DgvAdmins.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.DgvAdmins.Dock = System.Windows.Forms.DockStyle.Left
        Me.DgvAdmins.Location = New System.Drawing.Point(0, 36)
        Me.DgvAdmins.MultiSelect = False
        Me.DgvAdmins.Name = "DgvAdmins"
        Me.DgvAdmins.ReadOnly = True
        Me.DgvAdmins.RowHeadersWidth = 5
        Me.DgvAdmins.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvAdmins.Size = New System.Drawing.Size(199, 458)
        Me.DgvAdmins.TabIndex = 28
        '
        'Column1
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column1.HeaderText = "รายชื่อผู้ดูแลระบบ"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 170
        '
        'Column2
        '
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 20
        '
        'TreeViewPrivilege
        '
        Me.TreeViewPrivilege.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewPrivilege.CheckBoxes = True
        Me.TreeViewPrivilege.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewPrivilege.FullRowSelect = True
        Me.TreeViewPrivilege.Location = New System.Drawing.Point(3, 3)
        Me.TreeViewPrivilege.Name = "TreeViewPrivilege"
        Node3.Name = "Node3"
        Node3.Tag = "3"
        Node3.Text = "View location database"
        Node4.Name = "Node4"
        Node4.Tag = "4"
        Node4.Text = "Edit location database"
        Node2.Name = "Node2"
        Node2.Tag = "2"
        Node2.Text = "Select database"
        Node6.Name = "Node6"
        Node6.Tag = "6"
        Node6.Text = "View users privilege"
        Node7.Name = "Node7"
        Node7.Tag = "7"
        Node7.Text = "Add/Edit/Delete users privilege"
        Node5.Name = "Node5"
        Node5.Tag = "5"
        Node5.Text = "Users privilege"
        Node8.Name = "Node8"
        Node8.Tag = "8"
        Node8.Text = "Backup database"
        Node10.Name = "Node10"
        Node10.Tag = "10"
        Node10.Text = "View genaral setting"
        Node11.Name = "Node11"
        Node11.Tag = "11"
        Node11.Text = "Edit genaral setting"
        Node9.Name = "Node9"
        Node9.Tag = "9"
        Node9.Text = "Genaral setting"
        Node12.Name = "Node12"
        Node12.Tag = "12"
        Node12.Text = "Advance setting"
        Node13.Name = "Node13"
        Node13.Tag = "13"
        Node13.Text = "Enter a password before close"
        Node1.Name = "Node1"
        Node1.Tag = "1"
        Node1.Text = "Setting"
        Node32.Name = "Node32"
        Node32.Tag = "32"
        Node32.Text = "Open device setting"
        Node33.Name = "Node33"
        Node33.Tag = "33"
        Node33.Text = "Add/Edit/Delete device setting"
        Node31.Name = "Node31"
        Node31.Tag = "31"
        Node31.Text = "Device setting"
        Node51.Name = "Node51"
        Node51.Tag = "51"
        Node51.Text = "Connect/Disconnect"
        Node42.Name = "Node42"
        Node42.Tag = "42"
        Node42.Text = "Device connection"
        Node35.Name = "Node35"
        Node35.Tag = "35"
        Node35.Text = "Open device info"
        Node36.Name = "Node36"
        Node36.Tag = "36"
        Node36.Text = "Edit device info"
        Node37.Name = "Node37"
        Node37.Tag = "37"
        Node37.Text = "Delete data in device"
        Node34.Name = "Node34"
        Node34.Tag = "34"
        Node34.Text = "Device info"
        Node39.Name = "Node39"
        Node39.Tag = "39"
        Node39.Text = "Download user"
        Node40.Name = "Node40"
        Node40.Tag = "40"
        Node40.Text = "Upload user"
        Node38.Name = "Node38"
        Node38.Tag = "38"
        Node38.Text = "Device user"
        Node41.Name = "Node41"
        Node41.Tag = "41"
        Node41.Text = "Download time"
        Node44.Name = "Node44"
        Node44.Tag = "44"
        Node44.Text = "Set lock/unlock info"
        Node46.Name = "Node46"
        Node46.Tag = "46"
        Node46.Text = "Open door"
        Node45.Name = "Node45"
        Node45.Tag = "45"
        Node45.Text = "Read lock/unlock info"
        Node47.Name = "Node47"
        Node47.Tag = "47"
        Node47.Text = "Time zone"
        Node48.Name = "Node48"
        Node48.Tag = "48"
        Node48.Text = "Group time zone"
        Node49.Name = "Node49"
        Node49.Tag = "49"
        Node49.Text = "Unlock combine"
        Node50.Name = "Node50"
        Node50.Tag = "50"
        Node50.Text = "Set user lock/unlock"
        Node43.Name = "Node43"
        Node43.Tag = "43"
        Node43.Text = "Door setting"
        Node30.Name = "Node30"
        Node30.Tag = "30"
        Node30.Text = "Time device"
        Node62.Name = "Node62"
        Node62.Tag = "62"
        Node62.Text = "Open company list"
        Node63.Name = "Node63"
        Node63.Tag = "63"
        Node63.Text = "Add/Edit/Delete company list"
        Node61.Name = "Node61"
        Node61.Tag = "61"
        Node61.Text = "Company"
        Node65.Name = "Node65"
        Node65.Tag = "65"
        Node65.Text = "Open department list"
        Node66.Name = "Node66"
        Node66.Tag = "66"
        Node66.Text = "Add/Edit/Delete department list"
        Node64.Name = "Node64"
        Node64.Tag = "64"
        Node64.Text = "Department"
        Node69.Name = "Node69"
        Node69.Tag = "69"
        Node69.Text = "Personal info"
        Node70.Name = "Node70"
        Node70.Tag = "70"
        Node70.Text = "Device info"
        Node71.Name = "Node71"
        Node71.Tag = "71"
        Node71.Text = "Work time info"
        Node72.Name = "Node72"
        Node72.Tag = "72"
        Node72.Text = "Financial info"
        Node68.Name = "Node68"
        Node68.Tag = "68"
        Node68.Text = "Employee info"
        Node73.Name = "Node73"
        Node73.Tag = "73"
        Node73.Text = "Add/Edit/Delete employee info"
        Node74.Name = "Node74"
        Node74.Tag = "74"
        Node74.Text = "Imports user info"
        Node67.Name = "Node67"
        Node67.Tag = "67"
        Node67.Text = "Employee"
        Node76.Name = "Node76"
        Node76.Tag = "76"
        Node76.Text = "Open holiday list"
        Node77.Name = "Node77"
        Node77.Tag = "77"
        Node77.Text = "Add/Edit/Delete holiday list"
        Node75.Name = "Node75"
        Node75.Tag = "75"
        Node75.Text = "Holiday"
        Node79.Name = "Node79"
        Node79.Tag = "79"
        Node79.Text = "Open leave info"
        Node80.Name = "Node80"
        Node80.Tag = "80"
        Node80.Text = "Add/Edit/Delete leave info"
        Node81.Name = "Node81"
        Node81.Tag = "81"
        Node81.Text = "Update leave topic"
        Node82.Name = "Node82"
        Node82.Tag = "82"
        Node82.Text = "Leave report"
        Node78.Name = "Node78"
        Node78.Tag = "78"
        Node78.Text = "Leave"
        Node60.Name = "Node60"
        Node60.Tag = "60"
        Node60.Text = "Personal"
        Node92.Name = "Node92"
        Node92.Tag = "92"
        Node92.Text = "Open time table info"
        Node93.Name = "Node93"
        Node93.Tag = "93"
        Node93.Text = "Add/Edit/Delete time table"
        Node91.Name = "Node91"
        Node91.Tag = "91"
        Node91.Text = "Time table"
        Node95.Name = "Node95"
        Node95.Tag = "95"
        Node95.Text = "Open day table info"
        Node96.Name = "Node96"
        Node96.Tag = "96"
        Node96.Text = "Add/Edit/Delete day table"
        Node94.Name = "Node94"
        Node94.Tag = "94"
        Node94.Text = "Day table"
        Node98.Name = "Node98"
        Node98.Tag = "98"
        Node98.Text = "Open work schedule"
        Node99.Name = "Node99"
        Node99.Tag = "99"
        Node99.Text = "Add/Edit/Delete work schedule"
        Node97.Name = "Node97"
        Node97.Tag = "97"
        Node97.Text = "Work schedule"
        Node101.Name = "Node101"
        Node101.Tag = "101"
        Node101.Text = "Open work table"
        Node102.Name = "Node102"
        Node102.Tag = "102"
        Node102.Text = "Add/Edit/Delete work table"
        Node100.Name = "Node100"
        Node100.Tag = "100"
        Node100.Text = "Work table"
        Node111.Name = "Node111"
        Node111.Tag = "111"
        Node111.Text = "Open time log"
        Node112.Name = "Node112"
        Node112.Tag = "112"
        Node112.Text = "Time log display setting"
        Node113.Name = "Node113"
        Node113.Tag = "113"
        Node113.Text = "Print/Export time log"
        Node110.Name = "Node110"
        Node110.Tag = "110"
        Node110.Text = "Time log"
        Node104.Name = "Node104"
        Node104.Tag = "104"
        Node104.Text = "Calculate time"
        Node105.Name = "Node105"
        Node105.Tag = "105"
        Node105.Text = "Edit in-out time"
        Node106.Name = "Node106"
        Node106.Tag = "106"
        Node106.Text = "Filter display"
        Node107.Name = "Node107"
        Node107.Tag = "107"
        Node107.Text = "Display setting"
        Node108.Name = "Node108"
        Node108.Tag = "108"
        Node108.Text = "Print report"
        Node109.Name = "Node109"
        Node109.Tag = "109"
        Node109.Text = "Export data"
        Node103.Name = "Node103"
        Node103.Tag = "103"
        Node103.Text = "Calculation work time"
        Node90.Name = "Node90"
        Node90.Tag = "90"
        Node90.Text = "Time manage"
        Node121.Name = "Node121"
        Node121.Tag = "121"
        Node121.Text = "About program"
        Node123.Name = "Node123"
        Node123.Tag = "123"
        Node123.Text = "Open application log"
        Node124.Name = "Node124"
        Node124.Tag = "124"
        Node124.Text = "Delete application log"
        Node125.Name = "Node125"
        Node125.Tag = "125"
        Node125.Text = "Application report"
        Node122.Name = "Node122"
        Node122.Tag = "122"
        Node122.Text = "Application log"
        Node120.Name = "Node120"
        Node120.Tag = "120"
        Node120.Text = "Application info"
        Me.TreeViewPrivilege.Nodes.AddRange(New System.Windows.Forms.TreeNode() {Node1, Node30, Node60, Node90, Node120})
        Me.TreeViewPrivilege.Size = New System.Drawing.Size(351, 424)
        Me.TreeViewPrivilege.TabIndex = 30
        '
        'TabControl1
        '
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ItemSize = New System.Drawing.Size(100, 20)
        Me.TabControl1.Location = New System.Drawing.Point(199, 36)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(365, 458)
        Me.TabControl1.TabIndex = 31
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TreeViewPrivilege)
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(357, 430)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Menu permission"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TreeViewDepartment)
        Me.TabPage2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(357, 430)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Department permission"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TreeViewDepartment
        '
        Me.TreeViewDepartment.AllowDrop = True
        Me.TreeViewDepartment.CheckBoxes = True
        Me.TreeViewDepartment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewDepartment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TreeViewDepartment.Location = New System.Drawing.Point(3, 3)
        Me.TreeViewDepartment.Name = "TreeViewDepartment"
        Me.TreeViewDepartment.Size = New System.Drawing.Size(351, 424)
        Me.TreeViewDepartment.TabIndex = 10
        '
        'CMS_AdminDept
        '
        Me.CMS_AdminDept.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_CheckAll_Dept, Me.TSMI_UnCheckAll_Dept, Me.TSMI_TreeviewDefault_Dept})
        Me.CMS_AdminDept.Name = "CMS_Admin"
        Me.CMS_AdminDept.Size = New System.Drawing.Size(170, 70)
        '
        'TSMI_CheckAll_Dept
        '
        Me.TSMI_CheckAll_Dept.Name = "TSMI_CheckAll_Dept"
        Me.TSMI_CheckAll_Dept.Size = New System.Drawing.Size(169, 22)
        Me.TSMI_CheckAll_Dept.Text = "เลือกทั้งหมด"
        '
        'TSMI_UnCheckAll_Dept
        '
        Me.TSMI_UnCheckAll_Dept.Name = "TSMI_UnCheckAll_Dept"
        Me.TSMI_UnCheckAll_Dept.Size = New System.Drawing.Size(169, 22)
        Me.TSMI_UnCheckAll_Dept.Text = "ไม่เลือกทั้งหมด"
        '
        'TSMI_TreeviewDefault_Dept
        '
        Me.TSMI_TreeviewDefault_Dept.Name = "TSMI_TreeviewDefault_Dept"
        Me.TSMI_TreeviewDefault_Dept.Size = New System.Drawing.Size(169, 22)
        Me.TSMI_TreeviewDefault_Dept.Text = "จัดกลุ่มตามค่าเริ่มต้น"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 494)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(564, 22)
        Me.StatusStrip1.TabIndex = 33
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'FormAdminManage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 516)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.DgvAdmins)
        Me.Controls.Add(Me.Admin_Bar)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAdminManage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ผู้ดูแล และ จัดการระบบ ( Administrator )"
        CType(Me.Admin_Bar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Admin_Bar.ResumeLayout(False)
        Me.Admin_Bar.PerformLayout()
        Me.CMS_Admin.ResumeLayout(False)
        CType(Me.DgvAdmins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.CMS_AdminDept.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Admin_Bar As System.Windows.Forms.BindingNavigator
    Friend WithEvents TSB_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TSB_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMS_Admin As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_CheckAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_UnCheckAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_TreeviewDefault As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DgvAdmins As System.Windows.Forms.DataGridView
    Friend WithEvents TreeViewPrivilege As System.Windows.Forms.TreeView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TreeViewDepartment As System.Windows.Forms.TreeView
    Friend WithEvents CMS_AdminDept As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_CheckAll_Dept As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_UnCheckAll_Dept As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_TreeviewDefault_Dept As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
End Class
