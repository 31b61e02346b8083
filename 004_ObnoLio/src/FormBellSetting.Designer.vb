<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBellSetting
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
        Me.dgvBell = New System.Windows.Forms.DataGridView
        Me.BellNo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BellUse = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.BellHour = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BellMinute = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblDevice = New System.Windows.Forms.Label
        Me.lblBellCount = New System.Windows.Forms.Label
        Me.nudBellCount = New System.Windows.Forms.NumericUpDown
        Me.Button_Read = New System.Windows.Forms.Button
        Me.Button_Save = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lbltext = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblprefix = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.dgvBell, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.nudBellCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvBell
        '
        Me.dgvBell.AllowUserToAddRows = False
        Me.dgvBell.AllowUserToDeleteRows = False
        Me.dgvBell.BackgroundColor = System.Drawing.Color.White
        Me.dgvBell.ColumnHeadersHeight = 25
        Me.dgvBell.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BellNo, Me.BellUse, Me.BellHour, Me.BellMinute})
        Me.dgvBell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBell.Location = New System.Drawing.Point(0, 70)
        Me.dgvBell.Name = "dgvBell"
        Me.dgvBell.RowHeadersWidth = 5
        Me.dgvBell.Size = New System.Drawing.Size(384, 369)
        Me.dgvBell.TabIndex = 0
        '
        'BellNo
        '
        Me.BellNo.HeaderText = "No."
        Me.BellNo.Name = "BellNo"
        Me.BellNo.ReadOnly = True
        Me.BellNo.Width = 60
        '
        'BellUse
        '
        Me.BellUse.HeaderText = "Use"
        Me.BellUse.Name = "BellUse"
        Me.BellUse.Width = 80
        '
        'BellHour
        '
        Me.BellHour.HeaderText = "Hour"
        Me.BellHour.MaxInputLength = 2
        Me.BellHour.Name = "BellHour"
        '
        'BellMinute
        '
        Me.BellMinute.HeaderText = "Minute"
        Me.BellMinute.MaxInputLength = 2
        Me.BellMinute.Name = "BellMinute"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblDevice)
        Me.Panel1.Controls.Add(Me.lblBellCount)
        Me.Panel1.Controls.Add(Me.nudBellCount)
        Me.Panel1.Controls.Add(Me.Button_Read)
        Me.Panel1.Controls.Add(Me.Button_Save)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(384, 70)
        Me.Panel1.TabIndex = 1
        '
        'lblDevice
        '
        Me.lblDevice.AutoSize = True
        Me.lblDevice.Location = New System.Drawing.Point(12, 9)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(0, 13)
        Me.lblDevice.TabIndex = 0
        '
        'lblBellCount
        '
        Me.lblBellCount.AutoSize = True
        Me.lblBellCount.Location = New System.Drawing.Point(12, 40)
        Me.lblBellCount.Name = "lblBellCount"
        Me.lblBellCount.Size = New System.Drawing.Size(90, 13)
        Me.lblBellCount.TabIndex = 1
        Me.lblBellCount.Text = "Number of times"
        '
        'nudBellCount
        '
        Me.nudBellCount.Location = New System.Drawing.Point(110, 38)
        Me.nudBellCount.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudBellCount.Name = "nudBellCount"
        Me.nudBellCount.Size = New System.Drawing.Size(60, 20)
        Me.nudBellCount.TabIndex = 2
        '
        'Button_Read
        '
        Me.Button_Read.Location = New System.Drawing.Point(200, 35)
        Me.Button_Read.Name = "Button_Read"
        Me.Button_Read.Size = New System.Drawing.Size(80, 25)
        Me.Button_Read.TabIndex = 3
        Me.Button_Read.Text = "Read data"
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(290, 35)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(80, 25)
        Me.Button_Save.TabIndex = 4
        Me.Button_Save.Text = "Save"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbltext, Me.lblprefix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 439)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(384, 22)
        Me.StatusStrip1.TabIndex = 2
        '
        'lbltext
        '
        Me.lbltext.Name = "lbltext"
        Me.lbltext.Text = "Status :"
        '
        'lblprefix
        '
        Me.lblprefix.Name = "lblprefix"
        Me.lblprefix.Text = "Ready"
        '
        'FormBellSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 461)
        Me.Controls.Add(Me.dgvBell)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormBellSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bell setting"
        CType(Me.dgvBell, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudBellCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvBell As System.Windows.Forms.DataGridView
    Friend WithEvents BellNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BellUse As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents BellHour As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BellMinute As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDevice As System.Windows.Forms.Label
    Friend WithEvents lblBellCount As System.Windows.Forms.Label
    Friend WithEvents nudBellCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_Read As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lbltext As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblprefix As System.Windows.Forms.ToolStripStatusLabel

End Class
