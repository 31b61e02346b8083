<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetTimeZone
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
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSetTimeZone))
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.TSB_Add = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_Edit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TSB_Del = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lbltext = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblprefix = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.dgv_TZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv_TZ
        '
        Me.dgv_TZ.AllowUserToAddRows = False
        Me.dgv_TZ.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_TZ.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgv_TZ.ColumnHeadersHeight = 30
        Me.dgv_TZ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TZ_ID, Me.TZ_Name, Me.TZ_Monday, Me.TZ_Tuesday, Me.TZ_Wendesday, Me.TZ_Thursday, Me.TZ_Friday, Me.TZ_Saturday, Me.TZ_Sunday})
        Me.dgv_TZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_TZ.Location = New System.Drawing.Point(0, 0)
        Me.dgv_TZ.Name = "dgv_TZ"
        Me.dgv_TZ.RowHeadersWidth = 5
        Me.dgv_TZ.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_TZ.Size = New System.Drawing.Size(756, 459)
        Me.dgv_TZ.TabIndex = 0
        '
        'TZ_ID
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_ID.DefaultCellStyle = DataGridViewCellStyle32
        Me.TZ_ID.HeaderText = "รหัส"
        Me.TZ_ID.Name = "TZ_ID"
        Me.TZ_ID.Width = 50
        '
        'TZ_Name
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_Name.DefaultCellStyle = DataGridViewCellStyle21
        Me.TZ_Name.HeaderText = "ชื่อเวลา"
        Me.TZ_Name.Name = "TZ_Name"
        Me.TZ_Name.Width = 120
        '
        'TZ_Monday
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_Monday.DefaultCellStyle = DataGridViewCellStyle22
        Me.TZ_Monday.HeaderText = "วันจันทร์"
        Me.TZ_Monday.Name = "TZ_Monday"
        Me.TZ_Monday.Width = 80
        '
        'TZ_Tuesday
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_Tuesday.DefaultCellStyle = DataGridViewCellStyle23
        Me.TZ_Tuesday.HeaderText = "วันอังคาร"
        Me.TZ_Tuesday.Name = "TZ_Tuesday"
        Me.TZ_Tuesday.Width = 80
        '
        'TZ_Wendesday
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_Wendesday.DefaultCellStyle = DataGridViewCellStyle24
        Me.TZ_Wendesday.HeaderText = "วันพุธ"
        Me.TZ_Wendesday.Name = "TZ_Wendesday"
        Me.TZ_Wendesday.Width = 80
        '
        'TZ_Thursday
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_Thursday.DefaultCellStyle = DataGridViewCellStyle25
        Me.TZ_Thursday.HeaderText = "วันพฤหัสบดี"
        Me.TZ_Thursday.Name = "TZ_Thursday"
        Me.TZ_Thursday.Width = 80
        '
        'TZ_Friday
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_Friday.DefaultCellStyle = DataGridViewCellStyle16
        Me.TZ_Friday.HeaderText = "วันศุกร์"
        Me.TZ_Friday.Name = "TZ_Friday"
        Me.TZ_Friday.Width = 80
        '
        'TZ_Saturday
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_Saturday.DefaultCellStyle = DataGridViewCellStyle17
        Me.TZ_Saturday.HeaderText = "วันเสาร์"
        Me.TZ_Saturday.Name = "TZ_Saturday"
        Me.TZ_Saturday.Width = 80
        '
        'TZ_Sunday
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TZ_Sunday.DefaultCellStyle = DataGridViewCellStyle20
        Me.TZ_Sunday.HeaderText = "วันอาทิตย์"
        Me.TZ_Sunday.Name = "TZ_Sunday"
        Me.TZ_Sunday.Width = 80
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgv_TZ)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(756, 459)
        Me.Panel1.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Add, Me.ToolStripSeparator1, Me.TSB_Edit, Me.ToolStripSeparator2, Me.TSB_Del, Me.ToolStripSeparator3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(756, 39)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'TSB_Add
        '
        Me.TSB_Add.Image = My.Resources.Resources.AddNew32
        Me.TSB_Add.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSB_Add.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Add.Name = "TSB_Add"
        Me.TSB_Add.Size = New System.Drawing.Size(95, 36)
        Me.TSB_Add.Text = "เพิ่มข้อมูล  "
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'TSB_Edit
        '
        Me.TSB_Edit.Image = My.Resources.Resources.Edit
        Me.TSB_Edit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSB_Edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Edit.Name = "TSB_Edit"
        Me.TSB_Edit.Size = New System.Drawing.Size(104, 36)
        Me.TSB_Edit.Text = "แก้ไขข้อมูล  "
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'TSB_Del
        '
        Me.TSB_Del.Image = My.Resources.Resources.Delete32
        Me.TSB_Del.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSB_Del.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSB_Del.Name = "TSB_Del"
        Me.TSB_Del.Size = New System.Drawing.Size(91, 36)
        Me.TSB_Del.Text = "ลบข้อมูล  "
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbltext, Me.lblprefix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 498)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(756, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lbltext
        '
        Me.lbltext.Name = "lbltext"
        Me.lbltext.Size = New System.Drawing.Size(44, 17)
        Me.lbltext.Text = "สถานะ :"
        '
        'lblprefix
        '
        Me.lblprefix.Name = "lblprefix"
        Me.lblprefix.Size = New System.Drawing.Size(62, 17)
        Me.lblprefix.Text = "พร้อมใช้งาน"
        '
        'FormSetTimeZone
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 520)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSetTimeZone"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กำหนดขอบเขตเวลา ( Time Zone )"
        CType(Me.dgv_TZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv_TZ As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSB_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Del As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbltext As System.Windows.Forms.ToolStripStatusLabel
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
