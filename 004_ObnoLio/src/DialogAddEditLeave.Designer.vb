<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogAddEditLeave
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
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Time2 = New System.Windows.Forms.MaskedTextBox
        Me.Time1 = New System.Windows.Forms.MaskedTextBox
        Me.TextBoxDayCount = New System.Windows.Forms.TextBox
        Me.TextBoxHrDay = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboBoxLeaveName = New System.Windows.Forms.ComboBox
        Me.ComboBoxType = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.DTP1 = New ObnoLio.thDateTimePicker
        Me.DTP2 = New ObnoLio.thDateTimePicker
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.OK_Button.Image = My.Resources.Resources.SaveData32
        Me.OK_Button.Location = New System.Drawing.Point(43, 205)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 51)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        Me.OK_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Image = My.Resources.Resources.cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(146, 205)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 51)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Time2
        '
        Me.Time2.Location = New System.Drawing.Point(172, 71)
        Me.Time2.Mask = "00:00"
        Me.Time2.Name = "Time2"
        Me.Time2.Size = New System.Drawing.Size(40, 20)
        Me.Time2.TabIndex = 3
        Me.Time2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Time1
        '
        Me.Time1.Location = New System.Drawing.Point(71, 71)
        Me.Time1.Mask = "00:00"
        Me.Time1.Name = "Time1"
        Me.Time1.Size = New System.Drawing.Size(40, 20)
        Me.Time1.TabIndex = 4
        Me.Time1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxDayCount
        '
        Me.TextBoxDayCount.Location = New System.Drawing.Point(71, 97)
        Me.TextBoxDayCount.Name = "TextBoxDayCount"
        Me.TextBoxDayCount.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxDayCount.TabIndex = 5
        Me.TextBoxDayCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBoxHrDay
        '
        Me.TextBoxHrDay.Location = New System.Drawing.Point(172, 97)
        Me.TextBoxHrDay.Name = "TextBoxHrDay"
        Me.TextBoxHrDay.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxHrDay.TabIndex = 6
        Me.TextBoxHrDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "วันเริ่มลา"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.DTP2)
        Me.GroupBox1.Controls.Add(Me.DTP1)
        Me.GroupBox1.Controls.Add(Me.TextBoxHrDay)
        Me.GroupBox1.Controls.Add(Me.ComboBoxLeaveName)
        Me.GroupBox1.Controls.Add(Me.ComboBoxType)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextBoxDayCount)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Time1)
        Me.GroupBox1.Controls.Add(Me.Time2)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(235, 184)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        '
        'ComboBoxLeaveName
        '
        Me.ComboBoxLeaveName.FormattingEnabled = True
        Me.ComboBoxLeaveName.Location = New System.Drawing.Point(71, 149)
        Me.ComboBoxLeaveName.Name = "ComboBoxLeaveName"
        Me.ComboBoxLeaveName.Size = New System.Drawing.Size(142, 21)
        Me.ComboBoxLeaveName.TabIndex = 20
        '
        'ComboBoxType
        '
        Me.ComboBoxType.FormattingEnabled = True
        Me.ComboBoxType.Location = New System.Drawing.Point(71, 123)
        Me.ComboBoxType.Name = "ComboBoxType"
        Me.ComboBoxType.Size = New System.Drawing.Size(142, 21)
        Me.ComboBoxType.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 152)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "สาเหตุ"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "รูปแบบ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(112, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "ชั่วโมง/วัน"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "จำนวนวันลา"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(115, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "ถึงเวลา"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "เวลาเริ่มลา"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "วันสิ้นสุดลา"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DTP1
        '
        Me.DTP1.CalendarFormat = "dd/MM/yyyy"
        Me.DTP1.LanguageType = "en-US"
        Me.DTP1.Location = New System.Drawing.Point(70, 19)
        Me.DTP1.Name = "DTP1"
        Me.DTP1.Size = New System.Drawing.Size(142, 20)
        Me.DTP1.TabIndex = 21
        Me.DTP1.Value = Nothing
        Me.DTP1.YearShow = "en"
        '
        'DTP2
        '
        Me.DTP2.CalendarFormat = "dd/MM/yyyy"
        Me.DTP2.LanguageType = "en-US"
        Me.DTP2.Location = New System.Drawing.Point(70, 45)
        Me.DTP2.Name = "DTP2"
        Me.DTP2.Size = New System.Drawing.Size(142, 20)
        Me.DTP2.TabIndex = 22
        Me.DTP2.Value = Nothing
        Me.DTP2.YearShow = "en"
        '
        'DialogAddEditLeave
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(257, 265)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogAddEditLeave"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "เพิ่ม/ แก้ไข การลางาน"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Time2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Time1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TextBoxDayCount As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxHrDay As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxLeaveName As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxType As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DTP2 As ObnoLio.thDateTimePicker
    Friend WithEvents DTP1 As ObnoLio.thDateTimePicker

End Class
