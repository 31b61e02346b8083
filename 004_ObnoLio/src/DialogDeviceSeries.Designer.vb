<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogDeviceSeries
    Inherits System.Windows.Forms.Form

    'Form romจะแทนที่ Dispose เพื่อที่จะทำความสะอาด คอมโพเน็นท์รายการ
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

    'ต้องใช้ โดย  Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'บันทึก : ขั้นถัดไปเป็นต้องใช้ Windows Form Designer 
    'สามารถแก้ไขภายใต้การใช้ Windows Form Designer 
    'ห้ามแก้ไขภายใต้การใช้รหัสตัวแก้ไข.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DGV_Series = New System.Windows.Forms.DataGridView()
        Me.PicDevice = New System.Windows.Forms.PictureBox()
        Me.Device_idLabel = New System.Windows.Forms.Label()
        Me.Device_NameLabel = New System.Windows.Forms.Label()
        Me.Device_SeriesLabel = New System.Windows.Forms.Label()
        Me.Device_NameTextBox = New System.Windows.Forms.TextBox()
        Me.Device_SeriesComboBox = New System.Windows.Forms.ComboBox()
        Me.cb_Door = New System.Windows.Forms.CheckBox()
        Me.OFD02 = New System.Windows.Forms.OpenFileDialog()
        Me.CMS_Pic = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_SelectPic = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_DelPic = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.txtDeviceID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Add = New System.Windows.Forms.Button()
        Me.Edit = New System.Windows.Forms.Button()
        Me.Delete = New System.Windows.Forms.Button()
        Me.save = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbBell = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cb_DeviceVer = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ReadOnlyCombo = New ReadOnlyComboProvider()
        Me.Ser_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Version = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DGV_Series, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDevice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Pic.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV_Series
        '
        Me.DGV_Series.AllowUserToAddRows = False
        Me.DGV_Series.AllowUserToDeleteRows = False
        Me.DGV_Series.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Series.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Series.ColumnHeadersHeight = 30
        Me.DGV_Series.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ser_ID, Me.Column3, Me.Column1, Me.Column2, Me.Column5, Me.Column6, Me.Version, Me.Column4})
        Me.DGV_Series.Dock = System.Windows.Forms.DockStyle.Left
        Me.DGV_Series.Location = New System.Drawing.Point(0, 0)
        Me.DGV_Series.Name = "DGV_Series"
        Me.DGV_Series.ReadOnly = True
        Me.DGV_Series.RowHeadersWidth = 5
        Me.DGV_Series.RowTemplate.Height = 40
        Me.DGV_Series.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Series.Size = New System.Drawing.Size(407, 395)
        Me.DGV_Series.TabIndex = 66
        '
        'PicDevice
        '
        Me.PicDevice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicDevice.Location = New System.Drawing.Point(438, 16)
        Me.PicDevice.Name = "PicDevice"
        Me.PicDevice.Size = New System.Drawing.Size(221, 125)
        Me.PicDevice.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicDevice.TabIndex = 67
        Me.PicDevice.TabStop = False
        '
        'Device_idLabel
        '
        Me.Device_idLabel.Location = New System.Drawing.Point(408, 223)
        Me.Device_idLabel.Name = "Device_idLabel"
        Me.Device_idLabel.Size = New System.Drawing.Size(98, 13)
        Me.Device_idLabel.TabIndex = 73
        Me.Device_idLabel.Text = "กำหนดเข้า-ออก"
        Me.Device_idLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Device_NameLabel
        '
        Me.Device_NameLabel.Location = New System.Drawing.Point(408, 170)
        Me.Device_NameLabel.Name = "Device_NameLabel"
        Me.Device_NameLabel.Size = New System.Drawing.Size(98, 13)
        Me.Device_NameLabel.TabIndex = 69
        Me.Device_NameLabel.Text = "ชื่อรุ่น"
        Me.Device_NameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Device_SeriesLabel
        '
        Me.Device_SeriesLabel.Location = New System.Drawing.Point(408, 196)
        Me.Device_SeriesLabel.Name = "Device_SeriesLabel"
        Me.Device_SeriesLabel.Size = New System.Drawing.Size(98, 13)
        Me.Device_SeriesLabel.TabIndex = 71
        Me.Device_SeriesLabel.Text = "ตระกูลรุ่น"
        Me.Device_SeriesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Device_NameTextBox
        '
        Me.Device_NameTextBox.Location = New System.Drawing.Point(507, 167)
        Me.Device_NameTextBox.MaxLength = 50
        Me.Device_NameTextBox.Name = "Device_NameTextBox"
        Me.Device_NameTextBox.Size = New System.Drawing.Size(172, 20)
        Me.Device_NameTextBox.TabIndex = 70
        '
        'Device_SeriesComboBox
        '
        Me.Device_SeriesComboBox.FormattingEnabled = True
        Me.Device_SeriesComboBox.Items.AddRange(New Object() {"", "CZ", "CB", "FK"})
        Me.Device_SeriesComboBox.Location = New System.Drawing.Point(507, 193)
        Me.Device_SeriesComboBox.Name = "Device_SeriesComboBox"
        Me.ReadOnlyCombo.SetOrigDropDownStyle(Me.Device_SeriesComboBox, System.Windows.Forms.ComboBoxStyle.DropDown)
        Me.ReadOnlyCombo.SetReadOnly(Me.Device_SeriesComboBox, False)
        Me.Device_SeriesComboBox.Size = New System.Drawing.Size(172, 21)
        Me.Device_SeriesComboBox.TabIndex = 72
        '
        'cb_Door
        '
        Me.cb_Door.AutoSize = True
        Me.cb_Door.Location = New System.Drawing.Point(507, 223)
        Me.cb_Door.Name = "cb_Door"
        Me.cb_Door.Size = New System.Drawing.Size(15, 14)
        Me.cb_Door.TabIndex = 74
        Me.cb_Door.UseVisualStyleBackColor = True
        '
        'OFD02
        '
        Me.OFD02.FileName = "OFD02"
        '
        'CMS_Pic
        '
        Me.CMS_Pic.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_SelectPic, Me.TSMI_DelPic})
        Me.CMS_Pic.Name = "CMS_Pic"
        Me.CMS_Pic.Size = New System.Drawing.Size(131, 48)
        '
        'TSMI_SelectPic
        '
        Me.TSMI_SelectPic.Name = "TSMI_SelectPic"
        Me.TSMI_SelectPic.Size = New System.Drawing.Size(130, 22)
        Me.TSMI_SelectPic.Text = "เลือกรูปภาพ"
        '
        'TSMI_DelPic
        '
        Me.TSMI_DelPic.Name = "TSMI_DelPic"
        Me.TSMI_DelPic.Size = New System.Drawing.Size(130, 22)
        Me.TSMI_DelPic.Text = "ลบรูปภาพ"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 395)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(691, 22)
        Me.StatusStrip1.TabIndex = 78
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'txtDeviceID
        '
        Me.txtDeviceID.Location = New System.Drawing.Point(507, 89)
        Me.txtDeviceID.Name = "txtDeviceID"
        Me.txtDeviceID.Size = New System.Drawing.Size(100, 20)
        Me.txtDeviceID.TabIndex = 79
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(528, 223)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 13)
        Me.Label1.TabIndex = 80
        Me.Label1.Text = "( ไม่อนุญาตให้แก้ไข )"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Add
        '
        Me.Add.Location = New System.Drawing.Point(412, 324)
        Me.Add.Name = "Add"
        Me.Add.Size = New System.Drawing.Size(49, 43)
        Me.Add.TabIndex = 81
        Me.Add.Text = "เพิ่ม"
        Me.Add.UseVisualStyleBackColor = True
        '
        'Edit
        '
        Me.Edit.Location = New System.Drawing.Point(467, 324)
        Me.Edit.Name = "Edit"
        Me.Edit.Size = New System.Drawing.Size(49, 43)
        Me.Edit.TabIndex = 82
        Me.Edit.Text = "แก้ไข"
        Me.Edit.UseVisualStyleBackColor = True
        '
        'Delete
        '
        Me.Delete.Location = New System.Drawing.Point(522, 324)
        Me.Delete.Name = "Delete"
        Me.Delete.Size = New System.Drawing.Size(49, 43)
        Me.Delete.TabIndex = 83
        Me.Delete.Text = "ลบ"
        Me.Delete.UseVisualStyleBackColor = True
        '
        'save
        '
        Me.save.Location = New System.Drawing.Point(577, 324)
        Me.save.Name = "save"
        Me.save.Size = New System.Drawing.Size(49, 43)
        Me.save.TabIndex = 84
        Me.save.Text = "บันทึก"
        Me.save.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.Location = New System.Drawing.Point(631, 324)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(49, 43)
        Me.Cancel.TabIndex = 85
        Me.Cancel.Text = "ยกเลิก"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(567, 267)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 13)
        Me.Label2.TabIndex = 88
        Me.Label2.Text = "( ไม่อนุญาตให้แก้ไข )"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbBell
        '
        Me.cbBell.AutoSize = True
        Me.cbBell.Location = New System.Drawing.Point(507, 243)
        Me.cbBell.Name = "cbBell"
        Me.cbBell.Size = New System.Drawing.Size(15, 14)
        Me.cbBell.TabIndex = 87
        Me.cbBell.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(408, 243)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 13)
        Me.Label3.TabIndex = 86
        Me.Label3.Text = "กำหนดกระดิ่ง"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(408, 267)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 90
        Me.Label4.Text = "กำหนดรูปแบบ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cb_DeviceVer
        '
        Me.cb_DeviceVer.FormattingEnabled = True
        Me.cb_DeviceVer.Items.AddRange(New Object() {"", "BW", "TFT", "FACE"})
        Me.cb_DeviceVer.Location = New System.Drawing.Point(507, 263)
        Me.cb_DeviceVer.Name = "cb_DeviceVer"
        Me.ReadOnlyCombo.SetOrigDropDownStyle(Me.cb_DeviceVer, System.Windows.Forms.ComboBoxStyle.DropDown)
        Me.ReadOnlyCombo.SetReadOnly(Me.cb_DeviceVer, False)
        Me.cb_DeviceVer.Size = New System.Drawing.Size(54, 21)
        Me.cb_DeviceVer.TabIndex = 91
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(528, 243)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(131, 13)
        Me.Label5.TabIndex = 92
        Me.Label5.Text = "( ไม่อนุญาตให้แก้ไข )"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ser_ID
        '
        Me.Ser_ID.HeaderText = "Ser_ID"
        Me.Ser_ID.Name = "Ser_ID"
        Me.Ser_ID.ReadOnly = True
        Me.Ser_ID.Visible = False
        '
        'Column3
        '
        Me.Column3.HeaderText = "รูปเครื่อง"
        Me.Column3.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 80
        '
        'Column1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1.HeaderText = "ชื่อรุ่น"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 120
        '
        'Column2
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column2.HeaderText = "ตระกูลเครื่อง"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.HeaderText = "กำหนดเข้า-ออก"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Column6
        '
        Me.Column6.HeaderText = "กำหนดกระดิ่ง"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Version
        '
        Me.Version.HeaderText = "Version"
        Me.Version.Name = "Version"
        Me.Version.ReadOnly = True
        Me.Version.Visible = False
        Me.Version.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = ""
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 20
        '
        'DialogDeviceSeries
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(691, 417)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cb_DeviceVer)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cbBell)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.save)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.Delete)
        Me.Controls.Add(Me.cb_Door)
        Me.Controls.Add(Me.Edit)
        Me.Controls.Add(Me.Add)
        Me.Controls.Add(Me.Device_idLabel)
        Me.Controls.Add(Me.Device_NameLabel)
        Me.Controls.Add(Me.Device_SeriesLabel)
        Me.Controls.Add(Me.Device_NameTextBox)
        Me.Controls.Add(Me.Device_SeriesComboBox)
        Me.Controls.Add(Me.PicDevice)
        Me.Controls.Add(Me.DGV_Series)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.txtDeviceID)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogDeviceSeries"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ตารางเครื่องรุ่นต่าง"
        CType(Me.DGV_Series, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDevice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_Pic.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DGV_Series As System.Windows.Forms.DataGridView
    Friend WithEvents PicDevice As System.Windows.Forms.PictureBox
    Friend WithEvents Device_idLabel As System.Windows.Forms.Label
    Friend WithEvents Device_NameLabel As System.Windows.Forms.Label
    Friend WithEvents Device_SeriesLabel As System.Windows.Forms.Label
    Friend WithEvents Device_NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Device_SeriesComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents cb_Door As System.Windows.Forms.CheckBox
    Friend WithEvents OFD02 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CMS_Pic As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_SelectPic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_DelPic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents txtDeviceID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Add As System.Windows.Forms.Button
    Friend WithEvents Edit As System.Windows.Forms.Button
    Friend WithEvents Delete As System.Windows.Forms.Button
    Friend WithEvents save As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbBell As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cb_DeviceVer As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ReadOnlyCombo As ReadOnlyComboProvider
    Friend WithEvents Ser_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Version As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
