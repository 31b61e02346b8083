<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_HeaderShiftTable
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_HeaderShiftTable))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.ListViewShiftTableNone = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.Btn_HeaderConfig = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.ButtonShow = New System.Windows.Forms.Button
        Me.ListViewShiftTableShow = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListViewShiftTableNone)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(518, 475)
        Me.SplitContainer1.SplitterDistance = 231
        Me.SplitContainer1.TabIndex = 2
        '
        'ListViewShiftTableNone
        '
        Me.ListViewShiftTableNone.AllowDrop = True
        Me.ListViewShiftTableNone.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.ListViewShiftTableNone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewShiftTableNone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ListViewShiftTableNone.FullRowSelect = True
        Me.ListViewShiftTableNone.GridLines = True
        Me.ListViewShiftTableNone.Location = New System.Drawing.Point(0, 0)
        Me.ListViewShiftTableNone.Name = "ListViewShiftTableNone"
        Me.ListViewShiftTableNone.Size = New System.Drawing.Size(231, 475)
        Me.ListViewShiftTableNone.TabIndex = 1
        Me.ListViewShiftTableNone.UseCompatibleStateImageBehavior = False
        Me.ListViewShiftTableNone.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "                 รายการไม่แสดงผล"
        Me.ColumnHeader2.Width = 200
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Btn_HeaderConfig)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ButtonShow)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.ListViewShiftTableShow)
        Me.SplitContainer2.Size = New System.Drawing.Size(283, 475)
        Me.SplitContainer2.SplitterDistance = 52
        Me.SplitContainer2.TabIndex = 0
        '
        'Btn_HeaderConfig
        '
        Me.Btn_HeaderConfig.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Btn_HeaderConfig.ForeColor = System.Drawing.Color.White
        Me.Btn_HeaderConfig.Image = My.Resources.Resources.Edit
        Me.Btn_HeaderConfig.Location = New System.Drawing.Point(5, 405)
        Me.Btn_HeaderConfig.Name = "Btn_HeaderConfig"
        Me.Btn_HeaderConfig.Size = New System.Drawing.Size(44, 58)
        Me.Btn_HeaderConfig.TabIndex = 6
        Me.Btn_HeaderConfig.Text = "ตั้งค่า"
        Me.Btn_HeaderConfig.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Btn_HeaderConfig.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button4.Image = My.Resources.Resources.Back1
        Me.Button4.Location = New System.Drawing.Point(7, 253)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(39, 62)
        Me.Button4.TabIndex = 1
        Me.Button4.UseVisualStyleBackColor = True
        '
        'ButtonShow
        '
        Me.ButtonShow.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonShow.Image = My.Resources.Resources.FFW1
        Me.ButtonShow.Location = New System.Drawing.Point(7, 89)
        Me.ButtonShow.Name = "ButtonShow"
        Me.ButtonShow.Size = New System.Drawing.Size(39, 65)
        Me.ButtonShow.TabIndex = 0
        Me.ButtonShow.UseVisualStyleBackColor = True
        '
        'ListViewShiftTableShow
        '
        Me.ListViewShiftTableShow.AllowDrop = True
        Me.ListViewShiftTableShow.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListViewShiftTableShow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewShiftTableShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.ListViewShiftTableShow.FullRowSelect = True
        Me.ListViewShiftTableShow.GridLines = True
        Me.ListViewShiftTableShow.Location = New System.Drawing.Point(0, 0)
        Me.ListViewShiftTableShow.Name = "ListViewShiftTableShow"
        Me.ListViewShiftTableShow.Size = New System.Drawing.Size(227, 475)
        Me.ListViewShiftTableShow.TabIndex = 2
        Me.ListViewShiftTableShow.UseCompatibleStateImageBehavior = False
        Me.ListViewShiftTableShow.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "                  รายการแสดงผล"
        Me.ColumnHeader1.Width = 200
        '
        'Form_HeaderShiftTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(518, 475)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_HeaderShiftTable"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "กำหนดหัวข้อแสดงผล  "
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ListViewShiftTableNone As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListViewShiftTableShow As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ButtonShow As System.Windows.Forms.Button
    Friend WithEvents Btn_HeaderConfig As System.Windows.Forms.Button
End Class
