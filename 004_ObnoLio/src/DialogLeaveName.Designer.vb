<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogLeaveName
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DialogLeaveName))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ATT_LeaveBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BTNAddNew = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Edit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.BTNDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.dgvLeaveName = New System.Windows.Forms.DataGridView()
        Me.Lname_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lname_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lname_IncDec = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.ATT_LeaveBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ATT_LeaveBindingNavigator.SuspendLayout()
        CType(Me.dgvLeaveName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ATT_LeaveBindingNavigator
        '
        Me.ATT_LeaveBindingNavigator.AddNewItem = Nothing
        Me.ATT_LeaveBindingNavigator.CountItem = Nothing
        Me.ATT_LeaveBindingNavigator.DeleteItem = Nothing
        Me.ATT_LeaveBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BTNAddNew, Me.ToolStripSeparator1, Me.TSB_Edit, Me.ToolStripSeparator6, Me.BTNDel, Me.ToolStripSeparator2})
        Me.ATT_LeaveBindingNavigator.Location = New System.Drawing.Point(0, 0)
        Me.ATT_LeaveBindingNavigator.MoveFirstItem = Nothing
        Me.ATT_LeaveBindingNavigator.MoveLastItem = Nothing
        Me.ATT_LeaveBindingNavigator.MoveNextItem = Nothing
        Me.ATT_LeaveBindingNavigator.MovePreviousItem = Nothing
        Me.ATT_LeaveBindingNavigator.Name = "ATT_LeaveBindingNavigator"
        Me.ATT_LeaveBindingNavigator.PositionItem = Nothing
        Me.ATT_LeaveBindingNavigator.Size = New System.Drawing.Size(365, 36)
        Me.ATT_LeaveBindingNavigator.TabIndex = 52
        Me.ATT_LeaveBindingNavigator.Text = "BindingNavigator1"
        '
        'BTNAddNew
        '
        Me.BTNAddNew.AutoSize = False
        Me.BTNAddNew.Image = CType(resources.GetObject("BTNAddNew.Image"), System.Drawing.Image)
        Me.BTNAddNew.Name = "BTNAddNew"
        Me.BTNAddNew.RightToLeftAutoMirrorImage = True
        Me.BTNAddNew.Size = New System.Drawing.Size(60, 33)
        Me.BTNAddNew.Text = "เพิ่มข้อมูล"
        Me.BTNAddNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 36)
        '
        'TSB_Edit
        '
        Me.TSB_Edit.AutoSize = False
        Me.TSB_Edit.Image = Global.ObnoLio.My.Resources.Resources.Edit1
        Me.TSB_Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Edit.Name = "TSB_Edit"
        Me.TSB_Edit.Size = New System.Drawing.Size(60, 33)
        Me.TSB_Edit.Text = " แก้ไข "
        Me.TSB_Edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 36)
        '
        'BTNDel
        '
        Me.BTNDel.AutoSize = False
        Me.BTNDel.Image = CType(resources.GetObject("BTNDel.Image"), System.Drawing.Image)
        Me.BTNDel.Name = "BTNDel"
        Me.BTNDel.RightToLeftAutoMirrorImage = True
        Me.BTNDel.Size = New System.Drawing.Size(60, 33)
        Me.BTNDel.Text = "ลบข้อมูล"
        Me.BTNDel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 36)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 389)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(365, 22)
        Me.StatusStrip1.TabIndex = 54
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'dgvLeaveName
        '
        Me.dgvLeaveName.AllowUserToAddRows = False
        Me.dgvLeaveName.AllowUserToDeleteRows = False
        Me.dgvLeaveName.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLeaveName.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvLeaveName.ColumnHeadersHeight = 25
        Me.dgvLeaveName.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Lname_ID, Me.Lname_Name, Me.Lname_IncDec})
        Me.dgvLeaveName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLeaveName.Location = New System.Drawing.Point(0, 36)
        Me.dgvLeaveName.Name = "dgvLeaveName"
        Me.dgvLeaveName.RowHeadersWidth = 5
        Me.dgvLeaveName.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLeaveName.Size = New System.Drawing.Size(365, 353)
        Me.dgvLeaveName.TabIndex = 56
        '
        'Lname_ID
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Lname_ID.DefaultCellStyle = DataGridViewCellStyle6
        Me.Lname_ID.HeaderText = "รหัส"
        Me.Lname_ID.Name = "Lname_ID"
        Me.Lname_ID.ReadOnly = True
        Me.Lname_ID.Width = 60
        '
        'Lname_Name
        '
        Me.Lname_Name.HeaderText = "ชื่อการลา"
        Me.Lname_Name.Name = "Lname_Name"
        Me.Lname_Name.ReadOnly = True
        Me.Lname_Name.Width = 230
        '
        'Lname_IncDec
        '
        Me.Lname_IncDec.HeaderText = "สิทธิ"
        Me.Lname_IncDec.Name = "Lname_IncDec"
        Me.Lname_IncDec.ReadOnly = True
        Me.Lname_IncDec.Width = 50
        '
        'DialogLeaveName
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(365, 411)
        Me.Controls.Add(Me.dgvLeaveName)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ATT_LeaveBindingNavigator)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogLeaveName"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "กำหนดหัวข้อการลางาน"
        CType(Me.ATT_LeaveBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ATT_LeaveBindingNavigator.ResumeLayout(False)
        Me.ATT_LeaveBindingNavigator.PerformLayout()
        CType(Me.dgvLeaveName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ATT_LeaveBindingNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents BTNAddNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BTNDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents dgvLeaveName As System.Windows.Forms.DataGridView
    Friend WithEvents Lname_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lname_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lname_IncDec As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
