<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormReadAttLog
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormReadAttLog))
        Me.dgvAttLog = New System.Windows.Forms.DataGridView
        Me.AttEmpSn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AttLog = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AttVerify = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AttIO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IO_Device = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.CaptionLoadAtt = New System.Windows.Forms.ToolStripStatusLabel
        Me.PgLoadAtt = New System.Windows.Forms.ToolStripProgressBar
        Me.CaptionPercent = New System.Windows.Forms.ToolStripStatusLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cbReadAll = New System.Windows.Forms.CheckBox
        Me.DTP_FDateEnd = New ObnoLio.thDateTimePicker
        Me.DTP_FDateBegin = New ObnoLio.thDateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.label1 = New System.Windows.Forms.Label
        Me.btnRead = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        CType(Me.dgvAttLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvAttLog
        '
        Me.dgvAttLog.AllowUserToAddRows = False
        Me.dgvAttLog.AllowUserToDeleteRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.dgvAttLog.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvAttLog.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAttLog.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvAttLog.ColumnHeadersHeight = 30
        Me.dgvAttLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvAttLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AttEmpSn, Me.AttLog, Me.AttVerify, Me.AttIO, Me.IO_Device})
        Me.dgvAttLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAttLog.Location = New System.Drawing.Point(0, 0)
        Me.dgvAttLog.Name = "dgvAttLog"
        Me.dgvAttLog.ReadOnly = True
        Me.dgvAttLog.RowHeadersWidth = 5
        Me.dgvAttLog.Size = New System.Drawing.Size(656, 435)
        Me.dgvAttLog.TabIndex = 25
        '
        'AttEmpSn
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.AttEmpSn.DefaultCellStyle = DataGridViewCellStyle8
        Me.AttEmpSn.HeaderText = "รหัสพนักงาน"
        Me.AttEmpSn.Name = "AttEmpSn"
        Me.AttEmpSn.ReadOnly = True
        Me.AttEmpSn.Width = 120
        '
        'AttLog
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.AttLog.DefaultCellStyle = DataGridViewCellStyle9
        Me.AttLog.HeaderText = "ลงเวลา"
        Me.AttLog.Name = "AttLog"
        Me.AttLog.ReadOnly = True
        Me.AttLog.Width = 120
        '
        'AttVerify
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.AttVerify.DefaultCellStyle = DataGridViewCellStyle10
        Me.AttVerify.HeaderText = "รูปแบบ"
        Me.AttVerify.Name = "AttVerify"
        Me.AttVerify.ReadOnly = True
        Me.AttVerify.Width = 120
        '
        'AttIO
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.AttIO.DefaultCellStyle = DataGridViewCellStyle11
        Me.AttIO.HeaderText = "การลง"
        Me.AttIO.Name = "AttIO"
        Me.AttIO.ReadOnly = True
        Me.AttIO.Width = 120
        '
        'IO_Device
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IO_Device.DefaultCellStyle = DataGridViewCellStyle5
        Me.IO_Device.HeaderText = "เครื่อง"
        Me.IO_Device.Name = "IO_Device"
        Me.IO_Device.ReadOnly = True
        Me.IO_Device.Width = 150
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CaptionLoadAtt, Me.PgLoadAtt, Me.CaptionPercent})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 488)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(656, 28)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'CaptionLoadAtt
        '
        Me.CaptionLoadAtt.Image = My.Resources.Resources.DownloadAtt32
        Me.CaptionLoadAtt.Name = "CaptionLoadAtt"
        Me.CaptionLoadAtt.Size = New System.Drawing.Size(131, 23)
        Me.CaptionLoadAtt.Text = "กำลังโหลดข้อมูล( 1/2 )"
        '
        'PgLoadAtt
        '
        Me.PgLoadAtt.Name = "PgLoadAtt"
        Me.PgLoadAtt.Size = New System.Drawing.Size(400, 22)
        '
        'CaptionPercent
        '
        Me.CaptionPercent.Name = "CaptionPercent"
        Me.CaptionPercent.Size = New System.Drawing.Size(36, 23)
        Me.CaptionPercent.Text = "100%"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.cbReadAll)
        Me.Panel1.Controls.Add(Me.DTP_FDateEnd)
        Me.Panel1.Controls.Add(Me.DTP_FDateBegin)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.label1)
        Me.Panel1.Controls.Add(Me.btnRead)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 435)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(656, 53)
        Me.Panel1.TabIndex = 26
        '
        'cbReadAll
        '
        Me.cbReadAll.AutoSize = True
        Me.cbReadAll.Location = New System.Drawing.Point(406, 18)
        Me.cbReadAll.Name = "cbReadAll"
        Me.cbReadAll.Size = New System.Drawing.Size(45, 17)
        Me.cbReadAll.TabIndex = 27
        Me.cbReadAll.Text = "ALL"
        Me.cbReadAll.UseVisualStyleBackColor = True
        '
        'DTP_FDateEnd
        '
        Me.DTP_FDateEnd.CalendarFormat = "dd/MM/yyyy"
        Me.DTP_FDateEnd.LanguageType = "en-US"
        Me.DTP_FDateEnd.Location = New System.Drawing.Point(263, 16)
        Me.DTP_FDateEnd.Name = "DTP_FDateEnd"
        Me.DTP_FDateEnd.Size = New System.Drawing.Size(129, 20)
        Me.DTP_FDateEnd.TabIndex = 26
        Me.DTP_FDateEnd.Value = Nothing
        Me.DTP_FDateEnd.YearShow = "en"
        '
        'DTP_FDateBegin
        '
        Me.DTP_FDateBegin.CalendarFormat = "dd/MM/yyyy"
        Me.DTP_FDateBegin.LanguageType = "en-US"
        Me.DTP_FDateBegin.Location = New System.Drawing.Point(67, 16)
        Me.DTP_FDateBegin.Name = "DTP_FDateBegin"
        Me.DTP_FDateBegin.Size = New System.Drawing.Size(129, 20)
        Me.DTP_FDateBegin.TabIndex = 25
        Me.DTP_FDateBegin.Value = Nothing
        Me.DTP_FDateBegin.YearShow = "en"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(202, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "ถึง"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(6, 20)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(55, 13)
        Me.label1.TabIndex = 23
        Me.label1.Text = "จาก"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.Color.Blue
        Me.btnRead.ForeColor = System.Drawing.Color.White
        Me.btnRead.Location = New System.Drawing.Point(457, 6)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(125, 36)
        Me.btnRead.TabIndex = 0
        Me.btnRead.Text = "Read Att"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Blue
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(587, 6)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(66, 36)
        Me.btnCancel.TabIndex = 28
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'FormReadAttLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(656, 516)
        Me.Controls.Add(Me.dgvAttLog)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormReadAttLog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ดึงข้อมูลการลงเวลา"
        CType(Me.dgvAttLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvAttLog As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CaptionLoadAtt As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PgLoadAtt As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents CaptionPercent As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents AttEmpSn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttLog As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttVerify As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IO_Device As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents DTP_FDateEnd As ObnoLio.thDateTimePicker
    Friend WithEvents DTP_FDateBegin As ObnoLio.thDateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents cbReadAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
