<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEmployeeLeaveLimit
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
        Me.TSL_Year = New System.Windows.Forms.ToolStripLabel()
        Me.TSC_Year = New System.Windows.Forms.ToolStripComboBox()
        Me.TSB_Save = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsbl_txt = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbl_prefix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgvLimit = New System.Windows.Forms.DataGridView()
        Me.Emp_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_SN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TSBar.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dgvLimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TSBar
        '
        Me.TSBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSL_Year, Me.TSC_Year, Me.TSB_Save})
        Me.TSBar.Location = New System.Drawing.Point(0, 0)
        Me.TSBar.Name = "TSBar"
        Me.TSBar.Size = New System.Drawing.Size(784, 25)
        Me.TSBar.TabIndex = 0
        '
        'TSL_Year
        '
        Me.TSL_Year.Name = "TSL_Year"
        Me.TSL_Year.Text = "Year"
        '
        'TSC_Year
        '
        Me.TSC_Year.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TSC_Year.Name = "TSC_Year"
        Me.TSC_Year.Size = New System.Drawing.Size(75, 25)
        '
        'TSB_Save
        '
        Me.TSB_Save.Name = "TSB_Save"
        Me.TSB_Save.Text = "Save"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbl_txt, Me.tsbl_prefix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 440)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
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
        'dgvLimit
        '
        Me.dgvLimit.AllowUserToAddRows = False
        Me.dgvLimit.AllowUserToDeleteRows = False
        Me.dgvLimit.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Emp_ID, Me.Emp_SN, Me.Emp_Name})
        Me.dgvLimit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLimit.Name = "dgvLimit"
        Me.dgvLimit.RowHeadersVisible = False
        Me.dgvLimit.TabIndex = 2
        '
        'Emp_ID
        '
        Me.Emp_ID.HeaderText = "Id"
        Me.Emp_ID.Name = "Emp_ID"
        Me.Emp_ID.Visible = False
        '
        'Emp_SN
        '
        Me.Emp_SN.Frozen = True
        Me.Emp_SN.HeaderText = "User SN"
        Me.Emp_SN.Name = "Emp_SN"
        Me.Emp_SN.ReadOnly = True
        Me.Emp_SN.Width = 70
        '
        'Emp_Name
        '
        Me.Emp_Name.Frozen = True
        Me.Emp_Name.HeaderText = "Name"
        Me.Emp_Name.Name = "Emp_Name"
        Me.Emp_Name.ReadOnly = True
        Me.Emp_Name.Width = 150
        '
        'FormEmployeeLeaveLimit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 462)
        Me.Controls.Add(Me.dgvLimit)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TSBar)
        Me.Name = "FormEmployeeLeaveLimit"
        Me.Text = "Leave limit"
        Me.TSBar.ResumeLayout(False)
        Me.TSBar.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dgvLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TSBar As System.Windows.Forms.ToolStrip
    Friend WithEvents TSL_Year As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TSC_Year As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TSB_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsbl_txt As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbl_prefix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvLimit As System.Windows.Forms.DataGridView
    Friend WithEvents Emp_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_SN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_Name As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
