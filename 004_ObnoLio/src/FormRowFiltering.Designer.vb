<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRowFiltering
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
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.CheckBoxAll = New System.Windows.Forms.CheckBox
        Me.Button_Filter = New System.Windows.Forms.Button
        Me.CheckBox_E = New System.Windows.Forms.CheckBox
        Me.CheckBox_OK = New System.Windows.Forms.CheckBox
        Me.CheckBox_LV2 = New System.Windows.Forms.CheckBox
        Me.CheckBox_HD = New System.Windows.Forms.CheckBox
        Me.CheckBox_L = New System.Windows.Forms.CheckBox
        Me.CheckBox_A = New System.Windows.Forms.CheckBox
        Me.CheckBox_LV1 = New System.Windows.Forms.CheckBox
        Me.CheckBox_DF = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboBox_Type = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ComboBoxTT = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComboBox_EmpSN = New System.Windows.Forms.ComboBox
        Me.TextBox_EmpSN = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboBox_EmpName = New System.Windows.Forms.ComboBox
        Me.TextBox_EmpName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.CheckBoxAll)
        Me.Panel2.Controls.Add(Me.Button_Filter)
        Me.Panel2.Controls.Add(Me.CheckBox_E)
        Me.Panel2.Controls.Add(Me.CheckBox_OK)
        Me.Panel2.Controls.Add(Me.CheckBox_LV2)
        Me.Panel2.Controls.Add(Me.CheckBox_HD)
        Me.Panel2.Controls.Add(Me.CheckBox_L)
        Me.Panel2.Controls.Add(Me.CheckBox_A)
        Me.Panel2.Controls.Add(Me.CheckBox_LV1)
        Me.Panel2.Controls.Add(Me.CheckBox_DF)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.ComboBox_Type)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.ComboBoxTT)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.ComboBox_EmpSN)
        Me.Panel2.Controls.Add(Me.TextBox_EmpSN)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.ComboBox_EmpName)
        Me.Panel2.Controls.Add(Me.TextBox_EmpName)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(13, 13)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(461, 356)
        Me.Panel2.TabIndex = 2
        '
        'CheckBoxAll
        '
        Me.CheckBoxAll.AutoSize = True
        Me.CheckBoxAll.Location = New System.Drawing.Point(7, 334)
        Me.CheckBoxAll.Name = "CheckBoxAll"
        Me.CheckBoxAll.Size = New System.Drawing.Size(110, 17)
        Me.CheckBoxAll.TabIndex = 25
        Me.CheckBoxAll.Text = "แสดงข้อมูลทั้งหมด"
        Me.CheckBoxAll.UseVisualStyleBackColor = True
        '
        'Button_Filter
        '
        Me.Button_Filter.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Button_Filter.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button_Filter.Location = New System.Drawing.Point(185, 298)
        Me.Button_Filter.Name = "Button_Filter"
        Me.Button_Filter.Size = New System.Drawing.Size(88, 41)
        Me.Button_Filter.TabIndex = 0
        Me.Button_Filter.Text = "กรองข้อมูล"
        Me.Button_Filter.UseVisualStyleBackColor = False
        '
        'CheckBox_E
        '
        Me.CheckBox_E.AutoSize = True
        Me.CheckBox_E.Location = New System.Drawing.Point(258, 231)
        Me.CheckBox_E.Name = "CheckBox_E"
        Me.CheckBox_E.Size = New System.Drawing.Size(88, 17)
        Me.CheckBox_E.TabIndex = 23
        Me.CheckBox_E.Text = "ออกก่อนเวลา"
        Me.CheckBox_E.UseVisualStyleBackColor = True
        '
        'CheckBox_OK
        '
        Me.CheckBox_OK.AutoSize = True
        Me.CheckBox_OK.Location = New System.Drawing.Point(258, 208)
        Me.CheckBox_OK.Name = "CheckBox_OK"
        Me.CheckBox_OK.Size = New System.Drawing.Size(80, 17)
        Me.CheckBox_OK.TabIndex = 22
        Me.CheckBox_OK.Text = "ลงเวลาปกติ"
        Me.CheckBox_OK.UseVisualStyleBackColor = True
        '
        'CheckBox_LV2
        '
        Me.CheckBox_LV2.AutoSize = True
        Me.CheckBox_LV2.Location = New System.Drawing.Point(258, 185)
        Me.CheckBox_LV2.Name = "CheckBox_LV2"
        Me.CheckBox_LV2.Size = New System.Drawing.Size(104, 17)
        Me.CheckBox_LV2.TabIndex = 21
        Me.CheckBox_LV2.Text = "ลางานแบบไม่หัก"
        Me.CheckBox_LV2.UseVisualStyleBackColor = True
        '
        'CheckBox_HD
        '
        Me.CheckBox_HD.AutoSize = True
        Me.CheckBox_HD.Location = New System.Drawing.Point(258, 162)
        Me.CheckBox_HD.Name = "CheckBox_HD"
        Me.CheckBox_HD.Size = New System.Drawing.Size(159, 17)
        Me.CheckBox_HD.TabIndex = 20
        Me.CheckBox_HD.Text = "วันหยุดประจำปี( นักขัตฤกษ์ )"
        Me.CheckBox_HD.UseVisualStyleBackColor = True
        '
        'CheckBox_L
        '
        Me.CheckBox_L.AutoSize = True
        Me.CheckBox_L.Location = New System.Drawing.Point(86, 231)
        Me.CheckBox_L.Name = "CheckBox_L"
        Me.CheckBox_L.Size = New System.Drawing.Size(56, 17)
        Me.CheckBox_L.TabIndex = 19
        Me.CheckBox_L.Text = "มาสาย"
        Me.CheckBox_L.UseVisualStyleBackColor = True
        '
        'CheckBox_A
        '
        Me.CheckBox_A.AutoSize = True
        Me.CheckBox_A.Location = New System.Drawing.Point(86, 208)
        Me.CheckBox_A.Name = "CheckBox_A"
        Me.CheckBox_A.Size = New System.Drawing.Size(119, 17)
        Me.CheckBox_A.TabIndex = 18
        Me.CheckBox_A.Text = "ขาดงาน / ลืมลงเวลา"
        Me.CheckBox_A.UseVisualStyleBackColor = True
        '
        'CheckBox_LV1
        '
        Me.CheckBox_LV1.AutoSize = True
        Me.CheckBox_LV1.Location = New System.Drawing.Point(86, 185)
        Me.CheckBox_LV1.Name = "CheckBox_LV1"
        Me.CheckBox_LV1.Size = New System.Drawing.Size(91, 17)
        Me.CheckBox_LV1.TabIndex = 17
        Me.CheckBox_LV1.Text = "ลางานแบบหัก"
        Me.CheckBox_LV1.UseVisualStyleBackColor = True
        '
        'CheckBox_DF
        '
        Me.CheckBox_DF.AutoSize = True
        Me.CheckBox_DF.Location = New System.Drawing.Point(86, 162)
        Me.CheckBox_DF.Name = "CheckBox_DF"
        Me.CheckBox_DF.Size = New System.Drawing.Size(122, 17)
        Me.CheckBox_DF.TabIndex = 16
        Me.CheckBox_DF.Text = "วันหยุดประจำสัปดาห์"
        Me.CheckBox_DF.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(7, 186)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "สถานะ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox_Type
        '
        Me.ComboBox_Type.FormattingEnabled = True
        Me.ComboBox_Type.Items.AddRange(New Object() {"*", "เวลาทำงาน", "OT(1.0)", "OT(1.5)", "OT(2.0)", "OT(2.5)", "OT(3.0)", "OT(3.5)"})
        Me.ComboBox_Type.Location = New System.Drawing.Point(86, 118)
        Me.ComboBox_Type.Name = "ComboBox_Type"
        Me.ComboBox_Type.Size = New System.Drawing.Size(356, 21)
        Me.ComboBox_Type.TabIndex = 14
        Me.ComboBox_Type.Text = "*"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(7, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "รูปแบบ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxTT
        '
        Me.ComboBoxTT.FormattingEnabled = True
        Me.ComboBoxTT.Location = New System.Drawing.Point(86, 91)
        Me.ComboBoxTT.Name = "ComboBoxTT"
        Me.ComboBoxTT.Size = New System.Drawing.Size(356, 21)
        Me.ComboBoxTT.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(7, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "ตารางงาน"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox_EmpSN
        '
        Me.ComboBox_EmpSN.FormattingEnabled = True
        Me.ComboBox_EmpSN.Items.AddRange(New Object() {"*", "=", "Like"})
        Me.ComboBox_EmpSN.Location = New System.Drawing.Point(86, 49)
        Me.ComboBox_EmpSN.Name = "ComboBox_EmpSN"
        Me.ComboBox_EmpSN.Size = New System.Drawing.Size(68, 21)
        Me.ComboBox_EmpSN.TabIndex = 5
        Me.ComboBox_EmpSN.Text = "*"
        '
        'TextBox_EmpSN
        '
        Me.TextBox_EmpSN.Location = New System.Drawing.Point(160, 49)
        Me.TextBox_EmpSN.Name = "TextBox_EmpSN"
        Me.TextBox_EmpSN.Size = New System.Drawing.Size(282, 20)
        Me.TextBox_EmpSN.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(4, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "รหัสพนักงาน"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox_EmpName
        '
        Me.ComboBox_EmpName.FormattingEnabled = True
        Me.ComboBox_EmpName.Items.AddRange(New Object() {"*", "=", "Like"})
        Me.ComboBox_EmpName.Location = New System.Drawing.Point(86, 22)
        Me.ComboBox_EmpName.Name = "ComboBox_EmpName"
        Me.ComboBox_EmpName.Size = New System.Drawing.Size(68, 21)
        Me.ComboBox_EmpName.TabIndex = 2
        Me.ComboBox_EmpName.Text = "*"
        '
        'TextBox_EmpName
        '
        Me.TextBox_EmpName.Location = New System.Drawing.Point(160, 22)
        Me.TextBox_EmpName.Name = "TextBox_EmpName"
        Me.TextBox_EmpName.Size = New System.Drawing.Size(282, 20)
        Me.TextBox_EmpName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(7, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ชื่อพนักงาน"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FormRowFiltering
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(487, 381)
        Me.Controls.Add(Me.Panel2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormRowFiltering"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กรอกข้อมูลการแสดงผล"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextBox_EmpName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_DF As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Type As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxTT As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_EmpSN As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_EmpSN As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_EmpName As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_E As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_OK As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_LV2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_HD As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_L As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_A As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_LV1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Filter As System.Windows.Forms.Button
    Friend WithEvents CheckBoxAll As System.Windows.Forms.CheckBox
End Class
