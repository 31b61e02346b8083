<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_PRL_Login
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_PRL_Login))
        Me.GB_Register = New System.Windows.Forms.GroupBox
        Me.CbComType = New System.Windows.Forms.ComboBox
        Me.lbllicencetype = New System.Windows.Forms.Label
        Me.MC2_4 = New System.Windows.Forms.TextBox
        Me.MC2_3 = New System.Windows.Forms.TextBox
        Me.MC2_2 = New System.Windows.Forms.TextBox
        Me.MC2_1 = New System.Windows.Forms.TextBox
        Me.lblRegisterCode = New System.Windows.Forms.Label
        Me.Btn_Cancel = New System.Windows.Forms.Button
        Me.lblMcCode = New System.Windows.Forms.Label
        Me.MC1 = New System.Windows.Forms.TextBox
        Me.Btn_Reg = New System.Windows.Forms.Button
        Me.GB_Login = New System.Windows.Forms.GroupBox
        Me.lblRescuePassWord = New System.Windows.Forms.Label
        Me.Cancel = New System.Windows.Forms.Button
        Me.OK = New System.Windows.Forms.Button
        Me.txtlogin_pass = New System.Windows.Forms.TextBox
        Me.txtlogin_admin = New System.Windows.Forms.TextBox
        Me.UsernameLabel = New System.Windows.Forms.Label
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PB_Close = New System.Windows.Forms.PictureBox
        Me.GB_Register.SuspendLayout()
        Me.GB_Login.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Close, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GB_Register
        '
        Me.GB_Register.Controls.Add(Me.CbComType)
        Me.GB_Register.Controls.Add(Me.lbllicencetype)
        Me.GB_Register.Controls.Add(Me.MC2_4)
        Me.GB_Register.Controls.Add(Me.MC2_3)
        Me.GB_Register.Controls.Add(Me.MC2_2)
        Me.GB_Register.Controls.Add(Me.MC2_1)
        Me.GB_Register.Controls.Add(Me.lblRegisterCode)
        Me.GB_Register.Controls.Add(Me.Btn_Cancel)
        Me.GB_Register.Controls.Add(Me.lblMcCode)
        Me.GB_Register.Controls.Add(Me.MC1)
        Me.GB_Register.Controls.Add(Me.Btn_Reg)
        Me.GB_Register.Location = New System.Drawing.Point(232, 12)
        Me.GB_Register.Name = "GB_Register"
        Me.GB_Register.Size = New System.Drawing.Size(364, 167)
        Me.GB_Register.TabIndex = 10
        Me.GB_Register.TabStop = False
        '
        'CbComType
        '
        Me.CbComType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbComType.FormattingEnabled = True
        Me.CbComType.Location = New System.Drawing.Point(91, 80)
        Me.CbComType.Name = "CbComType"
        Me.CbComType.Size = New System.Drawing.Size(132, 21)
        Me.CbComType.TabIndex = 48
        '
        'lbllicencetype
        '
        Me.lbllicencetype.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbllicencetype.Location = New System.Drawing.Point(2, 83)
        Me.lbllicencetype.Name = "lbllicencetype"
        Me.lbllicencetype.Size = New System.Drawing.Size(88, 13)
        Me.lbllicencetype.TabIndex = 47
        Me.lbllicencetype.Text = "รูปแบบเครื่อง"
        Me.lbllicencetype.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MC2_4
        '
        Me.MC2_4.Location = New System.Drawing.Point(292, 50)
        Me.MC2_4.MaxLength = 8
        Me.MC2_4.Name = "MC2_4"
        Me.MC2_4.Size = New System.Drawing.Size(65, 20)
        Me.MC2_4.TabIndex = 46
        Me.MC2_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MC2_3
        '
        Me.MC2_3.Location = New System.Drawing.Point(225, 50)
        Me.MC2_3.MaxLength = 8
        Me.MC2_3.Name = "MC2_3"
        Me.MC2_3.Size = New System.Drawing.Size(65, 20)
        Me.MC2_3.TabIndex = 45
        Me.MC2_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MC2_2
        '
        Me.MC2_2.Location = New System.Drawing.Point(158, 50)
        Me.MC2_2.MaxLength = 8
        Me.MC2_2.Name = "MC2_2"
        Me.MC2_2.Size = New System.Drawing.Size(65, 20)
        Me.MC2_2.TabIndex = 44
        Me.MC2_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MC2_1
        '
        Me.MC2_1.Location = New System.Drawing.Point(91, 50)
        Me.MC2_1.MaxLength = 8
        Me.MC2_1.Name = "MC2_1"
        Me.MC2_1.Size = New System.Drawing.Size(65, 20)
        Me.MC2_1.TabIndex = 39
        Me.MC2_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRegisterCode
        '
        Me.lblRegisterCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRegisterCode.Location = New System.Drawing.Point(3, 53)
        Me.lblRegisterCode.Name = "lblRegisterCode"
        Me.lblRegisterCode.Size = New System.Drawing.Size(88, 13)
        Me.lblRegisterCode.TabIndex = 43
        Me.lblRegisterCode.Text = "รหัสลงทะเบียน  :  "
        Me.lblRegisterCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.Location = New System.Drawing.Point(192, 125)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(102, 23)
        Me.Btn_Cancel.TabIndex = 42
        Me.Btn_Cancel.Text = "ยกเลิก"
        Me.Btn_Cancel.UseVisualStyleBackColor = True
        '
        'lblMcCode
        '
        Me.lblMcCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMcCode.Location = New System.Drawing.Point(6, 22)
        Me.lblMcCode.Name = "lblMcCode"
        Me.lblMcCode.Size = New System.Drawing.Size(84, 13)
        Me.lblMcCode.TabIndex = 40
        Me.lblMcCode.Text = "รหัสเครื่อง  :  "
        Me.lblMcCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MC1
        '
        Me.MC1.BackColor = System.Drawing.Color.White
        Me.MC1.Location = New System.Drawing.Point(91, 19)
        Me.MC1.Name = "MC1"
        Me.MC1.ReadOnly = True
        Me.MC1.Size = New System.Drawing.Size(266, 20)
        Me.MC1.TabIndex = 38
        Me.MC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_Reg
        '
        Me.Btn_Reg.Location = New System.Drawing.Point(43, 125)
        Me.Btn_Reg.Name = "Btn_Reg"
        Me.Btn_Reg.Size = New System.Drawing.Size(114, 23)
        Me.Btn_Reg.TabIndex = 41
        Me.Btn_Reg.Text = "ลงทะเบียน"
        Me.Btn_Reg.UseVisualStyleBackColor = True
        '
        'GB_Login
        '
        Me.GB_Login.Controls.Add(Me.lblRescuePassWord)
        Me.GB_Login.Controls.Add(Me.Cancel)
        Me.GB_Login.Controls.Add(Me.OK)
        Me.GB_Login.Controls.Add(Me.txtlogin_pass)
        Me.GB_Login.Controls.Add(Me.txtlogin_admin)
        Me.GB_Login.Controls.Add(Me.UsernameLabel)
        Me.GB_Login.Controls.Add(Me.PasswordLabel)
        Me.GB_Login.Location = New System.Drawing.Point(232, 13)
        Me.GB_Login.Name = "GB_Login"
        Me.GB_Login.Size = New System.Drawing.Size(364, 179)
        Me.GB_Login.TabIndex = 11
        Me.GB_Login.TabStop = False
        '
        'lblRescuePassWord
        '
        Me.lblRescuePassWord.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblRescuePassWord.ForeColor = System.Drawing.Color.Red
        Me.lblRescuePassWord.Location = New System.Drawing.Point(10, 83)
        Me.lblRescuePassWord.Name = "lblRescuePassWord"
        Me.lblRescuePassWord.Size = New System.Drawing.Size(347, 23)
        Me.lblRescuePassWord.TabIndex = 24
        Me.lblRescuePassWord.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.Color.White
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Font = New System.Drawing.Font("CordiaUPC", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Cancel.Image = My.Resources.Resources.cancel
        Me.Cancel.Location = New System.Drawing.Point(228, 114)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(116, 47)
        Me.Cancel.TabIndex = 23
        Me.Cancel.Text = "ยกเลิก"
        Me.Cancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'OK
        '
        Me.OK.BackColor = System.Drawing.Color.White
        Me.OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK.Font = New System.Drawing.Font("CordiaUPC", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.OK.Image = My.Resources.Resources.key
        Me.OK.Location = New System.Drawing.Point(43, 114)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(125, 47)
        Me.OK.TabIndex = 22
        Me.OK.Text = "เข้าสู่ระบบ"
        Me.OK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OK.UseVisualStyleBackColor = False
        '
        'txtlogin_pass
        '
        Me.txtlogin_pass.Location = New System.Drawing.Point(85, 50)
        Me.txtlogin_pass.Name = "txtlogin_pass"
        Me.txtlogin_pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtlogin_pass.Size = New System.Drawing.Size(259, 20)
        Me.txtlogin_pass.TabIndex = 21
        '
        'txtlogin_admin
        '
        Me.txtlogin_admin.Location = New System.Drawing.Point(85, 24)
        Me.txtlogin_admin.Name = "txtlogin_admin"
        Me.txtlogin_admin.Size = New System.Drawing.Size(259, 20)
        Me.txtlogin_admin.TabIndex = 19
        '
        'UsernameLabel
        '
        Me.UsernameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.UsernameLabel.Location = New System.Drawing.Point(10, 25)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(75, 20)
        Me.UsernameLabel.TabIndex = 18
        Me.UsernameLabel.Text = "ชื่อผู้ใช้งาน"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.PasswordLabel.Location = New System.Drawing.Point(10, 47)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(75, 23)
        Me.PasswordLabel.TabIndex = 20
        Me.PasswordLabel.Text = "รหัสผ่าน"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.UserLogin
        Me.PictureBox3.Location = New System.Drawing.Point(27, 22)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(177, 169)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 13
        Me.PictureBox3.TabStop = False
        '
        'PB_Close
        '
        Me.PB_Close.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Close.Image = My.Resources.Resources.cancel
        Me.PB_Close.Location = New System.Drawing.Point(1, 1)
        Me.PB_Close.Name = "PB_Close"
        Me.PB_Close.Size = New System.Drawing.Size(20, 22)
        Me.PB_Close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Close.TabIndex = 25
        Me.PB_Close.TabStop = False
        '
        'Form_PRL_Login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(604, 210)
        Me.Controls.Add(Me.PB_Close)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.GB_Login)
        Me.Controls.Add(Me.GB_Register)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_PRL_Login"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.GB_Register.ResumeLayout(False)
        Me.GB_Register.PerformLayout()
        Me.GB_Login.ResumeLayout(False)
        Me.GB_Login.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Close, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GB_Register As System.Windows.Forms.GroupBox
    Friend WithEvents GB_Login As System.Windows.Forms.GroupBox
    Friend WithEvents lblRegisterCode As System.Windows.Forms.Label
    Friend WithEvents Btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents lblMcCode As System.Windows.Forms.Label
    Friend WithEvents MC1 As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Reg As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents txtlogin_pass As System.Windows.Forms.TextBox
    Friend WithEvents txtlogin_admin As System.Windows.Forms.TextBox
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents MC2_1 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents MC2_4 As System.Windows.Forms.TextBox
    Friend WithEvents MC2_3 As System.Windows.Forms.TextBox
    Friend WithEvents MC2_2 As System.Windows.Forms.TextBox
    Friend WithEvents lblRescuePassWord As System.Windows.Forms.Label
    Friend WithEvents lbllicencetype As System.Windows.Forms.Label
    Friend WithEvents CbComType As System.Windows.Forms.ComboBox
    Friend WithEvents PB_Close As System.Windows.Forms.PictureBox

End Class
