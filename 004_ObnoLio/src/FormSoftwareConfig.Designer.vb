<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSoftwareConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSoftwareConfig))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtLongDate = New System.Windows.Forms.TextBox
        Me.txtShortDate = New System.Windows.Forms.TextBox
        Me.cb_Chris = New System.Windows.Forms.CheckBox
        Me.cb_Budda = New System.Windows.Forms.CheckBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cb_EN = New System.Windows.Forms.CheckBox
        Me.cb_TH = New System.Windows.Forms.CheckBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.btnSplitOld = New System.Windows.Forms.Button
        Me.BtnLanguageAdaptor = New System.Windows.Forms.Button
        Me.btnFormDelegateMDB = New System.Windows.Forms.Button
        Me.TP_AutoConn = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cbb_Append = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.cbb_Fliename = New System.Windows.Forms.ComboBox
        Me.cb_AutoExport = New System.Windows.Forms.CheckBox
        Me.txtnameFormat = New System.Windows.Forms.TextBox
        Me.cbExportID = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cb_Sunday = New System.Windows.Forms.CheckBox
        Me.cb_Saturday = New System.Windows.Forms.CheckBox
        Me.cb_Friday = New System.Windows.Forms.CheckBox
        Me.cb_Thursday = New System.Windows.Forms.CheckBox
        Me.cb_Wendesday = New System.Windows.Forms.CheckBox
        Me.cb_Tuesday = New System.Windows.Forms.CheckBox
        Me.cb_Monday = New System.Windows.Forms.CheckBox
        Me.cb_AllDay = New System.Windows.Forms.CheckBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtDayCount = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtAttClearCount = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtAutoRead = New System.Windows.Forms.TextBox
        Me.cbAutoConn = New System.Windows.Forms.CheckBox
        Me.Button_cancel = New System.Windows.Forms.Button
        Me.Button_save = New System.Windows.Forms.Button
        Me.Color_12 = New ObnoLio.mkc_ColorCombobox
        Me.Color_11 = New ObnoLio.mkc_ColorCombobox
        Me.Color_10 = New ObnoLio.mkc_ColorCombobox
        Me.Color_9 = New ObnoLio.mkc_ColorCombobox
        Me.Color_8 = New ObnoLio.mkc_ColorCombobox
        Me.Color_7 = New ObnoLio.mkc_ColorCombobox
        Me.Color_6 = New ObnoLio.mkc_ColorCombobox
        Me.Color_5 = New ObnoLio.mkc_ColorCombobox
        Me.Color_4 = New ObnoLio.mkc_ColorCombobox
        Me.Color_3 = New ObnoLio.mkc_ColorCombobox
        Me.Color_1 = New ObnoLio.mkc_ColorCombobox
        Me.Color_2 = New ObnoLio.mkc_ColorCombobox
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TP_AutoConn.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TP_AutoConn)
        Me.TabControl1.ItemSize = New System.Drawing.Size(62, 20)
        Me.TabControl1.Location = New System.Drawing.Point(4, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(466, 332)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.txtLongDate)
        Me.TabPage2.Controls.Add(Me.txtShortDate)
        Me.TabPage2.Controls.Add(Me.cb_Chris)
        Me.TabPage2.Controls.Add(Me.cb_Budda)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.cb_EN)
        Me.TabPage2.Controls.Add(Me.cb_TH)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(458, 304)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "วันที่ & เวลา"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(165, 170)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(280, 13)
        Me.Label11.TabIndex = 47
        Me.Label11.Text = "----------------------------------------------------------------------------------------------------------"
        '
        'txtLongDate
        '
        Me.txtLongDate.BackColor = System.Drawing.Color.White
        Me.txtLongDate.Location = New System.Drawing.Point(168, 136)
        Me.txtLongDate.Name = "txtLongDate"
        Me.txtLongDate.ReadOnly = True
        Me.txtLongDate.Size = New System.Drawing.Size(139, 20)
        Me.txtLongDate.TabIndex = 46
        Me.txtLongDate.Text = "dd MMMM yyyy"
        Me.txtLongDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtShortDate
        '
        Me.txtShortDate.BackColor = System.Drawing.Color.White
        Me.txtShortDate.Location = New System.Drawing.Point(168, 107)
        Me.txtShortDate.Name = "txtShortDate"
        Me.txtShortDate.ReadOnly = True
        Me.txtShortDate.Size = New System.Drawing.Size(139, 20)
        Me.txtShortDate.TabIndex = 45
        Me.txtShortDate.Text = "dd/MM/yyyy"
        Me.txtShortDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cb_Chris
        '
        Me.cb_Chris.AutoSize = True
        Me.cb_Chris.Enabled = False
        Me.cb_Chris.Location = New System.Drawing.Point(293, 76)
        Me.cb_Chris.Name = "cb_Chris"
        Me.cb_Chris.Size = New System.Drawing.Size(85, 17)
        Me.cb_Chris.TabIndex = 44
        Me.cb_Chris.Text = "คริสตศักราช"
        Me.cb_Chris.UseVisualStyleBackColor = True
        '
        'cb_Budda
        '
        Me.cb_Budda.AutoSize = True
        Me.cb_Budda.Enabled = False
        Me.cb_Budda.Location = New System.Drawing.Point(168, 76)
        Me.cb_Budda.Name = "cb_Budda"
        Me.cb_Budda.Size = New System.Drawing.Size(80, 17)
        Me.cb_Budda.TabIndex = 43
        Me.cb_Budda.Text = "พุทธศักราช"
        Me.cb_Budda.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(165, 30)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(280, 13)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "----------------------------------------------------------------------------------------------------------"
        '
        'cb_EN
        '
        Me.cb_EN.AutoSize = True
        Me.cb_EN.Location = New System.Drawing.Point(293, 50)
        Me.cb_EN.Name = "cb_EN"
        Me.cb_EN.Size = New System.Drawing.Size(60, 17)
        Me.cb_EN.TabIndex = 41
        Me.cb_EN.Text = "English"
        Me.cb_EN.UseVisualStyleBackColor = True
        '
        'cb_TH
        '
        Me.cb_TH.AutoSize = True
        Me.cb_TH.Location = New System.Drawing.Point(168, 50)
        Me.cb_TH.Name = "cb_TH"
        Me.cb_TH.Size = New System.Drawing.Size(46, 17)
        Me.cb_TH.TabIndex = 40
        Me.cb_TH.Text = "ไทย"
        Me.cb_TH.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(19, 139)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(110, 13)
        Me.Label13.TabIndex = 37
        Me.Label13.Text = "รูปแบบวันที่(ยาว)"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(19, 110)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(110, 13)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "รูปแบบวันที่(สั้น)"
        '
        'Label15
        '
        Me.Label15.Enabled = False
        Me.Label15.Location = New System.Drawing.Point(19, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(110, 13)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "เลือกรูปแบบปี"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(19, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(122, 13)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "เลือกภาษาของโปรแกรม"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Color_12)
        Me.TabPage1.Controls.Add(Me.Color_11)
        Me.TabPage1.Controls.Add(Me.Color_10)
        Me.TabPage1.Controls.Add(Me.Color_9)
        Me.TabPage1.Controls.Add(Me.Color_8)
        Me.TabPage1.Controls.Add(Me.Color_7)
        Me.TabPage1.Controls.Add(Me.Color_6)
        Me.TabPage1.Controls.Add(Me.Color_5)
        Me.TabPage1.Controls.Add(Me.Color_4)
        Me.TabPage1.Controls.Add(Me.Color_3)
        Me.TabPage1.Controls.Add(Me.Color_1)
        Me.TabPage1.Controls.Add(Me.Color_2)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(458, 304)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "กำหนดสีแสดงผล"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(121, 236)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(325, 13)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "----------------------------------------------------------------------------------------------------------"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(121, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(325, 13)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "----------------------------------------------------------------------------------------------------------"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(307, 30)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 13)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "สีตัวอักษร"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(143, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "สีพื้นหลัง"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 213)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "สีแสดงไม่พบข้อมูล"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 183)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "สีแสดงออกก่อน"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 13)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "สีแสดงมาสาย"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 123)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "สีแสดงวันลางาน"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "สีแสดงวันหยุด"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "สีแสดงวันหยุดประจำปี"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnSplitOld)
        Me.TabPage3.Controls.Add(Me.BtnLanguageAdaptor)
        Me.TabPage3.Controls.Add(Me.btnFormDelegateMDB)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(458, 304)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "ตั้งค่าขั้นสูง"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnSplitOld
        '
        Me.btnSplitOld.Location = New System.Drawing.Point(35, 151)
        Me.btnSplitOld.Name = "btnSplitOld"
        Me.btnSplitOld.Size = New System.Drawing.Size(150, 93)
        Me.btnSplitOld.TabIndex = 2
        Me.btnSplitOld.Text = "แยกข้อมูลเก่า"
        Me.btnSplitOld.UseVisualStyleBackColor = True
        Me.btnSplitOld.Visible = False
        '
        'BtnLanguageAdaptor
        '
        Me.BtnLanguageAdaptor.Location = New System.Drawing.Point(241, 25)
        Me.BtnLanguageAdaptor.Name = "BtnLanguageAdaptor"
        Me.BtnLanguageAdaptor.Size = New System.Drawing.Size(140, 97)
        Me.BtnLanguageAdaptor.TabIndex = 1
        Me.BtnLanguageAdaptor.Text = "language"
        Me.BtnLanguageAdaptor.UseVisualStyleBackColor = True
        Me.BtnLanguageAdaptor.Visible = False
        '
        'btnFormDelegateMDB
        '
        Me.btnFormDelegateMDB.Image = My.Resources.Resources.pd7
        Me.btnFormDelegateMDB.Location = New System.Drawing.Point(35, 25)
        Me.btnFormDelegateMDB.Name = "btnFormDelegateMDB"
        Me.btnFormDelegateMDB.Size = New System.Drawing.Size(150, 97)
        Me.btnFormDelegateMDB.TabIndex = 0
        Me.btnFormDelegateMDB.Text = "นำเข้าจาก Ms Access File"
        Me.btnFormDelegateMDB.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnFormDelegateMDB.UseVisualStyleBackColor = True
        '
        'TP_AutoConn
        '
        Me.TP_AutoConn.Controls.Add(Me.Panel2)
        Me.TP_AutoConn.Controls.Add(Me.Panel1)
        Me.TP_AutoConn.Location = New System.Drawing.Point(4, 24)
        Me.TP_AutoConn.Name = "TP_AutoConn"
        Me.TP_AutoConn.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_AutoConn.Size = New System.Drawing.Size(458, 304)
        Me.TP_AutoConn.TabIndex = 3
        Me.TP_AutoConn.Text = "ตั้งค่าอัตโนมัติ"
        Me.TP_AutoConn.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cbb_Append)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.cbb_Fliename)
        Me.Panel2.Controls.Add(Me.cb_AutoExport)
        Me.Panel2.Controls.Add(Me.txtnameFormat)
        Me.Panel2.Controls.Add(Me.cbExportID)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Location = New System.Drawing.Point(6, 158)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(444, 140)
        Me.Panel2.TabIndex = 1
        '
        'cbb_Append
        '
        Me.cbb_Append.FormattingEnabled = True
        Me.cbb_Append.Location = New System.Drawing.Point(132, 106)
        Me.cbb_Append.Name = "cbb_Append"
        Me.cbb_Append.Size = New System.Drawing.Size(296, 21)
        Me.cbb_Append.TabIndex = 10
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(52, 109)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(57, 13)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "การจัดเก็บ"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 83)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(119, 13)
        Me.Label25.TabIndex = 8
        Me.Label25.Text = "กำหนดตำแหน่ง/ชื่อไฟล์"
        '
        'cbb_Fliename
        '
        Me.cbb_Fliename.FormattingEnabled = True
        Me.cbb_Fliename.Location = New System.Drawing.Point(132, 53)
        Me.cbb_Fliename.Name = "cbb_Fliename"
        Me.cbb_Fliename.Size = New System.Drawing.Size(296, 21)
        Me.cbb_Fliename.TabIndex = 7
        '
        'cb_AutoExport
        '
        Me.cb_AutoExport.AutoSize = True
        Me.cb_AutoExport.Location = New System.Drawing.Point(9, 3)
        Me.cb_AutoExport.Name = "cb_AutoExport"
        Me.cb_AutoExport.Size = New System.Drawing.Size(133, 17)
        Me.cb_AutoExport.TabIndex = 1
        Me.cb_AutoExport.Text = "ใช้การส่งข้อมูลอัตโนมัติ"
        Me.cb_AutoExport.UseVisualStyleBackColor = True
        '
        'txtnameFormat
        '
        Me.txtnameFormat.Location = New System.Drawing.Point(132, 80)
        Me.txtnameFormat.Name = "txtnameFormat"
        Me.txtnameFormat.Size = New System.Drawing.Size(296, 20)
        Me.txtnameFormat.TabIndex = 6
        '
        'cbExportID
        '
        Me.cbExportID.FormattingEnabled = True
        Me.cbExportID.Location = New System.Drawing.Point(132, 26)
        Me.cbExportID.Name = "cbExportID"
        Me.cbExportID.Size = New System.Drawing.Size(296, 21)
        Me.cbExportID.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(52, 56)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 13)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "การตั้งชื่อไฟล์"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(26, 29)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(96, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "เลือกรูปแบบส่งออก"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cb_Sunday)
        Me.Panel1.Controls.Add(Me.cb_Saturday)
        Me.Panel1.Controls.Add(Me.cb_Friday)
        Me.Panel1.Controls.Add(Me.cb_Thursday)
        Me.Panel1.Controls.Add(Me.cb_Wendesday)
        Me.Panel1.Controls.Add(Me.cb_Tuesday)
        Me.Panel1.Controls.Add(Me.cb_Monday)
        Me.Panel1.Controls.Add(Me.cb_AllDay)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.txtDayCount)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.txtAttClearCount)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtAutoRead)
        Me.Panel1.Controls.Add(Me.cbAutoConn)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(444, 146)
        Me.Panel1.TabIndex = 0
        '
        'cb_Sunday
        '
        Me.cb_Sunday.AutoSize = True
        Me.cb_Sunday.Location = New System.Drawing.Point(383, 124)
        Me.cb_Sunday.Name = "cb_Sunday"
        Me.cb_Sunday.Size = New System.Drawing.Size(58, 17)
        Me.cb_Sunday.TabIndex = 23
        Me.cb_Sunday.Text = "อาทิตย์"
        Me.cb_Sunday.UseVisualStyleBackColor = True
        '
        'cb_Saturday
        '
        Me.cb_Saturday.AutoSize = True
        Me.cb_Saturday.Location = New System.Drawing.Point(332, 124)
        Me.cb_Saturday.Name = "cb_Saturday"
        Me.cb_Saturday.Size = New System.Drawing.Size(48, 17)
        Me.cb_Saturday.TabIndex = 22
        Me.cb_Saturday.Text = "เสาร์"
        Me.cb_Saturday.UseVisualStyleBackColor = True
        '
        'cb_Friday
        '
        Me.cb_Friday.AutoSize = True
        Me.cb_Friday.Location = New System.Drawing.Point(282, 124)
        Me.cb_Friday.Name = "cb_Friday"
        Me.cb_Friday.Size = New System.Drawing.Size(47, 17)
        Me.cb_Friday.TabIndex = 21
        Me.cb_Friday.Text = "ศุกร์"
        Me.cb_Friday.UseVisualStyleBackColor = True
        '
        'cb_Thursday
        '
        Me.cb_Thursday.AutoSize = True
        Me.cb_Thursday.Location = New System.Drawing.Point(213, 124)
        Me.cb_Thursday.Name = "cb_Thursday"
        Me.cb_Thursday.Size = New System.Drawing.Size(68, 17)
        Me.cb_Thursday.TabIndex = 20
        Me.cb_Thursday.Text = "พฤหัสบดี"
        Me.cb_Thursday.UseVisualStyleBackColor = True
        '
        'cb_Wendesday
        '
        Me.cb_Wendesday.AutoSize = True
        Me.cb_Wendesday.Location = New System.Drawing.Point(174, 124)
        Me.cb_Wendesday.Name = "cb_Wendesday"
        Me.cb_Wendesday.Size = New System.Drawing.Size(40, 17)
        Me.cb_Wendesday.TabIndex = 19
        Me.cb_Wendesday.Text = "พุธ"
        Me.cb_Wendesday.UseVisualStyleBackColor = True
        '
        'cb_Tuesday
        '
        Me.cb_Tuesday.AutoSize = True
        Me.cb_Tuesday.Location = New System.Drawing.Point(119, 124)
        Me.cb_Tuesday.Name = "cb_Tuesday"
        Me.cb_Tuesday.Size = New System.Drawing.Size(55, 17)
        Me.cb_Tuesday.TabIndex = 18
        Me.cb_Tuesday.Text = "อังคาร"
        Me.cb_Tuesday.UseVisualStyleBackColor = True
        '
        'cb_Monday
        '
        Me.cb_Monday.AutoSize = True
        Me.cb_Monday.Location = New System.Drawing.Point(63, 124)
        Me.cb_Monday.Name = "cb_Monday"
        Me.cb_Monday.Size = New System.Drawing.Size(53, 17)
        Me.cb_Monday.TabIndex = 17
        Me.cb_Monday.Text = "จันทร์"
        Me.cb_Monday.UseVisualStyleBackColor = True
        '
        'cb_AllDay
        '
        Me.cb_AllDay.AutoSize = True
        Me.cb_AllDay.Location = New System.Drawing.Point(11, 124)
        Me.cb_AllDay.Name = "cb_AllDay"
        Me.cb_AllDay.Size = New System.Drawing.Size(54, 17)
        Me.cb_AllDay.TabIndex = 16
        Me.cb_AllDay.Text = "ทุกวัน"
        Me.cb_AllDay.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 101)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(122, 13)
        Me.Label24.TabIndex = 15
        Me.Label24.Text = "จำนวนวันที่จะโหลดข้อมูล"
        '
        'txtDayCount
        '
        Me.txtDayCount.Location = New System.Drawing.Point(132, 98)
        Me.txtDayCount.Name = "txtDayCount"
        Me.txtDayCount.Size = New System.Drawing.Size(94, 20)
        Me.txtDayCount.TabIndex = 14
        Me.txtDayCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(232, 75)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(192, 13)
        Me.Label23.TabIndex = 13
        Me.Label23.Text = "( 0 = ลบทั้งหมดหลังจากโหลดข้อมูลเสร็จ )"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 75)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(118, 13)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "จำนวนข้อมูลเวลาที่จะลบ"
        '
        'txtAttClearCount
        '
        Me.txtAttClearCount.Location = New System.Drawing.Point(132, 72)
        Me.txtAttClearCount.Name = "txtAttClearCount"
        Me.txtAttClearCount.Size = New System.Drawing.Size(94, 20)
        Me.txtAttClearCount.TabIndex = 11
        Me.txtAttClearCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(232, 101)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(196, 13)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "( 0 = เฉพาะวันปัจจุบัน / 9999 = ทั้งหมด )"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(346, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(93, 13)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "(Ex. 10:00/15:00 )"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 49)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(113, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "กำหนดเวลาโหลดข้อมูล"
        '
        'txtAutoRead
        '
        Me.txtAutoRead.Location = New System.Drawing.Point(132, 46)
        Me.txtAutoRead.Name = "txtAutoRead"
        Me.txtAutoRead.Size = New System.Drawing.Size(208, 20)
        Me.txtAutoRead.TabIndex = 1
        '
        'cbAutoConn
        '
        Me.cbAutoConn.AutoSize = True
        Me.cbAutoConn.Location = New System.Drawing.Point(9, 13)
        Me.cbAutoConn.Name = "cbAutoConn"
        Me.cbAutoConn.Size = New System.Drawing.Size(147, 17)
        Me.cbAutoConn.TabIndex = 0
        Me.cbAutoConn.Text = "ใช้การโหลดข้อมูลอัตโนมัติ"
        Me.cbAutoConn.UseVisualStyleBackColor = True
        '
        'Button_cancel
        '
        Me.Button_cancel.Image = My.Resources.Resources.cancel
        Me.Button_cancel.Location = New System.Drawing.Point(382, 344)
        Me.Button_cancel.Name = "Button_cancel"
        Me.Button_cancel.Size = New System.Drawing.Size(84, 41)
        Me.Button_cancel.TabIndex = 4
        Me.Button_cancel.Text = "ยกเลิก"
        Me.Button_cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_cancel.UseVisualStyleBackColor = True
        '
        'Button_save
        '
        Me.Button_save.Image = My.Resources.Resources.SaveData32
        Me.Button_save.Location = New System.Drawing.Point(283, 344)
        Me.Button_save.Name = "Button_save"
        Me.Button_save.Size = New System.Drawing.Size(84, 41)
        Me.Button_save.TabIndex = 3
        Me.Button_save.Text = "บันทึก"
        Me.Button_save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_save.UseVisualStyleBackColor = True
        '
        'Color_12
        '
        Me.Color_12.ColorType = ObnoLio.mkc_ColorCombobox.ColorEnum.KnownColor
        Me.Color_12.FocusStyle = ObnoLio.mkc_ColorCombobox.FocusStyleEnum.IDE
        Me.Color_12.Location = New System.Drawing.Point(289, 209)
        Me.Color_12.Name = "Color_12"
        Me.Color_12.SelectedColor = System.Drawing.Color.Empty
        Me.Color_12.Size = New System.Drawing.Size(150, 24)
        Me.Color_12.TabIndex = 49
        '
        'Color_11
        '
        Me.Color_11.ColorType = ObnoLio.mkc_ColorCombobox.ColorEnum.KnownColor
        Me.Color_11.FocusStyle = ObnoLio.mkc_ColorCombobox.FocusStyleEnum.IDE
        Me.Color_11.Location = New System.Drawing.Point(124, 209)
        Me.Color_11.Name = "Color_11"
        Me.Color_11.SelectedColor = System.Drawing.Color.Empty
        Me.Color_11.Size = New System.Drawing.Size(150, 24)
        Me.Color_11.TabIndex = 48
        '
        'Color_10
        '
        Me.Color_10.ColorType = ObnoLio.mkc_ColorCombobox.ColorEnum.KnownColor
        Me.Color_10.FocusStyle = ObnoLio.mkc_ColorCombobox.FocusStyleEnum.IDE
        Me.Color_10.Location = New System.Drawing.Point(289, 179)
        Me.Color_10.Name = "Color_10"
        Me.Color_10.SelectedColor = System.Drawing.Color.Empty
        Me.Color_10.Size = New System.Drawing.Size(150, 24)
        Me.Color_10.TabIndex = 47
        '
        'Color_9
        '
        Me.Color_9.ColorType = ObnoLio.mkc_ColorCombobox.ColorEnum.KnownColor
        Me.Color_9.FocusStyle = ObnoLio.mkc_ColorCombobox.FocusStyleEnum.IDE
        Me.Color_9.Location = New System.Drawing.Point(124, 179)
        Me.Color_9.Name = "Color_9"
        Me.Color_9.SelectedColor = System.Drawing.Color.Empty
        Me.Color_9.Size = New System.Drawing.Size(150, 24)
        Me.Color_9.TabIndex = 46
        '
        'Color_8
        '
        Me.Color_8.ColorType = ObnoLio.mkc_ColorCombobox.ColorEnum.KnownColor
        Me.Color_8.FocusStyle = ObnoLio.mkc_ColorCombobox.FocusStyleEnum.IDE
        Me.Color_8.Location = New System.Drawing.Point(289, 149)
        Me.Color_8.Name = "Color_8"
        Me.Color_8.SelectedColor = System.Drawing.Color.Empty
        Me.Color_8.Size = New System.Drawing.Size(150, 24)
        Me.Color_8.TabIndex = 45
        '
        'Color_7
        '
        Me.Color_7.ColorType = ObnoLio.mkc_ColorCombobox.ColorEnum.KnownColor
        Me.Color_7.FocusStyle = ObnoLio.mkc_ColorCombobox.FocusStyleEnum.IDE
        Me.Color_7.Location = New System.Drawing.Point(124, 149)
        Me.Color_7.Name = "Color_7"
        Me.Color_7.SelectedColor = System.Drawing.Color.Empty
        Me.Color_7.Size = New System.Drawing.Size(150, 24)
        Me.Color_7.TabIndex = 44
        '
        'Color_6
        '
        Me.Color_6.ColorType = ObnoLio.mkc_ColorCombobox.ColorEnum.KnownColor
        Me.Color_6.FocusStyle = ObnoLio.mkc_ColorCombobox.FocusStyleEnum.IDE
        Me.Color_6.Location = New System.Drawing.Point(289, 119)
        Me.Color_6.Name = "Color_6"
        Me.Color_6.SelectedColor = System.Drawing.Color.Empty
        Me.Color_6.Size = New System.Drawing.Size(150, 24)
        Me.Color_6.TabIndex = 43
        '
        'Color_5
        '
        Me.Color_5.ColorType = ObnoLio.mkc_ColorCombobox.ColorEnum.KnownColor
        Me.Color_5.FocusStyle = ObnoLio.mkc_ColorCombobox.FocusStyleEnum.IDE
        Me.Color_5.Location = New System.Drawing.Point(124, 119)
        Me.Color_5.Name = "Color_5"
        Me.Color_5.SelectedColor = System.Drawing.Color.Empty
        Me.Color_5.Size = New System.Drawing.Size(150, 24)
        Me.Color_5.TabIndex = 42
        '
        'Color_4
        '
        Me.Color_4.ColorType = ObnoLio.mkc_ColorCombobox.ColorEnum.KnownColor
        Me.Color_4.FocusStyle = ObnoLio.mkc_ColorCombobox.FocusStyleEnum.IDE
        Me.Color_4.Location = New System.Drawing.Point(289, 89)
        Me.Color_4.Name = "Color_4"
        Me.Color_4.SelectedColor = System.Drawing.Color.Empty
        Me.Color_4.Size = New System.Drawing.Size(150, 24)
        Me.Color_4.TabIndex = 41
        '
        'Color_3
        '
        Me.Color_3.ColorType = ObnoLio.mkc_ColorCombobox.ColorEnum.KnownColor
        Me.Color_3.FocusStyle = ObnoLio.mkc_ColorCombobox.FocusStyleEnum.IDE
        Me.Color_3.Location = New System.Drawing.Point(124, 89)
        Me.Color_3.Name = "Color_3"
        Me.Color_3.SelectedColor = System.Drawing.Color.Empty
        Me.Color_3.Size = New System.Drawing.Size(150, 24)
        Me.Color_3.TabIndex = 40
        '
        'Color_1
        '
        Me.Color_1.ColorType = ObnoLio.mkc_ColorCombobox.ColorEnum.KnownColor
        Me.Color_1.FocusStyle = ObnoLio.mkc_ColorCombobox.FocusStyleEnum.IDE
        Me.Color_1.Location = New System.Drawing.Point(124, 59)
        Me.Color_1.Name = "Color_1"
        Me.Color_1.SelectedColor = System.Drawing.Color.Empty
        Me.Color_1.Size = New System.Drawing.Size(150, 24)
        Me.Color_1.TabIndex = 39
        '
        'Color_2
        '
        Me.Color_2.ColorType = ObnoLio.mkc_ColorCombobox.ColorEnum.KnownColor
        Me.Color_2.FocusStyle = ObnoLio.mkc_ColorCombobox.FocusStyleEnum.IDE
        Me.Color_2.Location = New System.Drawing.Point(289, 59)
        Me.Color_2.Name = "Color_2"
        Me.Color_2.SelectedColor = System.Drawing.Color.Empty
        Me.Color_2.Size = New System.Drawing.Size(150, 24)
        Me.Color_2.TabIndex = 38
        '
        'FormSoftwareConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 392)
        Me.Controls.Add(Me.Button_cancel)
        Me.Controls.Add(Me.Button_save)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSoftwareConfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่าโปรแกรม"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TP_AutoConn.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Button_cancel As System.Windows.Forms.Button
    Friend WithEvents Button_save As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Color_12 As ObnoLio.mkc_ColorCombobox
    Friend WithEvents Color_11 As ObnoLio.mkc_ColorCombobox
    Friend WithEvents Color_10 As ObnoLio.mkc_ColorCombobox
    Friend WithEvents Color_9 As ObnoLio.mkc_ColorCombobox
    Friend WithEvents Color_8 As ObnoLio.mkc_ColorCombobox
    Friend WithEvents Color_7 As ObnoLio.mkc_ColorCombobox
    Friend WithEvents Color_6 As ObnoLio.mkc_ColorCombobox
    Friend WithEvents Color_5 As ObnoLio.mkc_ColorCombobox
    Friend WithEvents Color_4 As ObnoLio.mkc_ColorCombobox
    Friend WithEvents Color_3 As ObnoLio.mkc_ColorCombobox
    Friend WithEvents Color_1 As ObnoLio.mkc_ColorCombobox
    Friend WithEvents Color_2 As ObnoLio.mkc_ColorCombobox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cb_EN As System.Windows.Forms.CheckBox
    Friend WithEvents cb_TH As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cb_Chris As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Budda As System.Windows.Forms.CheckBox
    Friend WithEvents txtLongDate As System.Windows.Forms.TextBox
    Friend WithEvents txtShortDate As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnFormDelegateMDB As System.Windows.Forms.Button
    Friend WithEvents BtnLanguageAdaptor As System.Windows.Forms.Button
    Friend WithEvents btnSplitOld As System.Windows.Forms.Button
    Friend WithEvents TP_AutoConn As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtAutoRead As System.Windows.Forms.TextBox
    Friend WithEvents cbAutoConn As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cbExportID As System.Windows.Forms.ComboBox
    Friend WithEvents cb_AutoExport As System.Windows.Forms.CheckBox
    Friend WithEvents txtnameFormat As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtAttClearCount As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtDayCount As System.Windows.Forms.TextBox
    Friend WithEvents cbb_Fliename As System.Windows.Forms.ComboBox
    Friend WithEvents cbb_Append As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cb_AllDay As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Sunday As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Saturday As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Friday As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Thursday As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Wendesday As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Tuesday As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Monday As System.Windows.Forms.CheckBox
End Class
