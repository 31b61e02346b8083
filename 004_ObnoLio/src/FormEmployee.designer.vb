<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEmployee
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormEmployee))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuBar = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.TSB_Add = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Delete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Move = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Import = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Leave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_LeaveLimit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_TimeRule = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.tsblText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbl_Prefix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TreeViewEmployee = New System.Windows.Forms.TreeView()
        Me.dgvEmployee = New System.Windows.Forms.DataGridView()
        Me.Emp_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_SN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_McID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_depart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMS_Open = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSMI_OpenEmp = New System.Windows.Forms.ToolStripMenuItem()
        Me.STMI_SearchEmployee = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuBar.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        CType(Me.dgvEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Open.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuBar
        '
        Me.MenuBar.AddNewItem = Nothing
        Me.MenuBar.CountItem = Nothing
        Me.MenuBar.DeleteItem = Nothing
        Me.MenuBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Add, Me.ToolStripSeparator3, Me.TSB_Delete, Me.ToolStripSeparator1, Me.TSB_Move, Me.ToolStripSeparator4, Me.TSB_Import, Me.ToolStripSeparator2, Me.TSB_Leave, Me.ToolStripSeparator6, Me.TSM_LeaveLimit, Me.ToolStripSeparator7, Me.TSB_TimeRule, Me.ToolStripSeparator8})
        Me.MenuBar.Location = New System.Drawing.Point(0, 0)
        Me.MenuBar.MoveFirstItem = Nothing
        Me.MenuBar.MoveLastItem = Nothing
        Me.MenuBar.MoveNextItem = Nothing
        Me.MenuBar.MovePreviousItem = Nothing
        Me.MenuBar.Name = "MenuBar"
        Me.MenuBar.PositionItem = Nothing
        Me.MenuBar.Size = New System.Drawing.Size(837, 36)
        Me.MenuBar.TabIndex = 2
        Me.MenuBar.Text = "BindingNavigator1"
        '
        'TSB_Add
        '
        Me.TSB_Add.AutoSize = False
        Me.TSB_Add.Image = CType(resources.GetObject("TSB_Add.Image"), System.Drawing.Image)
        Me.TSB_Add.Name = "TSB_Add"
        Me.TSB_Add.RightToLeftAutoMirrorImage = True
        Me.TSB_Add.Size = New System.Drawing.Size(60, 33)
        Me.TSB_Add.Text = "เพิ่มข้อมูล"
        Me.TSB_Add.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Delete
        '
        Me.TSB_Delete.AutoSize = False
        Me.TSB_Delete.Image = CType(resources.GetObject("TSB_Delete.Image"), System.Drawing.Image)
        Me.TSB_Delete.Name = "TSB_Delete"
        Me.TSB_Delete.RightToLeftAutoMirrorImage = True
        Me.TSB_Delete.Size = New System.Drawing.Size(60, 33)
        Me.TSB_Delete.Text = "ลบข้อมูล"
        Me.TSB_Delete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Move
        '
        Me.TSB_Move.AutoSize = False
        Me.TSB_Move.Image = My.Resources.Resources.refresh
        Me.TSB_Move.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Move.Name = "TSB_Move"
        Me.TSB_Move.Size = New System.Drawing.Size(60, 33)
        Me.TSB_Move.Text = " ย้ายแผนก "
        Me.TSB_Move.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Import
        '
        Me.TSB_Import.AutoSize = False
        Me.TSB_Import.Image = My.Resources.Resources.McDownload
        Me.TSB_Import.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Import.Name = "TSB_Import"
        Me.TSB_Import.Size = New System.Drawing.Size(60, 33)
        Me.TSB_Import.Text = "นำเข้า"
        Me.TSB_Import.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Leave
        '
        Me.TSB_Leave.AutoSize = False
        Me.TSB_Leave.Image = My.Resources.Resources.report2
        Me.TSB_Leave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Leave.Name = "TSB_Leave"
        Me.TSB_Leave.Size = New System.Drawing.Size(60, 33)
        Me.TSB_Leave.Text = "  ลางาน  "
        Me.TSB_Leave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 36)
        '
        'TSM_LeaveLimit
        '
        Me.TSM_LeaveLimit.Image = My.Resources.Resources.mini_user
        Me.TSM_LeaveLimit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSM_LeaveLimit.Name = "TSM_LeaveLimit"
        Me.TSM_LeaveLimit.Size = New System.Drawing.Size(94, 33)
        Me.TSM_LeaveLimit.Text = "กำหนดสิทธิลางาน"
        Me.TSM_LeaveLimit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_TimeRule
        '
        Me.TSB_TimeRule.Image = My.Resources.Resources.Rule
        Me.TSB_TimeRule.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_TimeRule.Name = "TSB_TimeRule"
        Me.TSB_TimeRule.Size = New System.Drawing.Size(68, 33)
        Me.TSB_TimeRule.Text = "เงื่อนไขเวลา"
        Me.TSB_TimeRule.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 36)
        '
        'StatusBar
        '
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsblText, Me.tsbl_Prefix})
        Me.StatusBar.Location = New System.Drawing.Point(0, 494)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(837, 22)
        Me.StatusBar.TabIndex = 3
        Me.StatusBar.Text = "StatusStrip1"
        '
        'tsblText
        '
        Me.tsblText.Name = "tsblText"
        Me.tsblText.Size = New System.Drawing.Size(44, 17)
        Me.tsblText.Text = "สถานะ :"
        '
        'tsbl_Prefix
        '
        Me.tsbl_Prefix.Name = "tsbl_Prefix"
        Me.tsbl_Prefix.Size = New System.Drawing.Size(62, 17)
        Me.tsbl_Prefix.Text = "พร้อมใช้งาน"
        '
        'TreeViewEmployee
        '
        Me.TreeViewEmployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewEmployee.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeViewEmployee.Location = New System.Drawing.Point(0, 36)
        Me.TreeViewEmployee.Name = "TreeViewEmployee"
        Me.TreeViewEmployee.Size = New System.Drawing.Size(250, 458)
        Me.TreeViewEmployee.TabIndex = 6
        '
        'dgvEmployee
        '
        Me.dgvEmployee.AllowUserToAddRows = False
        Me.dgvEmployee.AllowUserToDeleteRows = False
        Me.dgvEmployee.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEmployee.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvEmployee.ColumnHeadersHeight = 25
        Me.dgvEmployee.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Emp_ID, Me.Emp_SN, Me.Emp_McID, Me.Emp_Name, Me.Emp_depart})
        Me.dgvEmployee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEmployee.Location = New System.Drawing.Point(250, 36)
        Me.dgvEmployee.Name = "dgvEmployee"
        Me.dgvEmployee.ReadOnly = True
        Me.dgvEmployee.RowHeadersWidth = 5
        Me.dgvEmployee.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEmployee.Size = New System.Drawing.Size(587, 458)
        Me.dgvEmployee.TabIndex = 8
        '
        'Emp_ID
        '
        Me.Emp_ID.HeaderText = "ลำดับ"
        Me.Emp_ID.Name = "Emp_ID"
        Me.Emp_ID.ReadOnly = True
        Me.Emp_ID.Visible = False
        Me.Emp_ID.Width = 50
        '
        'Emp_SN
        '
        Me.Emp_SN.HeaderText = "รหัสพนักงาน"
        Me.Emp_SN.Name = "Emp_SN"
        Me.Emp_SN.ReadOnly = True
        Me.Emp_SN.Width = 90
        '
        'Emp_McID
        '
        Me.Emp_McID.HeaderText = "รหัสเครื่อง"
        Me.Emp_McID.Name = "Emp_McID"
        Me.Emp_McID.ReadOnly = True
        Me.Emp_McID.Width = 90
        '
        'Emp_Name
        '
        Me.Emp_Name.HeaderText = "ชื่อ"
        Me.Emp_Name.Name = "Emp_Name"
        Me.Emp_Name.ReadOnly = True
        Me.Emp_Name.Width = 205
        '
        'Emp_depart
        '
        Me.Emp_depart.HeaderText = "แผนก"
        Me.Emp_depart.Name = "Emp_depart"
        Me.Emp_depart.ReadOnly = True
        Me.Emp_depart.Width = 180
        '
        'CMS_Open
        '
        Me.CMS_Open.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMI_OpenEmp, Me.STMI_SearchEmployee})
        Me.CMS_Open.Name = "CMS_Open"
        Me.CMS_Open.Size = New System.Drawing.Size(153, 70)
        '
        'TSMI_OpenEmp
        '
        Me.TSMI_OpenEmp.Name = "TSMI_OpenEmp"
        Me.TSMI_OpenEmp.Size = New System.Drawing.Size(152, 22)
        Me.TSMI_OpenEmp.Text = "open"
        '
        'STMI_SearchEmployee
        '
        Me.STMI_SearchEmployee.Name = "STMI_SearchEmployee"
        Me.STMI_SearchEmployee.Size = New System.Drawing.Size(152, 22)
        Me.STMI_SearchEmployee.Text = "Search"
        '
        'FormEmployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(837, 516)
        Me.Controls.Add(Me.dgvEmployee)
        Me.Controls.Add(Me.TreeViewEmployee)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.MenuBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormEmployee"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ข้อมูลพนักงาน"
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuBar.ResumeLayout(False)
        Me.MenuBar.PerformLayout()
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        CType(Me.dgvEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_Open.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuBar As System.Windows.Forms.BindingNavigator
    Friend WithEvents TSB_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSB_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Import As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents TreeViewEmployee As System.Windows.Forms.TreeView
    Friend WithEvents TSB_Move As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Leave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsblText As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbl_Prefix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvEmployee As System.Windows.Forms.DataGridView
    Friend WithEvents TSM_LeaveLimit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CMS_Open As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMI_OpenEmp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Emp_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_SN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_McID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_depart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TSB_TimeRule As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents STMI_SearchEmployee As System.Windows.Forms.ToolStripMenuItem
End Class
