<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogOnlineEnroll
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
        Me.lblOnlineCount = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblOnlineCount
        '
        Me.lblOnlineCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblOnlineCount.Location = New System.Drawing.Point(12, 8)
        Me.lblOnlineCount.Name = "lblOnlineCount"
        Me.lblOnlineCount.Size = New System.Drawing.Size(95, 108)
        Me.lblOnlineCount.TabIndex = 0
        Me.lblOnlineCount.Text = "3"
        '
        'DialogOnlineEnroll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(119, 124)
        Me.Controls.Add(Me.lblOnlineCount)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogOnlineEnroll"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblOnlineCount As System.Windows.Forms.Label
End Class
