<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTimeTable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTimeTable))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TA12_EarlyLabel = New System.Windows.Forms.Label()
        Me.TA12_LateLabel = New System.Windows.Forms.Label()
        Me.TA12_BreakLabel = New System.Windows.Forms.Label()
        Me.TA12_COUNT_DayLabel = New System.Windows.Forms.Label()
        Me.TA12_SPECIALLabel = New System.Windows.Forms.Label()
        Me.TA12_TARGET_HLabel = New System.Windows.Forms.Label()
        Me.TA12_TARGET_DFLabel = New System.Windows.Forms.Label()
        Me.TA12_TARGETLabel = New System.Windows.Forms.Label()
        Me.TA12_COUNTLabel = New System.Windows.Forms.Label()
        Me.TA12_COUTLabel = New System.Windows.Forms.Label()
        Me.TA12_CINLabel = New System.Windows.Forms.Label()
        Me.TA2_OFFLabel = New System.Windows.Forms.Label()
        Me.TA2_ONLabel = New System.Windows.Forms.Label()
        Me.TA1_OFFLabel = New System.Windows.Forms.Label()
        Me.TA1_ONLabel = New System.Windows.Forms.Label()
        Me.TA2Label = New System.Windows.Forms.Label()
        Me.TA1Label = New System.Windows.Forms.Label()
        Me.TA_NAMELabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusTT = New System.Windows.Forms.StatusStrip()
        Me.TextBoxCommand = New System.Windows.Forms.TextBox()
        Me.TA12_EarlyTextBox = New System.Windows.Forms.TextBox()
        Me.TA12_LateTextBox = New System.Windows.Forms.TextBox()
        Me.TA12_BreakTextBox = New System.Windows.Forms.TextBox()
        Me.TA12_COUNT_DayTextBox = New System.Windows.Forms.TextBox()
        Me.TA12_SPECIALComboBox = New System.Windows.Forms.ComboBox()
        Me.TA12_TARGET_HComboBox = New System.Windows.Forms.ComboBox()
        Me.TA12_TARGET_DFComboBox = New System.Windows.Forms.ComboBox()
        Me.TA12_TARGET_ComboBox = New System.Windows.Forms.ComboBox()
        Me.TA12_COUNTMaskedTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.TA12_COUTCheckBox = New System.Windows.Forms.CheckBox()
        Me.TA12_CINCheckBox = New System.Windows.Forms.CheckBox()
        Me.TA2_OFFMaskedTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.TA2_ONMaskedTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.TA1_OFFMaskedTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.TA1_ONMaskedTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.TA2MaskedTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.TA1MaskedTextBox = New System.Windows.Forms.MaskedTextBox()
        Me.TA_NAMETextBox = New System.Windows.Forms.TextBox()
        Me.TTBar = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.TSB_Add = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Edit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Del = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Save = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TEB_Refresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.dgvTimeTable = New System.Windows.Forms.DataGridView()
        Me.Column0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column20 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cb_UseIO = New System.Windows.Forms.CheckBox()
        Me.lblUseIO = New System.Windows.Forms.Label()
        Me.lblAddDay = New System.Windows.Forms.Label()
        Me.txtAddDay = New System.Windows.Forms.TextBox()
        Me.ButtonHide3View = New System.Windows.Forms.Button()
        Me.ReadOnlyCombo1 = New ObnoLio.ReadOnlyComboProvider()
        CType(Me.TTBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TTBar.SuspendLayout()
        CType(Me.dgvTimeTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TA12_EarlyLabel
        '
        Me.TA12_EarlyLabel.Location = New System.Drawing.Point(144, 145)
        Me.TA12_EarlyLabel.Name = "TA12_EarlyLabel"
        Me.TA12_EarlyLabel.Size = New System.Drawing.Size(75, 13)
        Me.TA12_EarlyLabel.TabIndex = 34
        Me.TA12_EarlyLabel.Text = "ออกก่อนได้"
        Me.TA12_EarlyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TA12_LateLabel
        '
        Me.TA12_LateLabel.Location = New System.Drawing.Point(21, 145)
        Me.TA12_LateLabel.Name = "TA12_LateLabel"
        Me.TA12_LateLabel.Size = New System.Drawing.Size(75, 13)
        Me.TA12_LateLabel.TabIndex = 32
        Me.TA12_LateLabel.Text = "มาสายได้"
        Me.TA12_LateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TA12_BreakLabel
        '
        Me.TA12_BreakLabel.Location = New System.Drawing.Point(21, 119)
        Me.TA12_BreakLabel.Name = "TA12_BreakLabel"
        Me.TA12_BreakLabel.Size = New System.Drawing.Size(75, 13)
        Me.TA12_BreakLabel.TabIndex = 30
        Me.TA12_BreakLabel.Text = "นาทีพัก"
        Me.TA12_BreakLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TA12_COUNT_DayLabel
        '
        Me.TA12_COUNT_DayLabel.Location = New System.Drawing.Point(144, 119)
        Me.TA12_COUNT_DayLabel.Name = "TA12_COUNT_DayLabel"
        Me.TA12_COUNT_DayLabel.Size = New System.Drawing.Size(75, 13)
        Me.TA12_COUNT_DayLabel.TabIndex = 28
        Me.TA12_COUNT_DayLabel.Text = "วันทำงาน"
        Me.TA12_COUNT_DayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TA12_SPECIALLabel
        '
        Me.TA12_SPECIALLabel.Location = New System.Drawing.Point(6, 215)
        Me.TA12_SPECIALLabel.Name = "TA12_SPECIALLabel"
        Me.TA12_SPECIALLabel.Size = New System.Drawing.Size(90, 13)
        Me.TA12_SPECIALLabel.TabIndex = 26
        Me.TA12_SPECIALLabel.Text = "รูปแบบ"
        Me.TA12_SPECIALLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TA12_TARGET_HLabel
        '
        Me.TA12_TARGET_HLabel.Location = New System.Drawing.Point(10, 296)
        Me.TA12_TARGET_HLabel.Name = "TA12_TARGET_HLabel"
        Me.TA12_TARGET_HLabel.Size = New System.Drawing.Size(86, 13)
        Me.TA12_TARGET_HLabel.TabIndex = 24
        Me.TA12_TARGET_HLabel.Text = "วันหยุดพิเศษ"
        Me.TA12_TARGET_HLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TA12_TARGET_DFLabel
        '
        Me.TA12_TARGET_DFLabel.Location = New System.Drawing.Point(10, 270)
        Me.TA12_TARGET_DFLabel.Name = "TA12_TARGET_DFLabel"
        Me.TA12_TARGET_DFLabel.Size = New System.Drawing.Size(86, 13)
        Me.TA12_TARGET_DFLabel.TabIndex = 23
        Me.TA12_TARGET_DFLabel.Text = "คำนวณวันหยุด"
        Me.TA12_TARGET_DFLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TA12_TARGETLabel
        '
        Me.TA12_TARGETLabel.Location = New System.Drawing.Point(10, 241)
        Me.TA12_TARGETLabel.Name = "TA12_TARGETLabel"
        Me.TA12_TARGETLabel.Size = New System.Drawing.Size(86, 13)
        Me.TA12_TARGETLabel.TabIndex = 20
        Me.TA12_TARGETLabel.Text = "คำนวณปกติ"
        Me.TA12_TARGETLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TA12_COUNTLabel
        '
        Me.TA12_COUNTLabel.Location = New System.Drawing.Point(143, 171)
        Me.TA12_COUNTLabel.Name = "TA12_COUNTLabel"
        Me.TA12_COUNTLabel.Size = New System.Drawing.Size(75, 13)
        Me.TA12_COUNTLabel.TabIndex = 18
        Me.TA12_COUNTLabel.Text = "ชั่วโมงทำงาน"
        Me.TA12_COUNTLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TA12_COUTLabel
        '
        Me.TA12_COUTLabel.Location = New System.Drawing.Point(120, 431)
        Me.TA12_COUTLabel.Name = "TA12_COUTLabel"
        Me.TA12_COUTLabel.Size = New System.Drawing.Size(69, 13)
        Me.TA12_COUTLabel.TabIndex = 16
        Me.TA12_COUTLabel.Text = "ลงเวลาออก"
        Me.TA12_COUTLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TA12_CINLabel
        '
        Me.TA12_CINLabel.Location = New System.Drawing.Point(30, 431)
        Me.TA12_CINLabel.Name = "TA12_CINLabel"
        Me.TA12_CINLabel.Size = New System.Drawing.Size(58, 13)
        Me.TA12_CINLabel.TabIndex = 14
        Me.TA12_CINLabel.Text = "ลงเวลาเข้า"
        Me.TA12_CINLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TA2_OFFLabel
        '
        Me.TA2_OFFLabel.Location = New System.Drawing.Point(144, 93)
        Me.TA2_OFFLabel.Name = "TA2_OFFLabel"
        Me.TA2_OFFLabel.Size = New System.Drawing.Size(75, 13)
        Me.TA2_OFFLabel.TabIndex = 12
        Me.TA2_OFFLabel.Text = "จบออกงาน"
        Me.TA2_OFFLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TA2_ONLabel
        '
        Me.TA2_ONLabel.Location = New System.Drawing.Point(21, 93)
        Me.TA2_ONLabel.Name = "TA2_ONLabel"
        Me.TA2_ONLabel.Size = New System.Drawing.Size(75, 13)
        Me.TA2_ONLabel.TabIndex = 10
        Me.TA2_ONLabel.Text = "เวลาเริ่มออกงาน"
        Me.TA2_ONLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TA1_OFFLabel
        '
        Me.TA1_OFFLabel.Location = New System.Drawing.Point(144, 67)
        Me.TA1_OFFLabel.Name = "TA1_OFFLabel"
        Me.TA1_OFFLabel.Size = New System.Drawing.Size(75, 13)
        Me.TA1_OFFLabel.TabIndex = 8
        Me.TA1_OFFLabel.Text = "จบเข้างาน"
        Me.TA1_OFFLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TA1_ONLabel
        '
        Me.TA1_ONLabel.Location = New System.Drawing.Point(21, 67)
        Me.TA1_ONLabel.Name = "TA1_ONLabel"
        Me.TA1_ONLabel.Size = New System.Drawing.Size(75, 13)
        Me.TA1_ONLabel.TabIndex = 6
        Me.TA1_ONLabel.Text = "เวลาเริ่มเข้า"
        Me.TA1_ONLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TA2Label
        '
        Me.TA2Label.Location = New System.Drawing.Point(144, 42)
        Me.TA2Label.Name = "TA2Label"
        Me.TA2Label.Size = New System.Drawing.Size(75, 13)
        Me.TA2Label.TabIndex = 4
        Me.TA2Label.Text = "ออกงาน"
        Me.TA2Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TA1Label
        '
        Me.TA1Label.Location = New System.Drawing.Point(21, 42)
        Me.TA1Label.Name = "TA1Label"
        Me.TA1Label.Size = New System.Drawing.Size(75, 13)
        Me.TA1Label.TabIndex = 2
        Me.TA1Label.Text = "เข้างาน"
        Me.TA1Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TA_NAMELabel
        '
        Me.TA_NAMELabel.Location = New System.Drawing.Point(22, 15)
        Me.TA_NAMELabel.Name = "TA_NAMELabel"
        Me.TA_NAMELabel.Size = New System.Drawing.Size(74, 13)
        Me.TA_NAMELabel.TabIndex = 0
        Me.TA_NAMELabel.Text = "ชื่อตาราง"
        Me.TA_NAMELabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(17, 357)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "ฟังก์ชั่นเสริม"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusTT
        '
        Me.StatusTT.Location = New System.Drawing.Point(0, 494)
        Me.StatusTT.Name = "StatusTT"
        Me.StatusTT.Size = New System.Drawing.Size(792, 22)
        Me.StatusTT.TabIndex = 1
        Me.StatusTT.Text = "StatusStrip1"
        '
        'TextBoxCommand
        '
        Me.TextBoxCommand.BackColor = System.Drawing.Color.White
        Me.TextBoxCommand.Location = New System.Drawing.Point(102, 320)
        Me.TextBoxCommand.Multiline = True
        Me.TextBoxCommand.Name = "TextBoxCommand"
        Me.TextBoxCommand.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxCommand.Size = New System.Drawing.Size(162, 92)
        Me.TextBoxCommand.TabIndex = 36
        '
        'TA12_EarlyTextBox
        '
        Me.TA12_EarlyTextBox.BackColor = System.Drawing.Color.White
        Me.TA12_EarlyTextBox.Location = New System.Drawing.Point(224, 142)
        Me.TA12_EarlyTextBox.Name = "TA12_EarlyTextBox"
        Me.TA12_EarlyTextBox.Size = New System.Drawing.Size(40, 20)
        Me.TA12_EarlyTextBox.TabIndex = 35
        Me.TA12_EarlyTextBox.Text = "0"
        Me.TA12_EarlyTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TA12_LateTextBox
        '
        Me.TA12_LateTextBox.BackColor = System.Drawing.Color.White
        Me.TA12_LateTextBox.Location = New System.Drawing.Point(102, 142)
        Me.TA12_LateTextBox.Name = "TA12_LateTextBox"
        Me.TA12_LateTextBox.Size = New System.Drawing.Size(40, 20)
        Me.TA12_LateTextBox.TabIndex = 33
        Me.TA12_LateTextBox.Text = "0"
        Me.TA12_LateTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TA12_BreakTextBox
        '
        Me.TA12_BreakTextBox.BackColor = System.Drawing.Color.White
        Me.TA12_BreakTextBox.Location = New System.Drawing.Point(102, 116)
        Me.TA12_BreakTextBox.Name = "TA12_BreakTextBox"
        Me.TA12_BreakTextBox.Size = New System.Drawing.Size(40, 20)
        Me.TA12_BreakTextBox.TabIndex = 31
        Me.TA12_BreakTextBox.Text = "0"
        Me.TA12_BreakTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TA12_COUNT_DayTextBox
        '
        Me.TA12_COUNT_DayTextBox.BackColor = System.Drawing.Color.White
        Me.TA12_COUNT_DayTextBox.Location = New System.Drawing.Point(224, 116)
        Me.TA12_COUNT_DayTextBox.Name = "TA12_COUNT_DayTextBox"
        Me.TA12_COUNT_DayTextBox.Size = New System.Drawing.Size(40, 20)
        Me.TA12_COUNT_DayTextBox.TabIndex = 29
        Me.TA12_COUNT_DayTextBox.Text = "0"
        Me.TA12_COUNT_DayTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TA12_SPECIALComboBox
        '
        Me.TA12_SPECIALComboBox.FormattingEnabled = True
        Me.TA12_SPECIALComboBox.Location = New System.Drawing.Point(102, 212)
        Me.TA12_SPECIALComboBox.Name = "TA12_SPECIALComboBox"
        Me.ReadOnlyCombo1.SetOrigDropDownStyle(Me.TA12_SPECIALComboBox, System.Windows.Forms.ComboBoxStyle.DropDown)
        Me.ReadOnlyCombo1.SetReadOnly(Me.TA12_SPECIALComboBox, False)
        Me.TA12_SPECIALComboBox.Size = New System.Drawing.Size(162, 21)
        Me.TA12_SPECIALComboBox.TabIndex = 27
        '
        'TA12_TARGET_HComboBox
        '
        Me.TA12_TARGET_HComboBox.FormattingEnabled = True
        Me.TA12_TARGET_HComboBox.Location = New System.Drawing.Point(102, 293)
        Me.TA12_TARGET_HComboBox.Name = "TA12_TARGET_HComboBox"
        Me.ReadOnlyCombo1.SetOrigDropDownStyle(Me.TA12_TARGET_HComboBox, System.Windows.Forms.ComboBoxStyle.DropDown)
        Me.ReadOnlyCombo1.SetReadOnly(Me.TA12_TARGET_HComboBox, False)
        Me.TA12_TARGET_HComboBox.Size = New System.Drawing.Size(162, 21)
        Me.TA12_TARGET_HComboBox.TabIndex = 25
        '
        'TA12_TARGET_DFComboBox
        '
        Me.TA12_TARGET_DFComboBox.FormattingEnabled = True
        Me.TA12_TARGET_DFComboBox.Location = New System.Drawing.Point(102, 266)
        Me.TA12_TARGET_DFComboBox.Name = "TA12_TARGET_DFComboBox"
        Me.ReadOnlyCombo1.SetOrigDropDownStyle(Me.TA12_TARGET_DFComboBox, System.Windows.Forms.ComboBoxStyle.DropDown)
        Me.ReadOnlyCombo1.SetReadOnly(Me.TA12_TARGET_DFComboBox, False)
        Me.TA12_TARGET_DFComboBox.Size = New System.Drawing.Size(162, 21)
        Me.TA12_TARGET_DFComboBox.TabIndex = 24
        '
        'TA12_TARGET_ComboBox
        '
        Me.TA12_TARGET_ComboBox.FormattingEnabled = True
        Me.TA12_TARGET_ComboBox.Location = New System.Drawing.Point(102, 239)
        Me.TA12_TARGET_ComboBox.Name = "TA12_TARGET_ComboBox"
        Me.ReadOnlyCombo1.SetOrigDropDownStyle(Me.TA12_TARGET_ComboBox, System.Windows.Forms.ComboBoxStyle.DropDown)
        Me.ReadOnlyCombo1.SetReadOnly(Me.TA12_TARGET_ComboBox, False)
        Me.TA12_TARGET_ComboBox.Size = New System.Drawing.Size(162, 21)
        Me.TA12_TARGET_ComboBox.TabIndex = 23
        '
        'TA12_COUNTMaskedTextBox
        '
        Me.TA12_COUNTMaskedTextBox.Location = New System.Drawing.Point(224, 168)
        Me.TA12_COUNTMaskedTextBox.Name = "TA12_COUNTMaskedTextBox"
        Me.TA12_COUNTMaskedTextBox.ReadOnly = True
        Me.TA12_COUNTMaskedTextBox.Size = New System.Drawing.Size(40, 20)
        Me.TA12_COUNTMaskedTextBox.TabIndex = 22
        Me.TA12_COUNTMaskedTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TA12_COUTCheckBox
        '
        Me.TA12_COUTCheckBox.Location = New System.Drawing.Point(106, 426)
        Me.TA12_COUTCheckBox.Name = "TA12_COUTCheckBox"
        Me.TA12_COUTCheckBox.Size = New System.Drawing.Size(15, 24)
        Me.TA12_COUTCheckBox.TabIndex = 17
        '
        'TA12_CINCheckBox
        '
        Me.TA12_CINCheckBox.Location = New System.Drawing.Point(16, 426)
        Me.TA12_CINCheckBox.Name = "TA12_CINCheckBox"
        Me.TA12_CINCheckBox.Size = New System.Drawing.Size(15, 24)
        Me.TA12_CINCheckBox.TabIndex = 15
        '
        'TA2_OFFMaskedTextBox
        '
        Me.TA2_OFFMaskedTextBox.BackColor = System.Drawing.Color.White
        Me.TA2_OFFMaskedTextBox.Location = New System.Drawing.Point(224, 90)
        Me.TA2_OFFMaskedTextBox.Mask = "00:00"
        Me.TA2_OFFMaskedTextBox.Name = "TA2_OFFMaskedTextBox"
        Me.TA2_OFFMaskedTextBox.Size = New System.Drawing.Size(40, 20)
        Me.TA2_OFFMaskedTextBox.TabIndex = 13
        Me.TA2_OFFMaskedTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TA2_OFFMaskedTextBox.ValidatingType = GetType(Date)
        '
        'TA2_ONMaskedTextBox
        '
        Me.TA2_ONMaskedTextBox.BackColor = System.Drawing.Color.White
        Me.TA2_ONMaskedTextBox.Location = New System.Drawing.Point(102, 90)
        Me.TA2_ONMaskedTextBox.Mask = "00:00"
        Me.TA2_ONMaskedTextBox.Name = "TA2_ONMaskedTextBox"
        Me.TA2_ONMaskedTextBox.Size = New System.Drawing.Size(40, 20)
        Me.TA2_ONMaskedTextBox.TabIndex = 11
        Me.TA2_ONMaskedTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TA2_ONMaskedTextBox.ValidatingType = GetType(Date)
        '
        'TA1_OFFMaskedTextBox
        '
        Me.TA1_OFFMaskedTextBox.BackColor = System.Drawing.Color.White
        Me.TA1_OFFMaskedTextBox.Location = New System.Drawing.Point(224, 64)
        Me.TA1_OFFMaskedTextBox.Mask = "00:00"
        Me.TA1_OFFMaskedTextBox.Name = "TA1_OFFMaskedTextBox"
        Me.TA1_OFFMaskedTextBox.Size = New System.Drawing.Size(40, 20)
        Me.TA1_OFFMaskedTextBox.TabIndex = 9
        Me.TA1_OFFMaskedTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TA1_ONMaskedTextBox
        '
        Me.TA1_ONMaskedTextBox.BackColor = System.Drawing.Color.White
        Me.TA1_ONMaskedTextBox.Location = New System.Drawing.Point(102, 64)
        Me.TA1_ONMaskedTextBox.Mask = "00:00"
        Me.TA1_ONMaskedTextBox.Name = "TA1_ONMaskedTextBox"
        Me.TA1_ONMaskedTextBox.Size = New System.Drawing.Size(40, 20)
        Me.TA1_ONMaskedTextBox.TabIndex = 7
        Me.TA1_ONMaskedTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TA1_ONMaskedTextBox.ValidatingType = GetType(Date)
        '
        'TA2MaskedTextBox
        '
        Me.TA2MaskedTextBox.BackColor = System.Drawing.Color.White
        Me.TA2MaskedTextBox.Location = New System.Drawing.Point(224, 39)
        Me.TA2MaskedTextBox.Mask = "00:00"
        Me.TA2MaskedTextBox.Name = "TA2MaskedTextBox"
        Me.TA2MaskedTextBox.Size = New System.Drawing.Size(40, 20)
        Me.TA2MaskedTextBox.TabIndex = 5
        Me.TA2MaskedTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TA2MaskedTextBox.ValidatingType = GetType(Date)
        '
        'TA1MaskedTextBox
        '
        Me.TA1MaskedTextBox.BackColor = System.Drawing.Color.White
        Me.TA1MaskedTextBox.Location = New System.Drawing.Point(102, 38)
        Me.TA1MaskedTextBox.Mask = "00:00"
        Me.TA1MaskedTextBox.Name = "TA1MaskedTextBox"
        Me.TA1MaskedTextBox.Size = New System.Drawing.Size(40, 20)
        Me.TA1MaskedTextBox.TabIndex = 3
        Me.TA1MaskedTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TA1MaskedTextBox.ValidatingType = GetType(Date)
        '
        'TA_NAMETextBox
        '
        Me.TA_NAMETextBox.BackColor = System.Drawing.Color.White
        Me.TA_NAMETextBox.Location = New System.Drawing.Point(102, 12)
        Me.TA_NAMETextBox.Name = "TA_NAMETextBox"
        Me.TA_NAMETextBox.Size = New System.Drawing.Size(162, 20)
        Me.TA_NAMETextBox.TabIndex = 1
        '
        'TTBar
        '
        Me.TTBar.AddNewItem = Nothing
        Me.TTBar.CountItem = Nothing
        Me.TTBar.DeleteItem = Nothing
        Me.TTBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Add, Me.ToolStripSeparator1, Me.TSB_Edit, Me.ToolStripSeparator4, Me.TSB_Del, Me.ToolStripSeparator2, Me.TSB_Save, Me.ToolStripSeparator3, Me.TEB_Refresh, Me.ToolStripSeparator5})
        Me.TTBar.Location = New System.Drawing.Point(0, 0)
        Me.TTBar.MoveFirstItem = Nothing
        Me.TTBar.MoveLastItem = Nothing
        Me.TTBar.MoveNextItem = Nothing
        Me.TTBar.MovePreviousItem = Nothing
        Me.TTBar.Name = "TTBar"
        Me.TTBar.PositionItem = Nothing
        Me.TTBar.Size = New System.Drawing.Size(792, 36)
        Me.TTBar.TabIndex = 3
        Me.TTBar.Text = "BindingNavigator1"
        '
        'TSB_Add
        '
        Me.TSB_Add.AutoSize = False
        Me.TSB_Add.Image = CType(resources.GetObject("TSB_Add.Image"), System.Drawing.Image)
        Me.TSB_Add.Name = "TSB_Add"
        Me.TSB_Add.RightToLeftAutoMirrorImage = True
        Me.TSB_Add.Size = New System.Drawing.Size(57, 33)
        Me.TSB_Add.Text = "เพิ่มข้อมูล"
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
        Me.TSB_Edit.Size = New System.Drawing.Size(57, 33)
        Me.TSB_Edit.Text = "แก้ไข"
        Me.TSB_Edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Del
        '
        Me.TSB_Del.AutoSize = False
        Me.TSB_Del.Image = CType(resources.GetObject("TSB_Del.Image"), System.Drawing.Image)
        Me.TSB_Del.Name = "TSB_Del"
        Me.TSB_Del.RightToLeftAutoMirrorImage = True
        Me.TSB_Del.Size = New System.Drawing.Size(57, 33)
        Me.TSB_Del.Text = "ลบข้อมูล"
        Me.TSB_Del.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        Me.TSB_Save.Size = New System.Drawing.Size(57, 33)
        Me.TSB_Save.Text = "บันทึก"
        Me.TSB_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 36)
        '
        'TEB_Refresh
        '
        Me.TEB_Refresh.AutoSize = False
        Me.TEB_Refresh.Image = My.Resources.Resources.Back1
        Me.TEB_Refresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TEB_Refresh.Name = "TEB_Refresh"
        Me.TEB_Refresh.Size = New System.Drawing.Size(57, 33)
        Me.TEB_Refresh.Text = "  ยกเลิก  "
        Me.TEB_Refresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 36)
        '
        'dgvTimeTable
        '
        Me.dgvTimeTable.AllowUserToAddRows = False
        Me.dgvTimeTable.AllowUserToDeleteRows = False
        Me.dgvTimeTable.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTimeTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvTimeTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTimeTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column0, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column20, Me.Column10, Me.Column11, Me.Column21, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17, Me.Column18, Me.Column19})
        Me.dgvTimeTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTimeTable.Location = New System.Drawing.Point(0, 36)
        Me.dgvTimeTable.MultiSelect = False
        Me.dgvTimeTable.Name = "dgvTimeTable"
        Me.dgvTimeTable.ReadOnly = True
        Me.dgvTimeTable.RowHeadersWidth = 5
        Me.dgvTimeTable.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTimeTable.Size = New System.Drawing.Size(512, 458)
        Me.dgvTimeTable.TabIndex = 5
        '
        'Column0
        '
        Me.Column0.HeaderText = "รหัส"
        Me.Column0.Name = "Column0"
        Me.Column0.ReadOnly = True
        Me.Column0.Visible = False
        Me.Column0.Width = 40
        '
        'Column1
        '
        Me.Column1.HeaderText = "ชื่อตาราง"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 150
        '
        'Column2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column2.HeaderText = "เข้างาน"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 40
        '
        'Column3
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column3.HeaderText = "ออกงาน"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 40
        '
        'Column4
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column4.HeaderText = "เริ่มเข้า"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 40
        '
        'Column5
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column5.HeaderText = "จบเข้า"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Width = 40
        '
        'Column6
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column6.HeaderText = "เริ่มออก"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 40
        '
        'Column7
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column7.HeaderText = "จบออก"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Width = 40
        '
        'Column8
        '
        Me.Column8.HeaderText = "เข้า"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column8.Width = 40
        '
        'Column9
        '
        Me.Column9.HeaderText = "ออก"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column9.Width = 40
        '
        'Column20
        '
        Me.Column20.HeaderText = "ใช้ I/O"
        Me.Column20.Name = "Column20"
        Me.Column20.ReadOnly = True
        Me.Column20.Width = 40
        '
        'Column10
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column10.HeaderText = "วัน"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Width = 40
        '
        'Column11
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column11.HeaderText = "ชั่วโมง"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.Width = 40
        '
        'Column21
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column21.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column21.HeaderText = "ปรับวัน"
        Me.Column21.Name = "Column21"
        Me.Column21.ReadOnly = True
        Me.Column21.Width = 40
        '
        'Column12
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column12.HeaderText = "พัก"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Width = 40
        '
        'Column13
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column13.HeaderText = "สาย"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Width = 40
        '
        'Column14
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column14.HeaderText = "ออกก่อน"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Width = 40
        '
        'Column15
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column15.HeaderText = "รูปแบบ"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.Width = 40
        '
        'Column16
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column16.HeaderText = "ปกติ"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Width = 60
        '
        'Column17
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column17.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column17.HeaderText = "วันหยุด"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Width = 60
        '
        'Column18
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column18.DefaultCellStyle = DataGridViewCellStyle17
        Me.Column18.HeaderText = "พิเศษ"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.Width = 60
        '
        'Column19
        '
        Me.Column19.HeaderText = "คำสั่ง"
        Me.Column19.Name = "Column19"
        Me.Column19.ReadOnly = True
        Me.Column19.Width = 200
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cb_UseIO)
        Me.Panel1.Controls.Add(Me.lblUseIO)
        Me.Panel1.Controls.Add(Me.lblAddDay)
        Me.Panel1.Controls.Add(Me.txtAddDay)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TA12_EarlyLabel)
        Me.Panel1.Controls.Add(Me.TextBoxCommand)
        Me.Panel1.Controls.Add(Me.TA12_EarlyTextBox)
        Me.Panel1.Controls.Add(Me.TA_NAMETextBox)
        Me.Panel1.Controls.Add(Me.TA12_LateLabel)
        Me.Panel1.Controls.Add(Me.TA_NAMELabel)
        Me.Panel1.Controls.Add(Me.TA12_LateTextBox)
        Me.Panel1.Controls.Add(Me.TA1MaskedTextBox)
        Me.Panel1.Controls.Add(Me.TA12_BreakLabel)
        Me.Panel1.Controls.Add(Me.TA1Label)
        Me.Panel1.Controls.Add(Me.TA12_BreakTextBox)
        Me.Panel1.Controls.Add(Me.TA2MaskedTextBox)
        Me.Panel1.Controls.Add(Me.TA12_COUNT_DayLabel)
        Me.Panel1.Controls.Add(Me.TA2Label)
        Me.Panel1.Controls.Add(Me.TA12_COUNT_DayTextBox)
        Me.Panel1.Controls.Add(Me.TA1_ONMaskedTextBox)
        Me.Panel1.Controls.Add(Me.TA12_SPECIALLabel)
        Me.Panel1.Controls.Add(Me.TA1_ONLabel)
        Me.Panel1.Controls.Add(Me.TA12_SPECIALComboBox)
        Me.Panel1.Controls.Add(Me.TA1_OFFMaskedTextBox)
        Me.Panel1.Controls.Add(Me.TA12_TARGET_HLabel)
        Me.Panel1.Controls.Add(Me.TA1_OFFLabel)
        Me.Panel1.Controls.Add(Me.TA12_TARGET_HComboBox)
        Me.Panel1.Controls.Add(Me.TA2_ONMaskedTextBox)
        Me.Panel1.Controls.Add(Me.TA12_TARGET_DFLabel)
        Me.Panel1.Controls.Add(Me.TA2_ONLabel)
        Me.Panel1.Controls.Add(Me.TA12_TARGET_DFComboBox)
        Me.Panel1.Controls.Add(Me.TA2_OFFMaskedTextBox)
        Me.Panel1.Controls.Add(Me.TA12_TARGET_ComboBox)
        Me.Panel1.Controls.Add(Me.TA2_OFFLabel)
        Me.Panel1.Controls.Add(Me.TA12_COUNTMaskedTextBox)
        Me.Panel1.Controls.Add(Me.TA12_CINCheckBox)
        Me.Panel1.Controls.Add(Me.TA12_TARGETLabel)
        Me.Panel1.Controls.Add(Me.TA12_CINLabel)
        Me.Panel1.Controls.Add(Me.TA12_COUNTLabel)
        Me.Panel1.Controls.Add(Me.TA12_COUTCheckBox)
        Me.Panel1.Controls.Add(Me.TA12_COUTLabel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(512, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(280, 458)
        Me.Panel1.TabIndex = 6
        '
        'cb_UseIO
        '
        Me.cb_UseIO.Location = New System.Drawing.Point(204, 426)
        Me.cb_UseIO.Name = "cb_UseIO"
        Me.cb_UseIO.Size = New System.Drawing.Size(15, 24)
        Me.cb_UseIO.TabIndex = 41
        '
        'lblUseIO
        '
        Me.lblUseIO.Location = New System.Drawing.Point(218, 431)
        Me.lblUseIO.Name = "lblUseIO"
        Me.lblUseIO.Size = New System.Drawing.Size(58, 13)
        Me.lblUseIO.TabIndex = 40
        Me.lblUseIO.Text = "ใช้ I/O"
        Me.lblUseIO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddDay
        '
        Me.lblAddDay.Location = New System.Drawing.Point(21, 171)
        Me.lblAddDay.Name = "lblAddDay"
        Me.lblAddDay.Size = New System.Drawing.Size(75, 13)
        Me.lblAddDay.TabIndex = 38
        Me.lblAddDay.Text = "Day +/-"
        Me.lblAddDay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAddDay
        '
        Me.txtAddDay.BackColor = System.Drawing.Color.White
        Me.txtAddDay.Location = New System.Drawing.Point(102, 168)
        Me.txtAddDay.Name = "txtAddDay"
        Me.txtAddDay.Size = New System.Drawing.Size(40, 20)
        Me.txtAddDay.TabIndex = 39
        Me.txtAddDay.Text = "0"
        Me.txtAddDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonHide3View
        '
        Me.ButtonHide3View.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ButtonHide3View.FlatAppearance.BorderSize = 0
        Me.ButtonHide3View.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonHide3View.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ButtonHide3View.ForeColor = System.Drawing.Color.White
        Me.ButtonHide3View.Location = New System.Drawing.Point(880, 228)
        Me.ButtonHide3View.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonHide3View.Name = "ButtonHide3View"
        Me.ButtonHide3View.Size = New System.Drawing.Size(12, 60)
        Me.ButtonHide3View.TabIndex = 7
        Me.ButtonHide3View.Text = ">>>>"
        Me.ButtonHide3View.UseVisualStyleBackColor = False
        '
        'FormTimeTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 516)
        Me.Controls.Add(Me.ButtonHide3View)
        Me.Controls.Add(Me.dgvTimeTable)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TTBar)
        Me.Controls.Add(Me.StatusTT)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTimeTable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตารางเวลา"
        CType(Me.TTBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TTBar.ResumeLayout(False)
        Me.TTBar.PerformLayout()
        CType(Me.dgvTimeTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusTT As System.Windows.Forms.StatusStrip
    Friend WithEvents TA12_EarlyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TA12_LateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TA12_BreakTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TA12_COUNT_DayTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TA12_SPECIALComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TA12_TARGET_HComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TA12_TARGET_DFComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TA12_TARGET_ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TA12_COUNTMaskedTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TA12_COUTCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TA12_CINCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TA2_OFFMaskedTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TA2_ONMaskedTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TA1_OFFMaskedTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TA1_ONMaskedTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TA2MaskedTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TA1MaskedTextBox As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TA_NAMETextBox As System.Windows.Forms.TextBox
    Friend WithEvents TTBar As System.Windows.Forms.BindingNavigator
    Friend WithEvents TSB_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSB_Del As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TEB_Refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBoxCommand As System.Windows.Forms.TextBox
    Friend WithEvents TA12_EarlyLabel As System.Windows.Forms.Label
    Friend WithEvents TA12_LateLabel As System.Windows.Forms.Label
    Friend WithEvents TA12_BreakLabel As System.Windows.Forms.Label
    Friend WithEvents TA12_COUNT_DayLabel As System.Windows.Forms.Label
    Friend WithEvents TA12_SPECIALLabel As System.Windows.Forms.Label
    Friend WithEvents TA12_TARGET_HLabel As System.Windows.Forms.Label
    Friend WithEvents TA12_TARGET_DFLabel As System.Windows.Forms.Label
    Friend WithEvents TA12_TARGETLabel As System.Windows.Forms.Label
    Friend WithEvents TA12_COUNTLabel As System.Windows.Forms.Label
    Friend WithEvents TA12_COUTLabel As System.Windows.Forms.Label
    Friend WithEvents TA12_CINLabel As System.Windows.Forms.Label
    Friend WithEvents TA2_OFFLabel As System.Windows.Forms.Label
    Friend WithEvents TA2_ONLabel As System.Windows.Forms.Label
    Friend WithEvents TA1_OFFLabel As System.Windows.Forms.Label
    Friend WithEvents TA1_ONLabel As System.Windows.Forms.Label
    Friend WithEvents TA2Label As System.Windows.Forms.Label
    Friend WithEvents TA1Label As System.Windows.Forms.Label
    Friend WithEvents TA_NAMELabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvTimeTable As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblAddDay As System.Windows.Forms.Label
    Friend WithEvents txtAddDay As System.Windows.Forms.TextBox
    Friend WithEvents ButtonHide3View As System.Windows.Forms.Button
    Friend WithEvents cb_UseIO As System.Windows.Forms.CheckBox
    Friend WithEvents lblUseIO As System.Windows.Forms.Label
    Friend WithEvents Column0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReadOnlyCombo1 As ObnoLio.ReadOnlyComboProvider
End Class
