<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogSetTimeZone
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialogSetTimeZone))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.MT1_1 = New System.Windows.Forms.MaskedTextBox()
        Me.MT2_1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MT2_7 = New System.Windows.Forms.MaskedTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.MT1_7 = New System.Windows.Forms.MaskedTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MT2_6 = New System.Windows.Forms.MaskedTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.MT1_6 = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MT2_5 = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MT1_5 = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.MT2_4 = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MT1_4 = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MT2_3 = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MT1_3 = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MT2_2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MT1_2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbTz_ID = New System.Windows.Forms.ComboBox()
        Me.txt_TzName = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Image = My.Resources.Resources.SaveData32
        Me.OK_Button.Location = New System.Drawing.Point(21, 11)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(79, 37)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "บันทึก"
        Me.OK_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Image = My.Resources.Resources.cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(114, 11)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(79, 37)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "ยกเลิก"
        Me.Cancel_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'MT1_1
        '
        Me.MT1_1.Location = New System.Drawing.Point(85, 19)
        Me.MT1_1.Mask = "00:00"
        Me.MT1_1.Name = "MT1_1"
        Me.MT1_1.Size = New System.Drawing.Size(34, 20)
        Me.MT1_1.TabIndex = 1
        Me.MT1_1.Text = "0000"
        Me.MT1_1.ValidatingType = GetType(Date)
        '
        'MT2_1
        '
        Me.MT2_1.Location = New System.Drawing.Point(136, 19)
        Me.MT2_1.Mask = "00:00"
        Me.MT2_1.Name = "MT2_1"
        Me.MT2_1.Size = New System.Drawing.Size(34, 20)
        Me.MT2_1.TabIndex = 2
        Me.MT2_1.Text = "2359"
        Me.MT2_1.ValidatingType = GetType(Date)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(123, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(10, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "-"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.MT2_7)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.MT1_7)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.MT2_6)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.MT1_6)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.MT2_5)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.MT1_5)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.MT2_4)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.MT1_4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.MT2_3)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.MT1_3)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.MT2_2)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.MT1_2)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.MT2_1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.MT1_1)
        Me.Panel1.Location = New System.Drawing.Point(232, 26)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(189, 211)
        Me.Panel1.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(3, 178)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "วันอาทิตย์"
        '
        'MT2_7
        '
        Me.MT2_7.Location = New System.Drawing.Point(136, 175)
        Me.MT2_7.Mask = "00:00"
        Me.MT2_7.Name = "MT2_7"
        Me.MT2_7.Size = New System.Drawing.Size(34, 20)
        Me.MT2_7.TabIndex = 26
        Me.MT2_7.Text = "2359"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(123, 178)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(10, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "-"
        '
        'MT1_7
        '
        Me.MT1_7.Location = New System.Drawing.Point(85, 175)
        Me.MT1_7.Mask = "00:00"
        Me.MT1_7.Name = "MT1_7"
        Me.MT1_7.Size = New System.Drawing.Size(34, 20)
        Me.MT1_7.TabIndex = 25
        Me.MT1_7.Text = "0000"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(3, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "วันเสาร์"
        '
        'MT2_6
        '
        Me.MT2_6.Location = New System.Drawing.Point(136, 149)
        Me.MT2_6.Mask = "00:00"
        Me.MT2_6.Name = "MT2_6"
        Me.MT2_6.Size = New System.Drawing.Size(34, 20)
        Me.MT2_6.TabIndex = 22
        Me.MT2_6.Text = "2359"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(123, 152)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(10, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "-"
        '
        'MT1_6
        '
        Me.MT1_6.Location = New System.Drawing.Point(85, 149)
        Me.MT1_6.Mask = "00:00"
        Me.MT1_6.Name = "MT1_6"
        Me.MT1_6.Size = New System.Drawing.Size(34, 20)
        Me.MT1_6.TabIndex = 21
        Me.MT1_6.Text = "0000"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(3, 126)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "วันศุกร์"
        '
        'MT2_5
        '
        Me.MT2_5.Location = New System.Drawing.Point(136, 123)
        Me.MT2_5.Mask = "00:00"
        Me.MT2_5.Name = "MT2_5"
        Me.MT2_5.Size = New System.Drawing.Size(34, 20)
        Me.MT2_5.TabIndex = 18
        Me.MT2_5.Text = "2359"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(123, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(10, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "-"
        '
        'MT1_5
        '
        Me.MT1_5.Location = New System.Drawing.Point(85, 123)
        Me.MT1_5.Mask = "00:00"
        Me.MT1_5.Name = "MT1_5"
        Me.MT1_5.Size = New System.Drawing.Size(34, 20)
        Me.MT1_5.TabIndex = 17
        Me.MT1_5.Text = "0000"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "วันพฤหัสบดี"
        '
        'MT2_4
        '
        Me.MT2_4.Location = New System.Drawing.Point(136, 97)
        Me.MT2_4.Mask = "00:00"
        Me.MT2_4.Name = "MT2_4"
        Me.MT2_4.Size = New System.Drawing.Size(34, 20)
        Me.MT2_4.TabIndex = 14
        Me.MT2_4.Text = "2359"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(123, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(10, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "-"
        '
        'MT1_4
        '
        Me.MT1_4.Location = New System.Drawing.Point(85, 97)
        Me.MT1_4.Mask = "00:00"
        Me.MT1_4.Name = "MT1_4"
        Me.MT1_4.Size = New System.Drawing.Size(34, 20)
        Me.MT1_4.TabIndex = 13
        Me.MT1_4.Text = "0000"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "วันพุธ"
        '
        'MT2_3
        '
        Me.MT2_3.Location = New System.Drawing.Point(136, 71)
        Me.MT2_3.Mask = "00:00"
        Me.MT2_3.Name = "MT2_3"
        Me.MT2_3.Size = New System.Drawing.Size(34, 20)
        Me.MT2_3.TabIndex = 10
        Me.MT2_3.Text = "2359"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(123, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(10, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "-"
        '
        'MT1_3
        '
        Me.MT1_3.Location = New System.Drawing.Point(85, 71)
        Me.MT1_3.Mask = "00:00"
        Me.MT1_3.Name = "MT1_3"
        Me.MT1_3.Size = New System.Drawing.Size(34, 20)
        Me.MT1_3.TabIndex = 9
        Me.MT1_3.Text = "0000"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "วันอังคาร"
        '
        'MT2_2
        '
        Me.MT2_2.Location = New System.Drawing.Point(136, 45)
        Me.MT2_2.Mask = "00:00"
        Me.MT2_2.Name = "MT2_2"
        Me.MT2_2.Size = New System.Drawing.Size(34, 20)
        Me.MT2_2.TabIndex = 6
        Me.MT2_2.Text = "2359"
        Me.MT2_2.ValidatingType = GetType(Date)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(123, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(10, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "-"
        '
        'MT1_2
        '
        Me.MT1_2.Location = New System.Drawing.Point(85, 45)
        Me.MT1_2.Mask = "00:00"
        Me.MT1_2.Name = "MT1_2"
        Me.MT1_2.Size = New System.Drawing.Size(34, 20)
        Me.MT1_2.TabIndex = 5
        Me.MT1_2.Text = "0000"
        Me.MT1_2.ValidatingType = GetType(Date)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "วันจันทร์"
        '
        'CmbTz_ID
        '
        Me.CmbTz_ID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTz_ID.FormattingEnabled = True
        Me.CmbTz_ID.Location = New System.Drawing.Point(12, 17)
        Me.CmbTz_ID.Name = "CmbTz_ID"
        Me.CmbTz_ID.Size = New System.Drawing.Size(189, 21)
        Me.CmbTz_ID.TabIndex = 5
        '
        'txt_TzName
        '
        Me.txt_TzName.Location = New System.Drawing.Point(12, 18)
        Me.txt_TzName.Name = "txt_TzName"
        Me.txt_TzName.Size = New System.Drawing.Size(189, 20)
        Me.txt_TzName.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(280, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 16)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "กำหนดช่วงเวลา"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.CmbTz_ID)
        Me.Panel2.Location = New System.Drawing.Point(12, 26)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(214, 52)
        Me.Panel2.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(80, 15)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(92, 16)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "รหัสช่วงเวลา"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(79, 90)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(92, 16)
        Me.Label17.TabIndex = 11
        Me.Label17.Text = "ชื่อช่วงเวลา"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txt_TzName)
        Me.Panel3.Location = New System.Drawing.Point(12, 101)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(214, 52)
        Me.Panel3.TabIndex = 10
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Cancel_Button)
        Me.Panel4.Controls.Add(Me.OK_Button)
        Me.Panel4.Location = New System.Drawing.Point(12, 176)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(214, 59)
        Me.Panel4.TabIndex = 12
        '
        'DialogSetTimeZone
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 251)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogSetTimeZone"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "เพิ่ม/แก้ไข ช่วงเวลา ( Time Zone )"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents MT1_1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MT2_1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents MT2_7 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents MT1_7 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents MT2_6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents MT1_6 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MT2_5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents MT1_5 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents MT2_4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MT1_4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents MT2_3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents MT1_3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MT2_2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MT1_2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbTz_ID As System.Windows.Forms.ComboBox
    Friend WithEvents txt_TzName As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel

End Class
