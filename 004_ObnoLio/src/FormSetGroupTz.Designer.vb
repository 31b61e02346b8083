<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetGroupTz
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSetGroupTz))
        Me.dgv_Gtimezone = New System.Windows.Forms.DataGridView()
        Me.Gtz_id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gtz_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gtz_1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Gtz_2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Gtz_3 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_ViewTz = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        CType(Me.dgv_Gtimezone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgv_Gtimezone
        '
        Me.dgv_Gtimezone.AllowUserToAddRows = False
        Me.dgv_Gtimezone.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv_Gtimezone.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv_Gtimezone.ColumnHeadersHeight = 25
        Me.dgv_Gtimezone.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv_Gtimezone.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Gtz_id, Me.Gtz_Name, Me.Gtz_1, Me.Gtz_2, Me.Gtz_3})
        Me.dgv_Gtimezone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv_Gtimezone.Location = New System.Drawing.Point(0, 0)
        Me.dgv_Gtimezone.Name = "dgv_Gtimezone"
        Me.dgv_Gtimezone.RowHeadersWidth = 5
        Me.dgv_Gtimezone.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgv_Gtimezone.Size = New System.Drawing.Size(689, 151)
        Me.dgv_Gtimezone.TabIndex = 0
        '
        'Gtz_id
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gtz_id.DefaultCellStyle = DataGridViewCellStyle2
        Me.Gtz_id.HeaderText = "รหัสกลุ่ม"
        Me.Gtz_id.Name = "Gtz_id"
        Me.Gtz_id.ReadOnly = True
        Me.Gtz_id.Width = 80
        '
        'Gtz_Name
        '
        Me.Gtz_Name.HeaderText = "ชื่อกลุ่ม"
        Me.Gtz_Name.Name = "Gtz_Name"
        Me.Gtz_Name.Width = 150
        '
        'Gtz_1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gtz_1.DefaultCellStyle = DataGridViewCellStyle3
        Me.Gtz_1.HeaderText = "เขตเวลา1"
        Me.Gtz_1.Name = "Gtz_1"
        Me.Gtz_1.Width = 150
        '
        'Gtz_2
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gtz_2.DefaultCellStyle = DataGridViewCellStyle4
        Me.Gtz_2.HeaderText = "เขตเวลา2"
        Me.Gtz_2.Name = "Gtz_2"
        Me.Gtz_2.Width = 150
        '
        'Gtz_3
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Gtz_3.DefaultCellStyle = DataGridViewCellStyle5
        Me.Gtz_3.HeaderText = "เขตเวลา3"
        Me.Gtz_3.Name = "Gtz_3"
        Me.Gtz_3.Width = 150
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 198)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(689, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button_ViewTz)
        Me.Panel1.Controls.Add(Me.Button_Cancel)
        Me.Panel1.Controls.Add(Me.Button_Save)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 151)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(689, 47)
        Me.Panel1.TabIndex = 3
        '
        'Button_ViewTz
        '
        Me.Button_ViewTz.Image = Global.ObnoLio.My.Resources.Resources.Globe
        Me.Button_ViewTz.Location = New System.Drawing.Point(12, 4)
        Me.Button_ViewTz.Name = "Button_ViewTz"
        Me.Button_ViewTz.Size = New System.Drawing.Size(113, 38)
        Me.Button_ViewTz.TabIndex = 2
        Me.Button_ViewTz.Text = "ขอบเขตเวลา"
        Me.Button_ViewTz.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_ViewTz.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Image = Global.ObnoLio.My.Resources.Resources.cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(597, 4)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(83, 38)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "ยกเลิก"
        Me.Button_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Button_Save
        '
        Me.Button_Save.Image = Global.ObnoLio.My.Resources.Resources.SaveData32
        Me.Button_Save.Location = New System.Drawing.Point(497, 4)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(91, 38)
        Me.Button_Save.TabIndex = 0
        Me.Button_Save.Text = "บันทึก"
        Me.Button_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgv_Gtimezone)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(689, 151)
        Me.Panel2.TabIndex = 4
        '
        'FormSetGroupTz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 220)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSetGroupTz"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กำหนดกลุ่มสำหรับขอบเขตเวลา"
        CType(Me.dgv_Gtimezone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgv_Gtimezone As System.Windows.Forms.DataGridView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Button_Save As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Gtz_id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gtz_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gtz_1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Gtz_2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Gtz_3 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Button_ViewTz As System.Windows.Forms.Button
End Class
