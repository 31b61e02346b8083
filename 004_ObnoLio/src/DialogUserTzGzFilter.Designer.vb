<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogUserTzGzFilter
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.dgvConnected = New System.Windows.Forms.DataGridView
        Me.Tick = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.deviceId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.McName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.McType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ScrollSpace = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CMS_UserMC = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TickMcAll = New System.Windows.Forms.ToolStripMenuItem
        Me.UnTickMcAll = New System.Windows.Forms.ToolStripMenuItem
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvConnected, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_UserMC.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(254, 274)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'dgvConnected
        '
        Me.dgvConnected.AllowUserToAddRows = False
        Me.dgvConnected.AllowUserToDeleteRows = False
        Me.dgvConnected.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConnected.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvConnected.ColumnHeadersHeight = 25
        Me.dgvConnected.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Tick, Me.deviceId, Me.McName, Me.McType, Me.ScrollSpace})
        Me.dgvConnected.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvConnected.Location = New System.Drawing.Point(0, 0)
        Me.dgvConnected.MultiSelect = False
        Me.dgvConnected.Name = "dgvConnected"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvConnected.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvConnected.RowHeadersWidth = 5
        Me.dgvConnected.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvConnected.Size = New System.Drawing.Size(412, 257)
        Me.dgvConnected.TabIndex = 64
        '
        'Tick
        '
        Me.Tick.HeaderText = "ส่ง"
        Me.Tick.Name = "Tick"
        Me.Tick.Width = 35
        '
        'deviceId
        '
        Me.deviceId.HeaderText = "deviceId"
        Me.deviceId.Name = "deviceId"
        Me.deviceId.Visible = False
        '
        'McName
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.McName.DefaultCellStyle = DataGridViewCellStyle3
        Me.McName.HeaderText = "ชื่อเครื่อง"
        Me.McName.Name = "McName"
        Me.McName.ReadOnly = True
        Me.McName.Width = 200
        '
        'McType
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.McType.DefaultCellStyle = DataGridViewCellStyle4
        Me.McType.HeaderText = "เครื่องรุ่น"
        Me.McType.Name = "McType"
        Me.McType.ReadOnly = True
        Me.McType.Width = 150
        '
        'ScrollSpace
        '
        Me.ScrollSpace.HeaderText = ""
        Me.ScrollSpace.Name = "ScrollSpace"
        Me.ScrollSpace.Width = 20
        '
        'CMS_UserMC
        '
        Me.CMS_UserMC.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TickMcAll, Me.UnTickMcAll})
        Me.CMS_UserMC.Name = "CMS_UserMC"
        Me.CMS_UserMC.Size = New System.Drawing.Size(147, 48)
        '
        'TickMcAll
        '
        Me.TickMcAll.Name = "TickMcAll"
        Me.TickMcAll.Size = New System.Drawing.Size(146, 22)
        Me.TickMcAll.Text = "เลือกทั้งหมด"
        '
        'UnTickMcAll
        '
        Me.UnTickMcAll.Name = "UnTickMcAll"
        Me.UnTickMcAll.Size = New System.Drawing.Size(146, 22)
        Me.UnTickMcAll.Text = "ไม่เลือกทั้งหมด"
        '
        'DialogUserTzGzFilter
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(412, 315)
        Me.Controls.Add(Me.dgvConnected)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogUserTzGzFilter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "กรองข้อมูลเครื่อง"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgvConnected, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_UserMC.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents dgvConnected As System.Windows.Forms.DataGridView
    Friend WithEvents Tick As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents deviceId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents McName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents McType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ScrollSpace As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CMS_UserMC As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TickMcAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnTickMcAll As System.Windows.Forms.ToolStripMenuItem

End Class
