<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAttTextFormat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAttTextFormat))
        Me.dgvTextFile = New System.Windows.Forms.DataGridView()
        Me.Columnid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBar = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.TSB_AddNew = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Delete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Save = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Cancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtType4 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtType3 = New System.Windows.Forms.TextBox()
        Me.cbYear4 = New System.Windows.Forms.CheckBox()
        Me.cbYear3 = New System.Windows.Forms.CheckBox()
        Me.cbCode4 = New System.Windows.Forms.CheckBox()
        Me.cbCode3 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtType2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtType1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtMinute2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtMinute1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtHour2 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtHour1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDay2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDay1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMonth2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMonth1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtYear2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtYear1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCode2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcode1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        CType(Me.dgvTextFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TextBar.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvTextFile
        '
        Me.dgvTextFile.AllowUserToAddRows = False
        Me.dgvTextFile.AllowUserToDeleteRows = False
        Me.dgvTextFile.BackgroundColor = System.Drawing.Color.White
        Me.dgvTextFile.ColumnHeadersHeight = 30
        Me.dgvTextFile.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Columnid, Me.Column1, Me.Column2})
        Me.dgvTextFile.Dock = System.Windows.Forms.DockStyle.Left
        Me.dgvTextFile.Location = New System.Drawing.Point(0, 36)
        Me.dgvTextFile.MultiSelect = False
        Me.dgvTextFile.Name = "dgvTextFile"
        Me.dgvTextFile.ReadOnly = True
        Me.dgvTextFile.RowHeadersWidth = 5
        Me.dgvTextFile.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTextFile.Size = New System.Drawing.Size(204, 239)
        Me.dgvTextFile.TabIndex = 0
        '
        'Columnid
        '
        Me.Columnid.HeaderText = "Columnid"
        Me.Columnid.Name = "Columnid"
        Me.Columnid.ReadOnly = True
        Me.Columnid.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "ชื่อรูปแบบ"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 175
        '
        'Column2
        '
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 20
        '
        'TextBar
        '
        Me.TextBar.AddNewItem = Nothing
        Me.TextBar.CountItem = Nothing
        Me.TextBar.DeleteItem = Nothing
        Me.TextBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_AddNew, Me.ToolStripSeparator6, Me.TSB_Delete, Me.ToolStripSeparator7, Me.TSB_Save, Me.ToolStripSeparator9, Me.TSB_Cancel, Me.ToolStripSeparator10})
        Me.TextBar.Location = New System.Drawing.Point(0, 0)
        Me.TextBar.MoveFirstItem = Nothing
        Me.TextBar.MoveLastItem = Nothing
        Me.TextBar.MoveNextItem = Nothing
        Me.TextBar.MovePreviousItem = Nothing
        Me.TextBar.Name = "TextBar"
        Me.TextBar.PositionItem = Nothing
        Me.TextBar.Size = New System.Drawing.Size(630, 36)
        Me.TextBar.TabIndex = 7
        Me.TextBar.Text = "BindingNavigator1"
        '
        'TSB_AddNew
        '
        Me.TSB_AddNew.AutoSize = False
        Me.TSB_AddNew.Image = CType(resources.GetObject("TSB_AddNew.Image"), System.Drawing.Image)
        Me.TSB_AddNew.Name = "TSB_AddNew"
        Me.TSB_AddNew.RightToLeftAutoMirrorImage = True
        Me.TSB_AddNew.Size = New System.Drawing.Size(60, 33)
        Me.TSB_AddNew.Text = "เพิ่ม"
        Me.TSB_AddNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 36)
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
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Save
        '
        Me.TSB_Save.AutoSize = False
        Me.TSB_Save.Image = CType(resources.GetObject("TSB_Save.Image"), System.Drawing.Image)
        Me.TSB_Save.Name = "TSB_Save"
        Me.TSB_Save.Size = New System.Drawing.Size(60, 33)
        Me.TSB_Save.Text = "บันทึก"
        Me.TSB_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Cancel
        '
        Me.TSB_Cancel.AutoSize = False
        Me.TSB_Cancel.Image = My.Resources.Resources.Back1
        Me.TSB_Cancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Cancel.Name = "TSB_Cancel"
        Me.TSB_Cancel.Size = New System.Drawing.Size(60, 33)
        Me.TSB_Cancel.Text = "  ยกเลิก  "
        Me.TSB_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 36)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 275)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(630, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.txtType4)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.txtType3)
        Me.Panel1.Controls.Add(Me.cbYear4)
        Me.Panel1.Controls.Add(Me.cbYear3)
        Me.Panel1.Controls.Add(Me.cbCode4)
        Me.Panel1.Controls.Add(Me.cbCode3)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.txtType2)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txtType1)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtMinute2)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txtMinute1)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.txtHour2)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtHour1)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtDay2)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.txtDay1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtMonth2)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtMonth1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtYear2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtYear1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtCode2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtcode1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtName)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(204, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(426, 239)
        Me.Panel1.TabIndex = 9
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(323, 205)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(46, 17)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "ออกงาน"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtType4
        '
        Me.txtType4.Location = New System.Drawing.Point(375, 204)
        Me.txtType4.Name = "txtType4"
        Me.txtType4.Size = New System.Drawing.Size(26, 20)
        Me.txtType4.TabIndex = 36
        Me.txtType4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(231, 205)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(46, 17)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "เข้างาน"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtType3
        '
        Me.txtType3.Location = New System.Drawing.Point(283, 204)
        Me.txtType3.Name = "txtType3"
        Me.txtType3.Size = New System.Drawing.Size(26, 20)
        Me.txtType3.TabIndex = 34
        Me.txtType3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cbYear4
        '
        Me.cbYear4.AutoSize = True
        Me.cbYear4.Location = New System.Drawing.Point(315, 76)
        Me.cbYear4.Name = "cbYear4"
        Me.cbYear4.Size = New System.Drawing.Size(47, 17)
        Me.cbYear4.TabIndex = 33
        Me.cbYear4.Text = "ค.ศ."
        Me.cbYear4.UseVisualStyleBackColor = True
        '
        'cbYear3
        '
        Me.cbYear3.AutoSize = True
        Me.cbYear3.Location = New System.Drawing.Point(235, 76)
        Me.cbYear3.Name = "cbYear3"
        Me.cbYear3.Size = New System.Drawing.Size(48, 17)
        Me.cbYear3.TabIndex = 32
        Me.cbYear3.Text = "พ.ศ."
        Me.cbYear3.UseVisualStyleBackColor = True
        '
        'cbCode4
        '
        Me.cbCode4.AutoSize = True
        Me.cbCode4.Location = New System.Drawing.Point(315, 51)
        Me.cbCode4.Name = "cbCode4"
        Me.cbCode4.Size = New System.Drawing.Size(86, 17)
        Me.cbCode4.TabIndex = 31
        Me.cbCode4.Text = "รหัสพนักงาน"
        Me.cbCode4.UseVisualStyleBackColor = True
        '
        'cbCode3
        '
        Me.cbCode3.AutoSize = True
        Me.cbCode3.Location = New System.Drawing.Point(235, 50)
        Me.cbCode3.Name = "cbCode3"
        Me.cbCode3.Size = New System.Drawing.Size(74, 17)
        Me.cbCode3.TabIndex = 30
        Me.cbCode3.Text = "รหัสเครื่อง"
        Me.cbCode3.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(138, 205)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 17)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "จำนวน"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtType2
        '
        Me.txtType2.Location = New System.Drawing.Point(190, 204)
        Me.txtType2.Name = "txtType2"
        Me.txtType2.Size = New System.Drawing.Size(26, 20)
        Me.txtType2.TabIndex = 28
        Me.txtType2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 205)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 17)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "แบบ"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtType1
        '
        Me.txtType1.Location = New System.Drawing.Point(101, 204)
        Me.txtType1.Name = "txtType1"
        Me.txtType1.Size = New System.Drawing.Size(26, 20)
        Me.txtType1.TabIndex = 26
        Me.txtType1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(138, 179)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 17)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "จำนวน"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMinute2
        '
        Me.txtMinute2.Location = New System.Drawing.Point(190, 178)
        Me.txtMinute2.Name = "txtMinute2"
        Me.txtMinute2.Size = New System.Drawing.Size(26, 20)
        Me.txtMinute2.TabIndex = 24
        Me.txtMinute2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(6, 179)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(89, 17)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "นาที"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMinute1
        '
        Me.txtMinute1.Location = New System.Drawing.Point(101, 178)
        Me.txtMinute1.Name = "txtMinute1"
        Me.txtMinute1.Size = New System.Drawing.Size(26, 20)
        Me.txtMinute1.TabIndex = 22
        Me.txtMinute1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(138, 153)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 17)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "จำนวน"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHour2
        '
        Me.txtHour2.Location = New System.Drawing.Point(190, 152)
        Me.txtHour2.Name = "txtHour2"
        Me.txtHour2.Size = New System.Drawing.Size(26, 20)
        Me.txtHour2.TabIndex = 20
        Me.txtHour2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 153)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 17)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "ชั่วโมง"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHour1
        '
        Me.txtHour1.Location = New System.Drawing.Point(101, 152)
        Me.txtHour1.Name = "txtHour1"
        Me.txtHour1.Size = New System.Drawing.Size(26, 20)
        Me.txtHour1.TabIndex = 18
        Me.txtHour1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(138, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 17)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "จำนวน"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDay2
        '
        Me.txtDay2.Location = New System.Drawing.Point(190, 126)
        Me.txtDay2.Name = "txtDay2"
        Me.txtDay2.Size = New System.Drawing.Size(26, 20)
        Me.txtDay2.TabIndex = 16
        Me.txtDay2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 127)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 17)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "วัน"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDay1
        '
        Me.txtDay1.Location = New System.Drawing.Point(101, 126)
        Me.txtDay1.Name = "txtDay1"
        Me.txtDay1.Size = New System.Drawing.Size(26, 20)
        Me.txtDay1.TabIndex = 14
        Me.txtDay1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(138, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "จำนวน"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMonth2
        '
        Me.txtMonth2.Location = New System.Drawing.Point(190, 100)
        Me.txtMonth2.Name = "txtMonth2"
        Me.txtMonth2.Size = New System.Drawing.Size(26, 20)
        Me.txtMonth2.TabIndex = 12
        Me.txtMonth2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 17)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "เดือน"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMonth1
        '
        Me.txtMonth1.Location = New System.Drawing.Point(101, 100)
        Me.txtMonth1.Name = "txtMonth1"
        Me.txtMonth1.Size = New System.Drawing.Size(26, 20)
        Me.txtMonth1.TabIndex = 10
        Me.txtMonth1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(138, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "จำนวน"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtYear2
        '
        Me.txtYear2.Location = New System.Drawing.Point(190, 74)
        Me.txtYear2.Name = "txtYear2"
        Me.txtYear2.Size = New System.Drawing.Size(26, 20)
        Me.txtYear2.TabIndex = 8
        Me.txtYear2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "ปี"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtYear1
        '
        Me.txtYear1.Location = New System.Drawing.Point(101, 74)
        Me.txtYear1.Name = "txtYear1"
        Me.txtYear1.Size = New System.Drawing.Size(26, 20)
        Me.txtYear1.TabIndex = 6
        Me.txtYear1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(138, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "จำนวน"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCode2
        '
        Me.txtCode2.Location = New System.Drawing.Point(190, 48)
        Me.txtCode2.Name = "txtCode2"
        Me.txtCode2.Size = New System.Drawing.Size(26, 20)
        Me.txtCode2.TabIndex = 4
        Me.txtCode2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "รหัส"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcode1
        '
        Me.txtcode1.Location = New System.Drawing.Point(101, 48)
        Me.txtcode1.Name = "txtcode1"
        Me.txtcode1.Size = New System.Drawing.Size(26, 20)
        Me.txtcode1.TabIndex = 2
        Me.txtcode1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ชื่อรูปแบบ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(101, 22)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(300, 20)
        Me.txtName.TabIndex = 0
        '
        'FormAttTextFormat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 297)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dgvTextFile)
        Me.Controls.Add(Me.TextBar)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAttTextFormat"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ตั้งค่ารูปแบบ Text Files"
        CType(Me.dgvTextFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TextBar.ResumeLayout(False)
        Me.TextBar.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvTextFile As System.Windows.Forms.DataGridView
    Friend WithEvents TextBar As System.Windows.Forms.BindingNavigator
    Friend WithEvents TSB_AddNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Cancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents cbCode4 As System.Windows.Forms.CheckBox
    Friend WithEvents cbCode3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtType2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtType1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtMinute2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtMinute1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtHour2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtHour1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDay2 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtMonth2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMonth1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtYear2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtYear1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCode2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcode1 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtType4 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtType3 As System.Windows.Forms.TextBox
    Friend WithEvents cbYear4 As System.Windows.Forms.CheckBox
    Friend WithEvents cbYear3 As System.Windows.Forms.CheckBox
    Friend WithEvents Columnid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
