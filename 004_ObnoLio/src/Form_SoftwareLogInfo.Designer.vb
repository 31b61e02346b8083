<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_SoftwareLogInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_SoftwareLogInfo))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ATT_TimeTableBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.TSMI_Del = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbl_Firstdate = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.tsbl_Lastdate = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Find = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataGridViewLog = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssl_prefix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DTP_FindStart = New ObnoLio.thDateTimePicker()
        Me.DTP_FindStop = New ObnoLio.thDateTimePicker()
        CType(Me.ATT_TimeTableBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ATT_TimeTableBindingNavigator.SuspendLayout()
        CType(Me.DataGridViewLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ATT_TimeTableBindingNavigator
        '
        Me.ATT_TimeTableBindingNavigator.AddNewItem = Nothing
        Me.ATT_TimeTableBindingNavigator.CountItem = Nothing
        Me.ATT_TimeTableBindingNavigator.DeleteItem = Nothing
        Me.ATT_TimeTableBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_Del, Me.ToolStripSeparator2, Me.tsbl_Firstdate, Me.ToolStripLabel2, Me.tsbl_Lastdate, Me.ToolStripLabel4, Me.ToolStripSeparator6, Me.TSB_Find, Me.ToolStripSeparator1})
        Me.ATT_TimeTableBindingNavigator.Location = New System.Drawing.Point(0, 0)
        Me.ATT_TimeTableBindingNavigator.MoveFirstItem = Nothing
        Me.ATT_TimeTableBindingNavigator.MoveLastItem = Nothing
        Me.ATT_TimeTableBindingNavigator.MoveNextItem = Nothing
        Me.ATT_TimeTableBindingNavigator.MovePreviousItem = Nothing
        Me.ATT_TimeTableBindingNavigator.Name = "ATT_TimeTableBindingNavigator"
        Me.ATT_TimeTableBindingNavigator.PositionItem = Nothing
        Me.ATT_TimeTableBindingNavigator.Size = New System.Drawing.Size(881, 36)
        Me.ATT_TimeTableBindingNavigator.TabIndex = 6
        Me.ATT_TimeTableBindingNavigator.Text = "BindingNavigator1"
        '
        'TSMI_Del
        '
        Me.TSMI_Del.AutoSize = False
        Me.TSMI_Del.Image = CType(resources.GetObject("TSMI_Del.Image"), System.Drawing.Image)
        Me.TSMI_Del.Name = "TSMI_Del"
        Me.TSMI_Del.RightToLeftAutoMirrorImage = True
        Me.TSMI_Del.Size = New System.Drawing.Size(53, 33)
        Me.TSMI_Del.Text = "ลบข้อมูล"
        Me.TSMI_Del.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'tsbl_Firstdate
        '
        Me.tsbl_Firstdate.AutoSize = False
        Me.tsbl_Firstdate.Name = "tsbl_Firstdate"
        Me.tsbl_Firstdate.Size = New System.Drawing.Size(80, 33)
        Me.tsbl_Firstdate.Text = "จากวันที่"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.AutoSize = False
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(130, 33)
        Me.ToolStripLabel2.Text = "                                  "
        '
        'tsbl_Lastdate
        '
        Me.tsbl_Lastdate.AutoSize = False
        Me.tsbl_Lastdate.Name = "tsbl_Lastdate"
        Me.tsbl_Lastdate.Size = New System.Drawing.Size(80, 33)
        Me.tsbl_Lastdate.Text = "ถึงวันที่"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.AutoSize = False
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(130, 33)
        Me.ToolStripLabel4.Text = "                           "
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Find
        '
        Me.TSB_Find.Image = Global.ObnoLio.My.Resources.Resources.Find32_2
        Me.TSB_Find.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Find.Name = "TSB_Find"
        Me.TSB_Find.Size = New System.Drawing.Size(37, 33)
        Me.TSB_Find.Text = "ค้นหา"
        Me.TSB_Find.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 36)
        '
        'DataGridViewLog
        '
        Me.DataGridViewLog.AllowUserToAddRows = False
        Me.DataGridViewLog.AllowUserToDeleteRows = False
        Me.DataGridViewLog.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLog.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewLog.ColumnHeadersHeight = 30
        Me.DataGridViewLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.DataGridViewLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewLog.Location = New System.Drawing.Point(0, 36)
        Me.DataGridViewLog.Name = "DataGridViewLog"
        Me.DataGridViewLog.ReadOnly = True
        Me.DataGridViewLog.RowHeadersWidth = 10
        Me.DataGridViewLog.Size = New System.Drawing.Size(881, 453)
        Me.DataGridViewLog.TabIndex = 16
        '
        'Column1
        '
        Me.Column1.HeaderText = "ชื่อผู้เข้าระบบ"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 150
        '
        'Column2
        '
        Me.Column2.HeaderText = "วันที่ - เวลา"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 150
        '
        'Column3
        '
        Me.Column3.HeaderText = "การใช้งาน"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 550
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsblStatus, Me.tssl_prefix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 489)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(881, 22)
        Me.StatusStrip1.TabIndex = 17
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsblStatus
        '
        Me.tsblStatus.Name = "tsblStatus"
        Me.tsblStatus.Size = New System.Drawing.Size(47, 17)
        Me.tsblStatus.Text = "สถานะ : "
        '
        'tssl_prefix
        '
        Me.tssl_prefix.Name = "tssl_prefix"
        Me.tssl_prefix.Size = New System.Drawing.Size(62, 17)
        Me.tssl_prefix.Text = "พร้อมใช้งาน"
        '
        'DTP_FindStart
        '
        Me.DTP_FindStart.CalendarFormat = "dd/MM/yyyy"
        Me.DTP_FindStart.LanguageType = "en-US"
        Me.DTP_FindStart.Location = New System.Drawing.Point(153, 7)
        Me.DTP_FindStart.Name = "DTP_FindStart"
        Me.DTP_FindStart.Size = New System.Drawing.Size(120, 20)
        Me.DTP_FindStart.TabIndex = 18
        Me.DTP_FindStart.Value = Nothing
        Me.DTP_FindStart.YearShow = "en"
        '
        'DTP_FindStop
        '
        Me.DTP_FindStop.CalendarFormat = "dd/MM/yyyy"
        Me.DTP_FindStop.LanguageType = "en-US"
        Me.DTP_FindStop.Location = New System.Drawing.Point(363, 7)
        Me.DTP_FindStop.Name = "DTP_FindStop"
        Me.DTP_FindStop.Size = New System.Drawing.Size(120, 20)
        Me.DTP_FindStop.TabIndex = 19
        Me.DTP_FindStop.Value = Nothing
        Me.DTP_FindStop.YearShow = "en"
        '
        'Form_SoftwareLogInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(881, 511)
        Me.Controls.Add(Me.DTP_FindStop)
        Me.Controls.Add(Me.DTP_FindStart)
        Me.Controls.Add(Me.DataGridViewLog)
        Me.Controls.Add(Me.ATT_TimeTableBindingNavigator)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_SoftwareLogInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "บันทึกการใช้งานโปรแกรม"
        CType(Me.ATT_TimeTableBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ATT_TimeTableBindingNavigator.ResumeLayout(False)
        Me.ATT_TimeTableBindingNavigator.PerformLayout()
        CType(Me.DataGridViewLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ATT_TimeTableBindingNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents TSMI_Del As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbl_Firstdate As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TSB_Find As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DataGridViewLog As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tssl_prefix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbl_Lastdate As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DTP_FindStart As ObnoLio.thDateTimePicker
    Friend WithEvents DTP_FindStop As ObnoLio.thDateTimePicker
End Class
