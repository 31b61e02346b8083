<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGetTimeZone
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormGetTimeZone))
        Me.dgv_TZ = New System.Windows.Forms.DataGridView
        Me.TZ_ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TZ_Name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TZ_Monday = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TZ_Tuesday = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TZ_Wendesday = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TZ_Thursday = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TZ_Friday = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TZ_Saturday = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TZ_Sunday = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lbltext = New System.Windows.Forms.ToolStripStatusLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lblprefix = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.dgv_TZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv_TZ
        '
        Me.dgv_TZ.AllowUserToAddRows = False
        Me.dgv_TZ.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_TZ.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv_TZ.ColumnHeadersHeight = 30
        Me.dgv_TZ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TZ_ID, Me.TZ_Name, Me.TZ_Monday, Me.TZ_Tuesday, Me.TZ_Wendesday, Me.TZ_Thursday, Me.TZ_Friday, Me.TZ_Saturday, Me.TZ_Sunday})
        Me.dgv_TZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_TZ.Location = New System.Drawing.Point(0, 0)
        Me.dgv_TZ.Name = "dgv_TZ"
        Me.dgv_TZ.RowHeadersWidth = 5
        Me.dgv_TZ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_TZ.Size = New System.Drawing.Size(756, 498)
        Me.dgv_TZ.TabIndex = 0
        '
        'TZ_ID
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_ID.DefaultCellStyle = DataGridViewCellStyle2
        Me.TZ_ID.HeaderText = "รหัส"
        Me.TZ_ID.Name = "TZ_ID"
        Me.TZ_ID.ReadOnly = True
        Me.TZ_ID.Width = 50
        '
        'TZ_Name
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.TZ_Name.DefaultCellStyle = DataGridViewCellStyle3
        Me.TZ_Name.HeaderText = "ชื่อเวลา"
        Me.TZ_Name.Name = "TZ_Name"
        Me.TZ_Name.ReadOnly = True
        Me.TZ_Name.Width = 120
        '
        'TZ_Monday
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_Monday.DefaultCellStyle = DataGridViewCellStyle4
        Me.TZ_Monday.HeaderText = "วันจันทร์"
        Me.TZ_Monday.Name = "TZ_Monday"
        Me.TZ_Monday.ReadOnly = True
        Me.TZ_Monday.Width = 80
        '
        'TZ_Tuesday
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_Tuesday.DefaultCellStyle = DataGridViewCellStyle5
        Me.TZ_Tuesday.HeaderText = "วันอังคาร"
        Me.TZ_Tuesday.Name = "TZ_Tuesday"
        Me.TZ_Tuesday.ReadOnly = True
        Me.TZ_Tuesday.Width = 80
        '
        'TZ_Wendesday
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_Wendesday.DefaultCellStyle = DataGridViewCellStyle6
        Me.TZ_Wendesday.HeaderText = "วันพุธ"
        Me.TZ_Wendesday.Name = "TZ_Wendesday"
        Me.TZ_Wendesday.ReadOnly = True
        Me.TZ_Wendesday.Width = 80
        '
        'TZ_Thursday
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_Thursday.DefaultCellStyle = DataGridViewCellStyle7
        Me.TZ_Thursday.HeaderText = "วันพฤหัสบดี"
        Me.TZ_Thursday.Name = "TZ_Thursday"
        Me.TZ_Thursday.ReadOnly = True
        Me.TZ_Thursday.Width = 80
        '
        'TZ_Friday
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_Friday.DefaultCellStyle = DataGridViewCellStyle8
        Me.TZ_Friday.HeaderText = "วันศุกร์"
        Me.TZ_Friday.Name = "TZ_Friday"
        Me.TZ_Friday.ReadOnly = True
        Me.TZ_Friday.Width = 80
        '
        'TZ_Saturday
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_Saturday.DefaultCellStyle = DataGridViewCellStyle9
        Me.TZ_Saturday.HeaderText = "วันเสาร์"
        Me.TZ_Saturday.Name = "TZ_Saturday"
        Me.TZ_Saturday.ReadOnly = True
        Me.TZ_Saturday.Width = 80
        '
        'TZ_Sunday
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_Sunday.DefaultCellStyle = DataGridViewCellStyle10
        Me.TZ_Sunday.HeaderText = "วันอาทิตย์"
        Me.TZ_Sunday.Name = "TZ_Sunday"
        Me.TZ_Sunday.ReadOnly = True
        Me.TZ_Sunday.Width = 80
        '
        'lbltext
        '
        Me.lbltext.Name = "lbltext"
        Me.lbltext.Size = New System.Drawing.Size(44, 17)
        Me.lbltext.Text = "สถานะ :"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgv_TZ)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(756, 498)
        Me.Panel1.TabIndex = 5
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbltext, Me.lblprefix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 498)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(756, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblprefix
        '
        Me.lblprefix.Name = "lblprefix"
        Me.lblprefix.Size = New System.Drawing.Size(62, 17)
        Me.lblprefix.Text = "พร้อมใช้งาน"
        '
        'FormGetTimeZone
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 520)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormGetTimeZone"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "แสดงข้อมูลช่วงเวลาในตัวเครื่อง"
        CType(Me.dgv_TZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv_TZ As System.Windows.Forms.DataGridView
    Friend WithEvents lbltext As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TZ_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TZ_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TZ_Monday As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TZ_Tuesday As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TZ_Wendesday As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TZ_Thursday As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TZ_Friday As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TZ_Saturday As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TZ_Sunday As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblprefix As System.Windows.Forms.ToolStripStatusLabel
End Class
