<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGetUserTzGz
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormGetUserTzGz))
        Me.TreeViewDepart = New System.Windows.Forms.TreeView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblStatusPrefix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PgStatus = New System.Windows.Forms.ToolStripProgressBar()
        Me.LblStatusSuffix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgvDbUser = New System.Windows.Forms.DataGridView()
        Me.TzTick = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Utz_UserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Utz_UserGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Utz_Tz1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Utz_Tz2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Utz_Tz3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Utz_UserID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Utz_EmpMcID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMS_GZ = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_TimeZone = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMS_TZ = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.dgvConnected = New System.Windows.Forms.DataGridView()
        Me.Tick = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.McName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.McType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.deviceId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button_GetCmTz = New System.Windows.Forms.Button()
        Me.Button_getGz = New System.Windows.Forms.Button()
        Me.Button_GetTz = New System.Windows.Forms.Button()
        Me.btn_GetUserGzTz = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dgvDbUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_TZ.SuspendLayout()
        CType(Me.dgvConnected, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeViewDepart
        '
        Me.TreeViewDepart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewDepart.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeViewDepart.Location = New System.Drawing.Point(0, 0)
        Me.TreeViewDepart.Name = "TreeViewDepart"
        Me.TreeViewDepart.Size = New System.Drawing.Size(229, 511)
        Me.TreeViewDepart.TabIndex = 58
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus, Me.LblStatusPrefix, Me.PgStatus, Me.LblStatusSuffix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 511)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(894, 25)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(47, 20)
        Me.lblStatus.Text = "สถานะ : "
        '
        'LblStatusPrefix
        '
        Me.LblStatusPrefix.Name = "LblStatusPrefix"
        Me.LblStatusPrefix.Size = New System.Drawing.Size(62, 20)
        Me.LblStatusPrefix.Text = "พร้อมใช้งาน"
        '
        'PgStatus
        '
        Me.PgStatus.Name = "PgStatus"
        Me.PgStatus.Size = New System.Drawing.Size(400, 19)
        '
        'LblStatusSuffix
        '
        Me.LblStatusSuffix.Name = "LblStatusSuffix"
        Me.LblStatusSuffix.Size = New System.Drawing.Size(36, 20)
        Me.LblStatusSuffix.Text = "100%"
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
        Me.dgvDbUser.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TzTick, Me.Utz_UserName, Me.Utz_UserGroup, Me.Utz_Tz1, Me.Utz_Tz2, Me.Utz_Tz3, Me.Utz_UserID, Me.Utz_EmpMcID})
        Me.dgvDbUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDbUser.Location = New System.Drawing.Point(0, 0)
        Me.dgvDbUser.Name = "dgvDbUser"
        Me.dgvDbUser.RowHeadersWidth = 5
        Me.dgvDbUser.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvDbUser.Size = New System.Drawing.Size(663, 370)
        Me.dgvDbUser.TabIndex = 59
        '
        'TzTick
        '
        Me.TzTick.HeaderText = "ส่ง"
        Me.TzTick.Name = "TzTick"
        Me.TzTick.Width = 40
        '
        'Utz_UserName
        '
        Me.Utz_UserName.HeaderText = "ชื่อพนักงาน"
        Me.Utz_UserName.Name = "Utz_UserName"
        Me.Utz_UserName.ReadOnly = True
        Me.Utz_UserName.Width = 200
        '
        'Utz_UserGroup
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Utz_UserGroup.DefaultCellStyle = DataGridViewCellStyle2
        Me.Utz_UserGroup.HeaderText = "กลุ่มเวลา"
        Me.Utz_UserGroup.Name = "Utz_UserGroup"
        Me.Utz_UserGroup.ReadOnly = True
        '
        'Utz_Tz1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Utz_Tz1.DefaultCellStyle = DataGridViewCellStyle3
        Me.Utz_Tz1.HeaderText = "เขตเวลา1"
        Me.Utz_Tz1.Name = "Utz_Tz1"
        Me.Utz_Tz1.ReadOnly = True
        '
        'Utz_Tz2
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Utz_Tz2.DefaultCellStyle = DataGridViewCellStyle4
        Me.Utz_Tz2.HeaderText = "เขตเวลา2"
        Me.Utz_Tz2.Name = "Utz_Tz2"
        Me.Utz_Tz2.ReadOnly = True
        '
        'Utz_Tz3
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Utz_Tz3.DefaultCellStyle = DataGridViewCellStyle6
        Me.Utz_Tz3.HeaderText = "เขตเวลา3"
        Me.Utz_Tz3.Name = "Utz_Tz3"
        Me.Utz_Tz3.ReadOnly = True
        '
        'Utz_UserID
        '
        Me.Utz_UserID.HeaderText = "EmpID"
        Me.Utz_UserID.Name = "Utz_UserID"
        Me.Utz_UserID.ReadOnly = True
        Me.Utz_UserID.Visible = False
        '
        'Utz_EmpMcID
        '
        Me.Utz_EmpMcID.HeaderText = "EmpMcID"
        Me.Utz_EmpMcID.Name = "Utz_EmpMcID"
        Me.Utz_EmpMcID.Visible = False
        '
        'CMS_GZ
        '
        Me.CMS_GZ.Name = "CMS_GZ"
        Me.CMS_GZ.Size = New System.Drawing.Size(61, 4)
        '
        'TSMI_TimeZone
        '
        Me.TSMI_TimeZone.Name = "TSMI_TimeZone"
        Me.TSMI_TimeZone.Size = New System.Drawing.Size(138, 22)
        Me.TSMI_TimeZone.Text = "เลือกเขตเวลา"
        '
        'CMS_TZ
        '
        Me.CMS_TZ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_TimeZone})
        Me.CMS_TZ.Name = "CMS_TZ"
        Me.CMS_TZ.Size = New System.Drawing.Size(139, 26)
        '
        'dgvConnected
        '
        Me.dgvConnected.AllowUserToAddRows = False
        Me.dgvConnected.AllowUserToDeleteRows = False
        Me.dgvConnected.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConnected.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvConnected.ColumnHeadersHeight = 25
        Me.dgvConnected.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tick, Me.McName, Me.McType, Me.deviceId})
        Me.dgvConnected.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvConnected.Location = New System.Drawing.Point(0, 0)
        Me.dgvConnected.MultiSelect = False
        Me.dgvConnected.Name = "dgvConnected"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConnected.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvConnected.RowHeadersWidth = 5
        Me.dgvConnected.Size = New System.Drawing.Size(412, 141)
        Me.dgvConnected.TabIndex = 62
        '
        'Tick
        '
        Me.Tick.HeaderText = ""
        Me.Tick.Name = "Tick"
        Me.Tick.Width = 35
        '
        'McName
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.McName.DefaultCellStyle = DataGridViewCellStyle5
        Me.McName.HeaderText = "ชื่อเครื่อง"
        Me.McName.Name = "McName"
        Me.McName.ReadOnly = True
        Me.McName.Width = 200
        '
        'McType
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.McType.DefaultCellStyle = DataGridViewCellStyle10
        Me.McType.HeaderText = "เครื่องรุ่น"
        Me.McType.Name = "McType"
        Me.McType.ReadOnly = True
        Me.McType.Width = 150
        '
        'deviceId
        '
        Me.deviceId.HeaderText = "deviceId"
        Me.deviceId.Name = "deviceId"
        Me.deviceId.ReadOnly = True
        Me.deviceId.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.dgvConnected)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(412, 141)
        Me.Panel4.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvDbUser)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(229, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(663, 370)
        Me.Panel2.TabIndex = 63
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button_GetCmTz)
        Me.Panel3.Controls.Add(Me.Button_getGz)
        Me.Panel3.Controls.Add(Me.Button_GetTz)
        Me.Panel3.Controls.Add(Me.btn_GetUserGzTz)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(229, 370)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(663, 141)
        Me.Panel3.TabIndex = 64
        '
        'Button_GetCmTz
        '
        Me.Button_GetCmTz.Image = Global.ObnoLio.My.Resources.Resources.TimeCombine
        Me.Button_GetCmTz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_GetCmTz.Location = New System.Drawing.Point(544, 98)
        Me.Button_GetCmTz.Name = "Button_GetCmTz"
        Me.Button_GetCmTz.Size = New System.Drawing.Size(116, 40)
        Me.Button_GetCmTz.TabIndex = 8
        Me.Button_GetCmTz.Text = "อ่านกลุ่มผ่าน"
        Me.Button_GetCmTz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_GetCmTz.UseVisualStyleBackColor = True
        '
        'Button_getGz
        '
        Me.Button_getGz.Image = Global.ObnoLio.My.Resources.Resources.TimeUser
        Me.Button_getGz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_getGz.Location = New System.Drawing.Point(544, 52)
        Me.Button_getGz.Name = "Button_getGz"
        Me.Button_getGz.Size = New System.Drawing.Size(116, 40)
        Me.Button_getGz.TabIndex = 7
        Me.Button_getGz.Text = "อ่านกลุ่มเวลา"
        Me.Button_getGz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_getGz.UseVisualStyleBackColor = True
        '
        'Button_GetTz
        '
        Me.Button_GetTz.Image = Global.ObnoLio.My.Resources.Resources.Time_bar
        Me.Button_GetTz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_GetTz.Location = New System.Drawing.Point(544, 6)
        Me.Button_GetTz.Name = "Button_GetTz"
        Me.Button_GetTz.Size = New System.Drawing.Size(116, 40)
        Me.Button_GetTz.TabIndex = 6
        Me.Button_GetTz.Text = "อ่านเขตเวลา"
        Me.Button_GetTz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_GetTz.UseVisualStyleBackColor = True
        '
        'btn_GetUserGzTz
        '
        Me.btn_GetUserGzTz.Image = Global.ObnoLio.My.Resources.Resources.DeviceRefresh32
        Me.btn_GetUserGzTz.Location = New System.Drawing.Point(426, 44)
        Me.btn_GetUserGzTz.Name = "btn_GetUserGzTz"
        Me.btn_GetUserGzTz.Size = New System.Drawing.Size(112, 57)
        Me.btn_GetUserGzTz.TabIndex = 5
        Me.btn_GetUserGzTz.Text = "อ่านข้อมูลในเครื่อง"
        Me.btn_GetUserGzTz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_GetUserGzTz.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.TreeViewDepart)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(892, 511)
        Me.Panel1.TabIndex = 4
        '
        'FormGetUserTzGz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 536)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormGetUserTzGz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "อ่านกลุ่มเวลา  และเขตเวลา  ของพนักงานในตัวเครื่อง"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dgvDbUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_TZ.ResumeLayout(False)
        CType(Me.dgvConnected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_GetUserGzTz As System.Windows.Forms.Button
    Friend WithEvents TreeViewDepart As System.Windows.Forms.TreeView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvDbUser As System.Windows.Forms.DataGridView
    Friend WithEvents TzTick As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Utz_UserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utz_UserGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utz_Tz1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utz_Tz2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utz_Tz3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utz_UserID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utz_EmpMcID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CMS_GZ As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_TimeZone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_TZ As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents dgvConnected As System.Windows.Forms.DataGridView
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button_GetCmTz As System.Windows.Forms.Button
    Friend WithEvents Button_getGz As System.Windows.Forms.Button
    Friend WithEvents Button_GetTz As System.Windows.Forms.Button
    Friend WithEvents Tick As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents McName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents McType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents deviceId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PgStatus As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents LblStatusSuffix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LblStatusPrefix As System.Windows.Forms.ToolStripStatusLabel
End Class
