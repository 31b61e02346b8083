<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetUserTzGz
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblStatusPrefix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PgStatus = New System.Windows.Forms.ToolStripProgressBar()
        Me.LblStatusSuffix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgvDbUser = New System.Windows.Forms.DataGridView()
        Me.Utz_EmpTzID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Utz_UserSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Utz_UserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Utz_Device = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Utz_UserGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Utz_Tz1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Utz_Tz2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Utz_Tz3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Utz_TzStr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMS_TZ = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_TimeZone = New System.Windows.Forms.ToolStripMenuItem()
        Me.dgvConnected = New System.Windows.Forms.DataGridView()
        Me.Tick = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.McName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.McType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.deviceId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btn_Filter = New System.Windows.Forms.Button()
        Me.btn_Cbtz = New System.Windows.Forms.Button()
        Me.btn_Gz = New System.Windows.Forms.Button()
        Me.btn_Tz = New System.Windows.Forms.Button()
        Me.lblDoor = New System.Windows.Forms.Label()
        Me.nudDoor = New System.Windows.Forms.NumericUpDown()
        Me.Button_Door = New System.Windows.Forms.Button()
        Me.btn_SetUserGzTz = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dgvDbUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_TZ.SuspendLayout()
        CType(Me.dgvConnected, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.nudDoor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus, Me.LblStatusPrefix, Me.PgStatus, Me.LblStatusSuffix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 511)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(894, 25)
        Me.StatusStrip1.TabIndex = 2
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Text = "Status :"
        '
        'LblStatusPrefix
        '
        Me.LblStatusPrefix.Name = "LblStatusPrefix"
        Me.LblStatusPrefix.Text = "Ready"
        '
        'PgStatus
        '
        Me.PgStatus.Name = "PgStatus"
        Me.PgStatus.Size = New System.Drawing.Size(400, 19)
        '
        'LblStatusSuffix
        '
        Me.LblStatusSuffix.Name = "LblStatusSuffix"
        Me.LblStatusSuffix.Text = "0%"
        '
        'dgvDbUser
        '
        Me.dgvDbUser.AllowUserToAddRows = False
        Me.dgvDbUser.AllowUserToDeleteRows = False
        Me.dgvDbUser.BackgroundColor = System.Drawing.Color.White
        Me.dgvDbUser.ColumnHeadersHeight = 25
        Me.dgvDbUser.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Utz_EmpTzID, Me.Utz_UserSN, Me.Utz_UserName, Me.Utz_Device, Me.Utz_UserGroup, Me.Utz_Tz1, Me.Utz_Tz2, Me.Utz_Tz3, Me.Utz_TzStr})
        Me.dgvDbUser.ContextMenuStrip = Me.CMS_TZ
        Me.dgvDbUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDbUser.Location = New System.Drawing.Point(0, 0)
        Me.dgvDbUser.Name = "dgvDbUser"
        Me.dgvDbUser.RowHeadersWidth = 5
        Me.dgvDbUser.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvDbUser.Size = New System.Drawing.Size(894, 370)
        Me.dgvDbUser.TabIndex = 0
        '
        'Utz_EmpTzID
        '
        Me.Utz_EmpTzID.HeaderText = "EmpTzID"
        Me.Utz_EmpTzID.Name = "Utz_EmpTzID"
        Me.Utz_EmpTzID.ReadOnly = True
        Me.Utz_EmpTzID.Visible = False
        '
        'Utz_UserSN
        '
        Me.Utz_UserSN.HeaderText = "User SN"
        Me.Utz_UserSN.Name = "Utz_UserSN"
        Me.Utz_UserSN.ReadOnly = True
        '
        'Utz_UserName
        '
        Me.Utz_UserName.HeaderText = "Username"
        Me.Utz_UserName.Name = "Utz_UserName"
        Me.Utz_UserName.ReadOnly = True
        Me.Utz_UserName.Width = 200
        '
        'Utz_Device
        '
        Me.Utz_Device.HeaderText = "Device name"
        Me.Utz_Device.Name = "Utz_Device"
        Me.Utz_Device.ReadOnly = True
        Me.Utz_Device.Width = 150
        '
        'Utz_UserGroup
        '
        Me.Utz_UserGroup.HeaderText = "Group"
        Me.Utz_UserGroup.Name = "Utz_UserGroup"
        Me.Utz_UserGroup.ReadOnly = True
        '
        'Utz_Tz1
        '
        Me.Utz_Tz1.HeaderText = "Time zone 1"
        Me.Utz_Tz1.Name = "Utz_Tz1"
        Me.Utz_Tz1.ReadOnly = True
        '
        'Utz_Tz2
        '
        Me.Utz_Tz2.HeaderText = "Time zone 2"
        Me.Utz_Tz2.Name = "Utz_Tz2"
        Me.Utz_Tz2.ReadOnly = True
        '
        'Utz_Tz3
        '
        Me.Utz_Tz3.HeaderText = "Time zone 3"
        Me.Utz_Tz3.Name = "Utz_Tz3"
        Me.Utz_Tz3.ReadOnly = True
        '
        'Utz_TzStr
        '
        Me.Utz_TzStr.HeaderText = "TzStr"
        Me.Utz_TzStr.Name = "Utz_TzStr"
        Me.Utz_TzStr.ReadOnly = True
        Me.Utz_TzStr.Visible = False
        '
        'CMS_TZ
        '
        Me.CMS_TZ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_TimeZone})
        Me.CMS_TZ.Name = "CMS_TZ"
        '
        'TSMI_TimeZone
        '
        Me.TSMI_TimeZone.Name = "TSMI_TimeZone"
        Me.TSMI_TimeZone.Text = "Select"
        '
        'dgvConnected
        '
        Me.dgvConnected.AllowUserToAddRows = False
        Me.dgvConnected.AllowUserToDeleteRows = False
        Me.dgvConnected.BackgroundColor = System.Drawing.Color.White
        Me.dgvConnected.ColumnHeadersHeight = 25
        Me.dgvConnected.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tick, Me.McName, Me.McType, Me.deviceId})
        Me.dgvConnected.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgvConnected.Location = New System.Drawing.Point(0, 0)
        Me.dgvConnected.Name = "dgvConnected"
        Me.dgvConnected.RowHeadersWidth = 5
        Me.dgvConnected.Size = New System.Drawing.Size(412, 141)
        Me.dgvConnected.TabIndex = 0
        '
        'Tick
        '
        Me.Tick.HeaderText = ""
        Me.Tick.Name = "Tick"
        Me.Tick.Width = 35
        '
        'McName
        '
        Me.McName.HeaderText = "Device name"
        Me.McName.Name = "McName"
        Me.McName.ReadOnly = True
        Me.McName.Width = 200
        '
        'McType
        '
        Me.McType.HeaderText = "Device model"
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
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btn_Filter)
        Me.Panel3.Controls.Add(Me.btn_Cbtz)
        Me.Panel3.Controls.Add(Me.btn_Gz)
        Me.Panel3.Controls.Add(Me.btn_Tz)
        Me.Panel3.Controls.Add(Me.lblDoor)
        Me.Panel3.Controls.Add(Me.nudDoor)
        Me.Panel3.Controls.Add(Me.Button_Door)
        Me.Panel3.Controls.Add(Me.btn_SetUserGzTz)
        Me.Panel3.Controls.Add(Me.dgvConnected)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 370)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(894, 141)
        Me.Panel3.TabIndex = 1
        '
        'btn_SetUserGzTz
        '
        Me.btn_SetUserGzTz.Location = New System.Drawing.Point(426, 6)
        Me.btn_SetUserGzTz.Name = "btn_SetUserGzTz"
        Me.btn_SetUserGzTz.Size = New System.Drawing.Size(140, 57)
        Me.btn_SetUserGzTz.TabIndex = 1
        Me.btn_SetUserGzTz.Text = "Upload data"
        '
        'Button_Door
        '
        Me.Button_Door.Location = New System.Drawing.Point(426, 98)
        Me.Button_Door.Name = "Button_Door"
        Me.Button_Door.Size = New System.Drawing.Size(140, 40)
        Me.Button_Door.TabIndex = 2
        Me.Button_Door.Text = "Open door"
        '
        'lblDoor
        '
        Me.lblDoor.AutoSize = True
        Me.lblDoor.Location = New System.Drawing.Point(426, 75)
        Me.lblDoor.Name = "lblDoor"
        Me.lblDoor.Size = New System.Drawing.Size(55, 13)
        Me.lblDoor.TabIndex = 3
        Me.lblDoor.Text = "Open time"
        '
        'nudDoor
        '
        Me.nudDoor.Location = New System.Drawing.Point(506, 72)
        Me.nudDoor.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudDoor.Name = "nudDoor"
        Me.nudDoor.Size = New System.Drawing.Size(60, 20)
        Me.nudDoor.TabIndex = 4
        Me.nudDoor.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'btn_Tz
        '
        Me.btn_Tz.Location = New System.Drawing.Point(580, 6)
        Me.btn_Tz.Name = "btn_Tz"
        Me.btn_Tz.Size = New System.Drawing.Size(140, 40)
        Me.btn_Tz.TabIndex = 5
        Me.btn_Tz.Text = "Time zone"
        '
        'btn_Gz
        '
        Me.btn_Gz.Location = New System.Drawing.Point(580, 52)
        Me.btn_Gz.Name = "btn_Gz"
        Me.btn_Gz.Size = New System.Drawing.Size(140, 40)
        Me.btn_Gz.TabIndex = 6
        Me.btn_Gz.Text = "Group time zone"
        '
        'btn_Cbtz
        '
        Me.btn_Cbtz.Location = New System.Drawing.Point(580, 98)
        Me.btn_Cbtz.Name = "btn_Cbtz"
        Me.btn_Cbtz.Size = New System.Drawing.Size(140, 40)
        Me.btn_Cbtz.TabIndex = 7
        Me.btn_Cbtz.Text = "Unlock combine"
        '
        'btn_Filter
        '
        Me.btn_Filter.Location = New System.Drawing.Point(734, 6)
        Me.btn_Filter.Name = "btn_Filter"
        Me.btn_Filter.Size = New System.Drawing.Size(140, 40)
        Me.btn_Filter.TabIndex = 8
        Me.btn_Filter.Text = "Filter"
        '
        'FormSetUserTzGz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 536)
        Me.Controls.Add(Me.dgvDbUser)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "FormSetUserTzGz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User Timezone"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dgvDbUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_TZ.ResumeLayout(False)
        CType(Me.dgvConnected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.nudDoor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LblStatusPrefix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PgStatus As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents LblStatusSuffix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvDbUser As System.Windows.Forms.DataGridView
    Friend WithEvents Utz_EmpTzID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utz_UserSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utz_UserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utz_Device As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utz_UserGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utz_Tz1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utz_Tz2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utz_Tz3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Utz_TzStr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CMS_TZ As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_TimeZone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dgvConnected As System.Windows.Forms.DataGridView
    Friend WithEvents Tick As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents McName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents McType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents deviceId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btn_SetUserGzTz As System.Windows.Forms.Button
    Friend WithEvents Button_Door As System.Windows.Forms.Button
    Friend WithEvents lblDoor As System.Windows.Forms.Label
    Friend WithEvents nudDoor As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_Tz As System.Windows.Forms.Button
    Friend WithEvents btn_Gz As System.Windows.Forms.Button
    Friend WithEvents btn_Cbtz As System.Windows.Forms.Button
    Friend WithEvents btn_Filter As System.Windows.Forms.Button

End Class
