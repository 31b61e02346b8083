<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormScheduleTemplate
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormScheduleTemplate))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.WorkBar = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.TSB_Add = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_Edit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_Delete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbl_Firstdate = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.tsbl_Lastdate = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_Summit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.StatusTopic = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.DGVCalendar = New System.Windows.Forms.DataGridView
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ListViewWeek = New System.Windows.Forms.ListView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.CMT_WeekEdit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMT_WE01 = New System.Windows.Forms.ToolStripMenuItem
        Me.CMT_WE02 = New System.Windows.Forms.ToolStripMenuItem
        Me.CMT_WE04 = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectBar = New System.Windows.Forms.ToolStrip
        Me.TSB_Select = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.DTP_FindStop = New ObnoLio.thDateTimePicker
        Me.DTP_FindStart = New ObnoLio.thDateTimePicker
        Me.Pg_AddDate = New System.Windows.Forms.ToolStripProgressBar
        CType(Me.WorkBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WorkBar.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.DGVCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMT_WeekEdit.SuspendLayout()
        Me.SelectBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'WorkBar
        '
        Me.WorkBar.AddNewItem = Nothing
        Me.WorkBar.CountItem = Nothing
        Me.WorkBar.DeleteItem = Nothing
        Me.WorkBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Add, Me.ToolStripSeparator1, Me.TSB_Edit, Me.ToolStripSeparator4, Me.TSB_Delete, Me.ToolStripSeparator2, Me.tsbl_Firstdate, Me.ToolStripLabel2, Me.tsbl_Lastdate, Me.ToolStripLabel4, Me.ToolStripSeparator7, Me.btn_Summit, Me.ToolStripSeparator6})
        Me.WorkBar.Location = New System.Drawing.Point(0, 0)
        Me.WorkBar.MoveFirstItem = Nothing
        Me.WorkBar.MoveLastItem = Nothing
        Me.WorkBar.MoveNextItem = Nothing
        Me.WorkBar.MovePreviousItem = Nothing
        Me.WorkBar.Name = "WorkBar"
        Me.WorkBar.PositionItem = Nothing
        Me.WorkBar.Size = New System.Drawing.Size(917, 36)
        Me.WorkBar.TabIndex = 5
        Me.WorkBar.Text = "BindingNavigator1"
        '
        'TSB_Add
        '
        Me.TSB_Add.AutoSize = False
        Me.TSB_Add.Image = CType(resources.GetObject("TSB_Add.Image"), System.Drawing.Image)
        Me.TSB_Add.Name = "TSB_Add"
        Me.TSB_Add.RightToLeftAutoMirrorImage = True
        Me.TSB_Add.Size = New System.Drawing.Size(55, 33)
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
        Me.TSB_Edit.Size = New System.Drawing.Size(55, 33)
        Me.TSB_Edit.Text = "แก้ไขข้อมูล"
        Me.TSB_Edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Delete
        '
        Me.TSB_Delete.AutoSize = False
        Me.TSB_Delete.Image = CType(resources.GetObject("TSB_Delete.Image"), System.Drawing.Image)
        Me.TSB_Delete.Name = "TSB_Delete"
        Me.TSB_Delete.RightToLeftAutoMirrorImage = True
        Me.TSB_Delete.Size = New System.Drawing.Size(55, 33)
        Me.TSB_Delete.Text = "ลบข้อมูล"
        Me.TSB_Delete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        Me.ToolStripLabel2.Size = New System.Drawing.Size(150, 33)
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
        Me.ToolStripLabel4.Size = New System.Drawing.Size(150, 33)
        Me.ToolStripLabel4.Text = "                           "
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 36)
        '
        'btn_Summit
        '
        Me.btn_Summit.AutoSize = False
        Me.btn_Summit.Image = My.Resources.Resources.FFW1
        Me.btn_Summit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Summit.Name = "btn_Summit"
        Me.btn_Summit.Size = New System.Drawing.Size(80, 33)
        Me.btn_Summit.Text = "แสดงตาราง"
        Me.btn_Summit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 36)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusTopic, Me.StatusLabel, Me.Pg_AddDate})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 494)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(917, 22)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusTopic
        '
        Me.StatusTopic.Name = "StatusTopic"
        Me.StatusTopic.Size = New System.Drawing.Size(47, 17)
        Me.StatusTopic.Text = "สถานะ : "
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(62, 17)
        Me.StatusLabel.Text = "พร้อมใช้งาน"
        '
        'DGVCalendar
        '
        Me.DGVCalendar.AllowUserToAddRows = False
        Me.DGVCalendar.AllowUserToDeleteRows = False
        Me.DGVCalendar.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVCalendar.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGVCalendar.ColumnHeadersHeight = 40
        Me.DGVCalendar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVCalendar.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        Me.DGVCalendar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGVCalendar.Location = New System.Drawing.Point(208, 75)
        Me.DGVCalendar.Name = "DGVCalendar"
        Me.DGVCalendar.ReadOnly = True
        Me.DGVCalendar.RowHeadersVisible = False
        Me.DGVCalendar.RowHeadersWidth = 20
        Me.DGVCalendar.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGVCalendar.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGVCalendar.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVCalendar.RowTemplate.Height = 60
        Me.DGVCalendar.Size = New System.Drawing.Size(709, 419)
        Me.DGVCalendar.TabIndex = 7
        '
        'Column8
        '
        Me.Column8.HeaderText = ""
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 25
        '
        'Column1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column1.HeaderText = "จันทร์"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 95
        '
        'Column2
        '
        Me.Column2.HeaderText = "อังคาร"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 95
        '
        'Column3
        '
        Me.Column3.HeaderText = "พุธ"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 95
        '
        'Column4
        '
        Me.Column4.HeaderText = "พฤหัสบดี"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 95
        '
        'Column5
        '
        Me.Column5.HeaderText = "ศุกร์"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 95
        '
        'Column6
        '
        Me.Column6.HeaderText = "เสาร์"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 95
        '
        'Column7
        '
        Me.Column7.HeaderText = "อาทิตย์"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 95
        '
        'ListViewWeek
        '
        Me.ListViewWeek.Dock = System.Windows.Forms.DockStyle.Left
        Me.ListViewWeek.FullRowSelect = True
        Me.ListViewWeek.GridLines = True
        Me.ListViewWeek.Location = New System.Drawing.Point(0, 75)
        Me.ListViewWeek.Name = "ListViewWeek"
        Me.ListViewWeek.Size = New System.Drawing.Size(208, 419)
        Me.ListViewWeek.SmallImageList = Me.ImageList1
        Me.ListViewWeek.TabIndex = 10
        Me.ListViewWeek.UseCompatibleStateImageBehavior = False
        Me.ListViewWeek.View = System.Windows.Forms.View.Details
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(20, 20)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'CMT_WeekEdit
        '
        Me.CMT_WeekEdit.AllowDrop = True
        Me.CMT_WeekEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMT_WE01, Me.CMT_WE02, Me.CMT_WE04})
        Me.CMT_WeekEdit.Name = "ContextMenuStrip1"
        Me.CMT_WeekEdit.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.CMT_WeekEdit.Size = New System.Drawing.Size(175, 70)
        '
        'CMT_WE01
        '
        Me.CMT_WE01.Name = "CMT_WE01"
        Me.CMT_WE01.Size = New System.Drawing.Size(174, 22)
        Me.CMT_WE01.Text = "กำหนดเป็นวันหยุด"
        '
        'CMT_WE02
        '
        Me.CMT_WE02.Name = "CMT_WE02"
        Me.CMT_WE02.Size = New System.Drawing.Size(174, 22)
        Me.CMT_WE02.Text = "เลือกกำหนดวันทำงาน"
        '
        'CMT_WE04
        '
        Me.CMT_WE04.Name = "CMT_WE04"
        Me.CMT_WE04.Size = New System.Drawing.Size(174, 22)
        Me.CMT_WE04.Text = "แสดงวันหยุดประจำปี"
        '
        'SelectBar
        '
        Me.SelectBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Select, Me.ToolStripSeparator8})
        Me.SelectBar.Location = New System.Drawing.Point(0, 36)
        Me.SelectBar.Name = "SelectBar"
        Me.SelectBar.Size = New System.Drawing.Size(917, 39)
        Me.SelectBar.TabIndex = 16
        Me.SelectBar.Text = "ToolStrip1"
        '
        'TSB_Select
        '
        Me.TSB_Select.Image = My.Resources.Resources.paste
        Me.TSB_Select.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSB_Select.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Select.Name = "TSB_Select"
        Me.TSB_Select.Size = New System.Drawing.Size(97, 36)
        Me.TSB_Select.Text = "เลือกใช้งาน"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'DTP_FindStop
        '
        Me.DTP_FindStop.CalendarFormat = "dd/MM/yyyy"
        Me.DTP_FindStop.LanguageType = "en-US"
        Me.DTP_FindStop.Location = New System.Drawing.Point(508, 7)
        Me.DTP_FindStop.Name = "DTP_FindStop"
        Me.DTP_FindStop.Size = New System.Drawing.Size(130, 20)
        Me.DTP_FindStop.TabIndex = 15
        Me.DTP_FindStop.Value = Nothing
        Me.DTP_FindStop.YearShow = "en"
        '
        'DTP_FindStart
        '
        Me.DTP_FindStart.CalendarFormat = "dd/MM/yyyy"
        Me.DTP_FindStart.LanguageType = "en-US"
        Me.DTP_FindStart.Location = New System.Drawing.Point(282, 8)
        Me.DTP_FindStart.Name = "DTP_FindStart"
        Me.DTP_FindStart.Size = New System.Drawing.Size(130, 20)
        Me.DTP_FindStart.TabIndex = 14
        Me.DTP_FindStart.Value = Nothing
        Me.DTP_FindStart.YearShow = "en"
        '
        'Pg_AddDate
        '
        Me.Pg_AddDate.Name = "Pg_AddDate"
        Me.Pg_AddDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Pg_AddDate.Size = New System.Drawing.Size(400, 16)
        '
        'FormScheduleTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(917, 516)
        Me.Controls.Add(Me.DTP_FindStop)
        Me.Controls.Add(Me.DTP_FindStart)
        Me.Controls.Add(Me.DGVCalendar)
        Me.Controls.Add(Me.ListViewWeek)
        Me.Controls.Add(Me.SelectBar)
        Me.Controls.Add(Me.WorkBar)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "FormScheduleTemplate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "รูปแบบตารางการทำงาน"
        CType(Me.WorkBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WorkBar.ResumeLayout(False)
        Me.WorkBar.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DGVCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMT_WeekEdit.ResumeLayout(False)
        Me.SelectBar.ResumeLayout(False)
        Me.SelectBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WorkBar As System.Windows.Forms.BindingNavigator
    Friend WithEvents TSB_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusTopic As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DGVCalendar As System.Windows.Forms.DataGridView
    Friend WithEvents ListViewWeek As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents CMT_WeekEdit As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMT_WE01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMT_WE02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMT_WE04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Summit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbl_Firstdate As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tsbl_Lastdate As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DTP_FindStart As thDateTimePicker
    Friend WithEvents DTP_FindStop As thDateTimePicker
    Friend WithEvents SelectBar As System.Windows.Forms.ToolStrip
    Friend WithEvents TSB_Select As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pg_AddDate As System.Windows.Forms.ToolStripProgressBar
End Class
