<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormVerifyEmployee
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormVerifyEmployee))
        Me.lblname = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label_Name = New System.Windows.Forms.Label()
        Me.Label_Com = New System.Windows.Forms.Label()
        Me.Label_SN = New System.Windows.Forms.Label()
        Me.Label_Pos = New System.Windows.Forms.Label()
        Me.Label_dep = New System.Windows.Forms.Label()
        Me.Label_ID = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox_Emp = New System.Windows.Forms.PictureBox()
        Me.Label_SaveStatus = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CZKEM_OnlineView = New Axzkemkeeper.AxCZKEM()
        Me.txtTimeLast = New System.Windows.Forms.TextBox()
        Me.CheckBoxDay = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAll = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.PictureBox_Emp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CZKEM_OnlineView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblname
        '
        Me.lblname.AutoSize = True
        Me.lblname.Location = New System.Drawing.Point(139, 50)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(48, 13)
        Me.lblname.TabIndex = 2
        Me.lblname.Text = "ชื่อ-สกุล :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(155, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "รหัส :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(134, 127)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "ตำแหน่ง :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(144, 152)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "แผนก :"
        '
        'Label_Name
        '
        Me.Label_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label_Name.ForeColor = System.Drawing.Color.Blue
        Me.Label_Name.Location = New System.Drawing.Point(145, 69)
        Me.Label_Name.Name = "Label_Name"
        Me.Label_Name.Size = New System.Drawing.Size(207, 26)
        Me.Label_Name.TabIndex = 9
        Me.Label_Name.Text = "1"
        Me.Label_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Com
        '
        Me.Label_Com.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label_Com.ForeColor = System.Drawing.Color.Blue
        Me.Label_Com.Location = New System.Drawing.Point(9, 10)
        Me.Label_Com.Name = "Label_Com"
        Me.Label_Com.Size = New System.Drawing.Size(343, 32)
        Me.Label_Com.TabIndex = 10
        Me.Label_Com.Text = "company"
        Me.Label_Com.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_SN
        '
        Me.Label_SN.AutoSize = True
        Me.Label_SN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label_SN.ForeColor = System.Drawing.Color.Blue
        Me.Label_SN.Location = New System.Drawing.Point(193, 100)
        Me.Label_SN.Name = "Label_SN"
        Me.Label_SN.Size = New System.Drawing.Size(14, 13)
        Me.Label_SN.TabIndex = 11
        Me.Label_SN.Text = "2"
        '
        'Label_Pos
        '
        Me.Label_Pos.AutoSize = True
        Me.Label_Pos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label_Pos.ForeColor = System.Drawing.Color.Blue
        Me.Label_Pos.Location = New System.Drawing.Point(193, 127)
        Me.Label_Pos.Name = "Label_Pos"
        Me.Label_Pos.Size = New System.Drawing.Size(14, 13)
        Me.Label_Pos.TabIndex = 12
        Me.Label_Pos.Text = "3"
        '
        'Label_dep
        '
        Me.Label_dep.AutoSize = True
        Me.Label_dep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label_dep.ForeColor = System.Drawing.Color.Blue
        Me.Label_dep.Location = New System.Drawing.Point(193, 152)
        Me.Label_dep.Name = "Label_dep"
        Me.Label_dep.Size = New System.Drawing.Size(14, 13)
        Me.Label_dep.TabIndex = 13
        Me.Label_dep.Text = "4"
        '
        'Label_ID
        '
        Me.Label_ID.AutoSize = True
        Me.Label_ID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label_ID.ForeColor = System.Drawing.Color.Blue
        Me.Label_ID.Location = New System.Drawing.Point(58, 214)
        Me.Label_ID.Name = "Label_ID"
        Me.Label_ID.Size = New System.Drawing.Size(14, 13)
        Me.Label_ID.TabIndex = 19
        Me.Label_ID.Text = "2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(28, 214)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "ID :"
        '
        'PictureBox_Emp
        '
        Me.PictureBox_Emp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox_Emp.Location = New System.Drawing.Point(9, 50)
        Me.PictureBox_Emp.Name = "PictureBox_Emp"
        Me.PictureBox_Emp.Size = New System.Drawing.Size(120, 150)
        Me.PictureBox_Emp.TabIndex = 0
        Me.PictureBox_Emp.TabStop = False
        '
        'Label_SaveStatus
        '
        Me.Label_SaveStatus.AutoSize = True
        Me.Label_SaveStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label_SaveStatus.ForeColor = System.Drawing.Color.Blue
        Me.Label_SaveStatus.Location = New System.Drawing.Point(193, 179)
        Me.Label_SaveStatus.Name = "Label_SaveStatus"
        Me.Label_SaveStatus.Size = New System.Drawing.Size(14, 13)
        Me.Label_SaveStatus.TabIndex = 21
        Me.Label_SaveStatus.Text = "4"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(143, 179)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "สถานะ :"
        '
        'CZKEM_OnlineView
        '
        Me.CZKEM_OnlineView.Enabled = True
        Me.CZKEM_OnlineView.Location = New System.Drawing.Point(57, 13)
        Me.CZKEM_OnlineView.Name = "CZKEM_OnlineView"
        Me.CZKEM_OnlineView.OcxState = CType(resources.GetObject("CZKEM_OnlineView.OcxState"), System.Windows.Forms.AxHost.State)
        Me.CZKEM_OnlineView.Size = New System.Drawing.Size(72, 74)
        Me.CZKEM_OnlineView.TabIndex = 22
        Me.CZKEM_OnlineView.Visible = False
        '
        'txtTimeLast
        '
        Me.txtTimeLast.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTimeLast.Location = New System.Drawing.Point(0, 0)
        Me.txtTimeLast.Multiline = True
        Me.txtTimeLast.Name = "txtTimeLast"
        Me.txtTimeLast.ReadOnly = True
        Me.txtTimeLast.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTimeLast.Size = New System.Drawing.Size(150, 295)
        Me.txtTimeLast.TabIndex = 23
        '
        'CheckBoxDay
        '
        Me.CheckBoxDay.AutoSize = True
        Me.CheckBoxDay.Checked = True
        Me.CheckBoxDay.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDay.Location = New System.Drawing.Point(156, 214)
        Me.CheckBoxDay.Name = "CheckBoxDay"
        Me.CheckBoxDay.Size = New System.Drawing.Size(79, 17)
        Me.CheckBoxDay.TabIndex = 24
        Me.CheckBoxDay.Text = "เฉพาะวันนี้"
        Me.CheckBoxDay.UseVisualStyleBackColor = True
        '
        'CheckBoxAll
        '
        Me.CheckBoxAll.AutoSize = True
        Me.CheckBoxAll.Location = New System.Drawing.Point(276, 214)
        Me.CheckBoxAll.Name = "CheckBoxAll"
        Me.CheckBoxAll.Size = New System.Drawing.Size(59, 17)
        Me.CheckBoxAll.TabIndex = 25
        Me.CheckBoxAll.Text = "ทั้งหมด"
        Me.CheckBoxAll.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label_Com)
        Me.Panel1.Controls.Add(Me.CZKEM_OnlineView)
        Me.Panel1.Controls.Add(Me.CheckBoxAll)
        Me.Panel1.Controls.Add(Me.PictureBox_Emp)
        Me.Panel1.Controls.Add(Me.CheckBoxDay)
        Me.Panel1.Controls.Add(Me.lblname)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label_SaveStatus)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label_ID)
        Me.Panel1.Controls.Add(Me.Label_Name)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label_SN)
        Me.Panel1.Controls.Add(Me.Label_dep)
        Me.Panel1.Controls.Add(Me.Label_Pos)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(363, 295)
        Me.Panel1.TabIndex = 26
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtTimeLast)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(363, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(150, 295)
        Me.Panel2.TabIndex = 27
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lblStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 295)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(513, 22)
        Me.StatusStrip1.TabIndex = 28
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(47, 17)
        Me.ToolStripStatusLabel1.Text = "สถานะ : "
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(62, 17)
        Me.lblStatus.Text = "พร้อมใช้งาน"
        '
        'FormVerifyEmployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 317)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormVerifyEmployee"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ข้อมูลลงเวลาออนไลน์ แบบแสดงรูปบุคคล"
        CType(Me.PictureBox_Emp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CZKEM_OnlineView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox_Emp As System.Windows.Forms.PictureBox
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_Name As System.Windows.Forms.Label
    Friend WithEvents Label_Com As System.Windows.Forms.Label
    Friend WithEvents Label_SN As System.Windows.Forms.Label
    Friend WithEvents Label_Pos As System.Windows.Forms.Label
    Friend WithEvents Label_dep As System.Windows.Forms.Label
    Friend WithEvents Label_ID As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label_SaveStatus As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CZKEM_OnlineView As Axzkemkeeper.AxCZKEM
    Friend WithEvents txtTimeLast As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxDay As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAll As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
End Class
