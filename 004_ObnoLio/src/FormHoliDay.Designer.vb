<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHoliDay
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
        Me.TSBar = New System.Windows.Forms.ToolStrip()
        Me.TSB_Add = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Edit = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Delete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSB_Year = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsbl_txt = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbl_prefix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgvHoliday = New System.Windows.Forms.DataGridView()
        Me.Holiday_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Holiday_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Holiday_Date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Holiday_Time = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TSBar.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dgvHoliday, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TSBar
        '
        Me.TSBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Add, Me.TSB_Edit, Me.TSB_Delete, Me.ToolStripSeparator1, Me.TSB_Year})
        Me.TSBar.Location = New System.Drawing.Point(0, 0)
        Me.TSBar.Name = "TSBar"
        Me.TSBar.Size = New System.Drawing.Size(534, 25)
        Me.TSBar.TabIndex = 0
        '
        'TSB_Add
        '
        Me.TSB_Add.Name = "TSB_Add"
        Me.TSB_Add.Text = "Add"
        '
        'TSB_Edit
        '
        Me.TSB_Edit.Name = "TSB_Edit"
        Me.TSB_Edit.Text = "Edit"
        '
        'TSB_Delete
        '
        Me.TSB_Delete.Name = "TSB_Delete"
        Me.TSB_Delete.Text = "Delete"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'TSB_Year
        '
        Me.TSB_Year.Name = "TSB_Year"
        Me.TSB_Year.Text = "Year"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbl_txt, Me.tsbl_prefix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 380)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(534, 22)
        Me.StatusStrip1.TabIndex = 1
        '
        'tsbl_txt
        '
        Me.tsbl_txt.Name = "tsbl_txt"
        Me.tsbl_txt.Text = "Status :"
        '
        'tsbl_prefix
        '
        Me.tsbl_prefix.Name = "tsbl_prefix"
        Me.tsbl_prefix.Text = "Ready"
        '
        'dgvHoliday
        '
        Me.dgvHoliday.AllowUserToAddRows = False
        Me.dgvHoliday.AllowUserToDeleteRows = False
        Me.dgvHoliday.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Holiday_ID, Me.Holiday_Name, Me.Holiday_Date, Me.Holiday_Time})
        Me.dgvHoliday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHoliday.MultiSelect = False
        Me.dgvHoliday.Name = "dgvHoliday"
        Me.dgvHoliday.ReadOnly = True
        Me.dgvHoliday.RowHeadersVisible = False
        Me.dgvHoliday.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHoliday.TabIndex = 2
        '
        'Holiday_ID
        '
        Me.Holiday_ID.HeaderText = "Id"
        Me.Holiday_ID.Name = "Holiday_ID"
        Me.Holiday_ID.Width = 50
        '
        'Holiday_Name
        '
        Me.Holiday_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Holiday_Name.HeaderText = "Holiday name"
        Me.Holiday_Name.Name = "Holiday_Name"
        '
        'Holiday_Date
        '
        Me.Holiday_Date.HeaderText = "Date"
        Me.Holiday_Date.Name = "Holiday_Date"
        '
        'Holiday_Time
        '
        Me.Holiday_Time.HeaderText = "Time"
        Me.Holiday_Time.Name = "Holiday_Time"
        '
        'FormHoliDay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 402)
        Me.Controls.Add(Me.dgvHoliday)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TSBar)
        Me.Name = "FormHoliDay"
        Me.Text = "Holiday"
        Me.TSBar.ResumeLayout(False)
        Me.TSBar.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dgvHoliday, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TSBar As System.Windows.Forms.ToolStrip
    Friend WithEvents TSB_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSB_Edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSB_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSB_Year As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsbl_txt As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbl_prefix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvHoliday As System.Windows.Forms.DataGridView
    Friend WithEvents Holiday_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Holiday_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Holiday_Date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Holiday_Time As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
