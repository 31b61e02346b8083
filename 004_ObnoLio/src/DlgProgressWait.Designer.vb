<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgProgressWait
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
        Me.pgWait = New System.Windows.Forms.ProgressBar
        Me.txtWaitCaption = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'pgWait
        '
        Me.pgWait.Location = New System.Drawing.Point(6, 63)
        Me.pgWait.Name = "pgWait"
        Me.pgWait.Size = New System.Drawing.Size(369, 30)
        Me.pgWait.TabIndex = 0
        '
        'txtWaitCaption
        '
        Me.txtWaitCaption.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWaitCaption.Enabled = False
        Me.txtWaitCaption.Font = New System.Drawing.Font("AngsanaUPC", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.txtWaitCaption.Location = New System.Drawing.Point(17, 15)
        Me.txtWaitCaption.Name = "txtWaitCaption"
        Me.txtWaitCaption.ReadOnly = True
        Me.txtWaitCaption.Size = New System.Drawing.Size(347, 30)
        Me.txtWaitCaption.TabIndex = 1
        Me.txtWaitCaption.Text = "กรุณารอสักครู่....."
        Me.txtWaitCaption.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dlgProgressWait
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(381, 121)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtWaitCaption)
        Me.Controls.Add(Me.pgWait)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "dlgProgressWait"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "กำลังดำเนินการ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pgWait As System.Windows.Forms.ProgressBar
    Friend WithEvents txtWaitCaption As System.Windows.Forms.TextBox
End Class
