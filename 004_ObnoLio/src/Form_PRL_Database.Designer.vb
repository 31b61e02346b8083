<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_PRL_Database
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_PRL_Database))
        Me.Folder_PRL = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TB_File = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_File_Name = New System.Windows.Forms.TextBox()
        Me.btn_cancel_dir1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BTN_Show_dir1 = New System.Windows.Forms.Button()
        Me.Btn_Save_db = New System.Windows.Forms.Button()
        Me.OFD_DB = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.TB_File)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TB_File_Name)
        Me.GroupBox1.Controls.Add(Me.btn_cancel_dir1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.BTN_Show_dir1)
        Me.GroupBox1.Controls.Add(Me.Btn_Save_db)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(549, 242)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Database
        Me.PictureBox1.Location = New System.Drawing.Point(26, 32)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(179, 146)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'TB_File
        '
        Me.TB_File.Location = New System.Drawing.Point(244, 32)
        Me.TB_File.Multiline = True
        Me.TB_File.Name = "TB_File"
        Me.TB_File.ReadOnly = True
        Me.TB_File.Size = New System.Drawing.Size(291, 53)
        Me.TB_File.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(241, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "ชื่อฐานข้อมูล : "
        '
        'TB_File_Name
        '
        Me.TB_File_Name.Location = New System.Drawing.Point(244, 124)
        Me.TB_File_Name.Name = "TB_File_Name"
        Me.TB_File_Name.Size = New System.Drawing.Size(291, 20)
        Me.TB_File_Name.TabIndex = 7
        '
        'btn_cancel_dir1
        '
        Me.btn_cancel_dir1.Image = My.Resources.Resources.FolderClose
        Me.btn_cancel_dir1.Location = New System.Drawing.Point(349, 172)
        Me.btn_cancel_dir1.Name = "btn_cancel_dir1"
        Me.btn_cancel_dir1.Size = New System.Drawing.Size(80, 55)
        Me.btn_cancel_dir1.TabIndex = 6
        Me.btn_cancel_dir1.Text = "ยกเลิกแฟ้ม"
        Me.btn_cancel_dir1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_cancel_dir1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(241, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "แฟ้มสำหรับเก็บข้อมูลสำรอง : "
        '
        'BTN_Show_dir1
        '
        Me.BTN_Show_dir1.Image = My.Resources.Resources.FolderOpen32
        Me.BTN_Show_dir1.Location = New System.Drawing.Point(244, 172)
        Me.BTN_Show_dir1.Name = "BTN_Show_dir1"
        Me.BTN_Show_dir1.Size = New System.Drawing.Size(80, 55)
        Me.BTN_Show_dir1.TabIndex = 4
        Me.BTN_Show_dir1.Text = "เลือกแฟ้ม"
        Me.BTN_Show_dir1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.BTN_Show_dir1.UseVisualStyleBackColor = True
        '
        'Btn_Save_db
        '
        Me.Btn_Save_db.Image = My.Resources.Resources.Save
        Me.Btn_Save_db.Location = New System.Drawing.Point(455, 172)
        Me.Btn_Save_db.Name = "Btn_Save_db"
        Me.Btn_Save_db.Size = New System.Drawing.Size(80, 55)
        Me.Btn_Save_db.TabIndex = 3
        Me.Btn_Save_db.Text = "สำรองข้อมูล"
        Me.Btn_Save_db.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Btn_Save_db.UseVisualStyleBackColor = True
        '
        'OFD_DB
        '
        Me.OFD_DB.FileName = "OpenFileDialog1"
        '
        'Form_PRL_Database
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(572, 266)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_PRL_Database"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "สำรองฐานข้อมูล "
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Folder_PRL As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BTN_Show_dir1 As System.Windows.Forms.Button
    Friend WithEvents Btn_Save_db As System.Windows.Forms.Button
    Friend WithEvents btn_cancel_dir1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TB_File_Name As System.Windows.Forms.TextBox
    Friend WithEvents TB_File As System.Windows.Forms.TextBox
    Friend WithEvents OFD_DB As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
