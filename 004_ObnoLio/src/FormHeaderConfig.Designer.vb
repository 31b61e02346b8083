<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHeaderConfig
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.DataGridView_Header = New System.Windows.Forms.DataGridView
        Me.Hid = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HWidth = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HFormat = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HAlign = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.HUnit = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView_Header, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.DataGridView_Header)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(734, 415)
        Me.Panel1.TabIndex = 0
        '
        'DataGridView_Header
        '
        Me.DataGridView_Header.AllowUserToAddRows = False
        Me.DataGridView_Header.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Header.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView_Header.ColumnHeadersHeight = 30
        Me.DataGridView_Header.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.[DisableResizing]
        Me.DataGridView_Header.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Hid, Me.HName, Me.HWidth, Me.HFormat, Me.HAlign, Me.HUnit})
        Me.DataGridView_Header.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_Header.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView_Header.Name = "DataGridView_Header"
        Me.DataGridView_Header.RowHeadersWidth = 10
        Me.DataGridView_Header.Size = New System.Drawing.Size(732, 413)
        Me.DataGridView_Header.TabIndex = 0
        '
        'Hid
        '
        Me.Hid.HeaderText = "id"
        Me.Hid.Name = "Hid"
        Me.Hid.Visible = False
        '
        'HName
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.HName.DefaultCellStyle = DataGridViewCellStyle8
        Me.HName.HeaderText = "ชื่อหัวข้อ"
        Me.HName.Name = "HName"
        Me.HName.ReadOnly = True
        Me.HName.Width = 250
        '
        'HWidth
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.HWidth.DefaultCellStyle = DataGridViewCellStyle9
        Me.HWidth.HeaderText = "ความกว้าง"
        Me.HWidth.Name = "HWidth"
        '
        'HFormat
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.HFormat.DefaultCellStyle = DataGridViewCellStyle10
        Me.HFormat.HeaderText = "รูปแบบ"
        Me.HFormat.Name = "HFormat"
        Me.HFormat.Width = 150
        '
        'HAlign
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.HAlign.DefaultCellStyle = DataGridViewCellStyle11
        Me.HAlign.HeaderText = "จัดตำแหน่ง"
        Me.HAlign.Items.AddRange(New Object() {"ชิดซ้าย", "กึ่งกลาง", "ชิดขวา"})
        Me.HAlign.Name = "HAlign"
        Me.HAlign.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HAlign.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'HUnit
        '
        Me.HUnit.HeaderText = "Unit"
        Me.HUnit.Name = "HUnit"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ButtonSave)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 415)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(734, 51)
        Me.Panel2.TabIndex = 1
        '
        'ButtonSave
        '
        Me.ButtonSave.BackColor = System.Drawing.Color.RoyalBlue
        Me.ButtonSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ButtonSave.ForeColor = System.Drawing.Color.White
        Me.ButtonSave.Image = Global.ObnoLio.My.Resources.Resources.SaveData32
        Me.ButtonSave.Location = New System.Drawing.Point(324, 6)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(87, 40)
        Me.ButtonSave.TabIndex = 0
        Me.ButtonSave.Text = "บันทึก"
        Me.ButtonSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ButtonSave.UseVisualStyleBackColor = False
        '
        'FormHeaderConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 466)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormHeaderConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ตั้งค่าข้อความ"
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGridView_Header, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView_Header As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents Hid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HWidth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HFormat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HAlign As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents HUnit As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
