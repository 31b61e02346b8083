<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormATTLogView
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.label1 = New System.Windows.Forms.Label()
        Me.DTP_FindStart = New System.Windows.Forms.DateTimePicker()
        Me.label2 = New System.Windows.Forms.Label()
        Me.DTP_FindStop = New System.Windows.Forms.DateTimePicker()
        Me.Button_Find = New System.Windows.Forms.Button()
        Me.Button_Filter = New System.Windows.Forms.Button()
        Me.Button_Import = New System.Windows.Forms.Button()
        Me.Button_Export = New System.Windows.Forms.Button()
        Me.dgvIO = New System.Windows.Forms.DataGridView()
        Me.IO_SN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IO_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IO_Log = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IO_Verify = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IO_Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IO_Device = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IO_Admin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IO_AdminEvent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lbltext = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblprefix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvIO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.label1)
        Me.Panel1.Controls.Add(Me.DTP_FindStart)
        Me.Panel1.Controls.Add(Me.label2)
        Me.Panel1.Controls.Add(Me.DTP_FindStop)
        Me.Panel1.Controls.Add(Me.Button_Find)
        Me.Panel1.Controls.Add(Me.Button_Filter)
        Me.Panel1.Controls.Add(Me.Button_Import)
        Me.Panel1.Controls.Add(Me.Button_Export)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(884, 40)
        Me.Panel1.TabIndex = 0
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(8, 13)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(55, 13)
        Me.label1.TabIndex = 0
        Me.label1.Text = "From date"
        '
        'DTP_FindStart
        '
        Me.DTP_FindStart.CustomFormat = "dd/MM/yyyy"
        Me.DTP_FindStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_FindStart.Location = New System.Drawing.Point(70, 9)
        Me.DTP_FindStart.Name = "DTP_FindStart"
        Me.DTP_FindStart.Size = New System.Drawing.Size(100, 20)
        Me.DTP_FindStart.TabIndex = 1
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(180, 13)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(45, 13)
        Me.label2.TabIndex = 2
        Me.label2.Text = "To date"
        '
        'DTP_FindStop
        '
        Me.DTP_FindStop.CustomFormat = "dd/MM/yyyy"
        Me.DTP_FindStop.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_FindStop.Location = New System.Drawing.Point(232, 9)
        Me.DTP_FindStop.Name = "DTP_FindStop"
        Me.DTP_FindStop.Size = New System.Drawing.Size(100, 20)
        Me.DTP_FindStop.TabIndex = 3
        '
        'Button_Find
        '
        Me.Button_Find.Location = New System.Drawing.Point(345, 7)
        Me.Button_Find.Name = "Button_Find"
        Me.Button_Find.Size = New System.Drawing.Size(90, 25)
        Me.Button_Find.TabIndex = 4
        Me.Button_Find.Text = "Search"
        '
        'Button_Filter
        '
        Me.Button_Filter.Location = New System.Drawing.Point(445, 7)
        Me.Button_Filter.Name = "Button_Filter"
        Me.Button_Filter.Size = New System.Drawing.Size(90, 25)
        Me.Button_Filter.TabIndex = 5
        Me.Button_Filter.Text = "Filter"
        '
        'Button_Import
        '
        Me.Button_Import.Location = New System.Drawing.Point(545, 7)
        Me.Button_Import.Name = "Button_Import"
        Me.Button_Import.Size = New System.Drawing.Size(90, 25)
        Me.Button_Import.TabIndex = 6
        Me.Button_Import.Text = "Import"
        '
        'Button_Export
        '
        Me.Button_Export.Location = New System.Drawing.Point(645, 7)
        Me.Button_Export.Name = "Button_Export"
        Me.Button_Export.Size = New System.Drawing.Size(90, 25)
        Me.Button_Export.TabIndex = 7
        Me.Button_Export.Text = "Export"
        '
        'dgvIO
        '
        Me.dgvIO.AllowUserToAddRows = False
        Me.dgvIO.AllowUserToDeleteRows = False
        Me.dgvIO.AutoGenerateColumns = False
        Me.dgvIO.BackgroundColor = System.Drawing.Color.White
        Me.dgvIO.ColumnHeadersHeight = 25
        Me.dgvIO.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IO_SN, Me.IO_Name, Me.IO_Log, Me.IO_Verify, Me.IO_Type, Me.IO_Device, Me.IO_Admin, Me.IO_AdminEvent})
        Me.dgvIO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvIO.Location = New System.Drawing.Point(0, 40)
        Me.dgvIO.Name = "dgvIO"
        Me.dgvIO.ReadOnly = True
        Me.dgvIO.RowHeadersWidth = 5
        Me.dgvIO.Size = New System.Drawing.Size(884, 449)
        Me.dgvIO.TabIndex = 1
        '
        'IO_SN
        '
        Me.IO_SN.DataPropertyName = "IO_SN"
        Me.IO_SN.HeaderText = "User SN"
        Me.IO_SN.Name = "IO_SN"
        '
        'IO_Name
        '
        Me.IO_Name.DataPropertyName = "IO_Name"
        Me.IO_Name.HeaderText = "Username"
        Me.IO_Name.Name = "IO_Name"
        Me.IO_Name.Width = 180
        '
        'IO_Log
        '
        Me.IO_Log.DataPropertyName = "IO_Log"
        DataGridViewCellStyle1.Format = "dd/MM/yyyy HH:mm:ss"
        Me.IO_Log.DefaultCellStyle = DataGridViewCellStyle1
        Me.IO_Log.HeaderText = "Date and time"
        Me.IO_Log.Name = "IO_Log"
        Me.IO_Log.Width = 140
        '
        'IO_Verify
        '
        Me.IO_Verify.DataPropertyName = "IO_Verify"
        Me.IO_Verify.HeaderText = "Verify"
        Me.IO_Verify.Name = "IO_Verify"
        '
        'IO_Type
        '
        Me.IO_Type.DataPropertyName = "IO_Type"
        Me.IO_Type.HeaderText = "Type"
        Me.IO_Type.Name = "IO_Type"
        '
        'IO_Device
        '
        Me.IO_Device.DataPropertyName = "IO_Device"
        Me.IO_Device.HeaderText = "Device name"
        Me.IO_Device.Name = "IO_Device"
        '
        'IO_Admin
        '
        Me.IO_Admin.DataPropertyName = "IO_Admin"
        Me.IO_Admin.HeaderText = "Administrator"
        Me.IO_Admin.Name = "IO_Admin"
        '
        'IO_AdminEvent
        '
        Me.IO_AdminEvent.DataPropertyName = "IO_AdminEvent"
        Me.IO_AdminEvent.HeaderText = "Event"
        Me.IO_AdminEvent.Name = "IO_AdminEvent"
        Me.IO_AdminEvent.Width = 120
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbltext, Me.lblprefix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 489)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(884, 22)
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
        'FormATTLogView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 511)
        Me.Controls.Add(Me.dgvIO)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "FormATTLogView"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Time log"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvIO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents DTP_FindStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents DTP_FindStop As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button_Find As System.Windows.Forms.Button
    Friend WithEvents Button_Filter As System.Windows.Forms.Button
    Friend WithEvents Button_Import As System.Windows.Forms.Button
    Friend WithEvents Button_Export As System.Windows.Forms.Button
    Friend WithEvents dgvIO As System.Windows.Forms.DataGridView
    Friend WithEvents IO_SN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IO_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IO_Log As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IO_Verify As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IO_Type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IO_Device As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IO_Admin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IO_AdminEvent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lbltext As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblprefix As System.Windows.Forms.ToolStripStatusLabel

End Class
