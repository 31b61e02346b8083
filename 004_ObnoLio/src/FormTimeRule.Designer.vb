<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTimeRule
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTimeRule))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.DayTableNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.TSB_AddDay = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_EditDay = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_DelDay = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.dgvRule = New System.Windows.Forms.DataGridView
        Me.RuleID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.DayTableNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DayTableNavigator.SuspendLayout()
        CType(Me.dgvRule, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DayTableNavigator
        '
        Me.DayTableNavigator.AddNewItem = Nothing
        Me.DayTableNavigator.CountItem = Nothing
        Me.DayTableNavigator.DeleteItem = Nothing
        Me.DayTableNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_AddDay, Me.ToolStripSeparator1, Me.TSB_EditDay, Me.ToolStripSeparator4, Me.TSB_DelDay, Me.ToolStripSeparator2})
        Me.DayTableNavigator.Location = New System.Drawing.Point(0, 0)
        Me.DayTableNavigator.MoveFirstItem = Nothing
        Me.DayTableNavigator.MoveLastItem = Nothing
        Me.DayTableNavigator.MoveNextItem = Nothing
        Me.DayTableNavigator.MovePreviousItem = Nothing
        Me.DayTableNavigator.Name = "DayTableNavigator"
        Me.DayTableNavigator.PositionItem = Nothing
        Me.DayTableNavigator.Size = New System.Drawing.Size(577, 36)
        Me.DayTableNavigator.TabIndex = 6
        Me.DayTableNavigator.Text = "BindingNavigator1"
        '
        'TSB_AddDay
        '
        Me.TSB_AddDay.AutoSize = False
        Me.TSB_AddDay.Image = CType(resources.GetObject("TSB_AddDay.Image"), System.Drawing.Image)
        Me.TSB_AddDay.Name = "TSB_AddDay"
        Me.TSB_AddDay.RightToLeftAutoMirrorImage = True
        Me.TSB_AddDay.Size = New System.Drawing.Size(60, 33)
        Me.TSB_AddDay.Text = "เพิ่มข้อมูล"
        Me.TSB_AddDay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_EditDay
        '
        Me.TSB_EditDay.AutoSize = False
        Me.TSB_EditDay.Image = Global.ObnoLio.My.Resources.Resources.Edit
        Me.TSB_EditDay.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_EditDay.Name = "TSB_EditDay"
        Me.TSB_EditDay.Size = New System.Drawing.Size(60, 33)
        Me.TSB_EditDay.Text = "แก้ไขข้อมูล"
        Me.TSB_EditDay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_DelDay
        '
        Me.TSB_DelDay.AutoSize = False
        Me.TSB_DelDay.Image = CType(resources.GetObject("TSB_DelDay.Image"), System.Drawing.Image)
        Me.TSB_DelDay.Name = "TSB_DelDay"
        Me.TSB_DelDay.RightToLeftAutoMirrorImage = True
        Me.TSB_DelDay.Size = New System.Drawing.Size(60, 33)
        Me.TSB_DelDay.Text = "ลบข้อมูล"
        Me.TSB_DelDay.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 444)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(577, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(20, 20)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'dgvRule
        '
        Me.dgvRule.AllowUserToAddRows = False
        Me.dgvRule.AllowUserToDeleteRows = False
        Me.dgvRule.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRule.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvRule.ColumnHeadersHeight = 30
        Me.dgvRule.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RuleID, Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.dgvRule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRule.Location = New System.Drawing.Point(0, 36)
        Me.dgvRule.MultiSelect = False
        Me.dgvRule.Name = "dgvRule"
        Me.dgvRule.ReadOnly = True
        Me.dgvRule.RowHeadersWidth = 5
        Me.dgvRule.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRule.Size = New System.Drawing.Size(577, 408)
        Me.dgvRule.TabIndex = 8
        '
        'RuleID
        '
        Me.RuleID.HeaderText = "RuleID"
        Me.RuleID.Name = "RuleID"
        Me.RuleID.ReadOnly = True
        Me.RuleID.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "ชื่อเงื่อนไข"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 150
        '
        'Column2
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column2.HeaderText = "รูปแบบเงื่อนไข"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column3.HeaderText = "ตัวหาร"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column4.HeaderText = "การปัดเศษ"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'Column5
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column5.HeaderText = "ค่าปัดเศษ"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        '
        'Column6
        '
        Me.Column6.HeaderText = ""
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Width = 20
        '
        'FormTimeRule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(577, 466)
        Me.Controls.Add(Me.dgvRule)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.DayTableNavigator)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTimeRule"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กำหนดเงื่อนไขเวลา"
        CType(Me.DayTableNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DayTableNavigator.ResumeLayout(False)
        Me.DayTableNavigator.PerformLayout()
        CType(Me.dgvRule, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DayTableNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_EditDay As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_DelDay As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_AddDay As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents dgvRule As System.Windows.Forms.DataGridView
    Friend WithEvents RuleID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
