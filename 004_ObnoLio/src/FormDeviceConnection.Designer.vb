<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDeviceConnection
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDeviceConnection))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSB_DeviceSetting = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Connect = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_DisConnect = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_DeviceInfo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_DeviceUser = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Tz = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_DownloadAtt = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BellSetting = New System.Windows.Forms.ToolStripButton()
        Me.TSB_OnlineHr = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblStatusTopic = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ImageList_Device = New System.Windows.Forms.ImageList(Me.components)
        Me.TimerPing = New System.Windows.Forms.Timer(Me.components)
        Me.BWorkerPing = New System.ComponentModel.BackgroundWorker()
        Me.TextBoxShowStatus = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvDevice = New System.Windows.Forms.DataGridView()
        Me.StatusImg = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DeviceName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceSN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceSeries = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DevicePort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceComKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceFpType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceBaudrate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeviceDoor = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DeviceBell = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvDevice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_DeviceSetting, Me.ToolStripSeparator2, Me.TSB_Connect, Me.ToolStripSeparator4, Me.TSB_DisConnect, Me.ToolStripSeparator7, Me.TSB_DeviceInfo, Me.ToolStripSeparator1, Me.TSB_DeviceUser, Me.ToolStripSeparator5, Me.TSB_Tz, Me.ToolStripSeparator6, Me.TSB_DownloadAtt, Me.ToolStripSeparator3, Me.BellSetting, Me.TSB_OnlineHr, Me.ToolStripSeparator8})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(794, 52)
        Me.ToolStrip1.TabIndex = 53
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TSB_DeviceSetting
        '
        Me.TSB_DeviceSetting.AutoSize = False
        Me.TSB_DeviceSetting.Image = My.Resources.DeviceSetting
        Me.TSB_DeviceSetting.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSB_DeviceSetting.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_DeviceSetting.Name = "TSB_DeviceSetting"
        Me.TSB_DeviceSetting.Size = New System.Drawing.Size(90, 49)
        Me.TSB_DeviceSetting.Text = "      ตั้งค่า      "
        Me.TSB_DeviceSetting.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 52)
        '
        'TSB_Connect
        '
        Me.TSB_Connect.AutoSize = False
        Me.TSB_Connect.Image = My.Resources.Connecting32
        Me.TSB_Connect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSB_Connect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Connect.Name = "TSB_Connect"
        Me.TSB_Connect.Size = New System.Drawing.Size(90, 49)
        Me.TSB_Connect.Text = "   เชื่อมต่อ   "
        Me.TSB_Connect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 52)
        '
        'TSB_DisConnect
        '
        Me.TSB_DisConnect.AutoSize = False
        Me.TSB_DisConnect.Image = My.Resources.disconnect32
        Me.TSB_DisConnect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSB_DisConnect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_DisConnect.Name = "TSB_DisConnect"
        Me.TSB_DisConnect.Size = New System.Drawing.Size(90, 49)
        Me.TSB_DisConnect.Text = "หยุดการเชื่อมต่อ"
        Me.TSB_DisConnect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 52)
        '
        'TSB_DeviceInfo
        '
        Me.TSB_DeviceInfo.AutoSize = False
        Me.TSB_DeviceInfo.Image = My.Resources.DeviceInfo32
        Me.TSB_DeviceInfo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSB_DeviceInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_DeviceInfo.Name = "TSB_DeviceInfo"
        Me.TSB_DeviceInfo.Size = New System.Drawing.Size(90, 49)
        Me.TSB_DeviceInfo.Text = "   ข้อมูลเครื่อง   "
        Me.TSB_DeviceInfo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 52)
        '
        'TSB_DeviceUser
        '
        Me.TSB_DeviceUser.AutoSize = False
        Me.TSB_DeviceUser.Image = My.Resources.usergroup32
        Me.TSB_DeviceUser.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSB_DeviceUser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_DeviceUser.Name = "TSB_DeviceUser"
        Me.TSB_DeviceUser.Size = New System.Drawing.Size(90, 49)
        Me.TSB_DeviceUser.Text = "จัดการผู้ใช้"
        Me.TSB_DeviceUser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 52)
        '
        'TSB_Tz
        '
        Me.TSB_Tz.AutoSize = False
        Me.TSB_Tz.Image = My.Resources.Globe
        Me.TSB_Tz.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSB_Tz.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Tz.Name = "TSB_Tz"
        Me.TSB_Tz.Size = New System.Drawing.Size(90, 49)
        Me.TSB_Tz.Text = "กลุ่ม-เขตเวลา"
        Me.TSB_Tz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 52)
        '
        'TSB_DownloadAtt
        '
        Me.TSB_DownloadAtt.AutoSize = False
        Me.TSB_DownloadAtt.Image = My.Resources.DownloadAtt32
        Me.TSB_DownloadAtt.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSB_DownloadAtt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_DownloadAtt.Name = "TSB_DownloadAtt"
        Me.TSB_DownloadAtt.Size = New System.Drawing.Size(90, 49)
        Me.TSB_DownloadAtt.Text = "ดึงข้อมูลลงเวลา"
        Me.TSB_DownloadAtt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 52)
        '
        'BellSetting
        '
        Me.BellSetting.AutoSize = False
        Me.BellSetting.Image = My.Resources.AlarmClock32
        Me.BellSetting.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BellSetting.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BellSetting.Name = "BellSetting"
        Me.BellSetting.Size = New System.Drawing.Size(90, 49)
        Me.BellSetting.Text = "ตั้งค่ากระดิ่ง"
        Me.BellSetting.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TSB_OnlineHr
        '
        Me.TSB_OnlineHr.AutoSize = False
        Me.TSB_OnlineHr.Image = My.Resources.mini_user
        Me.TSB_OnlineHr.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSB_OnlineHr.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_OnlineHr.Name = "TSB_OnlineHr"
        Me.TSB_OnlineHr.Size = New System.Drawing.Size(90, 49)
        Me.TSB_OnlineHr.Text = "ตรวจสอบพนักงาน"
        Me.TSB_OnlineHr.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSB_OnlineHr.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 52)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatusTopic, Me.lblStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 444)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(794, 22)
        Me.StatusStrip1.TabIndex = 54
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblStatusTopic
        '
        Me.lblStatusTopic.Name = "lblStatusTopic"
        Me.lblStatusTopic.Size = New System.Drawing.Size(47, 17)
        Me.lblStatusTopic.Text = "สถานะ : "
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(62, 17)
        Me.lblStatus.Text = "พร้อมใช้งาน"
        '
        'ImageList_Device
        '
        Me.ImageList_Device.ImageStream = CType(resources.GetObject("ImageList_Device.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Device.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Device.Images.SetKeyName(0, "Connect_None.png")
        Me.ImageList_Device.Images.SetKeyName(1, "Connect_True.png")
        Me.ImageList_Device.Images.SetKeyName(2, "Connect_False.png")
        '
        'TimerPing
        '
        '
        'BWorkerPing
        '
        '
        'TextBoxShowStatus
        '
        Me.TextBoxShowStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBoxShowStatus.Dock = System.Windows.Forms.DockStyle.Right
        Me.TextBoxShowStatus.Location = New System.Drawing.Point(567, 0)
        Me.TextBoxShowStatus.Multiline = True
        Me.TextBoxShowStatus.Name = "TextBoxShowStatus"
        Me.TextBoxShowStatus.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxShowStatus.Size = New System.Drawing.Size(227, 392)
        Me.TextBoxShowStatus.TabIndex = 62
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvDevice)
        Me.Panel1.Controls.Add(Me.TextBoxShowStatus)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(794, 392)
        Me.Panel1.TabIndex = 63
        '
        'dgvDevice
        '
        Me.dgvDevice.AllowUserToAddRows = False
        Me.dgvDevice.AllowUserToDeleteRows = False
        Me.dgvDevice.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.dgvDevice.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvDevice.ColumnHeadersHeight = 25
        Me.dgvDevice.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDevice.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StatusImg, Me.DeviceName, Me.DeviceSN, Me.DeviceSeries, Me.DeviceIP, Me.DevicePort, Me.DeviceStatus, Me.DeviceType, Me.DeviceID, Me.DeviceComKey, Me.DeviceFpType, Me.DeviceBaudrate, Me.DeviceDoor, Me.DeviceBell})
        Me.dgvDevice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDevice.Location = New System.Drawing.Point(0, 0)
        Me.dgvDevice.Name = "dgvDevice"
        Me.dgvDevice.ReadOnly = True
        Me.dgvDevice.RowHeadersWidth = 5
        Me.dgvDevice.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDevice.Size = New System.Drawing.Size(567, 392)
        Me.dgvDevice.TabIndex = 61
        '
        'StatusImg
        '
        Me.StatusImg.HeaderText = ""
        Me.StatusImg.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.StatusImg.Name = "StatusImg"
        Me.StatusImg.ReadOnly = True
        Me.StatusImg.Width = 40
        '
        'DeviceName
        '
        Me.DeviceName.HeaderText = "ชื่อเครื่อง"
        Me.DeviceName.Name = "DeviceName"
        Me.DeviceName.ReadOnly = True
        Me.DeviceName.Width = 120
        '
        'DeviceSN
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DeviceSN.DefaultCellStyle = DataGridViewCellStyle2
        Me.DeviceSN.HeaderText = "รหัสเครื่อง"
        Me.DeviceSN.Name = "DeviceSN"
        Me.DeviceSN.ReadOnly = True
        Me.DeviceSN.Width = 80
        '
        'DeviceSeries
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DeviceSeries.DefaultCellStyle = DataGridViewCellStyle3
        Me.DeviceSeries.HeaderText = "เครื่องรุ่น"
        Me.DeviceSeries.Name = "DeviceSeries"
        Me.DeviceSeries.ReadOnly = True
        '
        'DeviceIP
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DeviceIP.DefaultCellStyle = DataGridViewCellStyle4
        Me.DeviceIP.HeaderText = "หมายเลข IP"
        Me.DeviceIP.Name = "DeviceIP"
        Me.DeviceIP.ReadOnly = True
        '
        'DevicePort
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DevicePort.DefaultCellStyle = DataGridViewCellStyle5
        Me.DevicePort.HeaderText = "พอร์ต"
        Me.DevicePort.Name = "DevicePort"
        Me.DevicePort.ReadOnly = True
        Me.DevicePort.Visible = False
        Me.DevicePort.Width = 80
        '
        'DeviceStatus
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DeviceStatus.DefaultCellStyle = DataGridViewCellStyle6
        Me.DeviceStatus.HeaderText = "สถานะ"
        Me.DeviceStatus.Name = "DeviceStatus"
        Me.DeviceStatus.ReadOnly = True
        '
        'DeviceType
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DeviceType.DefaultCellStyle = DataGridViewCellStyle7
        Me.DeviceType.HeaderText = "รูปแบบ"
        Me.DeviceType.Name = "DeviceType"
        Me.DeviceType.ReadOnly = True
        Me.DeviceType.Width = 110
        '
        'DeviceID
        '
        Me.DeviceID.HeaderText = "DeviceID"
        Me.DeviceID.Name = "DeviceID"
        Me.DeviceID.ReadOnly = True
        Me.DeviceID.Visible = False
        '
        'DeviceComKey
        '
        Me.DeviceComKey.HeaderText = "DeviceComKey"
        Me.DeviceComKey.Name = "DeviceComKey"
        Me.DeviceComKey.ReadOnly = True
        Me.DeviceComKey.Visible = False
        '
        'DeviceFpType
        '
        Me.DeviceFpType.HeaderText = "DeviceFpType"
        Me.DeviceFpType.Name = "DeviceFpType"
        Me.DeviceFpType.ReadOnly = True
        Me.DeviceFpType.Visible = False
        '
        'DeviceBaudrate
        '
        Me.DeviceBaudrate.HeaderText = "DeviceBaudrate"
        Me.DeviceBaudrate.Name = "DeviceBaudrate"
        Me.DeviceBaudrate.ReadOnly = True
        Me.DeviceBaudrate.Visible = False
        '
        'DeviceDoor
        '
        Me.DeviceDoor.HeaderText = "DeviceDoor"
        Me.DeviceDoor.Name = "DeviceDoor"
        Me.DeviceDoor.ReadOnly = True
        Me.DeviceDoor.Visible = False
        '
        'DeviceBell
        '
        Me.DeviceBell.HeaderText = "DeviceBell"
        Me.DeviceBell.Name = "DeviceBell"
        Me.DeviceBell.ReadOnly = True
        Me.DeviceBell.Visible = False
        '
        'FormDeviceConnection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 466)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDeviceConnection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การเชื่อมต่อกับตัวเครื่อง"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvDevice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSB_DeviceSetting As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSB_DeviceInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Connect As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_DisConnect As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatusTopic As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSB_DeviceUser As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_DownloadAtt As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageList_Device As System.Windows.Forms.ImageList
    Friend WithEvents TimerPing As System.Windows.Forms.Timer
    Friend WithEvents BWorkerPing As System.ComponentModel.BackgroundWorker
    Friend WithEvents TSB_OnlineHr As System.Windows.Forms.ToolStripButton
    Friend WithEvents TextBoxShowStatus As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvDevice As System.Windows.Forms.DataGridView
    Friend WithEvents TSB_Tz As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BellSetting As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusImg As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DeviceName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceSeries As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceIP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DevicePort As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceComKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceFpType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceBaudrate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeviceDoor As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DeviceBell As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
