<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDelegateMDB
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDelegateMDB))
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtPassWord = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnSelectFile = New System.Windows.Forms.Button
        Me.txtFilePath = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSync = New System.Windows.Forms.Button
        Me.OFD1 = New System.Windows.Forms.OpenFileDialog
        Me.bgUser = New System.ComponentModel.BackgroundWorker
        Me.pgStatus = New System.Windows.Forms.ProgressBar
        Me.btnAtt = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.TextBox
        Me.bgAtt = New System.ComponentModel.BackgroundWorker
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 43)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 13)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "รหัสผ่าน"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPassWord
        '
        Me.txtPassWord.Location = New System.Drawing.Point(65, 40)
        Me.txtPassWord.Name = "txtPassWord"
        Me.txtPassWord.Size = New System.Drawing.Size(105, 20)
        Me.txtPassWord.TabIndex = 14
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "ไฟล์"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSelectFile
        '
        Me.btnSelectFile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSelectFile.Location = New System.Drawing.Point(344, 14)
        Me.btnSelectFile.Name = "btnSelectFile"
        Me.btnSelectFile.Size = New System.Drawing.Size(30, 20)
        Me.btnSelectFile.TabIndex = 11
        Me.btnSelectFile.Text = ">>"
        Me.btnSelectFile.UseVisualStyleBackColor = True
        '
        'txtFilePath
        '
        Me.txtFilePath.Location = New System.Drawing.Point(65, 14)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(282, 20)
        Me.txtFilePath.TabIndex = 12
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtFilePath)
        Me.Panel1.Controls.Add(Me.btnSelectFile)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtPassWord)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(389, 77)
        Me.Panel1.TabIndex = 19
        '
        'btnCancel
        '
        Me.btnCancel.Image = My.Resources.Resources.cancel
        Me.btnCancel.Location = New System.Drawing.Point(281, 95)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(119, 42)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "ยกเลิก"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSync
        '
        Me.btnSync.Image = My.Resources.Resources.Refresh32
        Me.btnSync.Location = New System.Drawing.Point(11, 95)
        Me.btnSync.Name = "btnSync"
        Me.btnSync.Size = New System.Drawing.Size(119, 42)
        Me.btnSync.TabIndex = 20
        Me.btnSync.Text = "โหลดผู้ใช้"
        Me.btnSync.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSync.UseVisualStyleBackColor = True
        '
        'OFD1
        '
        Me.OFD1.FileName = "OpenFile"
        Me.OFD1.Filter = "MS Access File|*.mdb"
        Me.OFD1.Title = "Select Ms Access Database File"
        '
        'bgUser
        '
        Me.bgUser.WorkerReportsProgress = True
        Me.bgUser.WorkerSupportsCancellation = True
        '
        'pgStatus
        '
        Me.pgStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pgStatus.Location = New System.Drawing.Point(0, 442)
        Me.pgStatus.Name = "pgStatus"
        Me.pgStatus.Size = New System.Drawing.Size(413, 25)
        Me.pgStatus.TabIndex = 22
        '
        'btnAtt
        '
        Me.btnAtt.Image = My.Resources.Resources.Refresh32
        Me.btnAtt.Location = New System.Drawing.Point(147, 95)
        Me.btnAtt.Name = "btnAtt"
        Me.btnAtt.Size = New System.Drawing.Size(119, 42)
        Me.btnAtt.TabIndex = 24
        Me.btnAtt.Text = "โหลดเวลา"
        Me.btnAtt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAtt.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblStatus.Location = New System.Drawing.Point(0, 143)
        Me.lblStatus.Multiline = True
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.lblStatus.Size = New System.Drawing.Size(413, 299)
        Me.lblStatus.TabIndex = 25
        '
        'bgAtt
        '
        Me.bgAtt.WorkerReportsProgress = True
        Me.bgAtt.WorkerSupportsCancellation = True
        '
        'FormDelegateMDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(413, 467)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnAtt)
        Me.Controls.Add(Me.pgStatus)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSync)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDelegateMDB"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "นำเข้าจาก MS Access File"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtPassWord As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnSelectFile As System.Windows.Forms.Button
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSync As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents OFD1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bgUser As System.ComponentModel.BackgroundWorker
    Friend WithEvents pgStatus As System.Windows.Forms.ProgressBar
    Friend WithEvents btnAtt As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.TextBox
    Friend WithEvents bgAtt As System.ComponentModel.BackgroundWorker
End Class
