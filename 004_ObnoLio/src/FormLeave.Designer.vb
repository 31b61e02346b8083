<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLeave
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
        Me.TSBar = New System.Windows.Forms.ToolStrip()
        Me.TSB_Add = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Edit = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Delete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_LeaveName = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsbl_txt = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbl_prefix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TreeViewEmployee = New System.Windows.Forms.TreeView()
        Me.dgvLeave = New System.Windows.Forms.DataGridView()
        Me.Leave_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Leave_Emp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Leave_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Leave_DateStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Leave_DateStop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Leave_TimeStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Leave_TimeStop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Leave_DayCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Leave_HrDayCount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Leave_Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TSBar.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dgvLeave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TSBar
        '
        Me.TSBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Add, Me.TSB_Edit, Me.TSB_Delete, Me.ToolStripSeparator1, Me.TSB_LeaveName})
        Me.TSBar.Location = New System.Drawing.Point(0, 0)
        Me.TSBar.Name = "TSBar"
        Me.TSBar.Size = New System.Drawing.Size(784, 25)
        Me.TSBar.TabIndex = 0
        '
        'TSB_Add
        '
        Me.TSB_Add.Name = "TSB_Add"
        Me.TSB_Add.Text = "Add"
        '
        'TSB_Edit
        '
        Me.TSB_Edit.Name = "TSB_Edit"
        Me.TSB_Edit.Text = "Edit"
        '
        'TSB_Delete
        '
        Me.TSB_Delete.Name = "TSB_Delete"
        Me.TSB_Delete.Text = "Delete"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'TSB_LeaveName
        '
        Me.TSB_LeaveName.Name = "TSB_LeaveName"
        Me.TSB_LeaveName.Text = "Leave name"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbl_txt, Me.tsbl_prefix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 440)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 1
        '
        'tsbl_txt
        '
        Me.tsbl_txt.Name = "tsbl_txt"
        Me.tsbl_txt.Text = "Status :"
        '
        'tsbl_prefix
        '
        Me.tsbl_prefix.Name = "tsbl_prefix"
        Me.tsbl_prefix.Text = "Ready"
        '
        'TreeViewEmployee
        '
        Me.TreeViewEmployee.CheckBoxes = True
        Me.TreeViewEmployee.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeViewEmployee.HideSelection = False
        Me.TreeViewEmployee.Name = "TreeViewEmployee"
        Me.TreeViewEmployee.Size = New System.Drawing.Size(220, 415)
        Me.TreeViewEmployee.TabIndex = 2
        '
        'dgvLeave
        '
        Me.dgvLeave.AllowUserToAddRows = False
        Me.dgvLeave.AllowUserToDeleteRows = False
        Me.dgvLeave.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Leave_ID, Me.Leave_Emp, Me.Leave_Name, Me.Leave_DateStart, Me.Leave_DateStop, Me.Leave_TimeStart, Me.Leave_TimeStop, Me.Leave_DayCount, Me.Leave_HrDayCount, Me.Leave_Type})
        Me.dgvLeave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLeave.Name = "dgvLeave"
        Me.dgvLeave.ReadOnly = True
        Me.dgvLeave.RowHeadersVisible = False
        Me.dgvLeave.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLeave.TabIndex = 3
        '
        'Leave_ID
        '
        Me.Leave_ID.HeaderText = "Id"
        Me.Leave_ID.Name = "Leave_ID"
        Me.Leave_ID.Visible = False
        '
        'Leave_Emp
        '
        Me.Leave_Emp.HeaderText = "Employee"
        Me.Leave_Emp.Name = "Leave_Emp"
        '
        'Leave_Name
        '
        Me.Leave_Name.HeaderText = "Leave name"
        Me.Leave_Name.Name = "Leave_Name"
        '
        'Leave_DateStart
        '
        Me.Leave_DateStart.HeaderText = "Date start"
        Me.Leave_DateStart.Name = "Leave_DateStart"
        '
        'Leave_DateStop
        '
        Me.Leave_DateStop.HeaderText = "Date stop"
        Me.Leave_DateStop.Name = "Leave_DateStop"
        '
        'Leave_TimeStart
        '
        Me.Leave_TimeStart.HeaderText = "Time start"
        Me.Leave_TimeStart.Name = "Leave_TimeStart"
        Me.Leave_TimeStart.Width = 60
        '
        'Leave_TimeStop
        '
        Me.Leave_TimeStop.HeaderText = "Time stop"
        Me.Leave_TimeStop.Name = "Leave_TimeStop"
        Me.Leave_TimeStop.Width = 60
        '
        'Leave_DayCount
        '
        Me.Leave_DayCount.HeaderText = "Day count"
        Me.Leave_DayCount.Name = "Leave_DayCount"
        Me.Leave_DayCount.Width = 60
        '
        'Leave_HrDayCount
        '
        Me.Leave_HrDayCount.HeaderText = "Hour/Day"
        Me.Leave_HrDayCount.Name = "Leave_HrDayCount"
        Me.Leave_HrDayCount.Width = 60
        '
        'Leave_Type
        '
        Me.Leave_Type.HeaderText = "Type"
        Me.Leave_Type.Name = "Leave_Type"
        '
        'FormLeave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 462)
        Me.Controls.Add(Me.dgvLeave)
        Me.Controls.Add(Me.TreeViewEmployee)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TSBar)
        Me.Name = "FormLeave"
        Me.Text = "Leave"
        Me.TSBar.ResumeLayout(False)
        Me.TSBar.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dgvLeave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TSBar As System.Windows.Forms.ToolStrip
    Friend WithEvents TSB_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSB_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSB_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_LeaveName As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsbl_txt As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbl_prefix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TreeViewEmployee As System.Windows.Forms.TreeView
    Friend WithEvents dgvLeave As System.Windows.Forms.DataGridView
    Friend WithEvents Leave_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Leave_Emp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Leave_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Leave_DateStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Leave_DateStop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Leave_TimeStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Leave_TimeStop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Leave_DayCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Leave_HrDayCount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Leave_Type As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
