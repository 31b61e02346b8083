<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_SET_Database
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_SET_Database))
        Me.OFD1 = New System.Windows.Forms.OpenFileDialog
        Me.TextBoxPass = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxConn = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Button_Path = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.BTN_Save = New System.Windows.Forms.Button
        Me.BTN_Cancel = New System.Windows.Forms.Button
        Me.BTN_TEST = New System.Windows.Forms.Button
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OFD1
        '
        Me.OFD1.FileName = "OpenFileDialog1"
        '
        'TextBoxPass
        '
        Me.TextBoxPass.Location = New System.Drawing.Point(80, 123)
        Me.TextBoxPass.Name = "TextBoxPass"
        Me.TextBoxPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxPass.Size = New System.Drawing.Size(310, 20)
        Me.TextBoxPass.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 126)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "รหัสผ่าน"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "แหล่งข้อมูล"
        '
        'TextBoxConn
        '
        Me.TextBoxConn.Location = New System.Drawing.Point(80, 19)
        Me.TextBoxConn.Multiline = True
        Me.TextBoxConn.Name = "TextBoxConn"
        Me.TextBoxConn.ReadOnly = True
        Me.TextBoxConn.Size = New System.Drawing.Size(310, 98)
        Me.TextBoxConn.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TextBoxConn)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.TextBoxPass)
        Me.GroupBox3.Location = New System.Drawing.Point(164, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(396, 149)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        '
        'Button_Path
        '
        Me.Button_Path.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Path.Image = Global.ObnoLio.My.Resources.Resources.FolderOpen32
        Me.Button_Path.Location = New System.Drawing.Point(137, 187)
        Me.Button_Path.Name = "Button_Path"
        Me.Button_Path.Size = New System.Drawing.Size(92, 58)
        Me.Button_Path.TabIndex = 17
        Me.Button_Path.Text = "เลือกฐานข้อมูล"
        Me.Button_Path.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_Path.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.ObnoLio.My.Resources.Resources.DBCase
        Me.PictureBox1.Location = New System.Drawing.Point(12, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(146, 134)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'BTN_Save
        '
        Me.BTN_Save.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Save.Image = Global.ObnoLio.My.Resources.Resources.SaveData32
        Me.BTN_Save.Location = New System.Drawing.Point(370, 187)
        Me.BTN_Save.Name = "BTN_Save"
        Me.BTN_Save.Size = New System.Drawing.Size(92, 58)
        Me.BTN_Save.TabIndex = 15
        Me.BTN_Save.Text = "Save"
        Me.BTN_Save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BTN_Save.UseVisualStyleBackColor = True
        '
        'BTN_Cancel
        '
        Me.BTN_Cancel.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_Cancel.Image = Global.ObnoLio.My.Resources.Resources.cancel
        Me.BTN_Cancel.Location = New System.Drawing.Point(468, 187)
        Me.BTN_Cancel.Name = "BTN_Cancel"
        Me.BTN_Cancel.Size = New System.Drawing.Size(92, 58)
        Me.BTN_Cancel.TabIndex = 13
        Me.BTN_Cancel.Text = "ยกเลิก"
        Me.BTN_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BTN_Cancel.UseVisualStyleBackColor = True
        '
        'BTN_TEST
        '
        Me.BTN_TEST.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_TEST.Image = Global.ObnoLio.My.Resources.Resources.Refresh32
        Me.BTN_TEST.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BTN_TEST.Location = New System.Drawing.Point(10, 187)
        Me.BTN_TEST.Name = "BTN_TEST"
        Me.BTN_TEST.Size = New System.Drawing.Size(92, 58)
        Me.BTN_TEST.TabIndex = 12
        Me.BTN_TEST.Text = "ทดสอบ"
        Me.BTN_TEST.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTN_TEST.UseVisualStyleBackColor = True
        '
        'Form_SET_Database
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(572, 266)
        Me.Controls.Add(Me.Button_Path)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.BTN_Save)
        Me.Controls.Add(Me.BTN_Cancel)
        Me.Controls.Add(Me.BTN_TEST)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_SET_Database"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "เลือกฐานข้อมูล"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OFD1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BTN_TEST As System.Windows.Forms.Button
    Friend WithEvents BTN_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPass As System.Windows.Forms.TextBox
    Friend WithEvents BTN_Save As System.Windows.Forms.Button
    Friend WithEvents TextBoxConn As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button_Path As System.Windows.Forms.Button
End Class
