<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWorkTable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWorkTable))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.DayTableNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.TSB_Add = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_Edit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_Del = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_Save = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_Cancel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.topicStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.DataGridView = New System.Windows.Forms.DataGridView
        Me.ListViewWeek = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.CMT_WeekEdit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMT_WE01 = New System.Windows.Forms.ToolStripMenuItem
        Me.CMT_WE02 = New System.Windows.Forms.ToolStripMenuItem
        Me.CMT_WE03 = New System.Windows.Forms.ToolStripMenuItem
        Me.CMT_WE04 = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorDialogWork = New System.Windows.Forms.ColorDialog
        CType(Me.DayTableNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DayTableNavigator.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMT_WeekEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'DayTableNavigator
        '
        Me.DayTableNavigator.AddNewItem = Nothing
        Me.DayTableNavigator.CountItem = Nothing
        Me.DayTableNavigator.DeleteItem = Nothing
        Me.DayTableNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Add, Me.ToolStripSeparator1, Me.TSB_Edit, Me.ToolStripSeparator4, Me.TSB_Del, Me.ToolStripSeparator2, Me.TSB_Save, Me.ToolStripSeparator3, Me.TSB_Cancel, Me.ToolStripSeparator5})
        Me.DayTableNavigator.Location = New System.Drawing.Point(0, 0)
        Me.DayTableNavigator.MoveFirstItem = Nothing
        Me.DayTableNavigator.MoveLastItem = Nothing
        Me.DayTableNavigator.MoveNextItem = Nothing
        Me.DayTableNavigator.MovePreviousItem = Nothing
        Me.DayTableNavigator.Name = "DayTableNavigator"
        Me.DayTableNavigator.PositionItem = Nothing
        Me.DayTableNavigator.Size = New System.Drawing.Size(792, 36)
        Me.DayTableNavigator.TabIndex = 6
        Me.DayTableNavigator.Text = "BindingNavigator1"
        '
        'TSB_Add
        '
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
        Me.TSB_Edit.Image = Global.ObnoLio.My.Resources.Resources.Edit
        Me.TSB_Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Edit.Name = "TSB_Edit"
        Me.TSB_Edit.Size = New System.Drawing.Size(66, 33)
        Me.TSB_Edit.Text = "แก้ไขข้อมูล"
        Me.TSB_Edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Del
        '
        Me.TSB_Del.Image = CType(resources.GetObject("TSB_Del.Image"), System.Drawing.Image)
        Me.TSB_Del.Name = "TSB_Del"
        Me.TSB_Del.RightToLeftAutoMirrorImage = True
        Me.TSB_Del.Size = New System.Drawing.Size(53, 33)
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
        Me.TSB_Save.Image = CType(resources.GetObject("TSB_Save.Image"), System.Drawing.Image)
        Me.TSB_Save.Name = "TSB_Save"
        Me.TSB_Save.Size = New System.Drawing.Size(68, 33)
        Me.TSB_Save.Text = "บันทึกข้อมูล"
        Me.TSB_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Cancel
        '
        Me.TSB_Cancel.Image = Global.ObnoLio.My.Resources.Resources.Back1
        Me.TSB_Cancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Cancel.Name = "TSB_Cancel"
        Me.TSB_Cancel.Size = New System.Drawing.Size(54, 33)
        Me.TSB_Cancel.Text = "  ยกเลิก  "
        Me.TSB_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 36)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.topicStatusLabel, Me.StatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 444)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(792, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'topicStatusLabel
        '
        Me.topicStatusLabel.Name = "topicStatusLabel"
        Me.topicStatusLabel.Size = New System.Drawing.Size(44, 17)
        Me.topicStatusLabel.Text = "สถานะ :"
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(62, 17)
        Me.StatusLabel.Text = "พร้อมใช้งาน"
        '
        'DataGridView
        '
        Me.DataGridView.AllowUserToAddRows = False
        Me.DataGridView.AllowUserToDeleteRows = False
        Me.DataGridView.ColumnHeadersHeight = 30
        Me.DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.DataGridView.Location = New System.Drawing.Point(0, 247)
        Me.DataGridView.Name = "DataGridView"
        Me.DataGridView.ReadOnly = True
        Me.DataGridView.RowHeadersWidth = 30
        Me.DataGridView.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView.RowTemplate.Height = 20
        Me.DataGridView.Size = New System.Drawing.Size(792, 197)
        Me.DataGridView.TabIndex = 8
        '
        'ListViewWeek
        '
        Me.ListViewWeek.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.ListViewWeek.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewWeek.FullRowSelect = True
        Me.ListViewWeek.GridLines = True
        Me.ListViewWeek.Location = New System.Drawing.Point(0, 36)
        Me.ListViewWeek.Name = "ListViewWeek"
        Me.ListViewWeek.Size = New System.Drawing.Size(792, 211)
        Me.ListViewWeek.SmallImageList = Me.ImageList1
        Me.ListViewWeek.TabIndex = 9
        Me.ListViewWeek.UseCompatibleStateImageBehavior = False
        Me.ListViewWeek.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "รหัส"
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "      ชื่อตารางงาน"
        Me.ColumnHeader2.Width = 120
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "เงื่อนไขการมาสาย"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "เงื่อนไขการออกก่อน"
        Me.ColumnHeader4.Width = 110
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "เงื่อนไขการทำ OT"
        Me.ColumnHeader5.Width = 100
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "กำหนดการวนซ้ำ"
        Me.ColumnHeader6.Width = 100
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "สีตัวอักษร"
        Me.ColumnHeader7.Width = 100
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "สีพื้นหลัง"
        Me.ColumnHeader8.Width = 100
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(20, 20)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Splitter1
        '
        Me.Splitter1.Cursor = System.Windows.Forms.Cursors.HSplit
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 244)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(792, 3)
        Me.Splitter1.TabIndex = 11
        Me.Splitter1.TabStop = False
        '
        'CMT_WeekEdit
        '
        Me.CMT_WeekEdit.AllowDrop = True
        Me.CMT_WeekEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMT_WE01, Me.CMT_WE02, Me.CMT_WE03, Me.CMT_WE04})
        Me.CMT_WeekEdit.Name = "ContextMenuStrip1"
        Me.CMT_WeekEdit.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.CMT_WeekEdit.Size = New System.Drawing.Size(173, 92)
        '
        'CMT_WE01
        '
        Me.CMT_WE01.Name = "CMT_WE01"
        Me.CMT_WE01.Size = New System.Drawing.Size(172, 22)
        Me.CMT_WE01.Text = "กำหนดเป็นวันหยุด"
        '
        'CMT_WE02
        '
        Me.CMT_WE02.Name = "CMT_WE02"
        Me.CMT_WE02.Size = New System.Drawing.Size(172, 22)
        Me.CMT_WE02.Text = "เลือกวันทำงาน"
        '
        'CMT_WE03
        '
        Me.CMT_WE03.Name = "CMT_WE03"
        Me.CMT_WE03.Size = New System.Drawing.Size(172, 22)
        Me.CMT_WE03.Text = "เพิ่มสัปดาห์การทำงาน"
        '
        'CMT_WE04
        '
        Me.CMT_WE04.Name = "CMT_WE04"
        Me.CMT_WE04.Size = New System.Drawing.Size(172, 22)
        Me.CMT_WE04.Text = "ลบสัปดาห์การทำงาน"
        '
        'FormWorkTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 466)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.ListViewWeek)
        Me.Controls.Add(Me.DataGridView)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.DayTableNavigator)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormWorkTable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กำหนดรูปแบบการทำงาน"
        CType(Me.DayTableNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DayTableNavigator.ResumeLayout(False)
        Me.DayTableNavigator.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMT_WeekEdit.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DayTableNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents TSB_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Del As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Cancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents topicStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents ListViewWeek As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents CMT_WeekEdit As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMT_WE01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMT_WE02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMT_WE03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMT_WE04 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialogWork As System.Windows.Forms.ColorDialog
End Class
