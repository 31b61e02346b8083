<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormExportFile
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormExportFile))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbEncoding = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbbExtFn = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbDosType = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button_SaveType = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxCulture = New System.Windows.Forms.ComboBox()
        Me.CheckBox_ShowCaption = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBox_OpenAfter = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBoxTypeName = New System.Windows.Forms.TextBox()
        Me.TextBoxdestination = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxCSV = New System.Windows.Forms.CheckBox()
        Me.CheckBoxText = New System.Windows.Forms.CheckBox()
        Me.CheckBoxExcel = New System.Windows.Forms.CheckBox()
        Me.ListViewExportName = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ListViewShiftTableNone = New System.Windows.Forms.ListView()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.ButtonShowAll = New System.Windows.Forms.Button()
        Me.Button_NoneAll = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ButtonShow = New System.Windows.Forms.Button()
        Me.ListViewShiftTableShow = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DataGridViewStyle = New System.Windows.Forms.DataGridView()
        Me.CMS_Export = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_AddTopic = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_EditAdvance = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMI_DelTopic = New System.Windows.Forms.ToolStripMenuItem()
        Me.FD1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lbltext = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblprefix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cbAppend = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridViewStyle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Export.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ItemSize = New System.Drawing.Size(80, 25)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(554, 423)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.ListViewExportName)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(546, 390)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "เลือกรูปแบบ"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cbAppend)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.cbEncoding)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.cbbExtFn)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.cbDosType)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Button_SaveType)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ComboBoxCulture)
        Me.Panel1.Controls.Add(Me.CheckBox_ShowCaption)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.CheckBox_OpenAfter)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.TextBoxTypeName)
        Me.Panel1.Controls.Add(Me.TextBoxdestination)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(158, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(385, 384)
        Me.Panel1.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(268, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "**"
        '
        'cbEncoding
        '
        Me.cbEncoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEncoding.FormattingEnabled = True
        Me.cbEncoding.Items.AddRange(New Object() {"", "ASCII/Unicode", "ASCII/ASCII", "Unicode/Unicode", "Unicode/ASCII", "UTF8/UTF8"})
        Me.cbEncoding.Location = New System.Drawing.Point(89, 101)
        Me.cbEncoding.Name = "cbEncoding"
        Me.cbEncoding.Size = New System.Drawing.Size(178, 21)
        Me.cbEncoding.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "แบบอักษร"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbbExtFn
        '
        Me.cbbExtFn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbExtFn.FormattingEnabled = True
        Me.cbbExtFn.Items.AddRange(New Object() {"", "001_IT(*.dbf)"})
        Me.cbbExtFn.Location = New System.Drawing.Point(273, 74)
        Me.cbbExtFn.Name = "cbbExtFn"
        Me.cbbExtFn.Size = New System.Drawing.Size(83, 21)
        Me.cbbExtFn.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(192, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "เงื่อนไขพิเศษ"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbDosType
        '
        Me.cbDosType.AutoSize = True
        Me.cbDosType.Location = New System.Drawing.Point(21, 248)
        Me.cbDosType.Name = "cbDosType"
        Me.cbDosType.Size = New System.Drawing.Size(144, 17)
        Me.cbDosType.TabIndex = 13
        Me.cbDosType.Text = "ไม่ขึ้นแถวใหม่ (For DOS)"
        Me.cbDosType.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(171, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "**"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 292)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(385, 92)
        Me.Panel2.TabIndex = 11
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(232, 15)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 62)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Image = My.Resources.Resources.paste
        Me.OK_Button.Location = New System.Drawing.Point(3, 4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 53)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "ส่งออก"
        Me.OK_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Image = My.Resources.Resources.cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 54)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "ยกเลิก"
        Me.Cancel_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(360, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "**"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(360, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "**"
        '
        'Button_SaveType
        '
        Me.Button_SaveType.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_SaveType.Image = My.Resources.Resources.SaveData32
        Me.Button_SaveType.Location = New System.Drawing.Point(259, 233)
        Me.Button_SaveType.Name = "Button_SaveType"
        Me.Button_SaveType.Size = New System.Drawing.Size(112, 44)
        Me.Button_SaveType.TabIndex = 9
        Me.Button_SaveType.Text = "บันทึกรูปแบบ"
        Me.Button_SaveType.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(18, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "รูปแบบวันที่"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxCulture
        '
        Me.ComboBoxCulture.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCulture.FormattingEnabled = True
        Me.ComboBoxCulture.Items.AddRange(New Object() {"en-US", "th-TH"})
        Me.ComboBoxCulture.Location = New System.Drawing.Point(89, 74)
        Me.ComboBoxCulture.Name = "ComboBoxCulture"
        Me.ComboBoxCulture.Size = New System.Drawing.Size(76, 21)
        Me.ComboBoxCulture.TabIndex = 7
        '
        'CheckBox_ShowCaption
        '
        Me.CheckBox_ShowCaption.AutoSize = True
        Me.CheckBox_ShowCaption.Location = New System.Drawing.Point(21, 225)
        Me.CheckBox_ShowCaption.Name = "CheckBox_ShowCaption"
        Me.CheckBox_ShowCaption.Size = New System.Drawing.Size(111, 17)
        Me.CheckBox_ShowCaption.TabIndex = 3
        Me.CheckBox_ShowCaption.Text = "แสดงหัวข้อในไฟล์"
        Me.CheckBox_ShowCaption.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(18, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "บันทึกที่"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox_OpenAfter
        '
        Me.CheckBox_OpenAfter.AutoSize = True
        Me.CheckBox_OpenAfter.Location = New System.Drawing.Point(21, 202)
        Me.CheckBox_OpenAfter.Name = "CheckBox_OpenAfter"
        Me.CheckBox_OpenAfter.Size = New System.Drawing.Size(131, 17)
        Me.CheckBox_OpenAfter.TabIndex = 2
        Me.CheckBox_OpenAfter.Text = "เปิดไฟล์หลังจากส่งออก"
        Me.CheckBox_OpenAfter.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(18, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "ชื่อรูปแบบ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Button1.Location = New System.Drawing.Point(336, 46)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "V"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBoxTypeName
        '
        Me.TextBoxTypeName.Location = New System.Drawing.Point(89, 22)
        Me.TextBoxTypeName.Name = "TextBoxTypeName"
        Me.TextBoxTypeName.Size = New System.Drawing.Size(267, 20)
        Me.TextBoxTypeName.TabIndex = 4
        '
        'TextBoxdestination
        '
        Me.TextBoxdestination.Location = New System.Drawing.Point(89, 48)
        Me.TextBoxdestination.Name = "TextBoxdestination"
        Me.TextBoxdestination.Size = New System.Drawing.Size(241, 20)
        Me.TextBoxdestination.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBoxCSV)
        Me.GroupBox1.Controls.Add(Me.CheckBoxText)
        Me.GroupBox1.Controls.Add(Me.CheckBoxExcel)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 134)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(367, 62)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "รูปแบบไฟล์"
        '
        'CheckBoxCSV
        '
        Me.CheckBoxCSV.AutoSize = True
        Me.CheckBoxCSV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CheckBoxCSV.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxCSV.Image = My.Resources.Resources.CSV32
        Me.CheckBoxCSV.Location = New System.Drawing.Point(263, 19)
        Me.CheckBoxCSV.Name = "CheckBoxCSV"
        Me.CheckBoxCSV.Size = New System.Drawing.Size(98, 32)
        Me.CheckBoxCSV.TabIndex = 2
        Me.CheckBoxCSV.Text = "CSV File"
        Me.CheckBoxCSV.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBoxCSV.UseVisualStyleBackColor = True
        '
        'CheckBoxText
        '
        Me.CheckBoxText.AutoSize = True
        Me.CheckBoxText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CheckBoxText.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxText.Image = My.Resources.Resources.Notepad
        Me.CheckBoxText.Location = New System.Drawing.Point(13, 19)
        Me.CheckBoxText.Name = "CheckBoxText"
        Me.CheckBoxText.Size = New System.Drawing.Size(98, 32)
        Me.CheckBoxText.TabIndex = 0
        Me.CheckBoxText.Text = "Text File"
        Me.CheckBoxText.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBoxText.UseVisualStyleBackColor = True
        '
        'CheckBoxExcel
        '
        Me.CheckBoxExcel.AutoSize = True
        Me.CheckBoxExcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.CheckBoxExcel.ForeColor = System.Drawing.Color.Blue
        Me.CheckBoxExcel.Image = My.Resources.Resources.Excel
        Me.CheckBoxExcel.Location = New System.Drawing.Point(133, 19)
        Me.CheckBoxExcel.Name = "CheckBoxExcel"
        Me.CheckBoxExcel.Size = New System.Drawing.Size(103, 32)
        Me.CheckBoxExcel.TabIndex = 1
        Me.CheckBoxExcel.Text = "Excel File"
        Me.CheckBoxExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CheckBoxExcel.UseVisualStyleBackColor = True
        '
        'ListViewExportName
        '
        Me.ListViewExportName.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListViewExportName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewExportName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ListViewExportName.FullRowSelect = True
        Me.ListViewExportName.GridLines = True
        Me.ListViewExportName.Location = New System.Drawing.Point(3, 3)
        Me.ListViewExportName.Name = "ListViewExportName"
        Me.ListViewExportName.Size = New System.Drawing.Size(540, 384)
        Me.ListViewExportName.TabIndex = 5
        Me.ListViewExportName.UseCompatibleStateImageBehavior = False
        Me.ListViewExportName.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = ""
        Me.ColumnHeader3.Width = 5
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "     รายชื่อรูปแบบ"
        Me.ColumnHeader4.Width = 145
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SplitContainer1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(546, 390)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "เลือกหัวข้อ"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(8, 6)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListViewShiftTableNone)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(528, 384)
        Me.SplitContainer1.SplitterDistance = 232
        Me.SplitContainer1.TabIndex = 3
        '
        'ListViewShiftTableNone
        '
        Me.ListViewShiftTableNone.AllowDrop = True
        Me.ListViewShiftTableNone.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ListViewShiftTableNone.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListViewShiftTableNone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ListViewShiftTableNone.FullRowSelect = True
        Me.ListViewShiftTableNone.GridLines = True
        Me.ListViewShiftTableNone.Location = New System.Drawing.Point(0, 0)
        Me.ListViewShiftTableNone.Name = "ListViewShiftTableNone"
        Me.ListViewShiftTableNone.Size = New System.Drawing.Size(229, 384)
        Me.ListViewShiftTableNone.TabIndex = 1
        Me.ListViewShiftTableNone.UseCompatibleStateImageBehavior = False
        Me.ListViewShiftTableNone.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "                 รายการไม่ส่งออก"
        Me.ColumnHeader2.Width = 200
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.ButtonShowAll)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button_NoneAll)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ButtonShow)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.ListViewShiftTableShow)
        Me.SplitContainer2.Size = New System.Drawing.Size(292, 384)
        Me.SplitContainer2.SplitterDistance = 54
        Me.SplitContainer2.TabIndex = 0
        '
        'ButtonShowAll
        '
        Me.ButtonShowAll.Image = My.Resources.Resources.dblFFW
        Me.ButtonShowAll.Location = New System.Drawing.Point(8, 29)
        Me.ButtonShowAll.Name = "ButtonShowAll"
        Me.ButtonShowAll.Size = New System.Drawing.Size(39, 51)
        Me.ButtonShowAll.TabIndex = 3
        Me.ButtonShowAll.UseVisualStyleBackColor = True
        Me.ButtonShowAll.Visible = False
        '
        'Button_NoneAll
        '
        Me.Button_NoneAll.Image = My.Resources.Resources.DblRew
        Me.Button_NoneAll.Location = New System.Drawing.Point(8, 314)
        Me.Button_NoneAll.Name = "Button_NoneAll"
        Me.Button_NoneAll.Size = New System.Drawing.Size(39, 51)
        Me.Button_NoneAll.TabIndex = 2
        Me.Button_NoneAll.UseVisualStyleBackColor = True
        Me.Button_NoneAll.Visible = False
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.Back1
        Me.Button4.Location = New System.Drawing.Point(8, 249)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(39, 63)
        Me.Button4.TabIndex = 1
        Me.Button4.UseVisualStyleBackColor = True
        '
        'ButtonShow
        '
        Me.ButtonShow.Image = My.Resources.Resources.FFW1
        Me.ButtonShow.Location = New System.Drawing.Point(8, 86)
        Me.ButtonShow.Name = "ButtonShow"
        Me.ButtonShow.Size = New System.Drawing.Size(39, 65)
        Me.ButtonShow.TabIndex = 0
        Me.ButtonShow.UseVisualStyleBackColor = True
        '
        'ListViewShiftTableShow
        '
        Me.ListViewShiftTableShow.AllowDrop = True
        Me.ListViewShiftTableShow.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListViewShiftTableShow.Dock = System.Windows.Forms.DockStyle.Right
        Me.ListViewShiftTableShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ListViewShiftTableShow.FullRowSelect = True
        Me.ListViewShiftTableShow.GridLines = True
        Me.ListViewShiftTableShow.Location = New System.Drawing.Point(5, 0)
        Me.ListViewShiftTableShow.Name = "ListViewShiftTableShow"
        Me.ListViewShiftTableShow.Size = New System.Drawing.Size(229, 384)
        Me.ListViewShiftTableShow.TabIndex = 2
        Me.ListViewShiftTableShow.UseCompatibleStateImageBehavior = False
        Me.ListViewShiftTableShow.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "                  รายการส่งออก"
        Me.ColumnHeader1.Width = 200
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.DataGridViewStyle)
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(546, 390)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "กำหนดข้อความ"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'DataGridViewStyle
        '
        Me.DataGridViewStyle.AllowUserToAddRows = False
        Me.DataGridViewStyle.AllowUserToDeleteRows = False
        Me.DataGridViewStyle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewStyle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewStyle.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewStyle.Name = "DataGridViewStyle"
        Me.DataGridViewStyle.Size = New System.Drawing.Size(546, 390)
        Me.DataGridViewStyle.TabIndex = 0
        '
        'CMS_Export
        '
        Me.CMS_Export.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_AddTopic, Me.TSMI_EditAdvance, Me.TSMI_DelTopic})
        Me.CMS_Export.Name = "CMS_Export"
        Me.CMS_Export.Size = New System.Drawing.Size(130, 70)
        '
        'TSMI_AddTopic
        '
        Me.TSMI_AddTopic.Image = My.Resources.Resources.AddNew32
        Me.TSMI_AddTopic.Name = "TSMI_AddTopic"
        Me.TSMI_AddTopic.Size = New System.Drawing.Size(129, 22)
        Me.TSMI_AddTopic.Text = "เพิ่มรูปแบบ"
        '
        'TSMI_EditAdvance
        '
        Me.TSMI_EditAdvance.Image = My.Resources.Resources.Edit
        Me.TSMI_EditAdvance.Name = "TSMI_EditAdvance"
        Me.TSMI_EditAdvance.Size = New System.Drawing.Size(129, 22)
        Me.TSMI_EditAdvance.Text = "แก้ไขข้อมูล"
        '
        'TSMI_DelTopic
        '
        Me.TSMI_DelTopic.Image = My.Resources.Resources.Delete32
        Me.TSMI_DelTopic.Name = "TSMI_DelTopic"
        Me.TSMI_DelTopic.Size = New System.Drawing.Size(129, 22)
        Me.TSMI_DelTopic.Text = "ลบรูปแบบ"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbltext, Me.lblprefix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 423)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(554, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lbltext
        '
        Me.lbltext.Name = "lbltext"
        Me.lbltext.Size = New System.Drawing.Size(47, 17)
        Me.lbltext.Text = "สถานะ :"
        '
        'lblprefix
        '
        Me.lblprefix.Name = "lblprefix"
        Me.lblprefix.Size = New System.Drawing.Size(65, 17)
        Me.lblprefix.Text = "พร้อมใช้งาน"
        '
        'cbAppend
        '
        Me.cbAppend.AutoSize = True
        Me.cbAppend.Location = New System.Drawing.Point(21, 269)
        Me.cbAppend.Name = "cbAppend"
        Me.cbAppend.Size = New System.Drawing.Size(125, 17)
        Me.cbAppend.TabIndex = 20
        Me.cbAppend.Text = "บันทึกต่อจากไฟล์เดิม"
        Me.cbAppend.UseVisualStyleBackColor = True
        '
        'FormExportFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 445)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormExportFile"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ส่งออกไฟล์"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.DataGridViewStyle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_Export.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBoxdestination As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxText As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxCSV As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxExcel As System.Windows.Forms.CheckBox
    Friend WithEvents ListViewExportName As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ListViewShiftTableNone As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ButtonShow As System.Windows.Forms.Button
    Friend WithEvents ListViewShiftTableShow As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewStyle As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonShowAll As System.Windows.Forms.Button
    Friend WithEvents Button_NoneAll As System.Windows.Forms.Button
    Friend WithEvents CheckBox_OpenAfter As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ShowCaption As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTypeName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCulture As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents CMS_Export As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_AddTopic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_DelTopic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMI_EditAdvance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_SaveType As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FD1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lbltext As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblprefix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cbDosType As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbbExtFn As System.Windows.Forms.ComboBox
    Friend WithEvents cbEncoding As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbAppend As System.Windows.Forms.CheckBox
End Class
