<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUserTimeRule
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
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle29 = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormUserTimeRule))
        Me.TreeViewEmployee = New System.Windows.Forms.TreeView()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.MenuBar = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.TSB_SetRule = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.dgvEmployee = New System.Windows.Forms.DataGridView()
        Me.Emp_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_SN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_Late = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_Early = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_OT10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_OT15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_OT20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_OT25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_OT30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_OT35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CMS_Menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CMS_SelectRule = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuBar.SuspendLayout()
        CType(Me.dgvEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Menu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeViewEmployee
        '
        Me.TreeViewEmployee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeViewEmployee.Dock = System.Windows.Forms.DockStyle.Left
        Me.TreeViewEmployee.Location = New System.Drawing.Point(0, 36)
        Me.TreeViewEmployee.Name = "TreeViewEmployee"
        Me.TreeViewEmployee.Size = New System.Drawing.Size(250, 476)
        Me.TreeViewEmployee.TabIndex = 9
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 512)
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Size = New System.Drawing.Size(888, 22)
        Me.StatusBar.TabIndex = 8
        Me.StatusBar.Text = "StatusStrip1"
        '
        'MenuBar
        '
        Me.MenuBar.AddNewItem = Nothing
        Me.MenuBar.CountItem = Nothing
        Me.MenuBar.DeleteItem = Nothing
        Me.MenuBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_SetRule, Me.ToolStripSeparator4})
        Me.MenuBar.Location = New System.Drawing.Point(0, 0)
        Me.MenuBar.MoveFirstItem = Nothing
        Me.MenuBar.MoveLastItem = Nothing
        Me.MenuBar.MoveNextItem = Nothing
        Me.MenuBar.MovePreviousItem = Nothing
        Me.MenuBar.Name = "MenuBar"
        Me.MenuBar.PositionItem = Nothing
        Me.MenuBar.Size = New System.Drawing.Size(888, 36)
        Me.MenuBar.TabIndex = 7
        Me.MenuBar.Text = "BindingNavigator1"
        '
        'TSB_SetRule
        '
        Me.TSB_SetRule.AutoSize = False
        Me.TSB_SetRule.Image = My.Resources.Resources.Edit
        Me.TSB_SetRule.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_SetRule.Name = "TSB_SetRule"
        Me.TSB_SetRule.Size = New System.Drawing.Size(100, 33)
        Me.TSB_SetRule.Text = "ตั้งเงื่อนไข"
        Me.TSB_SetRule.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 36)
        '
        'dgvEmployee
        '
        Me.dgvEmployee.AllowUserToAddRows = False
        Me.dgvEmployee.AllowUserToDeleteRows = False
        Me.dgvEmployee.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvEmployee.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.dgvEmployee.ColumnHeadersHeight = 40
        Me.dgvEmployee.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Emp_ID, Me.Emp_SN, Me.Emp_Name, Me.Emp_Late, Me.Emp_Early, Me.Emp_OT10, Me.Emp_OT15, Me.Emp_OT20, Me.Emp_OT25, Me.Emp_OT30, Me.Emp_OT35})
        Me.dgvEmployee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEmployee.Location = New System.Drawing.Point(250, 36)
        Me.dgvEmployee.Name = "dgvEmployee"
        Me.dgvEmployee.ReadOnly = True
        Me.dgvEmployee.RowHeadersWidth = 5
        Me.dgvEmployee.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvEmployee.Size = New System.Drawing.Size(638, 476)
        Me.dgvEmployee.TabIndex = 10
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
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Emp_SN.DefaultCellStyle = DataGridViewCellStyle30
        Me.Emp_SN.HeaderText = "รหัสพนักงาน"
        Me.Emp_SN.Name = "Emp_SN"
        Me.Emp_SN.ReadOnly = True
        Me.Emp_SN.Width = 90
        '
        'Emp_Name
        '
        Me.Emp_Name.HeaderText = "ชื่อ"
        Me.Emp_Name.Name = "Emp_Name"
        Me.Emp_Name.ReadOnly = True
        Me.Emp_Name.Width = 200
        '
        'Emp_Late
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Emp_Late.DefaultCellStyle = DataGridViewCellStyle31
        Me.Emp_Late.HeaderText = "สาย"
        Me.Emp_Late.Name = "Emp_Late"
        Me.Emp_Late.ReadOnly = True
        Me.Emp_Late.Width = 40
        '
        'Emp_Early
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Emp_Early.DefaultCellStyle = DataGridViewCellStyle32
        Me.Emp_Early.HeaderText = "ออกก่อน"
        Me.Emp_Early.Name = "Emp_Early"
        Me.Emp_Early.ReadOnly = True
        Me.Emp_Early.Width = 40
        '
        'Emp_OT10
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Emp_OT10.DefaultCellStyle = DataGridViewCellStyle33
        Me.Emp_OT10.HeaderText = "OT1.0"
        Me.Emp_OT10.Name = "Emp_OT10"
        Me.Emp_OT10.ReadOnly = True
        Me.Emp_OT10.Width = 40
        '
        'Emp_OT15
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Emp_OT15.DefaultCellStyle = DataGridViewCellStyle34
        Me.Emp_OT15.HeaderText = "OT1.5"
        Me.Emp_OT15.Name = "Emp_OT15"
        Me.Emp_OT15.ReadOnly = True
        Me.Emp_OT15.Width = 40
        '
        'Emp_OT20
        '
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Emp_OT20.DefaultCellStyle = DataGridViewCellStyle35
        Me.Emp_OT20.HeaderText = "OT2.0"
        Me.Emp_OT20.Name = "Emp_OT20"
        Me.Emp_OT20.ReadOnly = True
        Me.Emp_OT20.Width = 40
        '
        'Emp_OT25
        '
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Emp_OT25.DefaultCellStyle = DataGridViewCellStyle36
        Me.Emp_OT25.HeaderText = "OT2.5"
        Me.Emp_OT25.Name = "Emp_OT25"
        Me.Emp_OT25.ReadOnly = True
        Me.Emp_OT25.Width = 40
        '
        'Emp_OT30
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Emp_OT30.DefaultCellStyle = DataGridViewCellStyle37
        Me.Emp_OT30.HeaderText = "OT3.0"
        Me.Emp_OT30.Name = "Emp_OT30"
        Me.Emp_OT30.ReadOnly = True
        Me.Emp_OT30.Width = 40
        '
        'Emp_OT35
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Emp_OT35.DefaultCellStyle = DataGridViewCellStyle29
        Me.Emp_OT35.HeaderText = "OT3.5"
        Me.Emp_OT35.Name = "Emp_OT35"
        Me.Emp_OT35.ReadOnly = True
        Me.Emp_OT35.Width = 40
        '
        'CMS_Menu
        '
        Me.CMS_Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CMS_SelectRule})
        Me.CMS_Menu.Name = "ContextMenuStrip1"
        Me.CMS_Menu.Size = New System.Drawing.Size(144, 26)
        '
        'CMS_SelectRule
        '
        Me.CMS_SelectRule.Name = "CMS_SelectRule"
        Me.CMS_SelectRule.Size = New System.Drawing.Size(143, 22)
        Me.CMS_SelectRule.Text = "กำหนดเงื่อนไข"
        '
        'FormUserTimeRule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(888, 534)
        Me.Controls.Add(Me.dgvEmployee)
        Me.Controls.Add(Me.TreeViewEmployee)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.MenuBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormUserTimeRule"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กำหนดเงื่อนไขเวลา"
        CType(Me.MenuBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuBar.ResumeLayout(False)
        Me.MenuBar.PerformLayout()
        CType(Me.dgvEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_Menu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TreeViewEmployee As System.Windows.Forms.TreeView
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuBar As System.Windows.Forms.BindingNavigator
    Friend WithEvents TSB_SetRule As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dgvEmployee As System.Windows.Forms.DataGridView
    Friend WithEvents Emp_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_SN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_Late As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_Early As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_OT10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_OT15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_OT20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_OT25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_OT30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_OT35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CMS_Menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMS_SelectRule As System.Windows.Forms.ToolStripMenuItem
End Class
