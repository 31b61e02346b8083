<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDeviceManage
    Inherits System.Windows.Forms.Form

    'Form ภายใน overrides dispose เพื่อทำความสะอาดรายการคอมโพเนนต์
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'ต้องใช้โดยตัวออกแบบฟอร์ม Windows
    Private components As System.ComponentModel.IContainer

    'หมายเหตุ: ขั้นตอนต่อไปนี้จำเป็นต้องใช้โดยตัวออกแบบฟอร์ม Windows
    'สามารถแก้ไขได้โดยใช้ตัวออกแบบฟอร์ม Windows  
    'ห้ามแก้ไขโดยใช้ตัวแก้ไขรหัสโปรแกรม
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDeviceManage))
        Me.Device_idLabel = New System.Windows.Forms.Label
        Me.Device_BaudrateLabel = New System.Windows.Forms.Label
        Me.Device_ConnectTypeLabel = New System.Windows.Forms.Label
        Me.Device_ComkeyLabel = New System.Windows.Forms.Label
        Me.Device_IP_PortLabel = New System.Windows.Forms.Label
        Me.lbl_IP = New System.Windows.Forms.Label
        Me.Device_SNLabel = New System.Windows.Forms.Label
        Me.Device_SeriesLabel = New System.Windows.Forms.Label
        Me.Device_NameLabel = New System.Windows.Forms.Label
        Me.Device_NameBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.TSB_DeviceSeries = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_Add = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_Edit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_Delete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_Save = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.btn_ping = New System.Windows.Forms.Button
        Me.Device_idTextBox = New System.Windows.Forms.TextBox
        Me.Device_BaudrateComboBox = New System.Windows.Forms.ComboBox
        Me.Device_ConnectTypeComboBox = New System.Windows.Forms.ComboBox
        Me.Device_ComkeyTextBox = New System.Windows.Forms.TextBox
        Me.Device_SeriesComboBox = New System.Windows.Forms.ComboBox
        Me.Device_IP_PortTextBox = New System.Windows.Forms.TextBox
        Me.Device_SNTextBox = New System.Windows.Forms.TextBox
        Me.Device_IPTextBox = New System.Windows.Forms.TextBox
        Me.Device_NameTextBox = New System.Windows.Forms.TextBox
        Me.FBD_Device = New System.Windows.Forms.FolderBrowserDialog
        Me.DGV_Conn = New System.Windows.Forms.DataGridView
        Me.Conn_ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBoxDevice = New System.Windows.Forms.PictureBox
        Me.ReadOnlyCombo = New ObnoLio.ReadOnlyComboProvider()
        CType(Me.Device_NameBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Device_NameBindingNavigator.SuspendLayout()
        CType(Me.DGV_Conn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBoxDevice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Device_idLabel
        '
        Me.Device_idLabel.Location = New System.Drawing.Point(7, 135)
        Me.Device_idLabel.Name = "Device_idLabel"
        Me.Device_idLabel.Size = New System.Drawing.Size(98, 13)
        Me.Device_idLabel.TabIndex = 20
        Me.Device_idLabel.Text = "รหัสเครื่อง"
        Me.Device_idLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Device_BaudrateLabel
        '
        Me.Device_BaudrateLabel.Location = New System.Drawing.Point(7, 293)
        Me.Device_BaudrateLabel.Name = "Device_BaudrateLabel"
        Me.Device_BaudrateLabel.Size = New System.Drawing.Size(98, 13)
        Me.Device_BaudrateLabel.TabIndex = 19
        Me.Device_BaudrateLabel.Text = "อัตราถ่ายโอนข้อมูล"
        Me.Device_BaudrateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Device_ConnectTypeLabel
        '
        Me.Device_ConnectTypeLabel.Location = New System.Drawing.Point(7, 214)
        Me.Device_ConnectTypeLabel.Name = "Device_ConnectTypeLabel"
        Me.Device_ConnectTypeLabel.Size = New System.Drawing.Size(98, 13)
        Me.Device_ConnectTypeLabel.TabIndex = 17
        Me.Device_ConnectTypeLabel.Text = "รูปแบบการเชื่อมต่อ"
        Me.Device_ConnectTypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Device_ComkeyLabel
        '
        Me.Device_ComkeyLabel.Location = New System.Drawing.Point(7, 320)
        Me.Device_ComkeyLabel.Name = "Device_ComkeyLabel"
        Me.Device_ComkeyLabel.Size = New System.Drawing.Size(98, 13)
        Me.Device_ComkeyLabel.TabIndex = 16
        Me.Device_ComkeyLabel.Text = "รหัสผ่าน"
        Me.Device_ComkeyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Device_IP_PortLabel
        '
        Me.Device_IP_PortLabel.Location = New System.Drawing.Point(7, 267)
        Me.Device_IP_PortLabel.Name = "Device_IP_PortLabel"
        Me.Device_IP_PortLabel.Size = New System.Drawing.Size(98, 13)
        Me.Device_IP_PortLabel.TabIndex = 11
        Me.Device_IP_PortLabel.Text = "พอร์ต"
        Me.Device_IP_PortLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_IP
        '
        Me.lbl_IP.Location = New System.Drawing.Point(7, 241)
        Me.lbl_IP.Name = "lbl_IP"
        Me.lbl_IP.Size = New System.Drawing.Size(98, 13)
        Me.lbl_IP.TabIndex = 9
        Me.lbl_IP.Text = "หมายเลข IP"
        Me.lbl_IP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Device_SNLabel
        '
        Me.Device_SNLabel.Location = New System.Drawing.Point(326, 49)
        Me.Device_SNLabel.Name = "Device_SNLabel"
        Me.Device_SNLabel.Size = New System.Drawing.Size(98, 13)
        Me.Device_SNLabel.TabIndex = 3
        Me.Device_SNLabel.Text = "รหัส"
        Me.Device_SNLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Device_SNLabel.Visible = False
        '
        'Device_SeriesLabel
        '
        Me.Device_SeriesLabel.Location = New System.Drawing.Point(7, 187)
        Me.Device_SeriesLabel.Name = "Device_SeriesLabel"
        Me.Device_SeriesLabel.Size = New System.Drawing.Size(98, 13)
        Me.Device_SeriesLabel.TabIndex = 7
        Me.Device_SeriesLabel.Text = "เครื่องสแแกนรุ่น"
        Me.Device_SeriesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Device_NameLabel
        '
        Me.Device_NameLabel.Location = New System.Drawing.Point(7, 161)
        Me.Device_NameLabel.Name = "Device_NameLabel"
        Me.Device_NameLabel.Size = New System.Drawing.Size(98, 13)
        Me.Device_NameLabel.TabIndex = 5
        Me.Device_NameLabel.Text = "ชื่อเครื่อง"
        Me.Device_NameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Device_NameBindingNavigator
        '
        Me.Device_NameBindingNavigator.AddNewItem = Nothing
        Me.Device_NameBindingNavigator.CountItem = Nothing
        Me.Device_NameBindingNavigator.DeleteItem = Nothing
        Me.Device_NameBindingNavigator.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Device_NameBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_DeviceSeries, Me.ToolStripSeparator5, Me.TSB_Add, Me.ToolStripSeparator1, Me.TSB_Edit, Me.ToolStripSeparator4, Me.TSB_Delete, Me.ToolStripSeparator2, Me.TSB_Save, Me.ToolStripSeparator3})
        Me.Device_NameBindingNavigator.Location = New System.Drawing.Point(0, 0)
        Me.Device_NameBindingNavigator.MoveFirstItem = Nothing
        Me.Device_NameBindingNavigator.MoveLastItem = Nothing
        Me.Device_NameBindingNavigator.MoveNextItem = Nothing
        Me.Device_NameBindingNavigator.MovePreviousItem = Nothing
        Me.Device_NameBindingNavigator.Name = "Device_NameBindingNavigator"
        Me.Device_NameBindingNavigator.PositionItem = Nothing
        Me.Device_NameBindingNavigator.Size = New System.Drawing.Size(810, 36)
        Me.Device_NameBindingNavigator.TabIndex = 15
        Me.Device_NameBindingNavigator.Text = "BindingNavigator1"
        '
        'TSB_DeviceSeries
        '
        Me.TSB_DeviceSeries.AutoSize = False
        Me.TSB_DeviceSeries.Image = My.Resources.Resources.F30_32
        Me.TSB_DeviceSeries.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_DeviceSeries.Name = "TSB_DeviceSeries"
        Me.TSB_DeviceSeries.Size = New System.Drawing.Size(68, 33)
        Me.TSB_DeviceSeries.Text = "รุ่นเครื่อง"
        Me.TSB_DeviceSeries.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Add
        '
        Me.TSB_Add.AutoSize = False
        Me.TSB_Add.Image = CType(resources.GetObject("TSB_Add.Image"), System.Drawing.Image)
        Me.TSB_Add.Name = "TSB_Add"
        Me.TSB_Add.RightToLeftAutoMirrorImage = True
        Me.TSB_Add.Size = New System.Drawing.Size(68, 33)
        Me.TSB_Add.Text = "เพิ่มเครื่อง"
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
        Me.TSB_Edit.Image = My.Resources.Resources.Edit1
        Me.TSB_Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Edit.Name = "TSB_Edit"
        Me.TSB_Edit.Size = New System.Drawing.Size(68, 33)
        Me.TSB_Edit.Text = "  แก้ไข  "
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
        Me.TSB_Delete.Size = New System.Drawing.Size(68, 33)
        Me.TSB_Delete.Text = "ลบเครื่อง"
        Me.TSB_Delete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Save
        '
        Me.TSB_Save.AutoSize = False
        Me.TSB_Save.Image = CType(resources.GetObject("TSB_Save.Image"), System.Drawing.Image)
        Me.TSB_Save.Name = "TSB_Save"
        Me.TSB_Save.Size = New System.Drawing.Size(68, 33)
        Me.TSB_Save.Text = "บันทึกข้อมูล"
        Me.TSB_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 36)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 390)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(810, 22)
        Me.StatusStrip1.TabIndex = 62
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'btn_ping
        '
        Me.btn_ping.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.btn_ping.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_ping.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btn_ping.ForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.btn_ping.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_ping.Location = New System.Drawing.Point(325, 238)
        Me.btn_ping.Name = "btn_ping"
        Me.btn_ping.Size = New System.Drawing.Size(18, 20)
        Me.btn_ping.TabIndex = 22
        Me.btn_ping.Text = ">"
        Me.btn_ping.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_ping.UseVisualStyleBackColor = False
        '
        'Device_idTextBox
        '
        Me.Device_idTextBox.Location = New System.Drawing.Point(425, 46)
        Me.Device_idTextBox.Name = "Device_idTextBox"
        Me.Device_idTextBox.ReadOnly = True
        Me.Device_idTextBox.Size = New System.Drawing.Size(237, 20)
        Me.Device_idTextBox.TabIndex = 21
        Me.Device_idTextBox.Visible = False
        '
        'Device_BaudrateComboBox
        '
        Me.Device_BaudrateComboBox.FormattingEnabled = True
        Me.Device_BaudrateComboBox.Items.AddRange(New Object() {"", "9600", "19200", "38400", "57600", "115200"})
        Me.Device_BaudrateComboBox.Location = New System.Drawing.Point(106, 290)
        Me.Device_BaudrateComboBox.Name = "Device_BaudrateComboBox"
        Me.ReadOnlyCombo.SetOrigDropDownStyle(Me.Device_BaudrateComboBox, System.Windows.Forms.ComboBoxStyle.DropDown)
        Me.ReadOnlyCombo.SetReadOnly(Me.Device_BaudrateComboBox, False)
        Me.Device_BaudrateComboBox.Size = New System.Drawing.Size(237, 21)
        Me.Device_BaudrateComboBox.TabIndex = 20
        '
        'Device_ConnectTypeComboBox
        '
        Me.Device_ConnectTypeComboBox.FormattingEnabled = True
        Me.Device_ConnectTypeComboBox.Items.AddRange(New Object() {"", "TCP/IP", "RS232/RS485", "USB Cable", "USB Drive", "USB Drive(5Code)", "USB Drive(9Code)"})
        Me.Device_ConnectTypeComboBox.Location = New System.Drawing.Point(106, 211)
        Me.Device_ConnectTypeComboBox.Name = "Device_ConnectTypeComboBox"
        Me.ReadOnlyCombo.SetOrigDropDownStyle(Me.Device_ConnectTypeComboBox, System.Windows.Forms.ComboBoxStyle.DropDown)
        Me.ReadOnlyCombo.SetReadOnly(Me.Device_ConnectTypeComboBox, False)
        Me.Device_ConnectTypeComboBox.Size = New System.Drawing.Size(237, 21)
        Me.Device_ConnectTypeComboBox.TabIndex = 18
        '
        'Device_ComkeyTextBox
        '
        Me.Device_ComkeyTextBox.BackColor = System.Drawing.Color.White
        Me.Device_ComkeyTextBox.Location = New System.Drawing.Point(106, 317)
        Me.Device_ComkeyTextBox.Name = "Device_ComkeyTextBox"
        Me.Device_ComkeyTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Device_ComkeyTextBox.Size = New System.Drawing.Size(237, 20)
        Me.Device_ComkeyTextBox.TabIndex = 17
        Me.Device_ComkeyTextBox.Text = "0"
        Me.Device_ComkeyTextBox.UseSystemPasswordChar = True
        '
        'Device_SeriesComboBox
        '
        Me.Device_SeriesComboBox.FormattingEnabled = True
        Me.Device_SeriesComboBox.Location = New System.Drawing.Point(106, 184)
        Me.Device_SeriesComboBox.Name = "Device_SeriesComboBox"
        Me.ReadOnlyCombo.SetOrigDropDownStyle(Me.Device_SeriesComboBox, System.Windows.Forms.ComboBoxStyle.DropDown)
        Me.ReadOnlyCombo.SetReadOnly(Me.Device_SeriesComboBox, False)
        Me.Device_SeriesComboBox.Size = New System.Drawing.Size(237, 21)
        Me.Device_SeriesComboBox.TabIndex = 14
        '
        'Device_IP_PortTextBox
        '
        Me.Device_IP_PortTextBox.BackColor = System.Drawing.Color.White
        Me.Device_IP_PortTextBox.Location = New System.Drawing.Point(106, 264)
        Me.Device_IP_PortTextBox.Name = "Device_IP_PortTextBox"
        Me.Device_IP_PortTextBox.Size = New System.Drawing.Size(237, 20)
        Me.Device_IP_PortTextBox.TabIndex = 12
        '
        'Device_SNTextBox
        '
        Me.Device_SNTextBox.BackColor = System.Drawing.Color.White
        Me.Device_SNTextBox.Location = New System.Drawing.Point(106, 132)
        Me.Device_SNTextBox.Name = "Device_SNTextBox"
        Me.Device_SNTextBox.Size = New System.Drawing.Size(237, 20)
        Me.Device_SNTextBox.TabIndex = 4
        '
        'Device_IPTextBox
        '
        Me.Device_IPTextBox.BackColor = System.Drawing.Color.White
        Me.Device_IPTextBox.Location = New System.Drawing.Point(106, 238)
        Me.Device_IPTextBox.Name = "Device_IPTextBox"
        Me.Device_IPTextBox.Size = New System.Drawing.Size(237, 20)
        Me.Device_IPTextBox.TabIndex = 10
        '
        'Device_NameTextBox
        '
        Me.Device_NameTextBox.BackColor = System.Drawing.Color.White
        Me.Device_NameTextBox.Location = New System.Drawing.Point(106, 158)
        Me.Device_NameTextBox.MaxLength = 50
        Me.Device_NameTextBox.Name = "Device_NameTextBox"
        Me.Device_NameTextBox.Size = New System.Drawing.Size(237, 20)
        Me.Device_NameTextBox.TabIndex = 6
        '
        'DGV_Conn
        '
        Me.DGV_Conn.AllowUserToAddRows = False
        Me.DGV_Conn.AllowUserToDeleteRows = False
        Me.DGV_Conn.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Conn.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Conn.ColumnHeadersHeight = 30
        Me.DGV_Conn.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Conn_ID, Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.DGV_Conn.Dock = System.Windows.Forms.DockStyle.Left
        Me.DGV_Conn.Location = New System.Drawing.Point(0, 36)
        Me.DGV_Conn.Name = "DGV_Conn"
        Me.DGV_Conn.ReadOnly = True
        Me.DGV_Conn.RowHeadersWidth = 5
        Me.DGV_Conn.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Conn.Size = New System.Drawing.Size(458, 354)
        Me.DGV_Conn.TabIndex = 65
        '
        'Conn_ID
        '
        Me.Conn_ID.HeaderText = "Conn_ID"
        Me.Conn_ID.Name = "Conn_ID"
        Me.Conn_ID.ReadOnly = True
        Me.Conn_ID.Visible = False
        '
        'Column1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1.HeaderText = "รหัสเครื่อง"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 80
        '
        'Column2
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column2.HeaderText = "ชื่อเครื่อง"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 200
        '
        'Column3
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column3.HeaderText = "เครื่องรุ่น"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 150
        '
        'Column4
        '
        Me.Column4.HeaderText = ""
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 20
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PictureBoxDevice)
        Me.Panel1.Controls.Add(Me.btn_ping)
        Me.Panel1.Controls.Add(Me.Device_idLabel)
        Me.Panel1.Controls.Add(Me.Device_NameLabel)
        Me.Panel1.Controls.Add(Me.Device_SeriesLabel)
        Me.Panel1.Controls.Add(Me.Device_BaudrateLabel)
        Me.Panel1.Controls.Add(Me.Device_NameTextBox)
        Me.Panel1.Controls.Add(Me.Device_BaudrateComboBox)
        Me.Panel1.Controls.Add(Me.Device_IPTextBox)
        Me.Panel1.Controls.Add(Me.Device_ConnectTypeLabel)
        Me.Panel1.Controls.Add(Me.lbl_IP)
        Me.Panel1.Controls.Add(Me.Device_ConnectTypeComboBox)
        Me.Panel1.Controls.Add(Me.Device_SNTextBox)
        Me.Panel1.Controls.Add(Me.Device_ComkeyLabel)
        Me.Panel1.Controls.Add(Me.Device_IP_PortTextBox)
        Me.Panel1.Controls.Add(Me.Device_ComkeyTextBox)
        Me.Panel1.Controls.Add(Me.Device_IP_PortLabel)
        Me.Panel1.Controls.Add(Me.Device_SeriesComboBox)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(458, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(352, 354)
        Me.Panel1.TabIndex = 66
        '
        'PictureBoxDevice
        '
        Me.PictureBoxDevice.Location = New System.Drawing.Point(79, 3)
        Me.PictureBoxDevice.Name = "PictureBoxDevice"
        Me.PictureBoxDevice.Size = New System.Drawing.Size(217, 123)
        Me.PictureBoxDevice.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxDevice.TabIndex = 23
        Me.PictureBoxDevice.TabStop = False
        '
        'FormDeviceManage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(810, 412)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DGV_Conn)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Device_idTextBox)
        Me.Controls.Add(Me.Device_NameBindingNavigator)
        Me.Controls.Add(Me.Device_SNLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDeviceManage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "เพิ่ม / แก้ไข / ลบ การเชื่อมต่อ"
        CType(Me.Device_NameBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Device_NameBindingNavigator.ResumeLayout(False)
        Me.Device_NameBindingNavigator.PerformLayout()
        CType(Me.DGV_Conn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBoxDevice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Device_NameBindingNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents TSB_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSB_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Device_idTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Device_BaudrateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Device_ConnectTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Device_ComkeyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Device_SeriesComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Device_IP_PortTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Device_SNTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Device_IPTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Device_NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TSB_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FBD_Device As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btn_ping As System.Windows.Forms.Button
    Friend WithEvents Device_idLabel As System.Windows.Forms.Label
    Friend WithEvents Device_BaudrateLabel As System.Windows.Forms.Label
    Friend WithEvents Device_ConnectTypeLabel As System.Windows.Forms.Label
    Friend WithEvents Device_ComkeyLabel As System.Windows.Forms.Label
    Friend WithEvents Device_IP_PortLabel As System.Windows.Forms.Label
    Friend WithEvents lbl_IP As System.Windows.Forms.Label
    Friend WithEvents Device_SNLabel As System.Windows.Forms.Label
    Friend WithEvents Device_SeriesLabel As System.Windows.Forms.Label
    Friend WithEvents Device_NameLabel As System.Windows.Forms.Label
    Friend WithEvents DGV_Conn As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxDevice As System.Windows.Forms.PictureBox
    Friend WithEvents Conn_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TSB_DeviceSeries As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReadOnlyCombo As ReadOnlyComboProvider
End Class
