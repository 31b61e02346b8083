<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormImportAttText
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormImportAttText))
        Me.dgvAttLog = New System.Windows.Forms.DataGridView()
        Me.AttEmpSn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttLog = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttVerify = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IO_Device = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.CaptionLoadAtt = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PgLoadAtt = New System.Windows.Forms.ToolStripProgressBar()
        Me.CaptionPercent = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnLoadText = New System.Windows.Forms.Button()
        Me.cbmType = New System.Windows.Forms.ComboBox()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.OFD1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.dgvAttLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvAttLog
        '
        Me.dgvAttLog.AllowUserToAddRows = False
        Me.dgvAttLog.AllowUserToDeleteRows = False
        Me.dgvAttLog.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAttLog.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvAttLog.ColumnHeadersHeight = 30
        Me.dgvAttLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvAttLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AttEmpSn, Me.AttLog, Me.AttVerify, Me.AttIO, Me.IO_Device})
        Me.dgvAttLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAttLog.Location = New System.Drawing.Point(0, 64)
        Me.dgvAttLog.Name = "dgvAttLog"
        Me.dgvAttLog.ReadOnly = True
        Me.dgvAttLog.RowHeadersWidth = 5
        Me.dgvAttLog.Size = New System.Drawing.Size(656, 402)
        Me.dgvAttLog.TabIndex = 27
        '
        'AttEmpSn
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.AttEmpSn.DefaultCellStyle = DataGridViewCellStyle3
        Me.AttEmpSn.HeaderText = "รหัสพนักงาน"
        Me.AttEmpSn.Name = "AttEmpSn"
        Me.AttEmpSn.ReadOnly = True
        Me.AttEmpSn.Width = 120
        '
        'AttLog
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.AttLog.DefaultCellStyle = DataGridViewCellStyle4
        Me.AttLog.HeaderText = "ลงเวลา"
        Me.AttLog.Name = "AttLog"
        Me.AttLog.ReadOnly = True
        Me.AttLog.Width = 120
        '
        'AttVerify
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.AttVerify.DefaultCellStyle = DataGridViewCellStyle5
        Me.AttVerify.HeaderText = "รูปแบบ"
        Me.AttVerify.Name = "AttVerify"
        Me.AttVerify.ReadOnly = True
        Me.AttVerify.Width = 120
        '
        'AttIO
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.AttIO.DefaultCellStyle = DataGridViewCellStyle6
        Me.AttIO.HeaderText = "การลง"
        Me.AttIO.Name = "AttIO"
        Me.AttIO.ReadOnly = True
        Me.AttIO.Width = 120
        '
        'IO_Device
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IO_Device.DefaultCellStyle = DataGridViewCellStyle1
        Me.IO_Device.HeaderText = "เครื่อง"
        Me.IO_Device.Name = "IO_Device"
        Me.IO_Device.ReadOnly = True
        Me.IO_Device.Width = 150
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CaptionLoadAtt, Me.PgLoadAtt, Me.CaptionPercent})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 466)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(656, 28)
        Me.StatusStrip1.TabIndex = 26
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'CaptionLoadAtt
        '
        Me.CaptionLoadAtt.Image = My.Resources.Resources.DownloadAtt32
        Me.CaptionLoadAtt.Name = "CaptionLoadAtt"
        Me.CaptionLoadAtt.Size = New System.Drawing.Size(131, 23)
        Me.CaptionLoadAtt.Text = "กำลังโหลดข้อมูล( 1/2 )"
        '
        'PgLoadAtt
        '
        Me.PgLoadAtt.Name = "PgLoadAtt"
        Me.PgLoadAtt.Size = New System.Drawing.Size(450, 22)
        '
        'CaptionPercent
        '
        Me.CaptionPercent.Name = "CaptionPercent"
        Me.CaptionPercent.Size = New System.Drawing.Size(36, 23)
        Me.CaptionPercent.Text = "100%"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.btnLoadText)
        Me.Panel1.Controls.Add(Me.cbmType)
        Me.Panel1.Controls.Add(Me.txtFilePath)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(656, 64)
        Me.Panel1.TabIndex = 28
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(356, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "เครื่อง"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "ไฟล์"
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(320, 21)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 20)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = ">>"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnLoadText
        '
        Me.btnLoadText.Image = My.Resources.Resources.DownloadAtt32
        Me.btnLoadText.Location = New System.Drawing.Point(527, 10)
        Me.btnLoadText.Name = "btnLoadText"
        Me.btnLoadText.Size = New System.Drawing.Size(118, 43)
        Me.btnLoadText.TabIndex = 3
        Me.btnLoadText.Text = "บันทึกเวลา"
        Me.btnLoadText.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnLoadText.UseVisualStyleBackColor = True
        '
        'cbmType
        '
        Me.cbmType.FormattingEnabled = True
        Me.cbmType.Location = New System.Drawing.Point(400, 20)
        Me.cbmType.Name = "cbmType"
        Me.cbmType.Size = New System.Drawing.Size(121, 21)
        Me.cbmType.TabIndex = 2
        '
        'txtFilePath
        '
        Me.txtFilePath.Location = New System.Drawing.Point(41, 21)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(282, 20)
        Me.txtFilePath.TabIndex = 1
        '
        'OFD1
        '
        Me.OFD1.FileName = "OpenFile"
        '
        'FormImportAttText
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(656, 494)
        Me.Controls.Add(Me.dgvAttLog)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormImportAttText"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "นำเข้าข้อมูลเวลา"
        CType(Me.dgvAttLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvAttLog As System.Windows.Forms.DataGridView
    Friend WithEvents AttEmpSn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttLog As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttVerify As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IO_Device As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CaptionLoadAtt As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PgLoadAtt As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents CaptionPercent As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnLoadText As System.Windows.Forms.Button
    Friend WithEvents cbmType As System.Windows.Forms.ComboBox
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OFD1 As System.Windows.Forms.OpenFileDialog
End Class
