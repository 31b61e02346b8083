<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Partial Class DialogImportEmployee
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ProgressBarStatus = New System.Windows.Forms.ToolStripProgressBar
        Me.CLB_ImportEmp = New System.Windows.Forms.CheckedListBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Btn_clear_clb = New System.Windows.Forms.Button
        Me.Btn_FromText = New System.Windows.Forms.Button
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ProgressBarStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 375)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(456, 26)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(44, 21)
        Me.ToolStripStatusLabel1.Text = "สถานะ :"
        '
        'ProgressBarStatus
        '
        Me.ProgressBarStatus.Name = "ProgressBarStatus"
        Me.ProgressBarStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ProgressBarStatus.Size = New System.Drawing.Size(255, 20)
        Me.ProgressBarStatus.Step = 1
        '
        'CLB_ImportEmp
        '
        Me.CLB_ImportEmp.Dock = System.Windows.Forms.DockStyle.Left
        Me.CLB_ImportEmp.FormattingEnabled = True
        Me.CLB_ImportEmp.HorizontalScrollbar = True
        Me.CLB_ImportEmp.Location = New System.Drawing.Point(0, 0)
        Me.CLB_ImportEmp.Name = "CLB_ImportEmp"
        Me.CLB_ImportEmp.ScrollAlwaysVisible = True
        Me.CLB_ImportEmp.Size = New System.Drawing.Size(300, 364)
        Me.CLB_ImportEmp.TabIndex = 45
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(306, 347)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(124, 17)
        Me.CheckBox1.TabIndex = 46
        Me.CheckBox1.Text = "เลือกพนักงานทั้งหมด"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Image = My.Resources.Resources.Save
        Me.OK_Button.Location = New System.Drawing.Point(308, 150)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(136, 40)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "บันทึก"
        Me.OK_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Image = My.Resources.Resources.OFF
        Me.Cancel_Button.Location = New System.Drawing.Point(308, 196)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(136, 40)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "ยกเลิก"
        Me.Cancel_Button.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.Edit1
        Me.Button1.Location = New System.Drawing.Point(308, 104)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(136, 40)
        Me.Button1.TabIndex = 50
        Me.Button1.Text = "ตั้งค่า"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Btn_clear_clb
        '
        Me.Btn_clear_clb.Image = My.Resources.Resources.Folder1
        Me.Btn_clear_clb.Location = New System.Drawing.Point(308, 58)
        Me.Btn_clear_clb.Name = "Btn_clear_clb"
        Me.Btn_clear_clb.Size = New System.Drawing.Size(136, 40)
        Me.Btn_clear_clb.TabIndex = 49
        Me.Btn_clear_clb.Text = "ล้างข้อมูล"
        Me.Btn_clear_clb.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_clear_clb.UseVisualStyleBackColor = True
        '
        'Btn_FromText
        '
        Me.Btn_FromText.Image = My.Resources.Resources.McDownload
        Me.Btn_FromText.Location = New System.Drawing.Point(308, 12)
        Me.Btn_FromText.Name = "Btn_FromText"
        Me.Btn_FromText.Size = New System.Drawing.Size(136, 40)
        Me.Btn_FromText.TabIndex = 48
        Me.Btn_FromText.Text = "ดึงข้อมูลจาก Text"
        Me.Btn_FromText.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btn_FromText.UseVisualStyleBackColor = True
        '
        'DialogImportEmployee
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(456, 401)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Btn_clear_clb)
        Me.Controls.Add(Me.Btn_FromText)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CLB_ImportEmp)
        Me.Controls.Add(Me.StatusStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogImportEmployee"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "นำเข้าข้อมูลพนักงาน"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CLB_ImportEmp As System.Windows.Forms.CheckedListBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_FromText As System.Windows.Forms.Button
    Friend WithEvents Btn_clear_clb As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressBarStatus As System.Windows.Forms.ToolStripProgressBar
End Class
