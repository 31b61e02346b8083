<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGetGroupTz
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
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormGetGroupTz))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.dgv_Gtimezone = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Gtz_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gtz_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gtz_1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gtz_2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gtz_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgv_Gtimezone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 161)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(689, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'dgv_Gtimezone
        '
        Me.dgv_Gtimezone.AllowUserToAddRows = False
        Me.dgv_Gtimezone.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_Gtimezone.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgv_Gtimezone.ColumnHeadersHeight = 25
        Me.dgv_Gtimezone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv_Gtimezone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Gtz_id, Me.Gtz_Name, Me.Gtz_1, Me.Gtz_2, Me.Gtz_3})
        Me.dgv_Gtimezone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Gtimezone.Location = New System.Drawing.Point(0, 0)
        Me.dgv_Gtimezone.Name = "dgv_Gtimezone"
        Me.dgv_Gtimezone.RowHeadersWidth = 5
        Me.dgv_Gtimezone.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgv_Gtimezone.Size = New System.Drawing.Size(689, 161)
        Me.dgv_Gtimezone.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgv_Gtimezone)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(689, 161)
        Me.Panel2.TabIndex = 7
        '
        'Gtz_id
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gtz_id.DefaultCellStyle = DataGridViewCellStyle11
        Me.Gtz_id.HeaderText = "รหัสกลุ่ม"
        Me.Gtz_id.Name = "Gtz_id"
        Me.Gtz_id.ReadOnly = True
        Me.Gtz_id.Width = 80
        '
        'Gtz_Name
        '
        Me.Gtz_Name.HeaderText = "ชื่อกลุ่ม"
        Me.Gtz_Name.Name = "Gtz_Name"
        Me.Gtz_Name.ReadOnly = True
        Me.Gtz_Name.Width = 150
        '
        'Gtz_1
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gtz_1.DefaultCellStyle = DataGridViewCellStyle12
        Me.Gtz_1.HeaderText = "เขตเวลา1"
        Me.Gtz_1.Name = "Gtz_1"
        Me.Gtz_1.ReadOnly = True
        Me.Gtz_1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gtz_1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Gtz_1.Width = 150
        '
        'Gtz_2
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gtz_2.DefaultCellStyle = DataGridViewCellStyle13
        Me.Gtz_2.HeaderText = "เขตเวลา2"
        Me.Gtz_2.Name = "Gtz_2"
        Me.Gtz_2.ReadOnly = True
        Me.Gtz_2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gtz_2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Gtz_2.Width = 150
        '
        'Gtz_3
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gtz_3.DefaultCellStyle = DataGridViewCellStyle14
        Me.Gtz_3.HeaderText = "เขตเวลา3"
        Me.Gtz_3.Name = "Gtz_3"
        Me.Gtz_3.ReadOnly = True
        Me.Gtz_3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gtz_3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Gtz_3.Width = 150
        '
        'FormGetGroupTz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 183)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormGetGroupTz"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "แสดงข้อมูลกลุ่มเวลาในตัวเครื่อง"
        CType(Me.dgv_Gtimezone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents dgv_Gtimezone As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Gtz_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gtz_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gtz_1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gtz_2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gtz_3 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
