<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUnlockCombine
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormUnlockCombine))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lbltext = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dgv_Combine = New System.Windows.Forms.DataGridView()
        Me.combine_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.combine_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.combine_G1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.combine_G2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.combine_G3 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.combine_G4 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.combine_G5 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.lblprefix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.dgv_Combine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbltext, Me.lblprefix})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 311)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(838, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lbltext
        '
        Me.lbltext.Name = "lbltext"
        Me.lbltext.Size = New System.Drawing.Size(44, 17)
        Me.lbltext.Text = "สถานะ :"
        '
        'dgv_Combine
        '
        Me.dgv_Combine.AllowUserToAddRows = False
        Me.dgv_Combine.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_Combine.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgv_Combine.ColumnHeadersHeight = 25
        Me.dgv_Combine.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.combine_ID, Me.combine_Name, Me.combine_G1, Me.combine_G2, Me.combine_G3, Me.combine_G4, Me.combine_G5})
        Me.dgv_Combine.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgv_Combine.Location = New System.Drawing.Point(0, 0)
        Me.dgv_Combine.Name = "dgv_Combine"
        Me.dgv_Combine.RowHeadersWidth = 5
        Me.dgv_Combine.Size = New System.Drawing.Size(838, 249)
        Me.dgv_Combine.TabIndex = 2
        '
        'combine_ID
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.combine_ID.DefaultCellStyle = DataGridViewCellStyle8
        Me.combine_ID.HeaderText = "รหัส"
        Me.combine_ID.Name = "combine_ID"
        Me.combine_ID.ReadOnly = True
        Me.combine_ID.Width = 80
        '
        'combine_Name
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.combine_Name.DefaultCellStyle = DataGridViewCellStyle9
        Me.combine_Name.HeaderText = "ชื่อกลุ่ม"
        Me.combine_Name.Name = "combine_Name"
        Me.combine_Name.Width = 150
        '
        'combine_G1
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.combine_G1.DefaultCellStyle = DataGridViewCellStyle10
        Me.combine_G1.HeaderText = "กลุ่ม1"
        Me.combine_G1.Name = "combine_G1"
        Me.combine_G1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.combine_G1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.combine_G1.Width = 120
        '
        'combine_G2
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.combine_G2.DefaultCellStyle = DataGridViewCellStyle11
        Me.combine_G2.HeaderText = "กลุ่ม2"
        Me.combine_G2.Name = "combine_G2"
        Me.combine_G2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.combine_G2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.combine_G2.Width = 120
        '
        'combine_G3
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.combine_G3.DefaultCellStyle = DataGridViewCellStyle12
        Me.combine_G3.HeaderText = "กลุ่ม3"
        Me.combine_G3.Name = "combine_G3"
        Me.combine_G3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.combine_G3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.combine_G3.Width = 120
        '
        'combine_G4
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.combine_G4.DefaultCellStyle = DataGridViewCellStyle13
        Me.combine_G4.HeaderText = "กลุ่ม4"
        Me.combine_G4.Name = "combine_G4"
        Me.combine_G4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.combine_G4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.combine_G4.Width = 120
        '
        'combine_G5
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.combine_G5.DefaultCellStyle = DataGridViewCellStyle14
        Me.combine_G5.HeaderText = "กลุ่ม5"
        Me.combine_G5.Name = "combine_G5"
        Me.combine_G5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.combine_G5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.combine_G5.Width = 120
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button_Save)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 249)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(838, 62)
        Me.Panel1.TabIndex = 3
        '
        'Button_Save
        '
        Me.Button_Save.Image = My.Resources.Resources.SaveData32
        Me.Button_Save.Location = New System.Drawing.Point(720, 6)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(106, 48)
        Me.Button_Save.TabIndex = 4
        Me.Button_Save.Text = "บันทึกข้อมูล"
        Me.Button_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'lblprefix
        '
        Me.lblprefix.Name = "lblprefix"
        Me.lblprefix.Size = New System.Drawing.Size(62, 17)
        Me.lblprefix.Text = "พร้อมใช้งาน"
        '
        'FormUnlockCombine
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(838, 333)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.dgv_Combine)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormUnlockCombine"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "การกำหนดเพื่อรวมกลุ่มผ่าน"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.dgv_Combine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents dgv_Combine As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents combine_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents combine_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents combine_G1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents combine_G2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents combine_G3 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents combine_G4 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents combine_G5 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents lbltext As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblprefix As System.Windows.Forms.ToolStripStatusLabel
End Class
