<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMonthSchedule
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DTP_Month = New System.Windows.Forms.DateTimePicker()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.dgvMonth = New System.Windows.Forms.DataGridView()
        Me.Emp_SN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Emp_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.DTP_Month)
        Me.Panel1.Controls.Add(Me.BtnFind)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(884, 34)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.Text = "Monthly"
        '
        'DTP_Month
        '
        Me.DTP_Month.CustomFormat = "MM/yyyy"
        Me.DTP_Month.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTP_Month.Location = New System.Drawing.Point(78, 7)
        Me.DTP_Month.Name = "DTP_Month"
        Me.DTP_Month.ShowUpDown = True
        Me.DTP_Month.Size = New System.Drawing.Size(90, 20)
        Me.DTP_Month.TabIndex = 0
        '
        'BtnFind
        '
        Me.BtnFind.Location = New System.Drawing.Point(176, 6)
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Size = New System.Drawing.Size(75, 23)
        Me.BtnFind.TabIndex = 1
        Me.BtnFind.Text = "Search"
        '
        'dgvMonth
        '
        Me.dgvMonth.AllowUserToAddRows = False
        Me.dgvMonth.AllowUserToDeleteRows = False
        Me.dgvMonth.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Emp_SN, Me.Emp_Name})
        Me.dgvMonth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMonth.Name = "dgvMonth"
        Me.dgvMonth.ReadOnly = True
        Me.dgvMonth.RowHeadersVisible = False
        Me.dgvMonth.TabIndex = 1
        '
        'Emp_SN
        '
        Me.Emp_SN.Frozen = True
        Me.Emp_SN.HeaderText = "User SN"
        Me.Emp_SN.Name = "Emp_SN"
        Me.Emp_SN.Width = 70
        '
        'Emp_Name
        '
        Me.Emp_Name.Frozen = True
        Me.Emp_Name.HeaderText = "Name"
        Me.Emp_Name.Name = "Emp_Name"
        Me.Emp_Name.Width = 150
        '
        'FormMonthSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 462)
        Me.Controls.Add(Me.dgvMonth)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FormMonthSchedule"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Work schedule"
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvMonth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTP_Month As System.Windows.Forms.DateTimePicker
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents dgvMonth As System.Windows.Forms.DataGridView
    Friend WithEvents Emp_SN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Emp_Name As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
