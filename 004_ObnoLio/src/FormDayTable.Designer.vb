<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDayTable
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
        Me.TSB_Save = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Delete = New System.Windows.Forms.ToolStripButton()
        Me.TSB_Select = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsbl_txt = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbl_prefix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgvDay = New System.Windows.Forms.DataGridView()
        Me.Day_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Day_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtDayName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CLB_TimeTable = New System.Windows.Forms.CheckedListBox()
        Me.LblColor = New System.Windows.Forms.Label()
        Me.BtnForeColor = New System.Windows.Forms.Button()
        Me.BtnBackColor = New System.Windows.Forms.Button()
        Me.ChkAuto = New System.Windows.Forms.CheckBox()
        Me.LB_Auto = New System.Windows.Forms.ListBox()
        Me.BtnAutoAdd = New System.Windows.Forms.Button()
        Me.BtnAutoDel = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NudMinute = New System.Windows.Forms.NumericUpDown()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.TSBar.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dgvDay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.NudMinute, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TSBar
        '
        Me.TSBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSB_Add, Me.TSB_Save, Me.TSB_Delete, Me.TSB_Select})
        Me.TSBar.Location = New System.Drawing.Point(0, 0)
        Me.TSBar.Name = "TSBar"
        Me.TSBar.Size = New System.Drawing.Size(584, 25)
        Me.TSBar.TabIndex = 0
        '
        'TSB_Add
        '
        Me.TSB_Add.Name = "TSB_Add"
        Me.TSB_Add.Text = "Add"
        '
        'TSB_Save
        '
        Me.TSB_Save.Name = "TSB_Save"
        Me.TSB_Save.Text = "Save"
        '
        'TSB_Delete
        '
        Me.TSB_Delete.Name = "TSB_Delete"
        Me.TSB_Delete.Text = "Delete"
        '
        'TSB_Select
        '
        Me.TSB_Select.Name = "TSB_Select"
        Me.TSB_Select.Text = "Select"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbl_txt, Me.tsbl_prefix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 420)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(584, 22)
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
        'dgvDay
        '
        Me.dgvDay.AllowUserToAddRows = False
        Me.dgvDay.AllowUserToDeleteRows = False
        Me.dgvDay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Day_ID, Me.Day_Name})
        Me.dgvDay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDay.MultiSelect = False
        Me.dgvDay.Name = "dgvDay"
        Me.dgvDay.ReadOnly = True
        Me.dgvDay.RowHeadersVisible = False
        Me.dgvDay.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDay.TabIndex = 2
        '
        'Day_ID
        '
        Me.Day_ID.HeaderText = "Id"
        Me.Day_ID.Name = "Day_ID"
        Me.Day_ID.Width = 50
        '
        'Day_Name
        '
        Me.Day_Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Day_Name.HeaderText = "Name"
        Me.Day_Name.Name = "Day_Name"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TxtDayName)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.CLB_TimeTable)
        Me.Panel1.Controls.Add(Me.LblColor)
        Me.Panel1.Controls.Add(Me.BtnForeColor)
        Me.Panel1.Controls.Add(Me.BtnBackColor)
        Me.Panel1.Controls.Add(Me.ChkAuto)
        Me.Panel1.Controls.Add(Me.LB_Auto)
        Me.Panel1.Controls.Add(Me.BtnAutoAdd)
        Me.Panel1.Controls.Add(Me.BtnAutoDel)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.NudMinute)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(264, 395)
        Me.Panel1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.Text = "Name"
        '
        'TxtDayName
        '
        Me.TxtDayName.Location = New System.Drawing.Point(92, 7)
        Me.TxtDayName.Name = "TxtDayName"
        Me.TxtDayName.Size = New System.Drawing.Size(160, 20)
        Me.TxtDayName.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(240, 13)
        Me.Label2.Text = "Time table"
        '
        'CLB_TimeTable
        '
        Me.CLB_TimeTable.CheckOnClick = True
        Me.CLB_TimeTable.Location = New System.Drawing.Point(12, 56)
        Me.CLB_TimeTable.Name = "CLB_TimeTable"
        Me.CLB_TimeTable.Size = New System.Drawing.Size(240, 124)
        Me.CLB_TimeTable.TabIndex = 1
        '
        'LblColor
        '
        Me.LblColor.BackColor = System.Drawing.Color.White
        Me.LblColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblColor.ForeColor = System.Drawing.Color.Black
        Me.LblColor.Location = New System.Drawing.Point(12, 188)
        Me.LblColor.Name = "LblColor"
        Me.LblColor.Size = New System.Drawing.Size(96, 23)
        Me.LblColor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnForeColor
        '
        Me.BtnForeColor.Location = New System.Drawing.Point(112, 188)
        Me.BtnForeColor.Name = "BtnForeColor"
        Me.BtnForeColor.Size = New System.Drawing.Size(70, 23)
        Me.BtnForeColor.TabIndex = 2
        Me.BtnForeColor.Text = "Fore color"
        '
        'BtnBackColor
        '
        Me.BtnBackColor.Location = New System.Drawing.Point(184, 188)
        Me.BtnBackColor.Name = "BtnBackColor"
        Me.BtnBackColor.Size = New System.Drawing.Size(70, 23)
        Me.BtnBackColor.TabIndex = 3
        Me.BtnBackColor.Text = "Back color"
        '
        'ChkAuto
        '
        Me.ChkAuto.Location = New System.Drawing.Point(12, 220)
        Me.ChkAuto.Name = "ChkAuto"
        Me.ChkAuto.Size = New System.Drawing.Size(240, 18)
        Me.ChkAuto.TabIndex = 4
        Me.ChkAuto.Text = "Auto shift"
        '
        'LB_Auto
        '
        Me.LB_Auto.Location = New System.Drawing.Point(12, 244)
        Me.LB_Auto.Name = "LB_Auto"
        Me.LB_Auto.Size = New System.Drawing.Size(240, 82)
        Me.LB_Auto.TabIndex = 5
        '
        'BtnAutoAdd
        '
        Me.BtnAutoAdd.Location = New System.Drawing.Point(12, 330)
        Me.BtnAutoAdd.Name = "BtnAutoAdd"
        Me.BtnAutoAdd.Size = New System.Drawing.Size(75, 23)
        Me.BtnAutoAdd.TabIndex = 6
        Me.BtnAutoAdd.Text = "Add"
        '
        'BtnAutoDel
        '
        Me.BtnAutoDel.Location = New System.Drawing.Point(93, 330)
        Me.BtnAutoDel.Name = "BtnAutoDel"
        Me.BtnAutoDel.Size = New System.Drawing.Size(75, 23)
        Me.BtnAutoDel.TabIndex = 7
        Me.BtnAutoDel.Text = "Delete"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 364)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.Text = "Minute"
        '
        'NudMinute
        '
        Me.NudMinute.Location = New System.Drawing.Point(92, 362)
        Me.NudMinute.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.NudMinute.Name = "NudMinute"
        Me.NudMinute.Size = New System.Drawing.Size(76, 20)
        Me.NudMinute.TabIndex = 8
        '
        'FormDayTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 442)
        Me.Controls.Add(Me.dgvDay)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TSBar)
        Me.Name = "FormDayTable"
        Me.Text = "Day table"
        Me.TSBar.ResumeLayout(False)
        Me.TSBar.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dgvDay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NudMinute, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TSBar As System.Windows.Forms.ToolStrip
    Friend WithEvents TSB_Add As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSB_Save As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSB_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSB_Select As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsbl_txt As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbl_prefix As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgvDay As System.Windows.Forms.DataGridView
    Friend WithEvents Day_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Day_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtDayName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CLB_TimeTable As System.Windows.Forms.CheckedListBox
    Friend WithEvents LblColor As System.Windows.Forms.Label
    Friend WithEvents BtnForeColor As System.Windows.Forms.Button
    Friend WithEvents BtnBackColor As System.Windows.Forms.Button
    Friend WithEvents ChkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents LB_Auto As System.Windows.Forms.ListBox
    Friend WithEvents BtnAutoAdd As System.Windows.Forms.Button
    Friend WithEvents BtnAutoDel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NudMinute As System.Windows.Forms.NumericUpDown
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
End Class
