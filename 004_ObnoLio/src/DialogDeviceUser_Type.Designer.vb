<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogDeviceUser_Type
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
        Me.Button_Mc2Pc = New System.Windows.Forms.Button
        Me.Button_Pc2Mc = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Button_Mc2Pc
        '
        Me.Button_Mc2Pc.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Mc2Pc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Button_Mc2Pc.Image = My.Resources.Resources.Mc2Pc
        Me.Button_Mc2Pc.Location = New System.Drawing.Point(12, 131)
        Me.Button_Mc2Pc.Name = "Button_Mc2Pc"
        Me.Button_Mc2Pc.Size = New System.Drawing.Size(326, 101)
        Me.Button_Mc2Pc.TabIndex = 3
        Me.Button_Mc2Pc.Text = "ส่งข้อมูลจากเครื่องสแกนลายนิ้วมือ  ไปยัง  คอมพิวเตอร์"
        Me.Button_Mc2Pc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_Mc2Pc.UseVisualStyleBackColor = False
        '
        'Button_Pc2Mc
        '
        Me.Button_Pc2Mc.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Pc2Mc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Button_Pc2Mc.Image = My.Resources.Resources.Pc2Mc
        Me.Button_Pc2Mc.Location = New System.Drawing.Point(12, 12)
        Me.Button_Pc2Mc.Name = "Button_Pc2Mc"
        Me.Button_Pc2Mc.Size = New System.Drawing.Size(326, 101)
        Me.Button_Pc2Mc.TabIndex = 2
        Me.Button_Pc2Mc.Text = "ส่งข้อมูลจากคอมพิวเตอร์   ไปยัง  เครื่องสแกนลายนิ้วมือ"
        Me.Button_Pc2Mc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Button_Pc2Mc.UseVisualStyleBackColor = False
        '
        'DialogDeviceUser_Type
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(350, 247)
        Me.Controls.Add(Me.Button_Mc2Pc)
        Me.Controls.Add(Me.Button_Pc2Mc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogDeviceUser_Type"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "เลือกรูปแบบการการส่งข้อมูล"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_Mc2Pc As System.Windows.Forms.Button
    Friend WithEvents Button_Pc2Mc As System.Windows.Forms.Button
End Class
