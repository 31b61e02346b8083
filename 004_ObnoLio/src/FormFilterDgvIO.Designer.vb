<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFilterDgvIO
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
        Me.CheckBox_Fp = New System.Windows.Forms.CheckBox
        Me.CheckBox_Password = New System.Windows.Forms.CheckBox
        Me.CheckBox_Card = New System.Windows.Forms.CheckBox
        Me.CheckBox_UEdit = New System.Windows.Forms.CheckBox
        Me.CheckBox_Cin = New System.Windows.Forms.CheckBox
        Me.CheckBox_Cout = New System.Windows.Forms.CheckBox
        Me.Button_Filter = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CheckBox_All = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBox_Fp
        '
        Me.CheckBox_Fp.Location = New System.Drawing.Point(8, 41)
        Me.CheckBox_Fp.Name = "CheckBox_Fp"
        Me.CheckBox_Fp.Size = New System.Drawing.Size(113, 17)
        Me.CheckBox_Fp.TabIndex = 20
        Me.CheckBox_Fp.Text = "Finger print"
        Me.CheckBox_Fp.UseVisualStyleBackColor = True
        '
        'CheckBox_Password
        '
        Me.CheckBox_Password.Location = New System.Drawing.Point(8, 64)
        Me.CheckBox_Password.Name = "CheckBox_Password"
        Me.CheckBox_Password.Size = New System.Drawing.Size(113, 17)
        Me.CheckBox_Password.TabIndex = 21
        Me.CheckBox_Password.Text = "Password"
        Me.CheckBox_Password.UseVisualStyleBackColor = True
        '
        'CheckBox_Card
        '
        Me.CheckBox_Card.Location = New System.Drawing.Point(8, 87)
        Me.CheckBox_Card.Name = "CheckBox_Card"
        Me.CheckBox_Card.Size = New System.Drawing.Size(113, 17)
        Me.CheckBox_Card.TabIndex = 22
        Me.CheckBox_Card.Text = "Card"
        Me.CheckBox_Card.UseVisualStyleBackColor = True
        '
        'CheckBox_UEdit
        '
        Me.CheckBox_UEdit.Location = New System.Drawing.Point(8, 110)
        Me.CheckBox_UEdit.Name = "CheckBox_UEdit"
        Me.CheckBox_UEdit.Size = New System.Drawing.Size(113, 17)
        Me.CheckBox_UEdit.TabIndex = 23
        Me.CheckBox_UEdit.Text = "User Edit"
        Me.CheckBox_UEdit.UseVisualStyleBackColor = True
        '
        'CheckBox_Cin
        '
        Me.CheckBox_Cin.Location = New System.Drawing.Point(8, 143)
        Me.CheckBox_Cin.Name = "CheckBox_Cin"
        Me.CheckBox_Cin.Size = New System.Drawing.Size(113, 17)
        Me.CheckBox_Cin.TabIndex = 24
        Me.CheckBox_Cin.Text = "Check In"
        Me.CheckBox_Cin.UseVisualStyleBackColor = True
        '
        'CheckBox_Cout
        '
        Me.CheckBox_Cout.Location = New System.Drawing.Point(8, 166)
        Me.CheckBox_Cout.Name = "CheckBox_Cout"
        Me.CheckBox_Cout.Size = New System.Drawing.Size(113, 17)
        Me.CheckBox_Cout.TabIndex = 25
        Me.CheckBox_Cout.Text = "Check Out"
        Me.CheckBox_Cout.UseVisualStyleBackColor = True
        '
        'Button_Filter
        '
        Me.Button_Filter.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Button_Filter.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button_Filter.Location = New System.Drawing.Point(21, 206)
        Me.Button_Filter.Name = "Button_Filter"
        Me.Button_Filter.Size = New System.Drawing.Size(88, 41)
        Me.Button_Filter.TabIndex = 26
        Me.Button_Filter.Text = "กรองข้อมูล"
        Me.Button_Filter.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.CheckBox_All)
        Me.Panel1.Controls.Add(Me.CheckBox_Fp)
        Me.Panel1.Controls.Add(Me.CheckBox_Password)
        Me.Panel1.Controls.Add(Me.CheckBox_Cout)
        Me.Panel1.Controls.Add(Me.CheckBox_Card)
        Me.Panel1.Controls.Add(Me.CheckBox_Cin)
        Me.Panel1.Controls.Add(Me.CheckBox_UEdit)
        Me.Panel1.Location = New System.Drawing.Point(2, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(130, 197)
        Me.Panel1.TabIndex = 27
        '
        'CheckBox_All
        '
        Me.CheckBox_All.Location = New System.Drawing.Point(8, 8)
        Me.CheckBox_All.Name = "CheckBox_All"
        Me.CheckBox_All.Size = New System.Drawing.Size(113, 17)
        Me.CheckBox_All.TabIndex = 26
        Me.CheckBox_All.Text = "All Data"
        Me.CheckBox_All.UseVisualStyleBackColor = True
        '
        'FormFilterDgvIO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(135, 252)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button_Filter)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormFilterDgvIO"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Filter"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckBox_Fp As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Password As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Card As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_UEdit As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Cin As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Cout As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Filter As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox_All As System.Windows.Forms.CheckBox
End Class
